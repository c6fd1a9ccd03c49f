''' <summary>
''' The "KOTWindowsPrint" kitchen ticket of the caller's KOT grid; it is only previewed.
''' Shown (default instance, after LoadWindow) it is the designer of that layout; created with New it
''' is never shown, so LoadWindow does all the setting up.
''' </summary>
Public Class frmKOTWSPrint
    Dim Caller As Object
    Dim VchType As String
    Dim Scheme As String

    Public Sub LoadWindow(ByVal _Caller As Object)
        Caller = _Caller
        Scheme = "KOTWindowsPrint"
        VchType = PrintValue(Caller, "VchType")
        PrintDesignLoad(Me, tv, txt, VchType, Scheme)
    End Sub

    Public Sub PrintPreview()
        PrintLines(PrintBuild(Caller, txt.Text, True, Nothing), PrintValue(Caller, "cboKOTPrinter", "cboPrinter"), True, True)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        PrintTemplateSave(VchType, Scheme, txt.Text)
    End Sub

    Private Sub tv_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles tv.NodeMouseClick
        PrintInsertTag(txt, e.Node)
    End Sub

    Private Sub frmKOTWSPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmKOTWSPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub
End Class
