''' <summary>
''' Drives the stock journal form the way a user would, through a main-menu item, the grid and the
''' toolbar, then checks what a save wrote to the voucher header, detail, stock history and accounts
''' tables. Most tests follow the helpers in order: Open a form for a voucher type, AddLine items
''' onto the entry row, Type quantities or rates so the form's KeyUp handler recomputes totals, then
''' Save and look the voucher up by type and number. Lines, History and Accounts turn query results
''' into space-joined strings so a whole result set is compared in one assertion. The Program
''' collection keeps these tests from running in parallel with others that share the main form and
''' the BarCode setting.
''' </summary>
<Collection("Program")>
Public Class StockJournalTests
    Private Shared Function Open(item As ToolStripMenuItem) As frmStockJournal
        ' Forms already open are set aside so that Single below picks out only the form this click
        ' created, and fails if the click opened none or several.
        Dim before = Ui.Main.MdiChildren.OfType(Of frmStockJournal).ToList()
        ' The menu item is passed as the sender to the shared click handler, and each test's
        ' voucher type follows from which item it passes.
        Ui.Raise(Ui.Main, "StockJournal_Click", item, EventArgs.Empty)
        Ui.Pump()
        Return Ui.Main.MdiChildren.OfType(Of frmStockJournal).Except(before).Single()
    End Function

    ''' <summary>A cell typed into: the cell takes the text and the key is let go (KeyUp).</summary>
    Private Shared Sub Type(f As frmStockJournal, row As Integer, col As Integer, text As String)
        f.grd.Cell(row, col).SetFocus()
        f.grd.Cell(row, col).Text = text
        ' The form's KeyUp handler is raised after the text is set, so assertions on lblTotal made
        ' after Type see what that handler computes.
        Ui.Raise(f, "grd_KeyUp", f.grd, New KeyEventArgs(Keys.D0))
    End Sub

    ''' <summary>The item picked in the item search (which hands it back through ThirdParty) on the entry row, then its qty typed in col.</summary>
    Private Shared Sub AddLine(f As frmStockJournal, code As String, col As Integer, qty As Double)
        ' Rows - 1 is the empty entry row at the bottom, and column 4 holds the item code, as the
        ' F8 test reads it back from Cell(1, 4).
        f.grd.Cell(f.grd.Rows - 1, 4).SetFocus()
        f.ThirdParty(code)
        ' The qty goes into whichever row is active after the pick; col is 6 for qty in or 7 for
        ' qty out, as the history rows in each test show.
        Type(f, f.grd.ActiveCell.Row, col, qty.ToString())
    End Sub

    ''' <summary>Saves through the toolbar; the VchID of the voucher saved under that number, 0 when none.</summary>
    Private Shared Function Save(f As frmStockJournal, vchType As String) As Integer
        ' The number is read before the click so that the lookup uses the number this voucher was
        ' saved under.
        Dim no As String = f.txtVchNo.Text
        ' Cleared so that callers see only the messages raised by this save.
        Ui.Messages.Clear()
        f.SaveToolStripButton.PerformClick()
        ' When the save is refused, no row matches and the result is 0, which the refusal test
        ' asserts.
        Return Val(Ui.Value("SELECT [VchID] FROM [tblStockJournal] WHERE [VchType]='" & vchType & "' AND [VchNo]='" & no & "'"))
    End Function

    Private Shared Function Lines(sql As String, id As Integer) As String()
        ' Each row becomes its values joined by spaces, so an item id, 2 and 0 give the id
        ' followed by " 2 0"; id is bound as @p0.
        Return PurchaseTests.Rows(sql, id).Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)).ToArray()
    End Function

    Private Shared Function History(vchType As String, id As Integer) As String()
        ' Ordered by StockHisId so the rows come back in the order they were written, one per grid
        ' line in these tests.
        Return Lines("SELECT [ItemID],[QtyIN],[QtyOut] FROM [tblStockHistory] WHERE [VchType]='" & vchType & "' AND [RefId]=@p0 ORDER BY [StockHisId]", id)
    End Function

    Private Shared Function Accounts(vchType As String, id As Integer) As String()
        ' Each posting is a Dr row and its mirrored Cr row, and AccountID order keeps each pair
        ' together as the assertions expect.
        Return Lines("SELECT [DrLID],[DrCr],[CrLID],[AmountD],[AmountC] FROM [tblAccounts] WHERE [TrType]='" & vchType & "' AND [VchId]=@p0 ORDER BY [AccountID]", id)
    End Function

    <Fact>
    Public Sub ASalesReturnOfTwoLinesTakesStockBackAndIsFoundAgainAndEdited()
        ' NewItem takes a tax rate and three rates; the tests' comments price with the second as
        ' the purchase rate and the third as the sales rate.
        Dim a As String = PurchaseTests.NewItem(18, 100, 150, 200)
        Dim b As String = PurchaseTests.NewItem(5, 40, 60, 70)
        Dim ia As Integer = PurchaseTests.ItemID(a), ib As Integer = PurchaseTests.ItemID(b)
        Dim f As frmStockJournal = Open(Ui.Main.SalesReturnToolStripMenuItem)
        AddLine(f, a, 6, 2)
        AddLine(f, b, 6, 5)
        ' At the sales rates: 2 x 150 + 18% and 5 x 60 + 5%.
        Assert.Equal("669.00", f.lblTotal.Text)
        Dim id As Integer = Save(f, "SalesReturn")
        Assert.Empty(Ui.Messages)
        Assert.NotEqual(0, id)
        Dim h As DataRow = PurchaseTests.Rows("SELECT * FROM [tblStockJournal] WHERE [VchID]=@p0", id).Rows(0)
        ' The header sums both lines: qty in 2 + 5 = 7, amount 300 + 300 = 600, tax 54 + 15 = 69,
        ' bill 669.
        Assert.Equal({"7", "0", "600", "69", "669", "100"}, {h("QtyIN"), h("QtyOut"), h("Amount"), h("TaxAmt"), h("BillAmount"), h("LedgerID")}.Select(Function(x) x.ToString()))
        ' NetAmt is per line and includes tax: 300 + 54 = 354 and 300 + 15 = 315.
        Assert.Equal({ia & " 2 0 150 354", ib & " 5 0 60 315"}, Lines("SELECT [ItemID],[QtyIN],[QtyOut],[SRate],[NetAmt] FROM [tblStockJournalDetails] WHERE [VchID]=@p0 ORDER BY [SlNo]", id))
        Assert.Equal({ia & " 2 0", ib & " 5 0"}, History("SalesReturn", id))
        ' A new item's stock starts at 0, so it is now exactly the 2 returned.
        Assert.Equal(2.0, PurchaseTests.Stock(a))
        ' Sales return 600 and GST collected 69, each a Dr/Cr pair against cash.
        Assert.Equal({"7 Dr 3 600 0", "3 Cr 7 0 600", "22 Dr 3 69 0", "3 Cr 22 0 69"}, Accounts("SalesReturn", id))

        ' Found again with "<" and the second line cut to 4.
        f.btnPrev.PerformClick()
        ' The previous-voucher button loads the one just saved, with the same number and total.
        Assert.Equal(h("VchNo").ToString(), f.txtVchNo.Text)
        Assert.Equal("669.00", f.lblTotal.Text)
        ' Row 2's qty goes from 5 to 4: 4 x 60 = 240 + 5% = 252, and the total is 354 + 252 = 606.
        Type(f, 2, 6, "4")
        Assert.Equal("606.00", f.lblTotal.Text)
        ' The same VchID comes back, so the edit updates the voucher rather than saving a new one.
        Assert.Equal(id, Save(f, "SalesReturn"))
        Assert.Empty(Ui.Messages)
        Assert.Equal("606", Ui.Value("SELECT [BillAmount] FROM [tblStockJournal] WHERE [VchID]=" & id))
        Assert.Equal({ia & " 2 0 150 354", ib & " 4 0 60 252"}, Lines("SELECT [ItemID],[QtyIN],[QtyOut],[SRate],[NetAmt] FROM [tblStockJournalDetails] WHERE [VchID]=@p0 ORDER BY [SlNo]", id))
        ' History still has two rows, now carrying the new qty, so the old rows are replaced
        ' rather than added to.
        Assert.Equal({ia & " 2 0", ib & " 4 0"}, History("SalesReturn", id))
        ' Amount 600 - 60 = 540 and tax 54 + 12 = 66.
        Assert.Equal({"7 Dr 3 540 0", "3 Cr 7 0 540", "22 Dr 3 66 0", "3 Cr 22 0 66"}, Accounts("SalesReturn", id))
        f.Close()
    End Sub

    <Fact>
    Public Sub APurchaseReturnTakesStockOutAndIsPostedToTheSupplier()
        Dim a As String = PurchaseTests.NewItem(18, 100, 150, 200)
        Dim b As String = PurchaseTests.NewItem(0, 40, 60, 70)
        Dim supplier As String = PurchaseTests.NewParty("SUPPLIER")
        ' The supplier's ledger id is what the header and postings must carry in place of the cash
        ' ledger.
        Dim sid As String = Ui.Value("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='" & supplier & "'")
        Dim f As frmStockJournal = Open(Ui.Main.PurchaseReturnToolStripMenuItem)
        ' Credit with a party picked, so the postings go to the supplier's ledger.
        f.cboMOP.Text = "Credit"
        f.cboParty.SelectedIndex = f.cboParty.FindStringExact(supplier)
        AddLine(f, a, 7, 2)
        AddLine(f, b, 7, 5)
        ' At the purchase rates: 2 x 100 + 18% and 5 x 40 with no tax.
        Assert.Equal("436.00", f.lblTotal.Text)
        Dim id As Integer = Save(f, "PurchaseReturn")
        Assert.Empty(Ui.Messages)
        Assert.NotEqual(0, id)
        ' 2 x 100 + 5 x 40 = 400, of which the untaxed item's 200 is NonTaxableAmt, and 18% of 200
        ' gives 36.
        Assert.Equal({"0", "7", "400", "200", "36", "436", sid}, PurchaseTests.Rows("SELECT [QtyIN],[QtyOut],[Amount],[NonTaxableAmt],[TaxAmt],[BillAmount],[LedgerID] FROM [tblStockJournal] WHERE [VchID]=@p0", id).Rows(0).ItemArray.Select(Function(x) x.ToString()))
        Assert.Equal({PurchaseTests.ItemID(a) & " 0 2", PurchaseTests.ItemID(b) & " 0 5"}, History("PurchaseReturn", id))
        ' b's stock goes to -5 because none was held, and the return is not refused for that.
        Assert.Equal(-5.0, PurchaseTests.Stock(b))
        ' The supplier is debited, purchase return and GST paid credited.
        Assert.Equal({sid & " Dr 8 400 0", "8 Cr " & sid & " 0 400", sid & " Dr 23 36 0", "23 Cr " & sid & " 0 36"}, Accounts("PurchaseReturn", id))
        f.Close()
    End Sub

    <Fact>
    Public Sub OpeningAndPhysicalStockMoveStockWithoutAccounts()
        ' Both menu items run the same checks, and each item's Tag is the voucher type its rows
        ' are stored under.
        For Each item As ToolStripMenuItem In {Ui.Main.OpeningStockToolStripMenuItem, Ui.Main.PhysicalStockRegisterToolStripMenuItem}
            Dim vchType As String = item.Tag.ToString()
            Dim a As String = PurchaseTests.NewItem(18, 100, 150, 200)
            Dim b As String = PurchaseTests.NewItem(5, 40, 60, 70)
            Dim f As frmStockJournal = Open(item)
            ' Both lines come in; the second also sends 1 out.
            AddLine(f, a, 6, 2)
            AddLine(f, b, 6, 5)
            ' Row 2, column 7 is the qty out.
            Type(f, 2, 7, "1")
            ' At the purchase rates, without tax.
            Assert.Equal("400.00", f.lblTotal.Text)
            Dim id As Integer = Save(f, vchType)
            Assert.Empty(Ui.Messages)
            Assert.NotEqual(0, id)
            ' The total is 2 x 100 + 5 x 40 = 400, so the 1 sent out does not reduce it; QtyIN 7
            ' and QtyOut 1 are kept apart.
            Assert.Equal({"7", "1", "400", "0", "400"}, PurchaseTests.Rows("SELECT [QtyIN],[QtyOut],[GrossAmt],[TaxAmt],[BillAmount] FROM [tblStockJournal] WHERE [VchID]=@p0", id).Rows(0).ItemArray.Select(Function(x) x.ToString()))
            Assert.Equal({PurchaseTests.ItemID(a) & " 2 0", PurchaseTests.ItemID(b) & " 5 1"}, History(vchType, id))
            ' b's stock is 5 in less 1 out.
            Assert.Equal(4.0, PurchaseTests.Stock(b))
            ' These voucher types post nothing to accounts.
            Assert.Empty(Accounts(vchType, id))
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub TotalsFollowTheTypingAndF8RemovesALine()
        ' Both items are untaxed, so the totals are plain qty x rate.
        Dim a As String = PurchaseTests.NewItem(0, 100, 150, 200)
        Dim b As String = PurchaseTests.NewItem(0, 40, 60, 70)
        Dim f As frmStockJournal = Open(Ui.Main.SalesReturnToolStripMenuItem)
        AddLine(f, a, 6, 2)
        AddLine(f, b, 6, 1)
        ' 2 x 150 + 1 x 60 = 360.
        Assert.Equal("360.00", f.lblTotal.Text)
        Type(f, 1, 6, "3")
        ' Row 1's qty becomes 3: 450 + 60 = 510.
        Assert.Equal("510.00", f.lblTotal.Text)
        ' SRate is the form's rate column; 3 x 140 + 60 = 480, and the qty in is 3 + 1 = 4.
        Type(f, 1, frmStockJournal.SRate, "140")
        Assert.Equal("480.00", f.lblTotal.Text)
        Assert.Equal("4.00", f.lblQtyIn.Text)
        ' F8 on the first line removes it.
        f.grd.Cell(1, 6).SetFocus()
        Ui.Raise(f, "grd_KeyDown", f.grd, New KeyEventArgs(Keys.F8))
        ' The grid goes from four rows to three: row 0, b's line moved up to row 1, and the entry
        ' row.
        Assert.Equal(3, f.grd.Rows)
        Assert.Equal(b, f.grd.Cell(1, 4).Text)
        Assert.Equal("60.00", f.lblTotal.Text)
        Assert.Equal("1.00", f.lblQtyIn.Text)
        Dim id As Integer = Save(f, "SalesReturn")
        Assert.NotEqual(0, id)
        ' Only b is saved, and the removed line leaves no history.
        Assert.Equal({PurchaseTests.ItemID(b) & " 1 0"}, History("SalesReturn", id))
        f.Close()
    End Sub

    <Fact>
    Public Sub WithBarcodesScannedBatchesFillTheLinesAndTheTotals()
        Dim a As String = PurchaseTests.NewItem(18, 100, 150, 200)
        Dim db As New clsdbConnect("")
        Dim batch As Integer = db.GetMaxID("[BatchId]", "[tblBatch]")
        ' A batch for item a with sales rate 140 is inserted directly so that the scan has a code
        ' to find; its code is B followed by its id.
        db.ExecuteQuery("INSERT INTO [tblBatch]([BatchId],[BatchType],[AN],[BatchCode],[ItemID],[PRate],[CRate],[SRate],[MRP],[Active]) VALUES (@p0,'Normal',@p0,@p1,@p2,90,90,140,190,'True')", batch, "B" & batch, PurchaseTests.ItemID(a))
        ' BarCode is a shared setting, set only for this test and reset in Finally so that later
        ' tests in the collection run without it.
        BarCode = True
        Dim f As frmStockJournal = Nothing
        Try
            f = Open(Ui.Main.SalesReturnToolStripMenuItem)
            ' The batch code scanned twice into the entry row's batch cell: a line each, qty 1 at the batch's rate.
            For i As Integer = 1 To 2
                f.grd.Cell(f.grd.Rows - 1, 2).SetFocus()
                ' Setting the text alone, with no KeyUp, is enough for the form to add the line.
                f.grd.Cell(f.grd.Rows - 1, 2).Text = "B" & batch
            Next
            ' Two scans of one code give two lines rather than one of qty 2: row 0, two lines and
            ' the entry row.
            Assert.Equal(4, f.grd.Rows)
            ' 2 x 140 = 280, plus 18% = 50.4, giving 330.40.
            Assert.Equal("330.40", f.lblTotal.Text)
            Dim id As Integer = Save(f, "SalesReturn")
            Assert.NotEqual(0, id)
            Assert.Equal({"2", "280", "330.4"}, PurchaseTests.Rows("SELECT [QtyIN],[Amount],[BillAmount] FROM [tblStockJournal] WHERE [VchID]=@p0", id).Rows(0).ItemArray.Select(Function(x) x.ToString()))
            ' Each history row carries the batch id and the batch code.
            Assert.Equal({batch & " B" & batch & " 1", batch & " B" & batch & " 1"}, Lines("SELECT [BatchId],[BatchCode],[QtyIN] FROM [tblStockHistory] WHERE [VchType]='SalesReturn' AND [RefId]=@p0", id))
            Assert.Equal({"7 Dr 3 280 0", "3 Cr 7 0 280", "22 Dr 3 50.4 0", "3 Cr 22 0 50.4"}, Accounts("SalesReturn", id))
        Finally
            BarCode = False
            If f IsNot Nothing Then f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ASaveWithNoItemLineOrNoQtyIsRefused()
        Dim f As frmStockJournal = Open(Ui.Main.PurchaseReturnToolStripMenuItem)
        ' With no line at all, the save is refused.
        Assert.Equal(0, Save(f, "PurchaseReturn"))
        Assert.Contains("Please enter items to save", Ui.Messages)
        Dim a As String = PurchaseTests.NewItem(18, 100, 150, 200)
        ' A line with qty 0 is also refused, and stock stays at 0.
        AddLine(f, a, 7, 0)
        Assert.Equal(0, Save(f, "PurchaseReturn"))
        Assert.Contains("Qty should be greater than zero", Ui.Messages)
        Assert.Equal(0.0, PurchaseTests.Stock(a))
        ' A save that fails once it has begun (no salesman) leaves no transaction open and the
        ' normal cursor.
        Type(f, 1, 7, "1")
        f.cboSalesMan.SelectedIndex = -1
        Assert.Equal(0, Save(f, "PurchaseReturn"))
        Assert.NotEmpty(Ui.Messages)
        ' Trans.Connection being Nothing is how the test sees that no transaction was left open.
        Assert.True(Trans.Connection Is Nothing)
        Assert.Equal(Cursors.Default, f.Cursor)
        f.Close()
    End Sub
End Class
