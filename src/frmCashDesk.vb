Public Class frmCashDesk
    Dim obj As New clsdbConnect("")
    Dim Amount As Double
    Dim EditMode As Boolean
    Dim Mixed As Boolean
    Dim Caller As Object
    Dim Cash As Double
    Dim CardAmount As Double
    Dim UPIAmount As Double
    Dim PayMethod As String
    Dim Flag As Boolean
    Dim Loading As Boolean

    ''' <summary>
    ''' Called before ShowDialog. Mode "Card" (frmPOS passes True) splits the bill into cash, card
    ''' and UPI; "Cash" takes the tendered cash only. OK writes the caller's payment labels and
    ''' sets its done flag (frmPOS: CDNClosing, the others: isCashDesk); Cancel or Esc leaves the
    ''' flag False.
    ''' </summary>
    Public Sub LoadWindow(ByVal _Amount As Double, ByVal _EditMode As Boolean, ByVal _Mode As String, ByVal _Caller As Object, ByVal _Cash As Double, ByVal _CardAmount As Double, ByVal _Balance As Double, ByVal _UPIAmount As Double, ByVal _PayMethod As String, ByVal _Flag As Boolean)
        Amount = _Amount
        EditMode = _EditMode
        Mixed = (_Mode = "Card" Or _Mode = "True")
        Caller = _Caller
        Cash = _Cash
        CardAmount = _CardAmount
        UPIAmount = _UPIAmount
        PayMethod = _PayMethod
        Flag = _Flag
        SetFlag(False)
    End Sub

    Private Sub SetFlag(ByVal Value As Boolean)
        If TypeOf Caller Is frmPOS Then
            Caller.CDNClosing = Value
        Else
            Caller.isCashDesk = Value
        End If
    End Sub

    Private Sub frmCashDesk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then btnOK_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmCashDesk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Loading = True
            lblAmount.Text = Amount.ToString("0.00")
            If Mixed Then
                Me.Text = "Cash Desk - Mixed"
                ' The bank ledgers: ledger 4 (BANK) and the others of its account group.
                FillItemData(cboBankLedger, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [LedgerID]=4 OR [AccountGroupID]=(SELECT [AccountGroupID] FROM [tblLedger] WHERE [LedgerID]=4) ORDER BY [LedgerID]", True)
                Dim BankLedger As String = Caller.lblBankLedger.Text
                For i As Integer = 0 To cboBankLedger.Items.Count - 1
                    If cboBankLedger.Items(i).ToString = BankLedger Then cboBankLedger.SelectedIndex = i
                Next
                ' frmPOS keeps no UPI amount or pay method: its bank share is the card amount.
                cboPayMethod.Items.Clear()
                cboPayMethod.Items.Add("Cash")
                cboPayMethod.Items.Add("Card")
                If Not TypeOf Caller Is frmPOS Then cboPayMethod.Items.Add("UPI")
                txtCard.Text = CardAmount.ToString("0.00")
                txtUPI.Text = UPIAmount.ToString("0.00")
                If PayMethod = "UPI" And cboPayMethod.Items.Count > 2 Then
                    cboPayMethod.Text = "UPI"
                Else
                    cboPayMethod.Text = "Card"
                End If
                SetPayMethod()
            Else
                Me.Text = "Cash Desk"
                lblCard.Visible = False : txtCard.Visible = False
                lblUPI.Visible = False : txtUPI.Visible = False
                lblPayMethod.Visible = False : cboPayMethod.Visible = False
                lblBankLedger.Visible = False : cboBankLedger.Visible = False
                ' Cash, balance and the buttons move up into the space left.
                Dim Shift As Integer = txtCash.Top - cboPayMethod.Top
                For Each c As Control In New Control() {lblCash, txtCash, lblBalanceCaption, lblBalance, btnOK, btnCancel}
                    c.Top -= Shift
                Next
                Me.ClientSize = New Size(Me.ClientSize.Width, Me.ClientSize.Height - Shift)
            End If
            ' The tendered cash starts at what is still to pay, unless a cash figure was passed.
            If Cash > 0 Then
                txtCash.Text = Cash.ToString("0.00")
            Else
                txtCash.Text = (Amount - Val(txtCard.Text) - Val(txtUPI.Text)).ToString("0.00")
            End If
            Loading = False
            ShowBalance()
        Catch ex As Exception
            Loading = False
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        ' A dialog is a top-level window, so frmMain's position is added.
        Me.Left = frmMain.Left + frmMain.Size.Width / 2 - Me.Size.Width / 2
        Me.Top = frmMain.Top + frmMain.Size.Height / 2 - Me.Size.Height / 2
    End Sub

    Private Sub frmCashDesk_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Mixed And txtCard.Enabled Then
            txtCard.Focus()
            txtCard.SelectAll()
        ElseIf Mixed And txtUPI.Enabled Then
            txtUPI.Focus()
            txtUPI.SelectAll()
        Else
            txtCash.Focus()
            txtCash.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Only one non-cash amount is kept: Card clears UPI, UPI clears Card, Cash clears both.
    ''' </summary>
    Private Sub SetPayMethod()
        If Not Mixed Then Exit Sub
        txtCard.Enabled = (cboPayMethod.Text = "Card")
        txtUPI.Enabled = (cboPayMethod.Text = "UPI")
        If Not txtCard.Enabled Then txtCard.Text = "0.00"
        If Not txtUPI.Enabled Then txtUPI.Text = "0.00"
        cboBankLedger.Enabled = (cboPayMethod.Text <> "Cash")
    End Sub

    Private Sub cboPayMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPayMethod.SelectedIndexChanged
        If Loading Then Exit Sub
        SetPayMethod()
    End Sub

    ''' <summary>
    ''' A new card or UPI figure sets the cash to the rest of the bill; the cashier may then type
    ''' the cash actually tendered.
    ''' </summary>
    Private Sub txtCardUPI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCard.TextChanged, txtUPI.TextChanged
        If Loading Then Exit Sub
        Loading = True
        Dim Rest As Double = Amount - Val(txtCard.Text) - Val(txtUPI.Text)
        If Rest < 0 Then Rest = 0
        txtCash.Text = Rest.ToString("0.00")
        Loading = False
        ShowBalance()
    End Sub

    Private Sub txtCash_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCash.TextChanged
        If Loading Then Exit Sub
        ShowBalance()
    End Sub

    ''' <summary>
    ''' Balance is the change to return: everything tendered less the bill, e.g. bill 180, cash
    ''' 200 gives 20.
    ''' </summary>
    Private Sub ShowBalance()
        lblBalance.Text = (Val(txtCash.Text) + Val(txtCard.Text) + Val(txtUPI.Text) - Amount).ToString("0.00")
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Dim CashAmt As Double = Val(txtCash.Text)
            Dim CardAmt As Double = Val(txtCard.Text)
            Dim UPIAmt As Double = Val(txtUPI.Text)
            Dim Balance As Double = Math.Round(CashAmt + CardAmt + UPIAmt - Amount, 2)
            ' Card and UPI are booked in full against the bill, so they may not exceed it.
            If CardAmt < 0 Or UPIAmt < 0 Or CashAmt < 0 Or Math.Round(CardAmt + UPIAmt - Amount, 2) > 0 Then
                MsgBox("Card / UPI amount should not exceed the Bill Amount", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Balance < 0 Then
                MsgBox("Amount tendered is less than the Bill Amount", MsgBoxStyle.Information)
                txtCash.Focus()
                Exit Sub
            End If
            If Mixed And (CardAmt + UPIAmt) > 0 And cboBankLedger.SelectedItem Is Nothing Then
                MsgBox("Please Select Bank Ledger", MsgBoxStyle.Information)
                Exit Sub
            End If

            Caller.lblCash.Text = CashAmt.ToString("0.00")
            Caller.lblBalance.Text = Balance.ToString("0.00")
            If TypeOf Caller Is frmPOS Then
                Caller.lblCardAmount.Text = (CardAmt + UPIAmt).ToString("0.00")
            Else
                Caller.lblCardAmount.Text = CardAmt.ToString("0.00")
                Caller.lblUPIAmount.Text = UPIAmt.ToString("0.00")
                If Mixed Then
                    Caller.lblPayMethod.Text = cboPayMethod.Text
                Else
                    Caller.lblPayMethod.Text = "Cash"
                End If
            End If
            If Mixed And (CardAmt + UPIAmt) > 0 Then
                Caller.lblBankLedger.Text = cboBankLedger.Text
                Caller.lblBankLedger.Tag = DirectCast(cboBankLedger.SelectedItem, ValueDescriptionPair).Value.ToString
            End If
            SetFlag(True)
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCard.KeyDown, txtUPI.KeyDown, cboPayMethod.KeyDown, cboBankLedger.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' Enter in the cash box accepts the payment.
    ''' </summary>
    Private Sub txtCash_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCash.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            btnOK_Click(sender, e)
        End If
    End Sub

    Private Sub Amount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCash.KeyPress, txtCard.KeyPress, txtUPI.KeyPress
        ' The text as it would read with the key typed over the selection must stay numeric.
        Dim t As TextBox = sender
        Dim s As String = t.Text.Remove(t.SelectionStart, t.SelectionLength).Insert(t.SelectionStart, e.KeyChar)
        If Not (IsNumeric(s) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub
End Class
