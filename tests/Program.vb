Imports System.Reflection

''' <summary>
''' The program's start as MyApplication_Startup runs it (server file, StartUp with its restore,
''' login to DEMO as admin, LoadGlobals, UpdateDB), on the tests' own fresh stand-in server
''' (127.0.0.1, port TRADER_DB_PORT or 3317, started by tests/run.sh). Every test class shares it.
''' </summary>
Public Class ProgramFixture
    Public Shared ReadOnly Res As String = Path.Combine(Application.StartupPath, "Resources")

    Public Sub New()
        Ui.Start()
        Directory.CreateDirectory(Res)
        File.WriteAllLines(Path.Combine(Res, "ServerName.ini"), {"127.0.0.1," & If(Environment.GetEnvironmentVariable("TRADER_DB_PORT"), "3317"), "SERVER"})
        File.Delete(Path.Combine(Res, "dbLog.txt"))
        StartUp()
        Dim login As frmLogin = Ui.Login("DEMO", "admin", "admin")
        LoadGlobals(login.User)
        UpdateDB(False, "", True)
        Ui.Main.Show()
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

''' <summary>
''' Answers the program's modal windows while a test runs: message boxes (their texts are kept in
''' Messages) get Answer, input boxes their default, other dialogs the test's OnDialog; the newest
''' modal window first.
''' </summary>
Public Module Ui
    Public Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.Yes
    Public OnDialog As Action(Of Form)
    Private WithEvents Tick As Timer

    Public Sub Start()
        If Tick IsNot Nothing Then Exit Sub
        Tick = New Timer With {.Interval = 50}
        Tick.Start()
    End Sub

    Private Sub Tick_Tick(sender As Object, e As EventArgs) Handles Tick.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Answer
            ElseIf f.GetType() Is GetType(Form) Then
                f.DialogResult = DialogResult.OK
            ElseIf OnDialog IsNot Nothing Then
                Dim a As Action(Of Form) = OnDialog
                OnDialog = Nothing
                a(f)
            End If
            Exit For
        Next
    End Sub

    ''' <summary>The program's own instance of a form, as its code names it (frmMain, frmBatchSearch...).</summary>
    Public ReadOnly Property Forms As Object
        Get
            Return Trader.My.MyProject.Forms
        End Get
    End Property

    Public ReadOnly Property Main As frmMain
        Get
            Return Trader.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>The child window of type T that the action opens.</summary>
    Public Function Opened(Of T As Form)(action As Action) As T
        Dim before = Main.MdiChildren.ToList()
        action()
        Pump()
        Return Main.MdiChildren.OfType(Of T)().First(Function(f) Not before.Contains(f))
    End Function

    ''' <summary>A name no other test uses.</summary>
    Public Function Unique(prefix As String) As String
        Return prefix & (DateTime.Now.Ticks Mod 1000000000).ToString()
    End Function

    ''' <summary>Lets the window's queued events run, as the user's pause would.</summary>
    Public Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Characters typed by the user: each goes to the focused control as the window's message loop
    ''' hands it on, first to PreProcessControlMessage (where a form takes its menu mnemonics), then,
    ''' unless that took it, to the control itself.
    ''' </summary>
    Public Sub Type(text As String)
        For Each c As Char In text
            Dim target As Control = Main
            Do
                Dim child = target.Controls.Cast(Of Control).FirstOrDefault(Function(x) x.ContainsFocus)
                If child Is Nothing Then Exit Do
                target = child
            Loop
            Dim m = Message.Create(target.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)
            If target.PreProcessControlMessage(m) <> PreProcessControlState.MessageProcessed Then
                target.GetType().GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {m})
            End If
            Pump()
        Next
    End Sub

    ''' <summary>The login dialog, filled in and confirmed as the user does.</summary>
    Public Function Login(company As String, user As String, password As String) As frmLogin
        Dim f As New frmLogin
        f.Show()
        f.cboCompany.SelectedIndex = f.cboCompany.FindString("(" & company & ")")
        f.txtUserName.Text = user
        f.txtPassword.Text = password
        f.btnOK.PerformClick()
        Pump()
        Return f
    End Function

    ''' <summary>A private member of a form, read as the form's own code reads it.</summary>
    Public Function Field(Of T)(o As Object, name As String) As T
        Return CType(o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(o), T)
    End Function

    ''' <summary>Runs a private handler of a form, as its control's event would.</summary>
    Public Sub Raise(o As Object, handler As String, ParamArray args() As Object)
        o.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(o, args)
    End Sub

    ''' <summary>The rows of a query on the current company's database.</summary>
    Public Function Rows(sql As String, ParamArray values() As Object) As DataRow()
        Return New clsdbConnect("").GetDataTable(sql, values).Rows.Cast(Of DataRow).ToArray()
    End Function

    ''' <summary>The folder where the printer stand-in (the cups-pdf queue "PDF") writes each printout.</summary>
    Public Const PdfDir As String = "/var/spool/cups-pdf/PDF"

    ''' <summary>The first whole PDF printed since the folder held the files before; Nothing after 20 s.</summary>
    Public Function NewPdf(before As String()) As String
        Dim until As Date = Now.AddSeconds(20)
        Do While Now < until
            For Each f As String In Directory.GetFiles(PdfDir).Except(before)
                If File.ReadAllText(f).TrimEnd().EndsWith("%%EOF") Then Return f
            Next
            Pump()
            Threading.Thread.Sleep(200)
        Loop
        Return Nothing
    End Function

    ''' <summary>One value from the current company's database.</summary>
    Public Function Value(sql As String) As String
        Return New clsdbConnect("").GetValue(sql)
    End Function
End Module
