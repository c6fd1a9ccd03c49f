''' <summary>
''' Pushes local sales and POS invoices, with their line items, to a live database, and lets the
''' user save the live credentials and the auto-sync choice. Sync first finds the live UserId from
''' the global credentials. It then replays pending deletions recorded in tblDeleteTransHistory,
''' then uploads each sales header whose Sync flag is still False. Each local row is marked synced
''' only after its live writes. The globals GTSLUserName, GTSLPassword and GTSLAutoSync are shared
''' by the load, save and sync paths, and saving also starts or stops the main form's tmTSL timer.
''' </summary>
Public Class frmTSLive
    Private Sub btnSync_Click(sender As Object, e As EventArgs) Handles btnSync.Click
        ' Checks connectivity before any database call, so an offline user gets a plain message
        ' instead of a connection exception.
        If My.Computer.Network.IsAvailable = False Then
            MsgBox("Network is not available")
            Exit Sub
        End If
        Try
            ' Any exception thrown inside Sync, including the inactive-user check, stops the run
            ' at that point and its message is shown here.
            Sync()
            MsgBox("Sync Completed")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Public Sub Sync()
        Dim server As clsServerConnect
        Dim dtServerGot As DataTable
        server = New clsServerConnect

        Dim tse As clsLive
        tse = New clsLive

        Dim dt As DataTable
        '-----------------GETTING LIVE USER ID
        dt = tse.GetDataTable("SELECT [UserId],[Active] FROM [RSTLive].[dbo].[tblUser] WHERE [UserName]='" & Replace(GTSLUserName, "'", "''") & "' AND [Password]='" & Replace(GTSLPassword, "'", "''") & "'")
        Dim UserId As Integer
        Dim bUserActive As Boolean
        ' If several rows match, the last one wins; if none match, UserId stays 0 and bUserActive
        ' stays False, so the check below throws.
        For Each dr As DataRow In dt.Rows
            UserId = dr("UserId")
            bUserActive = dr("Active")
        Next
        '-----------------CHECKING USER ACTIVE
        If bUserActive = False Then
            Throw New Exception("Live user name or password is wrong, or the user is not active")
        End If
        'SALES
        '----------------Delete Sales
        dt = server.GetDataTable("SELECT [VchID],[VchType] FROM [" & DataBaseName & "].[dbo].[tblDeleteTransHistory] WHERE ([VchType]='Sales' OR [VchType]='POS') AND [Sync]='False' ORDER BY [VchId]")

        For Each dr As DataRow In dt.Rows
            If IsDBNull(dr("VchID")) = False Then
                ' Header and items are removed for this user only, then the history row is flagged
                ' so the deletion is not replayed on the next run.
                tse.ExecuteQuery("DELETE FROM [RSTLive].[dbo].[tblSales] WHERE [UserId]=" & UserId & " AND [InvId]=" & dr("VchID"))
                tse.ExecuteQuery("DELETE FROM [RSTLive].[dbo].[tblSalesItem] WHERE [UserId]=@p0 AND [InvId]=@p1", UserId, dr("VchID"))
                server.Execute("UPDATE [" & DataBaseName & "].[dbo].[tblDeleteTransHistory] SET [Sync] ='True' WHERE ([VchType]='Sales' OR [VchType]='POS') AND [VchId] =" & dr("VchID"), True)
            End If
        Next
        Application.DoEvents()
        '-------------------------Sales
        dt = server.GetDataTable("SELECT [InvId],[InvNo],[InvDate],[Qty],[Party],[BillAmt] FROM [" & DataBaseName & "].[dbo].[tblSales] WHERE ([VchType]='Sales' OR [VchType]='POS') AND [Sync]='False' ORDER BY [InvId]")
        For Each dr As DataRow In dt.Rows
            ' Deleting before inserting lets an invoice that was edited or half-uploaded earlier
            ' be sent again without duplicating rows.
            tse.ExecuteQuery("DELETE FROM [RSTLive].[dbo].[tblSales] WHERE [UserId]=" & UserId & " AND [InvId]=" & dr("InvID"))
            tse.ExecuteQuery("DELETE FROM [RSTLive].[dbo].[tblSalesItem] WHERE [UserId]=@p0 AND [InvId]=@p1", UserId, dr("InvID"))

            tse.ExecuteQuery("INSERT INTO [RSTLive].[dbo].[tblSales] " & _
                             "([InvId],[InvNo],[InvDate],[Party],[Qty],[BillAmt],[UserID]) VALUES " & _
                             "(" & dr("InvID") & _
                             ",'" & Replace(dr("InvNo").ToString, "'", "''") & "'" & _
                             ",'" & dr("InvDate").ToString & "'" & _
                             ",'" & Replace(dr("Party").ToString, "'", "''") & "'" & _
                             "," & Val(dr("Qty")) & _
                             "," & Val(dr("BillAmt")) & _
                             "," & UserId & _
                             ")")

            dtServerGot = server.GetDataTable("SELECT [InvID],[ItemId],[ItemCode],[ItemName],[Qty],[Rate],[Amount] FROM [" & DataBaseName & "].[dbo].[tblSalesDetails] WHERE [InvID]=" & dr("InvID").ToString)
            For Each srItem As DataRow In dtServerGot.Rows
                tse.ExecuteQuery("INSERT INTO [RSTLive].[dbo].[tblSalesItem] " & _
                      "([InvID],[ItemID],[ItemCode],[ItemName],[Qty],[Rate],[Amount],[UserID]) VALUES " & _
                      "(" & srItem("InvID") & _
                      "," & srItem("ItemID") & _
                      ",'" & Replace(srItem("ItemCode").ToString, "'", "''") & "'" & _
                      ",'" & Replace(srItem("ItemName").ToString, "'", "''") & "'" & _
                      "," & SqlNum(srItem("Qty")) & _
                      "," & SqlNum(srItem("Rate")) & _
                      "," & SqlNum(srItem("Amount")) & _
                      "," & UserId & _
                      ")")
            Next
            'UPDATE
            server.Execute("UPDATE [" & DataBaseName & "].[dbo].[tblSales] SET [Sync] ='True' WHERE [InvId] =" & dr("InvID"), True)
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Returns the SQL literal NULL for DBNull; otherwise it formats with the invariant culture, so
    ''' 12.5 is written as 12.5 even where the system uses a comma as the decimal separator.
    ''' </summary>
    Private Function SqlNum(ByVal v As Object) As String
        If IsDBNull(v) Then Return "NULL"
        Return Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub frmTSLive_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtUserName.Text = GTSLUserName
        txtPassword.Text = GTSLPassword
        chkAutoSync.Checked = GTSLAutoSync
    End Sub

    Private Sub frmTSLive_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Centers on frmMain's size, shifted up and left: a main width of 1000 and a form width of
        ' 400 give Left = 500 - 200 - 60 = 240.
        Left = frmMain.Size.Width / 2 - Size.Width / 2 - 60
        Top = frmMain.Size.Height / 2 - Size.Height / 2 - 45
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            Dim sParameter As String
            Dim sValue As String
            sParameter = "TSLUserName"
            sValue = txtUserName.Text
            GTSLUserName = txtUserName.Text
            ' Each setting updates the global first, so the next Sync uses the new value, then
            ' stores it through SetSettings.
            SetSettings(sParameter, sValue)

            sParameter = "TSLPassword"
            sValue = txtPassword.Text
            GTSLPassword = txtPassword.Text
            SetSettings(sParameter, sValue)

            sParameter = "TSLAutoSync"
            ' The Boolean is converted to the string "True" or "False" for storage.
            sValue = chkAutoSync.Checked
            GTSLAutoSync = chkAutoSync.Checked
            SetSettings(sParameter, sValue)
            ' Applies the auto-sync choice to the main form's timer right away.
            If chkAutoSync.Checked = True Then
                frmMain.tmTSL.Start()
            Else : frmMain.tmTSL.Stop()
            End If

            MsgBox("Saved")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
