Imports System.Data.SqlClient
Imports FlexCell

Partial Public Class frmStockJournal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds 12, the one index between CRat (11) and SRate (13) that the other column constants of
    ''' this class leave out.
    ''' </summary>
    Public Const SRP As Integer = 12

    Private Sub cboParty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboParty.KeyDown
        ' F3 opens the party form in the same mode as the list Load put into cboParty: customers
        ' for SalesReturn, suppliers for every other type.
        If e.KeyCode = Keys.F3 Then
            If VchType = "SalesReturn" Then
                Dim frm As New frmParty
                ' The party form is shown modally and disposed when it closes, so each F3 press
                ' builds a fresh instance.
                frm.LoadWindow("Customer", False, 0, True, "StockJournal", Me)
                frm.ShowDialog()
                frm.Dispose()
            Else
                Dim frm As New frmParty
                frm.LoadWindow("Supplier", False, 0, True, "StockJournal", Me)
                frm.ShowDialog()
                frm.Dispose()
            End If
        End If
        ' Rows - 1 is the blank row that follows the last loaded line and that Save skips, so
        ' focus lands where the next item is typed: column 2 (batch code) in barcode mode, column
        ' 4 (item code) otherwise.
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Tab Then
            If BarCode Then
                grd.Cell(grd.Rows - 1, 2).SetFocus()
            Else
                grd.Cell(grd.Rows - 1, 4).SetFocus()
            End If
        End If
    End Sub

    Private Sub txtOtherExpense_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOtherExpense.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtOtherExpense_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOtherExpense.KeyPress
        ' A keystroke is kept only if the current text with the character appended at the end is
        ' numeric, or it is Backspace (code 8). With "12", typing "5" passes as "125" but "a" is
        ' dropped. The test appends at the end whatever the caret position.
        If Not (IsNumeric(txtOtherExpense.Text + e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtOtherExpense_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherExpense.TextChanged
        ' The bill total is net amount plus other expense minus discount plus round-off, rounded
        ' to two places. Net 1000, expense 50, discount 25 and round-off 0.4 give "1025.40".
        lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
    End Sub

    Private Sub txtDiscount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiscount.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDiscount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscount.KeyPress
        If Not (IsNumeric(txtDiscount.Text + e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDiscount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscount.TextChanged
        ' This is the same formula as the other-expense and round-off handlers. All three must
        ' stay alike, or the total would depend on which box changed last.
        lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
    End Sub

    Private Sub txtRoundOff_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRoundOff.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtRoundOff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRoundOff.KeyPress
        ' This uses the same numeric-or-Backspace filter as the other footer boxes.
        If Not (IsNumeric(txtRoundOff.Text + e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtRoundOff_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged
        ' LoadData sets lblTotal from the stored BillAmount after filling these boxes, so a loaded
        ' voucher shows its saved total, not one recomputed here.
        lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
    End Sub

    ''' <summary>
    ''' Load reads VchType, EditMode and RefID, so this must run before the form is shown. RefId is
    ''' only used when _EditMode is True.
    ''' </summary>
    Public Sub LoadWindow(ByVal _VchType As String, Optional ByVal _EditMode As Boolean = False, Optional ByVal _RefId As Integer = 0)
        VchType = _VchType
        EditMode = _EditMode
        RefID = _RefId
    End Sub

    Private Sub cboSalesMan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSalesMan.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDiscountPer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiscountPer.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDiscountPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscountPer.KeyPress
        If Not (IsNumeric(txtDiscountPer.Text + e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDiscountPer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscountPer.TextChanged
        ' The discount amount is derived from the percentage of the net amount: 1000 at 2.5 gives
        ' "25.00". Setting txtDiscount raises its TextChanged, which refreshes lblTotal. LoadData
        ' sets the percentage before the stored discount, so the stored amount wins.
        txtDiscount.Text = Math.Round(Val(lblNetAmt.Text) * Val(txtDiscountPer.Text) / 100, 2).ToString("0.00")
    End Sub

    Private Sub txtNarration_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNarration.KeyDown
        SetFocus(e)
    End Sub

    Private Sub frmStockJournal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Layout is skipped while minimized. Only the width follows the screen, narrower by 130
        ' pixels above 1024 wide and by 15 otherwise, and the height is kept.
        If Not WindowState = FormWindowState.Minimized Then
            If My.Computer.Screen.Bounds.Width > 1024 Then
                Me.Size = New Drawing.Size(My.Computer.Screen.Bounds.Width - 30 - 100, Me.Height)
            Else
                Me.Size = New Drawing.Size(My.Computer.Screen.Bounds.Width - 15, Me.Height)
            End If
            grd.Size = New Size(Me.Width - 20, grd.Size.Height)
            cboParty.Width = Me.Width - cboParty.Location.X - 15
            tabFooter.Size = New Size(Me.Width - 18, tabFooter.Height)
            txtNarration.Width = Me.Width - txtNarration.Location.X - 15
            txtOtherExpense.Left = Me.Width - txtOtherExpense.Width - 30
            txtRoundOff.Left = Me.Width - txtRoundOff.Width - 30
            txtDiscount.Left = Me.Width - txtDiscount.Width - 30
            ' The percentage box sits 3 pixels to the left of txtDiscount, which is itself
            ' right-aligned with the other footer boxes.
            txtDiscountPer.Left = Me.Width - txtDiscount.Width - txtDiscountPer.Width - 30 - 3
            lblOtherExpense.Left = Me.Width - lblOtherExpense.Width - txtOtherExpense.Width - 30
            lblDiscount.Left = Me.Width - lblDiscount.Width - txtOtherExpense.Width - 30
            lblRoundOff.Left = Me.Width - lblRoundOff.Width - txtOtherExpense.Width - 30
            lblNarration.Left = (Me.Width / 2) - (lblNarration.Width / 2)
            lblTotal.Left = (Me.Width / 2) - (lblTotal.Width / 2)
            lblTotal1.Left = (Me.Width / 2) - (lblTotal1.Width / 2)
            ' The form is centred on frmMain, then shifted left by 60 or 10 pixels to match the
            ' wider or narrower width chosen above.
            If My.Computer.Screen.Bounds.Width > 1024 Then
                Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 60
            Else
                Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 10
            End If

            Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 45
        End If
    End Sub

    ''' <summary>
    ''' This writes the accounting rows for a return voucher in Dr/Cr pairs: one pair for the amount
    ''' without tax or other expense, one for tax when the tax type is GST, and one for other
    ''' expense when it is positive. It returns True on any failure, which Save treats as IsFail.
    ''' </summary>
    Function VoucherInsert(ByVal ID As Integer) As Boolean
        Try
            Dim ErrFlag As Boolean = False
            Dim Str As String = ""
            Dim Particulars As String = ""
            Dim Particulars1 As String = ""
            Dim DrLID, CrLID As Integer, CashType As Short = 0
            Dim insertStr As String
            ' Voucher number and narration are escaped once here, because they go into every
            ' insert below.
            Dim VchNo As String = txtVchNo.Text.Replace("'", "''")
            Dim Narration As String = txtNarration.Text.Replace("'", "''")
            ' CashType is written into the Set column of each Cr row: 0 for Cash, 1 for any other
            ' mode of payment. Dr rows always get 1.
            If cboMOP.Text = "Cash" Then
                CashType = 0
            Else
                CashType = 1
            End If
            If VchType = "PurchaseReturn" Then
                Str = "By Purchase,GST Paid"
                Particulars = "PURCHASE RETURN"
            End If
            If VchType = "SalesReturn" Then
                Str = "To Sales,GST Collected"
                Particulars = "SALES RETURN"
            End If
            If cboMOP.Text = "Cash" Then
                CrLID = 3
            Else
                CrLID = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
            End If
            ' For SalesReturn the Dr side is ledger 7, and the Cr side is ledger 3 for Cash or the
            ' selected party otherwise. A non-cash return with no party selected fails on
            ' SelectedItem and lands in the Catch.
            If VchType = "SalesReturn" Then
                If cboMOP.Text = "Cash" Then
                    CrLID = 3
                Else
                    CrLID = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
                End If
                If cboMOP.Text = "Cash" Then
                    Particulars1 = Particulars
                Else
                    Particulars1 = cboParty.Text
                End If
                DrLID = 7
            End If
            ' PurchaseReturn mirrors this: the Dr side is ledger 3 for Cash or the party
            ' otherwise, and the Cr side is ledger 8.
            If VchType = "PurchaseReturn" Then
                If cboMOP.Text = "Cash" Then
                    DrLID = 3
                Else
                    DrLID = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
                End If
                If cboMOP.Text = "Cash" Then
                    Particulars1 = Particulars
                Else
                    Particulars1 = cboParty.Text
                End If
                CrLID = 8
            End If

            ' A new AccountID is fetched before every insert, so each ID relies on the previous
            ' row already being in the table.
            Dim AccountID As Integer = obj.GetMaxID("[AccountID]", "[tblAccounts]")
            ' The Dr row holds the amount without tax and other expense: a total of 1180 with tax
            ' 180 and no expense gives 1000. Str goes into Particulars and the type label into
            ' Particulars1.
            insertStr = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[Set]) " & _
                        "VALUES(" & AccountID & "," & ID & ",'" & VchNo & "','" & VchType & "','" & SqlDate(dtpDate.Value.Date) & "'," & _
                        "" & DrLID & ",'Dr'," & CrLID & ",'" & Str & "','" & Particulars & "'," & Val(lblTotal.Text) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "',1)"
            If obj.ExecuteQuery(insertStr) = 0 Then ErrFlag = True
            AccountID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
            ' The Cr row swaps the two ledger IDs, so each row names its own ledger first and the
            ' opposite ledger second. Particulars1 holds the label for Cash, or the party name
            ' otherwise.
            insertStr = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[Set]) " & _
                        "VALUES(" & AccountID & "," & ID & ",'" & VchNo & "','" & VchType & "','" & SqlDate(dtpDate.Value.Date) & "'," & _
                        "" & CrLID & ",'Cr'," & DrLID & ",'" & Str & "','" & Particulars1.Replace("'", "''") & "'," & Val(lblTotal.Text) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & CashType & ")"
            If obj.ExecuteQuery(insertStr) = 0 Then ErrFlag = True
            ' The tax pair is written only for GST. Ledger 22 is debited on sales returns and
            ' ledger 23 is credited on purchase returns, with the cash or party ledger as the
            ' other side.
            If cboTaxType.Text = "GST" Then
                If VchType = "SalesReturn" Then
                    If cboMOP.Text = "Cash" Then
                        CrLID = 3
                    Else
                        CrLID = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
                    End If
                    If cboMOP.Text = "Cash" Then
                        Particulars1 = Particulars
                    Else
                        Particulars1 = cboParty.Text
                    End If
                    DrLID = 22
                ElseIf VchType = "PurchaseReturn" Then
                    If cboMOP.Text = "Cash" Then
                        DrLID = 3
                    Else
                        DrLID = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
                    End If
                    If cboMOP.Text = "Cash" Then
                        Particulars1 = Particulars
                    Else
                        Particulars1 = cboParty.Text
                    End If
                    CrLID = 23
                End If
                If VchType = "PurchaseReturn" Then
                    Particulars = "GST PAID"
                End If
                If VchType = "SalesReturn" Then
                    Particulars = "GST COLLECTED"
                End If

                AccountID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                insertStr = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[Set]) " & _
                            "VALUES(" & AccountID & "," & ID & ",'" & VchNo & "','" & VchType & "','" & SqlDate(dtpDate.Value.Date) & "'," & _
                            "" & DrLID & ",'Dr'," & CrLID & ",'" & Str & "','" & Particulars & "'," & Val(lblTaxAmt.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "',1)"
                ' Any failed insert sets ErrFlag, but the remaining inserts still run. The
                ' caller's rollback undoes them.
                If obj.ExecuteQuery(insertStr) = 0 Then ErrFlag = True
                AccountID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                insertStr = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[Set]) " & _
                            "VALUES(" & AccountID & "," & ID & ",'" & VchNo & "','" & VchType & "','" & SqlDate(dtpDate.Value.Date) & "'," & _
                            "" & CrLID & ",'Cr'," & DrLID & ",'" & Str & "','" & Particulars1.Replace("'", "''") & "'," & Val(lblTaxAmt.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & CashType & ")"
                If obj.ExecuteQuery(insertStr) = 0 Then ErrFlag = True
            End If

            ' The expense pair is written only for an amount above zero, and it uses ledger 25 on
            ' the side opposite the cash or party ledger.
            If Val(txtOtherExpense.Text) > 0 Then
                If VchType = "SalesReturn" Then
                    If cboMOP.Text = "Cash" Then
                        CrLID = 3
                    Else
                        CrLID = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
                    End If
                    If cboMOP.Text = "Cash" Then
                        Particulars1 = Particulars
                    Else
                        Particulars1 = cboParty.Text
                    End If
                    DrLID = 25
                ElseIf VchType = "PurchaseReturn" Then
                    If cboMOP.Text = "Cash" Then
                        DrLID = 3
                    Else
                        DrLID = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
                    End If
                    If cboMOP.Text = "Cash" Then
                        Particulars1 = Particulars
                    Else
                        Particulars1 = cboParty.Text
                    End If
                    CrLID = 25
                End If
                ' Particulars1 is taken from Particulars above, before this line replaces it with
                ' the expense label.
                Particulars = "OTHER EXPENSE"

                AccountID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                insertStr = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[Set]) " & _
                            "VALUES(" & AccountID & "," & ID & ",'" & VchNo & "','" & VchType & "','" & SqlDate(dtpDate.Value.Date) & "'," & _
                            "" & DrLID & ",'Dr'," & CrLID & ",'" & Str & "','" & Particulars & "'," & Val(txtOtherExpense.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "',1)"
                If obj.ExecuteQuery(insertStr) = 0 Then ErrFlag = True
                AccountID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                insertStr = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[Set]) " & _
                            "VALUES(" & AccountID & "," & ID & ",'" & VchNo & "','" & VchType & "','" & SqlDate(dtpDate.Value.Date) & "'," & _
                            "" & CrLID & ",'Cr'," & DrLID & ",'" & Str & "','" & Particulars1.Replace("'", "''") & "'," & Val(txtOtherExpense.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & CashType & ")"
                If obj.ExecuteQuery(insertStr) = 0 Then ErrFlag = True
            End If

            Return ErrFlag
        Catch ex As Exception
            MsgBox(ex.Message)
            ' An exception is shown to the user and reported as failure, so Save rolls back every
            ' write made so far.
            Return True
        End Try
    End Function

    Private Sub txtVchNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVchNo.KeyDown
        SetFocus(e)
    End Sub

    Private Sub grd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grd.Load

    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        ' A new voucher is saved as new even after a saved one was shown, as after a save.
        EditMode = False
        NewEntry()
        Bind()
    End Sub

    Private Sub grd_CellChange(ByVal Sender As Object, ByVal e As FlexCell.Grid.CellChangeEventArgs) Handles grd.CellChange
        ' Blank cells, cells filled by LoadData while flgLoad is True, and header row 0 are
        ' ignored. Only edits to column 2 go on.
        If Trim(grd.Cell(e.Row, e.Col).Text) = "" Then Exit Sub
        If flgLoad = True Then Exit Sub
        If e.Row = 0 Then Exit Sub
        If e.Col = 2 Then
            Dim bNumStr As String = "1"
            Dim BarCodeStr As String = grd.Cell(e.Row, 2).Text
            Dim BatCode As String = grd.Cell(e.Row, 2).Text
            Dim BarcodeFlg As Boolean
            ' A 12-character entry starting with "222" or "111" is split: characters 3 to 7 become
            ' the batch code, and the rest becomes bNumStr. "222ABCDE1234" gives "ABCDE" and
            ' "12.34", while "111ABCDE1234" gives "ABCDE" and "1234".
            If BarCodeStr.Length = 12 Then
                If BarCodeStr.Substring(0, 3) = "222" Then
                    BarcodeFlg = True
                    BatCode = BarCodeStr.Substring(3, 5)
                    bNumStr = BarCodeStr.Substring(8, 2) + "." + BarCodeStr.Substring(10, 2)
                End If
                If BarCodeStr.Substring(0, 3) = "111" Then
                    BarcodeFlg = True
                    BatCode = BarCodeStr.Substring(3, 5)
                    bNumStr = BarCodeStr.Substring(8, 4)
                End If
            End If
            ' Any other entry is passed whole as the batch code, with the flag False and bNumStr
            ' left at "1".
            If BarcodeFlg = True Then BarCodeStr = BatCode
            BachLoad(BarCodeStr, BarcodeFlg, bNumStr)
        End If
    End Sub

    Public Sub BatchSearchLoad(ByVal BatchCode As String)
        ' The code is written into column 2 of the row holding the active cell, so that cell must
        ' already be on the target row.
        grd.Cell(grd.ActiveCell.Row, 2).Text = BatchCode
    End Sub
End Class
