' Sets up and fills the item grid of a purchase form. SetWindow captions the form by voucher type
' and configures the grid columns from global settings: captions, widths, visibility, locking,
' masks and alignment. It then calls SetSum so the totals labels match the visible columns, before
' setting the date range and starting a new entry. Choosing from a grid combo box goes through
' grd_ComboClick to ItemLoad or BatchLoad, which read the database, write into the active row and
' show a stock balance in lblSOH. All of them write to grd.ActiveCell.Row, so the active cell must
' be on the row being edited when they run.
Imports FlexCell
Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order matters here: SetSum reads the column visibility set earlier in this method. Any
    ''' exception stops the rest of setup and shows a message box.
    ''' </summary>
    Public Sub SetWindow()
        Try
            ' These are three separate checks; a VchType that matches none of them leaves the
            ' form's current caption.
            If VchType = "PurchaseOrder" Then
                Me.Text = "Purchase Order"
            End If
            If VchType = "ReceiptNote" Then
                Me.Text = "Receipt Note"
            End If
            If VchType = "LocalPurchase" Then
                Me.Text = "Local Purchase"
            End If
            ' Row 0 is the header row; each column index constant gets its caption here.
            With Me.grd
                .Cell(0, SNo).Text = "SlNo"
                .Cell(0, BCo).Text = "BatchCode"
                .Cell(0, ICo).Text = "Item Code"
                .Cell(0, INa).Text = "Item Name"
                .Cell(0, MRP).Text = "MRP"
                .Cell(0, Qty).Text = "Qty"
                .Cell(0, Free).Text = "Free"
                .Cell(0, PRat).Text = "P.Rate"
                .Cell(0, CRat).Text = "C.Rate"
                .Cell(0, Rat).Text = "S.Rate"
                .Cell(0, GroAmt).Text = "GrossAmt"
                .Cell(0, DisPer).Text = "Dis(%)"
                .Cell(0, DisAmt).Text = "Discount"
                .Cell(0, EXD).Text = "ExpDate"
                .Cell(0, Amt).Text = "Amount"
                .Cell(0, txbl).Text = "Taxable"
                .Cell(0, Ntxbl).Text = "NonTax.Amt"
                .Cell(0, CPer).Text = "CGST(%)"
                .Cell(0, CAmt).Text = "CGST Amt"
                .Cell(0, SPer).Text = "SGST(%)"
                .Cell(0, SAmt).Text = "SGST Amt"
                .Cell(0, IPer).Text = "IGST(%)"
                .Cell(0, IAmt).Text = "IGST Amt"
                .Cell(0, CSPer).Text = "Cess(%)"
                .Cell(0, CSAmt).Text = "Cess Amt"
                .Cell(0, CCPer).Text = "CCess(%)"
                .Cell(0, CCAmt).Text = "CCess Amt"
                .Cell(0, FCPer).Text = "Flood Cess(%)"
                .Cell(0, FCAmt).Text = "Flood CessAmt"
                .Cell(0, TPer).Text = "TaxPer"
                .Cell(0, TaxAmt).Text = "Tax Amt"
                .Cell(0, NetAmt).Text = "Net Amount"
                .Cell(0, BCT).Text = "BarCode Type"
                .Cell(0, NBc).Text = "New BatchCode"
                .Cell(0, PInc).Text = "PInc"
                .Cell(0, HSN).Text = "HSN Code"
                .Cell(0, BBD).Text = "BestByDate"
                .Cell(0, Des).Text = "Description"
                .Cell(0, Mnf).Text = "Mnf"
            End With

            With grd
                .Column(ICo).Width = 200
                .Column(INa).Width = 150
                .Column(BCo).Width = 125
                .Column(NetAmt).Width = 100
                .Column(IPer).Width = 60
                .Column(CPer).Width = 60
                .Column(SPer).Width = 60
                .Column(CSPer).Width = 60

                ' Every optional column is hidden first, so the flag checks below can show only
                ' the enabled ones. This gives the same layout however many times the method runs.
                .Column(PInc).Visible = False
                .Column(IId).Visible = False
                .Column(BCT).Visible = False
                .Column(NBc).Visible = False
                .Column(BId).Visible = False
                .Column(GroAmt).Visible = False
                .Column(Ntxbl).Visible = False

                .Column(BCo).Visible = False
                .Column(Amt).Visible = False
                .Column(Free).Visible = False
                .Column(DisPer).Visible = False
                .Column(DisAmt).Visible = False
                .Column(TaxAmt).Visible = False
                .Column(HSN).Visible = False
                .Column(CCPer).Visible = False
                .Column(CCAmt).Visible = False
                .Column(EXD).Visible = False
                .Column(Exp).Visible = False
                .Column(FCPer).Visible = False
                .Column(FCAmt).Visible = False
                .Column(TPer).Visible = False
                .Column(BBD).Visible = False
                .Column(Des).Visible = False
                .Column(Mnf).Visible = False

                ' With bar codes on, the batch column is shown and its cell type changed, and
                ' combo box 5 gets autocompletion. grd_ComboClick reads that same combo index.
                If BarCode = True Then
                    .Column(BCo).Visible = True
                    .Column(BCo).CellType = CType(1, CellTypeEnum)
                    .ComboBox(5).AutoComplete = True
                End If

                ' The Free and item discount columns follow their global flags in either
                ' direction.
                .Column(Free).Visible = GFree
                .Column(DisPer).Visible = GItemDiscount
                .Column(DisAmt).Visible = GItemDiscount

                ' Without advanced search, the item code column's cell type changes and combo box
                ' 2 gets autocompletion; grd_ComboClick reads combo 2 to load the item.
                If AdvancedSearch = False Then
                    .Column(ICo).CellType = 1
                    .ComboBox(2).AutoComplete = True
                End If

                ' The expiry date column is shown, with its own cell type, only when expiry
                ' tracking is on.
                If GExpiry = True Then
                    .Column(EXD).Visible = True
                    .Column(EXD).CellType = CType(3, CellTypeEnum)
                End If

                ' Locked columns hold derived values or values filled by ItemLoad and BatchLoad,
                ' so the user cannot type over them.
                .Column(INa).Locked = True
                .Column(GroAmt).Locked = True
                .Column(Amt).Locked = True
                .Column(CPer).Locked = True
                .Column(CAmt).Locked = True
                .Column(SPer).Locked = True
                .Column(SAmt).Locked = True
                .Column(IPer).Locked = True
                .Column(IAmt).Locked = True
                .Column(CSPer).Locked = True
                .Column(CSAmt).Locked = True
                .Column(TaxAmt).Locked = True
                .Column(NetAmt).Locked = True
                .Column(CRat).Locked = True
                .Column(FCPer).Locked = True
                .Column(FCAmt).Locked = True

                ' Numeric entry columns share a 10-character limit and a mask. Their decimals come
                ' from the global rounding settings; for example, GQtyRound 3 keeps three decimals
                ' on quantities.
                .Column(Qty).MaxLength = 10
                .Column(Qty).Mask = CType(6, MaskEnum)
                .Column(Qty).DecimalLength = GQtyRound

                .Column(Free).MaxLength = 10
                .Column(Free).Mask = CType(6, MaskEnum)
                .Column(Free).DecimalLength = GQtyRound

                .Column(PRat).MaxLength = 10
                .Column(PRat).Mask = CType(6, MaskEnum)
                .Column(PRat).DecimalLength = GPriceRound

                .Column(Rat).MaxLength = 10
                .Column(Rat).Mask = CType(6, MaskEnum)
                .Column(Rat).DecimalLength = GPriceRound

                .Column(DisPer).MaxLength = 10
                .Column(DisPer).Mask = CType(6, MaskEnum)
                .Column(DisPer).DecimalLength = GCurrencyRound

                .Column(DisAmt).MaxLength = 10
                .Column(DisAmt).Mask = CType(6, MaskEnum)
                .Column(DisAmt).DecimalLength = GCurrencyRound

                .Column(Qty).Alignment = 10
                .Column(Free).Alignment = 10
                .Column(PRat).Alignment = 10
                .Column(CRat).Alignment = 10
                .Column(Rat).Alignment = 10
                .Column(MRP).Alignment = 10
                .Column(GroAmt).Alignment = 10
                .Column(CPer).Alignment = 10
                .Column(CAmt).Alignment = 10
                .Column(SPer).Alignment = 10
                .Column(SAmt).Alignment = 10
                .Column(IPer).Alignment = 10
                .Column(IAmt).Alignment = 10
                .Column(CSPer).Alignment = 10
                .Column(CSAmt).Alignment = 10
                .Column(TaxAmt).Alignment = 10
                .Column(Amt).Alignment = 10
                .Column(DisPer).Alignment = 10
                .Column(DisAmt).Alignment = 10
                .Column(txbl).Alignment = 10
                .Column(NetAmt).Alignment = 10
                .Column(FCPer).Alignment = 10
                .Column(FCAmt).Alignment = 10
            End With

            ' This must follow the visibility settings above, because SetSum copies them to the
            ' totals labels.
            SetSum()
            ' DateTimePicker throws when a bound would cross the other bound or the value falls
            ' outside the range. The empty catch lets setup go on with whatever was set before the
            ' failure.
            Try
                Me.dtpDate.MinDate = mdlMain.FyStartDate
                Me.dtpDate.MaxDate = mdlMain.FyEndDate
                Me.dtpDate.Value = mdlMain.LoginDate
            Catch ex As Exception

            End Try
            Call NewEntry()
            Call GetWindow()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Lays out the totals bar: each visible amount label follows the previous one, and its caption
    ''' label (the name ending in 1) is centred above it.
    ''' </summary>
    Public Sub SetSum()
        With Me
            ' Only four label pairs take their visibility from the grid; the taxable, non-taxable,
            ' tax and net labels keep the visibility they already have.
            .lblFree.Visible = .grd.Column(Free).Visible
            .lblFree1.Visible = .grd.Column(Free).Visible
            .lblGrossAmt.Visible = .grd.Column(GroAmt).Visible
            .lblGrossAmt1.Visible = .grd.Column(GroAmt).Visible
            .lblItemDiscount.Visible = .grd.Column(DisAmt).Visible
            .lblItemDiscount1.Visible = .grd.Column(DisAmt).Visible
            .lblAmount.Visible = .grd.Column(Amt).Visible
            .lblAmount1.Visible = .grd.Column(Amt).Visible
            ' X grows by each visible label's width plus a 1-pixel gap, so hidden labels take no
            ' space. For example, lblQty 80 wide puts the next label at X 88. If that label is
            ' lblFree, 80 wide with a 40-wide caption, the caption goes to 88 + 40 - 20 = 108 at Y
            ' 6.
            Dim X As Integer = 7, Y As Integer = 13
            lblQty.Location = New Point(X, Y)
            X += (lblQty.Width + 1)
            Dim YHead As Integer = 6
            If .lblFree.Visible Then
                lblFree.Location = New Point(X, Y)
                ' The / operator gives a Double, which is converted to Integer for the Point, so
                ' halves of odd widths are rounded.
                lblFree1.Location = New Point(X + (lblFree.Width / 2) - (lblFree1.Width / 2), YHead)
                X += (lblFree.Width + 1)
            End If
            If .lblGrossAmt.Visible Then
                lblGrossAmt.Location = New Point(X, Y)
                lblGrossAmt1.Location = New Point(X + (lblGrossAmt.Width / 2) - (lblGrossAmt1.Width / 2), YHead)
                X += (lblGrossAmt.Width + 1)
            End If

            If .lblItemDiscount.Visible Then
                lblItemDiscount.Location = New Point(X, Y)
                lblItemDiscount1.Location = New Point(X + (lblItemDiscount.Width / 2) - (lblItemDiscount1.Width / 2), YHead)
                X += (lblItemDiscount.Width + 1)
            End If

            If .lblAmount.Visible Then
                lblAmount.Location = New Point(X, Y)
                lblAmount1.Location = New Point(X + (lblAmount.Width / 2) - (lblAmount1.Width / 2), YHead)
                X += (lblAmount.Width + 1)
            End If
            If .lblTaxableAmt.Visible Then
                lblTaxableAmt.Location = New Point(X, Y)
                lblTaxableAmt1.Location = New Point(X + (lblTaxableAmt.Width / 2) - (lblTaxableAmt1.Width / 2), YHead)
                X += (lblTaxableAmt.Width + 1)
            End If
            If .lblNonTaxAmt.Visible Then
                lblNonTaxAmt.Location = New Point(X, Y)
                lblNonTaxAmt1.Location = New Point(X + (lblNonTaxAmt.Width / 2) - (lblNonTaxAmt1.Width / 2), YHead)
                X += (lblNonTaxAmt.Width + 1)
            End If


            If .lblTaxAmt.Visible Then
                lblTaxAmt.Location = New Point(X, Y)
                lblTaxAmt1.Location = New Point(X + (lblTaxAmt.Width / 2) - (lblTaxAmt1.Width / 2), YHead)
                X += (lblTaxAmt.Width + 1)
            End If
            If .lblNetAmt.Visible Then
                lblNetAmt.Location = New Point(X, Y)
                lblNetAmt1.Location = New Point(X + (lblNetAmt.Width / 2) - (lblNetAmt1.Width / 2), YHead)
                X += (lblNetAmt.Width + 1)
            End If
            ' The stock-on-hand label always follows the last visible total; its second label is
            ' slightly inset and lower.
            lblSOH.Location = New Point(X, Y)
            lblSOH1.Location = New Point(X + 5, 18)
            ' Raises these two captions above any controls that overlap them.
            lblGrossAmt1.BringToFront()
            lblAmount1.BringToFront()
        End With
    End Sub
    ''' <summary>
    ''' A selection in column 2 loads an item and one in column 5 loads a batch; combo selections in
    ''' other columns are ignored. Any error while reading the selection is swallowed without a
    ''' message.
    ''' </summary>
    Private Sub grd_ComboClick(ByVal Sender As System.Object, ByVal e As FlexCell.Grid.ComboClickEventArgs) Handles grd.ComboClick
        Try
            If Me.grd.ActiveCell.Col = 2 Then
                ' The combo items are ValueDescriptionPair objects whose Value holds the item ID.
                Dim ItemID As Integer = CInt(CType(Me.grd.ComboBox(2).Items(Me.grd.ComboBox(2).SelectedIndex), mdlMain.ValueDescriptionPair).Value)
                ItemLoad(ItemID)
            End If
            If Me.grd.ActiveCell.Col = 5 Then
                Dim BatchCode As String = Me.grd.ComboBox(5).GetItemText(Me.grd.ComboBox(5).SelectedItem)
                BatchLoad(BatchCode)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills MRP and rates on the active row from the batch with a matching code, recalculates the
    ''' row and shows that batch's stock balance.
    ''' </summary>
    Public Sub BatchLoad(ByVal BatchCode As String)
        Try
            ' Single quotes in the code are doubled, so a code containing an apostrophe stays one
            ' SQL string literal.
            Dim ds As DataSet = obj.ExcuteSelectQuery("SELECT [BatchId],[BatchCode],[PRate],[CRate],[SRate],[MRP] FROM [tblBatch] WHERE [BatchCode]='" & Replace(BatchCode, "'", "''") & "'")
            ' If no batch matches, nothing changes. If several rows match, each one overwrites the
            ' cells and the last one wins.
            For Each r As DataRow In ds.Tables(0).Rows
                Me.grd.Cell(Me.grd.ActiveCell.Row, MRP).Text = r("MRP").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, PRat).Text = r("PRate").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, CRat).Text = r("CRate").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, Rat).Text = r("SRate").ToString
                ' Calculation runs after all four rates are written, so the derived amounts use
                ' the new values.
                Call Calculation(Me.grd.ActiveCell.Row)
                ' The balance is total quantity in minus quantity out across the stock history
                ' rows for this batch code.
                lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [BatchCode]='" & Replace(BatchCode, "'", "''") & "'")
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the active row from the item master and sets tax percentages from the tax type and the
    ''' two states. It also handles batch codes, keeps a spare row, moves focus to quantity and
    ''' shows the item's stock balance. If the item ID matches no row, nothing is written and focus
    ''' does not move.
    ''' </summary>
    Public Sub ItemLoad(ByVal ItemID As Integer)
        Try
            Dim ds As DataSet = obj.ExcuteSelectQuery("SELECT [ItemCode],[ItemName],[HSNCode],[MRP],[PRate],[CRate],[SRate],[IGST],[CGST],[SGST],[Cess],[CCess],[BarCodeType],[BatchCode],[PIncl],[SIncl],[Expiry],[BestByDate],[Description],[Mnf] FROM [tblItemMaster] WHERE [ItemID]=" & ItemID)
            For Each r As DataRow In ds.Tables(0).Rows
                ' The hidden item ID column records the row's item. The code cell is overwritten
                ' only under advanced search; otherwise it keeps what the user entered or picked.
                Me.grd.Cell(Me.grd.ActiveCell.Row, IId).Text = ItemID
                If mdlMain.AdvancedSearch Then
                    Me.grd.Cell(Me.grd.ActiveCell.Row, ICo).Text = r("ItemCode").ToString
                End If

                Me.grd.Cell(Me.grd.ActiveCell.Row, INa).Text = r("ItemName").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, MRP).Text = r("MRP").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, PRat).Text = r("PRate").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, CRat).Text = r("CRate").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, Rat).Text = r("SRate").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, PInc).Text = r("PIncl").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, HSN).Text = r("HSNCode").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, Exp).Text = r("Expiry").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, BBD).Text = r("BestByDate").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, Des).Text = r("Description").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, Mnf).Text = r("Mnf").ToString
                ' All tax percentages are reset to 0 first, so a tax type other than GST leaves
                ' the row untaxed. The reset also clears rates left by a previously loaded item.
                Me.grd.Cell(Me.grd.ActiveCell.Row, IPer).Text = 0
                Me.grd.Cell(Me.grd.ActiveCell.Row, CPer).Text = 0
                Me.grd.Cell(Me.grd.ActiveCell.Row, SPer).Text = 0
                Me.grd.Cell(Me.grd.ActiveCell.Row, CSPer).Text = 0
                Me.grd.Cell(Me.grd.ActiveCell.Row, FCPer).Text = 0
                Me.grd.Cell(Me.grd.ActiveCell.Row, CCPer).Text = 0
                Me.grd.Cell(Me.grd.ActiveCell.Row, TPer).Text = 0
                If Me.cboTaxType.Text = "GST" Then
                    ' TPer takes the item's IGST as the total rate. The state then decides whether
                    ' it is split into CGST and SGST or charged whole as IGST.
                    Me.grd.Cell(Me.grd.ActiveCell.Row, TPer).Text = r("IGST").ToString
                    ' In the company's own state, IGST is 0 and the item's CGST and SGST apply.
                    ' For example, IGST 12 with CGST 6 and SGST 6 gives CPer 6, SPer 6 and IPer 0.
                    If Me.cboState.Text = mdlMain.GCompanyState Then 'State Name
                        Me.grd.Cell(Me.grd.ActiveCell.Row, IPer).Text = 0 'IGST(%)
                        Me.grd.Cell(Me.grd.ActiveCell.Row, CPer).Text = r("CGST").ToString 'CGST(%)
                        Me.grd.Cell(Me.grd.ActiveCell.Row, SPer).Text = r("SGST").ToString 'SGST(%)
                        ' Flood cess applies only when the state text is exactly this value, the
                        ' bill type is NONE or GSTR1 B2CS, and the item's IGST is above 5. For
                        ' example, IGST 12 sets FCPer to FloodCessPer, while IGST 5 leaves it at
                        ' 0.
                        If Me.cboState.Text = "Kerala - 32" Then
                            If Me.cboBillType.Text = "NONE" Or Me.cboBillType.Text = "GSTR1 B2CS" Then
                                Dim tx As Double = Val(r("IGST"))
                                If tx > 5 Then
                                    Me.grd.Cell(Me.grd.ActiveCell.Row, FCPer).Text = FloodCessPer
                                End If
                            End If
                        End If
                    Else
                        ' For any other state, the full IGST rate applies and flood cess is
                        ' cleared.
                        Me.grd.Cell(Me.grd.ActiveCell.Row, CPer).Text = 0 'CGST(%)
                        Me.grd.Cell(Me.grd.ActiveCell.Row, SPer).Text = 0 'SGST(%)
                        Me.grd.Cell(Me.grd.ActiveCell.Row, IPer).Text = r("IGST").ToString 'IGST(%)
                        Me.grd.Cell(Me.grd.ActiveCell.Row, FCPer).Text = 0
                    End If
                    ' Cess and CCess are copied whichever state is chosen, but only under GST.
                    Me.grd.Cell(Me.grd.ActiveCell.Row, CSPer).Text = r("Cess").ToString 'Cess
                    Me.grd.Cell(Me.grd.ActiveCell.Row, CCPer).Text = r("CCess").ToString 'CCess
                End If

                ' Batch handling runs only with bar codes on. Items whose type is not Normal take
                ' the batch code stored on the item.
                If BarCode = True Then
                    Me.grd.Cell(Me.grd.ActiveCell.Row, BCT).Text = r("BarCodeType").ToString
                    If r("BarCodeType") = "Normal" Then
                        ' A Normal item gets a new code: 1000 plus the ID from GetBatchID plus
                        ' origin. Origin is 1 plus the number of rows from 1 to Rows-2 already
                        ' flagged as new. For example, ID 40 with two flagged rows gives 1000 + 40
                        ' + 3 = 1043, so new rows in one entry get different codes.
                        Dim BatchID As Integer = obj.GetBatchID("AN", "tblBatch", "Normal")
                        Dim var As Integer = 1000, origin As Integer = 1
                        For row As Integer = 1 To Me.grd.Rows - 2
                            If Me.grd.Cell(row, NBc).Text = "True" Then
                                origin += 1
                            End If
                        Next
                        Me.grd.Cell(Me.grd.ActiveCell.Row, BCo).Text = var + BatchID + origin
                        ' This flag marks the row as holding a generated code; the origin count
                        ' above depends on it.
                        Me.grd.Cell(Me.grd.ActiveCell.Row, NBc).Text = "True"
                        ' The batch combo is refilled with this item's existing codes in sorted
                        ' order. Picking one of them goes through grd_ComboClick to BatchLoad.
                        Dim ds1 As DataSet = obj.ExcuteSelectQuery("SELECT [BatchCode] FROM [tblBatch] WHERE [ItemID]=" & ItemID & " ORDER BY [BatchCode]")
                        Me.grd.ComboBox(5).Items.Clear()
                        For Each r1 As DataRow In ds1.Tables(0).Rows
                            Me.grd.ComboBox(5).Items.Add(r1("BatchCode").ToString)
                        Next
                    Else
                        Me.grd.Cell(Me.grd.ActiveCell.Row, BCo).Text = r("BatchCode").ToString
                    End If
                End If
                ' When the last grid row is in use, one more row is added, so an empty row is
                ' always left for the next item.
                If Me.grd.ActiveCell.Row = Me.grd.Rows - 1 Then
                    Me.grd.Rows += 1
                End If
                Me.grd.Cell(Me.grd.ActiveCell.Row, Qty).SetFocus()
                ' The balance sums quantity in minus quantity out over every stock history row for
                ' this item, across all its batches.
                lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]-[QtyOut]) AS Balance FROM [tblStockHistory] WHERE [ItemId]=" & ItemID)
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
