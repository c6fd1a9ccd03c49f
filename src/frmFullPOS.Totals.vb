Imports System.Data.SqlClient
Imports System.Object
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Drawing

Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only records the KOT flag, edit mode and record id in form fields, for code that runs later.
    ''' </summary>
    Public Sub LoadWindow(ByVal _VchType As String, Optional _EditMode As Boolean = False, Optional _RefId As Int32 = 0, Optional _KOT As Boolean = False)
        isKOT = _KOT
        EditMode = _EditMode
        RefId = _RefId
    End Sub

    ''' <summary>
    ''' Merges grid lines for the same product. Two rows match when their barcode column (with
    ''' BarCode on) or their item code column holds the same text, and their rates are equal by Val,
    ''' so "10" and "10.00" match but a different rate stays a separate line. The later row's
    ''' quantity is added to the earlier row, the later row is deleted, and Calculation(x)
    ''' recomputes the earlier row.
    ''' </summary>
    Public Sub Summarize()
        If BarCode = True Then
            ' Starting at 1 skips row 0, and the a >= y test below keeps the last grid row out of
            ' every comparison. Example: rows 1 A@10 qty 2, 2 B, 3 A@10 qty 1, Rows = 5 so y = 4;
            ' x = 1 finds row 3, row 1 becomes qty 3, row 3 is deleted and y drops to 3.
            Dim y As Int32 = grd.Rows - 1
            For x As Int32 = 1 To y - 1
                For a As Int32 = x + 1 To y
                    ' A For limit is fixed when the loop starts, so this test against the
                    ' shrinking y is what stops the scan after deletions.
                    If a >= y Then Exit For
                    If grd.Cell(x, BCo).Text = grd.Cell(a, BCo).Text Then
                        If Val(grd.Cell(x, Rat).Text) = Val(grd.Cell(a, Rat).Text) Then
                            grd.Cell(x, Qty).Text = Val(grd.Cell(x, Qty).Text) + Val(grd.Cell(a, Qty).Text)
                            grd.Row(a).Delete()
                            ' Stepping a back by one re-examines that index, because the row below
                            ' the deleted one has moved up into it.
                            y = y - 1 : a = a - 1
                            Calculation(x)
                        End If
                    End If
                Next
            Next
        Else
            ' Same merge, keyed on the item code column instead of the barcode.
            Dim y As Int32 = grd.Rows - 1
            For x As Int32 = 1 To y - 1
                For a As Int32 = x + 1 To y
                    If a >= y Then Exit For
                    If grd.Cell(x, ICo).Text = grd.Cell(a, ICo).Text Then
                        If Val(grd.Cell(x, Rat).Text) = Val(grd.Cell(a, Rat).Text) Then
                            grd.Cell(x, Qty).Text = Val(grd.Cell(x, Qty).Text) + Val(grd.Cell(a, Qty).Text)
                            grd.Row(a).Delete()
                            y = y - 1 : a = a - 1
                            Calculation(x)
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    Private Sub txtDisPer_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDisPer.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDisPer_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisPer.KeyPress
        ' The key is judged by appending it to the end of the current text; Backspace (8) is
        ' always let through.
        If Not (IsNumeric(txtDisPer.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then e.Handled = True
    End Sub

    Private Sub txtDisPer_TextChanged(sender As Object, e As System.EventArgs) Handles txtDisPer.TextChanged
        ' The discount amount is the percentage of the net amount, e.g. net 250 at 10 gives 25.00.
        ' Setting txtDiscount fires its TextChanged, which then recomputes the total.
        txtDiscount.Text = Math.Round(Val(lblNetAmt.Text) * Val(txtDisPer.Text) / 100, 2).ToString("0.00")
    End Sub

    Private Sub txtDiscount_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDiscount.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDiscount_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscount.KeyPress
        If Not (IsNumeric(txtDiscount.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then e.Handled = True

    End Sub

    Private Sub txtDiscount_TextChanged(sender As Object, e As System.EventArgs) Handles txtDiscount.TextChanged
        ' Bill total = net + extra + delivery + service + other expense - discount + round off,
        ' rounded to two places; e.g. net 500, delivery 20, discount 25 and round off 0.50 give
        ' 495.50. The same formula is repeated in the other charge handlers, so a change must be
        ' made in each.
        lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtExtraCharge.Text) + Val(txtDeliveryCharge.Text) + Val(txtServiceCharge.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
    End Sub

    Private Sub txtOtherExpense_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtOtherExpense.KeyPress
        If Not (IsNumeric(txtOtherExpense.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then e.Handled = True
    End Sub

    Private Sub txtOtherExpense_TextChanged(sender As Object, e As System.EventArgs) Handles txtOtherExpense.TextChanged
        ' Same total formula as the discount handler, so a new other expense shows in the total at
        ' once.
        lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtExtraCharge.Text) + Val(txtDeliveryCharge.Text) + Val(txtServiceCharge.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
    End Sub

    Private Sub txtOtherExpense_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtOtherExpense.MouseClick
        ' A single click selects the whole amount so that typing replaces it; a double click
        ' clears that selection for editing in place.
        txtOtherExpense.SelectAll()
    End Sub

    Private Sub txtOtherExpense_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtOtherExpense.MouseDoubleClick
        txtOtherExpense.DeselectAll()
    End Sub


    Private Sub SF_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtOtherExpense.KeyDown, cboSalesMan.KeyDown, txtRoundOff.KeyDown, txtNarration.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtRoundOff_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtRoundOff.KeyPress
        ' Minus (45) is allowed as well, so a negative round off can be typed; a lone "-" is not
        ' numeric, so it needs this explicit case.
        If Not (IsNumeric(txtRoundOff.Text & e.KeyChar) Or Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 45) Then e.Handled = True
    End Sub

    Private Sub txtRoundOff_TextChanged(sender As Object, e As System.EventArgs) Handles txtRoundOff.TextChanged
        ' With automatic round off on, editing this box leaves the total unchanged here.
        If GAutoRoundoff = False Then
            lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtExtraCharge.Text) + Val(txtDeliveryCharge.Text) + Val(txtServiceCharge.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
        End If
    End Sub

    Private Sub frmFullPOS_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' The steps that add to a width or a place build the opening layout; once the window has
        ' been minimized they are not taken again, so a restore does not move it further.
        Static WasMinimized As Boolean
        ' The Static flag keeps its value across Resize calls for the life of the form.
        If Me.WindowState = FormWindowState.Minimized Then WasMinimized = True
        If Me.WindowState <> FormWindowState.Minimized Then
            ' Any state other than minimized forces the form to cover the full screen bounds, so
            ' the layout below always works from the screen size.
            Me.Size = New Size(My.Computer.Screen.Bounds.Width, My.Computer.Screen.Bounds.Height)
            Me.Location = New Drawing.Point(My.Computer.Screen.Bounds.Left, My.Computer.Screen.Bounds.Top)
            ' On screens wider than 1024, each Resize before the first minimize adds 10 more to
            ' these widths.
            If My.Computer.Screen.Bounds.Width > 1024 AndAlso Not WasMinimized Then
                grd.Width += 10 : grdKOT.Width += 10 : txtBatchCode.Width += 10 : txtItemCode.Width += 10 : txtNarration.Width += 10 : clbKOT.Width += 10 : plKOT.Width += 10 : flpFloor.Width += 10
            End If
            ' x is the split line: the grid's right edge plus a 10 pixel gap. The left pane's
            ' buttons are right-aligned against it, and the right pane (tables, item tabs, party
            ' box) starts at it.
            Dim x As Int16 = CShort(grd.Width + 10)
            btnSave1.Left = x - btnSave1.Width - 10 : btnPrint.Left = x - btnPrint.Width - 10
            ' Centres the total label and the payment group in the left pane, then shifts both 27
            ' left; e.g. x = 700 and a 200 wide label give 350 - 100 = 250, then 223.
            lblTotal.Left = CInt(x / 2 - lblTotal.Width / 2) : gbMOP.Left = CInt(x / 2 - gbMOP.Width / 2) : lblTotal.Left -= 27 : gbMOP.Left -= 27
            btnKOT.Left = x - btnKOT.Width - 10
            ' Pending Bill sits left of the KOT button with a 5 pixel gap, since KOT's left edge
            ' is x - KOT width - 10.
            btnPendingBill.Left = x - btnKOT.Width - btnPendingBill.Width - 15
            flpTable.Left = x : flpTable.Width = Me.Width - 10 - x : flpCategory.Width = Me.Width - 15
            flpItem.Width = Me.Width - x - 20 + 3 : tabDetails.Width = Me.Width - 5 - x : tabDetails.Left = x
            cboParty.Left = x : lblCustomer.Left = x
            btnClose.Left = Me.Width - btnClose.Width - 10 : btnCustAdd.Left = btnClose.Left - btnCustAdd.Width - 1
            ' The party box fills the space left between x and the mobile number box, close button
            ' and add button, which are placed from the form's right edge.
            cboParty.Width = Me.Width - 14 - x - btnClose.Width - txtMobileNo.Width - btnCustAdd.Width
            txtMobileNo.Left = Me.Width - txtMobileNo.Width - btnClose.Width - 13 - btnCustAdd.Width : lblMobleNo.Left = Me.Width - txtMobileNo.Width - btnClose.Width - 13 - btnCustAdd.Width

            btnRemove.Left = x - btnRemove.Width - 5
            btnMinus.Left = btnRemove.Left - btnMinus.Width
            btnPLUS.Left = btnMinus.Left - btnPLUS.Width
            ' These absolute widths replace the +10 widening applied earlier to the code boxes,
            ' ending them 10 pixels before the plus button.
            txtItemCode.Width = btnPLUS.Left - 10
            txtBatchCode.Width = btnPLUS.Left - 10
            flp.Left = cboSalesMan.Left : flp.Width = btnClose.Left - cboSalesMan.Left - 5
            tabDetails.Height = My.Computer.Screen.Bounds.Height - tabDetails.Location.Y - 10
            flpItem.Height = tabDetails.Height - 40
            ' Both grids stop 160 pixels above the form bottom to leave room for the button and
            ' total rows, which are placed below at fixed offsets from Me.Height.
            grd.Height = Me.Height - (grd.Location.Y) - 160
            grdKOT.Height = Me.Height - (grdKOT.Location.Y) - 160

            btnNew.Location = New Drawing.Point(btnNew.Location.X, Me.Height - 153)
            btnHold.Location = New Drawing.Point(btnHold.Location.X, Me.Height - 99)

            btnSave1.Location = New Drawing.Point(btnSave1.Location.X + 3, Me.Height - 99)
            btnPrint.Location = New Drawing.Point(btnSave1.Location.X, Me.Height - 153)
            ' The drawer button is placed from Save's left edge plus the drawer's own width and 2
            ' pixels.
            btnDrawer.Location = New Drawing.Point(btnSave1.Location.X + btnDrawer.Width + 2, Me.Height - 153)

            lblTotal.Location = New Drawing.Point(lblTotal.Location.X, Me.Height - 148)
            gbMOP.Location = New Drawing.Point(gbMOP.Location.X, Me.Height - 105)
            txtNarration.Location = New Drawing.Point(txtNarration.Location.X, Me.Height - 34)
            txtNOP.Location = New Drawing.Point(txtNOP.Location.X, Me.Height - 34)
            lblNOP.Location = New Drawing.Point(lblNOP.Location.X, Me.Height - 50)
            ' The floor layout nudges are also limited to the time before the first minimize,
            ' since each one moves from the current position.
            If GFloor = True AndAlso Not WasMinimized Then
                flpCategory.Location = New Drawing.Point(flpCategory.Location.X, flpCategory.Location.Y + 5)
                flpCategory.Size = New Drawing.Size(flpCategory.Size.Width, flpCategory.Size.Height - 5)
                flpTable.Size = New Drawing.Size(flpTable.Size.Width, flpTable.Size.Height + 5)
                plKOT.Location = New Drawing.Point(plKOT.Location.X, plKOT.Location.Y + 6)
                plKOT.Size = New Drawing.Size(plKOT.Size.Width, plKOT.Size.Height - 1)
                clbKOT.Location = New Drawing.Point(clbKOT.Location.X, clbKOT.Location.Y + 5)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends INSERT statements for the sale's ledger rows to the shared strSql; nothing is
    ''' executed here. Rows come in Dr/Cr pairs with consecutive AccountID values from AccId, which
    ''' is ByVal, so the caller does not learn how many ids were used. Returns False (Nothing) when
    ''' the rows are built and True after showing an error, so True means failure.
    ''' </summary>
    Public Function VoucherInsert(ByVal ID As Integer, ByVal AccId As Integer) As Boolean
        Try
            Dim VchNo As String = ""
            Dim Particulars As String = "To Sales,GST Collected"
            Dim Narration As String = ""
            Dim Narration1 As String = ""
            ' Int is the Set value of each debit row: 0 for Cash or Mixed, 1 otherwise. Credit
            ' rows always write 1.
            Dim Int As Int16 = 1
            If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                Int = 0
            Else
                Int = 1
            End If
            Dim IID As Int32
            ' Cash and Mixed sales debit ledger 3; any other mode debits the ledger of the
            ' selected party.
            If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                IID = 3
            Else
                IID = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
            End If
            Narration = "Sales"
            ' The debit row's second particulars shows the party name on credit sales and the
            ' plain narration otherwise.
            If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                Narration1 = Narration
            Else
                Narration1 = cboParty.Text
            End If

            Dim III As Int32 = 5
            ' The non-cash part of a Mixed sale is the card amount, or the UPI amount when the pay
            ' method label reads UPI.
            Dim OAmt As Double = Val(lblCardAmount.Text)
            If lblPayMethod.Text = "UPI" Then OAmt = Val(lblUPIAmount.Text)
            Dim NAmt As Double
            ' The sales value excludes tax and other expense, which get their own pairs below;
            ' Mixed also removes the non-cash part. E.g. total 1180, tax 180 and card 500 give
            ' 1180 - 180 - 0 - 500 = 500 here, 500 in the bank pair and 180 in the GST pair.
            NAmt = (Val(lblTotal.Text) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text))
            If cboMOP.Text = "Mixed" Then
                NAmt = Val(lblTotal.Text) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text) - OAmt
            End If

            ' First pair: debit IID, credit sales ledger 5, for NAmt. Single quotes in text values
            ' are doubled before being embedded.
            strSql &= "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) " &
                           "VALUES(" & AccId & ",'" & txtInvNo.Text.Replace("'", "''") & "','POS','" & dtpDate.Value.Date & "'," & IID & ",'Dr'," & III & ",'To Sales','" & Narration1.Replace("'", "''") & "'," & NAmt & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & txtNarration.Text.Replace("'", "''") & "'," & ID & "," & Int & ")" & vbCrLf
            AccId += 1
            strSql &= "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) " &
                           "VALUES(" & AccId & ",'" & txtInvNo.Text.Replace("'", "''") & "','POS','" & dtpDate.Value.Date & "'," & III & ",'Cr'," & IID & ",'To Sales','" & Narration & "'," & NAmt & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & txtNarration.Text.Replace("'", "''") & "'," & ID & ",1)" & vbCrLf
            AccId += 1
            ' The bank pair is written only for Mixed with a positive non-cash amount; its debit
            ' ledger id is read from lblBankLedger.Tag.
            If cboMOP.Text = "Mixed" Then
                If OAmt > 0 Then
                    Dim III1 As Int32 = Val(lblBankLedger.Tag)
                    Dim III2 As Int32 = 5
                    strSql &= "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) " &
                                   "VALUES(" & AccId & ",'" & txtInvNo.Text.Replace("'", "''") & "','POS','" & dtpDate.Value.Date & "'," & III1 & ",'Dr'," & III2 & ",'To Sales','" & lblBankLedger.Text.Replace("'", "''") & "'," & OAmt & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & txtNarration.Text.Replace("'", "''") & "'," & ID & ",0)" & vbCrLf
                    AccId += 1
                    strSql &= "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) " &
                                   "VALUES(" & AccId & ",'" & txtInvNo.Text.Replace("'", "''") & "','POS','" & dtpDate.Value.Date & "'," & III2 & ",'Cr'," & III1 & ",'To Sales','" & lblBankLedger.Text.Replace("'", "''") & "'," & OAmt & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & txtNarration.Text.Replace("'", "''") & "'," & ID & ",1)" & vbCrLf
                    AccId += 1
                End If
            End If
            ' Tax pair on ledger 22, written only for GST bills with a positive tax amount.
            If TaxType = "GST" Then
                If Val(lblTaxAmt.Text) > 0 Then
                    Narration = "GST COLLECTED"
                    If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                        Narration1 = Narration
                    Else
                        Narration1 = cboParty.Text
                    End If
                    III = 22
                    strSql &= "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) " &
                                   "VALUES(" & AccId & ",'" & txtInvNo.Text.Replace("'", "''") & "','POS','" & dtpDate.Value.Date & "'," & IID & ",'Dr'," & III & ",'" & Particulars & "','" & Narration1.Replace("'", "''") & "'," & Val(lblTaxAmt.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & txtNarration.Text.Replace("'", "''") & "'," & ID & "," & Int & ")" & vbCrLf
                    AccId += 1
                    strSql &= "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) " &
                                   "VALUES(" & AccId & ",'" & txtInvNo.Text.Replace("'", "''") & "','POS','" & dtpDate.Value.Date & "'," & III & ",'Cr'," & IID & ",'" & Particulars & "','" & Narration & "'," & Val(lblTaxAmt.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & txtNarration.Text.Replace("'", "''") & "'," & ID & ",1)" & vbCrLf
                    AccId += 1
                End If
            End If

            ' Other expense pair on ledger 25, written only when that amount is positive.
            If Val(txtOtherExpense.Text) > 0 Then
                III = 25
                Narration = "OTHER EXPENSE"
                If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                    Narration1 = Narration
                Else
                    Narration1 = cboParty.Text
                End If
                strSql &= "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) " &
                                   "VALUES(" & AccId & ",'" & txtInvNo.Text.Replace("'", "''") & "','POS','" & dtpDate.Value.Date & "'," & IID & ",'Dr'," & III & ",'To Sales,Other Expense','" & Narration1.Replace("'", "''") & "'," & Val(txtOtherExpense.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & txtNarration.Text.Replace("'", "''") & "'," & ID & "," & Int & ")" & vbCrLf
                AccId += 1
                strSql &= "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) " &
                                   "VALUES(" & AccId & ",'" & txtInvNo.Text.Replace("'", "''") & "','POS','" & dtpDate.Value.Date & "'," & III & ",'Cr'," & IID & ",'To Sales,Other Expense','" & Narration & "'," & Val(txtOtherExpense.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & txtNarration.Text.Replace("'", "''") & "'," & ID & ",1)" & vbCrLf
                AccId += 1
            End If

            Return Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
            Return True
        End Try
    End Function

    Private Sub NewToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        NewEntry()
    End Sub

End Class
