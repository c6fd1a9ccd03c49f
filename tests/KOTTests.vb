''' <summary>
''' Kitchen orders taken at frmKOTPOS (VchType "KOT") and the kitchen display
''' (frmKitchenDisplay), both opened from the main window.
''' </summary>
<Collection("Program")>
Public Class KOTTests

    ''' <summary>
    ''' Opens the order window through the main window's menu handler, as the user would. Auto print
    ''' is switched off so that a test prints only when it sets the box itself.
    ''' </summary>
    Private Shared Function OpenKOT() As frmKOTPOS
        Dim k = Opened(Of frmKOTPOS)(Sub() Ui.Raise(Ui.Main, "KOTToolStripMenuItem_Click", Ui.Main.KOTToolStripMenuItem, EventArgs.Empty))
        ' The window keeps its print choice between openings: each test makes its own.
        k.chkAutoPrint.Checked = False
        Return k
    End Function

    ''' <summary>
    ''' Clicks the kitchen display's menu item and hands back the window that opens.
    ''' </summary>
    Private Shared Function OpenKitchen() As frmKitchenDisplay
        Return Opened(Of frmKitchenDisplay)(Sub() Ui.Main.KitchenDisplayToolStripMenuItem.PerformClick())
    End Function

    ''' <summary>A kitchen order at the table of the given items (by name, once each); its OrderId.</summary>
    Private Shared Function TakeOrder(k As frmKOTPOS, table As String, category As String, narration As String, ParamArray items() As String) As Integer
        ' The table comes first, then the category, because the category's click is what fills
        ' flpItem with the buttons that the loop clicks.
        Click(k.flpTable, table)
        Click(k.flpCategory, category)
        ' Naming an item twice clicks its button twice. The first test shows that this ends as one
        ' line of quantity 2, not two lines.
        For Each i As String In items
            Click(k.flpItem, i)
        Next
        k.txtNarration.Text = narration
        k.btnSave.PerformClick()
        Ui.Pump()
        ' The narration is the only key back to the saved row, so each call needs a narration no
        ' other order has. Single fails if the save wrote no row or several.
        Return Rows("SELECT [OrderId] FROM [tblOrder] WHERE [Narration]=@p0", narration).Single()("OrderId")
    End Function

    ''' <summary>The kitchen display's buttons, one an open order, by caption.</summary>
    Private Shared Function Shown(kd As frmKitchenDisplay) As String()
        ' The Tag of each button holds the OrderId, which is what the tests look for. The caption
        ' holds the OrderNo instead.
        Return kd.flpItem.Controls.OfType(Of Button)().Select(Function(b) b.Tag.ToString).ToArray()
    End Function

    <Fact>
    Public Sub AnOrderIsSavedPrintedShownInTheKitchenAndReadyTakesItOff()
        ' Messages are cleared first so that the Assert.Empty checks below see only what this test
        ' raised.
        Ui.Messages.Clear()
        Dim u As String = Unique("K")
        Dim cat As Integer = NewCategory("CAT " & u)
        ' A costs 80 with 5 % GST and B costs 30 untaxed. The order below takes A once and B
        ' twice.
        Dim a As Integer = NewItem("KA" & u, cat, 80, 5)
        Dim b As Integer = NewItem("KB" & u, cat, 30, 0)
        Dim table As Integer = NewTable("T" & u)

        Dim k = OpenKOT()
        Assert.Equal("KOT", k.VchType)
        k.chkAutoPrint.Checked = True
        k.cboPrintScheme.Text = "Order Print"
        k.cboPrinter.Text = "PDF"
        ' The PDF folder is listed before the save so that NewPdf can find the file the save
        ' prints.
        Dim before As String() = Directory.GetFiles(PdfDir)
        Dim id As Integer = TakeOrder(k, "T" & u, "CAT " & u, u, "NAME KA" & u, "NAME KB" & u, "NAME KB" & u)
        Assert.Empty(Ui.Messages)
        Assert.NotNull(NewPdf(before))
        Dim o = Rows("SELECT [VchType],[OrderNo],[TableId],[WaiterId],[Qty],[Total],[Ready],[Processed],[Cancelled] FROM [tblOrder] WHERE [OrderId]=@p0", id).Single()
        Assert.Equal("KOT", o("VchType").ToString)
        Assert.Equal(table, CInt(o("TableId")))
        Assert.Equal(2, CInt(o("WaiterId")))
        Assert.Equal(3.0, Amount(o, "Qty"))
        ' 140 is 1 × 80 + 2 × 30, so the order's total does not include A's 5 % tax.
        Assert.Equal(140.0, Amount(o, "Total"))
        ' The three flags are joined into one string so that a single assert covers them all. A
        ' new order is neither ready, processed nor cancelled.
        Assert.Equal("False False False", o("Ready").ToString & " " & o("Processed").ToString & " " & o("Cancelled").ToString)
        ' Lines are read in SlNo order. A comes first, and B's two clicks end up as a single line
        ' with a quantity of 2 and an amount of 60.
        Assert.Equal({a & " 1 80 80", b & " 2 30 60"}, Rows("SELECT [ItemId],[Qty],[Rate],[Amount] FROM [tblOrderDetails] WHERE [OrderId]=@p0 ORDER BY [SlNo]", id).Select(Function(r) r("ItemId").ToString & " " & Amount(r, "Qty") & " " & Amount(r, "Rate") & " " & Amount(r, "Amount")).ToArray())
        ' The form is ready for the next order.
        Assert.Equal(2, k.grdKOT.Rows)
        k.chkAutoPrint.Checked = False
        k.Close()

        ' The kitchen sees the order and its lines; Ready takes it off.
        Dim kd = OpenKitchen()
        Assert.Contains(id.ToString, Shown(kd))
        ' Buttons are found by Tag, because their caption is the OrderNo. Clicking one loads that
        ' order's lines into grdDetail.
        kd.flpItem.Controls.OfType(Of Button)().First(Function(x) x.Tag.ToString = id.ToString).PerformClick()
        Assert.Equal(o("OrderNo").ToString, kd.flpItem.Controls.OfType(Of Button)().First(Function(x) x.Tag.ToString = id.ToString).Text)
        ' The two lines sit at rows 1 and 2, which the next assert reads. The count of 3 therefore
        ' includes row 0.
        Assert.Equal(3, kd.grdDetail.Rows)
        Assert.Equal({"NAME KA" & u, "1", "NAME KB" & u, "2"}, {kd.grdDetail.Cell(1, 1).Text, kd.grdDetail.Cell(1, 2).Text, kd.grdDetail.Cell(2, 1).Text, kd.grdDetail.Cell(2, 2).Text})
        ' Ready acts on the order chosen by the click above. It sets the Ready column and removes
        ' the order's button.
        kd.btnReady.PerformClick()
        Ui.Pump()
        Assert.DoesNotContain(id.ToString, Shown(kd))
        Assert.Equal("True", Ui.Value("SELECT [Ready] FROM [tblOrder] WHERE [OrderId]=" & id))
        kd.Close()
    End Sub

    <Fact>
    Public Sub ACancelledOrderLeavesTheKitchen()
        Ui.Messages.Clear()
        Dim u As String = Unique("C")
        Dim cat As Integer = NewCategory("CAT " & u)
        NewItem("CA" & u, cat, 80, 5)
        NewTable("T" & u)

        Dim k = OpenKOT()
        Dim id As Integer = TakeOrder(k, "T" & u, "CAT " & u, u, "NAME CA" & u)
        Dim kd = OpenKitchen()
        Assert.Contains(id.ToString, Shown(kd))

        ' At the table the open order is listed; chosen and cancelled.
        Click(k.flpTable, "T" & u)
        Dim no As String = Ui.Value("SELECT [OrderNo] FROM [tblOrder] WHERE [OrderId]=" & id)
        Click(k.flpKOT, no)
        ' The chosen order's number lands in the combo _cboKOT, which is read by its field name.
        Assert.Equal(no, Ui.Field(Of ComboBox)(k, "_cboKOT").Text)
        ' Cancel works on the order chosen in _cboKOT and reports "KOT Cancelled".
        k.btnCancel.PerformClick()
        Assert.Equal({"KOT Cancelled"}, Ui.Messages)
        Assert.Equal("True", Ui.Value("SELECT [Cancelled] FROM [tblOrder] WHERE [OrderId]=" & id))
        ' F5 refreshes the kitchen display.
        Ui.Raise(kd, "frmEditWindow_KeyDown", kd, New KeyEventArgs(Keys.F5))
        Assert.DoesNotContain(id.ToString, Shown(kd))
        kd.Close()
        k.Close()
    End Sub

    <Fact>
    Public Sub AnOrderWithNoItemIsRefusedAndF3OnThePartyAddsACustomer()
        Ui.Messages.Clear()
        Dim u As String = Unique("N")
        Dim cat As Integer = NewCategory("CAT " & u)
        NewItem("NA" & u, cat, 10, 0)
        NewTable("T" & u)
        Dim k = OpenKOT()
        ' The count is kept as text and compared after each refused save, to prove that no order
        ' row was written.
        Dim count As String = Ui.Value("SELECT COUNT(*) FROM [tblOrder]")
        k.btnSave.PerformClick()
        Assert.Equal({"Please Enter Items to Save"}, Ui.Messages)
        Assert.Equal(count, Ui.Value("SELECT COUNT(*) FROM [tblOrder]"))

        ' A customer typed that is not one is refused, and the window is ready again.
        Click(k.flpTable, "T" & u)
        Click(k.flpCategory, "CAT " & u)
        Click(k.flpItem, "NAME NA" & u)
        Ui.Messages.Clear()
        ' The name typed here matches no ledger, so the save is refused even though the grid now
        ' has an item.
        k.cboParty.Text = "NO CUST " & u
        k.btnSave.PerformClick()
        Assert.Equal({"Customer does not exist;Create new customer Press F3"}, Ui.Messages)
        Assert.Equal(Cursors.Default, k.Cursor)
        Assert.Equal(count, Ui.Value("SELECT COUNT(*) FROM [tblOrder]"))

        ' F3 in the party box: a new customer, saved there, comes back chosen in the box.
        Ui.Messages.Clear()
        Dim shownParty As Boolean
        ' The handler fills the party dialog and saves it, and sets the flag to show that the
        ' dialog appeared.
        Ui.OnDialog = Sub(d)
                          Dim p As frmParty = d
                          shownParty = True
                          p.txtName.Text = "CUST " & u
                          p.txtCode.Text = "CUST " & u
                          p.btnSave.PerformClick()
                      End Sub
        Try
            Ui.Raise(k, "cboParty_KeyDown", k.cboParty, New KeyEventArgs(Keys.F3))
            Ui.Pump()
            ' Ui is expected to drop the handler once a dialog has used it. Finally clears it
            ' anyway, so that a failure here does not leave it for the next test.
            Assert.Null(Ui.OnDialog)
        Finally
            Ui.OnDialog = Nothing
        End Try
        Assert.True(shownParty)
        Assert.Empty(Ui.Messages)
        ' A party made through F3 from this box is filed under the CUSTOMER group.
        Assert.Equal("CUSTOMER", Ui.Value("SELECT [AccountGroup] FROM [tblLedger] WHERE [LedgerName]='CUST " & u & "'"))
        Assert.Equal("CUST " & u, k.cboParty.Text)
        k.Close()
    End Sub
End Class
