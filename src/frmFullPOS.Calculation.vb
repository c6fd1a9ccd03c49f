' Computes line and bill amounts for the point-of-sale form and keeps the grid, the total labels
' and the bill type in step. Grid key events call Calculation for one row, which writes the gross,
' discount, tax split and net amounts into that row's cells as formatted text. Calculation then
' calls Summation, which totals every item row into the labels, adds charges and round-off, and
' ends by calling BillType. The shared isKOT flag switches Calculation and Summation to a plain
' quantity-times-rate path over grdKOT. NewEntry and Reset clear the grids and labels and draw new
' invoice numbers before a fresh bill is entered.
Imports Trader.mdlConnection
Imports Trader.mdlMain
Imports System.Data.SqlClient
Imports System.Management
Imports System.Net.NetworkInformation
Imports QRCoder

Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the item ID for a given item code, registers the code as a choice in combo column
    ''' 4, writes it into the active row's ICo cell and loads that item's details. Any failure,
    ''' including the lookup, is shown as a message box and the row is left as it was at that point.
    ''' </summary>
    Public Sub ThirdParty(ByVal DisplayMember As String)
        Try
            ' Single quotes in the code are doubled so the value stays inside the SQL string
            ' literal.
            Dim pID As Integer = obj.GetID("SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]='" & Replace(DisplayMember, "'", "''") & "'")
            grd.ComboBox(4).Items.Add(New ValueDescriptionPair(pID, DisplayMember))
            grd.Cell(grd.ActiveCell.Row, ICo).Text = DisplayMember
            ItemLoad(pID)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub
    ''' <summary>
    ''' Recomputes one row, then refreshes the bill totals. Every figure is stored back as text and
    ''' re-read with Val, so each later step uses the rounded value of the step before it.
    ''' </summary>
    Sub Calculation(ByVal e As Integer)
        If isKOT = True Then
            ' Only rows from 1 to Rows-2 are computed, so row 0 and the final row of grdKOT are
            ' never touched. Summation uses the same range.
            If e > 0 And e < grdKOT.Rows - 1 Then
                grdKOT.Cell(e, 6).Text = Math.Round(Val(grdKOT.Cell(e, 4).Text) * Val(grdKOT.Cell(e, 5).Text), GCurrencyRound).ToString("0.00")
                Summation()
            End If
            Exit Sub
        End If
        grd.Cell(e, groAmt).Text = Math.Round(Val(grd.Cell(e, Qty).Text) * Val(grd.Cell(e, Rat).Text), GCurrencyRound).ToString("0.00")
        ' Tax-inclusive rows take the tax out of the discounted amount. For example, Amt 118 at a
        ' combined rate of 18 gives TaxAmt 118*18/118 = 18.00 and taxable 100.00.
        If grd.Cell(e, taxInc).Text = "True" Then
            Dim TaxRate As Double
            TaxRate = Val(grd.Cell(e, IPer).Text) + Val(grd.Cell(e, CPer).Text) + Val(grd.Cell(e, SPer).Text) + Val(grd.Cell(e, CSPer).Text) + Val(grd.Cell(e, CCPer).Text) + Val(grd.Cell(e, FCPer).Text)
            grd.Cell(e, Amt).Text = Math.Round(Val(grd.Cell(e, groAmt).Text) - Val(grd.Cell(e, DisAmt).Text), GCurrencyRound).ToString("0.00")
            grd.Cell(e, TaxAmt).Text = Math.Round(Val(grd.Cell(e, Amt).Text) * TaxRate / (100 + TaxRate), GCurrencyRound).ToString("0.00")
            grd.Cell(e, txbl).Text = Math.Round(Val(grd.Cell(e, Amt).Text) - Val(grd.Cell(e, TaxAmt).Text), GCurrencyRound).ToString("0.00")
            ' Only a row whose combined rate is zero counts its taxable value as non-taxable. Any
            ' taxed row stores 0.
            If TaxRate = 0 Then
                grd.Cell(e, Ntxbl).Text = Math.Round(Val(grd.Cell(e, txbl).Text), GCurrencyRound).ToString("0.00")
            Else
                grd.Cell(e, Ntxbl).Text = 0
            End If
        End If
        ' Tax-exclusive rows add tax on top. For example, Amt 100 at 18 gives TaxAmt 18.00,
        ' taxable 100.00 and, below, NetAmt 118.00. A row whose flag is neither "True" nor "False"
        ' keeps its earlier Amt, TaxAmt, txbl and Ntxbl values.
        If grd.Cell(e, taxInc).Text = "False" Then
            Dim TaxRate As Double
            TaxRate = Val(grd.Cell(e, IPer).Text) + Val(grd.Cell(e, CPer).Text) + Val(grd.Cell(e, SPer).Text) + Val(grd.Cell(e, CSPer).Text) + Val(grd.Cell(e, CCPer).Text) + Val(grd.Cell(e, FCPer).Text)
            grd.Cell(e, Amt).Text = Math.Round(Val(grd.Cell(e, groAmt).Text) - Val(grd.Cell(e, DisAmt).Text), GCurrencyRound).ToString("0.00")
            grd.Cell(e, TaxAmt).Text = Math.Round(Val(grd.Cell(e, Amt).Text) * (TaxRate) / 100, GCurrencyRound).ToString("0.00")
            grd.Cell(e, txbl).Text = Math.Round(Val(grd.Cell(e, Amt).Text), GCurrencyRound).ToString("0.00")
            If TaxRate = 0 Then
                grd.Cell(e, Ntxbl).Text = Math.Round(Val(grd.Cell(e, txbl).Text), GCurrencyRound).ToString("0.00")
            Else
                grd.Cell(e, Ntxbl).Text = 0
            End If
        End If
        ' Each tax component is its own percentage of the taxable value, rounded separately. Their
        ' sum can therefore differ by a rounding unit from the TaxAmt computed from the combined
        ' rate.
        grd.Cell(e, IAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, IPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(e, CAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, CPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(e, SAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, SPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(e, CSAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, CSPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(e, CCAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, CCPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(e, FCAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, FCPer).Text) / 100, GCurrencyRound).ToString("0.00")
        ' Only NetAmt rounds midpoints away from zero. The other Math.Round calls here use the
        ' library default of rounding to even.
        grd.Cell(e, NetAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) + Val(grd.Cell(e, TaxAmt).Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString("0.00")
        Summation()
        If GSecondDisplay Then SecondDisplayUpdate(e)
    End Sub
    ''' <summary>
    ''' Turns the discount percentage into an amount on the gross: 10 percent of a gross of 250.00
    ''' gives 25.00. It then runs the full row calculation.
    ''' </summary>
    Sub CalculateDisPer(ByVal e As Integer)
        grd.Cell(e, DisAmt).Text = Math.Round(Val(grd.Cell(e, groAmt).Text) * (Val(grd.Cell(e, DisPer).Text) / 100), GCurrencyRound).ToString("0.00")
        Calculation(e)
    End Sub
    Sub CalculateRevDis(ByVal e As Integer)
        ' Back-derives the percentage from a typed discount amount: 5 on a gross of 200 gives
        ' 2.50. It is skipped when gross is zero so there is no division by zero, and it does not
        ' recalculate the row.
        If Val(grd.Cell(e, groAmt).Text) <> 0 Then grd.Cell(e, DisPer).Text = Math.Round(Val(grd.Cell(e, DisAmt).Text) * 100 / Val(grd.Cell(e, groAmt).Text), GCurrencyRound).ToString("0.00")
    End Sub
    ''' <summary>
    ''' Sets the bill category from the tax type, the party GSTIN, the rounded bill total and the
    ''' place of supply. It relies on lblTotal, so it runs last in Summation.
    ''' </summary>
    Sub BillType()
        If TaxType = "<NONE>" Then cboBillType.Text = "NONE" : :Exit Sub
        If PartyGSTIN = "" Then
            ' Only an unregistered bill of 200000 or more whose state differs from the company's
            ' state gets B2CL. Anything else without a GSTIN gets B2CS.
            If Val(lblTotal.Text) >= 200000 And GCompanyState <> cboState.Text Then cboBillType.Text = "GSTR1 B2CL" : :Exit Sub
            cboBillType.Text = "GSTR1 B2CS" : :Exit Sub
        Else
            ' With a GSTIN but an empty party name, the bill type text is left unchanged.
            If cboParty.Text <> "" Then cboBillType.Text = "GSTR1 B2B"
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds every total label from zero on each call, so it can be called repeatedly without
    ''' double counting. Sums are carried in the label text and rounded to two places only at the
    ''' end.
    ''' </summary>
    Sub Summation()
        If isKOT Then
            lblQty.Text = 0
            lblAmount.Text = 0
            lblTotal.Text = 0
            For i = 1 To grdKOT.Rows - 2
                lblQty.Text = Val(lblQty.Text) + Val(grdKOT.Cell(i, 4).Text)
                lblAmount.Text = Val(lblAmount.Text) + Val(grdKOT.Cell(i, 6).Text)
                lblTotal.Text = Val(lblTotal.Text) + Val(grdKOT.Cell(i, 6).Text)
            Next
            lblQty.Text = Math.Round(Val(lblQty.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
            lblAmount.Text = Math.Round(Val(lblAmount.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
            lblTotal.Text = Math.Round(Val(lblTotal.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
            Exit Sub
        End If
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
        For i = 1 To grd.Rows - 2
            ' Total quantity includes free quantity, and free quantity is also shown on its own.
            lblQty.Text = Val(lblQty.Text) + Val(grd.Cell(i, Qty).Text) + Val(grd.Cell(i, Free).Text)
            lblFree.Text = Val(lblFree.Text) + Val(grd.Cell(i, Free).Text)
            lblGrossAmt.Text = Val(lblGrossAmt.Text) + Val(grd.Cell(i, groAmt).Text)

            lblItemDiscount.Text = Val(lblItemDiscount.Text) + Val(grd.Cell(i, DisAmt).Text)
            lblAmount.Text = Val(lblAmount.Text) + Val(grd.Cell(i, Amt).Text)
            lblCGSTAmt.Text = Val(lblCGSTAmt.Text) + Val(grd.Cell(i, CAmt).Text)
            lblSGSTAmt.Text = Val(lblSGSTAmt.Text) + Val(grd.Cell(i, SAmt).Text)
            lblIGSTAmt.Text = Val(lblIGSTAmt.Text) + Val(grd.Cell(i, IAmt).Text)
            ' Both cess columns are pooled into one cess total.
            lblCessAmt.Text = Val(lblCessAmt.Text) + Val(grd.Cell(i, CSAmt).Text) + Val(grd.Cell(i, CCAmt).Text)
            lblFloodCessAmt.Text = Val(lblFloodCessAmt.Text) + Val(grd.Cell(i, FCAmt).Text)
            lblTaxAmt.Text = Val(lblTaxAmt.Text) + Val(grd.Cell(i, TaxAmt).Text)
            ' Taxable total counts only rows with a non-zero TPer. Zero-rate rows are covered by
            ' the non-taxable total instead.
            If Val(grd.Cell(i, TPer).Text) <> 0 Then lblTaxableAmt.Text = Val(lblTaxableAmt.Text) + Val(grd.Cell(i, txbl).Text)
            lblNonTaxAmt.Text = Val(lblNonTaxAmt.Text) + Val(grd.Cell(i, Ntxbl).Text)
            lblNetAmt.Text = Val(lblNetAmt.Text) + Val(grd.Cell(i, NetAmt).Text)
        Next
        ' The service charge is recomputed from the net amount only when a percentage is entered.
        ' Otherwise a typed service charge is kept as it is.
        If Val(txtServiceChargePer.Text) > 0 Then txtServiceCharge.Text = Val(lblNetAmt.Text) * (Val(txtServiceChargePer.Text) / 100)
        lblTotal.Text = Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text) + Val(txtExtraCharge.Text) + Val(txtServiceCharge.Text) + Val(txtDeliveryCharge.Text)
        lblTotal.Text = Math.Round(Val(lblTotal.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        ' With auto round-off, the earlier round-off is ignored and the total is rounded to a
        ' whole unit. For example, 123.45 becomes 123.00 with round-off -0.45, and 123.50 becomes
        ' 124.00 with round-off 0.50.
        If GAutoRoundoff Then
            lblTotal.Text = Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtExtraCharge.Text) + Val(txtServiceCharge.Text) + Val(txtDeliveryCharge.Text)
            Dim t As Double
            t = Math.Round(Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtExtraCharge.Text) + Val(txtServiceCharge.Text) + Val(txtDeliveryCharge.Text), 0, MidpointRounding.AwayFromZero)
            txtRoundOff.Text = (t - Val(lblTotal.Text)).ToString("0.00")
            lblTotal.Text = t.ToString("0.00")
        End If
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
        BillType()
    End Sub
    ''' <summary>
    ''' F3 in column 4 opens the item form as a child of the main window and passes this form to it.
    ''' Enter in column 7 moves entry back to the scan box, which is the batch code box in barcode
    ''' mode and the item code box otherwise.
    ''' </summary>
    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If grd.ActiveCell.Col = 4 Then
            If e.KeyCode = Keys.F3 Then
                Dim frm As New frmItem
                frm.MdiParent = frmMain
                frm.LoadWindow(False, 0, True, Me)
                frm.Show() : frm.Activate()
            End If
        End If
        If grd.ActiveCell.Col = 7 Then
            If e.KeyCode = Keys.Enter Then
                If BarCode Then
                    txtBatchCode.Text = ""
                    txtBatchCode.Focus()
                    Exit Sub
                End If
                txtItemCode.Text = ""
                txtItemCode.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The KOT grid uses column 4 for both the F3 item lookup and the Enter key that returns focus
    ''' to the item code box.
    ''' </summary>
    Private Sub grd_KeyDown1(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdKOT.KeyDown
        If grdKOT.ActiveCell.Col = 4 Then
            If e.KeyCode = Keys.F3 Then
                Dim frm As New frmItem
                frm.MdiParent = frmMain
                frm.LoadWindow(False, 0, True, Me)
                frm.Show() : frm.Activate()
            End If
        End If
        If grdKOT.ActiveCell.Col = 4 Then
            If e.KeyCode = Keys.Enter Then
                txtItemCode.Text = ""
                txtItemCode.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs after the key so the edited cell text is already in place. On the discount amount
    ''' column, Calculation runs before CalculateRevDis, so the row is computed from the amount and
    ''' the percentage is then derived from it.
    ''' </summary>
    Private Sub grd_KeyUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyUp
        If grd.ActiveCell.Col = 7 Or grd.ActiveCell.Col = Rat Or grd.ActiveCell.Col = DisAmt Then Calculation(grd.ActiveCell.Row)
        ' A percentage edit computes the discount amount first, and CalculateDisPer then
        ' recalculates the row.
        If grd.ActiveCell.Col = DisPer Then CalculateDisPer(grd.ActiveCell.Row)
        If grd.ActiveCell.Col = DisAmt Then CalculateRevDis(grd.ActiveCell.Row)
        If grd.ActiveCell.Col = 8 Then Summation()
    End Sub
    Private Sub grd_KeyUp1(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdKOT.KeyUp
        ' A change to the KOT quantity or rate recomputes that row's amount and the totals.
        If grdKOT.ActiveCell.Col = 4 Or grdKOT.ActiveCell.Col = 5 Then Calculation(grdKOT.ActiveCell.Row)
    End Sub
    ''' <summary>
    ''' Starts a new bill by clearing both grids and the totals, drawing new KOT and invoice
    ''' numbers, resetting the payment fields and refreshing table occupancy. With GResetInvNo,
    ''' numbers come from GetTokenNo; otherwise they come from GetVchID.
    ''' </summary>
    Sub NewEntry()
        ' Setting Rows to 1 and then 2 clears all data rows and leaves one empty entry row.
        grdKOT.Rows = 1 : grdKOT.Rows = 2
        cboKOT.SelectedIndex = 0
        ' In KOT POS mode the selected party is kept across new entries.
        If isKOTPOS = False Then cboParty.Text = ""
        If GResetInvNo Then
            txtInvNoK.Text = obj.GetTokenNo("TokenNo", "tblOrder")
        Else
            txtInvNoK.Text = obj.GetVchID("AN", "tblOrder", "KOT")
        End If
        Reset() : txtNarration.Text = ""
        If GResetInvNo Then
            txtInvNo.Text = GPrefixPOS & obj.GetTokenNo("TokenNo", "tblSales")
        Else
            txtInvNo.Text = GPrefixPOS & obj.GetVchID("AN", "tblSales", "POS")
        End If
        dtpDate.Focus()
        txtItemCode.Text = ""
        lblCash.Text = "0.00" : lblBalance.Text = "0.00" : lblCardAmount.Text = "0.00" : lblBankLedger.Text = "BANK"
        lblBankLedger.Tag = "4" : lblPayMethod.Text = "Cash" : lblUPIAmount.Text = "0.00"
        txtExtraCharge.Text = "" : txtDeliveryCharge.Text = ""
        txtNOP.Text = "" : txtTableList.Text = "" : txtOrderList.Text = "" : cboPriceList.SelectedIndex = 0
        txtAddress.Text = "" : txtMobileNo.Text = "" : txtPartyGSTIN.Text = ""
        ' Mixed-mode lock forces the third payment option; otherwise the first is selected.
        If GLockMixedMode Then
            cboMOP.SelectedIndex = 2
        Else
            cboMOP.SelectedIndex = 0
        End If
        isCashDesk = False : lblTotal.Tag = "0" : strSql = "" : strKSql = ""
        ' Any exception raised while setting the dates is ignored, and NewEntry goes on.
        Try
            dtpDate.Value = Date.Now
            dtpDateK.Value = Date.Now
        Catch
        End Try
        TableOccupancy()
        TakeAway = False
        ' The second display grid is cleared the same way, so it matches the new empty bill.
        If GSecondDisplay = True Then frmSecondDisplay.grd.Rows = 1 : frmSecondDisplay.grd.Rows = 2
    End Sub
    ''' <summary>
    ''' Clears the item grid and all summary labels and charge boxes without touching the invoice
    ''' numbers or party. NewEntry relies on this.
    ''' </summary>
    Sub Reset()
        grd.Rows = 1 : grd.Rows = 2
        lblQty.Text = "0.00" : lblFree.Text = "0.00" : lblGrossAmt.Text = "0.00" : lblItemDiscount.Text = "0.00" : lblAmount.Text = "0.00"
        lblCGSTAmt.Text = "0.00" : lblSGSTAmt.Text = "0.00" : lblIGSTAmt.Text = "0.00" : lblCessAmt.Text = "0.00" : lblFloodCessAmt.Text = "0.00" : lblTaxAmt.Text = "0.00" : lblTaxableAmt.Text = "0.00"
        lblNonTaxAmt.Text = "0.00" : lblNetAmt.Text = "0.00" : lblSOH.Text = "0.00"
        txtOtherExpense.Text = "" : txtServiceChargePer.Text = "" : txtServiceCharge.Text = "" : txtDisPer.Text = "" : txtDiscount.Text = "" : txtRoundOff.Text = "" : lblTotal.Text = "0.00"
    End Sub
    Private Sub SF_KeyDown1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInvNo.KeyDown, cboMOP.KeyDown
        SetFocus(e)
    End Sub
    ''' <summary>
    ''' F3 opens the party form modally with this form passed in, then disposes it once it closes.
    ''' </summary>
    Private Sub cboParty_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboParty.KeyDown
        If e.KeyCode = Keys.F3 Then
            Dim frm As New frmParty
            frm.LoadWindow("Customer", False, 0, True, "FullPOS", Me)
            frm.ShowDialog()
            frm.Dispose()
        End If
    End Sub
End Class
