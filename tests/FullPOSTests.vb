''' <summary>
''' The full POS (frmFullPOS) with its kitchen orders, cash desk, bill list and customer
''' display, opened from the main window's POS item (the full POS is on by default).
''' </summary>
<Collection("Program")>
Public Class FullPOSTests

    Private Shared Function OpenFullPOS() As frmFullPOS
        ' The test needs the full POS on; with it off, this menu item opens a different window.
        Assert.True(GFullPOS)
        ' A screen-sized window of its own, not a child of the main window.
        Dim before = Application.OpenForms.Cast(Of Form).ToList()
        Ui.Main.POSToolStripMenuItem.PerformClick()
        Ui.Pump()
        ' The POS is not an MDI child, so it is found among all open forms; comparing with the
        ' list taken before the click picks the window just opened even if an older one is still
        ' open.
        Dim f = Application.OpenForms.OfType(Of frmFullPOS)().First(Function(x) Not before.Contains(x))
        ' Its tables, waiters and printers are filled in the background.
        Dim until As Date = Now.AddSeconds(10)
        ' Waits at most ten seconds for the background fill; after that the test goes on even if
        ' bw is still busy.
        Do While f.bw.IsBusy AndAlso Now < until
            Application.DoEvents()
        Loop
        Ui.Pump()
        ' The window keeps these choices between openings: each test makes its own.
        f.chkAutoPrint.Checked = False
        f.chkKOTAutoPrint.Checked = False
        f.chkBillCopytoKOT.Checked = False
        f.chkClosedBill.Checked = True
        f.cboKOTCopy.SelectedIndex = 0
        f.cboKOTPrinter.Text = "PDF"
        f.cboPrinter.Text = "PDF"
        Return f
    End Function

    ''' <summary>
    ''' Both bills and kitchen orders are saved through btnSave1; Ui.Pump runs before the caller
    ''' checks the outcome.
    ''' </summary>
    Private Shared Sub Save(f As frmFullPOS)
        f.btnSave1.PerformClick()
        Ui.Pump()
    End Sub

    <Fact>
    Public Sub AKitchenOrderIsBilledAtItsTableInCashThenMixedAndReopenedFromTheBillList()
        Ui.Messages.Clear()
        Dim u As String = Unique("F")
        Dim cat As Integer = NewCategory("CAT " & u)
        ' The amounts trace as a price and a tax percent: A once at 100 with 5 percent and B twice
        ' at 50 with none give 200 before tax and 205 on the bill.
        Dim a As Integer = NewItem("FA" & u, cat, 100, 5)
        Dim b As Integer = NewItem("FB" & u, cat, 50, 0)
        Dim table As Integer = NewTable("T" & u)

        Dim f = OpenFullPOS()
        ' The kitchen order: KOT, the table, two items; printed on saving.
        f.btnKOT.PerformClick()
        Click(f.flpTable, "T" & u)
        Click(f.flpCategory, "CAT " & u)
        Click(f.flpItem, "NAME FA" & u)
        Click(f.flpItem, "NAME FB" & u)
        Click(f.flpItem, "NAME FB" & u)
        ' The grid has two rows besides its item lines, so two lines give 4 rows here and one line
        ' gives 3 on the second display.
        Assert.Equal(4, f.grdKOT.Rows)
        ' The kitchen order's total leaves out the tax: 100 + 2 × 50 = 200.
        Assert.Equal("200.00", f.lblTotal.Text)
        f.chkKOTAutoPrint.Checked = True
        f.cboKOTPrintScheme.Text = "Order Print"
        f.txtNarration.Text = u
        ' The file list is taken before saving so NewPdf can find the one file the order print
        ' adds.
        Dim before As String() = Directory.GetFiles(PdfDir)
        Save(f)
        Assert.Empty(Ui.Messages)
        Assert.NotNull(NewPdf(before))
        ' The narration, unique per run, picks this order's row out of all those in tblOrder.
        Dim kot = Rows("SELECT [OrderId],[VchType],[TableId],[Table],[Qty],[Total],[Processed],[Cancelled] FROM [tblOrder] WHERE [Narration]=@p0", u).Single()
        Dim orderId As Integer = kot("OrderId")
        Assert.Equal("KOT", kot("VchType").ToString)
        Assert.Equal(table, CInt(kot("TableId")))
        Assert.Equal(3.0, Amount(kot, "Qty"))
        Assert.Equal(200.0, Amount(kot, "Total"))
        Assert.Equal("False", kot("Processed").ToString)
        ' The second click on B adds to its line rather than opening a new one: A has 1 at 100,
        ' and B has 2 at 50.
        Assert.Equal({a & " 1 100", b & " 2 50"}, Rows("SELECT [ItemId],[Qty],[Rate] FROM [tblOrderDetails] WHERE [OrderId]=@p0 ORDER BY [SlNo]", orderId).Select(Function(r) r("ItemId").ToString & " " & Amount(r, "Qty") & " " & Amount(r, "Rate")).ToArray())

        ' The table's bill takes the order, paid in cash.
        f.btnKOT.PerformClick()
        Click(f.flpTable, "T" & u)
        ' Choosing the table in bill mode loads its open kitchen order as bill lines, each
        ' carrying the order id in the KOT column.
        Assert.Equal(4, f.grd.Rows)
        Assert.Equal(orderId.ToString, f.grd.Cell(1, frmFullPOS.KOT).Text)
        ' The bill adds A's 5 percent tax: 200 + 5 = 205.
        Assert.Equal("205.00", f.lblTotal.Text)
        f.rdoCash.Checked = True
        Save(f)
        Assert.Empty(Ui.Messages)
        Dim inv = Rows("SELECT [InvId],[InvNo],[MOP],[TaxType],[Qty],[TaxAmt],[BillAmt],[Cash],[OrderList],[Processed] FROM [tblSales] WHERE [VchType]='POS' AND [TableList]=@p0", "T" & u).Single()
        Dim id As Integer = inv("InvId")
        Assert.Equal("Cash", inv("MOP").ToString)
        Assert.Equal("GST", inv("TaxType").ToString)
        Assert.Equal(5.0, Amount(inv, "TaxAmt"))
        Assert.Equal(205.0, Amount(inv, "BillAmt"))
        Assert.Equal(205.0, Amount(inv, "Cash"))
        Assert.Equal("True", inv("Processed").ToString)
        Assert.Equal({a & " 1 5 105", b & " 2 0 100"}, Rows("SELECT [ItemId],[Qty],[TaxAmount],[NetAmt] FROM [tblSalesDetails] WHERE [InvId]=@p0 ORDER BY [SlNo]", id).Select(Function(r) r("ItemId").ToString & " " & Amount(r, "Qty") & " " & Amount(r, "TaxAmount") & " " & Amount(r, "NetAmt")).ToArray())
        ' Billing takes stock out: 9 of A and 8 of B remain here, and the edit below, which bills
        ' one more A, leaves 7.
        Assert.Equal({9.0, 8.0}, {Stock(a), Stock(b)})
        ' Each posting has a debit row and its mirror credit row: ledger 3 against 5 for the 200
        ' before tax, and against 22 for the 5 of tax.
        Assert.Equal({"3 Dr 5 200 0", "5 Cr 3 0 200", "3 Dr 22 5 0", "22 Cr 3 0 5"}, Postings("POS", id))
        ' The order is closed: it leaves the table.
        Assert.Equal("True", Ui.Value("SELECT [Processed] FROM [tblOrder] WHERE [OrderId]=" & orderId))
        Click(f.flpTable, "T" & u)
        ' The billed order is closed, so the table no longer lists it among its kitchen orders.
        Assert.Equal(0, f.clbKOT.Items.Count)

        ' Once mixed: 50 of a bill of 105 by card at the cash desk.
        Click(f.flpCategory, "CAT " & u)
        Click(f.flpItem, "NAME FA" & u)
        f.rdoMixed.Checked = True
        f.txtNarration.Text = "M" & u
        ' The Mixed payment opens the cash desk on saving; this handler answers it with 50 by
        ' card.
        Ui.OnDialog = Sub(d)
                          Dim cd As frmCashDesk = d
                          cd.txtCard.Text = "50"
                          cd.btnOK.PerformClick()
                      End Sub
        Save(f)
        ' Ui.OnDialog is cleared once used, so Nothing here shows that the cash desk did open.
        Assert.Null(Ui.OnDialog)
        Assert.Empty(Ui.Messages)
        Dim mixed = Rows("SELECT [InvId],[MOP],[BillAmt],[Cash],[CardAmount],[BankLedgerId],[PayMethod] FROM [tblSales] WHERE [VchType]='POS' AND [Narration]=@p0", "M" & u).Single()
        Assert.Equal("Mixed", mixed("MOP").ToString)
        ' Cash takes what the card leaves: 105 − 50 = 55.
        Assert.Equal(55.0, Amount(mixed, "Cash"))
        Assert.Equal(50.0, Amount(mixed, "CardAmount"))
        Assert.Equal(4, CInt(mixed("BankLedgerId")))
        ' Ledger 3 gets 50 of the taxable amount and all 5 of tax, 55 in all, and ledger 4, the
        ' bank ledger stored on the bill, gets 50 against sales.
        Assert.Equal({"3 Dr 5 50 0", "5 Cr 3 0 50", "4 Dr 5 50 0", "5 Cr 4 0 50", "3 Dr 22 5 0", "22 Cr 3 0 5"}, Postings("POS", CInt(mixed("InvId"))))

        ' The bill list brings the cash bill back for editing: one more of A.
        Dim no As String = inv("InvNo").ToString
        f.btnBillList.PerformClick()
        Click(f.flp, no)
        Assert.Equal(4, f.grd.Rows)
        Assert.Equal("205.00", f.lblTotal.Text)
        f.grd.Cell(1, frmFullPOS.Qty).SetFocus()
        ' With the focus in A's quantity cell, plus adds one A: 205 + 105 = 310.
        f.btnPLUS.PerformClick()
        Assert.Equal("310.00", f.lblTotal.Text)
        Save(f)
        Assert.Empty(Ui.Messages)
        inv = Rows("SELECT [InvId],[BillAmt],[TaxAmt] FROM [tblSales] WHERE [VchType]='POS' AND [TableList]=@p0", "T" & u).Single()
        ' The edit keeps the bill's InvId: the saved bill is updated, not added again.
        Assert.Equal(id, CInt(inv("InvId")))
        Assert.Equal(310.0, Amount(inv, "BillAmt"))
        Assert.Equal({7.0, 8.0}, {Stock(a), Stock(b)})
        ' The postings are rewritten for the new amounts: 2 × 100 + 2 × 50 = 300 before tax, and 2
        ' × 5 = 10 of tax.
        Assert.Equal({"3 Dr 5 300 0", "5 Cr 3 0 300", "3 Dr 22 10 0", "22 Cr 3 0 10"}, Postings("POS", id))
        ' Edited again with bills kept open, its postings are replaced, not added to.
        f.chkClosedBill.Checked = False
        f.btnBillList.PerformClick()
        ' The button toggles the list, so if this click hid it, a second click shows it again.
        If Not f.flp.Visible Then f.btnBillList.PerformClick()
        Click(f.flp, no)
        Save(f)
        f.chkClosedBill.Checked = True
        Assert.Empty(Ui.Messages)
        ' Unchanged after a second save, so the old postings were removed before the new ones were
        ' written.
        Assert.Equal({"3 Dr 5 300 0", "5 Cr 3 0 300", "3 Dr 22 10 0", "22 Cr 3 0 10"}, Postings("POS", id))
        f.chkKOTAutoPrint.Checked = False
        f.Close()
    End Sub

    <Fact>
    Public Sub TheSecondDisplayShowsTheBillLinesAndTotals()
        Dim u As String = Unique("D")
        Dim cat As Integer = NewCategory("CAT " & u)
        NewItem("DA" & u, cat, 100, 5)
        NewItem("DB" & u, cat, 50, 0)
        ' The second display is a global switch; the old value is restored in Finally, so other
        ' tests see the setting they started with.
        Dim old As Boolean = GSecondDisplay
        GSecondDisplay = True
        Dim f As frmFullPOS = Nothing
        Try
            f = OpenFullPOS()
            Dim d As frmSecondDisplay = Ui.Forms.frmSecondDisplay
            Assert.True(d.Visible)
            ' The display is a top-level window of its own, not a child of the main window.
            Assert.Null(d.MdiParent)
            Click(f.flpCategory, "CAT " & u)
            Click(f.flpItem, "NAME DA" & u)
            Click(f.flpItem, "NAME DB" & u)
            Click(f.flpItem, "NAME DB" & u)
            Assert.Equal(0, d.tabMain.SelectedIndex)
            Assert.Equal(4, d.grd.Rows)
            ' Columns read here: 1 name, 2 quantity, 4 rate, 12 tax and 13 line total; A's line is
            ' 100 + 5 = 105.
            Assert.Equal({"NAME DA" & u, "1", "100", "5.00", "105.00"}, {d.grd.Cell(1, 1).Text, d.grd.Cell(1, 2).Text, d.grd.Cell(1, 4).Text, d.grd.Cell(1, 12).Text, d.grd.Cell(1, 13).Text})
            Assert.Equal({"NAME DB" & u, "2", "0.00", "100.00"}, {d.grd.Cell(2, 1).Text, d.grd.Cell(2, 2).Text, d.grd.Cell(2, 12).Text, d.grd.Cell(2, 13).Text})
            ' Totals: quantity 1 + 2 = 3, taxable 100 (only A has tax), tax 5, total 205.
            Assert.Equal({"3.00", "100.00", "5.00", "205.00"}, {d.lblQty.Text, d.lblTaxableAmt.Text, d.lblTaxAmt.Text, d.lblTotal.Text})
            ' A line removed from the bill leaves the display too.
            f.grd.Cell(1, frmFullPOS.Qty).SetFocus()
            ' The focused line is A's, so removing it leaves B's 2 × 50 = 100 alone on both
            ' screens.
            f.btnRemove.PerformClick()
            Assert.Equal(3, d.grd.Rows)
            Assert.Equal("NAME DB" & u, d.grd.Cell(1, 1).Text)
            Assert.Equal("100.00", d.lblTotal.Text)
        Finally
            If f IsNot Nothing Then f.Close()
            Ui.Forms.frmSecondDisplay.Close()
            GSecondDisplay = old
        End Try
    End Sub

    <Fact>
    Public Sub ATablesKitchenOrderLoadsOntoTheSecondDisplayAndAnotherTableStartsTheBillAgain()
        Ui.Messages.Clear()
        Dim u As String = Unique("S")
        Dim cat As Integer = NewCategory("CAT " & u)
        Dim a As Integer = NewItem("SA" & u, cat, 100, 5)
        Dim b As Integer = NewItem("SB" & u, cat, 50, 0)
        Dim t1 As Integer = NewTable("S1" & u), t2 As Integer = NewTable("S2" & u)
        ' Single-table kitchen orders are switched on with the display, so that choosing a table
        ' loads that table's order alone.
        Dim old As Boolean = GSecondDisplay, oneTable As Boolean = GSingleTableKOT
        GSecondDisplay = True
        GSingleTableKOT = True
        Dim f As frmFullPOS = Nothing
        Try
            f = OpenFullPOS()
            Dim d As frmSecondDisplay = Ui.Forms.frmSecondDisplay
            ' Kitchen orders: two lines for the second table, one for the first.
            f.btnKOT.PerformClick()
            ' Each entry gives a table followed by the items to click for it, and each order is
            ' saved before the next table is chosen.
            For Each order In {({"S2", "NAME SA", "NAME SB"}), ({"S1", "NAME SA"})}
                Click(f.flpTable, order(0) & u)
                Click(f.flpCategory, "CAT " & u)
                For Each item In order.Skip(1)
                    Click(f.flpItem, item & u)
                Next
                Save(f)
            Next
            f.btnKOT.PerformClick()
            ' Each table gets exactly one kitchen order here, so Single finds it.
            Dim orderOf = Function(t As Integer) Rows("SELECT [OrderNo],[Processed] FROM [tblOrder] WHERE [TableId]=@p0", t).Single()

            ' The second table's order, then the first table's: the display follows the bill.
            Click(f.flpTable, "S2" & u)
            Assert.Equal(4, d.grd.Rows)
            ' The second table's bill is A's 105 plus B's 50 = 155.
            Assert.Equal({"NAME SA" & u, "NAME SB" & u, "155.00"}, {d.grd.Cell(1, 1).Text, d.grd.Cell(2, 1).Text, d.lblTotal.Text})
            Click(f.flpTable, "S1" & u)
            ' Moving to the first table replaces the bill instead of adding to it: one line, 105.
            Assert.Equal(3, d.grd.Rows)
            Assert.Equal({"NAME SA" & u, "105.00"}, {d.grd.Cell(1, 1).Text, d.lblTotal.Text})
            f.rdoCash.Checked = True
            Save(f)
            Dim inv = Rows("SELECT [OrderList],[BillAmt] FROM [tblSales] WHERE [VchType]='POS' AND [TableList]=@p0", "S1" & u).Single()
            ' The bill lists only the first table's order number, and only that order is closed;
            ' the second stays open.
            Assert.Equal(orderOf(t1)("OrderNo").ToString, inv("OrderList").ToString)
            Assert.Equal(105.0, Amount(inv, "BillAmt"))
            Assert.Equal({"True", "False"}, {orderOf(t1)("Processed").ToString, orderOf(t2)("Processed").ToString})

            ' The second table's order billed in its turn, with both lines.
            Click(f.flpTable, "S2" & u)
            Assert.Equal(4, d.grd.Rows)
            Save(f)
            Assert.Empty(Ui.Messages)
            Dim id = Rows("SELECT [InvId] FROM [tblSales] WHERE [VchType]='POS' AND [TableList]=@p0", "S2" & u).Single()("InvId")
            ' Both lines of the second table's order reach its bill, one of each item.
            Assert.Equal({a & " 1", b & " 1"}, Rows("SELECT [ItemId],[Qty] FROM [tblSalesDetails] WHERE [InvId]=@p0 ORDER BY [SlNo]", id).Select(Function(r) r("ItemId").ToString & " " & Amount(r, "Qty")).ToArray())
            Assert.Equal("True", orderOf(t2)("Processed").ToString)
        Finally
            If f IsNot Nothing Then f.Close()
            Ui.Forms.frmSecondDisplay.Close()
            GSecondDisplay = old
            GSingleTableKOT = oneTable
        End Try
    End Sub

    <Fact>
    Public Sub AKeralaCustomerOfACompanyElsewherePaysIGSTOnAPickedAndAWeighedItem()
        Ui.Messages.Clear()
        Dim u As String = Unique("K")
        Dim cat As Integer = NewCategory("CAT " & u)
        ' Adding 10000 to the next batch id gives a five-character code while that id stays below
        ' 90000, which is the length the scale code below expects.
        Dim code As String = (10000 + New clsdbConnect("").GetMaxID("[BatchId]", "[tblBatch]")).ToString
        NewItem("KA" & u, cat, 100, 12)
        NewItem("KB" & u, cat, 200, 12, code)
        Dim state As String = GCompanyState
        ' A company in Tamil Nadu selling to a Kerala customer is an interstate sale: the full 12
        ' percent goes to IGST, and CGST and SGST stay 0.
        GCompanyState = "Tamil nadu - 33"
        Dim f As frmFullPOS = Nothing
        Try
            f = OpenFullPOS()
            f.cboState.Text = "Kerala - 32"
            Click(f.flpCategory, "CAT " & u)
            Click(f.flpItem, "NAME KA" & u)
            ' A scale code: 222, the five-character batch code, then the weight 01.25.
            f.txtBatchCode.Text = "222" & code & "0125"
            Ui.Pump()
            Assert.Empty(Ui.Messages)
            Assert.Equal({"1", "12", "0", "0"}, {f.grd.Cell(1, frmFullPOS.Qty).Text, f.grd.Cell(1, frmFullPOS.IPer).Text, f.grd.Cell(1, frmFullPOS.CPer).Text, f.grd.Cell(1, frmFullPOS.SPer).Text})
            Assert.Equal({"1.25", "12", "0", "0"}, {f.grd.Cell(2, frmFullPOS.Qty).Text, f.grd.Cell(2, frmFullPOS.IPer).Text, f.grd.Cell(2, frmFullPOS.CPer).Text, f.grd.Cell(2, frmFullPOS.SPer).Text})
            ' 100 × 1.12 = 112 for A, plus 200 × 1.25 × 1.12 = 280 for B, gives 392.
            Assert.Equal("392.00", f.lblTotal.Text)
        Finally
            ' The company's state is restored even when an assertion fails.
            GCompanyState = state
            If f IsNot Nothing Then f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ABillOrAKitchenOrderWithNoItemOrNoTableIsRefused()
        Ui.Messages.Clear()
        ' With tables set up, a bill or a kitchen order must name one.
        Dim t As String = Unique("N")
        NewTable(t)
        Dim f = OpenFullPOS()
        ' Counts taken before the attempts; they must be unchanged at the end, since both refusals
        ' happen before anything is written.
        Dim bills As String = Ui.Value("SELECT COUNT(*) FROM [tblSales]")
        Dim orders As String = Ui.Value("SELECT COUNT(*) FROM [tblOrder]")
        For Each kot As Boolean In {False, True}
            If kot Then f.btnKOT.PerformClick()
            ' Each pass tries without a table and then with one but no items, first for a bill and
            ' then for a kitchen order.
            f.cboTable.Text = "<NONE>"
            Save(f)
            f.cboTable.Text = t
            Save(f)
        Next
        ' The four refusals come in that order: the table is checked before the items, in both
        ' modes.
        Assert.Equal({"You should select a Table", "Please Enter Items to Save", "You should select a Table", "Please Enter Items to Save"}, Ui.Messages)
        Assert.Equal(bills, Ui.Value("SELECT COUNT(*) FROM [tblSales]"))
        Assert.Equal(orders, Ui.Value("SELECT COUNT(*) FROM [tblOrder]"))
        f.Close()
    End Sub
End Class
