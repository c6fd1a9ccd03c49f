' Sets up the stock journal's item grid and totals strip for the current voucher type, and fills a
' grid row from the item master when an item is chosen. SetWindow titles, hides, locks and masks
' the grid columns, picks the Qty, Free, Rate and TaxInc column indices for the voucher type, then
' calls SetSum to match the totals labels to the visible columns and lay them out, and ends with
' NewEntry. Item choices come from grd_ComboClick or ThirdParty, and both pass an item id to
' ItemLoad. ItemLoad writes rates and tax percentages into the active row, guided by cboTaxType,
' cboState, cboBillType and VchType. BillType sets the GST return category from the tax type,
' PartyGSTIN, the bill total and the state.
Imports FlexCell

Partial Public Class frmStockJournal
    Inherits System.Windows.Forms.Form

#Region "Set Window Property"
    ''' <summary>
    ''' Order matters here: headers first, then a baseline that hides every optional column, then
    ''' per-voucher branches that show some again, then global flags that can hide them once more,
    ''' and finally SetSum, which reads the settled Column.Visible values.
    ''' </summary>
    Public Sub SetWindow()
        Try
            ' Row 0 is the header row; some columns are addressed by literal index (0, 2, 4, 5, 6,
            ' 16) and the rest by form-level index fields.
            With grd
                .Cell(0, 0).Text = "SlNo"
                .Cell(0, 2).Text = "BatchCode"
                .Cell(0, 4).Text = "Item Code"
                .Cell(0, 5).Text = "Item Name"
                .Cell(0, MRP).Text = "MRP"
                .Cell(0, 6).Text = "Qty IN"
                .Cell(0, QtyOut).Text = "Qty Out"
                .Cell(0, FreeIn).Text = "Free In"
                .Cell(0, FreeOut).Text = "Free Out"
                .Cell(0, PRate).Text = "P.Rate"
                .Cell(0, SRP).Text = "%"
                .Cell(0, SRate).Text = "S.Rate"
                .Cell(0, MEP).Text = "%"
                .Cell(0, 16).Text = "Gross Amount"
                .Cell(0, DisPer).Text = "Dis(%)"
                .Cell(0, DisAmt).Text = "Discount"
                .Cell(0, EXD).Text = "Exp.Date"
                .Cell(0, Amt).Text = "Amount"
                .Cell(0, txbl).Text = "Taxable"
                .Cell(0, Ntxbl).Text = "Non Taxable"
                .Cell(0, CPer).Text = "CGST(%)"
                .Cell(0, CAmt).Text = "CGST Amt"
                .Cell(0, SPer).Text = "SGST(%)"
                .Cell(0, SAmt).Text = "SGST Amt"
                .Cell(0, IPer).Text = "IGST(%)"
                .Cell(0, IAmt).Text = "IGST Amt"
                .Cell(0, CSPer).Text = "Cess(%)"
                .Cell(0, CSAmt).Text = "Cess Amt"
                .Cell(0, FCPer).Text = "Flood Cess(%)"
                .Cell(0, FCAmt).Text = "Flood CessAmt"
                .Cell(0, TaxAmt).Text = "Tax Amount"
                .Cell(0, NetAmt).Text = "Net Amount"
                .Cell(0, HSN).Text = "HSN Code"
                .Cell(0, CCPer).Text = "CCess(%)"
                .Cell(0, CCAmt).Text = "CCess Amt"
                .Cell(0, TPer).Text = "TaxPer"
            End With
            With grd
                ' Baseline hiding; the VchType branches below only turn columns back on or hide
                ' more.
                .Column(6).Visible = False
                .Column(QtyOut).Visible = False
                .Column(FreeIn).Visible = False
                .Column(FreeOut).Visible = False
                .Column(PInc).Visible = False
                .Column(SInc).Visible = False
                .Column(3).Visible = False
                .Column(1).Visible = False
                .Column(BCT).Visible = False
                .Column(2).Visible = False
                .Column(Amt).Visible = False
                .Column(16).Visible = False
                .Column(Ntxbl).Visible = False
                .Column(CRat).Visible = False
                .Column(TaxAmt).Visible = False
                .Column(HSN).Visible = False
                .Column(CCPer).Visible = False
                .Column(CCAmt).Visible = False
                .Column(SRP).Visible = False
                .Column(MEP).Visible = False
                .Column(EXD).Visible = False
                .Column(Exp).Visible = False
                .Column(FCPer).Visible = False
                .Column(FCAmt).Visible = False
                .Column(TPer).Visible = False
                ' PurchaseReturn shows only the outward quantity and free columns and hides SRate,
                ' so the row is worked on PRate.
                If VchType = "PurchaseReturn" Then
                    Me.Text = "Purchase Return"
                    .Column(QtyOut).Visible = True
                    .Column(FreeOut).Visible = True
                    .Column(SRate).Visible = False
                ElseIf VchType = "SalesReturn" Then
                    Me.Text = "Sales Return"
                    .Column(6).Visible = True
                    .Column(FreeIn).Visible = True
                    .Column(PRate).Visible = False
                ElseIf VchType = "OpeningStock" Then
                    Me.Text = "Opening Stock"
                    .Column(6).Visible = True
                    .Column(QtyOut).Visible = True
                    .Column(FreeIn).Visible = True
                    .Column(FreeOut).Visible = True
                    .Column(16).Visible = True
                    .Column(DisPer).Visible = False
                    .Column(DisAmt).Visible = False
                    .Column(Amt).Visible = False
                    .Column(txbl).Visible = False
                    .Column(Ntxbl).Visible = False
                    .Column(CPer).Visible = False
                    .Column(SPer).Visible = False
                    .Column(IPer).Visible = False
                    .Column(CSPer).Visible = False
                    .Column(CAmt).Visible = False
                    .Column(SAmt).Visible = False
                    .Column(IAmt).Visible = False
                    .Column(CSAmt).Visible = False
                    .Column(NetAmt).Visible = False
                    .Column(16).Width = 100
                    lblMOP.Visible = False
                    cboMOP.Visible = False
                    lblTaxType.Visible = False
                    cboTaxType.Visible = False
                    cboBillType.Visible = False
                    lblBillType.Visible = False
                    lblParty.Visible = False
                    cboParty.Visible = False
                    cboTaxType.SelectedIndex = 0
                    btnRateAutoCal.Visible = True
                ElseIf VchType = "PhysicalStock" Then
                    Me.Text = "Physical Stock Register"
                    .Column(6).Visible = True
                    .Column(QtyOut).Visible = True
                    .Column(FreeIn).Visible = True
                    .Column(FreeOut).Visible = True
                    .Column(16).Visible = False
                    .Column(DisPer).Visible = False
                    .Column(DisAmt).Visible = False
                    .Column(Amt).Visible = True
                    .Column(txbl).Visible = False
                    .Column(Ntxbl).Visible = False
                    .Column(CPer).Visible = False
                    .Column(SPer).Visible = False
                    .Column(IPer).Visible = False
                    .Column(CSPer).Visible = False
                    .Column(CAmt).Visible = False
                    .Column(SAmt).Visible = False
                    .Column(IAmt).Visible = False
                    .Column(CSAmt).Visible = False
                    .Column(NetAmt).Visible = False
                    .Column(Amt).Width = 100
                    lblMOP.Visible = False
                    cboMOP.Visible = False
                    lblTaxType.Visible = False
                    cboTaxType.Visible = False
                    cboBillType.Visible = False
                    lblBillType.Visible = False
                    lblParty.Visible = False
                    cboParty.Visible = False
                    cboTaxType.SelectedIndex = 0
                Else
                    ' Any other VchType only sets the caption; the baseline hiding stays, and the
                    ' Qty, Free, Rate and TaxInc assignments further down are not made for it.
                    Me.Text = VchType
                End If
                .Column(4).Width = 200
                .Column(5).Width = 150
                .Column(2).Width = 150
                .Column(NetAmt).Width = 100
                .Column(IPer).Width = 60
                .Column(CPer).Width = 60
                .Column(SPer).Width = 60
                .Column(CSPer).Width = 60
                .Column(SRP).Width = 40
                .Column(MEP).Width = 40
                .Column(FCPer).Width = 90
                .Column(FCAmt).Width = 90
                ' With BarCode on, column 2 is shown and the item code column is locked against
                ' typing; otherwise column 4 becomes an autocomplete combo (unless
                ' AdvancedSearch), whose selection fires grd_ComboClick.
                If BarCode = True Then
                    .Column(2).Visible = True
                    .Column(4).Locked = True
                Else
                    If AdvancedSearch = False Then
                        .Column(4).CellType = CellTypeEnum.ComboBox
                        .ComboBox(4).AutoComplete = True
                    End If
                End If

                ' These global switches run after the voucher branches, so they win; for example,
                ' a PurchaseReturn with GFree False ends up with FreeOut hidden again.
                If GFree = False Then
                    .Column(FreeIn).Visible = False
                    .Column(FreeOut).Visible = False
                End If
                If GItemDiscount = False Then
                    .Column(DisPer).Visible = False
                    .Column(DisAmt).Visible = False
                End If
                ' The expiry column is offered only on the two return vouchers when GExpiry is on,
                ' and it uses a calendar combo for entry.
                If VchType = "SalesReturn" Or VchType = "PurchaseReturn" Then
                    If GExpiry = True Then
                        .Column(EXD).Visible = True
                        .Column(EXD).CellType = CellTypeEnum.CalendarCombo
                    End If
                End If
                ' Locked columns hold values written by code (item name, computed amounts and tax
                ' figures), so the user edits only quantities, free quantities, rates and
                ' discounts.
                .Column(5).Locked = True
                .Column(16).Locked = True
                .Column(Amt).Locked = True
                .Column(txbl).Locked = True
                .Column(Ntxbl).Locked = True
                .Column(TaxAmt).Locked = True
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

                ' Numeric entry columns get at most 10 characters. Quantity and free columns use
                ' GQtyRound decimals, discount columns use GCurrencyRound, and rate and percentage
                ' columns use GPriceRound.
                .Column(6).MaxLength = 10
                .Column(6).Mask = MaskEnum.Numeric
                .Column(6).DecimalLength = GQtyRound
                .Column(QtyOut).MaxLength = 10
                .Column(QtyOut).Mask = MaskEnum.Numeric
                .Column(QtyOut).DecimalLength = GQtyRound
                .Column(DisPer).MaxLength = 10
                .Column(DisPer).Mask = MaskEnum.Numeric
                .Column(DisPer).DecimalLength = GCurrencyRound
                .Column(DisAmt).MaxLength = 10
                .Column(DisAmt).Mask = MaskEnum.Numeric
                .Column(DisAmt).DecimalLength = GCurrencyRound
                .Column(FreeIn).MaxLength = 10
                .Column(FreeIn).Mask = MaskEnum.Numeric
                .Column(FreeIn).DecimalLength = GQtyRound
                .Column(FreeOut).MaxLength = 10
                .Column(FreeOut).Mask = MaskEnum.Numeric
                .Column(FreeOut).DecimalLength = GQtyRound
                .Column(PRate).MaxLength = 10
                .Column(PRate).Mask = MaskEnum.Numeric
                .Column(PRate).DecimalLength = GPriceRound
                .Column(SRate).MaxLength = 10
                .Column(SRate).Mask = MaskEnum.Numeric
                .Column(SRate).DecimalLength = GPriceRound
                .Column(SRP).MaxLength = 10
                .Column(SRP).Mask = MaskEnum.Numeric
                .Column(SRP).DecimalLength = GPriceRound
                .Column(MEP).MaxLength = 10
                .Column(MEP).Mask = MaskEnum.Numeric
                .Column(MEP).DecimalLength = GPriceRound

                ' Every numeric column is right-aligned, including MRP and the locked computed
                ' columns.
                .Column(6).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(QtyOut).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(FreeIn).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(FreeOut).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(PRate).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(SRate).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(MRP).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(16).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(txbl).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(Ntxbl).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(Amt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(DisPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(DisAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(CPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(SPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(IPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(CSPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(CAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(SAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(IAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(CSAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(FCPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(FCAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(SRP).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(MEP).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(NetAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                ' Inward vouchers (SalesReturn, OpeningStock, PhysicalStock) point Qty and Free at
                ' columns 6 and 8, while PurchaseReturn uses 7 and 9. Rate and TaxInc choose the
                ' sales-side or purchase-side column, and ItemLoad relies on Qty to move focus.
                If VchType = "SalesReturn" Then
                    Free = 8
                    Qty = 6
                    Rate = SRate
                    lblParty.Text = "Customer :"
                    TaxInc = SInc
                    ' SetSum later recomputes these quantity and free labels from column
                    ' visibility, so the grid columns decide their final state.
                    lblQtyOut.Visible = False
                    lblQtyOut1.Visible = False
                    lblFreeOut.Visible = False
                    lblFreeOut1.Visible = False
                End If
                If VchType = "PurchaseReturn" Then
                    Qty = 7
                    Free = 9
                    Rate = PRate
                    lblParty.Text = "Supplier :"
                    TaxInc = PInc
                    lblQtyIn.Visible = False
                    lblQtyIn1.Visible = False
                    lblFreeIn.Visible = False
                    lblFreeIn1.Visible = False
                End If

                ' SetSum never touches the taxable, non-taxable, tax and net labels, so hiding
                ' them here lasts and SetSum also leaves them out of the layout.
                If VchType = "OpeningStock" Then
                    Qty = 6
                    Free = 8
                    Rate = PRate
                    TaxInc = PInc
                    lblQtyOut.Visible = False
                    lblQtyOut1.Visible = False
                    lblFreeOut.Visible = False
                    lblFreeOut1.Visible = False
                    lblOtherExpense.Visible = False
                    txtOtherExpense.Visible = False
                    lblDiscount.Visible = False
                    txtDiscountPer.Visible = False
                    txtDiscount.Visible = False
                    lblRoundOff.Visible = False
                    txtRoundOff.Visible = False
                    lblNetAmt.Visible = False
                    lblNetAmt1.Visible = False
                    lblItemDiscount.Visible = False
                    lblItemDiscount1.Visible = False
                    lblTaxAmt1.Visible = False
                    lblTaxAmt.Visible = False
                    lblTaxableAmt1.Visible = False
                    lblTaxableAmt.Visible = False
                    lblNonTaxAmt1.Visible = False
                    lblNonTaxAmt.Visible = False
                    lblAmount1.Visible = False
                    lblAmount.Visible = False
                End If
                If VchType = "PhysicalStock" Then
                    Qty = 6
                    Free = 8
                    Rate = PRate
                    TaxInc = PInc
                    lblOtherExpense.Visible = False
                    txtOtherExpense.Visible = False
                    lblDiscount.Visible = False
                    txtDiscountPer.Visible = False
                    txtDiscount.Visible = False
                    lblRoundOff.Visible = False
                    txtRoundOff.Visible = False
                    lblNetAmt.Visible = False
                    lblNetAmt1.Visible = False
                    lblItemDiscount.Visible = False
                    lblItemDiscount1.Visible = False
                    lblTaxAmt1.Visible = False
                    lblTaxAmt.Visible = False
                    lblTaxableAmt1.Visible = False
                    lblTaxableAmt.Visible = False
                    lblNonTaxAmt1.Visible = False
                    lblNonTaxAmt.Visible = False
                    lblAmount1.Visible = False
                    lblAmount.Visible = False
                End If
                ' Must run after every visibility change above, because it copies Column.Visible
                ' onto the totals labels.
                SetSum()
                Try
                    ' Kept in its own Try, so a failure here does not stop NewEntry below.
                    ' DateTimePicker throws when a bound conflicts with the other bound or when
                    ' LoginDate falls outside the financial-year range, and such errors are
                    ' swallowed.
                    dtpDate.MinDate = FyStartDate
                    dtpDate.MaxDate = FyEndDate
                    dtpDate.Value = LoginDate
                Catch ex As Exception

                End Try
                ' Runs last, once columns, labels and the date are in place.
                NewEntry()
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Each total has a pair of labels whose visibility follows a grid column. Visible pairs are
    ''' packed left to right from x = 7 with a 1-pixel gap. The "1" label of each pair is centred
    ''' over its partner at y = 6; for example, lblQtyIn 80 wide at x 7 with lblQtyIn1 40 wide puts
    ''' lblQtyIn1 at 7 + 40 - 20 = 27, and the next pair starts at 88.
    ''' </summary>
    Public Sub SetSum()
        lblQtyIn.Visible = grd.Column(6).Visible
        lblQtyIn1.Visible = grd.Column(6).Visible

        lblQtyOut.Visible = grd.Column(QtyOut).Visible
        lblQtyOut1.Visible = grd.Column(QtyOut).Visible

        lblFreeIn.Visible = grd.Column(FreeIn).Visible
        lblFreeIn1.Visible = grd.Column(FreeIn).Visible

        lblFreeOut.Visible = grd.Column(FreeOut).Visible
        lblFreeOut1.Visible = grd.Column(FreeOut).Visible

        lblGrossAmt.Visible = grd.Column(16).Visible
        lblGrossAmt1.Visible = grd.Column(16).Visible

        lblItemDiscount.Visible = grd.Column(DisAmt).Visible
        lblItemDiscount1.Visible = grd.Column(DisAmt).Visible

        lblAmount.Visible = grd.Column(Amt).Visible
        lblAmount1.Visible = grd.Column(Amt).Visible

        ' BringToFront calls keep these value labels above neighbours they may overlap after
        ' repositioning.
        lblNonTaxAmt1.BringToFront()

        ' tmplf is the running x position, tmplt the y for the first label of each pair, and
        ' tmplf1 the y for the "1" label.
        Dim tmplf As Integer = 7
        Dim tmplt As Integer = 13
        Dim tmplf1 As Integer = 6

        If lblQtyIn.Visible = True Then
            lblQtyIn.Location = New Point(tmplf, tmplt)
            lblQtyIn1.Location = New Point(CInt(tmplf + lblQtyIn.Width / 2 - lblQtyIn1.Width / 2), tmplf1)
            tmplf = tmplf + lblQtyIn.Width + 1
        End If

        If lblQtyOut.Visible = True Then
            lblQtyOut.Location = New Point(tmplf, tmplt)
            lblQtyOut1.Location = New Point(CInt(tmplf + lblQtyOut.Width / 2 - lblQtyOut1.Width / 2), tmplf1)
            tmplf = tmplf + lblQtyOut.Width + 1
        End If

        If lblFreeIn.Visible = True Then
            lblFreeIn.Location = New Point(tmplf, tmplt)
            lblFreeIn1.Location = New Point(CInt(tmplf + lblFreeIn.Width / 2 - lblFreeIn1.Width / 2), tmplf1)
            tmplf = tmplf + lblFreeIn.Width + 1
        End If

        If lblFreeOut.Visible = True Then
            lblFreeOut.Location = New Point(tmplf, tmplt)
            lblFreeOut1.Location = New Point(CInt(tmplf + lblFreeOut.Width / 2 - lblFreeOut1.Width / 2), tmplf1)
            tmplf = tmplf + lblFreeOut.Width + 1
        End If

        If lblGrossAmt.Visible = True Then
            lblGrossAmt.Location = New Point(tmplf, tmplt)
            lblGrossAmt1.Location = New Point(CInt(tmplf + lblGrossAmt.Width / 2 - lblGrossAmt1.Width / 2), tmplf1)
            tmplf = tmplf + lblGrossAmt.Width + 1
        End If

        If lblItemDiscount.Visible = True Then
            lblItemDiscount.Location = New Point(tmplf, tmplt)
            lblItemDiscount1.Location = New Point(CInt(tmplf + lblItemDiscount.Width / 2 - lblItemDiscount1.Width / 2), tmplf1)
            tmplf = tmplf + lblItemDiscount.Width + 1
        End If

        If lblAmount.Visible = True Then
            lblAmount.Location = New Point(tmplf, tmplt)
            lblAmount1.Location = New Point(CInt(tmplf + lblAmount.Width / 2 - lblAmount1.Width / 2), tmplf1)
            tmplf = tmplf + lblAmount.Width + 1
        End If

        ' The taxable, non-taxable, tax and net pairs keep whatever visibility SetWindow or the
        ' designer gave them, because SetSum does not derive it from a column.
        If lblTaxableAmt.Visible = True Then
            lblTaxableAmt.Location = New Point(tmplf, tmplt)
            lblTaxableAmt1.Location = New Point(CInt(tmplf + lblTaxableAmt.Width / 2 - lblTaxableAmt1.Width / 2), tmplf1)
            tmplf = tmplf + lblTaxableAmt.Width + 1
        End If

        If lblNonTaxAmt.Visible = True Then
            lblNonTaxAmt.Location = New Point(tmplf, tmplt)
            lblNonTaxAmt1.Location = New Point(CInt(tmplf + lblNonTaxAmt.Width / 2 - lblNonTaxAmt1.Width / 2), tmplf1)
            tmplf = tmplf + lblNonTaxAmt.Width + 1
        End If

        If lblTaxAmt.Visible = True Then
            lblTaxAmt.Location = New Point(tmplf, tmplt)
            lblTaxAmt1.Location = New Point(CInt(tmplf + lblTaxAmt.Width / 2 - lblTaxAmt1.Width / 2), tmplf1)
            tmplf = tmplf + lblTaxAmt.Width + 1
        End If

        If lblNetAmt.Visible = True Then
            lblNetAmt.Location = New Point(tmplf, tmplt)
            lblNetAmt1.Location = New Point(CInt(tmplf + lblNetAmt.Width / 2 - lblNetAmt1.Width / 2), tmplf1)
            tmplf = tmplf + lblNetAmt.Width + 1
        End If

        ' The stock-on-hand labels go after the last visible pair, so their position shifts with
        ' how many totals are shown.
        lblSOH.Location = New Point(tmplf, tmplt)
        lblSOH1.Location = New Point(tmplf + 5, 18)
        lblGrossAmt1.BringToFront()
        lblAmount1.BringToFront()

    End Sub
    ''' <summary>
    ''' The chosen combo entry is a ValueDescriptionPair whose Value is the item id. With no
    ''' selection (SelectedIndex -1), or a failed cast, the exception is swallowed and no item is
    ''' loaded.
    ''' </summary>
    Private Sub grd_ComboClick(ByVal Sender As Object, ByVal e As Global.FlexCell.Grid.ComboClickEventArgs) Handles grd.ComboClick
        Try
            Dim itemid As Int32 = CInt(CType(Me.grd.ComboBox(4).Items(Me.grd.ComboBox(4).SelectedIndex), ValueDescriptionPair).Value)
            Call ItemLoad(itemid)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reads one item from tblItemMaster and writes it into the grid's active row. If the id
    ''' matches no row, the loop body never runs and the row is left unchanged. Any exception is
    ''' swallowed, so a failure part-way leaves the row partly filled.
    ''' </summary>
    Public Sub ItemLoad(ItemID As Int32)
        Try
            Dim strSQL As String = "SELECT [ItemCode]," & _
                                               "[ItemName]," & _
                                               "[HSNCode]," & _
                                               "[MRP]," & _
                                               "[PRate]," & _
                                               "[CRate]," & _
                                               "[SRate]," & _
                                               "[IGST]," & _
                                               "[CGST]," & _
                                               "[SGST]," & _
                                               "[Cess]," & _
                                               "[PIncl]," & _
                                               "[SIncl]," & _
                                               "[CCess]," & _
                                               "[Expiry]" & _
                                        " FROM [tblItemMaster]" & _
                                        " WHERE [ItemID]=" & ItemID
            Dim DtSet As DataSet = obj.ExcuteSelectQuery(strSQL)

            For Each DRow As DataRow In DtSet.Tables(0).Rows
                ' Column 3 holds the item id; it is hidden in SetWindow.
                grd.Cell(grd.ActiveCell.Row, 3).Text = ItemID
                ' Outside AdvancedSearch, column 4 already shows the code from the combo or
                ' barcode entry, so it is only filled here.
                If AdvancedSearch = True Then
                    grd.Cell(grd.ActiveCell.Row, 4).Text = DRow.Item("ItemCode").ToString
                End If

                grd.Cell(grd.ActiveCell.Row, 5).Text = DRow.Item("ItemName").ToString
                grd.Cell(grd.ActiveCell.Row, MRP).Text = DRow.Item("MRP").ToString
                grd.Cell(grd.ActiveCell.Row, PRate).Text = DRow.Item("PRate").ToString
                grd.Cell(grd.ActiveCell.Row, CRat).Text = DRow.Item("CRate").ToString
                grd.Cell(grd.ActiveCell.Row, SRate).Text = DRow.Item("SRate").ToString

                grd.Cell(grd.ActiveCell.Row, PInc).Text = DRow.Item("PIncl").ToString
                grd.Cell(grd.ActiveCell.Row, SInc).Text = DRow.Item("SIncl").ToString
                grd.Cell(grd.ActiveCell.Row, HSN).Text = DRow.Item("HSNCode").ToString
                grd.Cell(grd.ActiveCell.Row, Exp).Text = DRow.Item("Expiry").ToString
                ' All tax percentages are reset to 0 first, so a replaced item or a non-GST tax
                ' type leaves no old rates in the row.
                grd.Cell(grd.ActiveCell.Row, IPer).Text = 0
                grd.Cell(grd.ActiveCell.Row, CPer).Text = 0
                grd.Cell(grd.ActiveCell.Row, SPer).Text = 0

                grd.Cell(grd.ActiveCell.Row, CSPer).Text = 0
                grd.Cell(grd.ActiveCell.Row, FCPer).Text = 0
                grd.Cell(grd.ActiveCell.Row, CCPer).Text = 0
                grd.Cell(grd.ActiveCell.Row, TPer).Text = 0
                ' Under GST, TPer always gets the IGST rate. A party in the company's state gets
                ' CGST and SGST with IGST 0. Any other state gets IGST alone with CGST, SGST and
                ' flood cess at 0.
                If cboTaxType.Text = "GST" Then
                    grd.Cell(grd.ActiveCell.Row, TPer).Text = DRow.Item("IGST").ToString
                    If cboState.Text = GCompanyState Then
                        grd.Cell(grd.ActiveCell.Row, IPer).Text = 0
                        grd.Cell(grd.ActiveCell.Row, CPer).Text = DRow.Item("CGST").ToString
                        grd.Cell(grd.ActiveCell.Row, SPer).Text = DRow.Item("SGST").ToString
                        ' Flood cess applies only to return vouchers in "Kerala - 32" with bill
                        ' type NONE or GSTR1 B2CS, and only when the IGST rate exceeds 5. For
                        ' example, IGST 12 sets FCPer to FloodCessPer, while IGST 5 leaves it at
                        ' 0.
                        If cboState.Text = "Kerala - 32" Then
                            If VchType = "SalesReturn" Or VchType = "PurchaseReturn" Then


                                If cboBillType.Text = "NONE" Or cboBillType.Text = "GSTR1 B2CS" Then
                                    ' This local Rate hides the form-level Rate column index
                                    ' inside this block only.
                                    Dim Rate As Double = Val(DRow.Item("IGST"))
                                    If Rate > 5 Then
                                        grd.Cell(grd.ActiveCell.Row, FCPer).Text = FloodCessPer
                                    End If
                                End If

                            End If

                        End If
                    Else
                        grd.Cell(grd.ActiveCell.Row, CPer).Text = 0
                        grd.Cell(grd.ActiveCell.Row, SPer).Text = 0
                        grd.Cell(grd.ActiveCell.Row, IPer).Text = DRow.Item("IGST").ToString
                        grd.Cell(grd.ActiveCell.Row, FCPer).Text = 0
                    End If
                    ' Cess and CCess are copied for both intrastate and interstate parties.
                    grd.Cell(grd.ActiveCell.Row, CSPer).Text = DRow.Item("Cess").ToString
                    grd.Cell(grd.ActiveCell.Row, CCPer).Text = DRow.Item("CCess").ToString
                End If


                ' Loading into the last row appends a fresh row, so the grid always has an empty
                ' row for the next item.
                If grd.ActiveCell.Row = grd.Rows - 1 Then
                    grd.Rows = grd.Rows + 1
                End If
                ' Focus goes to the quantity column chosen for the voucher type in SetWindow.
                grd.Cell(grd.ActiveCell.Row, Qty).SetFocus()

                ' Stock on hand is the summed QtyIN minus QtyOut across all of the item's rows in
                ' tblStockHistory.
                lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance" & _
                                      " FROM [tblStockHistory]" & _
                                      " WHERE [ItemId]=" & ItemID)

            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sets the GST return category. Tax type "&lt;NONE&gt;" gives NONE. Without a party GSTIN, a
    ''' total of at least 200000 to another state gives GSTR1 B2CL; for example, 250000 interstate
    ''' gives B2CL, while 250000 within the company state gives B2CS. With a GSTIN, B2B is set only
    ''' when a party name is present; otherwise the bill type is left as it was.
    ''' </summary>
    Public Sub BillType()
        If cboTaxType.Text = "<NONE>" Then
            cboBillType.Text = "NONE"
        Else
            If PartyGSTIN = "" Then
                ' Val reads only the leading numeric part of lblTotal.Text.
                If Val(lblTotal.Text) >= 200000 And GCompanyState <> cboState.Text Then
                    cboBillType.Text = "GSTR1 B2CL"
                Else
                    cboBillType.Text = "GSTR1 B2CS"
                End If
            Else
                If cboParty.Text <> "" Then
                    cboBillType.Text = "GSTR1 B2B"
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resolves an item code typed or supplied outside the combo. It looks up the id, doubling
    ''' single quotes so the code stays a valid SQL literal, adds the pair to column 4's combo so
    ''' the cell text has a matching entry, and then loads the item.
    ''' </summary>
    Public Sub ThirdParty(DisplayMember As String)
        Try
            Dim ID As Int32 = obj.GetID("SELECT [ItemID]" & _
                                       " FROM [tblItemMaster]" & _
                                       " WHERE [ItemCode]='" & Replace(DisplayMember, "'", "''") & "'")
            ' A new pair is added on each call, even when the same code is already in the list.
            grd.ComboBox(4).Items.Add(New ValueDescriptionPair(ID, DisplayMember))
            grd.Cell(grd.ActiveCell.Row, 4).Text = DisplayMember
            Call ItemLoad(ID)
        Catch ex As Exception

        End Try
    End Sub

End Class
