' Handles the kitchen-order (KOT) side of the full POS form. Picking a table loads its open orders
' into a checked list. Checking an order copies its lines into the sale grid: OrderLoad writes
' quantity and rate, OrderLoadDetail adds item and tax data, and a new blank row is appended each
' time. Unchecking an order deletes its rows again. The grid keeps row 0 as a header and row
' grd.Rows - 1 as the blank entry row, so item rows run from 1 to grd.Rows - 2. The rest switches
' between KOT and POS mode, drives the on-screen keypad for grid cells, and recomputes lblTotal
' when charges change.
Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

#Region "Other Control"
    ''' <summary>
    ''' Enables the plCal panel only when the focused control is one of the six charge or discount
    ''' boxes, and stores the clicked box in Ctrl.
    ''' </summary>
    Private Sub frm_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtOtherExpense.MouseClick, txtDeliveryCharge.MouseClick, txtExtraCharge.MouseClick, txtRoundOff.MouseClick, txtDisPer.MouseClick, txtDiscount.MouseClick
        If Me.ActiveControl.Name = txtOtherExpense.Name Or Me.ActiveControl.Name = txtDeliveryCharge.Name Or Me.ActiveControl.Name = txtExtraCharge.Name Or Me.ActiveControl.Name = txtRoundOff.Name Or Me.ActiveControl.Name = txtDisPer.Name Or Me.ActiveControl.Name = txtDiscount.Name Then
            plCal.Enabled = True
            Ctrl = sender
        Else
            plCal.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Applies the same enable test as the box handler but leaves Ctrl alone, so Ctrl still holds
    ''' the last charge box that was clicked.
    ''' </summary>
    Private Sub frmFullPOS_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        If Me.ActiveControl.Name = txtOtherExpense.Name Or Me.ActiveControl.Name = txtDeliveryCharge.Name Or Me.ActiveControl.Name = txtExtraCharge.Name Or Me.ActiveControl.Name = txtRoundOff.Name Or Me.ActiveControl.Name = txtDisPer.Name Or Me.ActiveControl.Name = txtDiscount.Name Then
            plCal.Enabled = True
        Else
            plCal.Enabled = False
        End If
    End Sub
    Private Sub cboParty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboParty.SelectedIndexChanged
        Dim sSql As String
        Dim dsT As DataSet
        Dim dr As DataRow

        ' Needs a selected item in cboParty; with no selection, DirectCast yields Nothing and
        ' reading .Value throws.
        sSql = "SELECT [LedgerName],[AliasName],[AccountGroupID],[AccountGroup],[Type],[OpBalance],[CreditLimit],[CreditDays],[DiscountPer],[Address],[GSTIN],[State],[PriceList],[MobileNo] FROM [tblLedger] WHERE [LedgerID]=" & DirectCast(cboParty.SelectedItem, ValueDescriptionPair).Value
        dsT = obj.ExcuteSelectQuery(sSql)

        ' If no ledger row matches, the fields keep their previous values; if several match, the
        ' last row wins.
        For Each dr In dsT.Tables(0).Rows
            cboState.Text = dr("State").ToString
            PartyGSTIN = dr("GSTIN").ToString
            txtDisPer.Text = dr("DiscountPer").ToString()
            cboPriceList.Text = dr("PriceList").ToString()
            txtAddress.Text = dr("Address").ToString()
            txtMobileNo.Text = dr("MobileNo").ToString()
            txtPartyGSTIN.Text = dr("GSTIN").ToString()
        Next

        ' BillType is called only after state, GSTIN and the other party fields have been
        ' refreshed above.
        BillType()

    End Sub

    ''' <summary>
    ''' Selecting the whole code on click lets the next typed code replace the old one.
    ''' </summary>
    Private Sub txtItemCode_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtItemCode.MouseClick
        txtItemCode.SelectAll()
    End Sub

    ''' <summary>
    ''' Only the space key opens the batch search. It is passed the key, this form and "FullPOS",
    ''' and is shown modally.
    ''' </summary>
    Private Sub txtBatchCode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtBatchCode.KeyPress

        If e.KeyChar = " " Then
            frmBatchSearch.Search(e.KeyChar, Me, "FullPOS")
            frmBatchSearch.txtItem.Text = ""
            frmBatchSearch.ShowDialog()
            frmBatchSearch.Activate()
        End If

    End Sub

    ''' <summary>
    ''' B2CS bills give flood cess to rows whose total tax percent is above 5; rows at 5 or below
    ''' keep their current FCPer. Every other bill type zeroes FCPer on all item rows. Each row is
    ''' recalculated in both branches.
    ''' </summary>
    Private Sub cboBillType_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboBillType.SelectedIndexChanged
        If cboBillType.Text = "GSTR1 B2CS" Then
            For i = 1 To grd.Rows - 2
                If Val(grd.Cell(i, TPer).Text) > 5 Then
                    grd.Cell(i, FCPer).Text = FloodCessPer
                End If
                Calculation(i)
            Next
        Else
            For i = 1 To grd.Rows - 2
                grd.Cell(i, FCPer).Text = 0
                Calculation(i)
            Next
        End If

    End Sub

#Region "KOT"
    ''' <summary>
    ''' ItemCheck fires before the new state is applied, so GetItemCheckState still reports the old
    ''' state for e.Index.
    ''' </summary>
    Private Sub clbKOT_ItemCheck(sender As Object, e As System.Windows.Forms.ItemCheckEventArgs) Handles clbKOT.ItemCheck
        Dim ID As Integer = Val(DirectCast(clbKOT.Items(e.Index), ListItem3).ID)
        If e.NewValue = CheckState.Checked Then
            Dim Exists As Boolean = False

            'Check If Present Exists in grd
            For i = 1 To grd.Rows - 2
                ' A match means this order's lines are already in the grid, so it is not loaded
                ' twice.
                If Val(grd.Cell(i, KOT).Text) = ID Then
                    Exists = True
                End If
            Next

            If Exists = True Then
                Exit Sub
            End If

            OrderLoad(ID)
        Else
            'Delete From grd If exists
            Dim RowCount As Integer = grd.Rows - 2
            ' The For bound is read once, so the guard on the next line stops the loop after
            ' deletions shrink the grid. The i -= 1 step re-tests the row that moved up. Example:
            ' items in rows 1 to 4, with rows 2 and 3 from this order. Deleting row 2 sets
            ' RowCount to 3 and i back to 1. The old row 3 is then tested at row 2 and deleted,
            ' and i reaches 3, which is above 2, so the loop exits.
            For i = 1 To RowCount
                If i > RowCount Then Exit For
                If Val(grd.Cell(i, KOT).Text) = ID Then
                    grd.Row(i).Delete()
                    RowCount -= 1
                    i -= 1
                End If
            Next

            ' Rebuilds the order list from the items still checked, skipping e.Index because its
            ' old checked state is still visible here.
            txtOrderList.Text = ""
            For i = 0 To clbKOT.Items.Count - 1

                ' Compares against Unchecked, so Indeterminate items also count.
                If clbKOT.GetItemCheckState(i) <> CheckState.Unchecked Then
                    If Not i = e.Index Then
                        txtOrderList.Text = RemoveListEntry(txtOrderList.Text, DirectCast(clbKOT.Items(i), ListItem3).Text)
                        If txtOrderList.Text.Trim = "" Then
                            txtOrderList.Text = txtOrderList.Text & DirectCast(clbKOT.Items(i), ListItem3).Text
                        Else
                            txtOrderList.Text = txtOrderList.Text & "," & DirectCast(clbKOT.Items(i), ListItem3).Text
                        End If
                    End If

                End If
            Next
        End If

        Summation()
    End Sub
    ''' <summary>
    ''' Refills clbKOT with the unprocessed, uncancelled orders of the selected table, sorted by
    ''' OrderId. In single-table mode the form is reset first and every order is added checked.
    ''' Otherwise an order is checked only if its OrderId already appears in the grid's KOT column.
    ''' </summary>
    Public Sub KOTLoad()
        clbKOT.Items.Clear()
        If GSingleTableKOT = True Then
            Reset()
            txtOrderList.Text = "" : txtTableList.Text = ""
            ' Both statements after Then belong to the single-line If. Setting Rows to 1 and then
            ' 2 empties the second display down to its header plus one blank row.
            If GSecondDisplay = True Then frmSecondDisplay.grd.Rows = 1 : frmSecondDisplay.grd.Rows = 2
        End If
        ' The table id is concatenated from cboTable's selected ValueDescriptionPair, so a table
        ' must be selected.
        Dim dtKOT As DataTable = obj.GetDataTable("SELECT [OrderId],[OrderNo],[Qty],[Table],[Waiter],[Total] FROM [tblOrder] WHERE [Processed]='False' AND [Cancelled]='False'  AND [TableId]=" & DirectCast(cboTable.SelectedItem, ValueDescriptionPair).Value & " ORDER BY [OrderId]")
        For Each dr As DataRow In dtKOT.Rows
            Dim Exist As Boolean = False
            For i = 1 To grd.Rows - 2
                If Val(grd.Cell(i, KOT).Text) = Val(dr("OrderId").ToString) Then Exist = True
            Next
            If GSingleTableKOT = True Then
                clbKOT.Items.Add(New ListItem3(CInt(dr("OrderId").ToString), dr("OrderNo").ToString & " [Qty(" & dr("Qty").ToString & ")]", dr("OrderNo").ToString), True)
            Else
                clbKOT.Items.Add(New ListItem3(CInt(dr("OrderId").ToString), dr("OrderNo").ToString & " [Qty(" & dr("Qty").ToString & ")]", dr("OrderNo").ToString), Exist)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads the order header first: waiter, table and order lists, party and narration. Errors in
    ''' that part are swallowed. It then writes each order line into the blank row grd.Rows - 1 and
    ''' lets OrderLoadDetail fill the item and tax cells. Finally it adds a row, so the next line
    ''' lands in a fresh blank row.
    ''' </summary>
    Public Sub OrderLoad(OrderId As Integer)
        Dim sSQL As String

        sSQL = "SELECT [OrderNo],[Table],[Party],[Narration],[Waiter] FROM [tblOrder] WHERE [OrderId]=" & OrderId
        ' dt is the form-level table that OrderLoadDetail also assigns.
        dt = obj.GetDataTable(sSQL)

        For Each dr As DataRow In dt.Rows
            Try
                cboSalesMan.Text = dr("Waiter").ToString
                ' The table name goes through RemoveListEntry before being appended,
                ' comma-separated unless the list is empty.
                txtTableList.Text = RemoveListEntry(txtTableList.Text, dr("Table").ToString)
                If txtTableList.Text.Trim = "" Then
                    txtTableList.Text = txtTableList.Text & dr("Table").ToString
                Else
                    txtTableList.Text = txtTableList.Text & "," & dr("Table").ToString
                End If
                txtOrderList.Text = RemoveListEntry(txtOrderList.Text, dr("OrderNo").ToString)
                If txtOrderList.Text.Trim = "" Then
                    txtOrderList.Text = txtOrderList.Text & dr("OrderNo").ToString
                Else
                    txtOrderList.Text = txtOrderList.Text & "," & dr("OrderNo").ToString
                End If
                cboParty.Text = dr("Party").ToString()
                txtNarration.Text = dr("Narration").ToString()
            Catch ex As Exception

            End Try

        Next

        ' The join repeats the Processed='False' filter, so an order already processed adds no
        ' rows.
        sSQL = "SELECT [tblOrderDetails].[ItemId],[tblOrderDetails].[ItemCode],[tblOrderDetails].[ItemName],[tblOrderDetails].[Qty],[tblOrderDetails].[Rate],[tblOrderDetails].[Amount] " & _
               " FROM [tblOrder],[tblOrderDetails] " & _
               "WHERE [tblOrder].[OrderId]=[tblOrderDetails].[OrderId] AND [tblOrder].[Processed]='False' AND [tblOrder].[OrderId]=" & OrderId
        dt = obj.GetDataTable(sSQL)

        ' The For Each keeps enumerating this query's rows even though OrderLoadDetail reassigns
        ' dt inside the loop.
        For Each dr As DataRow In dt.Rows
            grd.Cell(grd.Rows - 1, KOT).Text = OrderId
            grd.Cell(grd.Rows - 1, Qty).Text = dr("Qty").ToString
            grd.Cell(grd.Rows - 1, Rat).Text = dr("Rate").ToString
            ' With GKOTLock set, quantity and rate stay as ordered and the cells are locked.
            If GKOTLock = True Then
                grd.Cell(grd.Rows - 1, Qty).Locked = True
                grd.Cell(grd.Rows - 1, Rat).Locked = True
            End If
            OrderLoadDetail(dr("ItemId").ToString)
            ' After the grid grows, the row just filled is grd.Rows - 2, which is the index passed
            ' to SecondDisplayAdd.
            grd.Rows = grd.Rows + 1
            ' As the item path does: the totals with this line, then the line on the customer display.
            If GSecondDisplay = True Then Summation() : SecondDisplayAdd(grd.Rows - 2)
        Next

    End Sub

    ''' <summary>
    ''' Fills item master and tax columns for the row at grd.Rows - 1 and recalculates it. If the
    ''' ItemID matches no row, nothing here runs, and the row keeps only the KOT, quantity and rate
    ''' cells.
    ''' </summary>
    Public Sub OrderLoadDetail(ItemId As Integer)


        Dim sSql As String
        sSql = "SELECT [ItemCode],[ItemName],[HSNCode],[MRP],[SRate],[SIncl],[PRate],[CRate],[CGST],[SGST],[IGST],[Cess],[CCess],[BatchCode] FROM [tblItemMaster] WHERE [ItemID]=" & ItemId

        dt = obj.GetDataTable(sSql)
        For Each dr As DataRow In dt.Rows
            grd.Cell(grd.Rows - 1, IId).Text = ItemId.ToString
            grd.Cell(grd.Rows - 1, ICo).Text = dr("ItemCode").ToString
            grd.Cell(grd.Rows - 1, INa).Text = dr("ItemName").ToString
            grd.Cell(grd.Rows - 1, MRP).Text = dr("MRP").ToString
            grd.Cell(grd.Rows - 1, prt).Text = dr("PRate").ToString
            grd.Cell(grd.Rows - 1, CRat).Text = dr("CRate").ToString
            grd.Cell(grd.Rows - 1, taxInc).Text = dr("SIncl").ToString
            grd.Cell(grd.Rows - 1, HSN).Text = dr("HSNCode").ToString

            If BarCode = True Then
                grd.Cell(grd.Rows - 1, BCo).Text = dr("BatchCode").ToString
            End If

            ' Zeroing every tax column first means a non-GST TaxType, or an earlier value in the
            ' row, leaves no stale rates.
            grd.Cell(grd.Rows - 1, IPer).Text = 0
            grd.Cell(grd.Rows - 1, CPer).Text = 0
            grd.Cell(grd.Rows - 1, SPer).Text = 0
            grd.Cell(grd.Rows - 1, FCPer).Text = 0
            grd.Cell(grd.Rows - 1, TPer).Text = 0

            If TaxType = "GST" Then
                ' TPer always takes the IGST figure as the total rate; the bill-type handler tests
                ' this value against 5.
                grd.Cell(grd.Rows - 1, TPer).Text = dr("IGST").ToString

                ' Same state splits the tax into CGST and SGST. Example: IGST 12, CGST 6, SGST 6
                ' gives TPer 12, IPer 0, CPer 6 and SPer 6.
                If cboState.Text = GCompanyState Then
                    grd.Cell(grd.Rows - 1, IPer).Text = 0
                    grd.Cell(grd.Rows - 1, CPer).Text = dr("CGST").ToString
                    grd.Cell(grd.Rows - 1, SPer).Text = dr("SGST").ToString
                Else
                    ' This branch sets IGST, and the flood cess only for "NONE" or "GSTR1 B2CS"
                    ' bills with a GST rate above 5. CGST and SGST keep the zeros set above.
                    If cboState.Text = "Kerala - 32" Then
                        grd.Cell(grd.Rows - 1, IPer).Text = dr("IGST").ToString

                        If cboBillType.Text = "NONE" Or cboBillType.Text = "GSTR1 B2CS" Then
                            Dim TotalGSTPer As Double = Val(dr("IGST"))
                            ' Example: IGST 18 sets FCPer to FloodCessPer; IGST 5 leaves it at 0.
                            If TotalGSTPer > 5 Then
                                grd.Cell(grd.Rows - 1, FCPer).Text = FloodCessPer
                            End If
                        End If

                    Else
                        grd.Cell(grd.Rows - 1, IPer).Text = dr("IGST").ToString
                        grd.Cell(grd.Rows - 1, CPer).Text = 0
                        grd.Cell(grd.Rows - 1, SPer).Text = 0
                        grd.Cell(grd.Rows - 1, FCPer).Text = 0
                    End If
                End If
                ' Both cess columns are set under GST whatever the state branch.
                grd.Cell(grd.Rows - 1, CSPer).Text = dr("Cess").ToString
                grd.Cell(grd.Rows - 1, CCPer).Text = dr("CCess").ToString
            End If
            ' Called once per matching item row, after all the tax cells are in place.
            Calculation(grd.Rows - 1)
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Applies the table's ledger, extra charge and service charge percent, then reloads its
    ''' orders. A local dt here hides the form-level one.
    ''' </summary>
    Private Sub cboTable_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboTable.SelectedIndexChanged
        If cboTable.Items.Count = 0 Then
            Exit Sub
        End If
        Dim ServiceChargePer As Double = 0
        Dim dt As DataTable = obj.GetDataTable("SELECT [LedgerName],[DiscountPer],[ExtraCharge],[ServiceChargePer] FROM [tblTable] WHERE [TableId]=" & DirectCast(cboTable.SelectedItem, ValueDescriptionPair).Value)
        For Each dr As DataRow In dt.Rows
            ' The general customer gets mode index 0, and any other ledger becomes the party with
            ' index 1. Neither change is made while GLockMixedMode is set.
            If dr("LedgerName").ToString = "<GENERAL CUSTOMER>" Then
                If Not GLockMixedMode = True Then
                    cboMOP.SelectedIndex = 0
                End If
            Else
                cboParty.Text = dr("LedgerName").ToString
                If Not GLockMixedMode = True Then
                    cboMOP.SelectedIndex = 1
                End If
            End If
            ' A zero extra charge leaves the existing text unchanged rather than clearing it.
            If Not Val(dr("ExtraCharge")) = 0 Then
                txtExtraCharge.Text = dr("ExtraCharge").ToString
            End If
            ' ServiceChargePer stays 0 when the value is null or no table row is found. It is
            ' written only after KOTLoad runs.
            If Not IsDBNull(dr("ServiceChargePer")) Then
                ServiceChargePer = Val(dr("ServiceChargePer"))
            End If
        Next
        KOTLoad()
        txtServiceChargePer.Text = ServiceChargePer
    End Sub
    ''' <summary>
    ''' And binds tighter than Or, so column 7 is always editable and Rat only when GLockSaleRate is
    ''' False. The digit is appended to the cell picked by the grid double-click. A second "." is
    ''' ignored: "12." plus "." stays "12.". The row is recalculated after each key, and errors are
    ''' swallowed.
    ''' </summary>
    Private Sub btnCal1_Click(sender As System.Object, e As System.EventArgs) Handles b7.Click, b8.Click, b9.Click, b4.Click, b5.Click, b6.Click, b1.Click, b2.Click, b3.Click, b0.Click, bDot.Click
        Dim B As Button = sender
        Try
            If cIndex = 7 Or GLockSaleRate = False And cIndex = Rat Then
                If rIndex > 0 And rIndex < grd.Rows - 1 Then
                    If grd.Cell(rIndex, cIndex).Text.Contains(".") And B.Text = "." Then
                    Else
                        grd.Cell(rIndex, cIndex).Text = grd.Cell(rIndex, cIndex).Text & B.Text
                        Calculation(rIndex)
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub bClear_Click(sender As System.Object, e As System.EventArgs) Handles bClear.Click
    End Sub
    ''' <summary>
    ''' Handles the double-click even though the name says click. It records the cell, then shows
    ''' the keypad only for an editable column on an item row, never the header or the blank last
    ''' row.
    ''' </summary>
    Private Sub grd_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseDoubleClick
        rIndex = grd.ActiveCell.Row
        cIndex = grd.ActiveCell.Col

        If cIndex = 7 Or GLockSaleRate = False And cIndex = Rat Then
            If rIndex > 0 And rIndex < grd.Rows - 1 Then
                pl1.Visible = True
            End If
        End If
    End Sub
    Private Sub bClose_Click(sender As System.Object, e As System.EventArgs) Handles bClose.Click
        pl1.Visible = False
    End Sub

#End Region

#Region "Order Modification"

#Region "Modification Grid"
    ''' <summary>
    ''' Records the modification-grid cell and shows plMod only for column 8 on a row between the
    ''' header and the last row.
    ''' </summary>
    Private Sub grdKOT_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles grdKOT.MouseDoubleClick

        rKIndex = grdKOT.ActiveCell.Row
        cKIndex = grdKOT.ActiveCell.Col

        If cKIndex = 8 Then
            If rKIndex > 0 And rKIndex < grdKOT.Rows - 1 Then
                plMod.Visible = True
            End If
        End If
    End Sub
    Private Sub btnModClose_Click(sender As Object, e As System.EventArgs) Handles btnModClose.Click
        plMod.Visible = False
    End Sub
#End Region

#End Region

#Region "Print Design"
    ''' <summary>
    ''' The pending-bill form is modal and disposed once it closes.
    ''' </summary>
    Private Sub btnPendingBill_Click(sender As System.Object, e As System.EventArgs) Handles btnPendingBill.Click
        Dim frm As New frmCloseBill
        frm.ShowDialog()
        frm.Dispose()
    End Sub
    Private Sub btnKOTPrintDesign_Click(sender As System.Object, e As System.EventArgs) Handles btnKOTPrintDesign.Click
        ' The chosen scheme is saved even when it matches neither designer below.
        SetSettings("KOT_KOT_CURRENT PRINTSCHEME", cboKOTPrintScheme.Text)

        If cboKOTPrintScheme.Text = "KOTWindowsPrint" Then

            frmKOTWSPrint.MdiParent = frmMain

            frmKOTWSPrint.LoadWindow(Me)

            frmKOTWSPrint.Show()
            frmKOTWSPrint.Activate()
        End If

        If cboKOTPrintScheme.Text = "Order Print" Then
            frmOrderPrint.MdiParent = frmMain

            frmOrderPrint.LoadWindow(Me)

            frmOrderPrint.Show()
            frmOrderPrint.Activate()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Flips between KOT and POS mode, restyles the form, then starts a new entry. isKOTPOS is True
    ''' only for the duration of NewEntry.
    ''' </summary>
    Private Sub btnKOT_Click(sender As System.Object, e As System.EventArgs) Handles btnKOT.Click

        If isKOT = True Then
            isKOT = False
        Else
            isKOT = True
        End If

        KOTColor()

        EditMode = False
        isKOTPOS = True
        NewEntry()

        isKOTPOS = False

    End Sub

    ''' <summary>
    ''' In KOT mode grdKOT, the K-suffixed number and date, and plKOT are shown. In POS mode grd and
    ''' clbKOT are shown. The button text names the mode it switches to, and VchType and the title
    ''' follow the current mode.
    ''' </summary>
    Public Sub KOTColor()
        If isKOT = True Then
            btnKOT.BackColor = Color.FromArgb(241, 175, 140)
            btnKOT.FlatAppearance.BorderColor = Color.FromArgb(241, 175, 140)
            btnKOT.ForeColor = Color.Black
            grdKOT.Visible = True
            grd.Visible = False
            clbKOT.Visible = False
            txtInvNoK.Visible = True
            txtInvNo.Visible = False
            dtpDateK.Visible = True
            dtpDate.Visible = False
            plKOT.Visible = True
            clbKOT.Visible = False
            VchType = "KOT"
            Me.Text = "KOT"
            btnKOT.FlatStyle = FlatStyle.Flat
            btnKOT.Text = "POS"

        Else
            btnKOT.BackColor = Color.FromArgb(108, 56, 42)
            btnKOT.FlatAppearance.BorderColor = Color.FromArgb(108, 56, 42)
            btnKOT.ForeColor = Color.White
            grdKOT.Visible = False
            grd.Visible = True
            clbKOT.Visible = True
            txtInvNo.Visible = True
            txtInvNoK.Visible = False
            dtpDate.Visible = True
            dtpDateK.Visible = False
            plKOT.Visible = False
            clbKOT.Visible = True
            VchType = "POS"
            Me.Text = "POS"
            btnKOT.FlatStyle = FlatStyle.Flat
            btnKOT.Text = "KOT"
        End If
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnChange_Click(sender As System.Object, e As System.EventArgs) Handles btnChange.Click
        ' Moves the order selected in cboKOT to the table in cboTable, doubling quotes in the
        ' table name. The message and occupancy refresh run only when ExecuteQuery returns
        ' non-zero.
        If obj.ExecuteQuery("UPDATE [tblOrder] SET [TableId]=" & DirectCast(cboTable.SelectedItem, ValueDescriptionPair).Value & ",[Table]='" & cboTable.Text.Replace("'", "''") & "' WHERE [OrderId]=" & DirectCast(cboKOT.SelectedItem, ValueDescriptionPair).Value) <> 0 Then
            MsgBox("Table Changed")
            TableOccupancy()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Dim i As Integer
        Try
            ' Nothing is cancelled while "<NONE>" is shown.
            If cboKOT.Text = "<NONE>" Then Exit Sub
            obj.ExecuteQuery("UPDATE [tblOrder] SET [Cancelled]='True' WHERE [OrderId]=" & DirectCast(cboKOT.SelectedItem, ValueDescriptionPair).Value)
            MsgBox("KOT Cancelled")
            KOTLoad()
            TableOccupancy()
            ' The index is read before Text is set to "<NONE>", because setting Text can change
            ' the selection.
            i = cboKOT.SelectedIndex
            cboKOT.Text = "<NONE>"
            cboKOT.Items.RemoveAt(i)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtExtraCharge_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtExtraCharge.TextChanged
        ' Total = net + extra + delivery + service + other - discount + round-off, rounded to 2
        ' places. Example: 100 + 10 + 20 + 5 + 0 - 15 - 0.5 = 119.50. Each of these three text
        ' boxes recomputes it the same way.
        lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtExtraCharge.Text) + Val(txtDeliveryCharge.Text) + Val(txtServiceCharge.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
    End Sub
    Private Sub txtExtraCharge_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtExtraCharge.KeyPress
        ' A key is accepted only if the current text with the key added at the end is numeric, or
        ' if it is backspace (8). Example: "12" plus "5" passes, but "12" plus "a" is rejected.
        If Not (IsNumeric(txtExtraCharge.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtMobileNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtMobileNo.KeyPress
    End Sub

    Private Sub txtDeliveryCharge_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDeliveryCharge.TextChanged
        lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtExtraCharge.Text) + Val(txtDeliveryCharge.Text) + Val(txtServiceCharge.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")

    End Sub
    Private Sub txtDeliveryCharge_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDeliveryCharge.KeyPress
        If Not (IsNumeric(txtDeliveryCharge.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The pending-bill button is hidden while closed bills are selected.
    ''' </summary>
    Private Sub chkClosedBill_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkClosedBill.CheckedChanged
        If chkClosedBill.Checked = True Then
            btnPendingBill.Visible = False
        Else
            btnPendingBill.Visible = True
        End If
    End Sub

    Private Sub rdoCash_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoCash.CheckedChanged
        ' Only checking Cash sets the mode; unchecking leaves cboMOP unchanged.
        If rdoCash.Checked = True Then
            cboMOP.Text = "Cash"
        End If
    End Sub

    Private Sub btnCustAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnCustAdd.Click
        Dim frm As New frmParty
        ' Opens the party form in customer mode for "FullPOS" with this form passed in; it is
        ' modal and disposed after closing.
        frm.LoadWindow("Customer", False, 0, True, "FullPOS", Me)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub txtServiceCharge_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtServiceCharge.TextChanged
        lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtExtraCharge.Text) + Val(txtDeliveryCharge.Text) + Val(txtServiceCharge.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
    End Sub

End Class
