' Holds the totals footer, layout, ledger posting and print-scheme logic of the sales form.
' Duplicate grid rows are merged by item or barcode. Each footer field keeps lblTotal current as
' net amount plus other expense, minus discount, plus round-off. A discount percent rewrites
' txtDiscount, and that edit in turn recomputes the total. VoucherInsert runs nothing itself: it
' appends paired debit/credit INSERT statements to the shared strSql buffer, numbering AccountIDs
' upward from the value obj.GetMaxID returns. The print button saves the chosen scheme through
' SetSettings before opening the matching print form.
#Region "Imports"

Imports System.Drawing.Printing
Imports System.Management

Imports System.Data.OleDb
Imports System

#End Region

Partial Public Class frmSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only records the voucher type, edit mode and reference id in form fields; nothing is
    ''' displayed or loaded here.
    ''' </summary>
    Public Sub LoadWindow(ByVal _VchType As String, Optional ByVal _EditMode As Boolean = False, Optional ByVal _RefId As Integer = 0)
        VchType = _VchType
        EditMode = _EditMode
        RefId = _RefId
    End Sub

    ''' <summary>
    ''' Merges rows with the same barcode when barcode mode is on and multiple batch rates are off,
    ''' or with the same item code when barcode mode is off. With barcode mode and multiple batch
    ''' rates both on, no rows merge. Each match adds the later row's quantity into the earlier row,
    ''' deletes the later row and recalculates the kept row.
    ''' </summary>
    Public Sub Summarize()
        If BarCode = True Then
            If MultipleBatchRate = False Then
                ' A VB For bound is evaluated once, so decrementing n does not shorten the inner
                ' loop; the explicit j >= n exit is what stops it. Row n (the last grid row) and
                ' row 0 are never compared.
                Dim n As Integer = grd.Rows - 1
                For i As Integer = 1 To n - 1
                    For j As Integer = i + 1 To n
                        If j >= n Then Exit For
                        If grd.Cell(i, BCo).Text = grd.Cell(j, BCo).Text Then
                            ' Val reads non-numeric or blank quantity text as 0, so such a row
                            ' adds nothing to the total quantity.
                            grd.Cell(i, Qty).Text = Val(grd.Cell(i, Qty).Text) + Val(grd.Cell(j, Qty).Text)
                            grd.Row(j).Delete()
                            n = n - 1
                            ' Stepping j back makes the next pass re-check the row that moved up
                            ' into position j. Example: with grd.Rows = 5 and rows 1–3 all code A,
                            ' row 2 merges and is deleted (n = 3). The old row 3, now row 2, is
                            ' then checked again and merged (n = 2), and the next j = 2 hits the
                            ' exit.
                            j -= 1
                            Calculation(i)
                        End If
                    Next
                Next
            End If
        Else
            ' Same merge as the barcode branch, keyed on the ICo column.
            Dim n As Integer = grd.Rows - 1
            For i As Integer = 1 To n - 1
                For j As Integer = i + 1 To n
                    If j >= n Then Exit For
                    If grd.Cell(i, ICo).Text = grd.Cell(j, ICo).Text Then
                        grd.Cell(i, Qty).Text = Val(grd.Cell(i, Qty).Text) + Val(grd.Cell(j, Qty).Text)
                        grd.Row(j).Delete()
                        n = n - 1
                        j -= 1
                        Calculation(i)
                    End If
                Next
            Next
        End If
    End Sub

    Private Sub txtDisPer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDisPer.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDisPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisPer.KeyPress
        ' A keystroke is kept only if appending it to the end of the current text still gives a
        ' numeric string, or if it is backspace (code 8). The check always appends at the end,
        ' whatever the caret position. For example, "1" followed by "a" is rejected.
        If Not (IsNumeric(txtDisPer.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then e.Handled = True
    End Sub

    Private Sub txtDisPer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisPer.TextChanged
        ' Converts the percent into an amount of the net: net 250.00 at 10 gives 25.00. Assigning
        ' txtDiscount.Text raises its TextChanged, which recomputes the total.
        txtDiscount.Text = (Math.Round(Val(lblNetAmt.Text) * Val(txtDisPer.Text) / 100, 2)).ToString("0.00")
    End Sub

    Private Sub txtDiscount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiscount.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDiscount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscount.KeyPress
        If Not (IsNumeric(txtDiscount.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then e.Handled = True
    End Sub

    Private Sub txtDiscount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscount.TextChanged
        ' Worked example: net 250, other expense 20, discount 25, round-off 0.50 gives 245.50. Val
        ' turns a blank field into 0.
        lblTotal.Text = (Math.Round(Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2)).ToString("0.00")
    End Sub

    Private Sub txtOtherExpense_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOtherExpense.KeyPress
        If Not (IsNumeric(txtOtherExpense.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then e.Handled = True
    End Sub

    Private Sub txtOtherExpense_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherExpense.TextChanged
        ' Same total formula as the discount handler, so whichever footer field changes last
        ' leaves lblTotal consistent.
        lblTotal.Text = (Math.Round(Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2)).ToString("0.00")
    End Sub

    Private Sub txtOtherExpense_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtOtherExpense.MouseClick
        ' A single click selects the whole value so typing replaces it; a double-click clears that
        ' selection.
        txtOtherExpense.SelectAll()
    End Sub

    Private Sub txtOtherExpense_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtOtherExpense.MouseDoubleClick
        txtOtherExpense.DeselectAll()
    End Sub


    ''' <summary>
    ''' One Enter/navigation handler is shared by the salesman, narration, other-expense and
    ''' round-off controls.
    ''' </summary>
    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSalesMan.KeyDown, txtNarration.KeyDown, txtOtherExpense.KeyDown, txtRoundOff.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtRoundOff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRoundOff.KeyPress
        If Not (IsNumeric(txtRoundOff.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then e.Handled = True
    End Sub

    Private Sub txtRoundOff_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged
        ' With automatic round-off on, editing the round-off leaves lblTotal unchanged here.
        If GAutoRoundoff = False Then
            lblTotal.Text = (Math.Round(Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2)).ToString("0.00")
        End If
    End Sub

    ''' <summary>
    ''' The form's size is recomputed from the screen on every non-minimized resize, so a size the
    ''' user drags to is replaced. Controls are then positioned from the new width and height.
    ''' </summary>
    Private Sub frmSales_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        If My.Computer.Screen.Bounds.Width > 1024 Then
            Me.Size = New Size(My.Computer.Screen.Bounds.Width - 30 - 100, My.Computer.Screen.Bounds.Height - 120)
        Else
            Me.Size = New Size(My.Computer.Screen.Bounds.Width - 10, My.Computer.Screen.Bounds.Height - 120)
        End If
        ' Widths are taken from the form's right edge minus each control's left position, so the
        ' controls stretch with the form.
        clbKOT.Width = Me.Width - clbKOT.Location.X - 15
        grd.Size = New Size(Me.Width - 20, grd.Size.Height)
        cboParty.Width = Me.Width - cboParty.Location.X - 18 - txtMobileNo.Width
        ' The mobile number box and its label sit 3 px to the right of the resized party combo.
        txtMobileNo.Location = New Point(cboParty.Location.X + cboParty.Width + 3, txtMobileNo.Location.Y)
        lblMobileNo.Location = New Point(cboParty.Location.X + cboParty.Width + 3, lblMobileNo.Location.Y)

        If GPriceList Then cboParty.Width = Me.Width - cboParty.Location.X - 18 - txtMobileNo.Width

        tabFooter.Size = New Size(Me.Width - 18, tabFooter.Height)
        txtNarration.Width = Me.Width - txtNarration.Location.X - 15

        ' The footer amount boxes are right-aligned 30 px from the form edge. The percent box sits
        ' just left of the discount box.
        txtOtherExpense.Left = Me.Width - txtOtherExpense.Width - 30
        txtRoundOff.Left = Me.Width - txtRoundOff.Width - 30
        txtDiscount.Left = Me.Width - txtDiscount.Width - 30
        txtDisPer.Left = Me.Width - txtDiscount.Width - txtDisPer.Width - 30 - 1

        ' All three labels subtract txtOtherExpense.Width, so they line up against one column of
        ' boxes.
        lblOtherExpense.Left = Me.Width - lblOtherExpense.Width - txtOtherExpense.Width - 30
        lblDiscount.Left = Me.Width - lblDiscount.Width - txtOtherExpense.Width - 30
        lblRoundOff.Left = Me.Width - lblRoundOff.Width - txtOtherExpense.Width - 30

        ' The narration and total labels are centred horizontally; the fractional result of the /
        ' division is rounded when assigned to Left.
        lblNarration.Left = ((Me.Width / 2) - (lblNarration.Width / 2))
        lblTotal.Left = ((Me.Width / 2) - (lblTotal.Width / 2))
        lblTotal1.Left = ((Me.Width / 2) - (lblTotal1.Width / 2))

        ' The vertical layout is built bottom-up: narration box, then its label, then the footer
        ' tab, and finally the grid fills whatever height remains. Each step reads the Top set by
        ' the step before it, so the order matters.
        txtNarration.Top = Me.Height - txtNarration.Height - 35
        lblNarration.Top = txtNarration.Top - lblNarration.Height - 2

        tabFooter.Top = lblNarration.Top - tabFooter.Height - 2
        grd.Height = tabFooter.Top - grd.Top - 4

        ' Centres the form inside frmMain, shifted left by 60 px on wide screens or 10 px
        ' otherwise, and up by 45 px.
        If My.Computer.Screen.Bounds.Width > 1024 Then
            Me.Left = ((frmMain.Size.Width / 2) - (Me.Size.Width / 2)) - 60
        Else
            Me.Left = ((frmMain.Size.Width / 2) - (Me.Size.Width / 2)) - 10
        End If
        Me.Top = ((frmMain.Size.Height / 2) - (Me.Size.Height / 2)) - 45
    End Sub

    ''' <summary>
    ''' Builds up to four debit/credit pairs for voucher ID: the sales amount, the card/UPI share
    ''' for Mixed payments, GST, and other expense. Each pair writes AmountD on the Dr row and
    ''' AmountC on the Cr row. The Cr row swaps the DrLID/CrLID columns, so each row names the other
    ''' ledger.
    ''' </summary>
    Public Sub VoucherInsert(ByVal ID As Integer)
        Dim DrLID As Integer
        Dim CrLID As Integer
        Dim Set1 As Short = 0

        Try
            Dim strSql1 As String
            Dim Part As String
            Dim Part1 As String
            Dim LName As String
            Dim LName1 As String
            Dim tLID As Integer

            Part = ""
            Part1 = ""
            LName = ""
            LName1 = "To Sales,GST Collected"

            Dim strTmp1 As String = ""
            Dim strTmp2 As String = ""

            Dim InvNo As String = Replace(txtInvNo.Text, "'", "''")
            Dim Narration As String = Replace(txtNarration.Text, "'", "''")
            Dim BankLedger As String = Replace(lblBankLedger.Text, "'", "''")

            ' Set is 0 on the debit rows of Cash or Mixed vouchers and 1 otherwise. Every credit
            ' row writes 1, and the Mixed bank debit row writes 0.
            If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                Set1 = 0
            Else
                Set1 = 1
            End If

            If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                ' For Cash/Mixed the debit ledger is fixed at 3. Otherwise it is the party's id
                ' from the selected combo item, and an empty selection throws into the Catch
                ' below.
                DrLID = 3
            Else
                DrLID = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
            End If

            LName = "Sales"

            If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                Part = LName
            Else
                Part = Replace(cboParty.Text, "'", "''")
            End If

            CrLID = 5
            ' The card share comes from lblCardAmount unless the payment method is UPI. It is only
            ' posted or subtracted for Mixed vouchers.
            Dim CreditCardAmt As Double = Val(lblCardAmount.Text)
            If lblPayMethod.Text = "UPI" Then CreditCardAmt = Val(lblUPIAmount.Text)
            ' The sales row excludes tax and other expense, because those get their own pairs;
            ' Mixed also removes the card share. Example: total 1180, tax 180, card 400 gives
            ' sales 600, bank 400 and GST 180.
            Dim CashAmount As Double = Val(lblTotal.Text) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text)
            If cboMOP.Text = "Mixed" Then CashAmount = Val(lblTotal.Text) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text) - CreditCardAmt

            ' Row ids count up from this value by one per appended statement, so every row in a
            ' voucher gets a distinct AccountID.
            tLID = obj.GetMaxID("[AccountID]", "[tblAccounts]")

            strTmp1 = ""

            ' A zero sales amount skips both sales rows; any non-zero amount, including a negative
            ' one, is posted.
            If Not CashAmount = 0 Then
                strTmp1 = "INSERT INTO [tblAccounts] " & _
                     "([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) " & _
                     "VALUES(" & tLID & ",'" & InvNo & "','" & VchType & "','" & dtpDate.Value.Date & "'," & _
                     DrLID & ",'Dr'," & CrLID & ",'To Sales','" & Part & "'," & _
                     CashAmount & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & _
                     ID & "," & Set1 & ")"

                ' Statements accumulate in the shared strSql buffer, one per line; nothing here
                ' executes them.
                strSql += strTmp1 & vbNewLine
                tLID += 1

                strTmp1 = "INSERT INTO [tblAccounts] " & _
                    "([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) " & _
                    "VALUES(" & tLID & ",'" & InvNo & "','" & VchType & "','" & dtpDate.Value.Date & "'," & _
                    CrLID & ",'Cr'," & DrLID & ",'To Sales','" & LName & "'," & _
                    CashAmount & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & _
                    ID & ",1)"

                strSql += strTmp1 & vbNewLine
                tLID += 1
            End If

            If cboMOP.Text = "Mixed" Then
                If CreditCardAmt > 0 Then
                    ' The bank debit ledger id is read from lblBankLedger.Tag, and its name is
                    ' written into Particulars1.
                    Dim BDrLID As Integer = Val(lblBankLedger.Tag)
                    Dim BCrLID As Integer = 5

                    strTmp1 = "INSERT INTO [tblAccounts] " & _
                         "([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) " & _
                         "VALUES(" & tLID & ",'" & InvNo & "','" & VchType & "','" & dtpDate.Value.Date & "'," & _
                         BDrLID & ",'Dr'," & BCrLID & ",'To Sales','" & BankLedger & "'," & _
                         CreditCardAmt & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & _
                         ID & ",0)"
                    strSql += strTmp1 & vbNewLine
                    tLID += 1

                    strTmp1 = "INSERT INTO [tblAccounts] " & _
                        "([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) " & _
                        "VALUES(" & tLID & ",'" & InvNo & "','" & VchType & "','" & dtpDate.Value.Date & "'," & _
                        BCrLID & ",'Cr'," & BDrLID & ",'To Sales','" & BankLedger & "'," & _
                        CreditCardAmt & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & _
                        ID & ",1)"
                    strSql += strTmp1 & vbNewLine
                    tLID += 1
                End If
            End If

            ' The GST pair is written only when the tax type is GST and the tax is positive. Its
            ' Particulars is the fixed LName1 text.
            If cboTaxType.Text = "GST" Then
                If Val(lblTaxAmt.Text) > 0 Then
                    LName = "GST COLLECTED"

                    If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                        Part = LName
                    Else
                        Part = Replace(cboParty.Text, "'", "''")
                    End If

                    ' The GST credit ledger is fixed at 22; other expense uses 25, and the sales
                    ' and bank credits use 5.
                    CrLID = 22

                    strTmp1 = "INSERT INTO [tblAccounts] " & _
                        "([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) " & _
                        "VALUES(" & tLID & ",'" & InvNo & "','" & VchType & "','" & dtpDate.Value.Date & "'," & _
                        DrLID & ",'Dr'," & CrLID & ",'" & LName1 & "','" & Part & "'," & _
                        Val(lblTaxAmt.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & _
                        ID & "," & Set1 & ")"

                    strSql += strTmp1 & vbNewLine
                    tLID += 1

                    strTmp1 = "INSERT INTO [tblAccounts] " & _
                        "([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) " & _
                        "VALUES(" & tLID & ",'" & InvNo & "','" & VchType & "','" & dtpDate.Value.Date & "'," & _
                        CrLID & ",'Cr'," & DrLID & ",'" & LName1 & "','" & LName & "'," & _
                        Val(lblTaxAmt.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & _
                        ID & ",1)"

                    strSql += strTmp1 & vbNewLine
                    tLID += 1
                End If
            End If

            ' The other-expense pair is written only for a positive amount.
            If Val(txtOtherExpense.Text) > 0 Then
                CrLID = 25
                LName = "OTHER EXPENSE"

                If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                    Part = LName
                Else
                    Part = Replace(cboParty.Text, "'", "''")
                End If

                strTmp1 = "INSERT INTO [tblAccounts] " & _
                    "([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) " & _
                    "VALUES(" & tLID & ",'" & InvNo & "','" & VchType & "','" & dtpDate.Value.Date & "'," & _
                    DrLID & ",'Dr'," & CrLID & ",'To Sales,Other Expense','" & Part & "'," & _
                    Val(txtOtherExpense.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & _
                    ID & "," & Set1 & ")"

                strSql += strTmp1 & vbNewLine
                tLID += 1

                strTmp1 = "INSERT INTO [tblAccounts] " & _
                    "([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) " & _
                    "VALUES(" & tLID & ",'" & InvNo & "','" & VchType & "','" & dtpDate.Value.Date & "'," & _
                    CrLID & ",'Cr'," & DrLID & ",'To Sales,Other Expense','" & LName & "'," & _
                    Val(txtOtherExpense.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & _
                    ID & ",1)"

                strSql += strTmp1 & vbNewLine
                tLID += 1
            End If

        Catch ex As Exception
            ' Any failure shows its message. Statements appended before the failure remain in
            ' strSql.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        NewEntry()
    End Sub

    ''' <summary>
    ''' Toggles the print design group box between shown and hidden.
    ''' </summary>
    Private Sub btnPrintSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If gbxPrintDesign.Visible = False Then
            gbxPrintDesign.Visible = True
        Else
            gbxPrintDesign.Visible = False
        End If
    End Sub

    Private Sub btnPrintDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintDesign.Click
        ' Saves the chosen scheme under the key VchType + "_CURRENT PRINTSCHEME" and caches it in
        ' PrintScheme. Only the three names below open a print form; any other text is just saved.
        SetSettings(VchType + "_CURRENT PRINTSCHEME", cboPrintScheme.Text)
        PrintScheme = cboPrintScheme.Text

        'Print Form
        If cboPrintScheme.Text = "Thermal Print" Then

            ' Each print form is docked in frmMain and given this form through LoadWindow before
            ' being shown and brought to front.
            frmRollPrint.MdiParent = frmMain
            frmRollPrint.LoadWindow(Me, "Thermal Print", "")
            frmRollPrint.Show()
            frmRollPrint.Activate()
        End If
        If cboPrintScheme.Text = "STANDARD" Then
            frmSTDPrint.MdiParent = frmMain
            frmSTDPrint.LoadWindow(Me, "STANDARD", "")
            frmSTDPrint.Show()
            frmSTDPrint.Activate()
        End If

        If cboPrintScheme.Text = "Line Print" Then
            frmLinePrint.MdiParent = frmMain
            frmLinePrint.LoadWindow(Me)
            frmLinePrint.Show()
            frmLinePrint.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Replaces a setting by deleting every row with the key and then inserting one row. Quotes are
    ''' doubled in key and value. If the insert fails, the delete has already run, so the key is
    ''' left absent and only a message is shown.
    ''' </summary>
    Sub SetSettings(ByVal KeyName As String, ByVal KeyValue As String)
        Try
            obj.ExecuteQuery("DELETE FROM [tblSettings] WHERE [KeyName]='" & Replace(KeyName, "'", "''") & "'")
            obj.ExecuteQuery("INSERT INTO [tblSettings]([KeyName],[KeyValue]) VALUES ('" & Replace(KeyName, "'", "''") & "','" & Replace(KeyValue, "'", "''") & "')")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
