' Edits a receipt print template kept as plain text with angle-bracket placeholders. On load, the
' text box gets a built-in default template, which is replaced by the saved Tab_POS.txt when that
' file exists. Selecting a second-level tree node appends that node's name as a placeholder. Save
' writes the text back to the same file, and F2 and Escape give keyboard save and close.
Imports System.IO
Public Class frmTabPrintDesigner
    Dim frm
    ''' <summary>
    ''' Load and Save both build the file path from this folder, so a template is read from and
    ''' written to the same per-company location.
    ''' </summary>
    Dim Path As String = Application.StartupPath & "\Resources\" & GCompanyCode

    Private Sub frmTabPrintDesigner_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The default goes in first, so the box still holds a template when no saved file
            ' exists, because Template_Load only replaces the text if the file is found.
            Default_Template_Load()
            Dim _TemplatePath As String = Path & "\Tab_POS.txt"
            Template_Load(_TemplatePath)
            tv.ExpandAll()
            ' This root node is level 0, so the AfterSelect it raises inserts no placeholder.
            tv.SelectedNode = tv.Nodes(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Call Save()
    End Sub

    Public Sub Save()
        Try
            If IO.Directory.Exists(Path) = False Then
                ' The template is saved one line per text box line, and the existing file is
                ' overwritten.
                IO.Directory.CreateDirectory(Path)
            End If
            Dim _TemplatePath As String = Path & "\Tab_POS.txt"
            Dim sw As New StreamWriter(_TemplatePath)
            For i As Integer = 0 To txt.Lines.Count - 1
                Dim s As String = txt.Lines(i)
                sw.WriteLine(s)
            Next
            sw.Close()
            sw.Dispose()
            MessageBox.Show("The template has been saved")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Public Sub Default_Template_Load()
        Try
            txt.Text = ""
            txt.Text &= "           <Bold>DEMO COMPANY</Bold>" & Environment.NewLine
            txt.Text &= "                 Cochin,Kerala" & Environment.NewLine
            txt.Text &= "" & Environment.NewLine
            txt.Text &= "InvNo :<InvNo>    <MOP>   Date:<InvDate>" & Environment.NewLine
            txt.Text &= "-----------------------------------------------" & Environment.NewLine
            txt.Text &= "SNo Item Name         Qty   Rate  TaxAmt NetAmt" & Environment.NewLine
            txt.Text &= "-----------------------------------------------<TABLE>" & Environment.NewLine
            ' This is the row line between the TABLE markers, built from per-item placeholders.
            txt.Text &= "<S>|<IName>          |<Qty>|<Rat>|<TAmt>|<Net>" & Environment.NewLine
            txt.Text &= "-----------------------------------------------</TABLE>" & Environment.NewLine
            txt.Text &= "                     <TotQty>           <TotNet>" & Environment.NewLine
            txt.Text &= "===============================================" & Environment.NewLine
            txt.Text &= "SM:<SM>" & Environment.NewLine
            txt.Text &= "                 Grand Total : <Bold><BillAmt></Bold>" & Environment.NewLine
            txt.Text &= "<InWords>" & Environment.NewLine
            txt.Text &= "                                                " & Environment.NewLine
            txt.Text &= "        *** THANK YOU VISIT AGAIN ***           " & Environment.NewLine
        Catch ex As Exception
            ' The exception is rethrown so the Load handler shows its message.
            Throw
        End Try

    End Sub
    Public Sub Template_Load(_FilePath As String)
        Try
            If File.Exists(_FilePath) Then
                Dim srwReader() As String = File.ReadAllLines(_FilePath)
                txt.Text = ""
                For Each stItem As String In srwReader
                    txt.Text &= stItem & Environment.NewLine
                Next
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub tv_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tv.AfterSelect
        If e.Node.Level = 1 Then
            ' The placeholder is added at the end of the text, not at the caret.
            txt.Text &= "<" & e.Node.Name & ">"
        End If
    End Sub

    Private Sub frmLinePrint_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then Call Save()
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLinePrint_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The form is centred on frmMain with fixed offsets; for example, a width of 1000 and a
        ' form width of 400 give Left = 500 - 200 - 7 = 293.
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 45
    End Sub
End Class
