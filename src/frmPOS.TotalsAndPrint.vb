' Handles the totals area and output of a point-of-sale voucher: merging duplicate grid rows,
' keeping the bill total in step with the discount, other-expense and round-off boxes, posting
' paired debit/credit ledger rows for a saved voucher, and sending the bill or KOT to a print form
' chosen by combo text. LoadWindow must run first, because VchType feeds both the ledger rows and
' the print-scheme settings key. The total is always lblNetAmt plus other expense and extra
' charge, minus discount, plus round-off. VoucherInsert uses obj for new IDs and query execution,
' and reports failure through its return value instead of throwing.
Imports FlexCell
Imports Microsoft.SqlServer.Server
Imports vb = Microsoft.VisualBasic

Partial Public Class frmPOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only stores the three values in form fields and refreshes nothing, so callers must set them
    ''' before any other code here reads VchType, EditMode or RefId.
    ''' </summary>
    Public Sub LoadWindow(_VchType As String, Optional _EditMode As Boolean = False, Optional _RefId As Integer = 0)
        VchType = _VchType
        EditMode = _EditMode
        RefId = _RefId
    End Sub
#Region "Grid"
    ''' <summary>
    ''' Folds each later row whose key matches an earlier row into that earlier row, adding its Qty
    ''' and deleting it, then reruns Calculation on the kept row; when BarCode is on and
    ''' MultipleBatchRate is also on, no rows are merged.
    ''' </summary>
    Public Sub Summarize()
        If BarCode Then
            If MultipleBatchRate = False Then
                ' Rows start at 1 and the last row (index Rows - 1) is never compared or merged.
                ' For example, Rows = 5 gives TotRows = 4, so only rows 1 to 3 take part.
                Dim TotRows As Integer = grd.Rows - 1
                ' The outer bound is fixed when the loop starts and does not shrink after
                ' deletions, so the Exit For below is what stops comparisons at the reduced
                ' TotRows.
                For i = 1 To TotRows - 1
                    Dim x = i + 1
                    For j = x To TotRows
                        If j < TotRows Then
                            If grd.Cell(i, BCo).Text = grd.Cell(j, BCo).Text Then
                                grd.Cell(i, Qty).Text = Val(grd.Cell(i, Qty).Text) + Val(grd.Cell(j, Qty).Text)
                                grd.Row(j).Delete()
                                TotRows = TotRows - 1
                                ' Steps back one row so that after Next, j lands on the row that
                                ' slid up into the deleted slot. With duplicates at rows 2 and 3
                                ' for i = 1, row 2 is merged and j returns to 2, which now holds
                                ' the former row 3.
                                j = j - 1
                                Calculation(i)
                            End If
                        Else
                            Exit For
                        End If
                    Next
                Next
            End If
        Else
            ' Same merge, keyed on the ICo column instead of BCo.
            Dim TotRows As Integer = grd.Rows - 1
            For i = 1 To TotRows - 1
                Dim x = i + 1
                For j = x To TotRows
                    If j < TotRows Then
                        If grd.Cell(i, ICo).Text = grd.Cell(j, ICo).Text Then
                            grd.Cell(i, Qty).Text = Val(grd.Cell(i, Qty).Text) + Val(grd.Cell(j, Qty).Text)
                            grd.Row(j).Delete()
                            TotRows = TotRows - 1
                            j = j - 1
                            Calculation(i)
                        End If
                    Else
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub
#End Region
    Private Sub txtDisPer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDisPer.KeyDown
        SetFocus(e)
    End Sub
    Private Sub txtDisPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisPer.KeyPress
        ' Accepts a key only if the current text with the character appended is still numeric, or
        ' if the key is backspace (code 8). With "12", a "." gives "12." and is accepted; a second
        ' "." is rejected. The check always appends at the end, whatever the caret position.
        If (IsNumeric(txtDisPer.Text & e.KeyChar) = False) And (Asc(e.KeyChar) <> 8) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtDisPer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisPer.TextChanged
        ' The discount amount is net times percent over 100, rounded to two places. With net 250
        ' and 10, it is 25.00. Writing txtDiscount raises its TextChanged, which then recomputes
        ' lblTotal; empty text counts as 0 through Val.
        txtDiscount.Text = Math.Round(CDbl(Val(lblNetAmt.Text)) * Val(txtDisPer.Text) / 100, 2).ToString("0.00")
    End Sub
    Private Sub txtDiscount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiscount.KeyDown
        SetFocus(e)
    End Sub
    Private Sub txtDiscount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscount.KeyPress
        If (IsNumeric(txtDiscount.Text & e.KeyChar) = False) And (Asc(e.KeyChar) <> 8) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtDiscount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscount.TextChanged
        ' Example: net 250, other expense 20, extra charge 0, discount 25 and round-off 0.5 give
        ' 245.50. The same formula is repeated in the other-expense and round-off handlers, so a
        ' change to any of the three boxes refreshes the total.
        lblTotal.Text = Math.Round(CDbl(Val(lblNetAmt.Text)) + Val(txtOtherExpense.Text) + Val(txtExtraCharge.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
    End Sub
    Private Sub txtOtherExpense_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOtherExpense.KeyPress
        If (IsNumeric(txtOtherExpense.Text & e.KeyChar) = False) And (Asc(e.KeyChar) <> 8) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtOtherExpense_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherExpense.TextChanged
        lblTotal.Text = Math.Round(CDbl(Val(lblNetAmt.Text)) + Val(txtOtherExpense.Text) + Val(txtExtraCharge.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
    End Sub
    Private Sub txtOtherExpense_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtOtherExpense.MouseClick
        ' A single click selects the whole amount so typing replaces it; a double-click clears the
        ' selection so the value can be edited in place.
        txtOtherExpense.SelectAll()
    End Sub
    Private Sub txtOtherExpense_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtOtherExpense.MouseDoubleClick
        txtOtherExpense.DeselectAll()
    End Sub
    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSalesMan.KeyDown, txtNarration.KeyDown, txtOtherExpense.KeyDown, txtRoundOff.KeyDown
        SetFocus(e)
    End Sub
    Private Sub txtRoundOff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRoundOff.KeyPress
        If (IsNumeric(txtRoundOff.Text & e.KeyChar) = False) And (Asc(e.KeyChar) <> 8) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtRoundOff_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged
        lblTotal.Text = Math.Round(CDbl(Val(lblNetAmt.Text)) + Val(txtOtherExpense.Text) + Val(txtExtraCharge.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
    End Sub
    ''' <summary>
    ''' The width comes from the screen: wider than 1024 leaves 130 pixels, otherwise 15, and the
    ''' height is kept. On a 1366-wide screen the form becomes 1236 wide.
    ''' </summary>
    Private Sub frmPOS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            If My.Computer.Screen.Bounds.Width > 1024 Then
                Me.Size = New Size(My.Computer.Screen.Bounds.Width - 30 - 100, Me.Height)
            Else
                Me.Size = New Size(My.Computer.Screen.Bounds.Width - 15, Me.Height)
            End If
            ' Every right-hand panel starts 10 pixels past the grid's right edge and stretches to
            ' the form's width.
            Dim cWidth As Short = grd.Width + 10
            clbKOT.Left = cWidth
            clbKOT.Width = Me.Width - 10 - cWidth
            flpCategory.Width = Me.Width - cWidth - 20 + 3
            flpItem.Width = Me.Width - cWidth - 20 + 3
            tabDetails.Width = Me.Width - 5 - cWidth
            tabDetails.Left = cWidth

            cboParty.Left = cWidth
            cboParty.Width = Me.Width - 10 - cWidth

            If My.Computer.Screen.Bounds.Width > 1024 Then
                ' The form is centred on frmMain with a fixed left offset. With frmMain 1366 wide
                ' and this form 1236 wide, Left = 683 - 618 - 60 = 5.
                Me.Left = CInt((frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 60)
            Else
                Me.Left = CInt((frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 10)
            End If
            Me.Top = CInt((frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 45)
        End If
    End Sub
    ''' <summary>
    ''' Writes the ledger rows for voucher ID into tblAccounts as Dr/Cr pairs. The sales pair is
    ''' always written; a card pair is added for Mixed with a card amount, a GST pair when tax type
    ''' is GST with tax above zero, and an other-expense pair when that amount is above zero.
    ''' Returns True if any insert reported zero rows or an exception occurred, and False only when
    ''' every insert reported rows.
    ''' </summary>
    Public Function VoucherInsert(ID As Integer) As Boolean
        Dim hasError As Boolean = False
        Try
            Dim qryString As String = ""
            Dim ReceivedFrom As String = "To Sales,GST Collected"
            Dim Particular As String = ""
            Dim Particular1 As String = ""
            Dim invNo As String = Replace(txtInvNo.Text, "'", "''")
            Dim narration As String = Replace(txtNarration.Text, "'", "''")
            Dim cash As Short = 0
            Dim party As Integer
            ' Cash and Mixed post against fixed party ledger 3 with Set 0 on the debit row; any
            ' other mode uses the chosen party's Value with Set 1. Credit rows always carry Set 1.
            If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then cash = 0 Else cash = 1
            If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then party = 3 Else party = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
            Particular = "Sales"
            If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then Particular1 = Particular Else Particular1 = Replace(cboParty.Text, "'", "''")
            Dim sales As Integer
            sales = 5
            Dim salesAmount As Double
            ' The sales amount leaves out tax and other expense, which get their own pairs below.
            ' For Mixed it also leaves out the card part. Example: total 1180, tax 180, other
            ' expense 0 and card 400 give 600 here and 400 in the card pair.
            salesAmount = CDbl(Val(lblTotal.Text)) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text)
            If cboMOP.Text = "Mixed" Then salesAmount = CDbl(Val(lblTotal.Text)) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text) - Val(lblCardAmount.Text)
            ' The ID is fetched again right before each INSERT, not incremented locally, so each
            ' row's ID is read after the previous insert has run.
            Dim MaxID As Integer = obj.GetMaxID("[AccountID]", "[tblAccounts]")
            ' The debit row debits the party and credits ledger 5 in AmountD; the next row mirrors
            ' it with the ledger IDs swapped and the amount in AmountC. Text values are
            ' quote-doubled, and the date goes in through Date's default string conversion, so its
            ' format follows the current culture.
            qryString = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxID & ",'" & invNo & "','" & VchType & "','" & dtpDate.Value.Date & "'," & party & ",'Dr'," & sales & ",'To Sales','" & Particular1 & "'," & CDbl(salesAmount) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & narration & "'," & ID & "," & cash & ")"
            ' A zero result only sets the flag; the remaining inserts still run.
            If obj.ExecuteQuery(qryString) = 0 Then hasError = True
            MaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
            qryString = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxID & ",'" & invNo & "','" & VchType & "','" & dtpDate.Value.Date & "'," & sales & ",'Cr'," & party & ",'To Sales','" & Particular & "'," & CDbl(salesAmount) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & narration & "'," & ID & ",1)"
            If obj.ExecuteQuery(qryString) = 0 Then hasError = True

            If cboMOP.Text = "Mixed" Then
                If Val(lblCardAmount.Text) > 0 Then
                    ' The bank ledger ID is read from the label's Tag through Val. The card amount
                    ' is debited to that ledger against ledger 5, and the debit row's Set is
                    ' always 0 here, whatever the mode.
                    Dim MOPL As Integer = Val(lblBankLedger.Tag)
                    Dim mixedp As Integer = 5
                    Dim bankLedger As String = Replace(lblBankLedger.Text, "'", "''")
                    MaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                    qryString = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxID & ",'" & invNo & "','" & VchType & "','" & dtpDate.Value.Date & "'," & MOPL & ",'Dr'," & mixedp & ",'To Sales','" & bankLedger & "'," & CDbl(Val(lblCardAmount.Text)) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & narration & "'," & ID & ",0)"
                    If obj.ExecuteQuery(qryString) = 0 Then hasError = True
                    MaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                    qryString = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxID & ",'" & invNo & "','" & VchType & "','" & dtpDate.Value.Date & "'," & mixedp & ",'Cr'," & MOPL & ",'To Sales','" & bankLedger & "'," & CDbl(Val(lblCardAmount.Text)) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & narration & "'," & ID & ",1)"
                    If obj.ExecuteQuery(qryString) = 0 Then hasError = True
                End If
            End If
            ' The GST pair uses ledger 22 in place of the sales ledger and carries "To Sales,GST
            ' Collected" as its particulars.
            If cboTaxType.Text = "GST" Then
                If Val(lblTaxAmt.Text) > 0 Then
                    Particular = "GST COLLECTED"
                    If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then Particular1 = Particular Else Particular1 = Replace(cboParty.Text, "'", "''")
                    sales = 22
                    MaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                    qryString = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxID & ",'" & invNo & "','" & VchType & "','" & dtpDate.Value.Date & "'," & party & ",'Dr'," & sales & ",'" & ReceivedFrom & "','" & Particular1 & "'," & CDbl(Val(lblTaxAmt.Text)) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & narration & "'," & ID & "," & cash & ")"
                    If obj.ExecuteQuery(qryString) = 0 Then hasError = True
                    MaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                    qryString = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxID & ",'" & invNo & "','" & VchType & "','" & dtpDate.Value.Date & "'," & sales & ",'Cr'," & party & ",'" & ReceivedFrom & "','" & Particular & "'," & CDbl(Val(lblTaxAmt.Text)) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & narration & "'," & ID & ",1)"
                    If obj.ExecuteQuery(qryString) = 0 Then hasError = True
                End If
            End If
            ' The other-expense pair uses ledger 25 and follows the same party and Set rules as
            ' the sales pair.
            If Val(txtOtherExpense.Text) > 0 Then
                sales = 25
                Particular = "OTHER EXPENSE"
                If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then Particular1 = Particular Else Particular1 = Replace(cboParty.Text, "'", "''")
                MaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                qryString = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxID & ",'" & invNo & "','" & VchType & "','" & dtpDate.Value.Date & "'," & party & ",'Dr'," & sales & ",'To Sales,Other Expense','" & Particular1 & "'," & CDbl(Val(txtOtherExpense.Text)) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & narration & "'," & ID & "," & cash & ")"
                If obj.ExecuteQuery(qryString) = 0 Then hasError = True
                MaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                qryString = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxID & ",'" & invNo & "','" & VchType & "','" & dtpDate.Value.Date & "'," & sales & ",'Cr'," & party & ",'To Sales,Other Expense','" & Particular & "'," & CDbl(Val(txtOtherExpense.Text)) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & narration & "'," & ID & ",1)"
                If obj.ExecuteQuery(qryString) = 0 Then hasError = True
            End If
            Return hasError
        Catch ex As Exception
            MsgBox(ex.Message)
            Return True
        End Try
    End Function
    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        NewEntry()
    End Sub
#Region "PrintThings"
    Private Sub btnPrintDesign_Click(sender As Object, e As EventArgs) Handles btnPrintDesign.Click
        ' The scheme is saved under a key built from VchType, so each voucher type remembers its
        ' own choice. Only Line Print opens a designer, reusing the default frmLinePrint instance
        ' as an MDI child of frmMain.
        SetSettings(VchType & "_CURRENT PRINTSCHEME", cboPrintScheme.Text)
        PrintScheme = cboPrintScheme.Text
        If cboPrintScheme.Text = "Thermal Print" Then
        End If
        If cboPrintScheme.Text = "Line Print" Then
            frmLinePrint.MdiParent = frmMain
            frmLinePrint.LoadWindow(Me)
            frmLinePrint.Show()
            frmLinePrint.Activate()
        End If
    End Sub
    ''' <summary>
    ''' Deleting and then inserting leaves at most one row per key. Any exception is shown in a
    ''' message box and not passed on to the caller.
    ''' </summary>
    Public Sub SetSettings(ByVal KeyName As String, ByVal KeyValue As String)
        Try
            obj.ExecuteQuery("DELETE FROM [tblSettings] WHERE [KeyName]='" & Replace(KeyName, "'", "''") & "'")
            obj.ExecuteQuery("INSERT INTO [tblSettings]([KeyName],[KeyValue]) VALUES ('" & Replace(KeyName, "'", "''") & "','" & Replace(KeyValue, "'", "''") & "')")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only the thermal scheme has a preview. A temporary frmRollPrint is built, and
    ''' Application.DoEvents runs pending window messages before it is disposed.
    ''' </summary>
    Private Sub PrintPreview(sender As Object, e As EventArgs) Handles PrintPreviewToolStripButton.Click
        If cboPrintScheme.Text = "Thermal Print" Then
            Dim pre As New frmRollPrint
            pre.LoadWindow(Me, "Thermal Print", "")
            pre.PrintPreview()
            Application.DoEvents()
            pre.Dispose()
        End If
        If cboPrintScheme.Text = "Line Print" Then
            MsgBox("Line Print has no Preview available")
        End If
    End Sub
    ''' <summary>
    ''' Unlike the designer button, each print builds and disposes its own form instance. A scheme
    ''' text that matches neither branch prints nothing.
    ''' </summary>
    Private Sub Print(sender As Object, e As EventArgs) Handles PrintToolStripButton.Click
        If cboPrintScheme.Text = "Thermal Print" Then
            Dim pre As New frmRollPrint
            pre.LoadWindow(Me, "Thermal Print", "")
            pre.Print(False)
            Application.DoEvents()
            pre.Dispose()
        End If
        If cboPrintScheme.Text = "Line Print" Then
            Dim pre As New frmLinePrint
            pre.LoadWindow(Me)
            pre.Print()
            Application.DoEvents()
            pre.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' The choice comes from the KOT scheme combo, not the bill one. Thermal Print follows the same
    ''' roll-print path as the bill, Order Print goes through frmOrderPrint, and any other text
    ''' prints nothing.
    ''' </summary>
    Sub KOTPrint()
        If cboKOTPrintScheme.Text = "Thermal Print" Then
            Dim pre As New frmRollPrint
            pre.LoadWindow(Me, "Thermal Print", "")
            pre.Print(False)
            Application.DoEvents()
            pre.Dispose()
        End If
        If cboKOTPrintScheme.Text = "Order Print" Then
            Dim pre As New frmOrderPrint
            pre.LoadWindow(Me)
            pre.Print()
            Application.DoEvents()
            pre.Dispose()
        End If
    End Sub
#End Region
End Class
