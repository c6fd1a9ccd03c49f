Partial Public Class frmStockJournal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the grid, totals and footer boxes and takes the next voucher number. EditMode is left
    ''' as it is, because Load and LoadData call this before loading a saved voucher.
    ''' </summary>
    Public Sub NewEntry()
        ' Rows = 1 and then 2 leaves the header and one blank entry row.
        grd.Rows = 1
        grd.Rows = 2
        lblQtyIn.Text = "0.00"
        lblQtyOut.Text = "0.00"
        lblFreeIn.Text = "0.00"
        lblFreeOut.Text = "0.00"
        lblGrossAmt.Text = "0.00"
        lblItemDiscount.Text = "0.00"
        lblAmount.Text = "0.00"
        lblTaxableAmt.Text = "0.00"
        lblNonTaxAmt.Text = "0.00"
        lblCGSTAmt.Text = "0.00"
        lblSGSTAmt.Text = "0.00"
        lblIGSTAmt.Text = "0.00"
        lblCessAmt.Text = "0.00"
        lblFloodCessAmt.Text = "0.00"
        lblTaxAmt.Text = "0.00"
        lblNetAmt.Text = "0.00"
        lblSOH.Text = "0"
        txtDiscountPer.Text = "0.00"
        txtDiscount.Text = "0.00"
        txtOtherExpense.Text = "0.00"
        txtRoundOff.Text = "0.00"
        lblTotal.Text = "0.00"
        txtNarration.Text = ""
        txtVchNo.Text = obj.GetVchID("AN", "tblStockJournal", VchType)
        ' The date must lie in the financial year that SetWindow set as the range.
        Try
            dtpDate.Value = LoginDate
        Catch ex As Exception

        End Try
        txtVchNo.Focus()
    End Sub

    ''' <summary>
    ''' Recomputes one grid line from the Qty, Rate and TaxInc columns SetWindow chose for this
    ''' voucher type, then the totals.
    ''' </summary>
    Public Sub Calculation(ByVal row As Integer)
        grd.Cell(row, GroAmt).Text = Math.Round(Val(grd.Cell(row, Qty).Text) * Val(grd.Cell(row, Rate).Text), GCurrencyRound).ToString("0.00")
        ' While the discount amount is being typed the percentage follows it; otherwise the amount
        ' follows the percentage.
        If grd.ActiveCell.Row = row And grd.ActiveCell.Col = DisAmt Then
            If Val(grd.Cell(row, GroAmt).Text) <> 0 Then
                grd.Cell(row, DisPer).Text = Math.Round(Val(grd.Cell(row, DisAmt).Text) * 100 / Val(grd.Cell(row, GroAmt).Text), GCurrencyRound).ToString("0.00")
            Else
                grd.Cell(row, DisPer).Text = "0.00"
            End If
        Else
            grd.Cell(row, DisAmt).Text = Math.Round(Val(grd.Cell(row, GroAmt).Text) * Val(grd.Cell(row, DisPer).Text) / 100, GCurrencyRound).ToString("0.00")
        End If
        grd.Cell(row, Amt).Text = Math.Round(Val(grd.Cell(row, GroAmt).Text) - Val(grd.Cell(row, DisAmt).Text), GCurrencyRound).ToString("0.00")

        Dim Tax As Double = Val(grd.Cell(row, IPer).Text) + Val(grd.Cell(row, CPer).Text) + Val(grd.Cell(row, SPer).Text) + Val(grd.Cell(row, CSPer).Text) + Val(grd.Cell(row, CCPer).Text) + Val(grd.Cell(row, FCPer).Text)
        If grd.Cell(row, TaxInc).Text = "True" Then
            ' The tax is inside the amount: 118.00 at 18% gives 18.00 tax and 100.00 taxable.
            grd.Cell(row, TaxAmt).Text = Math.Round(Val(grd.Cell(row, Amt).Text) * Tax / (100 + Tax), GCurrencyRound).ToString("0.00")
            grd.Cell(row, txbl).Text = Math.Round(Val(grd.Cell(row, Amt).Text) - Val(grd.Cell(row, TaxAmt).Text), GCurrencyRound).ToString("0.00")
        Else
            grd.Cell(row, TaxAmt).Text = Math.Round(Val(grd.Cell(row, Amt).Text) * Tax / 100, GCurrencyRound).ToString("0.00")
            grd.Cell(row, txbl).Text = Math.Round(Val(grd.Cell(row, Amt).Text), GCurrencyRound).ToString("0.00")
        End If
        ' A line without tax is non-taxable.
        If Tax = 0 Then
            grd.Cell(row, Ntxbl).Text = grd.Cell(row, txbl).Text
        Else
            grd.Cell(row, Ntxbl).Text = "0.00"
        End If
        grd.Cell(row, IAmt).Text = Math.Round(Val(grd.Cell(row, txbl).Text) * Val(grd.Cell(row, IPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(row, CAmt).Text = Math.Round(Val(grd.Cell(row, txbl).Text) * Val(grd.Cell(row, CPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(row, SAmt).Text = Math.Round(Val(grd.Cell(row, txbl).Text) * Val(grd.Cell(row, SPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(row, CSAmt).Text = Math.Round(Val(grd.Cell(row, txbl).Text) * Val(grd.Cell(row, CSPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(row, CCAmt).Text = Math.Round(Val(grd.Cell(row, txbl).Text) * Val(grd.Cell(row, CCPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(row, FCAmt).Text = Math.Round(Val(grd.Cell(row, txbl).Text) * Val(grd.Cell(row, FCPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(row, NetAmt).Text = Math.Round(Val(grd.Cell(row, txbl).Text) + Val(grd.Cell(row, TaxAmt).Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString("0.00")
        Summation()
    End Sub

    ''' <summary>
    ''' Totals the item lines (rows 1 to Rows - 2) into the footer labels and the bill total.
    ''' </summary>
    Public Sub Summation()
        Dim QIn, QOut, FIn, FOut, Gross, ItemDis, Amount, Taxable, NonTax, CGST, SGST, IGST, Cess, FloodCess, Tax, Net As Double
        For i As Integer = 1 To grd.Rows - 2
            QIn += Val(grd.Cell(i, QtyIn).Text)
            QOut += Val(grd.Cell(i, QtyOut).Text)
            FIn += Val(grd.Cell(i, FreeIn).Text)
            FOut += Val(grd.Cell(i, FreeOut).Text)
            Gross += Val(grd.Cell(i, GroAmt).Text)
            ItemDis += Val(grd.Cell(i, DisAmt).Text)
            Amount += Val(grd.Cell(i, Amt).Text)
            ' A line counts as taxable unless Calculation put it under non-taxable.
            If Val(grd.Cell(i, Ntxbl).Text) = 0 Then Taxable += Val(grd.Cell(i, txbl).Text)
            NonTax += Val(grd.Cell(i, Ntxbl).Text)
            CGST += Val(grd.Cell(i, CAmt).Text)
            SGST += Val(grd.Cell(i, SAmt).Text)
            IGST += Val(grd.Cell(i, IAmt).Text)
            Cess += Val(grd.Cell(i, CSAmt).Text) + Val(grd.Cell(i, CCAmt).Text)
            FloodCess += Val(grd.Cell(i, FCAmt).Text)
            Tax += Val(grd.Cell(i, TaxAmt).Text)
            Net += Val(grd.Cell(i, NetAmt).Text)
        Next
        lblQtyIn.Text = Math.Round(QIn, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblQtyOut.Text = Math.Round(QOut, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblFreeIn.Text = Math.Round(FIn, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblFreeOut.Text = Math.Round(FOut, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblGrossAmt.Text = Math.Round(Gross, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblItemDiscount.Text = Math.Round(ItemDis, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblAmount.Text = Math.Round(Amount, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblTaxableAmt.Text = Math.Round(Taxable, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblNonTaxAmt.Text = Math.Round(NonTax, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblCGSTAmt.Text = Math.Round(CGST, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblSGSTAmt.Text = Math.Round(SGST, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblIGSTAmt.Text = Math.Round(IGST, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblCessAmt.Text = Math.Round(Cess, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblFloodCessAmt.Text = Math.Round(FloodCess, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblTaxAmt.Text = Math.Round(Tax, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblNetAmt.Text = Math.Round(Net, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        ' The same total the other expense, discount and round-off boxes compute.
        lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
        ' BillType reads lblTotal for the B2CL limit.
        BillType()
    End Sub

    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        ' F3 in the item code column opens a new item; frmItem hands its code back through ThirdParty.
        If grd.ActiveCell.Col = 4 Then
            If e.KeyCode = Keys.F3 Then
                Dim objfrmItem As New frmItem
                objfrmItem.MdiParent = frmMain
                objfrmItem.LoadWindow(False, 0, True, Me)
                objfrmItem.Show()
                objfrmItem.Activate()
            End If
        End If

        If e.KeyCode = Keys.F8 Then
            ' F8 deletes only item lines, never the header or the blank entry row.
            If grd.ActiveCell.Row > 0 And grd.ActiveCell.Row < grd.Rows - 1 Then
                grd.Row(grd.ActiveCell.Row).Delete()
                Summation()
            End If
        End If
    End Sub

    Private Sub grd_KeyUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyUp
        Dim Col As Integer = grd.ActiveCell.Col
        If e.KeyCode = Keys.Enter Then
            ' Enter on the last entry column lands on the first computed column this voucher type
            ' shows (Taxable for returns, Amount for physical stock, Gross Amount for opening
            ' stock); the line is done, so focus goes to the entry row.
            If Col = txbl Or Col = Amt Or Col = GroAmt Then
                If BarCode Then
                    grd.Cell(grd.Rows - 1, 2).SetFocus()
                Else
                    grd.Cell(grd.Rows - 1, 4).SetFocus()
                End If
                Exit Sub
            End If
        End If
        ' Quantity, free, rate and discount columns reprice the line and the totals as they are typed.
        If grd.ActiveCell.Row > 0 And grd.ActiveCell.Row < grd.Rows - 1 Then
            If Col = QtyIn Or Col = QtyOut Or Col = FreeIn Or Col = FreeOut Or Col = Rate Or Col = DisPer Or Col = DisAmt Then
                Calculation(grd.ActiveCell.Row)
            End If
        End If
    End Sub
End Class
