Imports System.IO

Public Class frmServer
    Dim Saved As Boolean

    Private Sub frmServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDataSource.Text = "127.0.0.1"
        cboServerModel.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Writes Resources\ServerName.ini in the two lines SetDataSource reads: the data source, then
    ''' SERVER or CLIENT.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtDataSource.Text.Trim = "" Then
            MsgBox("Please Enter Data Source", MsgBoxStyle.Information)
            txtDataSource.Focus()
            Exit Sub
        End If
        Try
            Dim str As StreamWriter = New StreamWriter(Application.StartupPath & "\Resources\ServerName.ini")
            str.WriteLine(txtDataSource.Text.Trim)
            str.WriteLine(cboServerModel.Text)
            str.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        DataSource = txtDataSource.Text.Trim
        ServerModel = cboServerModel.Text
        Saved = True
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmServer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Without a server the program cannot go on, so closing the dialog without OK ends it.
    ''' </summary>
    Private Sub frmServer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not Saved Then End
    End Sub
End Class
