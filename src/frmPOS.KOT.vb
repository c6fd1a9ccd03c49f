' Partial frmPOS code that fills the grid's last row from the item master and picks tax rates from
' tax type, customer state and bill type, lists a waiter's and table's open orders, and runs an
' on-screen keypad for editing a row's quantity. The keypad is a two-step flow: double-clicking
' the Qty cell of a body row stores rIndex and cIndex and shows pl1, then the digit buttons build
' up txtCal1 and Enter writes the value back and recalculates. The rest saves KOT print-scheme and
' printer choices.
Imports System.Security.AccessControl
Imports System.Runtime.InteropServices
Partial Public Class frmPOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes into grd.Rows - 1, so the caller must add the target row first. If no item matches,
    ''' nothing is written and Calculation is not called.
    ''' </summary>
    Public Sub OrderLoadDetail(ByVal ItemId As Integer)
        Dim SQl As String = "SELECT [ItemCode],[ItemName],[HSNCode],[MRP],[SRate],[SIncl],[PRate],[CRate],[CGST],[SGST],[IGST],[Cess],[CCess] FROM [tblItemMaster] WHERE [ItemID]=" & ItemId

        Dim dt As DataTable = obj.GetDataTable(SQl)

        For Each dr As DataRow In dt.Rows
            grd.Cell(grd.Rows - 1, IId).Text = ItemId.ToString
            grd.Cell(grd.Rows - 1, ICo).Text = dr("ItemCode").ToString
            grd.Cell(grd.Rows - 1, INa).Text = dr("ItemName").ToString
            grd.Cell(grd.Rows - 1, MRP).Text = dr("MRP").ToString
            grd.Cell(grd.Rows - 1, prt).Text = dr("PRate").ToString
            grd.Cell(grd.Rows - 1, Rat).Text = dr("SRate").ToString
            grd.Cell(grd.Rows - 1, CRat).Text = dr("CRate").ToString
            grd.Cell(grd.Rows - 1, taxInc).Text = dr("SIncl").ToString
            grd.Cell(grd.Rows - 1, HSN).Text = dr("HSNCode").ToString

            ' Zeroes the five percentages so a non-GST tax type, or a branch that sets only some
            ' of them, leaves no rates from earlier.
            grd.Cell(grd.Rows - 1, IPer).Text = 0
            grd.Cell(grd.Rows - 1, CPer).Text = 0
            grd.Cell(grd.Rows - 1, SPer).Text = 0
            grd.Cell(grd.Rows - 1, FCPer).Text = 0
            grd.Cell(grd.Rows - 1, TPer).Text = 0

            If cboTaxType.Text = "GST" Then
                ' The total rate is always the item's IGST figure, whatever the state branch
                ' below.
                grd.Cell(grd.Rows - 1, TPer).Text = dr("IGST").ToString
                ' Same state as the company: the tax is split into CGST and SGST, and IGST is 0.
                If cboState.Text = mdlMain.GCompanyState Then
                    grd.Cell(grd.Rows - 1, IPer).Text = 0
                    grd.Cell(grd.Rows - 1, CPer).Text = dr("CGST").ToString
                    grd.Cell(grd.Rows - 1, SPer).Text = dr("SGST").ToString
                ElseIf cboState.Text = "Kerala - 32" Then
                    grd.Cell(grd.Rows - 1, IPer).Text = dr("IGST").ToString
                    If cboBillType.Text = "NONE" Or cboBillType.Text = "GSTR1 B2CS" Then
                        ' Flood cess applies only above 5: an IGST rate of 12 gives FCPer =
                        ' FloodCessPer, but 5 gives none.
                        Dim tempTaxableAmt As Double = Val(dr("IGST"))
                        If tempTaxableAmt > 5.0 Then
                            grd.Cell(grd.Rows - 1, FCPer).Text = mdlMain.FloodCessPer
                        End If
                    End If
                Else
                    ' Any other state gets IGST only, with CGST, SGST and flood cess at 0.
                    grd.Cell(grd.Rows - 1, IPer).Text = dr("IGST").ToString
                    grd.Cell(grd.Rows - 1, CPer).Text = 0
                    grd.Cell(grd.Rows - 1, SPer).Text = 0
                    grd.Cell(grd.Rows - 1, FCPer).Text = 0
                End If
                grd.Cell(grd.Rows - 1, CSPer).Text = dr("Cess").ToString
                grd.Cell(grd.Rows - 1, CCPer).Text = dr("CCess").ToString
            End If
            ' Runs after every rate is set, so the row totals use the final percentages.
            Calculation(grd.Rows - 1)
        Next dr
    End Sub
    Private Sub cboWaiter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub cboTable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTable.SelectedIndexChanged
        KOTLoad()
    End Sub
    Public Sub KOTLoad()
        clbKOT.Items.Clear()
        ' Shows only orders that are neither processed nor cancelled for the selected salesman and
        ' table. Both combos must have a ValueDescriptionPair selected, or reading .Value fails.
        Dim dt As DataTable = obj.GetDataTable("SELECT [OrderId],[OrderNo],[Qty],[Total] FROM [tblOrder] WHERE [Processed]='False' AND [Cancelled]='False' AND [WaiterId]=" & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & " AND [TableId]=" & CType(cboTable.SelectedItem, ValueDescriptionPair).Value)
        For Each dr As DataRow In dt.Rows
            ' Each entry keeps OrderId as its value and shows a label such as "105 [Qty(3)]".
            clbKOT.Items.Add(New ValueDescriptionPair(dr("OrderId").ToString, dr("OrderNo").ToString & " [Qty(" & dr("Qty").ToString & ")]"))
        Next dr
    End Sub
    ''' <summary>
    ''' Each digit or dot button appends its own caption to the keypad text.
    ''' </summary>
    Private Sub btnCal1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDot.Click, b0.Click, b9.Click, b8.Click, b7.Click, b6.Click, b5.Click, b4.Click, b3.Click, b2.Click, b1.Click
        Dim btn As Button
        btn = CType(sender, Button)
        txtCal1.Text = txtCal1.Text & btn.Text
    End Sub

    Private Sub bClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClear.Click
        txtCal1.Text = ""
    End Sub

    Private Sub bEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bEnter.Click
        Try
            If cIndex = 7 Then
                ' Skips the first row and the last row, the same bounds the double-click uses to
                ' open the keypad.
                If (rIndex > 0 And rIndex < grd.Rows - 1) Then
                    If Not txtCal1.Text = "" Then
                        ' Val reads the leading number: "12.5" gives 12.5 and "1.2.3" gives 1.2.
                        ' Empty text keeps the old value, but the row is still recalculated.
                        grd.Cell(rIndex, cIndex).Text = Val(txtCal1.Text)
                    End If
                    Calculation(rIndex)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
        ' Runs even after an error, so the keypad always closes empty.
        txtCal1.Text = ""
        pl1.Visible = False
    End Sub


    ''' <summary>
    ''' Despite its name, this is bound to MouseDoubleClick. It stores the cell that bEnter_Click
    ''' later writes to.
    ''' </summary>
    Private Sub grd_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseDoubleClick
        rIndex = grd.ActiveCell.Row
        cIndex = grd.ActiveCell.Col
        If cIndex = Qty Then
            If (rIndex > 0 And rIndex < grd.Rows - 1) Then
                pl1.Visible = True
            End If
        End If
    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        txtCal1.Text = ""
        pl1.Visible = False
    End Sub


    Private Sub btnPendingBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPendingBill.Click
        Dim frmCloseBill1 As frmCloseBill = New frmCloseBill
        frmCloseBill1.ShowDialog()
        frmCloseBill1.Dispose()
    End Sub

    Private Sub frmPOS_MenuStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MenuStart

    End Sub

    Private Sub btnKOTPrintDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKOTPrintDesign.Click
        ' Saves the scheme under a key made of VchType followed by "_KOT_CURRENT PRINTSCHEME".
        SetSettings(VchType + "_" & "KOT_CURRENT PRINTSCHEME", cboKOTPrintScheme.Text)
        PrintScheme = cboKOTPrintScheme.Text
        If cboKOTPrintScheme.Text = "Thermal Print" Then

        End If

        If cboKOTPrintScheme.Text = "Order Print" Then

            ' Opens frmOrderPrint as an MDI child of frmMain and passes this form to LoadWindow.
            frmOrderPrint.MdiParent = frmMain
            frmOrderPrint.LoadWindow(Me)
            frmOrderPrint.Show()
            frmOrderPrint.Activate()

        End If
    End Sub

    Private Sub cboKOTPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKOTPrinter.SelectedIndexChanged
        ' Saves the printer through SaveSetting, so the choice persists between sessions.
        SaveSetting("RALVOVAN", "POSWindow", "KOTPrinter", cboKOTPrinter.Text)
    End Sub

    Private Sub txtExtraCharge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtExtraCharge.KeyPress
        ' Tests the key as if typed at the end of the text: "12" + "5" passes, "12" + "a" is
        ' blocked, and backspace (code 8) is always allowed.
        If Not (IsNumeric(CType(sender, TextBox).Text + e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub
End Class
