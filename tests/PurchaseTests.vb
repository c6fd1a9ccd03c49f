Imports System.Reflection

<Collection("Program")>
Public Class PurchaseTests

    ''' <summary>A new active stock item with a unique code; GST igst %, half CGST and half SGST.</summary>
    Friend Shared Function NewItem(igst As Double, prate As Double, srate As Double, mrp As Double) As String
        ' The id from GetMaxID is used twice, as the ItemID and inside the code, so each code
        ' names exactly one row and ItemID can find it again by code.
        Dim db As New clsdbConnect("")
        Dim id As Integer = db.GetMaxID("[ItemID]", "[tblItemMaster]")
        Dim code As String = "PU" & id
        ' Parameters are reused: @p5 fills both PRate and CRate, @p7 (igst / 2) fills both CGST
        ' and SGST, and @p1 doubles as the BatchCode. With igst 18, for example, the row gets IGST
        ' 18, CGST 9 and SGST 9. Rates are stored tax-exclusive, since SIncl and PIncl are
        ' 'False'.
        db.ExecuteQuery("INSERT INTO [tblItemMaster]([ItemID],[ItemCode],[ItemName],[MRP],[SRate],[PRate],[CRate],[IGST],[CGST],[SGST],[Cess],[CCess],[SIncl],[PIncl],[ItemType],[Expiry],[BarCodeType],[BatchCode],[Active],[BestByDate],[Description],[Mnf],[HSNCode]) " &
                        "VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p5,@p6,@p7,@p7,0,0,'False','False','STOCK ITEM','False','MNF',@p1,'True','','','','')", id, code, "ITEM " & code, mrp, srate, prate, igst, igst / 2)
        Return code
    End Function

    ''' <summary>A new party of that group (SUPPLIER or CUSTOMER) in the company's state; its name.</summary>
    Friend Shared Function NewParty(group As String) As String
        Dim db As New clsdbConnect("")
        Dim id As Integer = db.GetMaxID("[LedgerID]", "[tblLedger]")
        Dim name As String = group & " " & id
        ' @p1 is used as both the ledger name and its alias. The party starts at a zero Cr opening
        ' balance with no GSTIN, in GCompanyState.
        db.ExecuteQuery("INSERT INTO [tblLedger]([LedgerID],[LedgerName],[AliasName],[AccountGroup],[Type],[OpBalance],[State],[GSTIN],[Active]) VALUES (@p0,@p1,@p1,@p2,'Cr',0,@p3,'','True')", id, name, group, GCompanyState)
        Return name
    End Function

    Friend Shared Function ItemID(code As String) As Integer
        ' The code goes into the SQL text as it stands, so this expects a code built by NewItem.
        ' CInt needs the lookup to find a row.
        Return CInt(Ui.Value("SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]='" & code & "'"))
    End Function

    Friend Shared Function Stock(code As String) As Double
        ' The sum covers every history row of the item, whatever voucher made it. Val turns a
        ' result that is not a number into 0, which the tests compare with 0.0 for an item that
        ' has never moved.
        Return Val(Ui.Value("SELECT SUM([QtyIN]-[QtyOut]) FROM [tblStockHistory] WHERE [ItemID]=" & ItemID(code)))
    End Function

    ''' <summary>
    ''' Inside this class this Rows shadows Ui.Rows and returns the whole DataTable, not an array of
    ''' rows.
    ''' </summary>
    Friend Shared Function Rows(sql As String, ParamArray values() As Object) As DataTable
        Return New clsdbConnect("").GetDataTable(sql, values)
    End Function

    Private Shared Function Open(item As ToolStripMenuItem) As frmPurchase
        ' A purchase window opened earlier and still open is left out by this snapshot.
        Dim before = Ui.Main.MdiChildren.OfType(Of frmPurchase).ToList()
        ' Every purchase kind goes through the one Purchase_Click handler, with the menu item
        ' passed as the sender. That is how the tests open orders, receipt notes, local purchases
        ' and service receipts.
        Ui.Raise(Ui.Main, "Purchase_Click", item, EventArgs.Empty)
        Ui.Pump()
        ' Single fails unless exactly one new purchase window appeared.
        Return Ui.Main.MdiChildren.OfType(Of frmPurchase).Except(before).Single()
    End Function

    ''' <summary>The item picked in the item search (which hands it back through ThirdParty) on the entry row, then its qty typed.</summary>
    Private Shared Sub AddLine(f As frmPurchase, code As String, qty As Double)
        ' The entry row is the last grid row, and column 2 is where the item is picked.
        f.grd.Cell(f.grd.Rows - 1, 2).SetFocus()
        f.ThirdParty(code)
        ' Column 6 holds the qty. The row is the one the pick left active rather than an assumed
        ' index.
        f.grd.Cell(f.grd.ActiveCell.Row, 6).Text = qty.ToString()
        ' The totals the tests check after AddLine depend on this handler running. Keys.D0 is
        ' passed whatever qty was written.
        Ui.Raise(f, "grd_KeyUp", f.grd, New KeyEventArgs(Keys.D0))
    End Sub

    ''' <summary>Saves through the toolbar; the VchID of the voucher saved under that number, 0 when none.</summary>
    Private Shared Function Save(f As frmPurchase) As Integer
        ' The number is read before the click, so the lookup uses the number the voucher is saved
        ' under.
        Dim no As String = f.txtInvNo.Text
        ' Clearing first means the tests' message asserts see only what this save raised.
        Ui.Messages.Clear()
        f.SaveToolStripButton.PerformClick()
        ' VchType is part of the match, so a voucher of another kind with the same number is not
        ' taken. A refused save finds no row, and Val then gives 0.
        Return Val(New clsdbConnect("").GetValue("SELECT [VchID] FROM [tblPurchase] WHERE [VchType]='" & f.VchType & "' AND [VchNo]='" & no & "'"))
    End Function

    Private Shared Function Count(table As String, where As String, id As Integer) As Integer
        ' The where text must end in a comparison that the id completes, for example "[VchID]="
        ' and 42 give WHERE [VchID]=42.
        Return CInt(Ui.Value("SELECT COUNT(*) FROM [" & table & "] WHERE " & where & id))
    End Function

    <Fact>
    Public Sub APurchaseOfTwoItemsRaisesStockAndIsFoundAgainAndEdited()
        Dim a As String = NewItem(18, 100, 150, 200)
        Dim b As String = NewItem(5, 40, 60, 70)
        Dim f As frmPurchase = Open(Ui.Main.PurchaseToolStripMenuItem)
        AddLine(f, a, 2)
        AddLine(f, b, 5)
        ' 2 x 100 + 18% and 5 x 40 + 5%, cash, in the company's state.
        Assert.Equal("446.00", f.lblTotal.Text)
        ' The id is the VchID of the saved voucher. The asserts that follow check its header,
        ' details, stock history and accounts against it.
        Dim id As Integer = Save(f)
        Assert.Empty(Ui.Messages)
        Assert.NotEqual(0, id)
        Assert.Equal(2.0, Stock(a))
        Assert.Equal(5.0, Stock(b))
        Dim h As DataRow = Rows("SELECT * FROM [tblPurchase] WHERE [VchID]=@p0", id).Rows(0)
        ' Qty 7 is 2 + 5. Gross 400 is 200 + 200. Tax 46 is 36 + 10, split evenly into 23 CGST and
        ' 23 SGST, so the bill is 400 + 46 = 446.
        Assert.Equal({"7", "400", "23", "23", "46", "446", "101", "Cash"}, {h("Qty"), h("GrossAmt"), h("CGSTAmt"), h("SGSTAmt"), h("TaxAmt"), h("BillAmount"), h("LedgerID"), h("MOP")}.Select(Function(x) x.ToString()))
        Dim d As DataTable = Rows("SELECT [ItemID],[Qty],[PRate],[TaxAmount],[NetAmt] FROM [tblPurchaseDetails] WHERE [VchID]=@p0 ORDER BY [SlNo]", id)
        ' Line one is 2 × 100 = 200 with 18% tax of 36, net 236. Line two is 5 × 40 = 200 with 5%
        ' tax of 10, net 210.
        Assert.Equal({ItemID(a) & " 2 100 36 236", ItemID(b) & " 5 40 10 210"}, d.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
        Dim s As DataTable = Rows("SELECT [ItemID],[QtyIN],[QtyOut],[PRate] FROM [tblStockHistory] WHERE [VchType]='Purchase' AND [RefId]=@p0 ORDER BY [StockHisId]", id)
        ' Stock comes in at the purchase rate, one history row per detail line.
        Assert.Equal({ItemID(a) & " 2 0 100", ItemID(b) & " 5 0 40"}, s.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
        ' Purchase 400 and GST paid 46, each a Dr/Cr pair against cash.
        Dim acc As DataTable = Rows("SELECT [DrLID],[DrCr],[CrLID],[AmountD],[AmountC] FROM [tblAccounts] WHERE [TrType]='Purchase' AND [VchId]=@p0 ORDER BY [AccountID]", id)
        ' Four rows: each amount is posted as a Dr row and its mirrored Cr row.
        Assert.Equal({"6 Dr 3 400 0", "3 Cr 6 0 400", "23 Dr 3 46 0", "3 Cr 23 0 46"}, acc.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))

        ' Found again with "<" and the first line raised to 3.
        f.btnPrev.PerformClick()
        ' "<" brings the saved voucher back into the form, matched on its number.
        Assert.Equal(h("VchNo").ToString(), f.txtInvNo.Text)
        Assert.Equal("446.00", f.lblTotal.Text)
        f.grd.Cell(1, 6).SetFocus()
        f.grd.Cell(1, 6).Text = "3"
        Ui.Raise(f, "grd_KeyUp", f.grd, New KeyEventArgs(Keys.D3))
        ' The first line becomes 3 × 100 = 300 plus 54 tax = 354, and 354 + 210 = 564.
        Assert.Equal("564.00", f.lblTotal.Text)
        ' Getting the same VchID back shows the save edited the voucher instead of adding a new
        ' one.
        Assert.Equal(id, Save(f))
        Assert.Empty(Ui.Messages)
        ' Stock of a is 3, not 2 + 3, and there are still two history rows. The edit replaces the
        ' voucher's earlier movements rather than adding to them.
        Assert.Equal(3.0, Stock(a))
        Assert.Equal(5.0, Stock(b))
        Assert.Equal("564", Ui.Value("SELECT [BillAmount] FROM [tblPurchase] WHERE [VchID]=" & id))
        Assert.Equal(2, Count("tblPurchaseDetails", "[VchID]=", id))
        Assert.Equal(2, Count("tblStockHistory", "[VchType]='Purchase' AND [RefId]=", id))
        ' Gross 500 is 300 + 200 and tax 64 is 54 + 10, still spread over only four account rows.
        Assert.Equal("500 64", Ui.Value("SELECT CONCAT(SUM(CASE WHEN [DrLID]=6 THEN [AmountD] ELSE 0 END),' ',SUM(CASE WHEN [DrLID]=23 THEN [AmountD] ELSE 0 END)) FROM [tblAccounts] WHERE [TrType]='Purchase' AND [VchId]=" & id))
        Assert.Equal(4, Count("tblAccounts", "[TrType]='Purchase' AND [VchId]=", id))
        f.Close()
    End Sub

    <Fact>
    Public Sub AnOrderAndACreditPurchaseNeedTheirSupplier()
        Dim a As String = NewItem(12, 50, 80, 90)
        Dim supplier As String = NewParty("SUPPLIER")

        Dim po As frmPurchase = Open(Ui.Main.PurchaseOrderToolStripMenuItem)
        AddLine(po, a, 4)
        ' Without a party the order is refused and nothing is saved, so Save returns 0.
        Assert.Equal(0, Save(po))
        Assert.Contains("You must select a Party for Purchase Order", Ui.Messages)
        ' Selecting by exact text picks the party NewParty just made.
        po.cboParty.SelectedIndex = po.cboParty.FindStringExact(supplier)
        Dim id As Integer = Save(po)
        Assert.NotEqual(0, id)
        Assert.Equal(supplier, Ui.Value("SELECT [Party] FROM [tblPurchase] WHERE [VchID]=" & id))
        Assert.Equal(1, Count("tblPurchaseDetails", "[VchID]=", id))
        ' An order moves no stock and posts nothing.
        Assert.Equal(0, Count("tblStockHistory", "[VchType]='PurchaseOrder' AND [RefId]=", id))
        Assert.Equal(0, Count("tblAccounts", "[TrType]='PurchaseOrder' AND [VchId]=", id))
        ' An order of 4 leaves the item's stock at 0.
        Assert.Equal(0.0, Stock(a))
        po.Close()

        Dim f As frmPurchase = Open(Ui.Main.PurchaseToolStripMenuItem)
        ' The mode of payment is set to Credit before the line is added.
        f.cboMOP.Text = "Credit"
        AddLine(f, a, 1)
        Assert.Equal(0, Save(f))
        Assert.Contains("You must select a Party for Credit Purchase", Ui.Messages)
        f.cboParty.SelectedIndex = f.cboParty.FindStringExact(supplier)
        id = Save(f)
        Assert.NotEqual(0, id)
        ' The supplier, not cash, is credited.
        Dim sid As String = Ui.Value("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='" & supplier & "'")
        Dim acc As DataTable = Rows("SELECT [DrLID],[DrCr],[CrLID],[AmountD],[AmountC],[Particulars1] FROM [tblAccounts] WHERE [TrType]='Purchase' AND [VchId]=@p0 ORDER BY [AccountID]", id)
        ' One item at 50 with 12% tax gives 50 and 6. Each amount is posted against the supplier's
        ' ledger, and the Cr rows carry the supplier's name in Particulars1.
        Assert.Equal({"6 Dr " & sid & " 50 0 PURCHASE", sid & " Cr 6 0 50 " & supplier, "23 Dr " & sid & " 6 0 GST PAID", sid & " Cr 23 0 6 " & supplier}, acc.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
        f.Close()
    End Sub

    <Fact>
    Public Sub AReceiptNoteMovesStockWithoutAccountsAndLocalAndServicePurchasesSave()
        ' A zero-tax item keeps the sums below plain qty counts.
        Dim a As String = NewItem(0, 10, 15, 20)
        Dim f As frmPurchase = Open(Ui.Main.ReceiptNoteToolStripMenuItem)
        AddLine(f, a, 6)
        Dim id As Integer = Save(f)
        Assert.NotEqual(0, id)
        Assert.Equal(6.0, Stock(a))
        ' The receipt note raised stock by 6, but posted nothing to the accounts.
        Assert.Equal(0, Count("tblAccounts", "[TrType]='ReceiptNote' AND [VchId]=", id))
        f.Close()

        f = Open(Ui.Main.LocalPurchaseToolStripMenuItem)
        AddLine(f, a, 2)
        id = Save(f)
        Assert.NotEqual(0, id)
        ' The voucher is stored with type LocalPurchase and a header Qty of 2.
        Assert.Equal("LocalPurchase 2", Ui.Value("SELECT CONCAT([VchType],' ',[Qty]) FROM [tblPurchase] WHERE [VchID]=" & id))
        Assert.Equal(1, Count("tblPurchaseDetails", "[VchID]=", id))
        f.Close()

        f = Open(Ui.Main.ServiceReceiptToolStripMenuItem)
        AddLine(f, a, 1)
        id = Save(f)
        Assert.NotEqual(0, id)
        Assert.Equal(1, Count("tblPurchaseDetails", "[VchID]=", id))
        ' Neither the local purchase nor the service receipt moves stock.
        Assert.Equal(6.0, Stock(a))
        f.Close()
    End Sub

    <Fact>
    Public Sub ASaveWithNoItemLineOrNoQtyIsRefused()
        Dim f As frmPurchase = Open(Ui.Main.PurchaseToolStripMenuItem)
        ' A blank window is refused before anything is written.
        Assert.Equal(0, Save(f))
        Assert.Contains("Please enter items to save", Ui.Messages)
        Dim a As String = NewItem(18, 100, 150, 200)
        ' A line with qty 0 is refused too, and no stock moves.
        AddLine(f, a, 0)
        Assert.Equal(0, Save(f))
        Assert.Contains("Qty should be greater than zero", Ui.Messages)
        Assert.Equal(0.0, Stock(a))
        ' A save that fails once it has begun (no salesman) leaves no transaction open and the
        ' normal cursor.
        f.grd.Cell(1, 6).Text = "1"
        ' With qty 1 the line is valid, and clearing the salesman makes the save fail after it has
        ' begun.
        f.cboSalesMan.SelectedIndex = -1
        Assert.Equal(0, Save(f))
        Assert.NotEmpty(Ui.Messages)
        ' Trans.Connection being Nothing shows the failed save left no transaction open.
        Assert.True(Trans.Connection Is Nothing)
        Assert.Equal(Cursors.Default, f.Cursor)
        f.Close()
    End Sub

    ''' <summary>An item of a combo cell picked as the user picks it (the grid raises ComboClick).</summary>
    Private Shared Sub Pick(g As FlexCell.Grid, row As Integer, col As Integer, text As String)
        g.Cell(row, col).SetFocus()
        ' BeginEdit and EndEdit are private to the grid, so they are reached by reflection.
        ' EndEdit gets True and the picked text's index in that column's combo list.
        g.GetType().GetMethod("BeginEdit", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, Nothing)
        g.GetType().GetMethod("EndEdit", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, New Object() {True, g.ComboBox(col).FindStringExact(text)})
    End Sub

    <Fact>
    Public Sub WithBarcodesAPurchaseMakesItsBatchAndAPickedBatchBringsItsRates()
        Dim a As String = NewItem(0, 100, 150, 200)
        ' Only a Normal barcode type makes the purchase create a batch of its own.
        Call New clsdbConnect("").ExecuteQuery("UPDATE [tblItemMaster] SET [BarCodeType]='Normal' WHERE [ItemCode]=@p0", a)
        ' BarCode is a global switch, so it is reset in Finally to keep other tests from seeing
        ' it.
        BarCode = True
        Dim f As frmPurchase = Nothing
        Try
            f = Open(Ui.Main.PurchaseToolStripMenuItem)
            ' A Normal item gets a new batch code of its own.
            AddLine(f, a, 4)
            ' Column 5 holds the batch code the purchase filled in for the line.
            Dim code As String = f.grd.Cell(1, 5).Text
            Assert.NotEqual("", code)
            Dim id As Integer = Save(f)
            Assert.NotEqual(0, id)
            ' The new batch keeps the voucher's rates: PRate 100, SRate 150 and MRP 200.
            Assert.Equal({ItemID(a) & " Normal 100 150 200"}, Rows("SELECT [ItemID],[BatchType],[PRate],[SRate],[MRP] FROM [tblBatch] WHERE [BatchCode]=@p0", code).Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
            Assert.Equal(code & " 4", Ui.Value("SELECT CONCAT([BatchCode],' ',[QtyIN]) FROM [tblStockHistory] WHERE [VchType]='Purchase' AND [RefId]=" & id))

            ' The next purchase restocks that batch: picked from the batch list, it brings the batch's rates.
            Call New clsdbConnect("").ExecuteQuery("UPDATE [tblBatch] SET [SRate]=155,[MRP]=210 WHERE [BatchCode]=@p0", code)
            AddLine(f, a, 2)
            Pick(f.grd, 1, 5, code)
            Assert.Equal(code, f.grd.Cell(1, 5).Text)
            ' Columns 10 and 11 now show the batch's changed SRate 155 and MRP 210, not the item's
            ' 150 and 200.
            Assert.Equal({"155", "210"}, {f.grd.Cell(1, 10).Text, f.grd.Cell(1, 11).Text})
            id = Save(f)
            Assert.NotEqual(0, id)
            ' Still one batch for the item: the second purchase restocked it instead of making
            ' another.
            Assert.Equal(1, CInt(Ui.Value("SELECT COUNT(*) FROM [tblBatch] WHERE [ItemID]=" & ItemID(a))))
            Assert.Equal("155", Ui.Value("SELECT [SRate] FROM [tblBatch] WHERE [BatchCode]='" & code & "'"))
            ' The batch's stock in is 4 + 2 = 6.
            Assert.Equal(6.0, Val(Ui.Value("SELECT SUM([QtyIN]) FROM [tblStockHistory] WHERE [BatchCode]='" & code & "'")))
        Finally
            BarCode = False
            If f IsNot Nothing Then f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TheLabelsOfASavedPurchasePrintToThePdfPrinter()
        Dim a As String = NewItem(18, 100, 150, 200)
        Dim f As frmPurchase = Open(Ui.Main.PurchaseToolStripMenuItem)
        Try
            f.cboPrinter.Text = "PDF"
            ' Auto print makes the save itself send the labels to the printer chosen above.
            f.chkAutoPrint.Checked = True
            AddLine(f, a, 3)
            ' The folder is listed before the save so NewPdf can tell the new printout from older
            ' files.
            Dim before As String() = Directory.GetFiles(PdfDir)
            Assert.NotEqual(0, Save(f))
            Assert.Empty(Ui.Messages)
            ' The label file as BarcodePrint fills Resources\BarcodeTemplate.ini for the line.
            Dim label As String() = File.ReadAllLines("C:\TSDATA\Data\BarcodePrint.txt")
            Assert.Equal("ITEM " & a, label(0).Trim())
            Assert.Contains("Price: 150 ", label)
            Assert.Contains("MRP  : 200 ", label)
            ' The packed date is LoginDate written as dd-MMM-yyyy.
            Assert.Contains("PKD  : " & LoginDate.ToString("dd-MMM-yyyy") & " ", label)
            Assert.Contains("Qty  : 3", label)
            ' NewPdf waits up to 20 seconds for a complete PDF and gives Nothing if none arrives.
            Assert.NotNull(NewPdf(before))
        Finally
            ' The choice is kept for the next purchase window: leave it off for the other tests.
            f.chkAutoPrint.Checked = False
            ' The window is closed in Finally even when an assert failed.
            f.Close()
        End Try
    End Sub
End Class
