''' <summary>
''' The item and party masters, with their categories, manufacturers, HSN codes and areas
''' made through F3, as the user does it from the main window.
''' </summary>
<Collection("Program")>
Public Class MasterTests

    ''' <summary>
    ''' Runs the query with its parameters and fails the test unless exactly one row comes back.
    ''' </summary>
    Private Shared Function Row(sql As String, ParamArray values() As Object) As DataRow
        Dim dt As DataTable = New clsdbConnect("").GetDataTable(sql, values)
        Assert.Equal(1, dt.Rows.Count)
        Return dt.Rows(0)
    End Function

    <Fact>
    Public Sub AnItemIsMadeWithNewMastersThroughF3AndEdited()
        ' BarCode is global, so its old value is restored in Finally, even when an assert fails.
        Dim oldBarCode As Boolean = BarCode
        BarCode = True ' the batch settings (barcode type, batch code, PLU) are open only with barcodes on
        Try
            Ui.Messages.Clear()
            Dim u As String = Unique("M")
            Dim f = Opened(Of frmItem)(Sub() Ui.Main.ItemToolStripMenuItem.PerformClick())
            f.txtItemName.Text = "ITEM " & u
            f.txtItemCode.Text = "IC" & u

            ' Each F3 opens that master's window over the item window. Saving the new master there
            ' closes it and brings the value back chosen in the item's box.
            Dim cat = Opened(Of frmCategory)(Sub() Ui.Raise(f, "cboCategory_KeyDown", f.cboCategory, New KeyEventArgs(Keys.F3)))
            cat.txtCategory.Text = "CAT" & u
            cat.btnSave.PerformClick()
            Dim mnf = Opened(Of frmManufacturer)(Sub() Ui.Raise(f, "cboMnf_KeyDown", f.cboMnf, New KeyEventArgs(Keys.F3)))
            mnf.txtMnf.Text = "MNF" & u
            mnf.btnSave.PerformClick()
            Dim hsn = Opened(Of frmHSN)(Sub() Ui.Raise(f, "cboHSN_KeyDown", f.cboHSN, New KeyEventArgs(Keys.F3)))
            hsn.txtHSNCode.Text = "H" & u
            hsn.txtIGST.Text = "18"
            hsn.btnSave.PerformClick()
            Ui.Pump()
            Assert.True(cat.IsDisposed And mnf.IsDisposed And hsn.IsDisposed)
            Assert.Equal("CAT" & u, f.cboCategory.Text)
            Assert.Equal("MNF" & u, f.cboMnf.Text)
            Assert.Equal("H" & u, f.cboHSN.Text)
            ' CGST shows 9, half of the 18 % IGST entered for the new HSN code, which carries over
            ' when the HSN is chosen.
            Assert.Equal("9", f.txtCGST.Text)

            f.cboBarcodeType.Text = "WS"
            f.txtBatchCode.Text = "B" & u
            f.txtPLUNo.Text = "77"
            f.txtPRate.Text = "80"
            f.txtSRate.Text = "100"
            f.txtMRP.Text = "120"
            ' A new item's save leaves its window open, so the test closes it itself.
            f.btnSave.PerformClick()
            Assert.Empty(Ui.Messages)
            f.Close()

            Dim it = Row("SELECT [ItemID],[CategoryID],[MnfID],[HSNId],[IGST],[CGST],[SRate],[PLUNo],[BatchCode] FROM [tblItemMaster] WHERE [ItemCode]=@p0", "IC" & u)
            Dim id As Integer = it("ItemID")
            ' Each master id stored on the item must be the id of the row just made through F3.
            Assert.Equal(Ui.Value("SELECT [CategoryID] FROM [tblCategories] WHERE [Category]='CAT" & u & "'"), it("CategoryID").ToString)
            Assert.Equal(Ui.Value("SELECT [MnfID] FROM [tblMnf] WHERE [Mnf]='MNF" & u & "'"), it("MnfID").ToString)
            ' The HSN row is matched by both its code and its 18 % IGST rate.
            Assert.Equal(Ui.Value("SELECT [HSNID] FROM [tblHSN] WHERE [HSNCode]='H" & u & "' AND [IGSTPer]=18"), it("HSNId").ToString)
            Assert.Equal(18.0, CDbl(it("IGST")))
            Assert.Equal("77", it("PLUNo").ToString)
            ' The batch row made from the batch code points back to the new item.
            Assert.Equal(id.ToString, Ui.Value("SELECT [ItemID] FROM [tblBatch] WHERE [BatchCode]='B" & u & "'"))

            ' Edited as a voucher's double-click on the item name opens it.
            Dim ed As New frmItem
            ' LoadWindow with True and the id loads the saved item for editing. MdiParent is set
            ' before Show so that the window opens inside the main window.
            ed.LoadWindow(True, id)
            ed.MdiParent = Ui.Main
            ed.Show()
            Ui.Pump()
            Assert.Equal("77", ed.txtPLUNo.Text)
            ed.txtSRate.Text = "110"
            ed.btnSave.PerformClick()
            Ui.Pump()
            ' Unlike the new item's save, the edit's save closes the window itself.
            Assert.True(ed.IsDisposed)
            Assert.Empty(Ui.Messages)
            it = Row("SELECT [SRate],[PLUNo],[CategoryID],[HSNId],[IGST] FROM [tblItemMaster] WHERE [ItemID]=@p0", id)
            ' Only the sale rate was changed. PLU and IGST must keep their saved values.
            Assert.Equal(110.0, CDbl(it("SRate")))
            Assert.Equal("77", it("PLUNo").ToString)
            Assert.Equal(18.0, CDbl(it("IGST")))
        Finally
            BarCode = oldBarCode
        End Try
    End Sub

    <Fact>
    Public Sub ACustomerWithANewAreaAndOpeningBalanceAndASupplierAreMade()
        Ui.Messages.Clear()
        Dim u As String = Unique("P")
        Dim c = Opened(Of frmParty)(Sub() Ui.Main.CustomerToolStripMenuItem.PerformClick())
        c.txtName.Text = "CUST " & u
        c.txtCode.Text = "CUST " & u
        ' F3 on the area box opens the area master. Its saved area comes back chosen in cboArea,
        ' as it does for the item's masters.
        Dim area = Opened(Of frmArea)(Sub() Ui.Raise(c, "cboArea_KeyDown", c.cboArea, New KeyEventArgs(Keys.F3)))
        area.txtArea.Text = "AREA" & u
        area.btnSave.PerformClick()
        Ui.Pump()
        Assert.True(area.IsDisposed)
        Assert.Equal("AREA" & u, c.cboArea.Text)
        c.txtOpBalance.Text = "500"
        c.btnSave.PerformClick()
        Assert.Empty(Ui.Messages)
        c.Close()

        Dim cust = Row("SELECT [LedgerID],[AccountGroup],[Type],[OpBalance],[AreaID],[Area] FROM [tblLedger] WHERE [LedgerName]=@p0", "CUST " & u)
        Assert.Equal("CUSTOMER", cust("AccountGroup").ToString)
        ' A customer is typed Dr here, while the supplier below is typed Cr.
        Assert.Equal("Dr", cust("Type").ToString)
        Assert.Equal(Ui.Value("SELECT [AreaID] FROM [tblArea] WHERE [Area]='AREA" & u & "'"), cust("AreaID").ToString)
        ' The opening balance: the customer debited, the opening-balance ledger credited.
        Dim acc As DataTable = New clsdbConnect("").GetDataTable("SELECT [AccountID],[DrLID],[CrLID],[AmountD],[AmountC] FROM [tblAccounts] WHERE [TrType]='OpeningBalance' AND [VchId]=@p0 ORDER BY [AccountID]", cust("LedgerID"))
        ' One opening balance gives two account rows, and their AccountIDs must differ.
        Assert.Equal(2, acc.Rows.Count)
        Assert.NotEqual(acc.Rows(0)("AccountID").ToString, acc.Rows(1)("AccountID").ToString)
        ' Val compares by number, so 500 matches however the amount column is formatted.
        Dim dr = acc.Rows.Cast(Of DataRow).Single(Function(r) Val(r("AmountD").ToString) = 500)
        Assert.Equal(cust("LedgerID").ToString, dr("DrLID").ToString)
        Assert.Equal("1", dr("CrLID").ToString)
        ' The second row holds the same 500 from the other side, with the customer named in CrLID
        ' and the amount in AmountC.
        Assert.Equal(1, acc.Rows.Cast(Of DataRow).Count(Function(r) Val(r("AmountC").ToString) = 500 And r("CrLID").ToString = cust("LedgerID").ToString))

        Dim s = Opened(Of frmParty)(Sub() Ui.Main.SupplierToolStripMenuItem.PerformClick())
        s.txtName.Text = "SUPP " & u
        s.txtCode.Text = "SUPP " & u
        s.btnSave.PerformClick()
        Assert.Empty(Ui.Messages)
        s.Close()
        Dim supp = Row("SELECT [LedgerID],[AccountGroup],[Type] FROM [tblLedger] WHERE [LedgerName]=@p0", "SUPP " & u)
        Assert.Equal("SUPPLIER", supp("AccountGroup").ToString)
        Assert.Equal("Cr", supp("Type").ToString)
        ' A supplier saved without an opening balance gets no OpeningBalance rows at all.
        Assert.Equal("0", Ui.Value("SELECT COUNT(*) FROM [tblAccounts] WHERE [TrType]='OpeningBalance' AND [VchId]=" & supp("LedgerID").ToString))
    End Sub

    <Fact>
    Public Sub SavingAMasterWithAnEmptyNameIsRefused()
        Ui.Messages.Clear()
        Dim u As String = Unique("E")
        Dim f = Opened(Of frmItem)(Sub() Ui.Main.ItemToolStripMenuItem.PerformClick())
        ' The name is empty while the code is set. The count by code afterwards proves that no
        ' item row was written.
        f.txtItemName.Text = ""
        f.txtItemCode.Text = "IC" & u
        f.btnSave.PerformClick()
        Assert.Contains("Please Enter Item Name", Ui.Messages)
        f.Close()
        Assert.Equal("0", Ui.Value("SELECT COUNT(*) FROM [tblItemMaster] WHERE [ItemCode]='IC" & u & "'"))

        Dim p = Opened(Of frmParty)(Sub() Ui.Main.CustomerToolStripMenuItem.PerformClick())
        p.txtName.Text = ""
        p.txtCode.Text = "CUST " & u
        p.btnSave.PerformClick()
        ' Contains is used because the item's refusal message is still in the list and was not
        ' cleared.
        Assert.Contains("You Must Enter Name", Ui.Messages)
        p.Close()
        Assert.Equal("0", Ui.Value("SELECT COUNT(*) FROM [tblLedger] WHERE [LedgerName]='CUST " & u & "'"))
    End Sub
End Class
