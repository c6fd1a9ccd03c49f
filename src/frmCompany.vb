' Lets a user create, edit, copy from a backup, delete and lock company databases, each on its own
' tab of tabMain. btnSave_Click branches on the selected tab: index 1 builds a new database from a
' template through CreateNewDB, index 0 updates the open company's master row, and index 3
' restores a chosen backup under a new code. Each new or copied company gets a row in the setup
' database's tblCompany plus its own database named from its code. The delete and lock tabs list
' companies from that setup table and act on the checked rows. The local noErr flag starts False,
' becomes True when a statement returns 0, and gates the later steps and success messages.
Imports Key
Imports System.Globalization
Imports System.Threading
Imports System.IO

Public Class frmCompany
    ''' <summary>
    ''' Read after the password dialog closes in btnDelete_Click; nothing in this form sets it, so
    ''' it stays False unless set from outside.
    ''' </summary>
    Public Authenticate As Boolean
    ''' <summary>
    ''' Built with an empty name; the load query, the update statements and the backup restore run
    ''' through it, while the setup table and new company databases get their own connections.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    ''' <summary>
    ''' Shared by the create and update branches; it holds the chosen end date pushed to the last
    ''' second of that day.
    ''' </summary>
    Dim FyEDate As DateTime

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' Permission 1 is checked for every tab; the update tab also checks permission 2
            ' further down.
            If Not CheckPermission("Company", 1, True) Then Exit Sub
            Dim Sql As String
            Dim noErr As Boolean
            If tabMain.SelectedIndex = 1 Then
                If txtCompanyCode.Text = "" Then
                    MsgBox("Please Enter Company Code", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf txtCompanyName.Text = "" Then
                    MsgBox("Please Enter Company Name", MsgBoxStyle.Information)
                    Exit Sub
                End If
                Dim objSetUpDB As New clsdbConnect("YSGSETUP")
                ' The code is checked against the setup table before any database is built, so an
                ' existing code never reaches CreateNewDB.
                If objSetUpDB.isDuplicate("SELECT COUNT(*) FROM [tblCompany] WHERE [CompanyCode]='" & Replace(txtCompanyCode.Text, "'", "''") & "'") Then
                    MsgBox("Company Code already used try another one", MsgBoxStyle.Information)
                    txtCompanyCode.Text = ""
                    txtCompanyCode.Focus()
                    Exit Sub
                End If
                Me.Cursor = Cursors.WaitCursor
                ' The database name is RALVOVAN plus the code, so code ABC gives RALVOVANABC. The
                ' KeyPress filter limits the code to letters and digits, and MaxLength limits it
                ' to 20 characters.
                Dim strGCompanyCode As String = "RALVOVAN" & txtCompanyCode.Text
                'Create Database 
                If CreateNewDB(strGCompanyCode) = False Then
                    MsgBox("Database creation Problem", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' The new database name is passed to UpdateDB before any rows are written to it.
                UpdateDB(False, strGCompanyCode, False)
                ' noErr has not been set yet at this point, so this block is entered every time
                ' CreateNewDB succeeds.
                If noErr = False Then
                    objSetUpDB = New clsdbConnect("YSGSETUP")
                    Sql = "INSERT INTO [tblCompany]([CompanyCode],[CompanyName],[Lock],[Active]) VALUES('" & Replace(txtCompanyCode.Text, "'", "''") & "','" & Replace(txtCompanyName.Text, "'", "''") & "','False','True')"
                    If objSetUpDB.ExecuteQuery(Sql) = 0 Then noErr = True
                    FyEDate = dtpFyEndDate.Value.Date
                    ' Date drops the time, and the three additions give 23:59:59 on the chosen
                    ' day, so a pick of 31 Mar at 10:15 is stored as 31 Mar 23:59:59.
                    FyEDate = FyEDate.AddHours(23)
                    FyEDate = FyEDate.AddMinutes(59)
                    FyEDate = FyEDate.AddSeconds(59)
                    ' The master row is written into the new company database with CompanyId 1;
                    ' Country is fixed to India and City, PinCode, PhoneNo and FaxNo are left
                    ' empty.
                    Sql = "INSERT INTO [tblCompanyMaster]([CompanyId],[CompanyCode],[CompanyName],[Address],[City],[State],[Country],[PinCode],[PhoneNo],[FaxNo],[FyStartDate],[FyEndDate],[GSTIN],[BatchCode],[TSStartDate],[TSEndDate]) VALUES (1,'" & Replace(txtCompanyCode.Text, "'", "''") & "','" & Replace(txtCompanyName.Text, "'", "''") & "','" & Replace(txtAddress.Text, "'", "''") & "','','" & cboState.Text & "','India','','','','" & dtpFyStartDate.Value.Date & "','" & FyEDate & "','" & Replace(txtGSTIN.Text, "'", "''") & "','False','" & dtpTSStartDate.Value & "','" & dtpTSEndDate.Value & "')"
                    Dim objCompanyUpdate As clsdbConnect
                    objCompanyUpdate = New clsdbConnect("RALVOVAN" & txtCompanyCode.Text)
                    ' The master row is only inserted if the setup insert did not return 0.
                    If noErr = False Then
                        If objCompanyUpdate.ExecuteQuery(Sql) = 0 Then noErr = True
                    End If
                    If noErr = False Then
                        MsgBox("Successfuly Created", MsgBoxStyle.Information)
                        NewEntry()
                    End If
                End If
                Me.Cursor = Cursors.Arrow
            End If

            If tabMain.SelectedIndex = 0 Then
                ' The update tab edits the company that is already open, so the form's obj
                ' connection is used rather than one named from the code.
                If Not CheckPermission("Company", 2, True) Then Exit Sub
                If txtCompanyCode1.Text = "" Then
                    MsgBox("Please Enter Company Code", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf txtCompanyName1.Text = "" Then
                    MsgBox("Please Enter Company Name", MsgBoxStyle.Information)
                    Exit Sub
                End If
                FyEDate = dtpFyEndDate1.Value.Date
                FyEDate = FyEDate.AddHours(23)
                FyEDate = FyEDate.AddMinutes(59)
                FyEDate = FyEDate.AddSeconds(59)
                ' There is no WHERE clause, so every row of tblCompanyMaster reachable through obj
                ' gets these values.
                Sql = "UPDATE [tblCompanyMaster] SET [CompanyName] ='" & Replace(txtCompanyName1.Text, "'", "''") & "',[Address] ='" & Replace(txtAddress1.Text, "'", "''") & "',[City] ='',[State] = '" & cboState1.Text & "',[Country] ='India',[PinCode] ='',[PhoneNo] ='' ,[FaxNo] = '',[FyStartDate] ='" & dtpFyStartDate1.Value.Date & "',[FyEndDate] ='" & FyEDate & "' ,[GSTIN] = '" & Replace(txtGSTIN1.Text, "'", "''") & "',[TSStartDate]='" & dtpTSStartDate1.Value & "',[TSEndDate]='" & dtpTSEndDate1.Value & "'"
                If obj.ExecuteQuery(Sql) = 0 Then noErr = True
                ' The setup table is reached by its three-part name through the same connection,
                ' matched on the open company's code rather than on the text box.
                Sql = "UPDATE [YSGSETUP].[dbo].[tblCompany] SET [CompanyName] ='" & Replace(txtCompanyName1.Text, "'", "''") & "' WHERE [CompanyCode]='" & SqlLiteral(mdlMain.GCompanyCode) & "'"
                If obj.ExecuteQuery(Sql) = 0 Then noErr = True
                If noErr = False Then
                    ' The shared mdlMain values are refreshed only when neither statement returned
                    ' 0, so the rest of the program sees the new name, address and dates without
                    ' reloading.
                    mdlMain.GCompanyName = txtCompanyName1.Text
                    mdlMain.GCompanyAddress = txtAddress1.Text
                    mdlMain.GCompanyState = cboState1.Text
                    mdlMain.GCompanyGSTIN = txtGSTIN1.Text
                    mdlMain.FyStartDate = dtpFyStartDate1.Value.Date
                    mdlMain.FyEndDate = FyEDate
                    mdlMain.TSStartDate = dtpTSStartDate1.Value
                    mdlMain.TSEndDate = dtpTSEndDate1.Value
                    MsgBox("Successfuly Updated", MsgBoxStyle.Information)
                End If
            End If
            If tabMain.SelectedIndex = 3 Then
                If txtCompanyCodeSave.Text = "" Then
                    MsgBox("Please Enter Company Code", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf txtCompanyNameSave.Text = "" Then
                    MsgBox("Please Enter Company Name", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf txtBackupPath.Text = "" Then
                    MsgBox("Please Choose Backup Path", MsgBoxStyle.Information)
                    Exit Sub
                End If
                Dim objSetUpDB As New clsdbConnect("YSGSETUP")
                If objSetUpDB.isDuplicate("SELECT COUNT(*) FROM [tblCompany] WHERE [CompanyCode]='" & Replace(txtCompanyCodeSave.Text, "'", "''") & "'") Then
                    MsgBox("Company Code already used try another one", MsgBoxStyle.Information)
                    txtCompanyCodeSave.Text = ""
                    txtCompanyCodeSave.Focus()
                    Exit Sub
                End If
                ' The copy gets the same prefixed database name as a newly created company.
                Dim DBName As String = "RALVOVAN" & txtCompanyCodeSave.Text

                If Directory.Exists("C:\TSDATA\Temp") = False Then
                    Directory.CreateDirectory("C:\TSDATA\Temp")
                End If

                Dim bkp As String
                bkp = "C:\TSDATA\Temp\BKUP.BAK"

                ' The chosen backup is copied to one fixed temp file, deleting any earlier copy
                ' first, because File.Copy without overwrite throws if the target exists.
                If File.Exists(bkp) = True Then
                    File.Delete(bkp)
                End If

                File.Copy(txtBackupPath.Text, bkp)

                'Create Database 
                Dim objServerConnect As New clsServerConnect()
                ' FILELISTONLY reads the logical file names stored in the backup; row 0 is taken
                ' as the data file and row 1 as the log.
                Dim objTable As DataTable = objServerConnect.GetDataTable("RESTORE FILELISTONLY FROM DISK = '" & bkp & "'")
                Dim LogicalName As String = objTable.Rows(0).Item("LogicalName").ToString
                Dim LogicalNameLog As String = objTable.Rows(1).Item("LogicalName").ToString

                ' MOVE places the restored files under the new database name, for example code XYZ
                ' gives RALVOVANXYZ.mdf and RALVOVANXYZ_log.ldf.
                Sql = "RESTORE DATABASE " & SqlIdentifier(DBName) & " FROM  DISK = N'" & bkp & "' WITH  FILE = 1, MOVE N'" & SqlLiteral(LogicalName) & "' TO N'C:\TSDATA\SQLData\" & SqlLiteral(DBName) & ".mdf', MOVE N'" & SqlLiteral(LogicalNameLog) & "' TO N'C:\TSDATA\SQLData\" & SqlLiteral(DBName) & "_log.ldf',  NOUNLOAD,  STATS = 10"

                ' A return of 0 from the restore stops the copy before the setup row is written.
                If obj.ExecuteQuery(Sql) = 0 Then
                    MsgBox("Restore failed", MsgBoxStyle.OkOnly)

                    Exit Sub
                End If

                ' Renames the logical files to match the database name, the same naming
                ' CreateNewDB gives a fresh company.
                Sql = "ALTER DATABASE " & SqlIdentifier(DBName) & " MODIFY FILE (NAME = N'" & SqlLiteral(LogicalName) & "', NEWNAME = N'" & SqlLiteral(DBName) & "')"

                objServerConnect.ExecuteQuery(Sql)

                Sql = "ALTER DATABASE " & SqlIdentifier(DBName) & " MODIFY FILE (NAME = N'" & SqlLiteral(LogicalNameLog) & "', NEWNAME = N'" & SqlLiteral(DBName & "_log") & "')"

                objServerConnect.ExecuteQuery(Sql)
                If noErr = False Then

                    objSetUpDB = New clsdbConnect("YSGSETUP")
                    Sql = "INSERT INTO [tblCompany]([CompanyCode],[CompanyName],[Lock],[Active]) VALUES('" & Replace(txtCompanyCodeSave.Text, "'", "''") & "','" & Replace(txtCompanyNameSave.Text, "'", "''") & "','False','True')"
                    If objSetUpDB.ExecuteQuery(Sql) = 0 Then noErr = True

                    ' The restored master row still carries the source company's code and name;
                    ' with no WHERE clause every row in that table is rewritten to the new ones.
                    Sql = "UPDATE [tblCompanyMaster] SET [CompanyCode] ='" & Replace(txtCompanyCodeSave.Text, "'", "''") & "',[CompanyName]='" & Replace(txtCompanyNameSave.Text, "'", "''") & "'"
                    Dim objCompanyUpdate As clsdbConnect
                    objCompanyUpdate = New clsdbConnect("RALVOVAN" & txtCompanyCodeSave.Text)
                    If objCompanyUpdate.ExecuteQuery(Sql) = 0 Then
                        noErr = True
                    End If

                    If noErr = False Then
                        Try
                            ' A resource folder named after the code is created beside the
                            ' program; any error here is ignored and the success message still
                            ' shows.
                            Dim strResourcePathViewHead As String = Application.StartupPath & "\" & "Resources" & "\" & txtCompanyCodeSave.Text
                            If Not Directory.Exists(strResourcePathViewHead) Then
                                Directory.CreateDirectory(strResourcePathViewHead)
                            End If
                        Catch ex As Exception

                        End Try

                        MsgBox("Successfuly Created", MsgBoxStyle.Information)
                        txtCompanyCodeSave.Text = ""
                        txtCompanyNameSave.Text = ""

                        txtBackupPath.Text = ""
                    End If

                End If
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Arrow
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' The return value has no declared type, and the caller compares it to False. The template
    ''' backup YSGTEMP.BAK from the Resources folder is restored as YSGTEMP with REPLACE, so a
    ''' leftover YSGTEMP is overwritten.
    ''' </summary>
    Public Function CreateNewDB(ByVal _DBName As String)
        Try
            Dim DBName As String = _DBName
            'Create Database 
            Dim MDFQPathwithouExt As String = "C:\TSDATA\SQLData\YSGTEMP.mdf"
            Dim LDFQPathwithouExt As String = "C:\TSDATA\SQLData\YSGTEMP_log.ldf"
            Dim RestorePath As String = Application.StartupPath & "\" & "Resources"
            Dim objServerConnect As New clsServerConnect()

            Dim strSQL As String = "RESTORE DATABASE [YSGTEMP] FROM DISK = '" & RestorePath & "\YSGTEMP.BAK' WITH RECOVERY, MOVE 'YSGTEMP' TO '" & MDFQPathwithouExt & "', MOVE 'YSGTEMP_log' TO '" & LDFQPathwithouExt & "', REPLACE"

            objServerConnect.ExecuteQuery(strSQL)

            ' MODIFY FILE with FILENAME only records the new paths; the server uses them the next
            ' time the database comes online, so the files must be moved while it is offline.
            strSQL = "ALTER DATABASE [YSGTEMP] MODIFY FILE (NAME = 'YSGTEMP', FILENAME = 'C:\TSDATA\SQLData\" & SqlLiteral(DBName) & ".mdf')"

            objServerConnect.ExecuteQuery(strSQL)

            strSQL = "ALTER DATABASE [YSGTEMP] MODIFY FILE (NAME = 'YSGTEMP_log', FILENAME = 'C:\TSDATA\SQLData\" & SqlLiteral(DBName) & "_log.ldf')"

            objServerConnect.ExecuteQuery(strSQL)

            ' ROLLBACK IMMEDIATE ends any open sessions so the database can go offline and release
            ' its files.
            strSQL = "ALTER DATABASE [YSGTEMP] SET OFFLINE WITH ROLLBACK IMMEDIATE"

            objServerConnect.ExecuteQuery(strSQL)

            Try
                Dim OldMDFFile As String = "C:\TSDATA\SQLData\YSGTEMP.mdf"
                Dim newMDFFile As String = "C:\TSDATA\SQLData\" & DBName & ".mdf"

                ' The physical files are renamed on disk to the paths recorded above, for example
                ' RALVOVANABC.mdf and RALVOVANABC_log.ldf.
                System.IO.File.Move(OldMDFFile, newMDFFile)

                Dim OldLDFFile As String = "C:\TSDATA\SQLData\YSGTEMP_log.ldf"
                Dim newLDFFile As String = "C:\TSDATA\SQLData\" & DBName & "_log.ldf"

                System.IO.File.Move(OldLDFFile, newLDFFile)

            Catch ex As Exception
                ' If either move fails, the template is brought back online and dropped, and the
                ' function returns False so btnSave_Click stops.
                MsgBox(ex.Message)
                strSQL = "ALTER DATABASE [YSGTEMP] SET ONLINE"

                objServerConnect.Execute(strSQL, False)

                strSQL = "DROP DATABASE [YSGTEMP]"

                objServerConnect.Execute(strSQL, False)

                objServerConnect.CloseConnection()
                Return False
            End Try

            strSQL = "ALTER DATABASE [YSGTEMP] SET ONLINE"

            objServerConnect.ExecuteQuery(strSQL)

            ' Logical file names follow the new database name. For example, RALVOVANABC gives
            ' RALVOVANABC and RALVOVANABC_log, the same naming the Copy restore sets.
            strSQL = "ALTER DATABASE [YSGTEMP] MODIFY FILE (NAME = YSGTEMP, NEWNAME = N'" & SqlLiteral(DBName) & "')"

            objServerConnect.ExecuteQuery(strSQL)

            strSQL = "ALTER DATABASE [YSGTEMP] MODIFY FILE (NAME = YSGTEMP_log, NEWNAME = N'" & SqlLiteral(DBName & "_log") & "')"

            objServerConnect.ExecuteQuery(strSQL)

            ' The last rename moves the database from YSGTEMP to the target name; the steps before
            ' it must all run against the YSGTEMP name.
            strSQL = "ALTER DATABASE [YSGTEMP] MODIFY NAME = " & SqlIdentifier(DBName)

            objServerConnect.ExecuteQuery(strSQL)

            strSQL = "DROP DATABASE [YSGTEMP]"

            objServerConnect.Execute(strSQL, False)

            Application.DoEvents()

            objServerConnect.CloseConnection()
            Return True
        Catch ex As Exception
            ' Any other exception also returns False, without closing the server connection.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Doubles single quotes for use inside a quoted literal, so O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlLiteral(ByVal value As String) As String
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Wraps a name in brackets and doubles any closing bracket, so a]b becomes [a]]b].
    ''' </summary>
    Private Function SqlIdentifier(ByVal value As String) As String
        Return "[" & value.Replace("]", "]]") & "]"
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmCompany_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so focus returns to the create tab's code box even when
        ' another tab is shown.
        txtCompanyCode.Focus()
    End Sub

    Private Sub frmCompany_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
        ' Ctrl+U puts back the lock tab that Load removes; it is not hidden again while the form
        ' stays open.
        If e.KeyCode = Keys.U AndAlso e.Control Then Me.tabMain.TabPages.Add(tabLock)

    End Sub

    Private Sub frmCompany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ds As DataSet
        cboState.Text = "Kerala - 32"
        ' The open company's master row fills the update tab; if the query returns no rows those
        ' controls keep their designer values.
        ds = obj.ExcuteSelectQuery("SELECT [CompanyCode],[CompanyName],[Address],[City],[State],[Country],[PinCode],[PhoneNo],[FaxNo],[FyStartDate],[FyEndDate],[GSTIN],[TSStartDate],[TSEndDate] FROM [tblCompanyMaster] WHERE [CompanyCode]='" & SqlLiteral(mdlMain.GCompanyCode) & "'")
        For Each dr As DataRow In ds.Tables(0).Rows
            txtAddress1.Text = dr.Item("Address").ToString
            txtCompanyCode1.Text = dr.Item("CompanyCode").ToString
            txtCompanyName1.Text = dr.Item("CompanyName").ToString
            cboState1.Text = dr.Item("State").ToString
            txtGSTIN1.Text = dr.Item("GSTIN").ToString
            ' Each value is turned into a string and then assigned to a DateTimePicker, so it
            ' relies on implicit conversion back to a date.
            dtpFyStartDate1.Value = dr.Item("FyStartDate").ToString
            dtpFyEndDate1.Value = dr.Item("FyEndDate").ToString
            dtpTSStartDate1.Value = dr.Item("TSStartDate").ToString
            dtpTSEndDate1.Value = dr.Item("TSEndDate").ToString
        Next
        ' The lock tab is removed at load and only appears through Ctrl+U in frmCompany_KeyDown.
        Me.tabMain.TabPages.Remove(tabLock)

        Dim strRefText As String

        strRefText = "Apr"

        Try
            ' Only January changes the start month to Jan; every other month keeps Apr. So in a
            ' year Y outside January, the start is 01-Apr-Y and the end is 31-Mar of Y+1.
            If Now.Month = 1 Then
                strRefText = "Jan"
                If Now.Month = 2 Then
                    strRefText = "Feb"
                    If Now.Month = 3 Then
                        strRefText = "Mar"
                    End If
                End If
            End If

            dtpFyStartDate.Value = DateTime.ParseExact("01-" & strRefText & "-" & Now.Year, "dd-MMM-yyyy", CultureInfo.InvariantCulture)
            dtpFyEndDate.Value = DateTime.ParseExact("31-Mar-" & (Now.Year + 1), "dd-MMM-yyyy", CultureInfo.InvariantCulture)

            ' The time picker defaults span from midnight on the start day to 23:59:59 on the end
            ' day.
            dtpTSStartDate.Value = DateTime.ParseExact("01-" & strRefText & "-" & Now.Year & " 12:00:00 AM", "dd-MMM-yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
            dtpTSEndDate.Value = DateTime.ParseExact("31-Mar-" & (Now.Year + 1) & " 11:59:59 PM", "dd-MMM-yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)

        Catch ex As Exception

        End Try

    End Sub
    Private Sub frmCompany_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The form is centred on frmMain and then shifted by fixed offsets; with frmMain 1000 wide
        ' and this form 600 wide, Left is 500 - 300 - 105 = 95.
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 105
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 65
    End Sub
    ''' <summary>
    ''' Called after a successful create to clear the create tab; the date pickers are not reset.
    ''' </summary>
    Sub NewEntry()
        txtAddress.Text = ""
        txtCompanyCode.Text = ""
        txtCompanyName.Text = ""
        cboState.Text = "Kerala - 32"
        txtGSTIN.Text = ""
        txtCompanyCode.Focus()
    End Sub

    ''' <summary>
    ''' One handler serves the code, name and GSTIN boxes on both the create and update tabs; the
    ''' key handling itself is done by SetFocus.
    ''' </summary>
    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCompanyName.KeyDown, txtCompanyCode.KeyDown, txtCompanyName1.KeyDown, txtCompanyCode1.KeyDown, txtGSTIN1.KeyDown, txtGSTIN.KeyDown
        SetFocus(e)
    End Sub

    Private Sub dtpFyEndDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFyEndDate.KeyDown
        SetFocus(e)
    End Sub
    Private Sub dtpFyEndDate1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFyEndDate1.KeyDown
        SetFocus(e)
    End Sub
    Private Sub dtpFyStartDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFyStartDate.KeyDown
        SetFocus(e)

    End Sub
    Private Sub dtpFyStartDate1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFyStartDate1.KeyDown
        SetFocus(e)

    End Sub

    Private Sub tabMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged

        If tabMain.SelectedIndex = 1 Then
            txtCompanyCode.Focus()
        End If
        If tabMain.SelectedIndex = 0 Then
            txtCompanyCode1.Focus()
        End If
        If tabMain.SelectedIndex = 2 Then
            LoadComapanyList()
        End If
        ' The lock tab is compared by reference because it may or may not be in the tab list, so
        ' its index is not fixed.
        If tabMain.SelectedTab Is tabLock Then
            LoadCompanyListLock()
        End If

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim objfrmPassword As New frmPassword()
        objfrmPassword.LoadWindow(Me, 2)
        objfrmPassword.ShowDialog()
        objfrmPassword.Dispose()
        If Not Authenticate Then Exit Sub
        Dim noErr As Boolean
        Dim tmp As Boolean
        Dim objServerConnect As New clsServerConnect()
        ' For each checked row, the company's database is dropped by its prefixed code from column
        ' 1, then its setup row is deleted by the CompanyID in column 0.
        For I As Integer = 0 To lv.Items.Count - 1
            If lv.Items(I).Checked = True Then
                objServerConnect.ExecuteQuery("DROP DATABASE " & SqlIdentifier("RALVOVAN" & lv.Items(I).SubItems(1).Text))
                Application.DoEvents()
                ' Val turns the ID text into a number; text that is not numeric gives 0.
                If objServerConnect.ExecuteQuery("DELETE FROM [YSGSETUP].[dbo].[tblCompany] WHERE [CompanyID]=" & Val(lv.Items(I).Text)) = 0 Then
                    noErr = True
                End If
                tmp = True
            End If
        Next
        ' tmp records that at least one row was checked, so the success message is skipped when
        ' nothing was selected.
        If noErr = False Then
            If tmp = True Then
                MsgBox("Company Successfully Deleted", MsgBoxStyle.Information)
            End If
            LoadComapanyList()
        End If
    End Sub

    Sub LoadComapanyList()
        Try
            Dim ds As DataSet
            Dim DBSetUp As New clsdbConnect("YSGSETUP")
            ' DEMO and the open company are left out, so neither can be deleted from this list.
            ds = DBSetUp.ExcuteSelectQuery("SELECT [CompanyID],[CompanyCode],[CompanyName] FROM [tblCompany] WHERE [CompanyCode]<>'DEMO' AND [CompanyCode]<>'" & SqlLiteral(mdlMain.GCompanyCode) & "'")
            Dim I As Integer
            lv.Items.Clear()
            For Each dr As DataRow In ds.Tables(0).Rows
                lv.Items.Add(dr.Item("CompanyID").ToString())
                lv.Items(I).SubItems.Add(dr.Item("CompanyCode").ToString)
                lv.Items(I).SubItems.Add("(" & dr.Item("CompanyCode").ToString & ") " & dr.Item("CompanyName").ToString)
                I += 1
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Sub LoadCompanyListLock()
        Try
            Dim ds As DataSet
            Dim DBSetUp As New clsdbConnect("YSGSETUP")
            ds = DBSetUp.ExcuteSelectQuery("SELECT [CompanyID],[CompanyCode],[CompanyName],[Lock] FROM [tblCompany] WHERE [CompanyCode]<>'DEMO' AND [CompanyCode]<>'" & SqlLiteral(mdlMain.GCompanyCode) & "'")
            Dim I As Integer
            lvLock.Items.Clear()
            For Each dr As DataRow In ds.Tables(0).Rows
                lvLock.Items.Add(dr.Item("CompanyID").ToString())
                lvLock.Items(I).SubItems.Add(dr.Item("CompanyCode").ToString)
                lvLock.Items(I).SubItems.Add("(" & dr.Item("CompanyCode").ToString & ") " & dr.Item("CompanyName").ToString)
                ' The Lock column's text, such as True or False, is converted implicitly to the
                ' check state.
                lvLock.Items(I).Checked = dr.Item("Lock").ToString
                I += 1
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub txtCompanyCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCompanyCode.KeyPress
        ' Only letters, digits and Backspace (character 8) are accepted, because the code becomes
        ' part of a database name and a folder name.
        If Char.IsLetterOrDigit(e.KeyChar) Or e.KeyChar = Convert.ToChar(8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub btnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLock.Click
        Dim noErr As Boolean
        Dim tmp As Boolean
        Dim objServerConnect As New clsServerConnect()
        For I As Integer = 0 To lvLock.Items.Count - 1
            If lvLock.Items(I).Checked = True Then
                ' Only checked rows are set to True; unchecked rows are not written, so this
                ' button never unlocks a company.
                If objServerConnect.ExecuteQuery("UPDATE [YSGSETUP].[dbo].[tblCompany] SET [Lock] = 'True' WHERE [CompanyID]=" & Val(lvLock.Items(I).Text)) = 0 Then
                    noErr = True
                End If
                tmp = True
            End If
        Next
        If noErr = False Then
            If tmp = True Then
                MsgBox("Company Successfully Locked", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same letters, digits and Backspace rule to the copy tab's code.
    ''' </summary>
    Private Sub txtCompanyCodeSave_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCompanyCodeSave.KeyPress
        If Char.IsLetterOrDigit(e.KeyChar) Or e.KeyChar = Convert.ToChar(8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub btnBackupPath_Click(sender As Object, e As EventArgs) Handles btnBackupPath.Click
        Dim OFD_FilePath As New OpenFileDialog()

        OFD_FilePath.Filter = "Backup Files (*.bak*)|*.bak"
        'Show the dialog
        If OFD_FilePath.ShowDialog() = DialogResult.OK Then

            'Disply the file path in text box
            txtBackupPath.Text = OFD_FilePath.FileName
        End If
    End Sub
End Class
