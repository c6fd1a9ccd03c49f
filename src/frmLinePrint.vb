''' <summary>
''' The "Line Print" bill: the layout filled in as plain text and sent raw to the caller's cboPrinter.
''' Shown (default instance, after LoadWindow) it is the designer of that layout; created with New it
''' is never shown and only prints, so LoadWindow does all the setting up.
''' </summary>
Public Class frmLinePrint
    Dim Caller As Object
    Dim VchType As String
    Dim Scheme As String

    Public Sub LoadWindow(ByVal _Caller As Object)
        Caller = _Caller
        Scheme = "Line Print"
        VchType = PrintValue(Caller, "VchType")
        PrintDesignLoad(Me, tv, txt, VchType, Scheme)
    End Sub

    Public Sub Print()
        Dim FilePath As String = IO.Path.Combine(IO.Path.GetTempPath(), "LinePrint.txt")
        ' Line printers want CR LF at each line end.
        IO.File.WriteAllText(FilePath, String.Join(vbCrLf, PrintBuild(Caller, txt.Text, False, Nothing)) & vbCrLf)
        Dim clsLine As New clsLinePrinter
        clsLine.BillPrint(PrintValue(Caller, "cboPrinter"), FilePath)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        PrintTemplateSave(VchType, Scheme, txt.Text)
    End Sub

    Private Sub tv_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles tv.NodeMouseClick
        PrintInsertTag(txt, e.Node)
    End Sub

    Private Sub frmLinePrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLinePrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub
End Class
