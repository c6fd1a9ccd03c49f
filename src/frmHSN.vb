Public Class frmHSN
    Dim EditMode As Boolean
    Dim obj As New clsdbConnect("")
    Dim RefId As Integer
    Dim tp As Boolean
    Dim objWindow As Object = Nothing

    ''' <summary>
    ''' Must be called before Show, because Load reads EditMode and RefId. With _tp set, the saved
    ''' HSN code is added to _objWindow.cboHSN (which then loads its tax rates) and the form closes.
    ''' </summary>
    Public Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0, Optional ByVal _tp As Boolean = False, Optional ByVal _objWindow As Object = Nothing)
        EditMode = _EditMode
        RefId = _RefId
        tp = _tp
        objWindow = _objWindow
    End Sub

    Private Sub frmHSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmHSN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
        Try
            NewEntry()
            If EditMode = True Then
                Dim dt As DataTable = obj.GetDataTable("SELECT [HSNCode],[IGSTPer],[SGSTPer],[CGSTPer],[CessPer],[CCessPer],[Active] FROM [tblHSN] WHERE [HSNID]=@p0", RefId)
                For Each r As DataRow In dt.Rows
                    txtHSNCode.Text = r("HSNCode").ToString
                    txtIGST.Text = Val(r("IGSTPer").ToString)
                    ' IGST's TextChanged splits it into halves; the stored CGST/SGST win.
                    txtCGST.Text = Val(r("CGSTPer").ToString)
                    txtSGST.Text = Val(r("SGSTPer").ToString)
                    txtCess.Text = Val(r("CessPer").ToString)
                    txtCCess.Text = Val(r("CCessPer").ToString)
                    chkActive.Checked = (r("Active").ToString = "True")
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Public Sub NewEntry()
        txtHSNCode.Text = ""
        txtIGST.Text = "0"
        txtCGST.Text = "0"
        txtSGST.Text = "0"
        txtCess.Text = "0"
        txtCCess.Text = "0"
        chkActive.Checked = True
        txtHSNCode.Focus()
    End Sub

    ''' <summary>
    ''' GST % is the IGST rate; within the state it is split equally into CGST and SGST, e.g. 18
    ''' gives 9 + 9.
    ''' </summary>
    Private Sub txtIGST_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIGST.TextChanged
        txtCGST.Text = Val(txtIGST.Text) / 2
        txtSGST.Text = Val(txtIGST.Text) / 2
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If txtHSNCode.Text.Trim = "" Then
                MsgBox("Please Enter HSN Code", MsgBoxStyle.Information)
                txtHSNCode.Focus()
                Exit Sub
            End If
            Dim HSNCode As String = txtHSNCode.Text.Trim

            ' The code must be unique; an edit may keep its own code.
            If obj.isExist("SELECT [HSNCode] FROM [tblHSN] WHERE [HSNCode]=@p0 AND [HSNID]<>@p1", HSNCode, RefId) Then
                MsgBox("HSN Code already Exist", MsgBoxStyle.Information)
                txtHSNCode.Focus()
                Exit Sub
            End If

            ' GSTPer holds the IGST rate, as UpdateDB fills it ([GSTPer]=[IGSTPer]).
            ' Both statements take the values in the same order: ID, HSNCode, IGST, SGST, CGST, Cess, CCess, Active.
            Dim Query As String
            Dim ID As Integer
            If EditMode = True Then
                ID = RefId
                Query = "UPDATE [tblHSN] SET [HSNCode]=@p1,[IGSTPer]=@p2,[SGSTPer]=@p3,[CGSTPer]=@p4,[CessPer]=@p5,[CCessPer]=@p6,[GSTPer]=@p2,[Active]=@p7 WHERE [HSNID]=@p0"
            Else
                ID = obj.GetMaxID("[HSNID]", "[tblHSN]")
                Query = "INSERT INTO [tblHSN] ([HSNID],[HSNCode],[IGSTPer],[SGSTPer],[CGSTPer],[CessPer],[CCessPer],[GSTPer],[Active]) VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p2,@p7)"
            End If
            If obj.ExecuteQuery(Query, ID, HSNCode, Val(txtIGST.Text), Val(txtSGST.Text), Val(txtCGST.Text), Val(txtCess.Text), Val(txtCCess.Text), chkActive.Checked.ToString) = 0 Then
                MsgBox("HSN not saved", MsgBoxStyle.Information)
                Exit Sub
            End If

            If tp = True Then
                If objWindow IsNot Nothing AndAlso objWindow.IsDisposed = False Then
                    AddItemData(objWindow.cboHSN, ID, HSNCode)
                End If
                Me.Close()
            ElseIf EditMode = True Then
                Me.Close()
            Else
                NewEntry()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHSNCode.KeyDown, txtIGST.KeyDown, txtCGST.KeyDown, txtSGST.KeyDown, txtCess.KeyDown, txtCCess.KeyDown, chkActive.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' Rate boxes take only text that stays numeric, and Backspace.
    ''' </summary>
    Private Sub Rate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIGST.KeyPress, txtCGST.KeyPress, txtSGST.KeyPress, txtCess.KeyPress, txtCCess.KeyPress
        ' The text as it would read with the key typed over the selection must stay numeric.
        Dim t As TextBox = sender
        Dim s As String = t.Text.Remove(t.SelectionStart, t.SelectionLength).Insert(t.SelectionStart, e.KeyChar)
        If Not (IsNumeric(s) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub
End Class
