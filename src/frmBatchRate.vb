''' <summary>
''' Shows the stock groups of one batch code and returns the chosen group's rate, MRP, stock and
''' expiry to the calling window. Search records the caller and its grid row, and LoadWindow queries
''' tblStockHistory and fills the list. Enter or a double-click runs Pick, which closes the form and
''' calls the caller's BatchRateLoad. dtRate holds the query result, and each list item's Tag is its
''' row index in dtRate.
''' </summary>
Public Class frmBatchRate
#Region "Variable Declaration"
    Dim objWindow As Object = Nothing
    ''' <summary>
    ''' The caller's grid row, passed back unchanged to BatchRateLoad.
    ''' </summary>
    Dim RowIndex As Integer
    Dim dtRate As DataTable
#End Region

    Private Sub frmBatchRate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmBatchRate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub

    Private Sub frmBatchRate_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        lvRate.Focus()
    End Sub

    ''' <summary>
    ''' The window and grid row that get the chosen rate back through BatchRateLoad.
    ''' </summary>
    Public Sub Search(ByVal Caller As Object, ByVal _RowIndex As Integer)
        objWindow = Caller
        RowIndex = _RowIndex
    End Sub

    ''' <summary>
    ''' Lists the stock groups of the batch code, grouped as frmSales.BachLoad groups them: by rate
    ''' and MRP with MultipleBatchRate, by expiry date with GExpiry. The code goes in as a parameter,
    ''' on a connection of its own to the current company.
    ''' </summary>
    Public Sub LoadWindow(ByVal BatchCode As String)
        Dim Rate As String = ""
        Dim ExpCol As String = ""
        If MultipleBatchRate Then Rate = ",[SRate],[MRP]"
        If GExpiry Then ExpCol = ",[ExpDate]"
        ' GROUP BY repeats the optional columns of the SELECT, so each distinct rate, MRP and
        ' expiry becomes its own row. SOH is the net stock: 10 in and 3 out gives 7. The column
        ' order is BatchId, BatchCode, the enabled optional columns, then SOH.
        Dim sql As String = "SELECT [BatchId],[BatchCode]" & Rate & ExpCol & ",(SUM([QtyIN])-SUM([QtyOut])) AS [SOH] FROM [tblStockHistory] WHERE [BatchCode]=@BatchCode GROUP BY [BatchId],[BatchCode]" & Rate & ExpCol
        ' A new table on each call, so a failed query leaves an empty list while the label still
        ' shows the code.
        dtRate = New DataTable
        Try
            Using c As MySqlConnection = SqlServer.Connect(DataBaseName), cmd As New MySqlCommand(sql, c)
                cmd.Parameters.AddWithValue("@BatchCode", BatchCode)
                Using da As New MySqlDataAdapter(cmd)
                    da.Fill(dtRate)
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        lblBatchCode.Text = "Batch Code: " & BatchCode
        lvRate.BeginUpdate()
        lvRate.Columns.Clear()
        lvRate.Items.Clear()
        lvRate.Columns.Add("BatchCode", 140, HorizontalAlignment.Left)
        ' Column 0 (BatchId) is not shown and column 1 is the item text, so the extra columns
        ' start at 2; with both flags set these are SRate, MRP, ExpDate and SOH.
        For c As Integer = 2 To dtRate.Columns.Count - 1
            lvRate.Columns.Add(dtRate.Columns(c).ColumnName, 90, HorizontalAlignment.Right)
        Next
        For r As Integer = 0 To dtRate.Rows.Count - 1
            Dim li As New ListViewItem(dtRate.Rows(r)(1).ToString)
            For c As Integer = 2 To dtRate.Columns.Count - 1
                li.SubItems.Add(dtRate.Rows(r)(c).ToString)
            Next
            ' Pick uses this row index to find the DataRow again.
            li.Tag = r
            lvRate.Items.Add(li)
        Next
        lvRate.EndUpdate()
        ' The first row is selected so that a single Enter picks it.
        If lvRate.Items.Count > 0 Then lvRate.Items(0).Selected = True : lvRate.Items(0).Focused = True
    End Sub

    Private Sub lvRate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvRate.KeyDown
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True : Pick()
    End Sub

    Private Sub lvRate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvRate.DoubleClick
        Pick()
    End Sub

    ''' <summary>
    ''' Columns left out of the query (no MultipleBatchRate / no GExpiry) go back as 0 and "";
    ''' BatchRateLoad does not use them then.
    ''' </summary>
    Private Sub Pick()
        If lvRate.SelectedItems.Count = 0 Then Exit Sub
        Dim r As DataRow = dtRate.Rows(lvRate.SelectedItems(0).Tag)
        Dim SRate As Double = 0, MRP As Double = 0
        Dim ExpDate As String = ""
        Dim SOH As Double = 0
        ' The optional columns exist only when their flag added them to the query, so each one is
        ' checked before it is read.
        If dtRate.Columns.Contains("SRate") AndAlso Not IsDBNull(r("SRate")) Then SRate = CDbl(r("SRate"))
        If dtRate.Columns.Contains("MRP") AndAlso Not IsDBNull(r("MRP")) Then MRP = CDbl(r("MRP"))
        If dtRate.Columns.Contains("ExpDate") Then ExpDate = r("ExpDate").ToString
        If Not IsDBNull(r("SOH")) Then SOH = CDbl(r("SOH"))
        ' Closing first makes the caller the active window again by the time it gets the values.
        Dim Caller As Object = objWindow
        Me.Close()
        Try
            ' A late-bound call: a caller without BatchRateLoad raises an error that is shown here
            ' as a message.
            Caller.BatchRateLoad(SRate, MRP, SOH, RowIndex, ExpDate)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
