' Handles the purchase form's keyboard navigation, numeric-only entry in the footer charge boxes,
' window layout and posting of the voucher's accounting rows. Changing the other-expense or
' discount amount spreads every charge across the item grid in proportion to each row's PRat
' value, writes the result into CRat and then rebuilds lblTotal from lblNetAmt and the footer
' boxes. A discount percentage is turned into a discount amount, and that change runs the same
' recalculation. VoucherInsert reads the same footer values, plus VchType as set by LoadWindow,
' and writes matching Dr/Cr row pairs into tblAccounts.
Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves several header and footer controls and passes each key event to the
    ''' shared SetFocus helper.
    ''' </summary>
    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMOP.KeyDown, cboTaxType.KeyDown, dtpDate.KeyDown, txtOtherExpense.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboParty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboParty.KeyDown
        ' F3 opens the party window as a modal dialog with Supplier/Purchase arguments and this
        ' form as owner, then disposes it once the dialog closes.
        If e.KeyCode = Keys.F3 Then
            Dim f As New frmParty
            f.LoadWindow("Supplier", False, 0, True, "Purchase", Me)
            f.ShowDialog()
            f.Dispose()
        End If

        ' Enter or Tab moves focus from the party box straight into the ICo column of the grid's
        ' last row.
        If (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab) Then
            grd.Cell(grd.Rows - 1, ICo).SetFocus()
        End If
    End Sub

    Private Sub txtOtherExpense_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOtherExpense.KeyPress
        ' The key is tested by appending it to the end of the current text, whatever the caret
        ' position. It is accepted only if the result still parses as a number, or if it is
        ' backspace (code 8). A leading minus is therefore refused here.
        If Not (IsNumeric(txtOtherExpense.Text & e.KeyChar) Or Asc(e.KeyChar) = Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtOtherExpense_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOtherExpense.TextChanged
        Try
            ' Each charge is split across rows by weight PRat / gross. Example: gross 1000, a row
            ' with PRat 200, other expense 50 and discount 20 gives shares 10 and 4, so CRat = 200
            ' + 10 - 4 = 206.00.
            Dim mGA As Double = Val(lblGrossAmt.Text)
            ' Rows 1 to Rows-2 are recalculated, which leaves row 0 and the last grid row
            ' unchanged.
            For i = 1 To grd.Rows - 2
                ' A zero or negative gross amount would make the division meaningless, so every
                ' row's CRat is set to 0 instead.
                If mGA > 0 Then
                    Dim mOE As Double = Val(txtOtherExpense.Text) / mGA * (Val(grd.Cell(i, PRat).Text))
                    Dim mDis As Double = Val(txtDiscount.Text) / mGA * (Val(grd.Cell(i, PRat).Text))
                    Dim mFrtChrg As Double = Val(txtFreightCharge.Text) / mGA * (Val(grd.Cell(i, PRat).Text))
                    Dim mCuDuty As Double = Val(txtCustomsDuty.Text) / mGA * (Val(grd.Cell(i, PRat).Text))

                    ' The value is rounded to GPriceRound places, but ToString("0.00") always
                    ' shows exactly two decimals in the cell.
                    grd.Cell(i, CRat).Text = Math.Round((Val(grd.Cell(i, PRat).Text) + mOE + mFrtChrg + mCuDuty) - mDis, GPriceRound).ToString("0.00")
                Else
                    grd.Cell(i, CRat).Text = 0
                End If
            Next
        Catch ex As Exception
        End Try
        ' This runs outside the Try block, so the total is refreshed even if a row calculation
        ' fails. Example: net 1000, other 50, freight 30, duty 0, discount 20, round-off -0.4
        ' gives 1059.6.
        lblTotal.Text = Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) + Val(txtFreightCharge.Text) + Val(txtCustomsDuty.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text)
    End Sub

    Private Sub txtRoundOff_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRoundOff.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtRoundOff_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRoundOff.KeyPress
        ' Character code 45 (hyphen-minus) is also allowed here, so a negative round-off can be
        ' typed even when the box is empty.
        If Not (IsNumeric(txtRoundOff.Text & e.KeyChar) Or Asc(e.KeyChar) = Keys.Back Or Asc(e.KeyChar) = 45) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtRoundOff_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged
        ' Round-off is not spread over the grid rows, so only the footer total is recomputed here.
        lblTotal.Text = Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) + Val(txtFreightCharge.Text) + Val(txtCustomsDuty.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text)
    End Sub

    ''' <summary>
    ''' Stores the voucher type, edit flag and reference id in form fields. An omitted _RefId
    ''' (Nothing for Integer) arrives as 0.
    ''' </summary>
    Public Sub LoadWindow(ByVal _VchType As String, Optional ByVal _EditMode As Boolean = False, Optional ByVal _RefId As Integer = Nothing)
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

    Private Sub txtDisPer_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscountPer.KeyPress
        ' The filter is the same as for other expense: the text plus the new key must parse as a
        ' number, or the key must be backspace.
        If Not (IsNumeric(txtDiscountPer.Text & e.KeyChar) Or Asc(e.KeyChar) = Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDisPer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscountPer.TextChanged
        ' The discount amount is net amount × percent / 100, rounded to 4 places; example: net
        ' 2500 at 4 gives 100. Writing txtDiscount.Text raises txtDiscount_TextChanged, so the
        ' grid rates and total follow automatically.
        txtDiscount.Text = Math.Round(Val(lblNetAmt.Text) * Val(txtDiscountPer.Text) / 100, 4)
    End Sub

    Private Sub txtDiscount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiscount.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDiscount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscount.KeyPress
        If Not (IsNumeric(txtDiscount.Text & e.KeyChar) Or Asc(e.KeyChar) = Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDiscount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscount.TextChanged
        ' The computation matches the other-expense handler, so CRat always reflects all four
        ' footer charges, whichever box changed.
        Try
            Dim mGA As Double = Val(lblGrossAmt.Text)
            ' The same row range as the other-expense handler is used, leaving row 0 and the last
            ' row as they are.
            For i = 1 To grd.Rows - 2
                If mGA > 0 Then
                    Dim mOE As Double = Val(txtOtherExpense.Text) / mGA * (Val(grd.Cell(i, PRat).Text))
                    Dim mDis As Double = Val(txtDiscount.Text) / mGA * (Val(grd.Cell(i, PRat).Text))
                    Dim mFrtChrg As Double = Val(txtFreightCharge.Text) / mGA * (Val(grd.Cell(i, PRat).Text))
                    Dim mCuDuty As Double = Val(txtCustomsDuty.Text) / mGA * (Val(grd.Cell(i, PRat).Text))

                    grd.Cell(i, CRat).Text = Math.Round((Val(grd.Cell(i, PRat).Text) + mOE + mFrtChrg + mCuDuty) - mDis, GPriceRound).ToString("0.00")
                Else
                    ' With no positive gross amount to divide by, the row's cost rate is cleared
                    ' to 0.
                    grd.Cell(i, CRat).Text = 0
                End If
            Next
        Catch ex As Exception
        End Try
        ' The total is rebuilt after the Try, so it is refreshed even if the loop threw and the
        ' rows were left partly updated.
        lblTotal.Text = Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) + Val(txtFreightCharge.Text) + Val(txtCustomsDuty.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text)
    End Sub

    Private Sub txtNarration_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNarration.KeyDown
        SetFocus(e)
    End Sub

    Private Sub frmPurchase_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Layout is skipped while minimised, because the width-based arithmetic would use a
        ' minimised window's size.
        If Me.WindowState <> FormWindowState.Minimized Then
            ' The form's width is fitted to the screen while its height stays the same. Example: a
            ' 1366-pixel screen gives 1366 - 130 = 1236, and a 1024-pixel screen gives 1009.
            If My.Computer.Screen.Bounds.Width > 1024 Then
                Me.Size = New Size(My.Computer.Screen.Bounds.Width - 30 - 100, Me.Height)
            Else
                Me.Size = New Size(My.Computer.Screen.Bounds.Width - 15, Me.Height)
            End If

            ' The grid, party box, footer tab and narration are stretched so that their right
            ' edges keep a fixed margin from the form's new width.
            grd.Size = New Size(Me.Width - 20, grd.Size.Height)
            cboParty.Width = Me.Width - cboParty.Location.X - 15
            tabFooter.Size = New Size(Me.Width - 18, tabFooter.Height)
            txtNarration.Width = Me.Width - txtNarration.Location.X - 15

            ' The charge boxes are right-aligned 30 pixels from the form edge, and their captions
            ' are placed just to the left of the other-expense box's width.
            txtOtherExpense.Left = Me.Width - txtOtherExpense.Width - 30
            txtRoundOff.Left = Me.Width - txtRoundOff.Width - 30
            txtDiscount.Left = Me.Width - txtDiscount.Width - 30
            ' The percentage box sits to the left of the discount box with a 3-pixel gap between
            ' them.
            txtDiscountPer.Left = Me.Width - txtDiscount.Width - txtDiscountPer.Width - 30 - 3
            lblOtherExpense.Left = Me.Width - lblOtherExpense.Width - txtOtherExpense.Width - 30
            lblDiscount.Left = Me.Width - lblDiscount.Width - txtOtherExpense.Width - 30
            lblRoundOff.Left = Me.Width - lblRoundOff.Width - txtOtherExpense.Width - 30
            ' The narration and total labels are centred horizontally on the form.
            lblNarration.Left = (Me.Width / 2) - (lblNarration.Width / 2)
            lblTotal.Left = (Me.Width / 2) - (lblTotal.Width / 2)
            lblTotal1.Left = (Me.Width / 2) - (lblTotal1.Width / 2)

            If My.Computer.Screen.Bounds.Width > 1024 Then
                ' The form is centred within frmMain's size, with small offsets that depend on the
                ' same screen-width test used above.
                Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 60
            Else
                Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 10
            End If

            Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 45
        End If
    End Sub

    Private Function SqlText(ByVal Value As String) As String
        ' Each single quote is doubled so the text can sit inside a quoted SQL literal; for
        ' example, Joe's becomes Joe''s.
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' Returns False only when every insert reported a non-zero result and no exception occurred,
    ''' so True means at least one step failed. The ID argument is written to the VchId column of
    ''' each row.
    ''' </summary>
    Function VoucherInsert(ByVal ID As Integer) As Boolean
        Dim SQLQuery As String = ""
        Dim AddInNarration As String = ""
        Dim AccountHead As String = ""
        Dim AccountNameC As String = ""
        ' AccountID and AccountName start at 0. They stay 0 if VchType is not "Purchase", because
        ' only that branch assigns them.
        Dim AccountID, AccountName As Integer
        Dim NArr As Short = 0

        Try
            Dim Err As Boolean

            ' NArr becomes the Set value on every Cr row (0 for Cash, 1 otherwise), while each Dr
            ' row always gets Set = 1.
            If cboMOP.Text = "Cash" Then NArr = 0 Else NArr = 1
            AddInNarration = "By Purchase,GST Paid"

            If VchType = "Purchase" Then
                '------------Purchase Amount Dr---------------
                If cboMOP.Text = "Cash" Then AccountID = 3 Else AccountID = CInt(CType(cboParty.SelectedItem, ValueDescriptionPair).Value)
                AccountName = 6
            End If
            AccountHead = "PURCHASE"
            ' Particulars1 on the Cr rows shows the account heading for cash and the party name
            ' otherwise.
            If cboMOP.Text = "Cash" Then AccountNameC = AccountHead Else AccountNameC = cboParty.Text

            ' A fresh maximum-id lookup is done before every insert, and its result is used as the
            ' new row's AccountID.
            Dim intMaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
            ' This is the Dr row for the purchase amount: lblTotal minus tax, other expense,
            ' freight and duty. Example: total 1180 with tax 180 and no charges gives 1000.
            ' Discount and round-off stay inside this amount.
            SQLQuery = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType]," & _
                            "[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD]," & _
                            "[SalesManID],[Narration],[Set]) VALUES(" & intMaxID & "," & ID & ",'" & SqlText(txtInvNo.Text) & "','" & _
                                    VchType & "','" & SqlDate(dtpDate.Value.Date) & "'," & AccountName & ",'Dr'," & _
                                     "" & AccountID & ",'" & AddInNarration & "','" & AccountHead & "'," & _
                                    Val(lblTotal.Text) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text) - Val(txtFreightCharge.Text) - Val(txtCustomsDuty.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & _
                                    ",'" & SqlText(txtNarration.Text) & "',1)"
            ' A zero result only sets the error flag, and the remaining inserts still run.
            If obj.ExecuteQuery(SQLQuery) = 0 Then Err = True

            '------------Purchase Amount Cr---------------
            intMaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
            ' This mirrors the Dr row, with DrLID and CrLID swapped, the same amount placed in
            ' AmountC instead of AmountD, and Set taken from NArr.
            SQLQuery = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType]," & _
                                "[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC]," & _
                                "[SalesManID],[Narration],[Set]) VALUES(" & intMaxID & "," & _
                                    ID & ",'" & SqlText(txtInvNo.Text) & "','" & VchType & "','" & SqlDate(dtpDate.Value.Date) & "'," & _
                                    AccountID & ",'Cr'," & AccountName & ",'" & AddInNarration & "','" & SqlText(AccountNameC) & "'," & _
                                    Val(lblTotal.Text) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text) - Val(txtFreightCharge.Text) - Val(txtCustomsDuty.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & _
                                    ",'" & SqlText(txtNarration.Text) & "'," & _
                                    NArr & ")"

            If obj.ExecuteQuery(SQLQuery) = 0 Then Err = True


            ' The tax pair is posted only when the tax type text is exactly "GST"; it uses ledger
            ' 23 and lblTaxAmt as the amount.
            If cboTaxType.Text = "GST" Then

                If VchType = "Purchase" Then
                    '------------Tax Amount GST Paid Dr---------------
                    If cboMOP.Text = "Cash" Then AccountID = 3 Else AccountID = CInt(CType(cboParty.SelectedItem, ValueDescriptionPair).Value)
                    AccountName = 23
                End If
                AccountHead = "GST PAID"
                If cboMOP.Text = "Cash" Then AccountNameC = AccountHead Else AccountNameC = cboParty.Text

                intMaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                SQLQuery = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType]," & _
                                     "[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD]," & _
                                     "[SalesManID],[Narration],[Set]) VALUES(" & intMaxID & "," & _
                                     ID & ",'" & SqlText(txtInvNo.Text) & "','" & _
                                     VchType & "','" & SqlDate(dtpDate.Value.Date) & "'," & AccountName & ",'Dr'," & _
                                     "" & AccountID & ",'" & AddInNarration & "','" & _
                                     AccountHead & "'," & Val(lblTaxAmt.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(txtNarration.Text) & "',1)"
                If obj.ExecuteQuery(SQLQuery) = 0 Then Err = True

                '------------Tax Amount GST Paid Cr---------------
                intMaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                SQLQuery = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType]," & _
                                     "[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC]," & _
                                     "[SalesManID],[Narration],[Set]) VALUES(" & intMaxID & "," & _
                                     ID & ",'" & SqlText(txtInvNo.Text) & "','" & _
                                     VchType & "','" & SqlDate(dtpDate.Value.Date) & "'," & _
                                     "" & AccountID & ",'Cr'," & AccountName & ",'" & AddInNarration & "','" & SqlText(AccountNameC) & "'," & _
                                     "" & Val(lblTaxAmt.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(txtNarration.Text) & "'," & _
                                     "" & NArr & ")"
                If obj.ExecuteQuery(SQLQuery) = 0 Then Err = True
            End If

            ' The freight pair under ledger 31 is written only when the freight value is positive,
            ' so a zero or blank box adds no rows.
            If Val(txtFreightCharge.Text) > 0 Then
                If VchType = "Purchase" Then
                    '------------FRIEGHT CHARGES Amount Dr---------------
                    If cboMOP.Text = "Cash" Then AccountID = 3 Else AccountID = CInt(CType(cboParty.SelectedItem, ValueDescriptionPair).Value)
                    AccountName = 31
                End If
                AccountHead = "FREIGHT CHARGES"
                If cboMOP.Text = "Cash" Then AccountNameC = AccountHead Else AccountNameC = cboParty.Text
                intMaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                SQLQuery = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType]," & _
                            "[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD]," & _
                            "[SalesManID],[Narration],[Set]) VALUES (" & intMaxID & "," & _
                            ID & ",'" & SqlText(txtInvNo.Text) & "','" & _
                            VchType & "','" & SqlDate(dtpDate.Value.Date) & "'," & _
                            AccountName & ",'Dr'," & AccountID & ",'" & _
                            AddInNarration & "','" & AccountHead & "'," & _
                             Val(txtFreightCharge.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(txtNarration.Text) & "',1)"
                If obj.ExecuteQuery(SQLQuery) = 0 Then Err = True

                '-----------FRIEGHT CHARGES Amount Cr---------------
                intMaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                SQLQuery = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType]," & _
                                    "[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC]," & _
                                    "[SalesManID],[Narration],[Set]) VALUES (" & intMaxID & "," & _
                                    ID & ",'" & SqlText(txtInvNo.Text) & "','" & _
                                    VchType & "','" & SqlDate(dtpDate.Value.Date) & "'," & _
                                    AccountID & ",'Cr'," & AccountName & ",'" & _
                                    AddInNarration & "','" & SqlText(AccountNameC) & "'," & _
                                    Val(txtFreightCharge.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(txtNarration.Text) & "'," & _
                NArr & ")"
                If obj.ExecuteQuery(SQLQuery) = 0 Then Err = True
            End If

            ' The customs duty pair under ledger 33 follows the same pattern and is skipped unless
            ' the duty value is positive.
            If Val(txtCustomsDuty.Text) > 0 Then
                If VchType = "Purchase" Then
                    '------------CUSTOMS DUTY Amount Dr---------------
                    If cboMOP.Text = "Cash" Then AccountID = 3 Else AccountID = CInt(CType(cboParty.SelectedItem, ValueDescriptionPair).Value)
                    AccountName = 33
                End If
                AccountHead = "CUSTOMS DUTY"
                If cboMOP.Text = "Cash" Then AccountNameC = AccountHead Else AccountNameC = cboParty.Text
                intMaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                SQLQuery = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType]," & _
                            "[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD]," & _
                            "[SalesManID],[Narration],[Set]) VALUES (" & intMaxID & "," & _
                            ID & ",'" & SqlText(txtInvNo.Text) & "','" & _
                            VchType & "','" & SqlDate(dtpDate.Value.Date) & "'," & _
                            AccountName & ",'Dr'," & AccountID & ",'" & _
                            AddInNarration & "','" & AccountHead & "'," & _
                             Val(txtCustomsDuty.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(txtNarration.Text) & "',1)"
                If obj.ExecuteQuery(SQLQuery) = 0 Then Err = True

                '-----------CUSTOMS DUTY Amount Cr---------------
                intMaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                SQLQuery = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType]," & _
                                    "[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC]," & _
                                    "[SalesManID],[Narration],[Set]) VALUES (" & intMaxID & "," & _
                                    ID & ",'" & SqlText(txtInvNo.Text) & "','" & _
                                    VchType & "','" & SqlDate(dtpDate.Value.Date) & "'," & _
                                    AccountID & ",'Cr'," & AccountName & ",'" & _
                                    AddInNarration & "','" & SqlText(AccountNameC) & "'," & _
                                    Val(txtCustomsDuty.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(txtNarration.Text) & "'," & _
                NArr & ")"
                If obj.ExecuteQuery(SQLQuery) = 0 Then Err = True
            End If


            ' Err is still False here only if every executed insert returned a non-zero result.
            Return Err
        Catch ex As Exception
            ' Any exception is shown to the user and reported as a failure. Rows already inserted
            ' before it are not removed by this method.
            MsgBox(ex.Message)
            Return True
        End Try
    End Function

    Private Sub txtInvNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInvNo.KeyDown
        ' Key handling is delegated to the shared SetFocus helper, like the other header fields.
        SetFocus(e)

    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        ' The New toolbar button hands off entirely to NewEntry.
        NewEntry()

    End Sub
End Class
