Public Class frmBatchSearch
#Region "Variable Declaration"
    Dim obj As New clsdbConnect("")
    Dim objWindow As Object = Nothing
    Dim Window As String = ""
    Dim dtBatch As DataTable
#End Region

    Private Sub frmBatchSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Only centres the window (on the main window's area when shown as a dialog): Search has
    ''' already seeded the text and filled the list.
    ''' </summary>
    Private Sub frmBatchSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
        If Me.MdiParent Is Nothing Then Me.Left += frmMain.Left : Me.Top += frmMain.Top
    End Sub

    Private Sub frmBatchSearch_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtItem.Focus()
        txtItem.SelectionStart = txtItem.TextLength
        txtItem.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Seeds the search box and lists the active batches. The callers use the default instance:
    ''' FullPOS shows it with ShowDialog, the others make it an MDI child and Show it. A dialog
    ''' cannot be an MDI child, and Mono cannot turn an MDI child back into a top-level window,
    ''' so for "FullPOS" an open MDI child closes and the search goes to a new default instance,
    ''' which FullPOS then shows. A dialog is only hidden when it closes, so the next use gets the
    ''' same instance; an MDI child is disposed when it closes, so the next use gets a new one.
    ''' </summary>
    Public Sub Search(ByVal KeyChar As Char, ByVal Caller As Object, ByVal _Window As String)
        If _Window = "FullPOS" AndAlso Me.IsMdiChild Then
            Me.Close()
            Me.Dispose()
            My.Forms.frmBatchSearch.Search(KeyChar, Caller, _Window)
            Exit Sub
        End If
        objWindow = Caller
        Window = _Window
        dtBatch = obj.GetDataTable("SELECT [tblBatch].[BatchCode],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblBatch].[MRP],[tblBatch].[SRate] FROM [tblBatch],[tblItemMaster] WHERE [tblBatch].[ItemID]=[tblItemMaster].[ItemID] AND [tblBatch].[Active]='True' AND [tblItemMaster].[Active]='True' ORDER BY [tblBatch].[BatchCode]")
        If txtItem.Text = KeyChar Then FillList() Else txtItem.Text = KeyChar
        If Me.Visible Then txtItem.Focus()
        txtItem.SelectionStart = txtItem.TextLength
        txtItem.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Lists the batches whose batch code, item code or item name contains the typed text (any
    ''' case); the seed space lists them all.
    ''' </summary>
    Private Sub FillList()
        Dim s As String = txtItem.Text.Trim
        Dim Found As New List(Of ListViewItem)
        If dtBatch IsNot Nothing Then
            For Each r As DataRow In dtBatch.Rows
                Dim BCode As String = r("BatchCode").ToString
                Dim Code As String = r("ItemCode").ToString
                Dim Name As String = r("ItemName").ToString
                If s = "" OrElse BCode.IndexOf(s, StringComparison.OrdinalIgnoreCase) >= 0 OrElse Code.IndexOf(s, StringComparison.OrdinalIgnoreCase) >= 0 OrElse Name.IndexOf(s, StringComparison.OrdinalIgnoreCase) >= 0 Then
                    Found.Add(New ListViewItem(New String() {BCode, Code, Name, r("MRP").ToString, r("SRate").ToString}))
                End If
            Next
        End If
        lvBatch.BeginUpdate()
        lvBatch.Items.Clear()
        lvBatch.Items.AddRange(Found.ToArray)
        lvBatch.EndUpdate()
        If lvBatch.Items.Count > 0 Then lvBatch.Items(0).Selected = True
    End Sub

    Private Sub txtItem_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItem.TextChanged
        FillList()
    End Sub

    Private Sub txtItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItem.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            If lvBatch.Items.Count > 0 Then
                Dim i As Integer = 0
                If lvBatch.SelectedIndices.Count > 0 Then i = lvBatch.SelectedIndices(0) + IIf(e.KeyCode = Keys.Down, 1, -1)
                i = Math.Max(0, Math.Min(i, lvBatch.Items.Count - 1))
                lvBatch.Items(i).Selected = True
                lvBatch.EnsureVisible(i)
            End If
            e.Handled = True
        End If
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True : Pick()
    End Sub

    Private Sub lvBatch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvBatch.KeyDown
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True : Pick()
    End Sub

    Private Sub lvBatch_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvBatch.DoubleClick
        Pick()
    End Sub

    ''' <summary>
    ''' Closes first, so that the caller is the active window again when it loads the batch.
    ''' frmPOS has no BatchSearchLoad: BachLoad is what its batch code box runs for a typed code.
    ''' </summary>
    Private Sub Pick()
        If lvBatch.SelectedItems.Count = 0 Then Exit Sub
        Dim BatchCode As String = lvBatch.SelectedItems(0).Text
        Dim Caller As Object = objWindow
        Me.Close()
        Try
            If Window = "POS" Then
                Caller.BachLoad(BatchCode)
            Else
                Caller.BatchSearchLoad(BatchCode)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
