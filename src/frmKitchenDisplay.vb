''' <summary>
''' Shows open kitchen order tickets as a panel of buttons, one per KOT order that is not cancelled,
''' processed or ready. Clicking a button loads that order's items into grdDetail and stores its id
''' in RefId, which the Ready and Process handlers then update in tblOrder. FillGrid is the single
''' refresh point, run on load, on F5 and after each update, and it resets RefId to 0. An action
''' therefore needs a fresh button click after every refresh.
''' </summary>
Public Class frmKitchenDisplay

    Dim ds As DataSet
    Dim obj As New clsdbConnect("")
    ''' <summary>
    ''' Id of the order last clicked; 0 means no selection, and the update handlers refuse to run on
    ''' 0.
    ''' </summary>
    Dim RefId As Integer

    Private Sub trvMain_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        FillGrid()
    End Sub

    Private Sub frmEditWindow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F5 Then
            FillGrid()
        End If
    End Sub

    Private Sub frmKitchenDisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Errors on first load are swallowed so the form still opens.
            FillGrid()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub frmKitchenDisplay_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Skipped when minimized, so the layout is not recomputed from a collapsed window.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        ' On a 1366-pixel screen the form becomes 1366 - 130 = 1236 wide; at 1024 or less it is 10
        ' pixels narrower than the screen.
        If My.Computer.Screen.Bounds.Width > 1024 Then
            Me.Size = New System.Drawing.Size(My.Computer.Screen.Bounds.Width - 30 - 100, Me.Height)
        Else
            Me.Size = New System.Drawing.Size(My.Computer.Screen.Bounds.Width - 10, Me.Height)
        End If

        flpItem.Size = New System.Drawing.Size(Me.Width - flpItem.Location.X - 10 - grdDetail.Width, flpItem.Size.Height)

        lblHead.Width = Me.Width - 7

        grdDetail.Left = Me.Width - grdDetail.Width - 7
        btnReady.Left = 200
        btnClearAll.Left = Me.Width - 300


        ' Centres the form over frmMain, nudged further left on wide screens.
        If My.Computer.Screen.Bounds.Width > 1024 Then
            Me.Left = frmMain.Size.Width / 2 - Size.Width / 2 - 60
        Else
            Me.Left = frmMain.Size.Width / 2 - Size.Width / 2 - 10
        End If
        Me.Top = frmMain.Size.Height / 2 - Size.Height / 2 - 45

    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FillGrid()
    End Sub

    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Sub FillGrid()
        ' Clearing the selection here means Ready and Process need a new click after any refresh.
        RefId = 0
        Try
            Dim crdt, fltrCrdt As String
            crdt = " AND [Cancelled]='False' AND [Processed]='False'"
            fltrCrdt = ""
            ' Only unfinished KOT orders still awaiting Ready are listed, oldest id first.
            Dim dt As DataTable = obj.GetDataTable("SELECT [OrderId],[OrderNo],[OrderDate] AS [Date],[Table],[Qty],[Waiter],[Total] FROM [tblOrder] WHERE [VchType]='KOT' AND [Cancelled]='False' AND [Processed]='False' AND [Ready]='False'  ORDER BY [OrderId]")
            ' Walks backwards because disposing a control removes it from the collection and
            ' shifts later indexes. Each button's own font is disposed unless it is the panel's
            ' shared font.
            For i As Integer = flpItem.Controls.Count - 1 To 0 Step -1
                Dim oldCtl As Control = flpItem.Controls(i)
                Dim oldFont As Font = oldCtl.Font
                oldCtl.Dispose()
                If oldFont IsNot flpItem.Font Then oldFont.Dispose()
            Next
            flpItem.Controls.Clear()
            For Each dr As DataRow In dt.Rows

                Dim btn As New Button
                btn.Text = dr("OrderNo").ToString()
                ' The id is kept as text in Tag; btnMod_Click converts it back for ShowDetail and
                ' RefId.
                btn.Tag = dr("OrderId").ToString()
                btn.Width = 120
                btn.Height = 60
                btn.BackgroundImage = My.Resources.DarkGreybtn
                btn.BackgroundImageLayout = ImageLayout.Stretch
                btn.ForeColor = Color.White
                btn.FlatStyle = FlatStyle.Flat
                btn.FlatAppearance.BorderSize = 0
                btn.Margin = New Padding(1)
                btn.Font = New Font("Helvetica", 9, FontStyle.Regular)
                AddHandler btn.Click, AddressOf btnMod_Click
                flpItem.Controls.Add(btn)

            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub btnMod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim btn As Button = CType(sender, Button)
        ShowDetail(btn.Tag)
        RefId = Val(btn.Tag)
    End Sub

    Private Sub trvMain_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Sub ShowDetail(ByVal OrderId As Integer)
        Try
            ' A zero id (no selection) leaves the grid unchanged.
            If OrderId = 0 Then Exit Sub
            Dim qry As String = "SELECT [ItemName] AS [Item Name],[Qty] FROM [tblOrderDetails] WHERE [OrderId]=" & OrderId
            Dim ds As DataSet = obj.ExcuteSelectQuery(qry)
            grdDetail.DataSource = ds.Tables(0)
            grdDetail.Column(1).Width = 150
            grdDetail.Column(2).Alignment = FlexCell.AlignmentEnum.RightCenter
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RefId = 0 Then MsgBox("Choose a Order") : Exit Sub
        Dim qry As String = "UPDATE [tblOrder] SET [Processed]='True' WHERE [OrderId]=" & RefId
        obj.ExecuteQuery(qry)
        MsgBox("Processed")
        ' The refresh drops this order, since the list excludes processed orders.
        FillGrid()
    End Sub

    Private Sub btnReady_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReady.Click
        If RefId = 0 Then MsgBox("Choose a Order") : Exit Sub
        Dim qry As String = "UPDATE [tblOrder] SET [Ready]='True' WHERE [OrderId]=" & RefId
        obj.ExecuteQuery(qry)
        FillGrid()
    End Sub

    Private Sub btnProcessAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        If MsgBox("Are you sure want to do it", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        ' Marks every not-ready order as ready, with no filter on voucher type or cancellation,
        ' after the Yes/No confirmation above.
        Dim qry As String = "UPDATE [tblOrder] SET [Ready]='True' WHERE [Ready]='False'"
        obj.ExecuteQuery(qry)
        FillGrid()
    End Sub
End Class
