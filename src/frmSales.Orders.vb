' Handles the order (KOT) side of the sales form. Choosing a party fills state, GSTIN, discount
' and price list. Choosing a table lists that table's open orders in a checked list. Checking an
' order copies its lines into the grid, adds item master data and tax rates, and recalculates each
' row. Unchecking removes the order's rows and rebuilds the order-number text. Grid rows are
' linked to orders through the order id in the KOT column. Loops over 1 to Rows - 2 skip header
' row 0 and the trailing entry row, which is where new lines are written before the row count
' grows. AccessControl fills the table, waiter, counter and printer lists.
Imports System.Drawing.Printing
Partial Public Class frmSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the selected ledger by the Value of its ValueDescriptionPair. BillType runs after
    ''' the fields are set, so it sees the party's state and GSTIN.
    ''' </summary>
    Private Sub cboParty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboParty.SelectedIndexChanged
        Dim strSQL As String = "SELECT [LedgerName],[AliasName],[AccountGroupID],[AccountGroup],[Type],[OpBalance],[CreditLimit],[CreditDays],[DiscountPer],[Address],[GSTIN],[State],[PriceList]  FROM [tblLedger] WHERE [LedgerID]=" & DirectCast(cboParty.SelectedItem, mdlMain.ValueDescriptionPair).Value
        Dim ds As DataSet = obj.ExcuteSelectQuery(strSQL)
        For Each dr As DataRow In ds.Tables(0).Rows
            cboState.Text = dr("State").ToString
            PartyGSTIN = dr("GSTIN").ToString
            ' Val gives 0 for blank or non-numeric text, so a ledger with no discount leaves the
            ' current discount text unchanged instead of clearing it.
            If Val(dr("DiscountPer")) <> 0 Then txtDisPer.Text = Val(dr("DiscountPer"))
            cboPriceList.Text = dr("PriceList").ToString
            txtPartyGSTIN.Text = dr("GSTIN").ToString
        Next
        BillType()
    End Sub
    ''' <summary>
    ''' In advanced-search mode, a letter or digit typed in column 4 opens item search, passing that
    ''' character. In barcode mode, a space in column 2 opens batch search. Any exception ends the
    ''' handler without a message.
    ''' </summary>
    Private Sub grd_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grd.KeyPress
        Try
            If AdvancedSearch Then
                If grd.ActiveCell.Col = 4 Then
                    If Char.IsLetterOrDigit(e.KeyChar) Then
                        frmItemSearch.MdiParent = MdiParent
                        frmItemSearch.Search(e.KeyChar, Me, "Sales")
                        frmItemSearch.Show()
                        frmItemSearch.Activate()
                    End If
                End If
            End If
            If BarCode Then
                If grd.ActiveCell.Col = 2 Then
                    If e.KeyChar = " " Then
                        frmBatchSearch.MdiParent = MdiParent
                        frmBatchSearch.Search(e.KeyChar, Me, "Sales")
                        frmBatchSearch.Show()
                        frmBatchSearch.Activate()
                    End If
                End If
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Bill types other than GSTR1 B2CS and NONE zero FCPer on every item row and recalculate it.
    ''' For example, with Rows = 5 this touches rows 1 to 3.
    ''' </summary>
    Private Sub cboBillType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBillType.SelectedIndexChanged
        If cboBillType.Text = "GSTR1 B2CS" Or cboBillType.Text = "NONE" Then Exit Sub
        For i As Integer = 1 To grd.Rows - 2
            grd.Cell(i, FCPer).Text = 0
            Calculation(i)
        Next
    End Sub
    Private Sub cboPriceList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPriceList.SelectedIndexChanged
        If GPriceList Then
        End If
    End Sub
    Private Sub cboDeliveryNote_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDeliveryNote.SelectedIndexChanged
    End Sub
    Private Sub cboSalesOrder_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSalesOrder.SelectedIndexChanged
    End Sub
    Private Sub cboTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTable.SelectedIndexChanged
        ' While TableLoad is True, table changes do not load orders. AccessControl clears the flag
        ' once the table list is filled.
        If TableLoad Then Exit Sub
        KOTLoad()
    End Sub
    ''' <summary>
    ''' Rebuilds the checked list with the selected table's orders that are neither processed nor
    ''' cancelled, in OrderId order. An entry starts checked when its order id already appears in
    ''' the grid's KOT column. In single-table mode every entry starts checked.
    ''' </summary>
    Public Sub KOTLoad()
        clbKOT.Items.Clear()
        ' FileSystem.Reset closes every file opened through the Visual Basic FileOpen functions.
        If GSingleTableKOT Then FileSystem.Reset()
        Dim dtKOT As DataTable = obj.GetDataTable("SELECT [OrderId],[OrderNo],[Qty],[Table],[Waiter],[Total] FROM [tblOrder] WHERE [Processed]='False' AND [Cancelled]='False'  AND [TableId]=" & DirectCast(cboTable.SelectedItem, mdlMain.ValueDescriptionPair).Value & " ORDER BY [OrderId]")
        For Each drKOT As DataRow In dtKOT.Rows
            Dim Flg As Boolean = False
            For i As Integer = 1 To grd.Rows - 2
                If Val(grd.Cell(i, KOT).Text) = Val(drKOT("OrderId").ToString) Then Flg = True
            Next
            If GSingleTableKOT Then
                clbKOT.Items.Add(New ListItem3(drKOT("OrderId").ToString, drKOT("OrderNo").ToString & " [Qty(" & drKOT("Qty").ToString & ")]", drKOT("OrderNo").ToString), True)
            Else
                clbKOT.Items.Add(New ListItem3(drKOT("OrderId").ToString, drKOT("OrderNo").ToString & " [Qty(" & drKOT("Qty").ToString & ")]", drKOT("OrderNo").ToString), Flg)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Copies an order's header into the form, then appends its lines to the grid. Table and order
    ''' number are passed through RemoveListEntry before being appended to their comma lists, so a
    ''' reload does not add them twice. For example, if removal leaves "15", loading order 12 gives
    ''' "15,12"; if it leaves blank text, the list becomes "12".
    ''' </summary>
    Public Sub OrderLoad(ByVal OrderId As Integer)
        Dim strSQL As String = "SELECT [OrderNo],[Table],[Party],[Narration],[Waiter] FROM [tblOrder] WHERE [OrderId]=" & OrderId
        Dim dt As DataTable = obj.GetDataTable(strSQL)
        For Each dr As DataRow In dt.Rows
            ' An exception stops the remaining field assignments for that header row without a
            ' message, but the detail lines below still load.
            Try
                cboSalesMan.Text = dr("Waiter").ToString
                txtTableList.Text = RemoveListEntry(txtTableList.Text, dr("Table").ToString)
                If txtTableList.Text.Trim = "" Then txtTableList.Text = txtTableList.Text & dr("Table").ToString Else txtTableList.Text = txtTableList.Text & "," & dr("Table").ToString
                txtOrderList.Text = RemoveListEntry(txtOrderList.Text, dr("OrderNo").ToString)
                If txtOrderList.Text.Trim = "" Then txtOrderList.Text = txtOrderList.Text & dr("OrderNo").ToString Else txtOrderList.Text = txtOrderList.Text & "," & dr("OrderNo").ToString
                cboParty.Text = dr("Party").ToString
                txtNarration.Text = dr("Narration").ToString
            Catch ex As Exception
            End Try
        Next
        ' Lines load only while the order is still unprocessed. Each line is written to the
        ' trailing entry row and stamped with OrderId in KOT, which later lets unchecking find and
        ' delete it.
        strSQL = "SELECT [tblOrderDetails].[ItemId],[tblOrderDetails].[ItemCode],[tblOrderDetails].[ItemName],[tblOrderDetails].[Qty],[tblOrderDetails].[Rate],[tblOrderDetails].[Amount]  FROM [tblOrder],[tblOrderDetails] WHERE [tblOrder].[OrderId]=[tblOrderDetails].[OrderId] AND [tblOrder].[Processed]='False' AND [tblOrder].[OrderId]=" & OrderId
        dt = obj.GetDataTable(strSQL)
        For Each dr As DataRow In dt.Rows
            grd.Cell(grd.Rows - 1, KOT).Text = OrderId
            grd.Cell(grd.Rows - 1, Qty).Text = dr("Qty").ToString
            grd.Cell(grd.Rows - 1, Rat).Text = dr("Rate").ToString
            If GKOTLock Then
                grd.Cell(grd.Rows - 1, Qty).Locked = True
                grd.Cell(grd.Rows - 1, Rat).Locked = True
            End If
            ' OrderLoadDetail also writes to row Rows - 1, so it must run before Rows grows. The
            ' increment then leaves a fresh empty entry row.
            OrderLoadDetail(dr("ItemId").ToString)
            grd.Rows += 1
        Next
    End Sub
    ''' <summary>
    ''' Fills the entry row's item columns from the item master, then sets tax rates. Under GST, a
    ''' party in the company's state gets CGST and SGST; any other state gets IGST. Example: item
    ''' CGST 9, SGST 9, IGST 18. Same state gives IPer 0, CPer 9, SPer 9, TPer 18; another state
    ''' gives IPer 18, CPer 0, SPer 0, TPer 18. Calculation then recomputes the row.
    ''' </summary>
    Public Sub OrderLoadDetail(ByVal ItemId As Integer)
        Dim strSQL As String = "SELECT [ItemCode],[ItemName],[HSNCode],[MRP],[SRate],[SIncl],[PRate],[CRate],[CGST],[SGST],[IGST],[Cess],[CCess],[BarCodeType],[BatchCode] FROM [tblItemMaster] WHERE [ItemID]=" & ItemId
        Dim dt As DataTable = obj.GetDataTable(strSQL)
        For Each dr As DataRow In dt.Rows
            grd.Cell(grd.Rows - 1, IId).Text = ItemId.ToString
            grd.Cell(grd.Rows - 1, ICo).Text = dr("ItemCode").ToString
            grd.Cell(grd.Rows - 1, INa).Text = dr("ItemName").ToString
            grd.Cell(grd.Rows - 1, MRP).Text = dr("MRP").ToString
            grd.Cell(grd.Rows - 1, prt).Text = dr("PRate").ToString
            grd.Cell(grd.Rows - 1, CRat).Text = dr("CRate").ToString
            grd.Cell(grd.Rows - 1, taxInc).Text = dr("SIncl").ToString
            grd.Cell(grd.Rows - 1, HSN).Text = dr("HSNCode").ToString
            grd.Cell(grd.Rows - 1, BCT).Text = dr("BarcodeType").ToString
            If BarCode Then
                ' flgLoad is True only while the batch code cell is written, and is reset straight
                ' after.
                flgLoad = True
                grd.Cell(grd.Rows - 1, BCo).Text = dr("BatchCode").ToString
                flgLoad = False
            End If
            ' All rates are zeroed first, so a non-GST tax type leaves the row at zero except the
            ' cess columns, which are not touched.
            grd.Cell(grd.Rows - 1, IPer).Text = 0
            grd.Cell(grd.Rows - 1, CPer).Text = 0
            grd.Cell(grd.Rows - 1, SPer).Text = 0
            grd.Cell(grd.Rows - 1, FCPer).Text = 0
            grd.Cell(grd.Rows - 1, TPer).Text = 0
            If cboTaxType.Text = "GST" Then
                grd.Cell(grd.Rows - 1, TPer).Text = dr("IGST").ToString
                If cboState.Text = GCompanyState Then
                    grd.Cell(grd.Rows - 1, IPer).Text = 0
                    grd.Cell(grd.Rows - 1, CPer).Text = dr("CGST").ToString
                    grd.Cell(grd.Rows - 1, SPer).Text = dr("SGST").ToString
                Else
                    grd.Cell(grd.Rows - 1, IPer).Text = dr("IGST").ToString
                    grd.Cell(grd.Rows - 1, CPer).Text = 0
                    grd.Cell(grd.Rows - 1, SPer).Text = 0
                    grd.Cell(grd.Rows - 1, FCPer).Text = 0
                End If
                grd.Cell(grd.Rows - 1, CSPer).Text = dr("Cess").ToString
                grd.Cell(grd.Rows - 1, CCPer).Text = dr("CCess").ToString
            End If
            Calculation(grd.Rows - 1)
        Next
    End Sub
    ''' <summary>
    ''' ItemCheck fires before the new state is applied, so the item being unchecked still reports
    ''' as checked below. That is why e.Index is skipped when rebuilding the list. Checking loads
    ''' the order only if no grid row already carries its id.
    ''' </summary>
    Private Sub clbKOT_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles clbKOT.ItemCheck
        Dim intOrderId As Integer = CInt(Val(DirectCast(clbKOT.Items(e.Index), ListItem3).ID))
        If e.NewValue = CheckState.Checked Then
            Dim Flg As Boolean = False
            For i As Integer = 1 To grd.Rows - 2
                If Val(grd.Cell(i, KOT).Text) = intOrderId Then Flg = True
            Next
            If Flg Then Exit Sub
            OrderLoad(intOrderId)
        Else
            ' Deleting a row moves later rows up, so i is decremented to recheck the same index
            ' and the bound shrinks. The Exit For is needed because the For limit is read only
            ' once. Trace with rows 1 and 2 in the order out of 3: delete 1, delete the new 1,
            ' keep the new 1, then i = 2 > 1 ends the loop.
            Dim intRows As Integer = grd.Rows - 2
            For i As Integer = 1 To intRows
                If i > intRows Then Exit For
                If Val(grd.Cell(i, KOT).Text) = intOrderId Then
                    grd.Row(i).Delete()
                    intRows = intRows - 1
                    i = i - 1
                End If
            Next
            ' The order text is rebuilt from the other checked items; the table list text is left
            ' as it is.
            txtOrderList.Text = ""
            For i As Integer = 0 To clbKOT.Items.Count - 1
                If clbKOT.GetItemCheckState(i) <> CheckState.Unchecked Then
                    If i <> e.Index Then
                        txtOrderList.Text = RemoveListEntry(txtOrderList.Text, DirectCast(clbKOT.Items(i), ListItem3).Text)
                        If txtOrderList.Text.Trim = "" Then txtOrderList.Text = txtOrderList.Text & DirectCast(clbKOT.Items(i), ListItem3).Text Else txtOrderList.Text = txtOrderList.Text & "," & DirectCast(clbKOT.Items(i), ListItem3).Text
                    End If
                End If
            Next
        End If
        ' Totals are recomputed after either loading or removing rows.
        Summation()
    End Sub
    ''' <summary>
    ''' If called from a worker thread, it re-runs itself on the form's UI thread through Invoke.
    ''' Lists are filled through a separate clsdbConnect instance.
    ''' </summary>
    Private Sub AccessControl()
        If InvokeRequired Then
            Invoke(New System.Windows.Forms.MethodInvoker(AddressOf AccessControl))
            Exit Sub
        End If
        Dim clsObj As New clsdbConnect("")
        Dim ds As DataSet
        Dim strSql As String
        strSql = "SELECT [TableId],[Table] FROM [tblTable] WHERE [TableId]<>1 ORDER BY [TableId]"
        ds = clsObj.ExcuteSelectQuery(strSql)
        For Each dr As DataRow In ds.Tables(0).Rows
            cboTable.Items.Add(New mdlMain.ValueDescriptionPair(dr("TableId").ToString, dr("Table").ToString))
        Next
        ' Cleared only after the table items are added, so later table selections call KOTLoad.
        TableLoad = False
        strSql = "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='WAITER' AND [EmpID]>2 ORDER BY [EmpID]"
        ds = clsObj.ExcuteSelectQuery(strSql)
        For Each dr As DataRow In ds.Tables(0).Rows
            cboSalesMan.Items.Add(New mdlMain.ValueDescriptionPair(dr("EmpID").ToString, dr("EmpCode").ToString))
        Next
        strSql = "SELECT [CounterId],[Counter] FROM [tblCounter] WHERE [CounterId]<>1 ORDER BY [CounterId]"
        ds = clsObj.ExcuteSelectQuery(strSql)
        For Each dr As DataRow In ds.Tables(0).Rows
            cboCounter.Items.Add(New mdlMain.ValueDescriptionPair(dr("CounterId").ToString, dr("Counter").ToString))
        Next
        ' If printer enumeration fails, the method ends; the lists filled above are kept.
        Try
            For Each Prt As String In PrinterSettings.InstalledPrinters
                cboPrinter.Items.Add(Prt)
            Next
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
End Class
