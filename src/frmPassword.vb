Public Class frmPassword
    Dim Caller As Object
    Dim Level As Integer

    ''' <summary>
    ''' Called before ShowDialog. A correct password sets Caller.Authenticate = True; any other
    ''' ending leaves it False, whatever an earlier dialog set.
    ''' </summary>
    Public Sub LoadWindow(ByVal _Caller As Object, ByVal _Level As Integer)
        Caller = _Caller
        Level = _Level
        Caller.Authenticate = False
    End Sub

    Private Sub frmPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A dialog is a top-level window, so frmMain's position is added.
        Me.Left = frmMain.Left + frmMain.Size.Width / 2 - Me.Size.Width / 2
        Me.Top = frmMain.Top + frmMain.Size.Height / 2 - Me.Size.Height / 2
        txtPassword.Text = ""
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The password is the logged-in user's own.
        If txtPassword.Text <> "" And txtPassword.Text = Password Then
            Caller.Authenticate = True
            Me.Close()
        Else
            MsgBox("Invalid Password", MsgBoxStyle.Information)
            txtPassword.Text = ""
            txtPassword.Focus()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub txtPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            btnOK_Click(sender, e)
        End If
    End Sub
End Class
