Public Class frmLogin
    ''' <summary>
    ''' The tblUser row of the user who logged in; LoadGlobals reads it.
    ''' </summary>
    Public User As DataRow
    Dim dtCompany As DataTable

    ''' <summary>
    ''' The active companies of YSGSETUP's tblCompany.
    ''' </summary>
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DBSetUp As New clsdbConnect("YSGSETUP")
        dtCompany = DBSetUp.GetDataTable("SELECT [CompanyCode],[CompanyName],[Lock] FROM [tblCompany] WHERE [Active]='True' ORDER BY [CompanyName]")
        cboCompany.Items.Clear()
        For Each dr As DataRow In dtCompany.Rows
            cboCompany.Items.Add("(" & dr("CompanyCode").ToString & ") " & dr("CompanyName").ToString)
        Next
        If cboCompany.Items.Count > 0 Then cboCompany.SelectedIndex = 0
        txtUserName.Text = ""
        txtPassword.Text = ""
        txtUserName.Select()
    End Sub

    ''' <summary>
    ''' Opens the chosen company when the user name and password match a row of its tblUser. The
    ''' rows are read without the typed text and compared here: the name in any case, the password exactly.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If cboCompany.SelectedIndex < 0 Then
            MsgBox("Please Select Company", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim dr As DataRow = dtCompany.Rows(cboCompany.SelectedIndex)
        If dr("Lock").ToString = "True" Then
            MsgBox("This Company is Locked", MsgBoxStyle.Information)
            Exit Sub
        End If
        If txtUserName.Text.Trim = "" Then
            MsgBox("Please Enter User Name", MsgBoxStyle.Information)
            txtUserName.Focus()
            Exit Sub
        End If

        Dim Code As String = dr("CompanyCode").ToString
        Dim DBName As String = "RALVOVAN" & Code
        If Code = "DEMO" Then DBName = "YSGDEMO"
        Dim db As New clsdbConnect(DBName)
        Dim dtUser As DataTable = db.GetDataTable("SELECT [UserId],[UserName],[Password],[UserGroupId],[UserGroup],[DisplayName],[Active] FROM [tblUser]")
        If dtUser.Rows.Count = 0 Then
            MsgBox("The Company's Database can not be opened", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        For Each r As DataRow In dtUser.Rows
            If String.Compare(r("UserName").ToString, txtUserName.Text.Trim, True) = 0 AndAlso r("Password").ToString = txtPassword.Text AndAlso r("Active").ToString <> "False" Then
                User = r
                Exit For
            End If
        Next
        If User Is Nothing Then
            MsgBox("Invalid User Name or Password", MsgBoxStyle.Exclamation)
            txtPassword.Text = ""
            txtPassword.Focus()
            Exit Sub
        End If

        GCompanyCode = Code
        DataBaseName = DBName
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
