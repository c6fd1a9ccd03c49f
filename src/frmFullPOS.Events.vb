' Event handlers for the full point-of-sale form. They look up customers by mobile number,
' recompute the service charge and keep the mode-of-payment combo and radio buttons in step. They
' also clear or reprice grid cells, toggle hold and bill-list state, and open the on-screen
' keyboard, cash drawer and print designers. The bw worker fills the table, order, customer,
' waiter, price list, counter and printer combos, passing each control update to the UI thread
' through Invoke. Grid loops cover rows 1 to Rows-2, leaving out row 0 and the last row.
#Region "Imports"
Imports System.Math
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Runtime.InteropServices

#End Region

Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

#Region "Custom Code"

    Private Sub txtMobileNo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtMobileNo.KeyUp
        If txtMobileNo.Text.Trim = "" Then Exit Sub
        ' The lookup starts only once nine or more characters are typed, and it queries again on
        ' every key release after that. If several ledgers share the number, the last row returned
        ' wins, because each row overwrites cboParty.Text. Single quotes are doubled to keep the
        ' value inside the SQL literal.
        If txtMobileNo.Text.Length < 9 Then Exit Sub
        For Each r As DataRow In obj.GetDataTable("SELECT [LedgerID],[LedgerName],[AliasName] FROM [tblLedger] WHERE [MobileNo]='" & txtMobileNo.Text.Replace("'", "''") & "'").Rows
            cboParty.Text = r.Item("LedgerName").ToString
        Next
    End Sub

    Private Sub txtServiceChargePer_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtServiceChargePer.TextChanged
        ' The charge is net amount times percent over 100, rounded to two places. For example, a
        ' net of 250 at 10 gives 25.00. Val returns 0 for blank or non-numeric text, so either
        ' field empty yields 0.00.
        txtServiceCharge.Text = (Round((Val(lblNetAmt.Text) * Val(txtServiceChargePer.Text)) / 100, 2)).ToString("0.00")
    End Sub

    Private Sub bwLive_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwLive.DoWork
        ' TSLAutoSync runs on the bwLive worker thread, not on the UI thread.
        TSLAutoSync()
    End Sub

    Private Sub btnKeyboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeyboard.Click
        Try
            Dim strProgramPath As String = "C:\Windows\System32\osk.exe"
            Process.Start(strProgramPath)
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
        End Try
    End Sub

    Private Sub btnC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnC.Click
        Try
            ' Only column 7 can be cleared, or the rate column when GLockSaleRate is off. The row
            ' must lie strictly between 0 and the last row. Calculation then reworks that row, and
            ' any exception is swallowed.
            If cIndex = 7 Or (Not GLockSaleRate And cIndex = Rat) Then
                If rIndex > 0 And rIndex < grd.Rows - 1 Then
                    grd.Cell(rIndex, cIndex).Text = "0"
                    Calculation(rIndex)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnDrawer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDrawer.Click
        Dim clsLine As New clsLinePrinter
        Dim EscKey = Chr(27) + Chr(64) 'ESC+@
        ' ESC @ resets the printer, and ESC p is the ESC/POS drawer-kick command. The bytes after
        ' it pick the drawer pin and pulse timing.
        Dim D As String = EscKey + Chr(27) + Chr(112) + Chr(0) + Chr(46) + Chr(125)
        clsLine.CashDrawer(cboPrinter.Text, D)
    End Sub

    Private Sub btnPKPrintDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPKPrintDesign.Click
        ' Only the KOT scheme opens the roll-print designer. This form is minimized so the
        ' designer comes to the front.
        If cboPKPrintScheme.Text = "KOT" Then
            frmRollPrint.MdiParent = frmMain
            frmRollPrint.LoadWindow(Me, "KOT", cboKOTPrinter.Text)
            frmRollPrint.Show()
            frmRollPrint.Activate()
            Me.WindowState = FormWindowState.Minimized
        End If
    End Sub

    Private Sub rdoCredit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoCredit.CheckedChanged
        ' Choosing the radio button writes the mode into cboMOP, and cboMOP_SelectedIndexChanged
        ' maps the text back onto the radios.
        If rdoCredit.Checked = True Then cboMOP.Text = "Credit"
    End Sub

    Private Sub rdoMixed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoMixed.CheckedChanged
        If rdoMixed.Checked = True Then cboMOP.Text = "Mixed"
    End Sub

    Private Sub cboMOP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMOP.SelectedIndexChanged
        If cboMOP.Text = "Cash" Then rdoCash.Checked = True
        If cboMOP.Text = "Credit" Then rdoCredit.Checked = True
        If cboMOP.Text = "Mixed" Then rdoMixed.Checked = True
    End Sub

    Private Sub btnHold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHold.Click
        ' This toggles Hold. The caption then names the action a further click will perform.
        If Hold = True Then
            Hold = False
        Else
            Hold = True
        End If
        If Hold = True Then btnHold.Text = "UNHOLD" Else btnHold.Text = "HOLD"
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' While a bill is held, New opens a separate frmFullPOS so this form keeps the held bill.
        ' Otherwise edit mode is cleared and this form resets through NewEntry.
        If Hold = True Then
            Dim frmClone As New frmFullPOS
            frmClone.LoadWindow("POS", False, 0, False)
            frmClone.Show()
            frmClone.Activate()
        Else
            EditMode = False
            NewEntry()
        End If
    End Sub

    Private Sub btnSave1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave1.Click
        ' Nothing runs while Savings is True, so BillSave is not started again while that flag is
        ' set.
        If Savings = False Then BillSave()
    End Sub

    Private Sub frmFullPOS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focus goes to the batch code in barcode mode. It stays where it is when GSetFocustoQty
        ' is set, and otherwise moves to the item code.
        If BarCode Then txtBatchCode.Focus() : Exit Sub
        If GSetFocustoQty = True Then Exit Sub
        txtItemCode.Focus()
    End Sub

    Private Sub txtItemCode_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtItemCode.KeyUp
        ' Item codes load only on Enter with code search ticked, and blank input is ignored.
        If chkCodeSearch.Checked = True And e.KeyCode = Keys.Enter Then
            If txtItemCode.Text.Trim = "" Then Exit Sub
            ItemCodeLoad(txtItemCode.Text)
        End If
    End Sub

    Private Sub cboPriceList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPriceList.SelectedIndexChanged
        If GPriceList = True Then
            ' With "<NONE>", each row's rate is reset from the master SRate. Any other list fills
            ' rates through PriceListLoad, where a non-numeric item ID reaches it as 0.
            ' Calculation runs per row in both cases so totals follow the new rate.
            If cboPriceList.Text = "<NONE>" Then
                For i = 1 To grd.Rows - 2
                    For Each r As DataRow In obj.GetDataTable("SELECT [SRate] FROM [tblItemMaster] WHERE [ItemID]='" & grd.Cell(i, IId).Text.Replace("'", "''") & "'").Rows
                        grd.Cell(i, Rat).Text = r.Item("SRate").ToString
                    Next
                    Calculation(i)
                Next
            Else
                For i = 1 To grd.Rows - 2
                    Dim ItemID As Integer = CInt(Val(grd.Cell(i, IId).Text))
                    PriceListLoad(i, ItemID)
                    Calculation(i)
                Next
            End If
        End If
    End Sub

    Private Sub btnBillList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBillList.Click
        ' Bind refreshes the list before its panel is toggled, and any active KOT mode is switched
        ' off with its colours reset.
        Bind()
        If BillList = True Then BillList = False Else BillList = True
        flp.Visible = BillList
        If isKOT = True Then isKOT = False : KOTColor()
    End Sub

    Private Sub btnKOTPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKOTPreview.Click
        ' The Windows preview is built only for the KOTWindowsPrint scheme, and its form is
        ' disposed straight after.
        If cboKOTPrintScheme.Text = "KOTWindowsPrint" Then
            Dim frm As New frmKOTWSPrint
            frm.LoadWindow(Me)
            frm.PrintPreview()
            Application.DoEvents()
            frm.Dispose()
        End If
    End Sub

    Private Sub bw_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        ' AccessControl fills the lookup combos first. Printers are then added through Invoke
        ' because this runs on the worker thread, and each installed printer goes into both the
        ' bill and KOT printer lists.
        AccessControl()
        Me.Invoke(New MethodInvoker(Sub()
                                        For Each Pk As String In PrinterSettings.InstalledPrinters
                                            cboPrinter.Items.Add(Pk)
                                            cboKOTPrinter.Items.Add(Pk)
                                        Next
                                    End Sub))
    End Sub

#Region "Control Methods"
    Private Sub AccessControl()
        ' When called from bw, the method re-invokes itself on the UI thread before touching any
        ' combo.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf AccessControl))
        Else
            ' Fixed IDs are left out of these lists: TableId 1, EmpID 1 and 2, and CounterID 1.
            For Each r As DataRow In SQL.GetDataTable("SELECT [TableID],[Table] FROM [tblTable] WHERE [Active]='True' AND [TableId]<>1").Rows
                cboTable.Items.Add(New ValueDescriptionPair(r("TableID"), r("Table").ToString))
            Next
            For Each r As DataRow In SQL.GetDataTable("SELECT [OrderId],[OrderNo] FROM [tblOrder] WHERE [Processed]='False' AND [Cancelled]='False' ORDER BY [OrderId]").Rows
                cboKOT.Items.Add(New ValueDescriptionPair(r("OrderId"), r("OrderNo").ToString))
            Next

            FillItemData(cboParty, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='CUSTOMER'", False)

            For Each r As DataRow In SQL.GetDataTable("SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='WAITER' AND [Active]='True' AND [EmpID]<>1 AND [EmpID]<>2").Rows
                cboSalesMan.Items.Add(New ValueDescriptionPair(r("EmpID"), r("EmpCode").ToString))
            Next

            If GPriceList = True Then
                For Each r As DataRow In SQL.GetDataTable("SELECT [PriceListID],[PriceList] FROM [tblPriceList] WHERE [Active]='True'").Rows
                    cboPriceList.Items.Add(New ValueDescriptionPair(r("PriceListID"), r("PriceList").ToString))
                Next
            End If

            If GCounter = True Then
                For Each r As DataRow In SQL.GetDataTable("SELECT [CounterID],[Counter] FROM [tblCounter] WHERE [Active]='True' AND [CounterID]<>1").Rows
                    cboCounter.Items.Add(New ValueDescriptionPair(r("CounterID"), r("Counter").ToString))
                Next
                ' The last counter is restored from the registry. An empty value leaves the combo
                ' unselected.
                Dim ct As String = CStr(GetRegValue("FullPOS", "Counter"))
                If ct <> "" Then cboCounter.Text = ct
            End If
        End If
    End Sub
#End Region

    Private Sub bw_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        Try
            ' Exceptions thrown in bw_DoWork arrive here as e.Error and are shown as a message.
            If e.Error IsNot Nothing Then MsgBox(e.Error.Message, vbInformation)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtServiceCharge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtServiceCharge.KeyPress
        ' A key is kept only if the current text with the character added at the end is still
        ' numeric, or if it is backspace (code 8). The caret position is not taken into account.
        If Not (IsNumeric(txtServiceCharge.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

#End Region

End Class
