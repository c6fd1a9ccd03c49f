''' <summary>
''' The "Order Print" kitchen ticket (KOT) of the order on the caller's screen.
''' Shown (default instance, after LoadWindow) it is the designer of that layout; created with New it
''' is never shown and only prints, so LoadWindow does all the setting up.
''' </summary>
Public Class frmOrderPrint
    Dim Caller As Object
    Dim VchType As String
    Dim Scheme As String

    Public Sub LoadWindow(ByVal _Caller As Object)
        Caller = _Caller
        Scheme = "Order Print"
        VchType = PrintValue(Caller, "VchType")
        PrintDesignLoad(Me, tv, txt, VchType, Scheme)
    End Sub

    ''' <summary>
    ''' With category printing, frmKOTPOS fills dtKOT with one printer's lines and sets Printer before
    ''' each call; otherwise the whole KOT grid goes to the caller's KOT printer.
    ''' </summary>
    Public Sub Print()
        If GCategoryKOTPrint AndAlso TypeOf Caller Is frmKOTPOS Then
            CategoryPrint(PrintValue(Caller, "Printer"))
        Else
            PrintLines(PrintBuild(Caller, txt.Text, True, Nothing), PrintValue(Caller, "cboKOTPrinter", "cboPrinter"), True, False)
        End If
    End Sub

    ''' <summary>
    ''' The lines the caller has put in dtKOT, to the given printer.
    ''' </summary>
    Public Sub CategoryPrint(ByVal PrinterName As String)
        PrintLines(PrintBuild(Caller, txt.Text, True, Caller.dtKOT), PrinterName, True, False)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        PrintTemplateSave(VchType, Scheme, txt.Text)
    End Sub

    Private Sub tv_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles tv.NodeMouseClick
        PrintInsertTag(txt, e.Node)
    End Sub

    Private Sub frmOrderPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmOrderPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub
End Class
