Public Class frmReports
    Dim obj As New clsdbConnect("")
    Dim SQL As String
    Dim Caption As String
    Dim Cols As String
    Dim Extra As String

    ''' <summary>
    ''' Runs the query and shows its rows under the caption. The caller then sets MdiParent and
    ''' shows the form; calling it again on an open window refreshes it. Cols and Extra are kept
    ''' as given (their meaning is not known from the callers).
    ''' </summary>
    Public Sub LoadWindow(ByVal _SQL As String, ByVal _Caption As String, ByVal _Cols As String, ByVal _Extra As String)
        SQL = _SQL
        Caption = _Caption
        Cols = _Cols
        Extra = _Extra
        Me.Text = Caption
        lblCaption.Text = Caption
        Try
            grd.DataSource = obj.GetDataTable(SQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub frmReports_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
