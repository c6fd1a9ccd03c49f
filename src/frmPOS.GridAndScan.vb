' Handles the POS grid and scanning side of the form: it saves and restores printing settings,
' keeps per-row tax percentages in step with the tax type, state and bill type, and loads scanned
' batches and kitchen orders into the grid. Row 0 is the header, rows 1 to Rows-2 hold items, and
' the last row (Rows-1) is an empty entry row. Scanned batches and order lines are written into
' that entry row, after which the grid grows by one row. After row values change, the code calls
' Calculation for the affected row or Summation for the totals. A small calculator panel types
' numbers into the discount, expense and round-off fields.
Imports FlexCell
Imports BarcodeLib.Barcode

Partial Public Class frmPOS
    Inherits System.Windows.Forms.Form

    '----------------------- VARIABLES ------------------------------------------->

    Sub SaveWindow()
        ' Each checkbox and printer name is stored under the "POSWindow" section. Any exception is
        ' swallowed, so a failed write leaves the stored settings as they were, with no message.
        Try
            SetRegValue("POSWindow", "AutoPrint", chkAutoPrint.Checked)
            SetRegValue("POSWindow", "PrintPreview", chkPrintPreview.Checked)
            SetRegValue("POSWindow", "Printer", cboPrinter.Text)
            SetRegValue("POSWindow", "ClosedBill", chkClosedBill.Checked)
            SetRegValue("POSWindow", "KOTAutoPrint", chkKOTAutoPrint.Checked)
            SetRegValue("POSWindow", "KOTPrinter", cboKOTPrinter.Text)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' An empty string means the key was never stored, so the control keeps its designer default.
    ''' If a stored value is not a valid boolean, CBool throws and the Catch ends the method, so any
    ''' keys after that one are not restored.
    ''' </summary>
    Sub GetWindow()
        Dim Val As String = ""
        Try
            Val = GetRegValue("POSWindow", "AutoPrint")
            If Val <> "" Then chkAutoPrint.Checked = CBool(Val)

            Val = GetRegValue("POSWindow", "PrintPreview")
            If Val <> "" Then chkPrintPreview.Checked = CBool(Val)

            Val = GetRegValue("POSWindow", "Printer")
            If Val <> "" Then cboPrinter.Text = Val

            Val = GetRegValue("POSWindow", "ClosedBill")
            If Val <> "" Then chkClosedBill.Checked = CBool(Val)

            Val = GetRegValue("POSWindow", "KOTAutoPrint")
            If Val <> "" Then chkKOTAutoPrint.Checked = CBool(Val)

            Val = GetRegValue("POSWindow", "KOTPrinter")
            If Val <> "" Then cboKOTPrinter.Text = Val
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ResetMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetMenuItem.Click
        Try

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStrip_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip.ItemClicked
    End Sub

    Private Sub HideMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Hides the whole column that holds the active cell, not just the cell.
        grd.Column(grd.ActiveCell.Col).Visible = False
    End Sub

    Private Sub grd_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseDoubleClick
        ' Double-clicking in column 5 opens the item editor for that row's item. A row with no
        ' item id, such as the empty entry row, gives Val = 0 and is ignored.
        If grd.ActiveCell.Col = 5 Then
            Dim id As Integer = Val(grd.Cell(grd.ActiveCell.Row, IId).Text)
            If id = 0 Then Exit Sub
            frmItem.LoadWindow(True, id, True, Me)
            frmItem.MdiParent = frmMain : frmItem.Show() : frmItem.Activate()
        End If
    End Sub

    Private Sub cboTaxType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTaxType.SelectedIndexChanged
        ' Loops over the item rows only, skipping header row 0 and the last entry row. For
        ' example, with Rows = 5 it visits rows 1 to 3.
        Dim RowCount As Integer = grd.Rows - 2
        For i As Integer = 1 To RowCount
            ' With "<NONE>" every tax and cess percentage on the row becomes 0.
            If cboTaxType.Text = "<NONE>" Then
                grd.Cell(i, CPer).Text = 0
                grd.Cell(i, SPer).Text = 0
                grd.Cell(i, IPer).Text = 0
                grd.Cell(i, CSPer).Text = 0
                grd.Cell(i, FCPer).Text = 0
                grd.Cell(i, CCPer).Text = 0
            Else
                Dim ds As New DataSet
                ' Reads the item master again for each row's item id, so the percentages come from
                ' current master data rather than from the values already in the grid.
                Dim sql As String = "SELECT [ItemCode],[ItemName],[MRP],[SRate],[PRate],[CRate],[SIncl],[PIncl],[IGST],[SGST],[CGST],[Cess],[CCess] FROM [tblItemMaster] WHERE " & _
                    " [tblItemMaster].[ItemID]=" & Val(grd.Cell(i, IId).Text)
                ds = obj.ExcuteSelectQuery(sql)
                For Each ro As DataRow In ds.Tables(0).Rows
                    If cboTaxType.Text = "GST" Then
                        ' When the party state matches the company state, the sale is intrastate
                        ' and gets CGST plus SGST with IGST at 0. Any other state gets IGST only,
                        ' with CGST, SGST and flood cess at 0.
                        If cboState.Text = GCompanyState Then
                            grd.Cell(i, IPer).Text = 0
                            grd.Cell(i, CPer).Text = Val(ro("CGST")).ToString()
                            grd.Cell(i, SPer).Text = Val(ro("SGST")).ToString()

                            ' Flood cess is added only for "Kerala - 32" with bill type "NONE" or
                            ' "GSTR1 B2CS", and only when the item's IGST rate is above 5. For
                            ' example, IGST 12 gets FloodCessPer, while IGST 5 leaves the flood
                            ' cess cell untouched.
                            If cboState.Text = "Kerala - 32" Then
                                If cboBillType.Text = "NONE" Or cboBillType.Text = "GSTR1 B2CS" Then
                                    Dim IGST As Double = Val(ro("IGST"))
                                    If IGST > 5.0 Then
                                        grd.Cell(i, FCPer).Text = FloodCessPer
                                    End If
                                End If
                            End If
                        Else
                            grd.Cell(i, IPer).Text = Val(ro("IGST")).ToString()
                            grd.Cell(i, CPer).Text = 0
                            grd.Cell(i, SPer).Text = 0
                            grd.Cell(i, FCPer).Text = 0
                        End If

                        ' Both cess rates are copied for intrastate and interstate rows alike. A
                        ' tax type other than "GST" or "<NONE>" leaves the row's percentages as
                        ' they were.
                        grd.Cell(i, CSPer).Text = Val(ro("Cess")).ToString()
                        grd.Cell(i, CCPer).Text = Val(ro("CCess")).ToString()
                    End If
                Next
            End If
            ' Recalculates each row right after its percentages change. BillType then runs once
            ' after the loop, when every row is done.
            Calculation(i)
        Next
        BillType()
    End Sub

    Private Sub cboTaxMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Reruns the row calculation with the existing percentages; no tax values are read or
        ' changed here.
        Dim RowCount As Integer = grd.Rows - 2
        For i As Integer = 1 To RowCount
            Calculation(i)
        Next
    End Sub

    Private Sub txtEVchID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEVchID.TextChanged
        ' Runs LoadData on every text change, so each keystroke in the field triggers a load.
        LoadData(txtEVchID.Text)
    End Sub

    Private Sub cboPrinter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrinter.SelectedIndexChanged
        SaveSetting("RALVOVAN", "POSWindow", "Printer", cboPrinter.Text)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ' RowIndex walks the rows of dt. EditMode is false only when the index sits on the last
        ' row. It is worked out again after the move, and that later value is the one that stays.
        ' With 3 rows and RowIndex 2, Prev moves to 1 and EditMode ends as True.
        If RowIndex = dt.Rows.Count - 1 Then EditMode = False Else EditMode = True
        If RowIndex > 0 Then
            RowIndex -= 1
            ' Column 1 is shown in the text box. Column 0 is the record id, kept in Tag and RefId
            ' and passed to LoadData.
            txt.Text = dt.Rows(RowIndex).Item(1).ToString
            txt.Tag = dt.Rows(RowIndex).Item(0).ToString
            RefId = Val(txt.Tag)
            LoadData(txt.Tag)
        End If
        If RowIndex = dt.Rows.Count - 1 Then EditMode = False Else EditMode = True
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Stops at the last row. Pressing Next there only sets EditMode to False.
        If RowIndex < dt.Rows.Count - 1 Then
            RowIndex += 1
            txt.Text = dt.Rows(RowIndex).Item(1).ToString
            txt.Tag = dt.Rows(RowIndex).Item(0).ToString
            RefId = Val(txt.Tag)
            LoadData(txt.Tag)
        End If
        If RowIndex = dt.Rows.Count - 1 Then EditMode = False Else EditMode = True
    End Sub

    Private Sub txtItemCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemCode.KeyDown
    End Sub

    Private Sub txtItemCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemCode.KeyPress
        ' A letter or digit opens a new item search form seeded with that character. The key is
        ' not marked handled, so it also reaches the text box.
        If Char.IsLetterOrDigit(e.KeyChar) Then
            Dim frm As New frmItemSearch
            frm.MdiParent = Me.MdiParent : frm.Search(e.KeyChar, Me, "POS") : frm.Show() : frm.Activate()
        End If
    End Sub

    Private Sub btnPLUS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPLUS.Click
        ' Rows > 2 means at least one item row exists besides the header and the entry row. The
        ' active row's quantity goes up by 1 and that row is recalculated.
        If grd.Rows > 2 Then
            grd.Cell(grd.ActiveCell.Row, Qty).Text = Val(grd.Cell(grd.ActiveCell.Row, Qty).Text) + 1
            Calculation(grd.ActiveCell.Row)
        End If
    End Sub
    Private Sub btnMinus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMinus.Click
        If grd.Rows > 2 Then
            ' The quantity never drops below 1 through this button; a quantity of 1 stays 1.
            If Val(grd.Cell(grd.ActiveCell.Row, Qty).Text) > 1 Then
                grd.Cell(grd.ActiveCell.Row, Qty).Text = Val(grd.Cell(grd.ActiveCell.Row, Qty).Text) - 1
                Calculation(grd.ActiveCell.Row)
            End If
        End If
    End Sub
    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' Only rows between the header and the entry row can be deleted. Summation then refreshes
        ' the totals, since the deleted row no longer exists to recalculate.
        If grd.ActiveCell.Row > 0 And grd.ActiveCell.Row < grd.Rows - 1 Then
            grd.Row(grd.ActiveCell.Row).Delete()
            Summation()
        End If
    End Sub

    Private Sub txtBatchCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBatchCode.TextChanged
        Dim weight As String = "1"
        Dim barcode As String = txtBatchCode.Text
        Dim BCode As String = txtBatchCode.Text
        Dim WMBarcode As Boolean
        ' Only 12-character codes are checked for the weighed-item prefixes. Any other input is
        ' looked up exactly as typed, and every change to the text triggers a lookup.
        If barcode.Length = 12 Then
            ' For "222123456789" the item code is "12345" and the weight is "67.89". Characters 3
            ' to 7 give the code, then characters 8-9 and 10-11 are joined with a decimal point.
            If barcode.Substring(0, 3) = "222" Then
                WMBarcode = True
                BCode = barcode.Substring(3, 5)
                weight = barcode.Substring(8, 2) & "." & barcode.Substring(10, 2)
            End If
            ' For "111123456789" the item code is "12345" and the weight is "6789", read from
            ' characters 8 to 11 with no decimal point.
            If barcode.Substring(0, 3) = "111" Then
                WMBarcode = True
                BCode = barcode.Substring(3, 5)
                weight = barcode.Substring(8, 4)
            End If
        End If
        ' For a weighed barcode the lookup uses the 5-character code, and the weight string
        ' travels separately to set the quantity.
        If WMBarcode Then barcode = BCode
        BachLoad(barcode, WMBarcode, weight)
    End Sub

    Sub BachLoad(ByVal BatchCode As String, Optional ByVal WMFlag As Boolean = False, Optional ByVal Wt As String = "1")
        ' Doubling single quotes lets the code sit inside the SQL string literal. The same escaped
        ' value is reused for the stock query below.
        Dim SafeCode As String = Replace(BatchCode, "'", "''")
        ' Joins each batch to its item master row on ItemID and matches the batch code exactly.
        ' Each matching batch fills one grid row.
        Dim sql As String = "SELECT [tblBatch].[BatchId],[tblBatch].[BatchType],[tblBatch].[BatchCode],[tblItemMaster].[ItemID]," & _
       "[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblItemMaster].[HSNCode],[tblBatch].[PRate]," & _
       "[tblBatch].[SRate],[tblBatch].[MRP],[tblBatch].[CRate],[tblItemMaster].[SIncl]  ,[tblItemMaster].[IGST],[tblItemMaster].[CGST],[tblItemMaster].[SGST],[tblItemMaster].[Cess],[tblItemMaster].[CCess] FROM " & _
       "[tblBatch],[tblItemMaster] WHERE [tblBatch].[ItemID]=[tblItemMaster].[ItemID] AND " & _
       "[tblBatch].[BatchCode]='" & SafeCode & "'"
        Dim ds As DataSet = obj.ExcuteSelectQuery(sql)
        For Each ro As DataRow In ds.Tables(0).Rows
            ' Every value is written into the last grid row, the empty entry row.
            grd.Cell(grd.Rows - 1, BId).Text = ro("BatchId").ToString
            grd.Cell(grd.Rows - 1, BCo).Text = ro("BatchCode").ToString
            grd.Cell(grd.Rows - 1, IId).Text = ro("ItemID").ToString
            grd.Cell(grd.Rows - 1, ICo).Text = ro("ItemCode").ToString
            grd.Cell(grd.Rows - 1, INa).Text = ro("ItemName").ToString
            grd.Cell(grd.Rows - 1, MRP).Text = ro("MRP").ToString
            grd.Cell(grd.Rows - 1, prt).Text = ro("PRate").ToString
            grd.Cell(grd.Rows - 1, Rat).Text = ro("SRate").ToString
            grd.Cell(grd.Rows - 1, CRat).Text = ro("CRate").ToString
            grd.Cell(grd.Rows - 1, taxInc).Text = ro("SIncl").ToString
            grd.Cell(grd.Rows - 1, BCT).Text = ro("BatchType").ToString
            grd.Cell(grd.Rows - 1, HSN).Text = ro("HSNCode").ToString
            'GST calculation resetting values for tax percentage
            grd.Cell(grd.Rows - 1, IPer).Text = 0
            ' All tax percentages start at 0, so a tax type other than "GST" leaves them zeroed.
            grd.Cell(grd.Rows - 1, CPer).Text = 0
            grd.Cell(grd.Rows - 1, SPer).Text = 0
            grd.Cell(grd.Rows - 1, FCPer).Text = 0
            grd.Cell(grd.Rows - 1, TPer).Text = 0

            If cboTaxType.Text = "GST" Then
                ' TPer keeps the item's IGST rate as the row's total rate. The bill type handler
                ' reads it later to decide on flood cess.
                grd.Cell(grd.Rows - 1, TPer).Text = ro("IGST").ToString
                If cboState.Text = GCompanyState Then

                    grd.Cell(grd.Rows - 1, IPer).Text = 0
                    grd.Cell(grd.Rows - 1, CPer).Text = ro("CGST").ToString
                    grd.Cell(grd.Rows - 1, SPer).Text = ro("SGST").ToString

                    If cboState.Text = "Kerala - 32" Then
                        If cboBillType.Text = "NONE" Or cboBillType.Text = "GSTR1 B2CS" Then
                            Dim IGST As Double = Val(ro("IGST"))
                            If IGST > 5.0 Then
                                grd.Cell(grd.Rows - 1, FCPer).Text = FloodCessPer
                            End If
                        End If
                    End If
                Else
                    grd.Cell(grd.Rows - 1, CPer).Text = 0
                    grd.Cell(grd.Rows - 1, SPer).Text = 0
                    grd.Cell(grd.Rows - 1, FCPer).Text = 0
                    grd.Cell(grd.Rows - 1, IPer).Text = ro("IGST").ToString
                End If

                grd.Cell(grd.Rows - 1, CSPer).Text = ro("Cess").ToString
                grd.Cell(grd.Rows - 1, CCPer).Text = ro("CCess").ToString
            End If
            ' The quantity defaults to 1. For a weighed scan it becomes Val of the weight, so
            ' "67.89" gives 67.89 and "6789" gives 6789.
            grd.Cell(grd.Rows - 1, Qty).Text = 1
            grd.Cell(grd.Rows - 1, Qty).SetFocus()
            If WMFlag Then
                grd.Cell(grd.Rows - 1, Qty).Text = Val(Wt)
                grd.Cell(grd.Rows - 1, BCo).Text = BatchCode
            End If
            ' Lets pending UI messages, including the focus change from SetFocus, run before the
            ' active row is checked.
            Application.DoEvents()
            ' The grid grows only while the active cell is on the last row. The row just filled
            ' then becomes Rows-2, which is the row Calculation is given.
            If grd.ActiveCell.Row = grd.Rows - 1 Then
                grd.Rows = grd.Rows + 1
            End If
            Calculation(grd.Rows - 2)
            ' Stock on hand is the sum of QtyIN minus QtyOut across this batch code's stock
            ' history.
            lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [BatchCode]='" & SafeCode & "'")
        Next
    End Sub
#Region "-------------------CALCULATOR---------------------------->"
    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        ' The three mouse handlers swap the Save button image for hover, click and leave.
        btnSave.BackgroundImage = My.Resources.SaveL
    End Sub

    Private Sub btnSave_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnSave.MouseClick
        btnSave.BackgroundImage = My.Resources.SaveD
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = My.Resources.Save
    End Sub
    Private Sub btnCal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btndot.Click

        ' Digit and dot buttons share this handler and append their caption. Pressing "1", "2",
        ' "." and "5" builds "12.5".
        Dim Btn As Button = sender
        txtCal.Text += Btn.Text
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtCal.Text = ""
    End Sub
    Private Sub frm_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDiscount.MouseClick, txtOtherExpense.MouseClick, txtRoundOff.MouseClick, txtDisPer.MouseClick
        ' The calculator panel is enabled only when one of the four amount fields is active. The
        ' clicked field is kept in Ctrl as the target for Enter.
        If Me.ActiveControl.Name = txtOtherExpense.Name Or Me.ActiveControl.Name = txtRoundOff.Name Or Me.ActiveControl.Name = txtDisPer.Name Or Me.ActiveControl.Name = txtDiscount.Name Then

            plCal.Enabled = True
            Ctrl = sender
        Else
            plCal.Enabled = False
        End If
    End Sub

    Private Sub btnEnter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnter.Click

        ' Copies the calculator text into the field chosen last. txtCal is not cleared, so further
        ' digits continue the same number.
        Ctrl.Text = txtCal.Text

    End Sub

    Private Sub frmPOS_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        ' Clicking the form itself, away from those fields, clears the calculator and disables it.
        If Me.ActiveControl.Name = txtOtherExpense.Name Or Me.ActiveControl.Name = txtRoundOff.Name Or Me.ActiveControl.Name = txtDisPer.Name Or Me.ActiveControl.Name = txtDiscount.Name Then

            plCal.Enabled = True
        Else
            txtCal.Text = ""
            plCal.Enabled = False
        End If


    End Sub

    Private Sub cboParty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboParty.SelectedIndexChanged
        ' The selected item must be a ValueDescriptionPair whose Value is the LedgerID. The
        ' party's state, GSTIN and discount percent are copied onto the form, then BillType runs
        ' again.
        Dim sql As String = "SELECT [LedgerName],[AliasName],[AccountGroupID],[AccountGroup],[Type],[OpBalance]," & _
                                            "[CreditLimit],[CreditDays],[DiscountPer],[Address],[GSTIN],[State] " & _
                                            " FROM [tblLedger] WHERE [LedgerID]=" & CType(cboParty.SelectedItem, ValueDescriptionPair).Value
        Dim ds As DataSet = obj.ExcuteSelectQuery(sql)
        For Each ro As DataRow In ds.Tables(0).Rows
            Me.cboState.Text = ro("State").ToString
            PartyGSTIN = ro("GSTIN").ToString
            txtDisPer.Text = ro("DiscountPer").ToString
        Next
        BillType()
    End Sub

    Private Sub txtItemCode_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtItemCode.MouseClick
        txtItemCode.SelectAll()
    End Sub

    Private Sub txtBatchCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBatchCode.KeyPress
        ' Space opens the shared batch search form, reused rather than created anew as the item
        ' search is.
        If e.KeyChar = " " Then
            With frmBatchSearch
                .MdiParent = Me.MdiParent
                .Search(e.KeyChar, Me, "POS")
                .Show()
                .Activate()
            End With
        End If
    End Sub




    Private Sub cboBillType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBillType.SelectedIndexChanged
        ' For "GSTR1 B2CS", rows whose total rate is above 5 get flood cess; TPer 18 gets
        ' FloodCessPer while 5 is left unchanged. The state is not checked here. Any other bill
        ' type sets flood cess to 0 on every item row.
        If cboBillType.Text = "GSTR1 B2CS" Then
            Dim RowCount As Integer = grd.Rows - 2
            For i As Integer = 1 To RowCount
                Dim TaxPer As Double = Val(grd.Cell(i, TPer).Text)
                If TaxPer > 5.0 Then
                    grd.Cell(i, FCPer).Text = FloodCessPer
                End If
                Calculation(i)
            Next
        Else
            Dim RowCount As Integer = grd.Rows - 2
            For i As Integer = 1 To RowCount
                grd.Cell(i, FCPer).Text = 0
                Calculation(i)
            Next
        End If
    End Sub


    Private Sub clbKOT_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbKOT.ItemCheck
        ' Each KOT list entry carries its order id as the value.
        Dim id As Integer = Val(CType(clbKOT.Items(e.Index), ValueDescriptionPair).Value)
        If e.NewValue = CheckState.Checked Then
            OrderLoad(id)
        Else
            ' A VB For loop reads its end bound only once, so the loop lowers cou itself and exits
            ' early. After a delete the rows below move up, so i steps back to check the same
            ' index again. For example, if rows 1 and 2 both belong to the order, row 1 is
            ' deleted, i returns to 1, and the former row 2 is deleted next.
            Dim cou As Integer = grd.Rows - 2
            For i As Integer = 1 To cou
                If i > cou Then Exit For
                If Val(grd.Cell(i, KOT).Text) = id Then
                    grd.Row(i).Delete()
                    cou -= 1
                    i -= 1
                End If
            Next
        End If
        ' Totals are refreshed whether lines were added or removed.
        Summation()
    End Sub

    Sub OrderLoad(ByVal OrderId As Integer)
        Dim sql As String = "SELECT [OrderId],[OrderNo],[OrderDate],[TableId],[Table],[SalesmanId],[Salesman],[WaiterId],[Waiter]" & _
            " FROM [tblOrder] WHERE [OrderId]=" & OrderId
        ' Loads only lines of orders whose Processed flag is 'False'. An order already processed
        ' adds nothing.
        sql = "SELECT [tblOrderDetails].[ItemId],[tblOrderDetails].[ItemCode],[tblOrderDetails].[ItemName]," & _
            "[tblOrderDetails].[Qty],[tblOrderDetails].[Rate],[tblOrderDetails].[Amount] " & _
            " FROM [tblOrder],[tblOrderDetails] WHERE [tblOrder].[OrderId]=[tblOrderDetails].[OrderId] AND [tblOrder].[Processed]='False'" & _
            " AND [tblOrder].[OrderId]=" & OrderId
        Dim dt As DataTable = obj.GetDataTable(sql)
        For Each ro As DataRow In dt.Rows
            ' Each order line is written into the entry row: the order id goes into KOT and the
            ' quantity comes from the order. OrderLoadDetail fills the item data, then the grid
            ' grows so the next line gets a fresh entry row.
            Me.grd.Cell(grd.Rows - 1, KOT).Text = OrderId
            Me.grd.Cell(grd.Rows - 1, Qty).Text = ro("Qty").ToString
            OrderLoadDetail(ro("ItemId").ToString)
            grd.Rows = grd.Rows + 1
        Next
    End Sub
#End Region

End Class
