Imports FlexCell
Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

    Public Sub SetWindow()
        Try
            If VchType = "PurchaseOrder" Then
                Me.Text = "Purchase Order"
            End If
            If VchType = "ReceiptNote" Then
                Me.Text = "Receipt Note"
            End If
            If VchType = "LocalPurchase" Then
                Me.Text = "Local Purchase"
            End If
            With Me.grd
                .Cell(0, 0).Text = "SlNo"
                .Cell(0, 5).Text = "BatchCode"
                .Cell(0, 2).Text = "Item Code"
                .Cell(0, 3).Text = "Item Name"
                .Cell(0, 11).Text = "MRP"
                .Cell(0, 6).Text = "Qty"
                .Cell(0, 7).Text = "Free"
                .Cell(0, 8).Text = "P.Rate"
                .Cell(0, 9).Text = "C.Rate"
                .Cell(0, 10).Text = "S.Rate"
                .Cell(0, 12).Text = "GrossAmt"
                .Cell(0, 13).Text = "Dis(%)"
                .Cell(0, 14).Text = "Discount"
                .Cell(0, 15).Text = "ExpDate"
                .Cell(0, 16).Text = "Amount"
                .Cell(0, 17).Text = "Taxable"
                .Cell(0, 18).Text = "NonTax.Amt"
                .Cell(0, 19).Text = "CGST(%)"
                .Cell(0, 20).Text = "CGST Amt"
                .Cell(0, 21).Text = "SGST(%)"
                .Cell(0, 22).Text = "SGST Amt"
                .Cell(0, 23).Text = "IGST(%)"
                .Cell(0, 24).Text = "IGST Amt"
                .Cell(0, 25).Text = "Cess(%)"
                .Cell(0, 26).Text = "Cess Amt"
                .Cell(0, 35).Text = "CCess(%)"
                .Cell(0, 36).Text = "CCess Amt"
                .Cell(0, 27).Text = "Flood Cess(%)"
                .Cell(0, 28).Text = "Flood CessAmt"
                .Cell(0, 38).Text = "TaxPer"
                .Cell(0, 29).Text = "Tax Amt"
                .Cell(0, 30).Text = "Net Amount"
                .Cell(0, 32).Text = "BarCode Type"
                .Cell(0, 33).Text = "New BatchCode"
                .Cell(0, 31).Text = "PInc"
                .Cell(0, 34).Text = "HSN Code"
                .Cell(0, 39).Text = "BestByDate"
                .Cell(0, 40).Text = "Description"
                .Cell(0, 41).Text = "Mnf"
            End With

            With grd
                .Column(2).Width = 200
                .Column(3).Width = 150
                .Column(5).Width = 125
                .Column(30).Width = 100
                .Column(23).Width = 60
                .Column(19).Width = 60
                .Column(21).Width = 60
                .Column(25).Width = 60

                ' Every optional column is hidden first. The settings checks below then turn on
                ' only the ones in use, so this block must stay ahead of them.
                .Column(31).Visible = False
                .Column(1).Visible = False
                .Column(32).Visible = False
                .Column(33).Visible = False
                .Column(4).Visible = False
                .Column(12).Visible = False
                .Column(18).Visible = False

                .Column(5).Visible = False
                .Column(16).Visible = False
                .Column(7).Visible = False
                .Column(13).Visible = False
                .Column(14).Visible = False
                .Column(29).Visible = False
                .Column(34).Visible = False
                .Column(35).Visible = False
                .Column(36).Visible = False
                .Column(15).Visible = False
                .Column(37).Visible = False
                .Column(27).Visible = False
                .Column(28).Visible = False
                .Column(38).Visible = False
                .Column(39).Visible = False
                .Column(40).Visible = False
                .Column(41).Visible = False

                ' With barcodes on, the batch column becomes an autocomplete combo. ItemLoad fills
                ' its list with the item's existing batch codes.
                If BarCode = True Then
                    .Column(5).Visible = True
                    .Column(5).CellType = CType(1, CellTypeEnum)
                    .ComboBox(5).AutoComplete = True
                End If

                .Column(7).Visible = GFree
                .Column(13).Visible = GItemDiscount
                .Column(14).Visible = GItemDiscount

                ' Without advanced search, the item code column is an autocomplete combo whose
                ' items carry the ItemID that grd_ComboClick reads.
                If AdvancedSearch = False Then
                    .Column(2).CellType = 1
                    .ComboBox(2).AutoComplete = True
                End If

                If GExpiry = True Then
                    .Column(15).Visible = True
                    .Column(15).CellType = CType(3, CellTypeEnum)
                End If

                .Column(3).Locked = True
                .Column(12).Locked = True
                .Column(16).Locked = True
                .Column(19).Locked = True
                .Column(20).Locked = True
                .Column(21).Locked = True
                .Column(22).Locked = True
                .Column(23).Locked = True
                .Column(24).Locked = True
                .Column(25).Locked = True
                .Column(26).Locked = True
                .Column(29).Locked = True
                .Column(30).Locked = True
                .Column(9).Locked = True
                .Column(27).Locked = True
                .Column(28).Locked = True

                .Column(6).MaxLength = 10
                .Column(6).Mask = CType(6, MaskEnum)
                .Column(6).DecimalLength = GQtyRound

                .Column(7).MaxLength = 10
                .Column(7).Mask = CType(6, MaskEnum)
                .Column(7).DecimalLength = GQtyRound

                .Column(8).MaxLength = 10
                .Column(8).Mask = CType(6, MaskEnum)
                .Column(8).DecimalLength = GPriceRound

                .Column(10).MaxLength = 10
                .Column(10).Mask = CType(6, MaskEnum)
                .Column(10).DecimalLength = GPriceRound

                .Column(13).MaxLength = 10
                .Column(13).Mask = CType(6, MaskEnum)
                .Column(13).DecimalLength = GCurrencyRound

                .Column(14).MaxLength = 10
                .Column(14).Mask = CType(6, MaskEnum)
                .Column(14).DecimalLength = GCurrencyRound

                .Column(6).Alignment = 10
                .Column(7).Alignment = 10
                .Column(8).Alignment = 10
                .Column(9).Alignment = 10
                .Column(10).Alignment = 10
                .Column(11).Alignment = 10
                .Column(12).Alignment = 10
                .Column(19).Alignment = 10
                .Column(20).Alignment = 10
                .Column(21).Alignment = 10
                .Column(22).Alignment = 10
                .Column(23).Alignment = 10
                .Column(24).Alignment = 10
                .Column(25).Alignment = 10
                .Column(26).Alignment = 10
                .Column(29).Alignment = 10
                .Column(16).Alignment = 10
                .Column(13).Alignment = 10
                .Column(14).Alignment = 10
                .Column(17).Alignment = 10
                .Column(30).Alignment = 10
                .Column(27).Alignment = 10
                .Column(28).Alignment = 10
            End With

            ' SetSum reads the grid columns' Visible flags, so it must run after the column setup
            ' above.
            SetSum()
            Try
                ' If a value falls outside the current MinDate/MaxDate range, the picker throws.
                ' Any failure here is caught so that NewEntry and GetWindow still run.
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
    ''' Lays out the total labels left to right. Each value label sits at Y 13, and its caption (the
    ''' name ending in 1) is centred above it at Y 6.
    ''' </summary>
    Public Sub SetSum()
        With Me
            .lblFree.Visible = .grd.Column(7).Visible
            .lblFree1.Visible = .grd.Column(7).Visible
            .lblGrossAmt.Visible = .grd.Column(12).Visible
            .lblGrossAmt1.Visible = .grd.Column(12).Visible
            .lblItemDiscount.Visible = .grd.Column(14).Visible
            .lblItemDiscount1.Visible = .grd.Column(14).Visible
            .lblAmount.Visible = .grd.Column(16).Visible
            .lblAmount1.Visible = .grd.Column(16).Visible
            ' Each visible label moves X by its width plus a 1 pixel gap. For example, a qty label
            ' 80 wide puts the next label at 7 + 81 = 88.
            Dim X As Integer = 7, Y As Integer = 13
            lblQty.Location = New Point(X, Y)
            X += (lblQty.Width + 1)
            Dim YHead As Integer = 6
            If .lblFree.Visible Then
                lblFree.Location = New Point(X, Y)
                ' This centres the caption over its value label. A value label 100 wide with a
                ' caption 60 wide puts the caption at X + 50 - 30 = X + 20.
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
            ' Taxable, non-tax, tax and net labels are not tied to grid columns. Their current
            ' Visible setting decides whether they take space.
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
            ' Stock on hand is always placed after the last visible total label.
            lblSOH.Location = New Point(X, Y)
            lblSOH1.Location = New Point(X + 5, 18)
            lblGrossAmt1.BringToFront()
            lblAmount1.BringToFront()
        End With
    End Sub
    Private Sub grd_ComboClick(ByVal Sender As System.Object, ByVal e As FlexCell.Grid.ComboClickEventArgs) Handles grd.ComboClick
        Try
            If Me.grd.ActiveCell.Col = 2 Then
                ' Items in the item code combo are ValueDescriptionPair objects, and their Value
                ' is the ItemID.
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
    ''' Copies MRP and the P, C and S rates of the named batch into the active row and recalculates
    ''' it. If no batch matches, the row and stock label stay unchanged. If several match, the last
    ''' one read wins.
    ''' </summary>
    Public Sub BatchLoad(ByVal BatchCode As String)
        Try
            Dim ds As DataSet = obj.ExcuteSelectQuery("SELECT [BatchId],[BatchCode],[PRate],[CRate],[SRate],[MRP] FROM [tblBatch] WHERE [BatchCode]='" & Replace(BatchCode, "'", "''") & "'")
            For Each r As DataRow In ds.Tables(0).Rows
                Me.grd.Cell(Me.grd.ActiveCell.Row, 11).Text = r("MRP").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, 8).Text = r("PRate").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, 9).Text = r("CRate").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, 10).Text = r("SRate").ToString
                Call Calculation(Me.grd.ActiveCell.Row)
                ' This is stock on hand for the single batch code, while ItemLoad shows it for the
                ' whole item.
                lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [BatchCode]='" & Replace(BatchCode, "'", "''") & "'")
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the active row from the item master: names, rates, hidden item details, tax rates by
    ''' state and bill type, and the batch code. It then moves focus to Qty. If the ItemID matches
    ''' no item, nothing changes.
    ''' </summary>
    Public Sub ItemLoad(ByVal ItemID As Integer)
        Try
            Dim ds As DataSet = obj.ExcuteSelectQuery("SELECT [ItemCode],[ItemName],[HSNCode],[MRP],[PRate],[CRate],[SRate],[IGST],[CGST],[SGST],[Cess],[CCess],[BarCodeType],[BatchCode],[PIncl],[SIncl],[Expiry],[BestByDate],[Description],[Mnf] FROM [tblItemMaster] WHERE [ItemID]=" & ItemID)
            For Each r As DataRow In ds.Tables(0).Rows
                ' The hidden first column keeps the ItemID for the row.
                Me.grd.Cell(Me.grd.ActiveCell.Row, 1).Text = ItemID
                ' The item code is written only for advanced search. Otherwise column 2 is the
                ' combo the user just picked from, and it already shows the code.
                If mdlMain.AdvancedSearch Then
                    Me.grd.Cell(Me.grd.ActiveCell.Row, 2).Text = r("ItemCode").ToString
                End If

                Me.grd.Cell(Me.grd.ActiveCell.Row, 3).Text = r("ItemName").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, 11).Text = r("MRP").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, 8).Text = r("PRate").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, 9).Text = r("CRate").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, 10).Text = r("SRate").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, 31).Text = r("PIncl").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, 34).Text = r("HSNCode").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, 37).Text = r("Expiry").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, 39).Text = r("BestByDate").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, 40).Text = r("Description").ToString
                Me.grd.Cell(Me.grd.ActiveCell.Row, 41).Text = r("Mnf").ToString
                ' All rate columns are zeroed first so that a tax type other than GST leaves no
                ' rates from the previously loaded item on this row.
                Me.grd.Cell(Me.grd.ActiveCell.Row, 23).Text = 0
                Me.grd.Cell(Me.grd.ActiveCell.Row, 19).Text = 0
                Me.grd.Cell(Me.grd.ActiveCell.Row, 21).Text = 0
                Me.grd.Cell(Me.grd.ActiveCell.Row, 25).Text = 0
                Me.grd.Cell(Me.grd.ActiveCell.Row, 27).Text = 0
                Me.grd.Cell(Me.grd.ActiveCell.Row, 35).Text = 0
                Me.grd.Cell(Me.grd.ActiveCell.Row, 38).Text = 0
                If Me.cboTaxType.Text = "GST" Then
                    ' TaxPer always takes the full IGST rate, whichever of the intra-state or
                    ' inter-state splits is used below.
                    Me.grd.Cell(Me.grd.ActiveCell.Row, 38).Text = r("IGST").ToString
                    ' A supplier in the company's own state is taxed as CGST plus SGST with IGST
                    ' at 0. Any other state is taxed as IGST only, with no flood cess.
                    If Me.cboState.Text = mdlMain.GCompanyState Then 'State Name
                        Me.grd.Cell(Me.grd.ActiveCell.Row, 23).Text = 0 'IGST(%)
                        Me.grd.Cell(Me.grd.ActiveCell.Row, 19).Text = r("CGST").ToString 'CGST(%)
                        Me.grd.Cell(Me.grd.ActiveCell.Row, 21).Text = r("SGST").ToString 'SGST(%)
                        ' Flood cess applies only when the company-state branch is taken for
                        ' Kerala - 32, the bill type is NONE or GSTR1 B2CS, and the item's IGST
                        ' rate is above 5. A 12% item gets FloodCessPer, while a 5% item keeps 0.
                        If Me.cboState.Text = "Kerala - 32" Then
                            If Me.cboBillType.Text = "NONE" Or Me.cboBillType.Text = "GSTR1 B2CS" Then
                                Dim tx As Double = Val(r("IGST"))
                                If tx > 5 Then
                                    Me.grd.Cell(Me.grd.ActiveCell.Row, 27).Text = FloodCessPer
                                End If
                            End If
                        End If
                    Else
                        Me.grd.Cell(Me.grd.ActiveCell.Row, 19).Text = 0 'CGST(%)
                        Me.grd.Cell(Me.grd.ActiveCell.Row, 21).Text = 0 'SGST(%)
                        Me.grd.Cell(Me.grd.ActiveCell.Row, 23).Text = r("IGST").ToString 'IGST(%)
                        Me.grd.Cell(Me.grd.ActiveCell.Row, 27).Text = 0
                    End If
                    Me.grd.Cell(Me.grd.ActiveCell.Row, 25).Text = r("Cess").ToString 'Cess
                    Me.grd.Cell(Me.grd.ActiveCell.Row, 35).Text = r("CCess").ToString 'CCess
                End If

                ' Items whose barcode type is Normal get a generated batch code. Other items take
                ' the batch code stored on the item master.
                If BarCode = True Then
                    Me.grd.Cell(Me.grd.ActiveCell.Row, 32).Text = r("BarCodeType").ToString
                    If r("BarCodeType") = "Normal" Then
                        Dim BatchID As Integer = obj.GetBatchID("AN", "tblBatch", "Normal")
                        Dim var As Integer = 1000, origin As Integer = 1
                        ' The count stops at Rows - 2, so the trailing entry row is never counted.
                        For row As Integer = 1 To Me.grd.Rows - 2
                            If Me.grd.Cell(row, 33).Text = "True" Then
                                origin += 1
                            End If
                        Next
                        ' A new batch code is 1000 + BatchID + origin, where origin is 1 plus the
                        ' rows already flagged True in the New BatchCode column. For example,
                        ' BatchID 40 with two flagged rows gives 1000 + 40 + 3 = 1043, so each new
                        ' row on the same bill gets a distinct code.
                        Me.grd.Cell(Me.grd.ActiveCell.Row, 5).Text = var + BatchID + origin
                        ' True in the New BatchCode column marks this row as carrying a generated
                        ' code. Later rows use this flag to offset their own codes.
                        Me.grd.Cell(Me.grd.ActiveCell.Row, 33).Text = "True"
                        ' The batch combo is reloaded with only this item's existing batches, in
                        ' code order.
                        Dim ds1 As DataSet = obj.ExcuteSelectQuery("SELECT [BatchCode] FROM [tblBatch] WHERE [ItemID]=" & ItemID & " ORDER BY [BatchCode]")
                        Me.grd.ComboBox(5).Items.Clear()
                        For Each r1 As DataRow In ds1.Tables(0).Rows
                            Me.grd.ComboBox(5).Items.Add(r1("BatchCode").ToString)
                        Next
                    Else
                        Me.grd.Cell(Me.grd.ActiveCell.Row, 5).Text = r("BatchCode").ToString
                    End If
                End If
                ' Picking an item on the last row adds a blank row, so the grid always ends with
                ' an empty entry row.
                If Me.grd.ActiveCell.Row = Me.grd.Rows - 1 Then
                    Me.grd.Rows += 1
                End If
                Me.grd.Cell(Me.grd.ActiveCell.Row, 6).SetFocus()
                ' This is stock on hand summed over all batches of the item.
                lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]-[QtyOut]) AS Balance FROM [tblStockHistory] WHERE [ItemId]=" & ItemID)
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
