''' <summary>
''' The application settings with their Control Panel, the password dialog, the
''' receipt/payment report, the TS Live sync and the tab print designer, from the main window.
''' </summary>
<Collection("Program")>
Public Class SettingsTests

    Private Shared Function OpenSettings() As frmApplicationSettings
        Return Opened(Of frmApplicationSettings)(Sub() Ui.Main.SettingsToolStripMenuItem.PerformClick())
    End Function

    ''' <summary>Saves the Voucher tab with PettySales and POS as given.</summary>
    Private Shared Sub SaveVouchers(pettySales As Boolean, pos As Boolean)
        Dim f = OpenSettings()
        ' The tab index has to be selected before the Voucher checkboxes are set.
        f.tabMain.SelectedIndex = 2
        f.chkPettySales.Checked = pettySales
        f.chkPOS.Checked = pos
        f.btnSave.PerformClick()
        f.Close()
    End Sub

    ''' <summary>
    ''' The next password dialog gets this password; a refused one is then cancelled. The click is
    ''' posted, so that the answering timer is free for the message box it may open.
    ''' </summary>
    Private Shared Sub AnswerPassword(password As String)
        Ui.OnDialog = Sub(d)
                          ' Each dialog is kept so the test can later check that the program
                          ' disposed of it.
                          Shown.Add(d)
                          d.BeginInvoke(Sub()
                                            Dim p = DirectCast(d, frmPassword)
                                            p.txtPassword.Text = password
                                            p.btnOK.PerformClick()
                                            ' IsDisposed is tested before Visible because an
                                            ' accepted dialog may already be closed and disposed
                                            ' by the time OK returns.
                                            If Not p.IsDisposed AndAlso p.Visible Then p.btnCancel.PerformClick()
                                        End Sub)
                      End Sub
    End Sub

    ''' <summary>
    ''' The password dialogs shown. The program must dispose each one: under Mono the finalizer of
    ''' a dropped dialog that owned a message box lays it out on the finalizer thread and ends the program.
    ''' </summary>
    Private Shared ReadOnly Shown As New List(Of Form)

    Private Shared Function Count(sql As String, ParamArray values() As Object) As Integer
        ' Counts the rows a SELECT returns, not a COUNT query result; the values are passed as
        ' @p0, @p1, … in order.
        Return New clsdbConnect("").GetDataTable(sql, values).Rows.Count
    End Function

    Private Shared Function LiveCount(sql As String) As Integer
        ' The live connection takes no parameters here, so callers build the id into the SQL text.
        Return New clsLive().GetDataTable(sql).Rows.Count
    End Function

    <Fact>
    Public Sub AVoucherTurnedOffIsGoneFromTheMenuAfterARestart()
        Ui.Messages.Clear()
        Try
            SaveVouchers(True, False)
            ' Exactly one message means the save showed nothing besides its confirmation.
            Assert.Equal({"Settings Saved"}, Ui.Messages)
            Assert.Equal("False", Ui.Value("SELECT [KeyValue] FROM [tblSettings] WHERE [KeyName]='POS'"))
            Assert.Equal("True", Ui.Value("SELECT [KeyValue] FROM [tblSettings] WHERE [KeyName]='PettySales'"))
            Assert.False(Ui.Main.POSToolStripMenuItem.Available)
            Assert.True(Ui.Main.PettySalesToolStripMenuItem.Available)

            ' A restart: the globals at their defaults, loaded again, and a new main window.
            GPOS = True
            GPettySales = False
            Dim login = Ui.Login("DEMO", "admin", "admin")
            LoadGlobals(login.User)
            login.Close()
            Assert.False(GPOS)
            Assert.True(GPettySales)
            Using m As New frmMain
                ' A new main window applies the settings itself; with POS off, both its menu item
                ' and its tool bar button go.
                Ui.Raise(m, "ApplySettings")
                Assert.False(m.POSToolStripMenuItem.Available)
                Assert.False(m.btnPOS.Enabled)
                Assert.True(m.PettySalesToolStripMenuItem.Available)
            End Using
        Finally
            ' Restores PettySales off and POS on even if a check failed; the check after it
            ' confirms the live main window follows the change.
            SaveVouchers(False, True)
        End Try
        Assert.True(Ui.Main.POSToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub ClearAllSalesDeletesOnlyThatKindAndOnlyAfterThePassword()
        Dim db As New clsdbConnect("")
        Dim petty As Integer = db.GetMaxID("[InvId]", "[tblSales]")
        db.ExecuteQuery("INSERT INTO [tblSales]([InvId],[InvNo],[InvDate],[VchType]) VALUES(@p0,'CS1',@p1,'PettySales')", petty, Date.Today)
        ' The second header is a Sales voucher, which must survive clearing PettySales.
        db.ExecuteQuery("INSERT INTO [tblSales]([InvId],[InvNo],[InvDate],[VchType]) VALUES(@p0,'CS2',@p1,'Sales')", petty + 1, Date.Today)
        db.ExecuteQuery("INSERT INTO [tblSalesDetails]([InvId],[SlNo]) VALUES(@p0,1)", petty)
        db.ExecuteQuery("INSERT INTO [tblStockHistory]([VchType],[RefId]) VALUES('PettySales',@p0)", petty)
        db.ExecuteQuery("INSERT INTO [tblAccounts]([TrType],[VchId]) VALUES('PettySales',@p0)", petty)
        ' One row each in header, details, stock and accounts, so a full set left is 4 and a full
        ' delete is 0.
        Dim left = Function() Count("SELECT [InvId] FROM [tblSales] WHERE [InvId]=@p0", petty) +
                              Count("SELECT [InvId] FROM [tblSalesDetails] WHERE [InvId]=@p0", petty) +
                              Count("SELECT [RefId] FROM [tblStockHistory] WHERE [VchType]='PettySales' AND [RefId]=@p0", petty) +
                              Count("SELECT [VchId] FROM [tblAccounts] WHERE [TrType]='PettySales' AND [VchId]=@p0", petty)
        ' PettySales is turned on for this test and back off in Finally.
        SaveVouchers(True, True)
        Dim f = OpenSettings()
        Try
            f.tabMain.SelectedIndex = 5
            f.cboVchSales.Text = "PettySales"

            ' A wrong password is refused by every protected action.
            Ui.Messages.Clear()
            ' Each button gets its own answer because a handler answers only the next password
            ' dialog.
            For Each b In {f.btnClearAllSales, f.btnClearTransactions, f.btnClearMasters}
                AnswerPassword("wrong")
                b.PerformClick()
            Next
            Assert.Equal({"Invalid Password", "Invalid Password", "Invalid Password"}, Ui.Messages)
            Assert.Equal(4, left())

            ' The right password, then No to the warning: nothing goes, nor with a wrong password next.
            Ui.Answer = DialogResult.No
            AnswerPassword(Password)
            f.btnClearAllSales.PerformClick()
            Ui.Answer = DialogResult.Yes
            AnswerPassword("wrong")
            f.btnClearAllSales.PerformClick()
            Assert.Equal(4, left())

            Ui.Messages.Clear()
            AnswerPassword(Password)
            f.btnClearAllSales.PerformClick()
            Assert.Contains("Transactions deleted Successfully", Ui.Messages)
            Assert.Equal(0, left())
            Assert.Equal(0, Count("SELECT [InvId] FROM [tblSales] WHERE [VchType]='PettySales'"))
            Assert.Equal(1, Count("SELECT [InvId] FROM [tblSales] WHERE [InvId]=@p0", petty + 1))
            ' Every password dialog shown must be disposed. Collecting and waiting for finalizers
            ' here brings out at once any dialog that was dropped undisposed.
            Assert.All(Shown, Sub(d) Assert.True(d.IsDisposed))
            Shown.Clear()
            GC.Collect()
            GC.WaitForPendingFinalizers()
        Finally
            Ui.Answer = DialogResult.Yes
            f.Close()
            SaveVouchers(False, True)
            Shown.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub SystemUpdateAddsWhatADatabaseOfAnOlderBuildLacksAndOnlyOnce()
        Dim db As New clsdbConnect("")
        Dim item As Integer = db.GetMaxID("[ItemID]", "[tblItemMaster]")
        Dim vch As Integer = db.GetMaxID("[VchID]", "[tblPurchaseDetails]")
        Dim inv As Integer = db.GetMaxID("[InvId]", "[tblSales]")
        ' Rows are inserted while the columns still exist, so the update has existing data to
        ' fill.
        db.ExecuteQuery("INSERT INTO [tblItemMaster]([ItemID],[ItemCode],[ItemName],[Mnf],[BestByDate]) VALUES(@p0,@p1,@p1,'ACME','x')", item, "UP" & item)
        db.ExecuteQuery("INSERT INTO [tblPurchaseDetails]([VchID],[SlNo],[ItemID]) VALUES(@p0,1,@p1)", vch, item)
        db.ExecuteQuery("INSERT INTO [tblSales]([InvId],[InvNo],[VchType],[TakeAway]) VALUES(@p0,'UP','POS','True')", inv)
        ' These statements strip the columns and the table back out of the current database,
        ' giving the older layout the update must repair.
        For Each statement As String In {"ALTER TABLE [tblItemMaster] DROP COLUMN [BestByDate]", "ALTER TABLE [tblCompanyMaster] DROP COLUMN [TSStartDate], DROP COLUMN [TSEndDate]",
                         "ALTER TABLE [tblSales] DROP COLUMN [TakeAway]", "ALTER TABLE [tblPurchaseDetails] DROP COLUMN [Mnf]", "DROP TABLE [tblModifier]"}
            db.ExecuteQuery(statement)
        Next

        ' A restart on the older database reads the company's year without the columns it lacks.
        Dim year As Date = FyStartDate
        ' Clearing the year start means the check below passes only if LoadGlobals reads it again
        ' from the company without the dropped columns.
        FyStartDate = Nothing
        Dim login = Ui.Login("DEMO", "admin", "admin")
        LoadGlobals(login.User)
        login.Close()
        Assert.Equal(year, FyStartDate)

        Dim f = OpenSettings()
        f.tabMain.SelectedIndex = 5
        Ui.Messages.Clear()
        f.btnUpdate.PerformClick()
        ' Two clicks but one "Updated" message: the second finds nothing to add.
        f.btnUpdate.PerformClick()
        f.Close()
        Assert.Equal({"Updated"}, Ui.Messages)
        ' After the update, the re-added columns hold these values for the existing rows:
        ' BestByDate is empty, the purchase line's Mnf is the item's ACME, TakeAway is False, the
        ' company's TSStartDate is the year start, and the new tblModifier is empty.
        Assert.Equal("", Ui.Value("SELECT [BestByDate] FROM [tblItemMaster] WHERE [ItemID]=" & item))
        Assert.Equal("ACME", Ui.Value("SELECT [Mnf] FROM [tblPurchaseDetails] WHERE [VchID]=" & vch))
        Assert.Equal("False", Ui.Value("SELECT [TakeAway] FROM [tblSales] WHERE [InvId]=" & inv))
        Assert.Equal(year, CDate(Ui.Value("SELECT [TSStartDate] FROM [tblCompanyMaster]")))
        Assert.Equal("0", Ui.Value("SELECT COUNT(*) FROM [tblModifier]"))
        Assert.Equal("6", Ui.Value("SELECT [Build] FROM [tblVersion]"))
    End Sub

    <Fact>
    Public Sub TheReceiptPaymentReportListsTheVouchersOfTheDates()
        Dim db As New clsdbConnect("")
        Dim d As Date = FyStartDate.AddDays(20)
        Dim id As Integer = db.GetMaxID("[VchId]", "[tblAccountsVoucher]")
        ' The tag ties the narrations to this run, so only its three vouchers are counted.
        Dim tag As String = "RP" & (DateTime.Now.Ticks Mod 1000000000).ToString()
        ' From d to d + 1 takes in 10:00 on d and 23:00 on d + 1, which shows that the whole last
        ' day counts; midnight of d + 2 is outside.
        Dim dates = {d.AddHours(10), d.AddDays(1).AddHours(23), d.AddDays(2)}
        For i As Integer = 0 To 2
            db.ExecuteQuery("INSERT INTO [tblAccountsVoucher]([VchId],[VchNo],[VchType],[VchDate],[Amount],[SalesManID],[SalesMan],[Narration]) VALUES(@p0,@p1,@p2,@p3,100,1,'<DEFAULT>',@p4)",
                            id + i, (id + i).ToString, If(i = 1, "Payment", "Receipt"), dates(i), tag & i)
        Next

        Dim f = Opened(Of frmReceiptPaymentReport)(Sub() Ui.Main.ReceiptPaymentReportToolStripMenuItem.PerformClick())
        f.dtpFrom.Value = d
        f.dtpTo.Value = d.AddDays(1)
        Ui.Messages.Clear()
        f.btnShow.PerformClick()
        Ui.Pump()
        Assert.Empty(Ui.Messages)
        Dim r = Ui.Main.MdiChildren.OfType(Of frmReports)().Single()
        Assert.StartsWith("Receipt & Payment Report - SalesMan Wise", r.Text)
        ' The report window is read through its grid's DataTable, keeping only this run's
        ' narrations, in the order shown.
        Dim shown = DirectCast(r.grd.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(x) x("Narration").ToString).Where(Function(n) n.StartsWith(tag)).ToList()
        Assert.Equal({tag & "0", tag & "1"}, shown)
        r.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub SyncPushesTheBillsToTSLiveOnceAndTheirEdits()
        Dim db As New clsdbConnect("")
        Dim inv As Integer = db.GetMaxID("[InvId]", "[tblSales]")
        For i As Integer = 0 To 1
            db.ExecuteQuery("INSERT INTO [tblSales]([InvId],[InvNo],[InvDate],[VchType],[Party],[Qty],[BillAmt],[Sync]) VALUES(@p0,@p1,@p2,@p3,'CASH',2,50,'False')",
                            inv + i, "TS" & (inv + i), Date.Today, If(i = 0, "POS", "Sales"))
            For sl As Integer = 1 To 2
                db.ExecuteQuery("INSERT INTO [tblSalesDetails]([InvId],[SlNo],[ItemId],[ItemCode],[ItemName],[Qty],[Rate],[Amount]) VALUES(@p0,@p1,1,'C','N',1,25,25)", inv + i, sl)
            Next
        Next
        ' An empty table suffix reads the live bill headers, and "Item" reads their lines.
        Dim live = Function(tbl As String, id As Integer) LiveCount("SELECT [InvId] FROM [tblSales" & tbl & "] WHERE [InvId]=" & id)

        Dim f = Opened(Of frmTSLive)(Sub() Ui.Main.TSLiveStripMenuItem.PerformClick())
        Try
            f.txtUserName.Text = "live"
            f.txtPassword.Text = "live"
            ' Saving with auto sync on starts the main window's timer, and saving with it off
            ' stops the timer again.
            f.chkAutoSync.Checked = True
            f.btnSave.PerformClick()
            Assert.Equal("live", Ui.Value("SELECT [KeyValue] FROM [tblSettings] WHERE [KeyName]='TSLUserName'"))
            Assert.True(Ui.Main.tmTSL.Enabled)
            f.chkAutoSync.Checked = False
            f.btnSave.PerformClick()
            Assert.False(Ui.Main.tmTSL.Enabled)
            Assert.Equal("False", Ui.Value("SELECT [KeyValue] FROM [tblSettings] WHERE [KeyName]='TSLAutoSync'"))

            Ui.Messages.Clear()
            f.btnSync.PerformClick()
            ' Two syncs in a row must still leave one header and two lines on the live server for
            ' each bill, whether POS or Sales, and mark both bills synced.
            f.btnSync.PerformClick()
            Assert.Equal({"Sync Completed", "Sync Completed"}, Ui.Messages)
            For i As Integer = 0 To 1
                Assert.Equal(1, live("", inv + i))
                Assert.Equal(2, live("Item", inv + i))
                Assert.Equal("True", Ui.Value("SELECT [Sync] FROM [tblSales] WHERE [InvId]=" & (inv + i)))
            Next
            Assert.Equal(Date.Today, CDate(New clsLive().GetDataTable("SELECT [InvDate] FROM [RSTLive].[dbo].[tblSales] WHERE [InvId]=" & inv).Rows(0)(0)))

            ' An edited bill is sent again, by the button and by the timer's sync, without doubling its lines.
            db.ExecuteQuery("UPDATE [tblSales] SET [Sync]='False' WHERE [InvId]=@p0", inv)
            f.btnSync.PerformClick()
            Assert.Equal(2, live("Item", inv))
            db.ExecuteQuery("UPDATE [tblSales] SET [Sync]='False' WHERE [InvId]=@p0", inv)
            TSLAutoSync()
            Assert.Equal(1, live("", inv))
            Assert.Equal(2, live("Item", inv))

            ' A deleted bill leaves the live server.
            db.ExecuteQuery("INSERT INTO [tblDeleteTransHistory]([VchID],[VchType],[Sync]) VALUES(@p0,'Sales','False')", inv + 1)
            f.btnSync.PerformClick()
            Assert.Equal(0, live("", inv + 1))
            Assert.Equal(0, live("Item", inv + 1))
            Assert.Equal("True", Ui.Value("SELECT [Sync] FROM [tblDeleteTransHistory] WHERE [VchID]=" & (inv + 1)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TheTabPrintTemplateIsSavedAndReadBack()
        Dim file As String = Path.Combine(ProgramFixture.Res, GCompanyCode, "Tab_POS.txt")
        ' The company's template is kept, if there is one, and written back or deleted in Finally.
        Dim old As String = If(IO.File.Exists(file), IO.File.ReadAllText(file), Nothing)
        Try
            Dim f = Opened(Of frmTabPrintDesigner)(Sub() Ui.Main.TabPrintDesignerToolStripMenuItem.PerformClick())
            Dim txt = Ui.Field(Of RichTextBox)(f, "_txt")
            Dim tv = Ui.Field(Of TreeView)(f, "_tv")
            Assert.Contains("<TABLE>", txt.Text)
            txt.Text = "MY SHOP" & vbLf & "Bill "
            ' Selecting the first field node puts its placeholder in the text, after "Bill ", as
            ' the saved file shows.
            tv.SelectedNode = tv.Nodes(0).Nodes(0)
            Dim placeholder As String = "<" & tv.Nodes(0).Nodes(0).Name & ">"
            Ui.Messages.Clear()
            ' F2 on the designer saves the template.
            Ui.Raise(f, "frmLinePrint_KeyDown", f, New KeyEventArgs(Keys.F2))
            Assert.Equal({"The template has been saved"}, Ui.Messages)
            Assert.Equal({"MY SHOP", "Bill " & placeholder}, IO.File.ReadAllLines(file))
            f.Close()

            f = Opened(Of frmTabPrintDesigner)(Sub() Ui.Main.TabPrintDesignerToolStripMenuItem.PerformClick())
            ' Carriage returns are dropped before comparing, and only the start of the read-back
            ' text is checked.
            Assert.StartsWith("MY SHOP" & vbLf & "Bill " & placeholder, Ui.Field(Of RichTextBox)(f, "_txt").Text.Replace(vbCr, ""))
            f.Close()
        Finally
            If old Is Nothing Then IO.File.Delete(file) Else IO.File.WriteAllText(file, old)
        End Try
    End Sub
End Class
