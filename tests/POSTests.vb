''' <summary>
''' What the POS, full POS and KOT tests share: their own category, items (with opening stock and,
''' when asked, a batch), tables, and the windows the main window opens.
''' </summary>
Friend Module PosFixture
    Public Function Amount(r As DataRow, col As String) As Double
        Return Val(r(col).ToString)
    End Function

    ''' <summary>A sales category: the POS windows show it as a button.</summary>
    Public Function NewCategory(name As String) As Integer
        Dim db As New clsdbConnect("")
        Dim id As Integer = db.GetMaxID("[CategoryID]", "[tblCategories]")
        db.ExecuteQuery("INSERT INTO [tblCategories]([CategoryID],[Category],[Description],[Active],[SalesItem],[Printer]) VALUES (@p0,@p1,'','True','True','NONE')", id, name)
        Return id
    End Function

    ''' <summary>
    ''' A tax-exclusive item of the category with GST gst % (half CGST, half SGST) and 10 in stock;
    ''' with a batch code, its batch too. It joins the item cache as the item master's save does.
    ''' </summary>
    Public Function NewItem(code As String, category As Integer, rate As Double, gst As Double, Optional batch As String = "") As Integer
        Dim db As New clsdbConnect("")
        Dim id As Integer = db.GetMaxID("[ItemID]", "[tblItemMaster]")
        db.ExecuteQuery("INSERT INTO [tblItemMaster]([ItemID],[ItemCode],[ItemName],[CategoryID],[MRP],[SRate],[PRate],[CRate],[IGST],[CGST],[SGST],[Cess],[CCess],[SIncl],[PIncl],[ItemType],[Expiry],[BarCodeType],[BatchCode],[Active],[BestByDate],[Description],[Mnf],[HSNCode]) " &
                        "VALUES (@p0,@p1,@p2,@p3,@p4,@p4,@p5,@p5,@p6,@p7,@p7,0,0,'False','False','STOCK ITEM','False','MNF',@p8,'True','','','','')", id, code, "NAME " & code, category, rate, rate / 2, gst, gst / 2, batch)
        db.ExecuteQuery("INSERT INTO [tblStockHistory]([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[BatchId],[BatchType],[BatchCode],[ExpDate],[QtyIN],[QtyOut]) VALUES (@p0,'Opening',@p1,0,@p2,0,'',@p3,'',10,0)", db.GetMaxID("[StockHisId]", "[tblStockHistory]"), LoginDate, id, batch)
        If batch <> "" Then
            db.ExecuteQuery("INSERT INTO [tblBatch]([BatchId],[BatchType],[AN],[BatchCode],[ItemID],[PRate],[CRate],[SRate],[MRP],[ExpDate],[PLUNo],[Active]) VALUES (@p0,'MNF',@p0,@p1,@p2,@p3,@p3,@p4,@p4,'','','True')", db.GetMaxID("[BatchId]", "[tblBatch]"), batch, id, rate / 2, rate)
        End If
        IMRowsAdd(id, code, "NAME " & code, True)
        Return id
    End Function

    ''' <summary>A table billed to the general customer.</summary>
    Public Function NewTable(name As String) As Integer
        Dim db As New clsdbConnect("")
        Dim id As Integer = db.GetMaxID("[TableId]", "[tblTable]")
        db.ExecuteQuery("INSERT INTO [tblTable]([TableId],[Table],[Active],[LedgerId],[LedgerName],[DiscountPer],[ExtraCharge],[ServiceChargePer],[Floor],[Parcel]) VALUES (@p0,@p1,'True',100,'<GENERAL CUSTOMER>',0,0,0,'<Floor>','False')", id, name)
        Return id
    End Function

    ''' <summary>Quantity on hand: all in less all out.</summary>
    Public Function Stock(item As Integer) As Double
        Return Val(Ui.Value("SELECT SUM([QtyIN]-[QtyOut]) FROM [tblStockHistory] WHERE [ItemID]=" & item))
    End Function

    ''' <summary>The button of that caption in a panel, clicked.</summary>
    Public Sub Click(panel As Control, caption As String)
        panel.Controls.OfType(Of Button)().First(Function(b) b.Text = caption).PerformClick()
        Ui.Pump()
    End Sub

    ''' <summary>A key typed in the item code box opens the item search; the item is chosen there.</summary>
    Public Sub Search(caller As Form, box As TextBox, code As String)
        Dim before = Ui.Main.MdiChildren.ToList()
        Ui.Raise(caller, "txtItemCode_KeyPress", box, New KeyPressEventArgs(code(0)))
        Ui.Pump()
        Dim s As frmItemSearch = Ui.Main.MdiChildren.OfType(Of frmItemSearch)().First(Function(f) Not before.Contains(f))
        s.txtItem.Text = code
        Ui.Raise(s, "lvItems_DoubleClick", s.lvItems, EventArgs.Empty)
        Ui.Pump()
    End Sub

    ''' <summary>
    ''' While a dialog of the program is open, Ui answers only that dialog: a message box the dialog
    ''' asks is answered here (until Ui.OnDialog is cleared), as Ui answers the others.
    ''' </summary>
    Public Sub AnswerMessagesOver()
        Ui.OnDialog = Sub(f)
                          AnswerMessagesOver()
                          For Each m As Form In Application.OpenForms.Cast(Of Form).ToList()
                              If m.GetType().Name = "MessageBoxForm" AndAlso m.Visible Then
                                  Ui.Messages.Add(CStr(m.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m)))
                                  m.DialogResult = Ui.Answer
                                  Exit For
                              End If
                          Next
                      End Sub
    End Sub

    ''' <summary>Account rows of a voucher as "DrLID DrCr CrLID AmountD AmountC", in order.</summary>
    Public Function Postings(trType As String, id As Integer) As String()
        Return Rows("SELECT [DrLID],[DrCr],[CrLID],[AmountD],[AmountC] FROM [tblAccounts] WHERE [TrType]=@p0 AND [VchId]=@p1 ORDER BY [AccountID]", trType, id).Select(Function(r) r("DrLID").ToString & " " & r("DrCr").ToString & " " & r("CrLID").ToString & " " & Amount(r, "AmountD") & " " & Amount(r, "AmountC")).ToArray()
    End Function
End Module

''' <summary>
''' The touch POS (frmPOS) as "POS" and "PettyPOS", opened from the main window.
''' </summary>
<Collection("Program")>
Public Class POSTests

    ''' <summary>The POS window of the main menu (frmPOS while the full POS is off).</summary>
    Private Shared Function OpenPOS(Optional petty As Boolean = False) As frmPOS
        Dim old As Boolean = GFullPOS
        GFullPOS = False
        Try
            Dim p As frmPOS
            If petty Then
                p = Opened(Of frmPOS)(Sub() Ui.Main.PettyPOSToolStripMenuItem.PerformClick())
            Else
                p = Opened(Of frmPOS)(Sub() Ui.Main.POSToolStripMenuItem.PerformClick())
            End If
            ' The window keeps these choices between openings: each test makes its own.
            p.chkAutoPrint.Checked = False
            p.chkPrintPreview.Checked = False
            p.chkKOTAutoPrint.Checked = False
            p.chkClosedBill.Checked = True
            p.cboMOP.Text = "Cash"
            Return p
        Finally
            GFullPOS = old
        End Try
    End Function

    Private Shared Sub Save(p As frmPOS)
        p.btnSave.PerformClick()
        Ui.Pump()
    End Sub

    <Fact>
    Public Sub ABillOfThreeItemsIsSavedInCashWithItsRowsAndTheStockFalls()
        Ui.Messages.Clear()
        Dim u As String = Unique("P")
        Dim cat As Integer = NewCategory("CAT " & u)
        Dim a As Integer = NewItem("PA" & u, cat, 100, 5)
        Dim b As Integer = NewItem("PB" & u, cat, 50, 0)
        Dim c As Integer = NewItem("PC" & u, cat, 20, 18, "BC" & u)

        Dim p = OpenPOS()
        ' A through its category and item buttons, B through the item code box, C by its batch code.
        Click(p.flpCategory, "CAT " & u)
        Click(p.flpItem, "NAME PA" & u)
        Search(p, p.txtItemCode, "PB" & u)
        p.txtBatchCode.Text = "BC" & u
        Ui.Pump()
        Assert.Equal(5, p.grd.Rows)
        Assert.Equal({a.ToString, b.ToString, c.ToString}, {p.grd.Cell(1, frmPOS.IId).Text, p.grd.Cell(2, frmPOS.IId).Text, p.grd.Cell(3, frmPOS.IId).Text})
        Assert.Equal("BC" & u, p.grd.Cell(3, frmPOS.BCo).Text)
        ' 100 + 5 % and 50 untaxed and 20 + 18 %.
        Assert.Equal("178.60", p.lblTotal.Text)
        p.txtNarration.Text = u
        Save(p)
        Assert.Empty(Ui.Messages)
        Assert.Equal(2, p.grd.Rows)

        Dim inv = Rows("SELECT [InvId],[VchType],[MOP],[Qty],[TaxAmt],[CGSTAmt],[SGSTAmt],[TaxableAmt],[NonTaxableAmt],[NetAmt],[BillAmt],[LedgerId],[Processed] FROM [tblSales] WHERE [Narration]=@p0", u).Single()
        Dim id As Integer = inv("InvId")
        Assert.Equal("POS", inv("VchType").ToString)
        Assert.Equal("True", inv("Processed").ToString)
        Assert.Equal(100, CInt(inv("LedgerId")))
        Assert.Equal(3.0, Amount(inv, "Qty"))
        Assert.Equal(8.6, Amount(inv, "TaxAmt"))
        Assert.Equal(4.3, Amount(inv, "CGSTAmt"))
        Assert.Equal(120.0, Amount(inv, "TaxableAmt"))
        Assert.Equal(50.0, Amount(inv, "NonTaxableAmt"))
        Assert.Equal(178.6, Amount(inv, "BillAmt"))
        Dim lines = Rows("SELECT [ItemId],[BatchCode],[Qty],[Rate],[TaxPer],[TaxAmount],[NetAmt] FROM [tblSalesDetails] WHERE [InvId]=@p0 ORDER BY [SlNo]", id)
        Assert.Equal({a & " 1 100 5 5 105", b & " 1 50 0 0 50", c & " 1 20 18 3.6 23.6"}, lines.Select(Function(r) r("ItemId").ToString & " " & Amount(r, "Qty") & " " & Amount(r, "Rate") & " " & Amount(r, "TaxPer") & " " & Amount(r, "TaxAmount") & " " & Amount(r, "NetAmt")).ToArray())
        Assert.Equal("BC" & u, lines(2)("BatchCode").ToString)
        ' The stock of each falls by one.
        Assert.Equal({9.0, 9.0, 9.0}, {Stock(a), Stock(b), Stock(c)})
        Assert.Equal(3, Rows("SELECT [StockHisId] FROM [tblStockHistory] WHERE [VchType]='POS' AND [RefId]=@p0", id).Length)
        ' Cash to sales (the bill less its tax), cash to GST collected.
        Assert.Equal({"3 Dr 5 170 0", "5 Cr 3 0 170", "3 Dr 22 8.6 0", "22 Cr 3 0 8.6"}, Postings("POS", id))

        ' Tax type <NONE> clears every rate of a line, its compensation cess as well.
        Call New clsdbConnect("").ExecuteQuery("UPDATE [tblItemMaster] SET [CCess]=2 WHERE [ItemID]=@p0", a)
        Click(p.flpCategory, "CAT " & u)
        Click(p.flpItem, "NAME PA" & u)
        Assert.Equal("107.00", p.lblTotal.Text)
        p.cboTaxType.Text = "<NONE>"
        Assert.Equal("100.00", p.lblTotal.Text)
        p.Close()
    End Sub
    <Fact>
    Public Sub AnOpenBillWaitsInPendingBillAndIsClosedThere()
        Ui.Messages.Clear()
        Dim u As String = Unique("Q")
        Dim cat As Integer = NewCategory("CAT " & u)
        NewItem("QA" & u, cat, 100, 5)

        Dim p = OpenPOS()
        Click(p.flpCategory, "CAT " & u)
        Click(p.flpItem, "NAME QA" & u)
        p.chkClosedBill.Checked = False
        p.txtNarration.Text = u
        Save(p)
        Assert.Empty(Ui.Messages)
        Dim id As Integer = Rows("SELECT [InvId] FROM [tblSales] WHERE [Narration]=@p0", u).Single()("InvId")
        ' Saved open: stock goes out, no accounts yet.
        Assert.Equal("False", Ui.Value("SELECT [Processed] FROM [tblSales] WHERE [InvId]=" & id))
        Assert.Single(Rows("SELECT [StockHisId] FROM [tblStockHistory] WHERE [VchType]='POS' AND [RefId]=@p0", id))
        Assert.Empty(Postings("POS", id))

        ' Pending Bill lists it; closing it there posts its accounts.
        Dim listed As Boolean
        ' (Clicked after the dialog's handler has returned, so that the question it asks is answered.)
        Ui.OnDialog = Sub(d)
                          Dim cb As frmCloseBill = d
                          cb.BeginInvoke(Sub()
                                             Dim row As DataGridViewRow = cb.grd.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) r.Cells("InvId").Value.ToString = id.ToString)
                                             listed = row IsNot Nothing
                                             If listed Then
                                                 cb.grd.CurrentCell = row.Cells("InvNo")
                                                 AnswerMessagesOver()
                                                 cb.btnCloseBill.PerformClick()
                                                 Ui.OnDialog = Nothing
                                             End If
                                             cb.btnClose.PerformClick()
                                         End Sub)
                      End Sub
        p.btnPendingBill.PerformClick()
        Ui.Pump()
        Assert.Null(Ui.OnDialog)
        Assert.True(listed)
        Assert.Equal("True", Ui.Value("SELECT [Processed] FROM [tblSales] WHERE [InvId]=" & id))
        Assert.Equal({"3 Dr 5 100 0", "5 Cr 3 0 100", "3 Dr 22 5 0", "22 Cr 3 0 5"}, Postings("POS", id))
        p.Close()
    End Sub

    <Fact>
    Public Sub ASavedBillIsFoundAgainAndEdited()
        Ui.Messages.Clear()
        Dim u As String = Unique("E")
        Dim cat As Integer = NewCategory("CAT " & u)
        Dim a As Integer = NewItem("EA" & u, cat, 100, 5)
        Dim b As Integer = NewItem("EB" & u, cat, 50, 0)

        Dim p = OpenPOS()
        Click(p.flpCategory, "CAT " & u)
        Click(p.flpItem, "NAME EA" & u)
        p.txtNarration.Text = u
        Save(p)
        Dim inv = Rows("SELECT [InvId],[InvNo] FROM [tblSales] WHERE [Narration]=@p0", u).Single()
        Dim id As Integer = inv("InvId")

        ' "<" brings back the bill just saved.
        p.btnPrev.PerformClick()
        Ui.Pump()
        Assert.Equal(inv("InvNo").ToString, p.txtInvNo.Text)
        Assert.Equal(3, p.grd.Rows)
        Assert.Equal("105.00", p.lblTotal.Text)
        ' Edited: one more of A, and B added.
        p.grd.Cell(1, frmPOS.Qty).SetFocus()
        p.btnPLUS.PerformClick()
        Click(p.flpCategory, "CAT " & u)
        Click(p.flpItem, "NAME EB" & u)
        Assert.Equal("260.00", p.lblTotal.Text)
        Save(p)
        Assert.Empty(Ui.Messages)

        inv = Rows("SELECT [InvId],[InvNo],[Qty],[BillAmt],[TaxAmt] FROM [tblSales] WHERE [Narration]=@p0", u).Single()
        Assert.Equal(id, CInt(inv("InvId")))
        Assert.Equal(3.0, Amount(inv, "Qty"))
        Assert.Equal(260.0, Amount(inv, "BillAmt"))
        Assert.Equal({a & " 2", b & " 1"}, Rows("SELECT [ItemId],[Qty] FROM [tblSalesDetails] WHERE [InvId]=@p0 ORDER BY [SlNo]", id).Select(Function(r) r("ItemId").ToString & " " & Amount(r, "Qty")).ToArray())
        Assert.Equal({8.0, 9.0}, {Stock(a), Stock(b)})
        Assert.Equal({"3 Dr 5 250 0", "5 Cr 3 0 250", "3 Dr 22 10 0", "22 Cr 3 0 10"}, Postings("POS", id))

        ' A bill saved open has no accounts yet; its edit is saved all the same.
        p.chkClosedBill.Checked = False
        Click(p.flpCategory, "CAT " & u)
        Click(p.flpItem, "NAME EB" & u)
        p.txtNarration.Text = u & "O"
        Save(p)
        p.btnPrev.PerformClick()
        Ui.Pump()
        p.grd.Cell(1, frmPOS.Qty).SetFocus()
        p.btnPLUS.PerformClick()
        Save(p)
        Assert.Empty(Ui.Messages)
        Assert.Equal(100.0, Val(Ui.Value("SELECT [BillAmt] FROM [tblSales] WHERE [Narration]='" & u & "O'")))
        p.Close()
    End Sub

    <Fact>
    Public Sub APettyBillIsSavedInItsOwnSeriesAndABillWithNoItemIsRefused()
        Ui.Messages.Clear()
        Dim u As String = Unique("T")
        Dim cat As Integer = NewCategory("CAT " & u)
        Dim a As Integer = NewItem("TA" & u, cat, 40, 0)
        Dim db As New clsdbConnect("")
        Dim nextNo As Integer = db.GetVchID("AN", "tblSales", "PettyPOS")

        Dim p = OpenPOS(True)
        Assert.Equal("Petty POS", p.Text)
        Assert.Equal(nextNo.ToString, p.txtInvNo.Text)
        Dim count As String = Ui.Value("SELECT COUNT(*) FROM [tblSales]")
        Save(p)
        Assert.Equal({"Please Enter Items to Save"}, Ui.Messages)
        Assert.Equal(count, Ui.Value("SELECT COUNT(*) FROM [tblSales]"))

        Ui.Messages.Clear()
        Click(p.flpCategory, "CAT " & u)
        Click(p.flpItem, "NAME TA" & u)
        p.txtNarration.Text = u
        Save(p)
        Assert.Empty(Ui.Messages)
        Dim inv = Rows("SELECT [InvId],[VchType],[AN],[InvNo],[BillAmt] FROM [tblSales] WHERE [Narration]=@p0", u).Single()
        Assert.Equal("PettyPOS", inv("VchType").ToString)
        Assert.Equal(nextNo, CInt(inv("AN")))
        Assert.Equal(40.0, Amount(inv, "BillAmt"))
        Assert.Equal(9.0, Stock(a))
        Assert.Equal({"3 Dr 5 40 0", "5 Cr 3 0 40"}, Postings("PettyPOS", CInt(inv("InvId"))))
        p.Close()
    End Sub
End Class
