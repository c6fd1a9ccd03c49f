''' <summary>
''' Companies (new, profile, copy from a backup, lock, delete), the backup written at
''' shutdown and the year end, as the user does them from the main window.
''' </summary>
<Collection("Program")>
Public Class CompanyTests

    ''' <summary>The company window, opened afresh from the main window's menu.</summary>
    Private Shared Function OpenCompany() As frmCompany
        For Each f As frmCompany In Ui.Main.MdiChildren.OfType(Of frmCompany)().ToList()
            f.Close()
        Next
        Ui.Main.CompanyProfileToolStripMenuItem.PerformClick()
        Ui.Pump()
        Return Ui.Main.MdiChildren.OfType(Of frmCompany)().First()
    End Function

    ''' <summary>A new company from the New tab, as the user makes it.</summary>
    Private Shared Sub NewCompany(code As String, name As String)
        Dim f = OpenCompany()
        f.tabMain.SelectedTab = f.tabNew
        f.txtCompanyCode.Text = code
        f.txtCompanyName.Text = name
        f.txtAddress.Text = "1 Main Road"
        f.btnSave.PerformClick()
        f.Close()
    End Sub

    Private Shared Sub LoginTo(code As String)
        Dim login = Ui.Login(code, "admin", "admin")
        Assert.NotNull(login.User)
        LoadGlobals(login.User)
    End Sub

    ''' <summary>Deletes the companies from the Delete tab, behind the user's password (Nothing: cancel).</summary>
    Private Shared Sub DeleteCompanies(password As String, ParamArray codes() As String)
        Dim f = OpenCompany()
        f.tabMain.SelectedTab = f.tabDelete
        For Each it As ListViewItem In f.lv.Items
            it.Checked = codes.Contains(it.SubItems(1).Text)
        Next
        Ui.OnDialog = Sub(d)
                          Dim p = DirectCast(d, frmPassword)
                          If password Is Nothing Then
                              p.btnCancel.PerformClick()
                          Else
                              p.txtPassword.Text = password
                              p.btnOK.PerformClick()
                          End If
                      End Sub
        f.btnDelete.PerformClick()
        f.Close()
    End Sub

    ''' <summary>
    ''' Copy puts the chosen backup at C:\TSDATA\Temp\BKUP.BAK. Under Mono, File.Copy writes a path with a
    ''' drive letter to the folders C:/TSDATA/Temp of the working folder, while File.Exists and
    ''' File.Delete take it as one file name there, so the program can't remove its earlier copy
    ''' itself. The working folder is made ready as the start command makes it.
    ''' </summary>
    Private Shared Sub ReadyForCopy()
        Directory.CreateDirectory("C:/TSDATA/Temp")
        File.Delete("C:/TSDATA/Temp/BKUP.BAK")
    End Sub

    Private Shared Function Databases() As List(Of String)
        Return New clsServerConnect().GetDataTable("SELECT DB_NAME(database_id) AS [Database] FROM sys.databases").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToList()
    End Function

    Private Shared Function SetupValue(sql As String) As String
        Return New clsdbConnect("YSGSETUP").GetValue(sql)
    End Function

    <Fact>
    Public Sub ACompanyIsCreatedEditedBackedUpCopiedLockedAndDeleted()
        Ui.Messages.Clear()
        Try
            NewCompany("ABC", "ABC TRADERS")
            Assert.Contains("Successfuly Created", Ui.Messages)
            Assert.Contains("RALVOVANABC", Databases())
            Assert.Equal("ABC TRADERS", SetupValue("SELECT [CompanyName] FROM [tblCompany] WHERE [CompanyCode]='ABC'"))

            ' Log in to the new company: its profile is there.
            LoginTo("ABC")
            Assert.Equal("RALVOVANABC", DataBaseName)
            Assert.Equal("ABC TRADERS", GCompanyName)
            Assert.Equal("1 Main Road", GCompanyAddress)

            ' Edit the profile: the company list's name follows.
            Dim f = OpenCompany()
            Assert.Equal("ABC", f.txtCompanyCode1.Text)
            Assert.Equal("ABC TRADERS", f.txtCompanyName1.Text)
            f.tabMain.SelectedTab = f.tabProfile
            f.txtCompanyName1.Text = "ABC STORES"
            f.txtAddress1.Text = "2 Market Street"
            f.btnSave.PerformClick()
            f.Close()
            Assert.Contains("Successfuly Updated", Ui.Messages)
            Assert.Equal("ABC STORES", Ui.Value("SELECT [CompanyName] FROM [tblCompanyMaster]"))
            Assert.Equal("2 Market Street", Ui.Value("SELECT [Address] FROM [tblCompanyMaster]"))
            Assert.Equal("ABC STORES", SetupValue("SELECT [CompanyName] FROM [tblCompany] WHERE [CompanyCode]='ABC'"))
            Assert.Equal("ABC STORES", GCompanyName)

            ' Closing the program writes the company's backup.
            Dim folder = Path.Combine(GAutoBackupPath.Replace("\", "/"), "ABC")
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
            AutoBackup()
            Dim bak = Directory.GetFiles(folder, "*.BAK", SearchOption.AllDirectories).Single()

            ' Copy restores it as a new company XYZ with ABC's data.
            ReadyForCopy()
            f = OpenCompany()
            f.tabMain.SelectedTab = f.tabCopy
            f.txtCompanyCodeSave.Text = "XYZ"
            f.txtCompanyNameSave.Text = "XYZ STORES"
            f.txtBackupPath.Text = bak
            f.btnSave.PerformClick()
            f.Close()
            Assert.Equal(2, Ui.Messages.Where(Function(m) m = "Successfuly Created").Count())
            Dim xyz As New clsdbConnect("RALVOVANXYZ")
            Assert.Equal("XYZ", xyz.GetValue("SELECT [CompanyCode] FROM [tblCompanyMaster]"))
            Assert.Equal("XYZ STORES", xyz.GetValue("SELECT [CompanyName] FROM [tblCompanyMaster]"))
            Assert.Equal("2 Market Street", xyz.GetValue("SELECT [Address] FROM [tblCompanyMaster]"))
            Assert.Equal("XYZ STORES", SetupValue("SELECT [CompanyName] FROM [tblCompany] WHERE [CompanyCode]='XYZ'"))

            ' Ctrl+U shows the Lock tab: a locked company can't be logged in to.
            f = OpenCompany()
            Ui.Raise(f, "frmCompany_KeyDown", f, New KeyEventArgs(Keys.Control Or Keys.U))
            f.tabMain.SelectedTab = f.tabLock
            Dim it = f.lvLock.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "XYZ")
            Assert.False(it.Checked)
            it.Checked = True
            f.btnLock.PerformClick()
            f.Close()
            Assert.Equal("True", SetupValue("SELECT [Lock] FROM [tblCompany] WHERE [CompanyCode]='XYZ'"))
            Dim locked = Ui.Login("XYZ", "admin", "admin")
            Assert.Null(locked.User)
            Assert.Contains("This Company is Locked", Ui.Messages)
            locked.Close()

            ' Delete asks for the user's password: without it nothing is deleted.
            DeleteCompanies(Nothing, "XYZ")
            Assert.Contains("RALVOVANXYZ", Databases())
            DeleteCompanies("admin", "XYZ")
            Assert.Contains("Company Successfully Deleted", Ui.Messages)
            Assert.DoesNotContain("RALVOVANXYZ", Databases())
            Assert.Equal("", SetupValue("SELECT [CompanyName] FROM [tblCompany] WHERE [CompanyCode]='XYZ'"))
        Finally
            LoginTo("DEMO")
            DeleteCompanies("admin", "ABC", "XYZ")
        End Try
    End Sub

    <Fact>
    Public Sub YearEndCarriesTheMastersClosingStockBalancesAndLaterVouchers()
        Ui.Messages.Clear()
        Dim newCode = "ABC_2027_2028", wholeCode = "ABC_WHOLE"
        Try
            NewCompany("ABC", "ABC TRADERS")
            LoginTo("ABC")
            ' The year's rows: two items (7 left of the first, none of the second), a customer who
            ' owes 500, and a sale of 2 of the first for 60 entered already in the new year.
            Dim obj As New clsdbConnect("")
            obj.ExecuteQuery("INSERT INTO [tblItemMaster] ([ItemID],[ItemCode],[ItemName],[PRate],[SRate],[CRate],[MRP],[Active]) VALUES (1,'Y1','YE SOAP',8,10,8,12,'True'),(2,'Y2','YE OIL',50,60,50,65,'True')")
            obj.ExecuteQuery("INSERT INTO [tblLedger] ([LedgerID],[LedgerName],[AliasName],[AccountGroup],[Type],[AccountGroupID],[Active]) VALUES (200,'YE CUSTOMER','YE CUSTOMER','CUSTOMER','Dr',1,'True')")
            obj.ExecuteQuery("INSERT INTO [tblStockHistory] ([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[QtyIN],[QtyOut]) VALUES (1,'Purchase','2026-05-01',1,1,10,0),(2,'Sales','2026-06-01',1,1,0,3),(3,'Purchase','2026-05-01',1,2,5,0),(4,'Sales','2026-06-01',2,2,0,5),(5,'Sales','2027-04-02',2,1,0,2)")
            obj.ExecuteQuery("INSERT INTO [tblAccounts] ([AccountID],[VchId],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[AmountD],[AmountC]) VALUES (1,1,'Sales','2026-06-01',200,'Dr',5,500,0),(2,1,'Sales','2026-06-01',5,'Cr',200,0,500),(3,2,'Sales','2027-04-02',200,'Dr',5,60,0),(4,2,'Sales','2027-04-02',5,'Cr',200,0,60)")
            obj.ExecuteQuery("INSERT INTO [tblSales] ([InvId],[InvNo],[AN],[InvDate],[VchType],[BillAmt],[Processed]) VALUES (1,'1',1,'2026-06-01','Sales',500,'True'),(2,'2',2,'2027-04-02','Sales',60,'True')")
            obj.ExecuteQuery("INSERT INTO [tblSalesDetails] ([InvId],[SlNo],[ItemId],[ItemName],[Qty],[Rate]) VALUES (1,1,1,'YE SOAP',3,10),(2,1,1,'YE SOAP',2,30)")
            obj.ExecuteQuery("INSERT INTO [tblJournal] ([VchId],[VchNo],[AN],[VchType],[VchDate]) VALUES (1,'J1',1,'Journal','2026-06-01'),(2,'J2',2,'Journal','2027-04-02')")
            obj.ExecuteQuery("INSERT INTO [tblJournalDetails] ([VchId]) VALUES (1),(2)")

            YearEnd(newCode, True)
            Assert.Contains("End of year completed", Ui.Messages)
            Assert.Equal("ABC TRADERS", SetupValue("SELECT [CompanyName] FROM [tblCompany] WHERE [CompanyCode]='" & newCode & "'"))

            Dim db As New clsdbConnect("RALVOVAN" & newCode)
            Assert.Equal("YE OIL,YE SOAP", String.Join(",", db.GetDataTable("SELECT [ItemName] FROM [tblItemMaster] ORDER BY [ItemName]").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
            Assert.Equal("YE CUSTOMER", db.GetValue("SELECT [LedgerName] FROM [tblLedger] WHERE [LedgerID]=200"))
            Dim co = db.GetDataTable("SELECT [CompanyCode],[CompanyName],[FyStartDate] FROM [tblCompanyMaster]").Rows.Cast(Of DataRow).Single()
            Assert.Equal(newCode, co("CompanyCode").ToString)
            Assert.Equal(New Date(2027, 4, 1), CDate(co("FyStartDate")).Date)

            ' Opening stock is the closing stock before the split date, dated the day after the old year.
            Dim st = db.GetDataTable("SELECT [ItemID],[QtyIN],[VchDate] FROM [tblStockHistory] WHERE [VchType]='Opening'")
            Assert.Equal(1, st.Rows.Count)
            Assert.Equal(1, CInt(st.Rows(0)("ItemID")))
            Assert.Equal(7.0, CDbl(st.Rows(0)("QtyIN")))
            Assert.Equal(New Date(2027, 4, 1), CDate(st.Rows(0)("VchDate")))

            ' Opening balances: each ledger's balance against OPENING BALANCE, each row its own id.
            Dim ob = db.GetDataTable("SELECT [AccountID],[DrLID],[DrCr],[CrLID],[AmountD],[AmountC] FROM [tblAccounts] WHERE [TrType]='OpeningBalance' ORDER BY [AccountID]")
            Assert.Equal(4, ob.Rows.Count)
            Assert.Equal(4, ob.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("AccountID"))).Distinct().Count())
            Dim party = ob.Rows.Cast(Of DataRow).Where(Function(r) CInt(r("DrLID")) = 200 AndAlso r("DrCr").ToString = "Dr").Single()
            Assert.Equal(500.0, CDbl(party("AmountD")))
            Assert.Equal(1, CInt(party("CrLID")))
            Dim sales = ob.Rows.Cast(Of DataRow).Where(Function(r) CInt(r("DrLID")) = 5 AndAlso r("DrCr").ToString = "Dr").Single()
            Assert.Equal(-500.0, CDbl(sales("AmountD")))

            ' Only the vouchers from the split date on come along.
            Assert.Equal("2", db.GetValue("SELECT [InvNo] FROM [tblSales]"))
            Assert.Equal("YE SOAP", db.GetValue("SELECT [ItemName] FROM [tblSalesDetails]"))
            Assert.Equal("J2 1", db.GetValue("SELECT CONCAT([VchNo],' ',COUNT(*)) FROM [tblJournal] JOIN [tblJournalDetails] ON [tblJournalDetails].[VchId]=[tblJournal].[VchId]"))
            ' With them, the new year holds today's stock and balance.
            Assert.Equal("5", db.GetValue("SELECT SUM([QtyIN]-[QtyOut]) FROM [tblStockHistory] WHERE [ItemID]=1"))
            Assert.Equal("560", db.GetValue("SELECT SUM([AmountD]-[AmountC]) FROM [tblAccounts] WHERE [DrLID]=200"))

            ' Without Split Data the openings are those of the whole history, and no voucher comes along.
            YearEnd(wholeCode, False)
            Dim whole As New clsdbConnect("RALVOVAN" & wholeCode)
            Assert.Equal("5", whole.GetValue("SELECT [QtyIN] FROM [tblStockHistory] WHERE [VchType]='Opening' AND [ItemID]=1"))
            Assert.Equal("560", whole.GetValue("SELECT [AmountD] FROM [tblAccounts] WHERE [TrType]='OpeningBalance' AND [DrLID]=200 AND [DrCr]='Dr'"))
            Assert.Equal("0", whole.GetValue("SELECT COUNT(*) FROM [tblSales]"))

            ' The new year is logged in to with the old year's users.
            Dim login = Ui.Login(newCode, "admin", "admin")
            Assert.NotNull(login.User)
        Finally
            LoginTo("DEMO")
            DeleteCompanies("admin", "ABC", newCode, wholeCode)
        End Try
    End Sub

    ''' <summary>The current company's year end to a new code, with Split Data from 01-Apr-2027 or without.</summary>
    Private Shared Sub YearEnd(newCode As String, split As Boolean)
        Ui.Main.YearEndToolStripMenuItem.PerformClick()
        Ui.Pump()
        Dim f = Ui.Main.MdiChildren.OfType(Of frmEOY)().Single()
        Assert.Equal("ABC", f.txtCompanyCode.Text)
        f.dtpFyStartDate.Value = New Date(2027, 4, 1)
        f.dtpFyEndDate.Value = New Date(2028, 3, 31)
        f.txtNewCompanyCode.Text = newCode
        f.chkSplitData.Checked = split
        f.dtpSplitDate.Value = New Date(2027, 4, 1)
        f.btnApply.PerformClick()
        f.Close()
    End Sub

    <Fact>
    Public Sub ACompanyWithoutACodeOrWithAUsedCodeIsRefused()
        Ui.Messages.Clear()
        Dim before = Databases().Count
        Dim f = OpenCompany()
        f.tabMain.SelectedTab = f.tabNew
        f.txtCompanyName.Text = "NO CODE"
        f.btnSave.PerformClick()
        Assert.Contains("Please Enter Company Code", Ui.Messages)
        f.txtCompanyCode.Text = "DEMO"
        f.btnSave.PerformClick()
        Assert.Contains("Company Code already used try another one", Ui.Messages)
        Assert.Equal("", f.txtCompanyCode.Text)

        ' A copy and a year end under a used code are refused the same way.
        Ui.Messages.Clear()
        f.tabMain.SelectedTab = f.tabCopy
        f.txtCompanyCodeSave.Text = "DEMO"
        f.txtCompanyNameSave.Text = "COPY"
        f.txtBackupPath.Text = "unused.BAK"
        f.btnSave.PerformClick()
        f.Close()
        Assert.Contains("Company Code already used try another one", Ui.Messages)
        Ui.Messages.Clear()
        Ui.Main.YearEndToolStripMenuItem.PerformClick()
        Ui.Pump()
        Dim eoy = Ui.Main.MdiChildren.OfType(Of frmEOY)().Single()
        eoy.txtNewCompanyCode.Text = "DEMO"
        eoy.btnApply.PerformClick()
        Assert.True(eoy.gb.Enabled)
        eoy.Close()
        Assert.Contains("Company Code already used try another one", Ui.Messages)
        Assert.Equal(before, Databases().Count)
        Assert.Equal("1", SetupValue("SELECT COUNT(*) FROM [tblCompany] WHERE [CompanyCode]='DEMO'"))
    End Sub
End Class
