''' <summary>
''' Adds or edits one row of tblArea. LoadWindow sets the mode, the AreaID and the calling window
''' before Show. Load clears the fields and, when editing, fills them from that row. Save checks
''' that the name is unused and then inserts the row under the next free AreaID or updates it.
''' Afterwards the form hands the new area to the caller's cboArea and closes, closes after an edit,
''' or clears itself for another new area; F2 saves and Escape closes.
''' </summary>
Public Class frmArea
    Dim EditMode As Boolean
    Dim obj As New clsdbConnect("")
    Dim RefId As Integer
    Dim tp As Boolean
    Dim objWindow As Object = Nothing

    ''' <summary>
    ''' Must be called before Show, because Load reads EditMode and RefId. With _tp set, the saved
    ''' area is added to _objWindow.cboArea and the form closes.
    ''' </summary>
    Public Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0, Optional ByVal _tp As Boolean = False, Optional ByVal _objWindow As Object = Nothing)
        EditMode = _EditMode
        RefId = _RefId
        tp = _tp
        objWindow = _objWindow
    End Sub

    Private Sub frmArea_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmArea_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
        Try
            ' NewEntry runs first so that a new area starts blank and active; when editing, the
            ' row's values then overwrite these defaults, and an AreaID with no row leaves them
            ' blank.
            NewEntry()
            If EditMode = True Then
                Dim dt As DataTable = obj.GetDataTable("SELECT [Area],[Description],[Active] FROM [tblArea] WHERE [AreaID]=@p0", RefId)
                For Each r As DataRow In dt.Rows
                    txtArea.Text = r("Area").ToString
                    txtDescription.Text = r("Description").ToString
                    ' Active is stored as the text 'True'/'False', the same form that
                    ' chkActive.Checked.ToString writes on save.
                    chkActive.Checked = (r("Active").ToString = "True")
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Public Sub NewEntry()
        txtArea.Text = ""
        txtDescription.Text = ""
        chkActive.Checked = True
        txtArea.Focus()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If txtArea.Text.Trim = "" Then
                MsgBox("Please Enter Area", MsgBoxStyle.Information)
                txtArea.Focus()
                Exit Sub
            End If
            Dim Area As String = txtArea.Text.Trim

            ' The name must be unique; an edit may keep its own name.
            If obj.isExist("SELECT [Area] FROM [tblArea] WHERE [Area]=@p0 AND [AreaID]<>@p1", Area, RefId) Then
                MsgBox("Area already Exist", MsgBoxStyle.Information)
                txtArea.Focus()
                Exit Sub
            End If

            ' Both statements take the values in the same order: ID, Area, Description, Active.
            Dim Query As String
            Dim ID As Integer
            If EditMode = True Then
                ID = RefId
                Query = "UPDATE [tblArea] SET [Area]=@p1,[Description]=@p2,[Active]=@p3 WHERE [AreaID]=@p0"
            Else
                ' GetMaxID gives MAX(AreaID)+1: with IDs 1 to 4 the new area gets 5, and an empty
                ' table gives 1.
                ID = obj.GetMaxID("[AreaID]", "[tblArea]")
                Query = "INSERT INTO [tblArea] ([AreaID],[Area],[Description],[Active]) VALUES(@p0,@p1,@p2,@p3)"
            End If
            ' ExecuteQuery gives 0 on failure and also when the UPDATE matches no row; both cases
            ' are reported as not saved.
            If obj.ExecuteQuery(Query, ID, Area, txtDescription.Text, chkActive.Checked.ToString) = 0 Then
                MsgBox("Area not saved", MsgBoxStyle.Information)
                Exit Sub
            End If

            If tp = True Then
                ' objWindow is an Object, so IsDisposed and cboArea are resolved late-bound at run
                ' time; the check skips a caller window that has closed meanwhile.
                If objWindow IsNot Nothing AndAlso objWindow.IsDisposed = False Then
                    AddItemData(objWindow.cboArea, ID, Area)
                End If
                Me.Close()
            ElseIf EditMode = True Then
                Me.Close()
            Else
                ' The form stays open for the next area, with EditMode still False and RefId still
                ' 0.
                NewEntry()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtArea.KeyDown, txtDescription.KeyDown, chkActive.KeyDown
        SetFocus(e)
    End Sub
End Class
