''' <summary>
''' Builds a receipt and payment listing from tblAccountsVoucher and hands the query and caption to
''' frmReports, which is shown as an MDI child of frmMain. The filters are the selected tree node,
''' salesman, voucher type and date range. Load fills the salesman list and puts "&lt;ALL&gt;" at
''' its top. It also limits both date pickers to the financial year and selects the first child
''' node, so a report can be run at once. F5 runs the same handler as the Show button, and Escape
''' closes the form.
''' </summary>
Public Class frmReceiptPaymentReport
    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        ' Nothing is built or shown unless the permission check passes.
        If CheckPermission("ReceiptPaymentReport", 0, True) = False Then Exit Sub
        Dim aSQL As String, aCaption As String, aWhereCls As String, aVchTypeCls As String
        Dim aFromDate As Date, aToDate As Date

        aFromDate = dtpFrom.Value.Date
        aToDate = dtpTo.Value.Date
        ' The end date is moved to 23:59:59 so that BETWEEN includes vouchers stamped later than
        ' midnight on the last chosen day.
        aToDate = aToDate.AddHours(23)
        aToDate = aToDate.AddMinutes(59)
        aToDate = aToDate.AddSeconds(59)
        Try
            ' Only the "DayBookSalesMan" node builds a query. For any other node, frmReports is
            ' still shown without a new LoadWindow call. A null SelectedNode throws, and the Catch
            ' reports it in a message box.
            Select Case trvMain.SelectedNode.Name
                Case "DayBookSalesMan"
                    If cboSalesMan.Text = "<ALL>" Then
                        aWhereCls = ""
                        aCaption = "Receipt & Payment Report - SalesMan Wise [<ALL>]" & " From [" & dtpFrom.Text & "]" & " To [" & dtpTo.Text & "]"
                    Else
                        ' The salesman filter takes the numeric Value of the selected
                        ' ValueDescriptionPair and appends it without quotes.
                        aWhereCls = " and SalesManID=" & (DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair)).Value
                        aCaption = "Receipt & Payment Report - SalesMan Wise From [" & dtpFrom.Text & "]" & " To [" & dtpTo.Text & "]"
                    End If
                    If cboVchType.Text = "<ALL>" Then
                        aVchTypeCls = ""
                    Else
                        ' Single quotes are doubled so the voucher type text stays a valid SQL
                        ' string literal.
                        aVchTypeCls = " AND [VchType]='" & cboVchType.Text.Replace("'", "''") & "'"
                    End If
                    ' The invariant-culture "yyyyMMdd HH:mm:ss" format keeps the date literals the
                    ' same whatever the machine's regional settings are.
                    aSQL = "SELECT [VchDate],[VchNo],[VchType],[Amount],[SalesMan],[Narration] FROM [tblAccountsVoucher] WHERE [VchDate] BETWEEN '" & aFromDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & aToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'" & _
                           aWhereCls & aVchTypeCls & "  ORDER BY  [VchDate],[VchNo]"
                    frmReports.LoadWindow(aSQL, aCaption, "5,6", "")
                Case Else

            End Select
            frmReports.MdiParent = frmMain
            frmReports.Show()
            frmReports.Activate()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub frmReceiptPaymentReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='SALES MAN'", True)
        cboSalesMan.Items.Insert(0, "<ALL>")
        ' Mono leaves the selection on the inserted "<ALL>" while the box still shows the first
        ' salesman; the item shown is selected again, as Windows keeps it.
        cboSalesMan.SelectedIndex = cboSalesMan.FindStringExact(cboSalesMan.Text)
        cboVchType.SelectedIndex = 0
        trvMain.ExpandAll()
        dtpFrom.Value = FyStartDate
        dtpTo.Value = LoginDate
        dtpFrom.MinDate = FyStartDate
        dtpFrom.MaxDate = FyEndDate
        dtpTo.MinDate = FyStartDate
        dtpTo.MaxDate = FyEndDate
        ' Selecting the first child node gives btnShow a node name to match without any click in
        ' the tree.
        trvMain.SelectedNode = trvMain.Nodes(0).Nodes(0)
    End Sub
    Private Sub trvMain_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterSelect

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmSalesReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' On every resize the form is re-centred against frmMain's size, then shifted by fixed
        ' offsets.
        Me.Left = CInt((frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7)

        Me.Top = CInt((frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 42)
    End Sub

    Private Sub cboSalesMan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSalesMan.KeyDown
        SetFocus(e)
    End Sub

    Private Sub dtpFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFrom.KeyDown
        SetFocus(e)
    End Sub

    Private Sub dtpTo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpTo.KeyDown
        SetFocus(e)
    End Sub

    Private Sub trvMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trvMain.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboVchType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboVchType.KeyDown
        SetFocus(e)
    End Sub

    Private Sub frmReceiptPaymentReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        ' The KeyEventArgs is passed on as the click handler's EventArgs, which that handler never
        ' reads.
        If e.KeyCode = Keys.F5 Then btnShow_Click(sender, e)
    End Sub
End Class
