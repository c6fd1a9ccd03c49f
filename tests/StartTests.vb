''' <summary>
''' Checks the program's start: the setup and demo databases restored on the server, the demo
''' company logged in as admin within its financial year, and a second StartUp leaving existing data
''' alone. It also checks a refused login and a main window built to the settings.
''' </summary>
<Collection("Program")>
Public Class StartTests
    <Fact>
    Public Sub RestoresTheShippedDatabasesOnceAndLogsInToDemo()
        ' Reads the database names straight from the server.
        Dim names = New clsServerConnect().GetDataTable("SELECT DB_NAME(database_id) AS [Database] FROM sys.databases").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToList()
        Assert.Contains("YSGSETUP", names)
        Assert.Contains("YSGDEMO", names)
        Assert.True(File.Exists(Path.Combine(ProgramFixture.Res, "dbLog.txt")))
        Assert.Equal("YSGDEMO", DataBaseName)
        Assert.Equal("admin", UserName)
        Assert.Equal("ADMIN", UserGroup)
        Assert.Equal("DEMO", GCompanyCode)
        Assert.True(LoginDate >= FyStartDate AndAlso LoginDate <= FyEndDate)

        ' A second start restores nothing: a row added since stays.
        Dim db As New clsdbConnect("YSGSETUP")
        ' A changed company name survives the second StartUp, which shows nothing was restored
        ' again; the old name is then put back.
        db.ExecuteQuery("UPDATE [tblCompany] SET [CompanyName]='DEMO CO' WHERE [CompanyCode]='DEMO'")
        StartUp()
        Assert.Equal("DEMO CO", db.GetValue("SELECT [CompanyName] FROM [tblCompany] WHERE [CompanyCode]='DEMO'"))
        db.ExecuteQuery("UPDATE [tblCompany] SET [CompanyName]='DEMO COMPANY' WHERE [CompanyCode]='DEMO'")
    End Sub

    <Fact>
    Public Sub AWrongPasswordIsRefused()
        Ui.Messages.Clear()
        Dim f = Ui.Login("DEMO", "admin", "wrong")
        Assert.Null(f.User)
        ' A refused login gets no user and does not close with OK.
        Assert.NotEqual(DialogResult.OK, f.DialogResult)
        Assert.Contains("Invalid User Name or Password", Ui.Messages)
        f.Close()
    End Sub

    <Fact>
    Public Sub TheMainWindowFollowsTheSettings()
        Assert.True(Ui.Main.IsMdiContainer)
        Assert.Equal(GPOS, Ui.Main.POSToolStripMenuItem.Available)
        Assert.False(Ui.Main.DebitNoteToolStripMenuItem.Available)
    End Sub
End Class
