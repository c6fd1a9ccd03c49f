' Computes each sales-grid row's gross, discount, tax split and net amounts, then totals every
' item row into the footer labels and applies the bill round-off. Calculation fills one row and
' ends by calling Summation, which rebuilds all totals from the grid and calls BillType last. The
' grid's key handlers start these recalculations and delete rows, and NewEntry resets the grid,
' totals and payment fields for a new invoice. Row 0 and the last grid row are left out of totals,
' because the last row is where new items are entered.
Partial Public Class frmSales
    Inherits System.Windows.Forms.Form


    Public Sub Calculation(ByVal e As Integer)

        ' groAmt is Qty times Rat, rounded to GCurrencyRound places; for example, Qty 2 at Rat 59
        ' gives 118.00.
        grd.Cell(e, groAmt).Text = Math.Round(Val(grd.Cell(e, Qty).Text) * Val(grd.Cell(e, Rat).Text), GCurrencyRound).ToString("0.00")
        ' A discount amount being typed is kept; the percentage is taken from it instead.
        If grd.ActiveCell.Row = e AndAlso grd.ActiveCell.Col = DisAmt Then
            ' Because KeyUp recalculates on every keystroke, this branch stops DisAmt from being
            ' overwritten while it is being typed. With groAmt 200 and DisAmt 10, DisPer becomes
            ' 5.00; the zero check avoids dividing by a zero gross amount.
            If Val(grd.Cell(e, groAmt).Text) <> 0 Then grd.Cell(e, DisPer).Text = Math.Round(Val(grd.Cell(e, DisAmt).Text) * 100 / Val(grd.Cell(e, groAmt).Text), GCurrencyRound).ToString("0.00")
        Else
            ' With groAmt 200 and DisPer 5, DisAmt becomes 10.00.
            grd.Cell(e, DisAmt).Text = Math.Round(Val(grd.Cell(e, groAmt).Text) * (Val(grd.Cell(e, DisPer).Text) / 100), GCurrencyRound).ToString("0.00")
        End If


        ' If taxInc holds neither "True" nor "False", Amt, TaxAmt, txbl and Ntxbl keep their
        ' previous text, and the component and NetAmt lines below use that old txbl.
        If grd.Cell(e, taxInc).Text = "True" Then
            Dim rt2 As Double
            ' rt2 is the sum of all six rate columns. The per-component amounts below are then
            ' derived from txbl.
            rt2 = Val(grd.Cell(e, IPer).Text) + Val(grd.Cell(e, CPer).Text) + Val(grd.Cell(e, SPer).Text) + Val(grd.Cell(e, CSPer).Text) + Val(grd.Cell(e, CCPer).Text) + Val(grd.Cell(e, FCPer).Text)
            grd.Cell(e, Amt).Text = Math.Round(Val(grd.Cell(e, groAmt).Text) - Val(grd.Cell(e, DisAmt).Text), GCurrencyRound).ToString("0.00")
            ' Here Amt already includes tax, so the tax portion is rt2/(100+rt2) of it. With
            ' GCurrencyRound at 2, Amt 118 and rt2 18 give TaxAmt 18.00, txbl 100.00 and NetAmt
            ' 118.00.
            grd.Cell(e, TaxAmt).Text = Math.Round(Val(grd.Cell(e, Amt).Text) * rt2 / (100 + rt2), GCurrencyRound).ToString("0.00")
            grd.Cell(e, txbl).Text = Math.Round(Val(grd.Cell(e, Amt).Text) - Val(grd.Cell(e, TaxAmt).Text), GCurrencyRound).ToString("0.00")
            ' A row with no tax rate is non-taxable in full; otherwise Ntxbl is "0".
            grd.Cell(e, Ntxbl).Text = If(rt2 = 0, Math.Round(Val(grd.Cell(e, txbl).Text), GCurrencyRound).ToString("0.00"), "0")
        End If

        If grd.Cell(e, taxInc).Text = "False" Then
            Dim rt2 As Double
            rt2 = Val(grd.Cell(e, IPer).Text) + Val(grd.Cell(e, CPer).Text) + Val(grd.Cell(e, SPer).Text) + Val(grd.Cell(e, CSPer).Text) + Val(grd.Cell(e, CCPer).Text) + Val(grd.Cell(e, FCPer).Text)
            grd.Cell(e, Amt).Text = Math.Round(Val(grd.Cell(e, groAmt).Text) - Val(grd.Cell(e, DisAmt).Text), GCurrencyRound).ToString("0.00")
            ' Here tax is added on top: Amt 100 at rt2 18 gives TaxAmt 18.00, txbl 100.00 and
            ' NetAmt 118.00.
            grd.Cell(e, TaxAmt).Text = Math.Round(Val(grd.Cell(e, Amt).Text) * rt2 / 100, GCurrencyRound).ToString("0.00")
            grd.Cell(e, txbl).Text = Math.Round(Val(grd.Cell(e, Amt).Text), GCurrencyRound).ToString("0.00")
            grd.Cell(e, Ntxbl).Text = If(rt2 = 0, Math.Round(Val(grd.Cell(e, txbl).Text), GCurrencyRound).ToString("0.00"), "0")
        End If
        ' Each component is txbl times its own rate. With CPer 9 and SPer 9 on txbl 100, CAmt and
        ' SAmt are 9.00 each, and together they match TaxAmt.
        grd.Cell(e, IAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, IPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(e, CAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, CPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(e, SAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, SPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(e, CSAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, CSPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(e, CCAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, CCPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(e, FCAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, FCPer).Text) / 100, GCurrencyRound).ToString("0.00")
        ' Only NetAmt rounds midpoints away from zero; the other Math.Round calls here use the
        ' default, which rounds midpoints to even.
        grd.Cell(e, NetAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) + Val(grd.Cell(e, TaxAmt).Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString("0.00")
        ' Every row edit refreshes the footer totals at once.
        Summation()
    End Sub

    Public Sub Summation()

        ' Each label is zeroed and then used as a running sum through Val of its own text, so the
        ' loop below must start from these values.
        lblQty.Text = 0
        lblFree.Text = 0
        lblGrossAmt.Text = 0
        lblTaxAmt.Text = 0
        lblItemDiscount.Text = 0
        lblAmount.Text = 0
        lblNetAmt.Text = 0
        lblTotal.Text = 0
        lblTaxableAmt.Text = 0
        lblNonTaxAmt.Text = 0
        lblCGSTAmt.Text = 0
        lblSGSTAmt.Text = 0
        lblIGSTAmt.Text = 0
        lblCessAmt.Text = 0
        lblFloodCessAmt.Text = 0

        ' Rows run from 1 to Rows-2, skipping header row 0 and the empty entry row at the end.
        For i As Integer = 1 To grd.Rows - 2
            ' lblQty counts both Qty and Free, so free units are also included in lblFree
            ' separately.
            lblQty.Text = Val(lblQty.Text) + Val(grd.Cell(i, Qty).Text) + Val(grd.Cell(i, Free).Text)
            lblFree.Text = Val(lblFree.Text) + Val(grd.Cell(i, Free).Text)
            lblGrossAmt.Text = Val(lblGrossAmt.Text) + Val(grd.Cell(i, groAmt).Text)
            lblItemDiscount.Text = Val(lblItemDiscount.Text) + Val(grd.Cell(i, DisAmt).Text)
            lblAmount.Text = Val(lblAmount.Text) + Val(grd.Cell(i, Amt).Text)
            lblCGSTAmt.Text = Val(lblCGSTAmt.Text) + Val(grd.Cell(i, CAmt).Text)
            lblSGSTAmt.Text = Val(lblSGSTAmt.Text) + Val(grd.Cell(i, SAmt).Text)
            lblIGSTAmt.Text = Val(lblIGSTAmt.Text) + Val(grd.Cell(i, IAmt).Text)
            ' lblCessAmt combines two columns, CSAmt and CCAmt.
            lblCessAmt.Text = Val(lblCessAmt.Text) + Val(grd.Cell(i, CSAmt).Text) + Val(grd.Cell(i, CCAmt).Text)
            lblFloodCessAmt.Text = Val(lblFloodCessAmt.Text) + Val(grd.Cell(i, FCAmt).Text)
            lblTaxAmt.Text = Val(lblTaxAmt.Text) + Val(grd.Cell(i, TaxAmt).Text)
            ' Only rows with a nonzero TPer add to lblTaxableAmt; Ntxbl is added for every row.
            If Val(grd.Cell(i, TPer).Text) <> 0 Then lblTaxableAmt.Text = Val(lblTaxableAmt.Text) + Val(grd.Cell(i, txbl).Text)
            lblNonTaxAmt.Text = Val(lblNonTaxAmt.Text) + Val(grd.Cell(i, Ntxbl).Text)
            lblNetAmt.Text = Val(lblNetAmt.Text) + Val(grd.Cell(i, NetAmt).Text)
        Next

        Dim iDecimal As String
        iDecimal = "F" & GBillAmountRound
        ' lblTotal is built from the unrounded net sum, before the two-decimal label rounding
        ' below.
        lblTotal.Text = Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text)
        ' With automatic round-off, a total of 118.40 and GBillAmountRound 0 give lblTotal 118 and
        ' txtRoundOff -0.40.
        If GAutoRoundoff = False Then
            ' The manual round-off in the box is added and kept.
            lblTotal.Text = Val(lblTotal.Text) + Val(txtRoundOff.Text)
        Else
            ' txtRoundOff holds the change made by the rounding below.
            Dim dAmt As Double
            dAmt = Val(lblTotal.Text)
            lblTotal.Text = Math.Round(Val(lblTotal.Text), GBillAmountRound, MidpointRounding.AwayFromZero).ToString
            txtRoundOff.Text = (Val(lblTotal.Text) - dAmt).ToString("0.00")
        End If

        ' Display rounding comes after lblTotal is computed, so it does not change the total.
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

        ' BillType runs once all labels hold their final values.
        BillType()

    End Sub

    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        ' F3 in column 4 opens frmItem as a non-modal MDI child, with this form passed to it.
        If grd.ActiveCell.Col = 4 Then
            If e.KeyCode = Keys.F3 Then
                Dim frm As New frmItem
                frm.MdiParent = frmMain
                frm.LoadWindow(False, 0, True, Me)
                frm.Show()
                frm.Activate()
            End If
        End If

        If e.KeyCode = Keys.F8 Then
            ' F8 deletes the active row, except for row 0 and the entry row. Summation then
            ' refreshes the totals without the deleted row.
            If grd.ActiveCell.Row > 0 And grd.ActiveCell.Row < grd.Rows - 1 Then
                grd.Row(grd.ActiveCell.Row).Delete()
                Summation()
            End If
        End If
    End Sub

    Private Sub grd_KeyUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Enter on the txbl column sends focus back to the entry row, to the barcode or
            ' item-code cell depending on BarCode.
            If grd.ActiveCell.Col = txbl Then
                If BarCode = True Then
                    grd.Cell(grd.Rows - 1, BCo).SetFocus()
                Else
                    grd.Cell(grd.Rows - 1, ICo).SetFocus()
                End If
            End If
        End If
        ' These columns recalculate the active row on every key release. Column 8 only refreshes
        ' the totals.
        If grd.ActiveCell.Col = 7 Or grd.ActiveCell.Col = Rat Or grd.ActiveCell.Col = DisPer Or grd.ActiveCell.Col = DisAmt Then
            Calculation(grd.ActiveCell.Row)
        End If
        If grd.ActiveCell.Col = 8 Then
            Summation()
        End If
    End Sub

    Public Sub NewEntry()

        ' Setting Rows to 1 drops all item rows, and setting it to 2 adds back a single entry row.
        grd.Rows = 1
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

        Dim VchNo As Integer
        ' The voucher number comes from obj.GetVchID; only "Sales" and "PettySales" get a prefix,
        ' and any other VchType shows the bare number.
        VchNo = obj.GetVchID("AN", "tblSales", VchType)
        txtInvNo.Text = VchNo.ToString
        If VchType = "Sales" Then txtInvNo.Text = GPrefixSales & VchNo.ToString
        If VchType = "PettySales" Then txtInvNo.Text = GPrefixPettySales & VchNo.ToString

        ' When BarCode is set, the SetFocus on the grid's barcode cell comes after this call, so
        ' that cell ends up with focus.
        dtpDate.Focus()
        If BarCode = True Then grd.Cell(grd.Rows - 1, BCo).SetFocus()
        lblCash.Text = "0.00"
        lblBalance.Text = "0.00"
        lblCardAmount.Text = "0.00"
        lblBankLedger.Text = "BANK"
        lblBankLedger.Tag = "4"
        lblPayMethod.Text = "Cash"
        lblUPIAmount.Text = "0.00"
        strSql = ""
        txtOrderList.Text = ""
        txtTableList.Text = ""
        ' SelectedIndex 0 requires cboPriceList to hold at least one entry; otherwise the ComboBox
        ' throws.
        cboPriceList.SelectedIndex = 0
        txtAddress.Text = ""
        txtMobileNo.Text = ""
        txtPartyGSTIN.Text = ""
        cboParty.Text = ""

    End Sub

    Private Sub SF_KeyDown1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInvNo.KeyDown, dtpDate.KeyDown, cboMOP.KeyDown
        ' KeyDown for txtInvNo, dtpDate and cboMOP is sent to the shared SetFocus routine.
        SetFocus(e)
    End Sub


    Private Sub cboParty_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboParty.KeyDown
        ' F3 opens the customer form modally and disposes it once it is closed.
        If e.KeyCode = Keys.F3 Then
            Dim frmPart As New frmParty
            frmPart.LoadWindow("Customer", False, 0, True, "Sales", Me)
            frmPart.ShowDialog()
            frmPart.Dispose()
        End If
        ' Enter or Tab leaves the party box for the grid's entry row, using the same BarCode
        ' choice as grd_KeyUp.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            If BarCode = True Then
                grd.Cell(grd.Rows - 1, BCo).SetFocus()
            Else
                grd.Cell(grd.Rows - 1, ICo).SetFocus()
            End If
        End If
    End Sub

End Class
