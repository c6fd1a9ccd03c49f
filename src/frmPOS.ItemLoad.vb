' Builds the item grid of a point-of-sale bill and keeps its footer totals in step with it.
' ItemLoad either adds one to the quantity of a row already holding the item or fills the last
' grid row, which serves as the entry row. Every change to a row ends in Calculation(row), which
' calls Summation, which calls BillType, so one edit re-totals the whole bill and re-picks its GST
' bill type. Item rows run from 1 to Rows - 2, and the loops and the F8 delete never touch row 0
' or the entry row. SetSum lays the footer labels out under the grid, and NewEntry clears
' everything for the next bill.
Partial Public Class frmPOS
    Inherits Form

    ''' <summary>
    ''' Shows each footer total only when its grid column is visible, then packs the shown labels
    ''' left to right along y = 485 with a 1-pixel gap. Each caption label (the one ending in 1) is
    ''' centred 6 pixels higher. For example, with lblQty 80 wide the next label starts at 9 + 80 +
    ''' 1 = 90.
    ''' </summary>
    Sub SetSum()
        lblFree.Visible = grd.Column(Free).Visible
        lblFree1.Visible = grd.Column(Free).Visible
        lblGrossAmt.Visible = grd.Column(groAmt).Visible
        lblGrossAmt1.Visible = grd.Column(groAmt).Visible
        lblItemDiscount.Visible = grd.Column(DisAmt).Visible
        lblItemDiscount1.Visible = grd.Column(DisAmt).Visible
        lblAmount.Visible = grd.Column(Amt).Visible
        lblAmount1.Visible = grd.Column(Amt).Visible

        ' Starting x is 9.
        Dim x As Integer = 90 - 81
        lblQty.Location = New Point(x, 485)
        x = x + lblQty.Width + 1
        If lblFree.Visible Then
            lblFree.Location = New Point(x, 485)
            ' Centres the caption over its total: with lblFree 60 wide and lblFree1 40 wide, the
            ' caption sits at x + 30 - 20 = x + 10.
            lblFree1.Location = New Point(x + lblFree.Width / 2 - lblFree1.Width / 2, 485 - 6)
            x = x + lblFree.Width + 1
        End If
        If lblGrossAmt.Visible Then
            lblGrossAmt.Location = New Point(x, 485)
            lblGrossAmt1.Location = New Point(x + lblGrossAmt.Width / 2 - lblGrossAmt1.Width / 2, 485 - 6)
            x = x + lblGrossAmt.Width + 1
        End If
        If lblItemDiscount.Visible Then
            lblItemDiscount.Location = New Point(x, 485)
            lblItemDiscount1.Location = New Point(x + lblItemDiscount.Width / 2 - lblItemDiscount1.Width / 2, 485 - 6)
            x = x + lblItemDiscount.Width + 1
        End If
        If lblAmount.Visible Then
            lblAmount.Location = New Point(x, 485)
            lblAmount1.Location = New Point(x + lblAmount.Width / 2 - lblAmount1.Width / 2, 485 - 6)
            x = x + lblAmount.Width + 1
        End If
        ' Visibility of this label and the three after it is not synced from grid columns above,
        ' so their current Visible state decides whether they take a slot.
        If lblTaxableAmt.Visible Then
            lblTaxableAmt.Location = New Point(x, 485)
            lblTaxableAmt1.Location = New Point(x + lblTaxableAmt.Width / 2 - lblTaxableAmt1.Width / 2, 485 - 6)
            x = x + lblTaxableAmt.Width + 1
        End If
        If lblNonTaxAmt.Visible Then
            lblNonTaxAmt.Location = New Point(x, 485)
            lblNonTaxAmt1.Location = New Point(x + lblNonTaxAmt.Width / 2 - lblNonTaxAmt1.Width / 2, 485 - 6)
            x = x + lblNonTaxAmt.Width + 1
        End If
        If lblTaxAmt.Visible Then
            lblTaxAmt.Location = New Point(x, 485)
            lblTaxAmt1.Location = New Point(x + lblTaxAmt.Width / 2 - lblTaxAmt1.Width / 2, 485 - 6)
            x = x + lblTaxAmt.Width + 1
        End If
        If lblNetAmt.Visible Then
            lblNetAmt.Location = New Point(x, 485)
            lblNetAmt1.Location = New Point(x + lblNetAmt.Width / 2 - lblNetAmt1.Width / 2, 485 - 6)
            x = x + lblNetAmt.Width + 1
        End If
        ' The stock-on-hand pair goes after the last label shown, so its position shifts as
        ' columns are hidden.
        lblSOH.Location = New Point(x, 485)
        lblSOH1.Location = New Point(x + 5, 485 + 5)

        ' Keeps these two captions drawn over any control they overlap.
        lblGrossAmt1.BringToFront()
        lblAmount1.BringToFront()

    End Sub

    Sub grd_ComboClick(sender As Object, e As FlexCell.Grid.ComboClickEventArgs) Handles grd.ComboClick

    End Sub

    ''' <summary>
    ''' Reads the item master row for ItemID. If the item is already on the bill its quantity goes
    ''' up by 1. Otherwise the entry row is filled with code, name, rates, inclusive-tax flag and
    ''' tax percentages, given quantity 1, and a fresh entry row is appended. Either way the
    ''' affected row is recalculated. Any error is shown in a message box and the grid is left as
    ''' far as it got.
    ''' </summary>
    Sub ItemLoad(ItemID As Integer)
        Dim SSQL As String
        Dim dt As DataTable
        Dim row As DataRow
        Dim Found As Boolean
        Dim FoundAt As Integer
        Try
            SSQL = "SELECT [ItemCode],[ItemName],[HSNCode],[MRP],[SRate],[SIncl],[PRate],[CRate],[CGST],[SGST],[IGST],[Cess],[CCess] FROM [tblItemMaster] WHERE [ItemID]=" & ItemID
            dt = obj.GetDataTable(SSQL)
            ' An unknown ID returns no rows, so nothing changes.
            For Each row In dt.Rows
                Found = False
                ' Scans item rows only (1 to Rows - 2), so the entry row being filled is never
                ' matched. The first matching row wins.
                For I As Integer = 1 To grd.Rows - 2
                    If Val(grd.Cell(I, IId).Text) = ItemID Then
                        Found = True
                        FoundAt = I
                        Exit For
                    End If
                Next

                If Found Then
                    ' Text is read with Val, so a quantity of "2" becomes 3.
                    grd.Cell(FoundAt, Qty).Text = Val(grd.Cell(FoundAt, Qty).Text) + 1
                    Calculation(FoundAt)
                Else
                    grd.Cell(grd.Rows - 1, IId).Text = ItemID.ToString
                    grd.Cell(grd.Rows - 1, ICo).Text = row.Item("ItemCode").ToString()
                    grd.Cell(grd.Rows - 1, INa).Text = row.Item("ItemName").ToString()
                    grd.Cell(grd.Rows - 1, MRP).Text = row.Item("MRP").ToString()
                    grd.Cell(grd.Rows - 1, prt).Text = row.Item("PRate").ToString()
                    grd.Cell(grd.Rows - 1, Rat).Text = row.Item("SRate").ToString()
                    grd.Cell(grd.Rows - 1, CRat).Text = row.Item("CRate").ToString()
                    grd.Cell(grd.Rows - 1, taxInc).Text = row.Item("SIncl").ToString()
                    grd.Cell(grd.Rows - 1, HSN).Text = row.Item("HSNCode").ToString()
                    ' All rate cells start at zero, so a non-GST bill carries no tax on the row.
                    grd.Cell(grd.Rows - 1, IPer).Text = 0
                    grd.Cell(grd.Rows - 1, CPer).Text = 0
                    grd.Cell(grd.Rows - 1, SPer).Text = 0
                    grd.Cell(grd.Rows - 1, FCPer).Text = 0
                    grd.Cell(grd.Rows - 1, TPer).Text = 0
                    ' TPer keeps the item's IGST rate as its total rate whatever branch follows.
                    ' Summation counts a row as taxable only when TPer is nonzero.
                    If cboTaxType.Text = "GST" Then
                        grd.Cell(grd.Rows - 1, TPer).Text = row.Item("IGST").ToString()
                        ' Same state as the company: CGST and SGST apply, IGST is zero.
                        If cboState.Text = GCompanyState Then
                            grd.Cell(grd.Rows - 1, IPer).Text = 0
                            grd.Cell(grd.Rows - 1, CPer).Text = row.Item("CGST").ToString()
                            grd.Cell(grd.Rows - 1, SPer).Text = row.Item("SGST").ToString()
                        ElseIf cboState.Text = "Kerala - 32" Then
                            grd.Cell(grd.Rows - 1, IPer).Text = row.Item("IGST").ToString()
                            If cboBillType.Text = "NONE" Or cboBillType.Text = "GSTR1 B2CS" Then
                                Dim IGSTPer As Double = Val(row.Item("IGST"))
                                If IGSTPer > 5 Then
                                    grd.Cell(grd.Rows - 1, FCPer).Text = FloodCessPer
                                End If
                            End If
                        Else
                            grd.Cell(grd.Rows - 1, IPer).Text = row.Item("IGST").ToString()
                            grd.Cell(grd.Rows - 1, CPer).Text = 0
                            grd.Cell(grd.Rows - 1, SPer).Text = 0
                            grd.Cell(grd.Rows - 1, FCPer).Text = 0
                        End If
                        grd.Cell(grd.Rows - 1, CSPer).Text = row.Item("Cess").ToString()
                        grd.Cell(grd.Rows - 1, CCPer).Text = row.Item("CCess").ToString()
                    End If

                    grd.Cell(grd.Rows - 1, Qty).Text = "1"
                    grd.Cell(grd.Rows - 1, Qty).SetFocus()
                    ' Lets the grid process the focus move before ActiveCell is read.
                    Application.DoEvents()

                    ' A new entry row is added only if focus is still on the last row. After the
                    ' append, the row just filled sits at Rows - 2.
                    If grd.ActiveCell.Row = grd.Rows - 1 Then
                        grd.Rows = grd.Rows + 1
                    End If
                    Calculation(grd.Rows - 2)
                    ' Stock on hand is the item's total quantity in minus total quantity out
                    ' across its stock history.
                    lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [ItemId]=" & ItemID)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns an item code into its ItemID and adds the code to the list of combo column 4. It
    ''' writes the code into the active row and then loads the item as if it had been entered there.
    ''' </summary>
    Sub ThirdParty(DisplayMember As String)
        Try
            Dim ItemID As Integer
            ' Doubling apostrophes keeps a code such as AB'1 inside one SQL literal (AB''1).
            ItemID = obj.GetID("SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]='" & Replace(DisplayMember, "'", "''") & "'")
            grd.ComboBox(4).Items.Add(New ValueDescriptionPair(ItemID, DisplayMember))
            grd.Cell(grd.ActiveCell.Row, ICo).Text = DisplayMember
            ItemLoad(ItemID)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Derives a row's money columns in strict order: gross, discount, amount, then tax and taxable
    ''' value, then each tax component and net. Each step rounds to GCurrencyRound and reads back
    ''' the rounded text, so later steps use rounded figures. Inclusive example: qty 2 × 59 = 118 at
    ''' 18% gives tax 118 × 18 / 118 = 18 and taxable 100. Exclusive example: qty 2 × 50 = 100 gives
    ''' tax 18, taxable 100 and net 118.
    ''' </summary>
    Sub Calculation(R As Integer)
        grd.Cell(R, groAmt).Text = Math.Round(Val(grd.Cell(R, Qty).Text) * Val(grd.Cell(R, Rat).Text), GCurrencyRound).ToString(("0.00"))
        grd.Cell(R, DisAmt).Text = Math.Round(Val(grd.Cell(R, groAmt).Text) * (Val(grd.Cell(R, DisPer).Text) / 100), GCurrencyRound).ToString(("0.00"))

        ' taxInc holds the item's SIncl text, matched exactly against "True" or "False". Any other
        ' text leaves the amount, tax, taxable and non-taxable cells as they were.
        If grd.Cell(R, taxInc).Text = "True" Then
            Dim TotalPer As Double
            ' The combined rate adds IGST, CGST, SGST, both cesses and flood cess. In practice
            ' only one of IGST or CGST+SGST is nonzero.
            TotalPer = Val(grd.Cell(R, IPer).Text) + Val(grd.Cell(R, CPer).Text) + Val(grd.Cell(R, SPer).Text) + Val(grd.Cell(R, CSPer).Text) + Val(grd.Cell(R, CCPer).Text) + Val(grd.Cell(R, FCPer).Text)

            grd.Cell(R, Amt).Text = Math.Round(Val(grd.Cell(R, groAmt).Text) - Val(grd.Cell(R, DisAmt).Text), GCurrencyRound).ToString(("0.00"))
            ' Backs the tax out of a tax-inclusive amount: Amt × P / (100 + P).
            grd.Cell(R, TaxAmt).Text = Math.Round((Val(grd.Cell(R, Amt).Text) * TotalPer) / (100 + TotalPer), GCurrencyRound).ToString(("0.00"))
            grd.Cell(R, txbl).Text = Math.Round(Val(grd.Cell(R, Amt).Text) - Val(grd.Cell(R, TaxAmt).Text), GCurrencyRound).ToString(("0.00"))
            ' The non-taxable column gets the row's value only when no rate applies, otherwise
            ' zero.
            If TotalPer = 0 Then
                grd.Cell(R, Ntxbl).Text = Math.Round(Val(grd.Cell(R, txbl).Text), GCurrencyRound).ToString(("0.00"))
            Else
                grd.Cell(R, Ntxbl).Text = 0
            End If
        End If
        If grd.Cell(R, taxInc).Text = "False" Then
            Dim TotalPer As Double
            TotalPer = Val(grd.Cell(R, IPer).Text) + Val(grd.Cell(R, CPer).Text) + Val(grd.Cell(R, SPer).Text) + Val(grd.Cell(R, CSPer).Text) + Val(grd.Cell(R, CCPer).Text) + Val(grd.Cell(R, FCPer).Text)

            grd.Cell(R, Amt).Text = Math.Round(Val(grd.Cell(R, groAmt).Text) - Val(grd.Cell(R, DisAmt).Text), GCurrencyRound).ToString(("0.00"))
            ' Exclusive price: tax is added on top, and the taxable value is the full amount.
            grd.Cell(R, TaxAmt).Text = Math.Round(Val(grd.Cell(R, Amt).Text) * TotalPer / 100, GCurrencyRound).ToString(("0.00"))
            grd.Cell(R, txbl).Text = Math.Round(Val(grd.Cell(R, Amt).Text), GCurrencyRound).ToString(("0.00"))
            If TotalPer = 0 Then
                grd.Cell(R, Ntxbl).Text = Math.Round(Val(grd.Cell(R, txbl).Text), GCurrencyRound).ToString(("0.00"))
            Else
                grd.Cell(R, Ntxbl).Text = 0
            End If
        End If

        '------------ taxable itemwise -----------
        grd.Cell(R, IAmt).Text = Math.Round((Val(grd.Cell(R, txbl).Text) * Val(grd.Cell(R, IPer).Text)) / 100, GCurrencyRound).ToString(("0.00"))
        ' Each component, IGST included, is taxable × its own rate / 100, rounded separately.
        ' Their sum can therefore differ from TaxAmt by a rounding step.
        grd.Cell(R, CAmt).Text = Math.Round((Val(grd.Cell(R, txbl).Text) * Val(grd.Cell(R, CPer).Text)) / 100, GCurrencyRound).ToString(("0.00"))
        grd.Cell(R, SAmt).Text = Math.Round((Val(grd.Cell(R, txbl).Text) * Val(grd.Cell(R, SPer).Text)) / 100, GCurrencyRound).ToString(("0.00"))
        grd.Cell(R, CSAmt).Text = Math.Round((Val(grd.Cell(R, txbl).Text) * Val(grd.Cell(R, CSPer).Text)) / 100, GCurrencyRound).ToString(("0.00"))
        grd.Cell(R, CCAmt).Text = Math.Round((Val(grd.Cell(R, txbl).Text) * Val(grd.Cell(R, CCPer).Text)) / 100, GCurrencyRound).ToString(("0.00"))
        grd.Cell(R, FCAmt).Text = Math.Round((Val(grd.Cell(R, txbl).Text) * Val(grd.Cell(R, FCPer).Text)) / 100, GCurrencyRound).ToString(("0.00"))
        ' Net rounds midpoints away from zero, unlike the steps above (0.125 at two decimals gives
        ' 0.13, not 0.12).
        grd.Cell(R, NetAmt).Text = Math.Round(Val(grd.Cell(R, txbl).Text) + Val(grd.Cell(R, TaxAmt).Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString(("0.00"))
        '----------------------------


        Summation()
    End Sub

    ''' <summary>
    ''' Picks the GSTR-1 bill type. A bill with no tax type gets NONE. A party without GSTIN gets
    ''' B2CL when the total is at least 200000 and the state differs from the company's, and B2CS
    ''' otherwise. A GSTIN with a selected party gets B2B. For example, 250000 to another state is
    ''' B2CL, while the same amount within the state is B2CS. With a GSTIN but an empty party name,
    ''' the bill type is left unchanged.
    ''' </summary>
    Sub BillType()
        If cboTaxType.Text = "<NONE>" Then
            cboBillType.Text = "NONE"
        Else
            If PartyGSTIN = "" Then
                ' Relies on lblTotal already holding the final total from Summation.
                If Val(lblTotal.Text) >= 200000 And cboState.Text <> GCompanyState Then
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
    ''' Recomputes every footer total from the item rows, using the label text itself as the running
    ''' sum via Val. It then adds the bill-level adjustments, rounds every total to two decimals
    ''' with midpoints away from zero, and updates the bill type.
    ''' </summary>
    Sub Summation()
        lblQty.Text = 0
        lblFree.Text = 0
        lblGrossAmt.Text = 0
        lblTaxAmt.Text = 0
        lblItemDiscount.Text = 0
        lblAmount.Text = 0
        lblNetAmt.Text = 0
        lblTotal.Text = 0
        lblCGSTAmt.Text = 0
        lblSGSTAmt.Text = 0
        lblIGSTAmt.Text = 0
        lblCessAmt.Text = 0
        lblFloodCessAmt.Text = 0
        lblTaxableAmt.Text = 0
        lblNonTaxAmt.Text = 0
        For I = 1 To grd.Rows - 2
            ' Total quantity includes free quantity, which is also totalled on its own.
            lblQty.Text = Val(lblQty.Text) + Val(grd.Cell(I, Qty).Text) + Val(grd.Cell(I, Free).Text)
            lblFree.Text = Val(lblFree.Text) + Val(grd.Cell(I, Free).Text)
            lblGrossAmt.Text = Val(lblGrossAmt.Text) + Val(grd.Cell(I, groAmt).Text)
            lblItemDiscount.Text = Val(lblItemDiscount.Text) + Val(grd.Cell(I, DisAmt).Text)
            lblAmount.Text = Val(lblAmount.Text) + Val(grd.Cell(I, Amt).Text)
            lblCGSTAmt.Text = Val(lblCGSTAmt.Text) + Val(grd.Cell(I, CAmt).Text)
            lblSGSTAmt.Text = Val(lblSGSTAmt.Text) + Val(grd.Cell(I, SAmt).Text)
            lblIGSTAmt.Text = Val(lblIGSTAmt.Text) + Val(grd.Cell(I, IAmt).Text)
            ' Both cess types are combined into one total.
            lblCessAmt.Text = Val(lblCessAmt.Text) + Val(grd.Cell(I, CSAmt).Text) + Val(grd.Cell(I, CCAmt).Text)
            lblFloodCessAmt.Text = Val(lblFloodCessAmt.Text) + Val(grd.Cell(I, FCAmt).Text)
            lblTaxAmt.Text = Val(lblTaxAmt.Text) + Val(grd.Cell(I, TaxAmt).Text)
            ' Only rows with a nonzero TPer, which ItemLoad sets only on GST bills, count toward
            ' the taxable total. The non-taxable total is summed for every row.
            If Val(grd.Cell(I, TPer).Text) <> 0 Then
                lblTaxableAmt.Text = Val(lblTaxableAmt.Text) + Val(grd.Cell(I, txbl).Text)
            End If
            lblNonTaxAmt.Text = Val(lblNonTaxAmt.Text) + Val(grd.Cell(I, Ntxbl).Text)
            lblNetAmt.Text = Val(lblNetAmt.Text) + Val(grd.Cell(I, NetAmt).Text)
        Next
        ' Bill total = net + other expense − discount + round-off, e.g. 1180 + 20 − 50 + 0.40 =
        ' 1150.40.
        lblTotal.Text = Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text)

        ' Rounding after accumulation removes floating residue left by the repeated Val additions.
        lblTotal.Text = Math.Round(Val(lblTotal.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblQty.Text = Math.Round(Val(lblQty.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblFree.Text = Math.Round(Val(lblFree.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblGrossAmt.Text = Math.Round(Val(lblGrossAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblItemDiscount.Text = Math.Round(Val(lblItemDiscount.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblAmount.Text = Math.Round(Val(lblAmount.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblCGSTAmt.Text = Math.Round(Val(lblCGSTAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblSGSTAmt.Text = Math.Round(Val(lblSGSTAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblIGSTAmt.Text = Math.Round(Val(lblIGSTAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblCessAmt.Text = Math.Round(Val(lblCessAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblFloodCessAmt.Text = Math.Round(Val(lblFloodCessAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblTaxAmt.Text = Math.Round(Val(lblTaxAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblTaxableAmt.Text = Math.Round(Val(lblTaxableAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblNonTaxAmt.Text = Math.Round(Val(lblNonTaxAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblNetAmt.Text = Math.Round(Val(lblNetAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")

        ' Must come last because BillType reads the final lblTotal.
        BillType()
    End Sub

    ''' <summary>
    ''' F3 on column 4 opens the item form as a child of frmMain and passes this form to it. F8
    ''' deletes the active item row and re-totals.
    ''' </summary>
    Private Sub grd_KeyDown(Sender As Object, e As KeyEventArgs) Handles grd.KeyDown
        If grd.ActiveCell.Col = 4 Then

            If e.KeyCode = Keys.F3 Then
                Dim frmItem As New frmItem
                frmItem.MdiParent = frmMain
                frmItem.LoadWindow(False, 0, True, Me)
                frmItem.Show()
                frmItem.Activate()
            End If
        End If

        If e.KeyCode = Keys.F8 Then
            ' Excludes row 0 and the entry row, so only item rows can be deleted.
            If grd.ActiveCell.Row > 0 And grd.ActiveCell.Row < grd.Rows - 1 Then
                grd.Row(grd.ActiveCell.Row).Delete()
                Summation()
            End If
        End If
        If e.KeyCode = Keys.Enter Then
        End If
    End Sub
    ''' <summary>
    ''' Recalculates the active row after every key release in the quantity, rate and discount
    ''' columns (7, 8, Rat, DisPer, DisAmt), so totals follow typing live.
    ''' </summary>
    Private Sub grd_KeyUp(Sender As Object, e As KeyEventArgs) Handles grd.KeyUp
        If grd.ActiveCell.Col = 7 Or grd.ActiveCell.Col = Rat Or grd.ActiveCell.Col = DisPer Or grd.ActiveCell.Col = DisAmt Or grd.ActiveCell.Col = 8 Then
            Calculation(grd.ActiveCell.Row)
        End If
    End Sub

    ''' <summary>
    ''' Resets the form for a new bill. It clears the grid, zeroes every footer and payment field,
    ''' fetches the next invoice number, restores the default bank ledger and sets the date to now.
    ''' </summary>
    Sub NewEntry()
        RowCount = grd.Rows

        ' Deletes from the bottom up so the indices of rows not yet deleted do not shift.
        For I = RowCount - 1 To 1 Step -1
            grd.Row(I).Delete()
        Next
        ' Leaves row 0 plus one empty entry row.
        grd.Rows = 2
        lblQty.Text = "0.00"
        lblFree.Text = "0.00"
        lblGrossAmt.Text = "0.00"
        lblItemDiscount.Text = "0.00"
        lblAmount.Text = "0.00"
        lblCGSTAmt.Text = "0.00"
        lblSGSTAmt.Text = "0.00"
        lblIGSTAmt.Text = "0.00"
        lblCessAmt.Text = "0.00"
        lblFloodCessAmt.Text = "0.00"
        lblTaxAmt.Text = "0.00"
        lblTaxableAmt.Text = "0.00"
        lblNonTaxAmt.Text = "0.00"
        lblNetAmt.Text = "0.00"
        lblSOH.Text = "0.00"

        txtOtherExpense.Text = "0.00"
        txtDisPer.Text = "0.00"
        txtDiscount.Text = "0.00"
        txtRoundOff.Text = "0.00"
        lblTotal.Text = "0.00"
        txtNarration.Text = ""
        txtInvNo.Text = obj.GetVchID("AN", "tblSales", VchType)
        dtpDate.Focus()

        txtItemCode.Text = ""
        lblCash.Text = "0.00"
        lblBalance.Text = "0.00"
        lblCardAmount.Text = "0.00"
        lblBankLedger.Text = "BANK"
        lblBankLedger.Tag = "4"
        txtExtraCharge.Text = "0.00"

        ' A failure setting the date is swallowed, leaving the picker's previous value.
        Try
            dtpDate.Value = Now()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' These three controls share one key handler that passes the key to SetFocus.
    ''' </summary>
    Private Sub SF_KeyDown1(sender As Object, e As KeyEventArgs) Handles dtpDate.KeyDown, txtInvNo.KeyDown, cboMOP.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' F3 opens the customer form modally and disposes it on close. Enter or Tab jumps to the entry
    ''' row's barcode cell or item-code cell, depending on BarCode.
    ''' </summary>
    Private Sub cboParty_KeyDown(sender As Object, e As KeyEventArgs) Handles cboParty.KeyDown
        If e.KeyCode = Keys.F3 Then
            Dim frmParty As New frmParty
            frmParty.LoadWindow("Customer", False, 0, True, "POS", Me)
            frmParty.ShowDialog()
            frmParty.Dispose()
        End If
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Tab Then
            If BarCode Then
                grd.Cell(grd.Rows - 1, BCo).SetFocus()
            Else
                grd.Cell(grd.Rows - 1, ICo).SetFocus()
            End If
        End If
    End Sub


End Class
