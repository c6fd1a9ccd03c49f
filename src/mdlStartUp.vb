' Prepares the program's startup and loads its session state. StartUp makes sure the Resources
' folder exists and reads the server name and model from ServerName.ini, or shows frmServer when
' that file is missing. On a machine that is not a client, it restores the setup and demo
' databases once and records that in dbLog.txt. After login, LoadGlobals fills the user, company
' and settings globals and reopens the shared connection cn. It also caches item and ledger lists.
' ApplicationStatus keeps a first-run registration date in the registry settings.
Imports System.IO

Module mdlStartUp

#Region "FUNCTIONS AND PPROCEDURE"

    Public Sub StartUp()
        Dim Path As String = Application.StartupPath & "\Resources"
        If Not Directory.Exists(Path) Then
            Directory.CreateDirectory(Path)
        End If
        ' ServerModel is tested below on either branch, so without the ini file it holds whatever
        ' the frmServer dialog leaves.
        Path = Application.StartupPath & "\Resources\ServerName.ini"
        If File.Exists(Path) Then
            SetDataSource(Path)
        Else
            frmServer.ShowDialog()
        End If

        'Check Model is Server Or Clinet
        If ServerModel = "CLIENT" Then
            ' Only a non-client machine goes on to the database restore check.
            Exit Sub
        End If
        Path = Application.StartupPath & "\Resources\dbLog.txt"
        ' Restoredb writes dbLog.txt only after both restore steps finish, so the file's presence
        ' stops later startups from restoring again. A failed attempt leaves no file, so the next
        ' startup retries.
        If Not File.Exists(Path) Then
            Restoredb()
        End If

    End Sub

    ''' <summary>
    ''' The ini's first line is the data source and its second is the model. If the file has one
    ''' line, ReadLine returns Nothing for ServerModel, and Nothing = "CLIENT" is False, so the
    ''' machine is treated as a server.
    ''' </summary>
    Public Sub SetDataSource(ByVal Path As String)
        Dim str As StreamReader = New StreamReader(Path)
        DataSource = str.ReadLine()
        ServerModel = str.ReadLine()
        str.Close()
    End Sub

    ''' <summary>
    ''' After the login: the user's row (frmLogin.User), then cn on the company's database, the
    ''' company profile, the settings that frmApplicationSettings and frmTSLive save (a key that is
    ''' not stored keeps the global's default) and the item and ledger lists.
    ''' </summary>
    Public Sub LoadGlobals(ByVal User As DataRow)
        UserID = Val(User("UserId").ToString)
        UserName = User("UserName").ToString
        Password = User("Password").ToString
        UserGroupId = Val(User("UserGroupId").ToString)
        UserGroup = User("UserGroup").ToString
        DisplayName = User("DisplayName").ToString

        ' cn is shared across the program, so any connection from an earlier login is closed
        ' before a new one replaces it.
        If cn IsNot Nothing Then cn.Close()
        cn = New MySqlConnection(SqlServer.ConnectionString(DataBaseName))
        cn.Open()

        Dim obj As New clsdbConnect("")
        Dim dt As DataTable = obj.GetDataTable("SELECT * FROM [tblCompanyMaster]")
        Dim dr As DataRow = Nothing
        ' The first row is the fallback, and the last row whose code matches wins. For example,
        ' with rows A, B, C and code B, dr becomes A, then B, and stays B. With no match, dr stays
        ' A. An empty table leaves dr Nothing, and the company globals keep their old values.
        For Each r As DataRow In dt.Rows
            If dr Is Nothing OrElse r("CompanyCode").ToString = GCompanyCode Then dr = r
        Next
        If dr IsNot Nothing Then
            GCompanyName = dr("CompanyName").ToString
            GCompanyAddress = dr("Address").ToString
            GCompanyState = dr("State").ToString
            GCompanyGSTIN = dr("GSTIN").ToString
            If Not IsDBNull(dr("FyStartDate")) Then FyStartDate = CDate(dr("FyStartDate")).Date
            ' The year ends at 23:59:59 of its last day.
            If Not IsDBNull(dr("FyEndDate")) Then FyEndDate = CDate(dr("FyEndDate")).Date.AddDays(1).AddSeconds(-1)
            ' A database of an older build lacks TSStartDate, TSEndDate and MMRP until UpdateDB adds them.
            If dt.Columns.Contains("TSStartDate") AndAlso Not IsDBNull(dr("TSStartDate")) Then TSStartDate = CDate(dr("TSStartDate"))
            If dt.Columns.Contains("TSEndDate") AndAlso Not IsDBNull(dr("TSEndDate")) Then TSEndDate = CDate(dr("TSEndDate"))
            ' A bit column's ToString is "True" or "False". This company value is only a default,
            ' because a stored BATCHCODE setting below overrides it.
            BarCode = (dr("BatchCode").ToString = "True")
            ' When the MMRP column is absent, AndAlso skips the row lookup and the flag is False.
            MultipleBatchRate = dt.Columns.Contains("MMRP") AndAlso (dr("MMRP").ToString = "True")
        End If

        ' Vouchers and reports start on the login date, which must lie within the financial year.
        LoginDate = Now.Date
        ' FyEndDate carries 23:59:59, so .Date brings the login date back to midnight of the
        ' year's last day. The start check runs second, so it wins if the start lies after the
        ' end.
        If LoginDate > FyEndDate Then LoginDate = FyEndDate.Date
        If LoginDate < FyStartDate Then LoginDate = FyStartDate.Date

        'General
        GUpdateItemRate = SettingBool("UPDATEITEMRATE", GUpdateItemRate)
        AdvancedSearch = SettingBool("ADVANCEDSEARCH", AdvancedSearch)
        GFree = SettingBool("Free", GFree)
        GItemDiscount = SettingBool("ItemDiscount", GItemDiscount)
        GItemDescription = SettingBool("ItemDescription", GItemDescription)
        GQtyRound = SettingInt("QtyRound", GQtyRound)
        GPriceRound = SettingInt("PriceRound", GPriceRound)
        GCurrencyRound = SettingInt("CurrencyRound", GCurrencyRound)
        GBillAmountRound = SettingInt("BillAmountRound", GBillAmountRound)
        GPriceList = SettingBool("PRICELIST", GPriceList)
        GPrintMessage = SettingBool("PrintMessage", GPrintMessage)
        GKOTLock = SettingBool("KOTLock", GKOTLock)
        GEditKOTRate = SettingBool("EditKOTRate", GEditKOTRate)
        GSingleTableKOT = SettingBool("SingleTableKOT", GSingleTableKOT)
        GKeypadSound = SettingBool("KeypadSound", GKeypadSound)
        GSetFocustoQty = SettingBool("SetFocustoQty", GSetFocustoQty)
        GLockTaxType = SettingBool("LockTaxType", GLockTaxType)
        GFloor = SettingBool("Floor", GFloor)
        GModifiers = SettingBool("Modifiers", GModifiers)
        GPriceRangeLimit = SettingBool("LimitPriceRange", GPriceRangeLimit)
        GPrintMNFBarcode = SettingBool("PrintMNFBarcode", GPrintMNFBarcode)
        'Sales
        GLockSaleRate = SettingBool("LOCKSALERATE", GLockSaleRate)
        GLockMixedMode = SettingBool("LockMixedMode", GLockMixedMode)
        GSummarizeInvoice = SettingBool("SummarizeInvoice", GSummarizeInvoice)
        GCounter = SettingBool("Counter", GCounter)
        GFullPOS = SettingBool("FullPOS", GFullPOS)
        GST = SettingBool("GST", GST)
        GCashDesk = SettingBool("CashDesk", GCashDesk)
        GAutoRoundoff = SettingBool("AutoRoundOff", GAutoRoundoff)
        GResetInvNo = SettingBool("ResetInvNo", GResetInvNo)
        GLockDate = SettingBool("LockDate", GLockDate)
        'Voucher
        GDebitCreditNote = SettingBool("DebitCreditNote", GDebitCreditNote)
        GPurchaseSalesOrder = SettingBool("PurchaseSalesOrder", GPurchaseSalesOrder)
        GDeliveryReceiptNote = SettingBool("DeliveryReceiptNote", GDeliveryReceiptNote)
        GJournalContra = SettingBool("JournalContra", GJournalContra)
        GOpeningStock = SettingBool("OpeningStock", GOpeningStock)
        GPOS = SettingBool("POS", GPOS)
        GSales = SettingBool("Sales", GSales)
        GKOT = SettingBool("KOT", GKOT)
        GPOSKOT = SettingBool("POSKOT", GPOSKOT)
        GPettySales = SettingBool("PettySales", GPettySales)
        GQuotation = SettingBool("Quotation", GQuotation)
        GPhysicalStock = SettingBool("PhysicalStock", GPhysicalStock)
        GProduction = SettingBool("Production", GProduction)
        GLocalPurchase = SettingBool("LocalPurchase", GLocalPurchase)
        GPrefixPOS = SettingText("PrefixPOS", GPrefixPOS)
        GPrefixSales = SettingText("PrefixSales", GPrefixSales)
        GPrefixPettySales = SettingText("PrefixPettySales", GPrefixPettySales)
        'Advanced
        BarCode = SettingBool("BATCHCODE", BarCode)
        MultipleBatchRate = SettingBool("MultipleBatchRate", MultipleBatchRate)
        GRecipeManager = SettingBool("RecipeManager", GRecipeManager)
        GCategoryKOTPrint = SettingBool("CategoryKOTPrint", GCategoryKOTPrint)
        GRupee = SettingText("Rupee", GRupee)
        GRupees = SettingText("Rupees", GRupees)
        GPaise = SettingText("Paise", GPaise)
        GSecondDisplay = SettingBool("SecondDisplay", GSecondDisplay)
        GTSLive = SettingBool("TSLive", GTSLive)
        'Backup
        GAutoBackup = SettingBool("AUTOBACKUP", GAutoBackup)
        GAutoBackupPath = SettingText("AUTOBACKUPPATH", GAutoBackupPath)
        'TS Live
        GTSLUserName = SettingText("TSLUserName", GTSLUserName)
        GTSLPassword = SettingText("TSLPassword", GTSLPassword)
        GTSLAutoSync = SettingBool("TSLAutoSync", GTSLAutoSync)

        ' These tables stay cached for the session. acsItem is recreated on each login, so item
        ' names from an earlier login are not carried over.
        dtIM = obj.GetDataTable("SELECT [ItemID],[ItemCode],[ItemName],[Active] FROM [tblItemMaster]")
        dtLedger = obj.GetDataTable("SELECT [LedgerID],[LedgerName],[AliasName],[AccountGroupID],[AccountGroup] FROM [tblLedger]")
        acsItem = New AutoCompleteStringCollection
        For Each r As DataRow In dtIM.Rows
            acsItem.Add(r("ItemName").ToString)
        Next
    End Sub

    ' A stored setting, or the global's current value when the key is not stored.
    Private Function SettingBool(ByVal KeyName As String, ByVal Current As Boolean) As Boolean
        ' Only the exact text "True" gives True. "true" or "1" gives False, and an empty string
        ' counts as not stored.
        Dim s As String = GetSettings(KeyName)
        If s = "" Then Return Current
        Return (s = "True")
    End Function

    Private Function SettingInt(ByVal KeyName As String, ByVal Current As Integer) As Integer
        Dim s As String = GetSettings(KeyName)
        If s = "" Then Return Current
        ' Val reads the leading number and yields 0 for text such as "abc". CInt then rounds half
        ' to even, so "2.5" becomes 2 and "2.7" becomes 3.
        Return CInt(Val(s))
    End Function

    Private Function SettingText(ByVal KeyName As String, ByVal Current As String) As String
        Dim s As String = GetSettings(KeyName)
        ' A blank stored text cannot be told apart from a missing key, so saving a blank value
        ' keeps the default.
        If s = "" Then Return Current
        Return s
    End Function

    ''' <summary>
    ''' Lists the server's databases and restores YSGSETUP and YSGDEMO from the .BAK files in
    ''' Resources, each only when it is absent. Any exception shows its message and skips writing
    ''' dbLog.txt.
    ''' </summary>
    Public Sub Restoredb()
        Try
            ' The RESTORE MOVE clauses place the data and log files in this folder, so it has to
            ' exist before either restore runs.
            If Not Directory.Exists("C:\TSDATA\SQLData") Then
                Directory.CreateDirectory("C:\TSDATA\SQLData")
            End If
            Dim Path As String = Application.StartupPath & "\Resources"
            Dim cn = New clsServerConnect
            Dim SQL As String = "SELECT DB_NAME(database_id) AS [Database] FROM sys.databases"
            Dim DT As DataTable = cn.GetDataTable(SQL)
            Dim DemoFound As Boolean
            Dim SetupFound As Boolean

            ' The names match exactly, so a database whose name differs only in case is not
            ' treated as found.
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
                ' MOVE uses the logical file names 'YSGSETUP' and 'YSGSETUP_log', which must match
                ' those inside the backup. The Resources path has its quotes doubled for the SQL
                ' literal.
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

            ' StreamWriter overwrites any earlier log with a single line holding the machine name
            ' and the time.
            Dim str As StreamWriter = New StreamWriter(Path & "\dbLog.txt")
            str.WriteLine("Computer Name : " & My.Computer.Name & " DateTime : " & Now.ToString)
            str.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub ApplicationStatus()

        If My.Application.Deployment.IsFirstRun Then
            ' SaveSetting stores the date under the program's VB registry settings.
            SaveSetting("RALVOVAN", "APPSTATUS", "REGDATE", Now.Date)
        End If

        ' When no date is stored, GetSetting returns today. The stored text is then converted back
        ' to a Date.
        Dim dtRegDate As Date = GetSetting("RALVOVAN", "APPSTATUS", "REGDATE", Now.Date)

        ' The mode date is 30 days after the registration date.
        Dim dtmode As Date = dtRegDate.Date.AddDays(30)

        If Date.Compare(Now.Date, dtmode) > 0 Then
        End If

    End Sub
#End Region

End Module
