Imports System.IO

Module mdlStartUp

#Region "FUNCTIONS AND PPROCEDURE"

    ''' <summary>
    ''' Settings must be loaded from the file or the dialog before ServerModel is checked. Clients
    ''' stop here and never restore databases.
    ''' </summary>
    Public Sub StartUp()
        Dim Path As String = Application.StartupPath & "\Resources"
        If Not Directory.Exists(Path) Then
            Directory.CreateDirectory(Path)
        End If
        Path = Application.StartupPath & "\Resources\ServerName.ini"
        If File.Exists(Path) Then
            SetDataSource(Path)
        Else
            frmServer.ShowDialog()
        End If

        'Check Model is Server Or Clinet
        If ServerModel = "CLIENT" Then
            Exit Sub
        End If
        Path = Application.StartupPath & "\Resources\dbLog.txt"
        ' dbLog.txt marks the restore as done. Deleting it makes the next server startup check
        ' again.
        If Not File.Exists(Path) Then
            Restoredb()
        End If

    End Sub

    ''' <summary>
    ''' The first line of the file is the data source and the second is the server model.
    ''' </summary>
    Public Sub SetDataSource(ByVal Path As String)
        Dim str As StreamReader = New StreamReader(Path)
        DataSource = str.ReadLine()
        ServerModel = str.ReadLine()
        str.Close()
    End Sub

    Public Sub Restoredb()
        Try
            If Not Directory.Exists("C:\TSDATA\SQLData") Then
                Directory.CreateDirectory("C:\TSDATA\SQLData")
            End If
            Dim Path As String = Application.StartupPath & "\Resources"
            Dim cn = New clsServerConnect
            ' Existing databases are listed so only missing ones are restored and REPLACE never
            ' overwrites a present one.
            Dim SQL As String = "SELECT DB_NAME(database_id) AS [Database] FROM sys.databases"
            Dim DT As DataTable = cn.GetDataTable(SQL)
            Dim DemoFound As Boolean
            Dim SetupFound As Boolean

            For Each DR As DataRow In DT.Rows
                If DR("Database").ToString = "YSGDEMO" Then DemoFound = True
                If DR("Database").ToString = "YSGSETUP" Then SetupFound = True
            Next


            Dim mdfFile As String
            Dim ldfFile As String

            'Restore Setup Database
            If Not SetupFound Then
                mdfFile = "C:\TSDATA\SQLData\YSGSETUP.mdf"
                ldfFile = "C:\TSDATA\SQLData\YSGSETUP_log.ldf"
                ' MOVE puts the data and log files in the folder created above.
                SQL = "RESTORE DATABASE YSGSETUP " & _
                    "FROM DISK = '" & Path.Replace("'", "''") & "\YSGSETUP.BAK' " & _
                    "WITH RECOVERY, MOVE 'YSGSETUP' TO '" & mdfFile & "', MOVE 'YSGSETUP_log' TO '" & ldfFile & "', REPLACE"
                cn.ExecuteQuery(SQL)
                Application.DoEvents()
            End If

            'Restore Demo Database
            If Not DemoFound Then
                mdfFile = "C:\TSDATA\SQLData\YSGDEMO.mdf"
                ldfFile = "C:\TSDATA\SQLData\YSGDEMO_log.ldf"
                SQL = "RESTORE DATABASE YSGDEMO " & _
                    "FROM DISK = '" & Path.Replace("'", "''") & "\YSGDEMO.BAK' " & _
                    "WITH RECOVERY, MOVE 'YSGDEMO' TO '" & mdfFile & "', MOVE 'YSGDEMO_log' TO '" & ldfFile & "', REPLACE"
                cn.ExecuteQuery(SQL)
                Application.DoEvents()
            End If

            cn.CloseConnection()

            ' This is reached only when no exception occurred, so a failed restore is retried at
            ' the next startup.
            Dim str As StreamWriter = New StreamWriter(Path & "\dbLog.txt")
            str.WriteLine("Computer Name : " & My.Computer.Name & " DateTime : " & Now.ToString)
            str.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub ApplicationStatus()

        If My.Application.Deployment.IsFirstRun Then
            SaveSetting("RALVOVAN", "APPSTATUS", "REGDATE", Now.Date)
        End If

        ' When no date is stored, today is used.
        Dim dtRegDate As Date = GetSetting("RALVOVAN", "APPSTATUS", "REGDATE", Now.Date)

        ' This is thirty days after the stored registration date.
        Dim dtmode As Date = dtRegDate.Date.AddDays(30)

        If Date.Compare(Now.Date, dtmode) > 0 Then
        End If

    End Sub
#End Region

End Module
