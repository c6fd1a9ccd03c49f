' Fills the POS form from stored data and prepares its item grid. LoadData calls NewEntry first,
' then copies one sales header row from tblSales into the form's labels, text boxes and combos. It
' then writes that invoice's tblSalesDetails lines into grd, one row each, starting at row 1.
' SetWindow fills row 0 of grd with column headings and sets column widths, visibility, locking,
' input masks and alignment. It also sets the window title, the barcode-mode controls and the date
' range. Both methods use the same column-index members of grd, so a column read or written in one
' is shaped by the other.
Partial Public Class frmPOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads invoice ID for viewing or editing. NewEntry runs first, so any field the stored data
    ''' does not overwrite keeps the value NewEntry leaves. If no header row matches ID, the header
    ''' loop does nothing and only matching detail lines, if any, reach the grid.
    ''' </summary>
    Public Sub LoadData(ByVal ID As Integer)
        NewEntry()
        Dim strSql As String
        Dim DTable As DataSet
        ' ID is an Integer, so the concatenated filter holds only digits and an optional sign.
        strSql = "SELECT [InvId],[InvNo],[AN],[InvDate],[VchType],[MOP],[TaxType],[TaxMode],[LedgerId],[Party],[Qty],[Free],[GrossAmt],[ItemDiscount],[Amount],[CGSTAmt],[SGSTAmt],[IGSTAmt],[CessAmt],[FloodCessAmt],[TaxAmt],[NetAmt],[DiscountPer],[Discount],[OtherExpense],[RoundOff],[SalesManId],[SalesMan],[Counter],[TaxableAmt],[NonTaxableAmt],[BillAmt],[Narration],[Cancelled],[ExtraCharge],[Cash],[CardAmount],[Balance],[BankLedgerId],[BankLedger],[UserId],[Date],[Processed] FROM [tblSales] WHERE [InvId]=" & ID
        DTable = obj.ExcuteSelectQuery(strSql)
        ' The filter is on InvId, so this loop normally runs once. If several rows matched, each
        ' would overwrite the same controls and the last row would win.
        For Each HRow As DataRow In DTable.Tables(0).Rows
            ' The date goes through its string form, so parsing follows the current culture's date
            ' format. A value outside dtpDate's MinDate/MaxDate range raises an exception here.
            dtpDate.Value = CType(HRow.Item("InvDate").ToString, Date)
            txtInvNo.Text = HRow.Item("InvNo").ToString
            cboMOP.Text = HRow.Item("MOP").ToString
            cboTaxType.Text = HRow.Item("TaxType").ToString
            ' Val turns the stored value into a Double, and "0.00" always shows two decimals. For
            ' example, 5 shows as "5.00" and 2.5 as "2.50".
            lblQty.Text = Val(HRow.Item("Qty")).ToString("0.00")
            lblFree.Text = Val(HRow.Item("Free")).ToString("0.00")
            lblGrossAmt.Text = Val(HRow.Item("GrossAmt")).ToString("0.00")
            lblItemDiscount.Text = Val(HRow.Item("ItemDiscount")).ToString("0.00")
            lblAmount.Text = Val(HRow.Item("Amount")).ToString("0.00")
            lblCGSTAmt.Text = Val(HRow.Item("CGSTAmt")).ToString("0.00")
            lblSGSTAmt.Text = Val(HRow.Item("SGSTAmt")).ToString("0.00")
            lblIGSTAmt.Text = Val(HRow.Item("IGSTAmt")).ToString("0.00")
            lblCessAmt.Text = Val(HRow.Item("CessAmt")).ToString("0.00")
            lblFloodCessAmt.Text = Val(HRow.Item("FloodCessAmt")).ToString("0.00")
            lblTaxAmt.Text = Val(HRow.Item("TaxAmt")).ToString("0.00")
            lblTaxableAmt.Text = Val(HRow.Item("TaxableAmt")).ToString("0.00")
            lblNonTaxAmt.Text = Val(HRow.Item("NonTaxableAmt")).ToString("0.00")
            lblNetAmt.Text = Val(HRow.Item("NetAmt")).ToString("0.00")
            ' Unlike the amounts around it, the discount percent and the round-off below are shown
            ' without a format string. For example, 5 shows as "5", not "5.00".
            txtDisPer.Text = Val(HRow.Item("DiscountPer"))
            txtDiscount.Text = Val(HRow.Item("Discount")).ToString("0.00")
            txtOtherExpense.Text = Val(HRow.Item("OtherExpense")).ToString("0.00")
            txtRoundOff.Text = Val(HRow.Item("RoundOff"))
            txtNarration.Text = HRow.Item("Narration").ToString
            cboSalesMan.Text = HRow.Item("SalesMan").ToString
            cboCounter.Text = HRow.Item("Counter").ToString
            lblTotal.Text = Val(HRow.Item("BillAmt")).ToString("0.00")
            ' Credit sales always show their party. For any other mode, the placeholder party
            ' "<GENERAL CUSTOMER>" is skipped, so cboParty keeps the text NewEntry left in it.
            If HRow.Item("MOP").ToString = "Credit" Then
                cboParty.Text = HRow.Item("Party").ToString
            Else
                If HRow.Item("Party").ToString <> "<GENERAL CUSTOMER>" Then
                    cboParty.Text = HRow.Item("Party").ToString
                End If
            End If
            lblCash.Text = Val(HRow.Item("Cash")).ToString("0.00")
            lblCardAmount.Text = Val(HRow.Item("CardAmount")).ToString("0.00")
            lblBalance.Text = Val(HRow.Item("Balance")).ToString("0.00")
            ' The bank ledger's name is shown as text, and its id rides along in Tag as a string,
            ' so later code can read the id without a lookup.
            lblBankLedger.Text = HRow.Item("BankLedger").ToString
            lblBankLedger.Tag = HRow.Item("BankLedgerId").ToString
            txtExtraCharge.Text = Val(HRow.Item("ExtraCharge")).ToString("0.00")

        Next
        ' Lines are sorted by SlNo, so grid row order matches the stored serial order and not the
        ' database's storage order.
        strSql = "SELECT [SlNo],[BatchId],[BatchType],[BatchCode],[ItemId],[ItemCode],[ItemName],[HSNCode],[Qty],[Free],[PRate],[Rate],[CRate],[MRP],[GrossAmt],[CGSTPer],[CGSTAmt],[SGSTPer],[SGSTAmt],[IGSTPer],[IGSTAmt],[CessPer],[CessAmt],[CCessPer],[CCessAmt],[FloodCessPer],[FloodCessAmt],[ItemDiscountPer],[ItemDiscount],[Amount],[TaxableAmt],[NonTaxable],[TaxPer],[TaxAmount],[NetAmt],[blnTaxInc] FROM [tblSalesDetails] WHERE [InvId]=" & ID & " ORDER BY [SlNo]"
        DTable = obj.ExcuteSelectQuery(strSql)
        ' Row 0 of grd holds the headings written by SetWindow, so detail lines start at row 1.
        Dim n As Integer = 1
        For Each HRow1 As DataRow In DTable.Tables(0).Rows
            With grd
                ' Hidden columns such as BatchId, ItemId and tax-inclusive still receive data
                ' here, so code that reads the grid can use the ids even though the user cannot
                ' see them.
                .Cell(n, BId).Text = HRow1.Item("BatchId").ToString
                .Cell(n, BCT).Text = HRow1.Item("BatchType").ToString
                .Cell(n, BCo).Text = HRow1.Item("BatchCode").ToString
                .Cell(n, IId).Text = HRow1.Item("ItemId").ToString
                .Cell(n, ICo).Text = HRow1.Item("ItemCode").ToString
                .Cell(n, INa).Text = HRow1.Item("ItemName").ToString
                .Cell(n, INa).Text = HRow1.Item("ItemName").ToString
                .Cell(n, HSN).Text = HRow1.Item("HSNCode").ToString
                .Cell(n, Qty).Text = HRow1.Item("Qty").ToString
                .Cell(n, Free).Text = HRow1.Item("Free").ToString
                .Cell(n, prt).Text = HRow1.Item("PRate").ToString
                .Cell(n, Rat).Text = HRow1.Item("Rate").ToString
                .Cell(n, MRP).Text = HRow1.Item("MRP").ToString
                .Cell(n, CRat).Text = HRow1.Item("CRate").ToString
                ' Math.Round rounds half to even. With GCurrencyRound = 2, a gross amount of
                ' 10.125 becomes 10.12 and 10.135 becomes 10.14. Percent and tax columns below use
                ' Val with "0.00" instead, so their decimal count is fixed at two whatever
                ' GCurrencyRound is.
                .Cell(n, groAmt).Text = Math.Round(HRow1.Item("GrossAmt"), GCurrencyRound)
                .Cell(n, DisPer).Text = Val(HRow1.Item("ItemDiscountPer")).ToString("0.00")
                .Cell(n, DisAmt).Text = Math.Round(HRow1.Item("ItemDiscount"), GCurrencyRound)
                .Cell(n, Amt).Text = Math.Round(HRow1.Item("Amount"), GCurrencyRound)
                .Cell(n, txbl).Text = Math.Round(HRow1.Item("TaxableAmt"), GCurrencyRound)
                .Cell(n, Ntxbl).Text = Math.Round(HRow1.Item("NonTaxable"), GCurrencyRound)
                .Cell(n, CPer).Text = Val(HRow1.Item("CGSTPer")).ToString("0.00")
                .Cell(n, CAmt).Text = Val(HRow1.Item("CGSTAmt")).ToString("0.00")
                .Cell(n, SPer).Text = Val(HRow1.Item("SGSTPer")).ToString("0.00")
                .Cell(n, SAmt).Text = Val(HRow1.Item("SGSTAmt")).ToString("0.00")
                .Cell(n, IPer).Text = Val(HRow1.Item("IGSTPer")).ToString("0.00")
                .Cell(n, IAmt).Text = Val(HRow1.Item("IGSTAmt")).ToString("0.00")
                .Cell(n, CSPer).Text = Val(HRow1.Item("CessPer")).ToString("0.00")
                .Cell(n, CSAmt).Text = Val(HRow1.Item("CessAmt")).ToString("0.00")
                .Cell(n, CCPer).Text = Val(HRow1.Item("CCessPer")).ToString("0.00")
                .Cell(n, CCAmt).Text = Val(HRow1.Item("CCessAmt")).ToString("0.00")
                .Cell(n, FCPer).Text = Val(HRow1.Item("FloodCessPer")).ToString("0.00")
                .Cell(n, FCAmt).Text = Val(HRow1.Item("FloodCessAmt")).ToString("0.00")
                ' TaxPer is copied as raw text, with no rounding or format.
                .Cell(n, TPer).Text = HRow1.Item("TaxPer").ToString
                .Cell(n, TaxAmt).Text = Math.Round(HRow1.Item("TaxAmount"), GCurrencyRound)
                .Cell(n, NetAmt).Text = Math.Round(HRow1.Item("NetAmt"), GCurrencyRound)
                .Cell(n, taxInc).Text = HRow1.Item("blnTaxInc").ToString
            End With
            ' The grid grows by one row for each detail line, so the row count rises in step with
            ' n as lines are written.
            grd.Rows = grd.Rows + 1
            n = n + 1
        Next
    End Sub
    ''' <summary>
    ''' Sets up the form's title, grid layout and date limits. Any exception outside the inner date
    ''' block is shown as an information message and ends the method early, so later steps,
    ''' including GetWindow, are skipped.
    ''' </summary>
    Public Sub SetWindow()
        Try
            Me.Text = VchType
            ' VchType doubles as the window title, except that "PettyPOS" is shown with a space.
            If VchType = "PettyPOS" Then
                Me.Text = "Petty POS"
            End If
            With grd
                ' Row 0 is the heading row, which is why LoadData writes data from row 1.
                .Cell(0, SNo).Text = "SlNo"
                .Cell(0, BCo).Text = "Batch Code"
                .Cell(0, ICo).Text = "Item Code"
                .Cell(0, INa).Text = "Item Name"
                .Cell(0, MRP).Text = "MRP"
                .Cell(0, Qty).Text = "Qty"
                .Cell(0, Free).Text = "Free"
                .Cell(0, Rat).Text = "Rate"
                .Cell(0, groAmt).Text = "Gross Amt"
                .Cell(0, DisPer).Text = "Dis(%)"
                .Cell(0, DisAmt).Text = "Discount"
                .Cell(0, Amt).Text = "Amount"
                .Cell(0, txbl).Text = "Taxable"
                .Cell(0, Ntxbl).Text = "NonTaxable"
                .Cell(0, CPer).Text = "CGST(%)"
                .Cell(0, CAmt).Text = "CGST Amt"
                .Cell(0, SPer).Text = "SGST(%)"
                .Cell(0, SAmt).Text = "SGST Amt"
                .Cell(0, IPer).Text = "IGST(%)"
                .Cell(0, IAmt).Text = "IGST Amt"
                .Cell(0, CSPer).Text = "Cess(%)"
                .Cell(0, CSAmt).Text = "Cess Amt"
                .Cell(0, FCPer).Text = "Flood Cess(%)"
                .Cell(0, FCAmt).Text = "Flood Amt"
                .Cell(0, TaxAmt).Text = "Tax Amt"
                .Cell(0, NetAmt).Text = "Net Amount"
                .Cell(0, HSN).Text = "HSN Code"
                .Cell(0, CCPer).Text = "CCess(%)"
                .Cell(0, CCAmt).Text = "CCess Amt"
                .Cell(0, TPer).Text = "TaxPer"
            End With
            With grd
                ' Width changes come before the visibility settings below, so the Item Code and
                ' Batch Code widths only matter if those columns are shown again later.
                .Column(ICo).Width = 200
                .Column(INa).Width = 200
                .Column(BCo).Width = 150
                .Column(Qty).Width = 70
                .Column(Rat).Width = 70
                .Column(TaxAmt).Width = 80
                .Column(NetAmt).Width = 90

                ' Hidden columns still hold values, so LoadData and any calculations can use ids,
                ' rates and per-tax amounts the user never sees.
                .Column(BId).Visible = False
                .Column(BCo).Visible = False
                .Column(IId).Visible = False
                .Column(ICo).Visible = False
                .Column(taxInc).Visible = False
                .Column(prt).Visible = False
                .Column(BCT).Visible = False
                .Column(Amt).Visible = False
                .Column(Free).Visible = False
                .Column(DisPer).Visible = False
                .Column(DisAmt).Visible = False
                .Column(Ntxbl).Visible = False
                .Column(groAmt).Visible = False
                .Column(CRat).Visible = False
                .Column(MRP).Visible = False
                .Column(txbl).Visible = False
                .Column(CPer).Visible = False
                .Column(CAmt).Visible = False
                .Column(SPer).Visible = False
                .Column(SAmt).Visible = False
                .Column(IPer).Visible = False
                .Column(IAmt).Visible = False
                .Column(CSPer).Visible = False
                .Column(CSAmt).Visible = False
                .Column(HSN).Visible = False
                .Column(CCPer).Visible = False
                .Column(CCAmt).Visible = False
                .Column(FCPer).Visible = False
                .Column(FCAmt).Visible = False
                .Column(KOT).Visible = False
                .Column(TPer).Visible = False

                ' Locked columns hold derived or reference values the user should not type into.
                ' Whether Rate is editable follows the GLockSaleRate setting.
                .Column(INa).Locked = True
                .Column(MRP).Locked = True
                .Column(Rat).Locked = GLockSaleRate
                .Column(groAmt).Locked = True
                .Column(Amt).Locked = True
                .Column(txbl).Locked = True
                .Column(Ntxbl).Locked = True
                .Column(CPer).Locked = True
                .Column(CAmt).Locked = True
                .Column(SPer).Locked = True
                .Column(SAmt).Locked = True
                .Column(IPer).Locked = True
                .Column(IAmt).Locked = True
                .Column(CSPer).Locked = True
                .Column(CSAmt).Locked = True
                .Column(FCPer).Locked = True
                .Column(FCAmt).Locked = True
                .Column(TaxAmt).Locked = True
                .Column(NetAmt).Locked = True

                ' Qty and Free take up to 10 characters, with GQtyRound decimals allowed. Rate
                ' below uses GPriceRound, and both discount columns use GCurrencyRound.
                .Column(Qty).MaxLength = 10
                .Column(Qty).Mask = FlexCell.MaskEnum.Custom
                .Column(Qty).DecimalLength = GQtyRound

                .Column(Free).MaxLength = 10
                .Column(Free).Mask = FlexCell.MaskEnum.Custom
                .Column(Free).DecimalLength = GQtyRound
                .Column(Rat).MaxLength = 10
                .Column(Rat).Mask = FlexCell.MaskEnum.Custom
                .Column(Rat).DecimalLength = GPriceRound

                .Column(DisPer).MaxLength = 10
                .Column(DisPer).Mask = FlexCell.MaskEnum.Custom
                .Column(DisPer).DecimalLength = GCurrencyRound
                .Column(DisAmt).MaxLength = 10
                .Column(DisAmt).Mask = FlexCell.MaskEnum.Custom
                .Column(DisAmt).DecimalLength = GCurrencyRound


                ' Numeric columns are right-aligned so that digits line up, including columns that
                ' are hidden.
                .Column(Qty).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(Free).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(Rat).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(MRP).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(groAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(CPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(CAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(SPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(SAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(IPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(IAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(CSPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(CSAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(FCPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(FCAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(TaxAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(Amt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(DisPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(DisAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(txbl).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(Ntxbl).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(NetAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                ' The counter picker and its label show only when GCounter is set.
                cboCounter.Visible = GCounter
                lblCounter.Visible = GCounter
                ' In barcode mode, the item-code box is hidden and the code label is changed to
                ' read "Batch Code :". The category panel is also disabled.
                If BarCode = True Then
                    txtItemCode.Visible = False
                    lblCode.Text = "Batch Code :"
                    flpCategory.Enabled = False
                End If
                ' MinDate is set before MaxDate. Setting a MinDate later than the current MaxDate,
                ' or a Value outside the range, makes DateTimePicker raise an exception. This
                ' inner Try shows that message but lets setup continue to GetWindow. If Now falls
                ' outside the fiscal year, the date keeps its earlier value.
                Try
                    dtpDate.MinDate = FyStartDate
                    dtpDate.MaxDate = FyEndDate
                    dtpDate.Value = Now
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                ' GetWindow is called inside the With block, after every grid and control setting
                ' above has been applied.
                GetWindow()
            End With
        Catch ex As Exception
            ' Reached for any failure outside the date block. It shows only the message, with no
            ' retry, so the form may be left partly set up.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
