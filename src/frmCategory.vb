''' <summary>
''' Edits one row of tblCategories: its name, description, KOT printer, sales-item flag and active
''' flag. LoadWindow fixes the mode before Load runs. Load then fills the printer list with "NONE"
''' and the installed printers, resets the fields through NewEntry and, in edit mode, copies the
''' stored row over them. Save checks that the name is non-empty and unique, then runs an UPDATE for
''' RefId or an INSERT under a new ID from GetMaxID, with one shared parameter order. After a save
''' the form closes when it was opened for another window (tp) or for an edit; otherwise it clears
''' itself for the next new category.
''' </summary>
Public Class frmCategory
    Dim EditMode As Boolean
    Dim obj As New clsdbConnect("")
    Dim RefId As Integer
    Dim tp As Boolean
    Dim objWindow As Object = Nothing

    ''' <summary>
    ''' Must be called before Show, because Load reads EditMode and RefId. With _tp set, the saved
    ''' category is added to _objWindow.cboCategory and the form closes.
    ''' </summary>
    Public Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0, Optional ByVal _tp As Boolean = False, Optional ByVal _objWindow As Object = Nothing)
        EditMode = _EditMode
        RefId = _RefId
        tp = _tp
        objWindow = _objWindow
    End Sub

    Private Sub frmCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmCategory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres against frmMain's size without adding frmMain's own Left and Top, then shifts by
        ' fixed offsets.
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
        Try
            ' "NONE" means the category's items print on no KOT printer of their own.
            cboPrinter.Items.Clear()
            cboPrinter.Items.Add("NONE")
            For Each p As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                cboPrinter.Items.Add(p)
            Next
            ' NewEntry runs before the edit load, so with no matching row every field keeps its
            ' new-entry default.
            NewEntry()
            If EditMode = True Then
                Dim dt As DataTable = obj.GetDataTable("SELECT [Category],[Description],[Printer],[SalesItem],[Active] FROM [tblCategories] WHERE [CategoryID]=@p0", RefId)
                For Each r As DataRow In dt.Rows
                    txtCategory.Text = r("Category").ToString
                    txtDescription.Text = r("Description").ToString
                    cboPrinter.Text = r("Printer").ToString
                    ' The flags are compared as text, so a box is checked only when the stored
                    ' value reads "True".
                    chkSalesItem.Checked = (r("SalesItem").ToString = "True")
                    chkActive.Checked = (r("Active").ToString = "True")
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Public Sub NewEntry()
        txtCategory.Text = ""
        txtDescription.Text = ""
        cboPrinter.Text = "NONE"
        chkSalesItem.Checked = True
        chkActive.Checked = True
        txtCategory.Focus()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If txtCategory.Text.Trim = "" Then
                MsgBox("Please Enter Category", MsgBoxStyle.Information)
                txtCategory.Focus()
                Exit Sub
            End If
            Dim Category As String = txtCategory.Text.Trim
            Dim Printer As String = cboPrinter.Text
            ' An empty printer choice is stored as "NONE", the same value NewEntry selects.
            If Printer = "" Then Printer = "NONE"

            ' The name must be unique; an edit may keep its own name.
            If obj.isExist("SELECT [Category] FROM [tblCategories] WHERE [Category]=@p0 AND [CategoryID]<>@p1", Category, RefId) Then
                MsgBox("Category already Exist", MsgBoxStyle.Information)
                txtCategory.Focus()
                Exit Sub
            End If

            ' Both statements take the values in the same order: ID, Category, Description, Printer, SalesItem, Active.
            Dim Query As String
            Dim ID As Integer
            ' For a new entry RefId stays 0, so the uniqueness check above excludes only a row
            ' with CategoryID 0.
            If EditMode = True Then
                ID = RefId
                Query = "UPDATE [tblCategories] SET [Category]=@p1,[Description]=@p2,[Printer]=@p3,[SalesItem]=@p4,[Active]=@p5 WHERE [CategoryID]=@p0"
            Else
                ID = obj.GetMaxID("[CategoryID]", "[tblCategories]")
                Query = "INSERT INTO [tblCategories] ([CategoryID],[Category],[Description],[Printer],[SalesItem],[Active]) VALUES(@p0,@p1,@p2,@p3,@p4,@p5)"
            End If
            ' The checked flags go in as "True"/"False" text, which Load compares against; a zero
            ' row count shows the failure and keeps the form open.
            If obj.ExecuteQuery(Query, ID, Category, txtDescription.Text, Printer, chkSalesItem.Checked.ToString, chkActive.Checked.ToString) = 0 Then
                MsgBox("Category not saved", MsgBoxStyle.Information)
                Exit Sub
            End If

            If tp = True Then
                If objWindow IsNot Nothing AndAlso objWindow.IsDisposed = False Then
                    ' The new ID and name go into the calling window's cboCategory, but only while
                    ' that window is still open.
                    AddItemData(objWindow.cboCategory, ID, Category)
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

    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCategory.KeyDown, txtDescription.KeyDown, cboPrinter.KeyDown, chkSalesItem.KeyDown, chkActive.KeyDown
        SetFocus(e)
    End Sub
End Class
