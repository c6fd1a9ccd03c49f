''' <summary>
''' Sales vouchers (frmSales) with the item search, batch search and cash desk, opened
''' from the main window; the rows each kind of voucher writes.
''' </summary>
<Collection("Program")>
Public Class SalesTests

    ''' <summary>An HSN code with its GST rate, made in the HSN master.</summary>
    Private Shared Sub NewHSN(code As String, gst As Integer)
        Dim h = Opened(Of frmHSN)(Sub() Ui.Main.HSNToolStripMenuItem.PerformClick())
        h.txtHSNCode.Text = code
        h.txtIGST.Text = gst.ToString
        h.btnSave.PerformClick()
        h.Close()
    End Sub

    ''' <summary>An item made in the item master, tax-exclusive; with barcodes on, with its batch.</summary>
    Private Shared Function NewItem(code As String, rate As Integer, Optional hsn As String = "<NONE>", Optional batch As String = "") As Integer
        ' Creates the item through the item master window and then reads its ItemID back by code,
        ' so the code must match one row only; every caller passes a code carrying the run's
        ' unique suffix.
        Dim f = Opened(Of frmItem)(Sub() Ui.Main.ItemToolStripMenuItem.PerformClick())
        f.txtItemName.Text = "NAME " & code
        f.txtItemCode.Text = code
        f.cboHSN.Text = hsn
        f.txtSRate.Text = rate.ToString
        f.txtMRP.Text = rate.ToString
        f.chkSales.Checked = False
        f.txtBatchCode.Text = batch
        f.btnSave.PerformClick()
        f.Close()
        Return CInt(Ui.Value("SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]='" & code & "'"))
    End Function

    ''' <summary>A key typed in the item column opens the item search; the item is chosen there.</summary>
    Private Shared Sub PickItem(s As frmSales, row As Integer, code As String)
        s.grd.Cell(row, frmSales.ICo).SetFocus()
        ' Typing only the first character of the code is what opens the item search. The full code
        ' then goes into the search box, and the double-click takes the item listed there.
        Ui.Type(code(0))
        Dim search As frmItemSearch = Ui.Forms.frmItemSearch
        Assert.True(search.Visible)
        search.txtItem.Text = code
        Ui.Raise(search, "lvItems_DoubleClick", search.lvItems, EventArgs.Empty)
        ' Pump lets the sales window handle what the search posted before the caller reads the
        ' grid.
        Ui.Pump()
    End Sub

    ''' <summary>A figure typed in a line (quantity, discount), which reprices it.</summary>
    Private Shared Sub Type(s As frmSales, row As Integer, col As Integer, value As String)
        ' The focus comes first so the cell being typed in is the current one when the key event
        ' reprices it.
        s.grd.Cell(row, col).SetFocus()
        s.grd.Cell(row, col).Text = value
        ' The text is already in the cell, so no key is actually typed here. Raising KeyUp as if a
        ' digit were released is what makes the line be repriced.
        Ui.Raise(s, "grd_KeyUp", s.grd, New KeyEventArgs(Keys.D0))
    End Sub

    ''' <summary>Saves through the tool bar, with printing after the save left off.</summary>
    Private Shared Sub Save(s As frmSales)
        ' The two print checkboxes are read first and put back after the save. Printing stays off
        ' for the save itself, and the window is left as it was found.
        Dim autoPrint As Boolean = s.chkAutoPrint.Checked, preview As Boolean = s.chkPrintPreview.Checked
        s.chkAutoPrint.Checked = False
        s.chkPrintPreview.Checked = False
        s.SaveToolStripButton.PerformClick()
        Ui.Pump()
        s.chkAutoPrint.Checked = autoPrint
        s.chkPrintPreview.Checked = preview
    End Sub

    ''' <summary>
    ''' The settings these tests rest on, as the settings window sets them: barcodes on or off, item
    ''' discount and advanced search on; no cash desk for cash, auto round-off, print question, batch
    ''' rates or expiry. The old ones are put back afterwards.
    ''' </summary>
    Private Class Settings
        Implements IDisposable
        ''' <summary>
        ''' Field initializers run before the constructor body, so this array holds the values from
        ''' before New overrides them, and Dispose restores exactly those.
        ''' </summary>
        Private ReadOnly Saved() As Boolean = {BarCode, GItemDiscount, AdvancedSearch, GCashDesk, GAutoRoundoff, GPrintMessage, MultipleBatchRate, GExpiry}
        Public Sub New(barCodes As Boolean)
            BarCode = barCodes : GItemDiscount = True : AdvancedSearch = True
            GCashDesk = False : GAutoRoundoff = False : GPrintMessage = False : MultipleBatchRate = False : GExpiry = False
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            BarCode = Saved(0) : GItemDiscount = Saved(1) : AdvancedSearch = Saved(2) : GCashDesk = Saved(3)
            GAutoRoundoff = Saved(4) : GPrintMessage = Saved(5) : MultipleBatchRate = Saved(6) : GExpiry = Saved(7)
            ' Clearing OnDialog here keeps a dialog handler that was never used from answering a
            ' dialog in a later test.
            Ui.OnDialog = Nothing
        End Sub
    End Class

    Private Shared Function Amount(r As DataRow, col As String) As Double
        ' Val on the text reads any numeric column as a Double, and empty text gives 0.
        Return Val(r(col).ToString)
    End Function

    <Fact>
    Public Sub ASalesInvoiceIsSavedFoundAgainEditedAndSavedWithItsRows()
        Using New Settings(barCodes:=True) ' the batch search is there only with barcodes on
            Ui.Messages.Clear()
            ' Every master code and the narration carry this suffix, and the queries below select
            ' by it, so rows from other runs are not matched.
            Dim u As String = Unique("S")
            NewHSN("H" & u, 5)
            Dim idA As Integer = NewItem("SA" & u, 100, "H" & u, "BA" & u)
            Dim idB As Integer = NewItem("SB" & u, 50, "H" & u, "BB" & u)

            Dim s = Opened(Of frmSales)(Sub() Ui.Main.SalesToolStripMenuItem.PerformClick())
            ' Line 1 through the item search...
            PickItem(s, 1, "SA" & u)
            Assert.Equal(idA.ToString, s.grd.Cell(1, frmSales.IId).Text)
            Assert.Equal("NAME SA" & u, s.grd.Cell(1, frmSales.INa).Text)
            ' The HSN rate of 5 is split in half, giving 2.5 per side; the CGSTAmt of 5.75 below
            ' is half of the 11.5 tax in the same way.
            Assert.Equal(2.5, Val(s.grd.Cell(1, frmSales.CPer).Text))
            ' ...then its batch code, which every line needs with barcodes on.
            s.grd.Cell(1, frmSales.BCo).SetFocus()
            s.grd.Cell(1, frmSales.BCo).Text = "BA" & u
            Type(s, 1, frmSales.Qty, "2")
            Type(s, 1, frmSales.DisPer, "10")
            s.txtOtherExpense.Text = "10"
            s.txtRoundOff.Text = "0.50"
            ' Line 2 through the batch search (a space in the batch column).
            s.grd.Cell(2, frmSales.BCo).SetFocus()
            Ui.Raise(s, "grd_KeyPress", s.grd, New KeyPressEventArgs(" "c))
            Dim bs As frmBatchSearch = Ui.Forms.frmBatchSearch
            Assert.True(bs.Visible)
            bs.txtItem.Text = "BB" & u
            Ui.Raise(bs, "lvBatch_DoubleClick", bs.lvBatch, EventArgs.Empty)
            Ui.Pump()
            Assert.Equal(idB.ToString, s.grd.Cell(2, frmSales.IId).Text)
            Assert.Equal("241.50", s.lblNetAmt.Text)
            Assert.Equal(252.0, Val(s.lblTotal.Text))

            s.cboMOP.Text = "Cash"
            s.txtNarration.Text = u
            Save(s)
            Assert.Empty(Ui.Messages)
            ' Single requires exactly one Sales row with this narration, so a double save would
            ' fail here.
            Dim inv = Rows("SELECT [InvId],[InvNo],[MOP],[Qty],[TaxAmt],[CGSTAmt],[SGSTAmt],[TaxableAmt],[NonTaxableAmt],[ItemDiscount],[OtherExpense],[RoundOff],[BillAmt],[Cash],[Processed] FROM [tblSales] WHERE [VchType]='Sales' AND [Narration]=@p0", u).Single()
            Dim id As Integer = inv("InvId")
            Assert.Equal(3.0, Amount(inv, "Qty"))
            Assert.Equal(11.5, Amount(inv, "TaxAmt"))
            Assert.Equal(5.75, Amount(inv, "CGSTAmt"))
            Assert.Equal(230.0, Amount(inv, "TaxableAmt"))
            Assert.Equal(0.0, Amount(inv, "NonTaxableAmt"))
            Assert.Equal(20.0, Amount(inv, "ItemDiscount"))
            Assert.Equal(10.0, Amount(inv, "OtherExpense"))
            Assert.Equal(0.5, Amount(inv, "RoundOff"))
            Assert.Equal(252.0, Amount(inv, "BillAmt"))
            Assert.Equal(252.0, Amount(inv, "Cash"))
            Assert.Equal("True", inv("Processed").ToString)
            ' The details are ordered by SlNo so they can be compared in grid order with the two
            ' items picked above.
            Dim lines = Rows("SELECT [ItemId],[BatchCode],[Qty],[Rate],[TaxableAmt],[CGSTAmt],[SGSTAmt],[NetAmt] FROM [tblSalesDetails] WHERE [InvId]=@p0 ORDER BY [SlNo]", id)
            Assert.Equal({idA.ToString, idB.ToString}, lines.Select(Function(r) r("ItemId").ToString).ToArray())
            Assert.Equal({"BA" & u, "BB" & u}, lines.Select(Function(r) r("BatchCode").ToString).ToArray())
            Assert.Equal({180.0, 50.0}, lines.Select(Function(r) Amount(r, "TaxableAmt")).ToArray())
            Assert.Equal({189.0, 52.5}, lines.Select(Function(r) Amount(r, "NetAmt")).ToArray())
            ' Kept as a lambda because the same two stock rows must still be the only ones after
            ' the edit below, with no duplicates and none lost.
            Dim CheckStock = Sub()
                                 Dim st = Rows("SELECT [ItemID],[BatchCode],[QtyOut] FROM [tblStockHistory] WHERE [VchType]='Sales' AND [RefId]=@p0 ORDER BY [StockHisId]", id)
                                 Assert.Equal({idA.ToString & " BA" & u & " 2", idB.ToString & " BB" & u & " 1"}, st.Select(Function(r) r("ItemID").ToString & " " & r("BatchCode").ToString & " " & Amount(r, "QtyOut")).ToArray())
                             End Sub
            CheckStock()
            ' Cash: cash debited and sales credited with the amount before tax and other expense,
            ' then cash debited and GST collected (22) and other expense (25) credited.
            Dim acc = Rows("SELECT [AccountID],[DrLID],[DrCr],[CrLID],[AmountD],[AmountC] FROM [tblAccounts] WHERE [TrType]='Sales' AND [VchId]=@p0 ORDER BY [AccountID]", id)
            ' The cash-to-sales amount is 252 − 11.5 tax − 10 other expense = 230.5, which is the
            ' taxable 230 plus the 0.5 round-off.
            Assert.Equal({"3 Dr 5 230.5 0", "5 Cr 3 0 230.5", "3 Dr 22 11.5 0", "22 Cr 3 0 11.5", "3 Dr 25 10 0", "25 Cr 3 0 10"}, acc.Select(Function(r) r("DrLID").ToString & " " & r("DrCr").ToString & " " & r("CrLID").ToString & " " & Amount(r, "AmountD") & " " & Amount(r, "AmountC")).ToArray())
            ' Six distinct AccountIDs show that each of the six rows is a separate entry.
            Assert.Equal(6, acc.Select(Function(r) r("AccountID").ToString).Distinct().Count())

            ' Found again with < and >.
            s.btnPrev.PerformClick()
            Assert.Equal(inv("InvNo").ToString, s.txtInvNo.Text)
            s.btnNext.PerformClick()
            Assert.NotEqual(inv("InvNo").ToString, s.txtInvNo.Text)
            Assert.Equal(2, s.grd.Rows)
            s.btnPrev.PerformClick()
            Assert.Equal(inv("InvNo").ToString, s.txtInvNo.Text)
            Assert.Equal(4, s.grd.Rows)
            Assert.Equal(252.0, Val(s.lblTotal.Text))

            ' Edited: paid mixed, 100 by card through the cash desk.
            s.cboMOP.Text = "Mixed"
            Ui.OnDialog = Sub(d)
                              Dim cd As frmCashDesk = d
                              cd.txtCard.Text = "100"
                              cd.btnOK.PerformClick()
                          End Sub
            Save(s)
            Assert.Empty(Ui.Messages)
            ' The handler is expected to be used up by the save, which shows that the cash desk
            ' actually opened and was answered.
            Assert.Null(Ui.OnDialog)
            inv = Rows("SELECT [InvNo],[MOP],[BillAmt],[Cash],[CardAmount],[PayMethod],[BankLedgerId] FROM [tblSales] WHERE [InvId]=@p0", id).Single()
            Assert.Equal("Mixed", inv("MOP").ToString)
            ' Of the 252 bill, 100 goes to card and the rest, 252 − 100 = 152, stays as cash.
            Assert.Equal(152.0, Amount(inv, "Cash"))
            Assert.Equal(100.0, Amount(inv, "CardAmount"))
            Assert.Equal("Card", inv("PayMethod").ToString)
            ' The edit rewrites the voucher's rows rather than adding to them: still two lines,
            ' and CheckStock finds the same two stock rows.
            Assert.Equal(2, Rows("SELECT [SlNo] FROM [tblSalesDetails] WHERE [InvId]=@p0", id).Length)
            CheckStock()
            acc = Rows("SELECT [AccountID],[DrLID],[DrCr],[CrLID],[AmountD],[AmountC] FROM [tblAccounts] WHERE [TrType]='Sales' AND [VchId]=@p0 ORDER BY [AccountID]", id)
            ' The cash-to-sales pair drops by the card's 100, from 230.5 to 130.5, and a new pair
            ' with ledger 4 carries the 100. The tax and other-expense pairs do not change.
            Assert.Equal({"3 Dr 5 130.5 0", "5 Cr 3 0 130.5", "4 Dr 5 100 0", "5 Cr 4 0 100", "3 Dr 22 11.5 0", "22 Cr 3 0 11.5", "3 Dr 25 10 0", "25 Cr 3 0 10"}, acc.Select(Function(r) r("DrLID").ToString & " " & r("DrCr").ToString & " " & r("CrLID").ToString & " " & Amount(r, "AmountD") & " " & Amount(r, "AmountC")).ToArray())
            Assert.Equal(8, acc.Select(Function(r) r("AccountID").ToString).Distinct().Count())

            ' Edited again, the header's flood cess follows the lines: a figure left from before
            ' goes back to their 0.
            Call New clsdbConnect("").ExecuteQuery("UPDATE [tblSales] SET [FloodCessAmt]=5 WHERE [InvId]=@p0", id)
            s.btnPrev.PerformClick()
            Assert.Equal("5.00", s.lblFloodCessAmt.Text)
            Type(s, 1, frmSales.Qty, "2")
            s.cboMOP.Text = "Cash"
            Save(s)
            Assert.Empty(Ui.Messages)
            Assert.Equal(0.0, Val(Ui.Value("SELECT [FloodCessAmt] FROM [tblSales] WHERE [InvId]=" & id)))

            ' A discount typed as an amount stays, and its percentage follows it.
            PickItem(s, 1, "SA" & u)
            Type(s, 1, frmSales.Qty, "2")
            ' On 2 × 100 = 200, an amount of 30 is 30 / 200 = 15%. The amount is kept as typed and
            ' is not recomputed from the percentage.
            Type(s, 1, frmSales.DisAmt, "30")
            Assert.Equal(30.0, Val(s.grd.Cell(1, frmSales.DisAmt).Text))
            Assert.Equal("15.00", s.grd.Cell(1, frmSales.DisPer).Text)
            Assert.Equal(30.0, Val(s.lblItemDiscount.Text))
            s.Close()
        End Using
    End Sub

    <Fact>
    Public Sub EachKindOfVoucherWritesOnlyItsOwnRows()
        Using New Settings(barCodes:=False)
            Ui.Messages.Clear()
            Dim u As String = Unique("K")
            Dim item As Integer = NewItem("SK" & u, 40)
            ' The party is needed only by the sales order. Without one its save is refused, as the
            ' last test shows.
            Dim party = Opened(Of frmParty)(Sub() Ui.Main.CustomerToolStripMenuItem.PerformClick())
            party.txtName.Text = "SOC " & u
            party.txtCode.Text = "SOC " & u
            party.btnSave.PerformClick()
            party.Close()

            ' Each menu item's Tag is the VchType its voucher is saved under, and it is used below
            ' to find that voucher's rows.
            For Each menu In {Ui.Main.DeliveryNoteToolStripMenuItem, Ui.Main.QuotationToolStripMenuItem, Ui.Main.SalesOrderToolStripMenuItem}
                Dim kind As String = menu.Tag
                Dim s = Opened(Of frmSales)(Sub() menu.PerformClick())
                PickItem(s, 1, "SK" & u)
                Type(s, 1, frmSales.Qty, "3")
                If kind = "SalesOrder" Then s.cboParty.Text = "SOC " & u
                s.txtNarration.Text = u
                Save(s)
                Assert.Empty(Ui.Messages)
                s.Close()
                Dim inv = Rows("SELECT [InvId],[LedgerId],[Party],[BillAmt],[NonTaxableAmt],[Processed] FROM [tblSales] WHERE [VchType]=@p0 AND [Narration]=@p1", kind, u).Single()
                ' 3 × 40 = 120. The item was made without an HSN, so the whole amount is
                ' non-taxable.
                Assert.Equal(120.0, Amount(inv, "BillAmt"))
                Assert.Equal(120.0, Amount(inv, "NonTaxableAmt")) ' an item without tax
                ' Unlike the Sales invoice, which is saved with Processed True, these kinds stay
                ' unprocessed.
                Assert.Equal("False", inv("Processed").ToString)
                Assert.Equal(1, Rows("SELECT [SlNo] FROM [tblSalesDetails] WHERE [InvId]=@p0 AND [ItemId]=@p1", inv("InvId"), item).Length)
                Dim stock = Rows("SELECT [QtyOut] FROM [tblStockHistory] WHERE [VchType]=@p0 AND [RefId]=@p1", kind, inv("InvId"))
                Dim accounts = Rows("SELECT [AccountID] FROM [tblAccounts] WHERE [TrType]=@p0 AND [VchId]=@p1", kind, inv("InvId"))
                Assert.Empty(accounts)
                ' Of the three kinds, only the delivery note moves stock, and none of them posts
                ' accounts.
                If kind = "DeliveryNote" Then
                    Assert.Equal(3.0, Amount(stock.Single(), "QtyOut"))
                Else
                    Assert.Empty(stock)
                End If
                If kind = "SalesOrder" Then Assert.Equal("SOC " & u, inv("Party").ToString)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SavingWithNoItemLineOrASalesOrderWithNoPartyIsRefused()
        Using New Settings(barCodes:=False)
            Ui.Messages.Clear()
            Dim u As String = Unique("R")
            NewItem("SR" & u, 10)
            Dim s = Opened(Of frmSales)(Sub() Ui.Main.SalesToolStripMenuItem.PerformClick())
            s.txtNarration.Text = u
            ' The voucher has no lines at all, only a narration.
            Save(s)
            Assert.Contains("Please Enter Items to Save", Ui.Messages)
            s.Close()

            Ui.Messages.Clear()
            s = Opened(Of frmSales)(Sub() Ui.Main.SalesOrderToolStripMenuItem.PerformClick())
            PickItem(s, 1, "SR" & u)
            Type(s, 1, frmSales.Qty, "1")
            s.txtNarration.Text = u
            Save(s)
            Assert.Contains("You must select a Party for Sales Order", Ui.Messages)
            s.Close()
            ' Both refused saves used this narration, and neither left a header row behind.
            Assert.Equal("0", Ui.Value("SELECT COUNT(*) FROM [tblSales] WHERE [Narration]='" & u & "'"))
        End Using
    End Sub
End Class
