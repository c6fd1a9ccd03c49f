''' <summary>
''' The "Thermal Print" bill, or its "KOT" copy for the kitchen printer, on an 80 mm roll.
''' Shown (default instance, after LoadWindow) it is the designer of that layout; created with New it
''' is never shown and only prints, so LoadWindow does all the setting up.
''' </summary>
Public Class frmRollPrint
    Dim Caller As Object
    Dim VchType As String
    Dim Scheme As String
    Dim PrinterName As String

    ''' <summary>
    ''' PrinterName "" means the caller's cboPrinter.
    ''' </summary>
    Public Sub LoadWindow(ByVal _Caller As Object, ByVal _Scheme As String, ByVal _PrinterName As String)
        Caller = _Caller
        Scheme = _Scheme
        VchType = PrintValue(Caller, "VchType")
        PrinterName = If(_PrinterName = "", PrintValue(Caller, "cboPrinter"), _PrinterName)
        PrintDesignLoad(Me, tv, txt, VchType, Scheme)
    End Sub

    ''' <summary>
    ''' KOTPrint is taken for the callers' sake; the scheme given to LoadWindow decides the layout.
    ''' </summary>
    Public Sub Print(Optional ByVal KOTPrint As Boolean = False)
        PrintLines(PrintBuild(Caller, txt.Text, False, Nothing), PrinterName, True, False)
    End Sub

    Public Sub PrintPreview()
        PrintLines(PrintBuild(Caller, txt.Text, False, Nothing), PrinterName, True, True)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        PrintTemplateSave(VchType, Scheme, txt.Text)
    End Sub

    Private Sub tv_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles tv.NodeMouseClick
        PrintInsertTag(txt, e.Node)
    End Sub

    Private Sub frmRollPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmRollPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub
End Class
