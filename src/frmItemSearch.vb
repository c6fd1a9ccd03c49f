Public Class frmItemSearch
#Region "Variable Declaration"
    Dim obj As New clsdbConnect("")
    Dim objWindow As Object = Nothing
    Dim Window As String = ""
    Dim dtItems As DataTable
#End Region

    Private Sub frmItemSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Only centres the window: Search may already have seeded the text and filled the list.
    ''' </summary>
    Private Sub frmItemSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub

    Private Sub frmItemSearch_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtItem.Focus()
        txtItem.SelectionStart = txtItem.TextLength
        txtItem.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Opens the search seeded with the key the user typed in the caller. Works before or after
    ''' Show. Window "POS"/"KOT" get the pick through ItemLoad(ItemID); the grid windows (Sales,
    ''' Purchase, StockJournal) through ThirdParty(ItemCode), which writes the code into the
    ''' active cell and then loads the item.
    ''' </summary>
    Public Sub Search(ByVal KeyChar As Char, ByVal Caller As Object, ByVal _Window As String)
        objWindow = Caller
        Window = _Window
        Dim Service As Boolean = False
        If Window = "Purchase" Then
            Try
                Service = (Caller.VchType = "Service")
            Catch ex As Exception
            End Try
        End If
        If Service Then
            dtItems = obj.GetDataTable("SELECT [ItemID],[ItemCode],[ItemName] FROM [tblItemMaster] WHERE [Active]='True' AND [ItemType]='SERVICE'")
        ElseIf dtIM IsNot Nothing Then
            dtItems = dtIM
        Else
            dtItems = obj.GetDataTable("SELECT [ItemID],[ItemCode],[ItemName] FROM [tblItemMaster] WHERE [Active]='True'")
        End If
        If txtItem.Text = KeyChar Then FillList() Else txtItem.Text = KeyChar
        If Me.Visible Then txtItem.Focus()
        txtItem.SelectionStart = txtItem.TextLength
        txtItem.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Lists the active items whose code or name contains the typed text (any case).
    ''' </summary>
    Private Sub FillList()
        Dim s As String = txtItem.Text.Trim
        Dim Found As New List(Of ListViewItem)
        If dtItems IsNot Nothing Then
            Dim HasActive As Boolean = dtItems.Columns.Contains("Active")
            For Each r As DataRow In dtItems.Rows
                If HasActive AndAlso r("Active").ToString <> "True" Then Continue For
                Dim Code As String = r("ItemCode").ToString
                Dim Name As String = r("ItemName").ToString
                If s = "" OrElse Code.IndexOf(s, StringComparison.OrdinalIgnoreCase) >= 0 OrElse Name.IndexOf(s, StringComparison.OrdinalIgnoreCase) >= 0 Then
                    Dim li As New ListViewItem(New String() {Code, Name})
                    li.Tag = r("ItemID")
                    Found.Add(li)
                End If
            Next
        End If
        lvItems.BeginUpdate()
        lvItems.Items.Clear()
        lvItems.Items.AddRange(Found.ToArray)
        lvItems.EndUpdate()
        If lvItems.Items.Count > 0 Then lvItems.Items(0).Selected = True
    End Sub

    Private Sub txtItem_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItem.TextChanged
        FillList()
    End Sub

    Private Sub txtItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItem.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            If lvItems.Items.Count > 0 Then
                Dim i As Integer = 0
                If lvItems.SelectedIndices.Count > 0 Then i = lvItems.SelectedIndices(0) + IIf(e.KeyCode = Keys.Down, 1, -1)
                i = Math.Max(0, Math.Min(i, lvItems.Items.Count - 1))
                lvItems.Items(i).Selected = True
                lvItems.EnsureVisible(i)
            End If
            e.Handled = True
        End If
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True : Pick()
    End Sub

    Private Sub lvItems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvItems.KeyDown
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True : Pick()
    End Sub

    Private Sub lvItems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvItems.DoubleClick
        Pick()
    End Sub

    ''' <summary>
    ''' Closes first, so that the caller is the active window again when it loads the item.
    ''' </summary>
    Private Sub Pick()
        If lvItems.SelectedItems.Count = 0 Then Exit Sub
        Dim ItemID As Integer = Val(lvItems.SelectedItems(0).Tag.ToString)
        Dim ItemCode As String = lvItems.SelectedItems(0).Text
        Dim Caller As Object = objWindow
        Me.Close()
        Try
            If Window = "POS" Or Window = "KOT" Then
                Caller.ItemLoad(ItemID)
            Else
                Caller.ThirdParty(ItemCode)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
