' Rolls a company over into a new financial year by building a fresh SQL Server database and
' filling it from the current company's database. Apply drives the whole run in a fixed order. It
' checks the new code, calls CreateNewDB to restore and rename a template, runs UpdateDB on it,
' then calls MigrateData to copy master tables and write opening stock and ledger balances. If
' Split Data is ticked, SplitData then copies the transactions dated on or after the split date.
' Apply finishes by registering the new company in YSGSETUP and copying its resource folder. The
' load handler fills in a suggested code and year dates, and the split checkbox controls whether
' the split date can be edited.
Imports System.IO
Public Class frmEOY
    Private Sub frmEOY_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centres the form on frmMain's size, not on its screen position. For example, frmMain
        ' 1000 wide and this form 400 wide gives Left = 500 - 200 - 10 = 290. The Double results
        ' are rounded into the Integer properties.
        Me.Left = ((frmMain.Size.Width / 2) - (Me.Size.Width / 2)) - 10
        Me.Top = ((frmMain.Size.Height / 2) - (Me.Size.Height / 2)) - 42
    End Sub
    Private Sub frmEOY_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2 runs the same path as the Apply button, and Escape closes the form without changing
        ' anything.
        If e.KeyCode = Keys.F2 Then
            Apply(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Runs every step in one call on the UI thread, with the group box disabled. Its Finally
    ''' re-enables the group box on every exit, including the early Exit Sub paths, but the cursor
    ''' is reset by hand on each path that leaves.
    ''' </summary>
    Private Sub Apply(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Dim Saved As Boolean
        Cursor = Cursors.WaitCursor
        gb.Enabled = False
        Try
            Dim dbc As clsdbConnect
            Dim Query As String
            dbc = New clsdbConnect("YSGSETUP")
            ' Apostrophes in the code are doubled so they stay literal inside the SQL string. A
            ' code that already exists in tblCompany stops the run before any database is created.
            If dbc.isDuplicate("SELECT COUNT(*) FROM [tblCompany] WHERE [CompanyCode]='" & txtNewCompanyCode.Text.Replace("'", "''") & "'") Then
                Cursor = Cursors.Arrow
                MsgBox("Company Code already used try another one", MsgBoxStyle.Information)
                Exit Sub
            Else
                ' The same "RALVOVAN" prefix is built inside CreateNewDB, so both names must
                ' follow one rule.
                Dim NewDatabase As String = "RALVOVAN" & txtNewCompanyCode.Text
                Dim OldDataBase As String = "RALVOVAN" & GCompanyCode
                ' The new database must exist before UpdateDB and MigrateData run, because both of
                ' them address it by name.
                If Not CreateNewDB(NewDatabase) Then
                    Cursor = Cursors.Arrow
                    MsgBox("Database creation Problem", MsgBoxStyle.Information)
                    Exit Sub
                End If
                UpdateDB(False, NewDatabase, False)
                ' MigrateData reads from the database named after the current GCompanyCode, so the
                ' new company's tables are filled from the company that is open now.
                MigrateData(OldDataBase, NewDatabase)
                ' SplitData runs after MigrateData, so its copied transactions are added next to
                ' the opening rows MigrateData has just written.
                If chkSplitData.Checked Then
                    SplitData(OldDataBase, NewDatabase)
                End If
                If Not Saved Then
                    dbc = New clsdbConnect("YSGSETUP")
                    ' New companies are stored unlocked and active. Saved becomes True only when
                    ' ExecuteQuery returns 0.
                    Query = "INSERT INTO [tblCompany]([CompanyCode],[CompanyName],[Lock],[Active]) VALUES('" & txtNewCompanyCode.Text.Replace("'", "''") & "','" & txtCompanyName.Text.Replace("'", "''") & "','" & "False" & "','" & "True" & "')"
                    If dbc.ExecuteQuery(Query) = 0 Then
                        Saved = True
                    End If
                End If
                Try
                    Dim NewpDbName As String = Application.StartupPath & "\Resources\" & txtNewCompanyCode.Text
                    Dim OldDbName As String = Application.StartupPath & "\Resources\" & GCompanyCode
                    ' The old company's Resources folder is copied only if it exists and the
                    ' target folder does not. Any error in this copy is caught here so it cannot
                    ' stop the rest of Apply.
                    If Directory.Exists(OldDbName) Then
                        If Not Directory.Exists(NewpDbName) Then
                            My.Computer.FileSystem.CopyDirectory(OldDbName, NewpDbName)
                        End If
                    End If
                Catch ex As Exception
                End Try
                If Not Saved Then
                    Cursor = Cursors.Arrow
                    MsgBox("End of year completed", MsgBoxStyle.OkOnly)
                End If
            End If
        Catch ex As Exception
            Cursor = Cursors.Arrow
            MessageBox.Show(ex.Message)
        Finally
            gb.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Restores the template backup as YSGTEMP, with REPLACE overwriting any existing YSGTEMP, then
    ''' gives its files and name the form "RALVOVAN" plus the new code. Any exception returns False,
    ''' and steps that already ran stay in effect.
    ''' </summary>
    Public Function CreateNewDB(ByVal DestDB As String) As Boolean
        Try
            ' The name is rebuilt from the textbox, so the DestDB argument does not affect which
            ' database is created.
            Dim NewDataBase As String = "RALVOVAN" & txtNewCompanyCode.Text
            Dim NewMdfFile As String = "C:\TSDATA\SQLData\YSGTEMP.mdf"
            Dim NewLdfFile As String = "C:\TSDATA\SQLData\YSGTEMP_log.ldf"
            Dim BakFile As String = Application.StartupPath & "\Resources"
            Dim ObjServerConnection As clsServerConnect
            Dim Query As String
            ObjServerConnection = New clsServerConnect
            ' Restoring with MOVE places the template's logical files YSGTEMP and YSGTEMP_log at
            ' fixed paths, and REPLACE lets a leftover YSGTEMP from an earlier run be overwritten.
            Query = "RESTORE DATABASE [YSGTEMP] FROM DISK = '" & BakFile & "\YSGTEMP.BAK' WITH RECOVERY, MOVE 'YSGTEMP' TO '" & NewMdfFile & "', MOVE 'YSGTEMP_log' TO '" & NewLdfFile & "', REPLACE"
            ObjServerConnection.ExecuteQuery(Query)
            ' MODIFY FILE with a FILENAME only updates the catalog, and the server uses the new
            ' path the next time the database starts. That is why the database goes offline and
            ' back online below.
            Query = "ALTER DATABASE [YSGTEMP] MODIFY FILE (NAME = 'YSGTEMP', FILENAME = 'C:\TSDATA\SQLData\" & NewDataBase.Replace("'", "''") & ".mdf')"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "ALTER DATABASE [YSGTEMP] MODIFY FILE (NAME = 'YSGTEMP_log', FILENAME = 'C:\TSDATA\SQLData\" & NewDataBase.Replace("'", "''") & "_log.ldf')"
            ObjServerConnection.ExecuteQuery(Query)
            ' Taking the database offline releases the server's hold on the .mdf and .ldf files so
            ' they can be moved. ROLLBACK IMMEDIATE ends any other open connections to it instead
            ' of waiting for them.
            Query = "ALTER DATABASE [YSGTEMP] SET OFFLINE WITH ROLLBACK IMMEDIATE"
            ObjServerConnection.ExecuteQuery(Query)
            Dim fileToMove As String = "C:\TSDATA\SQLData\YSGTEMP.mdf"
            Dim newLocation As String = "C:\TSDATA\SQLData\" & NewDataBase & ".mdf"
            ' File.Move runs in this process, so C:\TSDATA\SQLData must be the server's data
            ' folder as seen from this machine. File.Move fails if the target file already exists,
            ' and that failure leaves YSGTEMP offline.
            File.Move(fileToMove, newLocation)
            fileToMove = "C:\TSDATA\SQLData\YSGTEMP_log.ldf"
            newLocation = "C:\TSDATA\SQLData\" & NewDataBase & "_log.ldf"
            File.Move(fileToMove, newLocation)
            ' Once back online, the server opens the files at the paths recorded by the two MODIFY
            ' FILE steps above.
            Query = "ALTER DATABASE [YSGTEMP] SET ONLINE"
            ObjServerConnection.ExecuteQuery(Query)
            ' The logical file names are renamed and then the database itself. After this step no
            ' database named YSGTEMP remains, which lets the next restore start clean.
            Query = "ALTER DATABASE [YSGTEMP] MODIFY FILE (NAME = YSGTEMP, NEWNAME = " & QuoteIdentifier(NewDataBase) & ")"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "ALTER DATABASE [YSGTEMP] MODIFY FILE (NAME = YSGTEMP_log, NEWNAME = " & QuoteIdentifier(NewDataBase & "_log") & ")"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "ALTER DATABASE [YSGTEMP] MODIFY NAME = " & QuoteIdentifier(NewDataBase)
            ObjServerConnection.ExecuteQuery(Query)
            Application.DoEvents()
            ObjServerConnection.CloseConnection()
            CreateNewDB = True
        Catch ex As Exception
            CreateNewDB = False
        End Try
    End Function
    ''' <summary>
    ''' Wraps a name in square brackets and doubles any closing bracket inside it, so "AB]C" becomes
    ''' "[AB]]C]" and cannot end the identifier early.
    ''' </summary>
    Private Shared Function QuoteIdentifier(ByVal name As String) As String
        Return "[" & name.Replace("]", "]]") & "]"
    End Function
    ''' <summary>
    ''' Copies reference tables wholesale and builds opening stock and ledger balances in DestDB
    ''' from SourceDB. It runs every statement through one server connection using three-part names,
    ''' and steps pbar after each group.
    ''' </summary>
    Public Function MigrateData(ByVal SourceDB As String, ByVal DestDB As String) As Boolean
        Try
            Dim Query As String
            Dim dbc As clsdbConnect
            Dim DS As DataSet
            Dim ObjServerConnection As clsServerConnect
            Dim dr As DataRow
            Dim LastId As Integer
            ' Both names are placed inside [ ] in the SQL below, so any ] in them is doubled
            ' first. The dbd connection further down undoes this, because clsdbConnect takes the
            ' plain name.
            SourceDB = SourceDB.Replace("]", "]]")
            DestDB = DestDB.Replace("]", "]]")
            ObjServerConnection = New clsServerConnect
            'Migrate Data
            pbar.Value = 0
            pbar.Maximum = 21
            'User Group Table
            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblUserGroup]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblUserGroup] SELECT * FROM [" & SourceDB & "].[dbo].[tblUserGroup] ORDER BY [UserGroupId]"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1

            'User Table
            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblUser]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblUser] SELECT * FROM  [" & SourceDB & "].[dbo].[tblUser] ORDER BY [UserId]"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1

            'Account Group
            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblAccountGroup]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblAccountGroup] SELECT * FROM [" & SourceDB & "].[dbo].[tblAccountGroup]"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1
            'Categories Table
            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblCategories]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblCategories] SELECT * FROM [" & SourceDB & "].[dbo].[tblCategories]"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1
            'HsnDetails Table
            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblHSN]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblHSN] SELECT *  FROM [" & SourceDB & "].[dbo].[tblHSN]"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1

            'Item Master Table
            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblItemMaster]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblItemMaster] SELECT *  FROM [" & SourceDB & "].[dbo].[tblItemMaster]"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1
            Application.DoEvents()
            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblTable]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblTable] SELECT *  FROM [" & SourceDB & "].[dbo].[tblTable]"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1
            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblCounter]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblCounter] SELECT *  FROM [" & SourceDB & "].[dbo].[tblCounter]"
            ObjServerConnection.ExecuteQuery(Query)

            pbar.Value += 1
            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblPack]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblPack] SELECT *  FROM [" & SourceDB & "].[dbo].[tblPack]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblPackDetails]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblPackDetails] SELECT *  FROM [" & SourceDB & "].[dbo].[tblPackDetails]"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1


            'Price List Table
            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblPriceList]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblPriceList] SELECT *  FROM [" & SourceDB & "].[dbo].[tblPriceList]"
            ObjServerConnection.ExecuteQuery(Query)
            'Price List Details Table
            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblPriceListDetail]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblPriceListDetail] SELECT *  FROM [" & SourceDB & "].[dbo].[tblPriceListDetail]"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1


            'Batch Table
            dbc = New clsdbConnect("")
            ' New ids are numbered on from the rows already in the new database.
            Dim dbd As New clsdbConnect(DestDB.Replace("]]", "]"))
            ' With Split Data the openings are the balances before the split date, since SplitData
            ' copies the rows from that date on.
            Dim SplitDate As Date = dtpSplitDate.Value.Date
            ' With Split Data off, these suffixes are empty, so the balances cover all of the
            ' source history.
            Dim StockBefore As String = If(chkSplitData.Checked, " AND [VchDate]<@p0", "")
            Dim AccountsBefore As String = If(chkSplitData.Checked, " AND [TrDate]<@p0", "")
            ' With BarCode set, stock openings are written per batch code. Otherwise they are
            ' written per item from tblItemMaster.
            If BarCode Then
                Query = "DELETE FROM [" & DestDB & "].[dbo].[tblBatch]"
                ObjServerConnection.ExecuteQuery(Query)
                ' The batch rows are copied before the openings are written, so the BatchId values
                ' in the opening rows match rows that already exist in the new database.
                Query = "INSERT INTO [" & DestDB & "].[dbo].[tblBatch] SELECT *  FROM [" & SourceDB & "].[dbo].[tblBatch]"
                ObjServerConnection.ExecuteQuery(Query)
                Query = "SELECT [BatchId],[BatchType],[BatchCode],[ItemID],[PRate],[CRate],[SRate],[MRP],[PLUNo],[Active] FROM [" & SourceDB & "].[dbo].[tblBatch]"
                DS = dbc.ExcuteSelectQuery(Query)
                For Each dr In DS.Tables(0).Rows
                    ' Balance is QtyIN minus QtyOut for the batch code, e.g. 50 in and 30
                    ' out gives an opening QtyIN of 20. SUM over no rows is NULL, so batches
                    ' without history are skipped, as are zero balances; a negative balance is
                    ' written as a negative QtyIN.
                    Query = "SELECT (SUM(QtyIN)-SUM(QtyOut)) AS Balance  FROM [" & SourceDB & "].[dbo].[tblStockHistory] WHERE [BatchCode]='" & dr.Item("BatchCode").ToString.Replace("'", "''") & "'" & StockBefore
                    ' SplitDate is passed for the @p0 placeholder. When Split Data is off the
                    ' query has no placeholder.
                    Dim DS1 As DataSet = dbc.ExcuteSelectQuery(Query, SplitDate)
                    For Each dr1 As DataRow In DS1.Tables(0).Rows
                        If Not IsDBNull(dr1("Balance")) Then
                            If Val(dr1("Balance")) <> 0 Then
                                ' The id is read again before every insert, so each opening row
                                ' sees the one written just before it.
                                LastId = dbd.GetMaxID("[StockHisId]", "[tblStockHistory]")
                                ' Opening rows are dated the day after the old FyEndDate. For
                                ' example, a year ending 31 Mar gives 1 Apr. Both RefId and ItemID
                                ' take the item id.
                                Query = "INSERT INTO [" & DestDB & "].[dbo].[tblStockHistory]  ([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[BatchId],[BatchType],[BatchCode],[QtyIN],[PRate],[SRate],[CRate],[MRP]) VALUES(" & LastId & ",'" & "Opening" & "','" & FyEndDate.Date.AddDays(1) & "'," & dr.Item("ItemID") & "," & dr.Item("ItemID") & "," & dr.Item("BatchId") & ",'" & dr.Item("BatchType").ToString.Replace("'", "''") & "','" & dr.Item("BatchCode").ToString.Replace("'", "''") & "'," & Val(dr1("Balance")) & "," & Val(dr.Item("PRate")) & "," & Val(dr.Item("SRate")) & "," & Val(dr.Item("CRate")) & "," & Val(dr.Item("MRP")) & ")"
                                ObjServerConnection.ExecuteQuery(Query)
                            End If
                        End If
                    Next
                Next
            Else
                Query = "SELECT [ItemID],[PRate],[SRate],[CRate],[MRP] FROM [" & SourceDB & "].[dbo].[tblItemMaster]"
                DS = dbc.ExcuteSelectQuery(Query)
                For Each dr In DS.Tables(0).Rows
                    ' Same balance rule as the batch case, grouped by ItemID instead. For example,
                    ' 120 in and 45 out gives an opening QtyIN of 75.
                    Query = "SELECT (SUM(QtyIN)-SUM(QtyOut)) AS Balance  FROM [" & SourceDB & "].[dbo].[tblStockHistory] WHERE [ItemID]=" & dr.Item("ItemID").ToString & StockBefore
                    Dim DS1 As DataSet = dbc.ExcuteSelectQuery(Query, SplitDate)
                    For Each dr1 As DataRow In DS1.Tables(0).Rows
                        If Not IsDBNull(dr1("Balance")) Then
                            If Val(dr1("Balance")) <> 0 Then
                                LastId = dbd.GetMaxID("[StockHisId]", "[tblStockHistory]")
                                Query = "INSERT INTO [" & DestDB & "].[dbo].[tblStockHistory]([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[QtyIN],[PRate],[SRate],[CRate],[MRP]) VALUES(" & LastId & ",'" & "Opening" & "','" & FyEndDate.Date.AddDays(1) & "'," & dr.Item("ItemID") & "," & dr.Item("ItemID") & "," & Val(dr1("Balance")) & "," & Val(dr.Item("PRate")) & "," & Val(dr.Item("SRate")) & "," & Val(dr.Item("CRate")) & "," & Val(dr.Item("MRP")) & ")"
                                ObjServerConnection.ExecuteQuery(Query)
                            End If
                        End If
                    Next
                Next
            End If
            pbar.Value += 1

            'Employee Master Table
            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblEmployeeMaster]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblEmployeeMaster] SELECT * FROM [" & SourceDB & "].[dbo].[tblEmployeeMaster]"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1

            'Ledger Table
            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblLedger]"
            ObjServerConnection.ExecuteQuery(Query)
            ' The ledgers must be copied before the balance loop, because the opening entries
            ' point at ledger ids that have to exist in the new database.
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblLedger] SELECT * FROM [" & SourceDB & "].[dbo].[tblLedger] ORDER BY [LedgerID]"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1
            Application.DoEvents()
            'Account Table
            Query = "SELECT [LedgerID],[Type] FROM [" & SourceDB & "].[dbo].[tblLedger]"
            DS = dbc.ExcuteSelectQuery(Query)
            For Each dr In DS.Tables(0).Rows
                ' Ledgers with a NULL Type get no opening entry.
                If Not IsDBNull(dr.Item("Type")) Then
                    ' Balance is debits minus credits for the ledger as the debit side. For
                    ' example, 800 debited and 300 credited gives 500.
                    Query = "SELECT SUM([AmountD])- SUM([AmountC]) as Balance FROM [" & SourceDB & "].[dbo].[tblAccounts] WHERE [DrLID]=" & dr.Item("LedgerID").ToString & AccountsBefore
                    Dim DS1 As DataSet = dbc.ExcuteSelectQuery(Query, SplitDate)
                    For Each dr1 As DataRow In DS1.Tables(0).Rows
                        If Not IsDBNull(dr1("Balance")) Then
                            If Val(dr1("Balance")) <> 0 Then
                                Dim DrLId As Integer = dr.Item("LedgerID")
                                ' The OPENING BALANCE ledger is looked up by name in the source on
                                ' each pass. Its id is valid in the new database because tblLedger
                                ' was copied whole.
                                Dim CrLId As Integer = dbc.GetID("SELECT [LedgerID] FROM [" & SourceDB & "].[dbo].[tblLedger] WHERE [LedgerName]='OPENING BALANCE'")
                                Dim DrCrCrId, DrCrDrId As Integer
                                DrCrCrId = DrLId
                                DrCrDrId = CrLId
                                LastId = dbd.GetMaxID("[AccountID]", "[tblAccounts]")
                                ' Each nonzero balance becomes a pair of rows, both carrying the
                                ' ledger id as VchId. For a balance of 500, this first row debits
                                ' the ledger 500 against the OPENING BALANCE ledger.
                                Query = "INSERT INTO [" & DestDB & "].[dbo].[tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[AmountD],[VchId],[Set],[SalesManID],[Narration]) VALUES(" & LastId & ",''," & "'OpeningBalance" & "','" & FyEndDate.Date.AddDays(1) & "'," & DrCrCrId & ",'" & "Dr" & "'," & DrCrDrId & ",'" & "Opening Balance" & "'," & Val(dr1("Balance")) & "," & DrLId & "," & 0 & "," & 0 & ",''" & ")"
                                ObjServerConnection.ExecuteQuery(Query)
                                LastId = dbd.GetMaxID("[AccountID]", "[tblAccounts]")
                                ' The matching row swaps the two ledger ids and puts the same
                                ' amount in AmountC. A negative balance makes both amounts
                                ' negative.
                                Query = "INSERT INTO [" & DestDB & "].[dbo].[tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[AmountC],[VchId],[Set],[SalesManID],[Narration]) VALUES(" & LastId & ",''," & "'OpeningBalance" & "','" & FyEndDate.Date.AddDays(1) & "'," & DrCrDrId & ",'" & "Cr" & "'," & DrCrCrId & ",'" & "Opening Balance" & "'," & Val(dr1("Balance")) & "," & DrLId & "," & 0 & "," & 0 & ",''" & ")"
                                ObjServerConnection.ExecuteQuery(Query)
                            End If
                        End If
                    Next

                End If

            Next
            pbar.Value += 1
            Application.DoEvents()
            'MNF Table
            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblMnf]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblMnf] SELECT * FROM [" & SourceDB & "].[dbo].[tblMnf]"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1

            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblSettings]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblSettings] SELECT * FROM [" & SourceDB & "].[dbo].[tblSettings]"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1

            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblUserPermissions]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblUserPermissions] SELECT * FROM [" & SourceDB & "].[dbo].[tblUserPermissions]"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1

            ' tblCompanyMaster is not emptied first, so any rows the template brought stay next to
            ' the copied ones.
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblCompanyMaster] SELECT * FROM [" & SourceDB & "].[dbo].[tblCompanyMaster]"
            ObjServerConnection.ExecuteQuery(Query)
            ' The UPDATE has no WHERE clause, so every row gets the new code and the year dates
            ' from the two pickers.
            Query = "UPDATE [" & DestDB & "].[dbo].[tblCompanyMaster] SET [CompanyCode] ='" & txtNewCompanyCode.Text.Replace("'", "''") & "',[FyStartDate]='" & dtpFyStartDate.Value & "',[FyEndDate]='" & dtpFyEndDate.Value & "'"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1

            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblPrinterCategory]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblPrinterCategory] SELECT * FROM [" & SourceDB & "].[dbo].[tblPrinterCategory]"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1

            Query = "DELETE FROM [" & DestDB & "].[dbo].[tblPrintScheme]"
            ObjServerConnection.ExecuteQuery(Query)
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblPrintScheme] SELECT * FROM [" & SourceDB & "].[dbo].[tblPrintScheme]"
            ObjServerConnection.ExecuteQuery(Query)
            pbar.Value += 1
            pbar.Visible = False
            MigrateData = False
        Catch ex As Exception
            pbar.Visible = False
            MigrateData = True
        End Try
    End Function
    Private Sub frmEOY_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtCompanyCode.Text = GCompanyCode
        txtCompanyName.Text = GCompanyName
        txtFySDate.Text = FyStartDate.ToString("dd-MMM-yyyy")
        txtFyEDate.Text = FyEndDate.ToString("dd-MMM-yyyy")
        ' The defaults are 1 Apr of the current year through 31 Mar of the next year. They are
        ' parsed with the invariant culture so the month names work on any locale.
        dtpFyStartDate.Value = DateTime.ParseExact("01-Apr-" & DateAndTime.Now.Year, "dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture)
        dtpFyEndDate.Value = DateTime.ParseExact("31-Mar-" & DateAndTime.Now.Year + 1, "dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture)
        ' The new code keeps the part of the current code before the first underscore. For
        ' example, "ABC_2023_2024" run in 2024 becomes "ABC_2024_2025". A code with no underscore
        ' is kept whole.
        Dim Str As String() = GCompanyCode.Split("_"c)
        txtNewCompanyCode.Text = Str(0) & "_" & dtpFyStartDate.Value.Year.ToString & "_" & dtpFyEndDate.Value.Year.ToString
        ' The split date defaults to the same day as the new financial year's start.
        dtpSplitDate.Value = DateTime.ParseExact("01-Apr-" & DateAndTime.Now.Year, "dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture)
    End Sub
    ''' <summary>
    ''' Copies transactions dated on or after the split date into DestDB. Tables without a database
    ''' prefix are read through a clsdbConnect built with an empty name, so the SourceDB argument is
    ''' not used. Apply and Close stay disabled while it runs.
    ''' </summary>
    Public Function SplitData(ByVal SourceDB As String, ByVal DestDB As String) As Boolean
        Try
            Dim dTab As DataTable
            Dim Query As String
            Dim dbc As clsdbConnect
            Dim SplitDate As Date = dtpSplitDate.Value.Date
            Dim dr As DataRow
            DestDB = DestDB.Replace("]", "]]")
            dbc = New clsdbConnect("")
            pb2.Value = 0
            pb2.Maximum = 15
            pb2.Visible = True
            btnApply.Enabled = False
            btnClose.Enabled = False
            Query = ""

            ' Header rows are copied by date with SELECT *, so their ids are carried over
            ' unchanged.
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblSales] SELECT * FROM [tblSales] WHERE [InvDate]>='" & SplitDate & "' ORDER BY [tblSales].[InvId]"
            dbc.ExecuteQuery(Query)
            pb2.Value += 1
            ' The same date filter is read back to get the header ids, and the detail rows are
            ' then copied with one INSERT per header id.
            Query = "SELECT [InvId] FROM [tblSales] WHERE [InvDate]>='" & SplitDate & "' ORDER BY [tblSales].[InvId]"
            dTab = dbc.GetDataTable(Query)
            pb2.Value += 1
            For Each dr In dTab.Rows
                Query = "INSERT INTO [" & DestDB & "].[dbo].[tblSalesDetails] SELECT * FROM [tblSalesDetails] WHERE [tblSalesDetails].[InvId]=" & dr.Item("InvID").ToString
                dbc.ExecuteQuery(Query)
            Next
            pb2.Value += 1

            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblPurchase] SELECT * FROM [tblPurchase] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [tblPurchase].[VchId]"
            dbc.ExecuteQuery(Query)
            pb2.Value += 1
            Query = "SELECT [VchID] FROM [tblPurchase] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [tblPurchase].[VchId]"
            dTab = dbc.GetDataTable(Query)
            pb2.Value += 1
            For Each dr In dTab.Rows
                Query = "INSERT INTO [" & DestDB & "].[dbo].[tblPurchaseDetails] SELECT * FROM [tblPurchaseDetails] WHERE  [tblPurchaseDetails].[VchID]=" & dr.Item("VchID").ToString
                dbc.ExecuteQuery(Query)
            Next
            pb2.Value += 1


            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblStockJournal] SELECT *  FROM [tblStockJournal] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [tblStockJournal].[VchId]"
            dbc.ExecuteQuery(Query)
            pb2.Value += 1

            Query = "SELECT [VchID] " & " FROM [tblStockJournal] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [tblStockJournal].[VchId]"
            dTab = dbc.GetDataTable(Query)
            For Each dr In dTab.Rows
                Query = "INSERT INTO [" & DestDB & "].[dbo].[tblStockJournalDetails] SELECT *  FROM [tblStockJournalDetails] WHERE [tblStockJournalDetails].[VchId]=" & dr.Item("VchID").ToString
                dbc.ExecuteQuery(Query)
            Next
            pb2.Value += 1

            ' Stock history and accounts are copied by date alone, with no header lookup.
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblStockHistory] SELECT *  FROM [tblStockHistory] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [StockHisId]"
            dbc.ExecuteQuery(Query)
            pb2.Value += 1

            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblAccountsVoucher] SELECT *  FROM [tblAccountsVoucher] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [VchId]"
            dbc.ExecuteQuery(Query)
            pb2.Value += 1
            Query = "SELECT [VchID] " & " FROM [tblAccountsVoucher] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [VchId]"
            dTab = dbc.GetDataTable(Query)
            pb2.Value += 1
            For Each dr In dTab.Rows
                Query = "INSERT INTO [" & DestDB & "].[dbo].[tblAccountsVoucherDetails] SELECT *  FROM [tblAccountsVoucherDetails] WHERE [tblAccountsVoucherDetails].[VchId]=" & dr.Item("VchID").ToString
                dbc.ExecuteQuery(Query)
            Next
            pb2.Value += 1
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblJournal] SELECT *  FROM [tblJournal] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [VchId]"
            dbc.ExecuteQuery(Query)
            Query = "SELECT [VchID]  FROM [tblJournal] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [VchId]"
            dTab = dbc.GetDataTable(Query)
            For Each dr In dTab.Rows
                Query = "INSERT INTO [" & DestDB & "].[dbo].[tblJournalDetails] SELECT *  FROM [tblJournalDetails] WHERE [tblJournalDetails].[VchId]=" & dr.Item("VchID").ToString
                dbc.ExecuteQuery(Query)
            Next
            pb2.Value += 1

            ' These rows join the opening rows that MigrateData has already written to the new
            ' tblAccounts.
            Query = "INSERT INTO [" & DestDB & "].[dbo].[tblAccounts] SELECT *  FROM [tblAccounts] WHERE [TrDate]>='" & SplitDate & "' ORDER BY [AccountID]"
            dbc.ExecuteQuery(Query)
            pb2.Value += 1
            pb2.Visible = False
        Catch ex As Exception
            pb2.Visible = False
            SplitData = True
            Exit Function
        End Try
        pb2.Visible = False
        btnApply.Enabled = True
        btnClose.Enabled = True
    End Function
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub chkSplitData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSplitData.CheckedChanged
        ' The split date can only be edited while Split Data is ticked.
        dtpSplitDate.Enabled = chkSplitData.Checked
    End Sub
End Class
