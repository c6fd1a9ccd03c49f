''' <summary>
''' Windows form for creating or editing an item master row, along with the category, manufacturer,
''' opening-stock and batch rows that go with it. LoadWindow must run before the form is shown,
''' because Load reads EditMode, RefId, tp and objWindow to fill the combos and, when editing, to
''' load the item and its summed opening stock. Saving, from the button or F2, validates the fields,
''' adds any missing category or manufacturer, then writes the item and replaces its opening-stock
''' row. When adding with a non-Normal barcode type, it also adds a batch row. It then either calls
''' ThirdParty on objWindow and closes, or resets for the next entry. Choosing an HSN pulls in tax
''' percentages, and the two percent boxes derive the sale rate and the MRP.
''' </summary>
Public Class frmItem
#Region "Variable Declaration"
    ''' <summary>
    ''' Selects UPDATE of ItemID RefId versus INSERT of a new item, the permission level checked on
    ''' save, and whether the image group is usable.
    ''' </summary>
    Dim EditMode As Boolean
    Dim obj As New clsdbConnect("")
    ''' <summary>
    ''' When editing, this is the ItemID being edited. When adding, save replaces it with the new
    ''' ID, which then keys the stock history row, the batch row and the image file name.
    ''' </summary>
    Dim RefId As Integer
    ''' <summary>
    ''' When True, a successful save calls ThirdParty on objWindow with the item code before
    ''' closing; only LoadWindow sets it.
    ''' </summary>
    Dim tp As Boolean
    ''' <summary>
    ''' Declared as Object, so IsDisposed and ThirdParty are bound late, at run time.
    ''' </summary>
    Dim objWindow As Object = Nothing
    ''' <summary>
    ''' Tracks the form width: False means 385 wide, True means 745 wide.
    ''' </summary>
    Dim Expand As Boolean
#End Region

#Region "Form Level Events"

    ''' <summary>
    ''' Form-level keys from child controls only reach this handler when the form's KeyPreview is
    ''' on.
    ''' </summary>
    Private Sub frmItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Starts collapsed, which matches Expand's initial False.
            Me.Size = New Size(385, Me.Height)
            ' Defaults are set first; in edit mode the values loaded below overwrite them.
            NewEntry()
            chkExpiry.Visible = GExpiry

            FillItemData(cboCategory, "SELECT [CategoryID],[Category] FROM [tblCategories] ORDER BY [CategoryID]", True)
            FillItemData(cboMnf, "SELECT [MnfID],[Mnf] FROM [tblMnf] ORDER BY [MnfID]", True)
            FillItemData(cboHSN, "SELECT [HSNID],[HSNCode] FROM [tblHSN] ORDER BY [HSNID]", True)
            ' The image is saved under a name built from RefId, so this group is only enabled for
            ' an item that already exists.
            gbImage.Enabled = EditMode
            cboBarcodeType.SelectedIndex = 0
            ' With BarCode on, opening stock can't be typed here; with it off, the batch fields
            ' are disabled instead.
            If BarCode = True Then
                txtOpStock.Enabled = False
            Else
                gbBatch.Enabled = False
            End If

            If EditMode = True Then

                ' Combos are set by Text, so a loaded value shows as selected only if it matches
                ' an entry FillItemData put in the list.
                Dim str As String = " SELECT [ItemCode],[ItemName],[CategoryID],[Category],[Description],[MRP],[SRate],[PRate],[HSNCode],[IGST],[CGST],[SGST],[Cess],[CCess],[ItemType],[Unit],[Rack],[RawMaterial],[Expiry],[ROL],[MnfID],[Mnf],[BarcodeType],[BatchCode],[PLUNo],[SIncl],[PIncl],[BestByDate],[Active]" & _
                                    " FROM [tblItemMaster] WHERE [ItemID] =" & RefId
                Dim dt As DataTable = obj.GetDataTable(str)
                For Each r As Object In dt.Rows
                    txtItemName.Text = r.Item("ItemName").ToString
                    txtItemCode.Text = r.Item("ItemCode").ToString
                    cboCategory.Text = r.Item("Category").ToString
                    txtDescription.Text = r.Item("Description").ToString
                    txtMRP.Text = r.Item("MRP").ToString
                    txtSRate.Text = r.Item("SRate").ToString
                    txtPRate.Text = r.Item("PRate").ToString
                    ' The tax boxes are assigned after the HSN text. If that change fires
                    ' cboHSN_SelectedIndexChanged, the item's stored rates overwrite the HSN
                    ' defaults, not the other way round.
                    cboHSN.Text = r.Item("HSNCode").ToString
                    txtIGST.Text = r.Item("IGST").ToString
                    txtCGST.Text = r.Item("CGST").ToString
                    txtSGST.Text = r.Item("SGST").ToString
                    txtCess.Text = r.Item("Cess").ToString
                    txtCCess.Text = r.Item("CCess").ToString
                    cboItemType.Text = r.Item("ItemType").ToString
                    cboUnit.Text = r.Item("Unit").ToString
                    txtRack.Text = r.Item("Rack").ToString
                    txtROL.Text = r.Item("ROL").ToString
                    cboMnf.Text = r.Item("Mnf").ToString
                    ' Checked is assigned from a string, so these columns must hold text that VB
                    ' can convert to Boolean. Otherwise the conversion throws and the Catch shows
                    ' the message, leaving later fields unfilled.
                    chkSales.Checked = r.Item("SIncl").ToString
                    chkPurchase.Checked = r.Item("PIncl").ToString
                    chkRawMaterial.Checked = r.Item("RawMaterial").ToString
                    chkExpiry.Checked = r.Item("Expiry").ToString
                    cboBarcodeType.Text = r.Item("BarcodeType").ToString
                    txtBatchCode.Text = r.Item("BatchCode").ToString
                    txtPLUNo.Text = r.Item("PLUNo").ToString
                    chkStatus.Checked = r.Item("Active").ToString
                    ' A null best-by date leaves the box blank, as NewEntry set it.
                    If IsDBNull(r("BestByDate")) = False Then
                        txtBestByDate.Text = r.Item("BestByDate").ToString
                    End If
                Next

                ' Adds up every Opening row for this item. With no such rows SUM yields NULL,
                ' ToString gives an empty string, and Val turns that into 0.
                Dim sql As String = "SELECT SUM([QtyIN]) AS [Opening] FROM [tblStockHistory] WHERE [VchType]='Opening' AND [RefId]=" & RefId
                Dim dtq As DataSet = obj.ExcuteSelectQuery(sql)
                For Each r As Object In dtq.Tables(0).Rows
                    txtOpStock.Text = Val(r.Item("Opening").ToString())
                Next
            End If
        Catch ex As Exception
            ' On any failure the form stays open, with whatever had loaded so far.
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Doubles single quotes so text can sit inside a quoted SQL literal, for example O'Brien
    ''' becomes O''Brien. Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Order of work: permission, required fields, uniqueness checks, missing lookups, item write,
    ''' opening stock, batch, then close or reset.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Try
            If EditMode = True Then
                ' Editing passes level 2 and adding passes level 1; a False result aborts before
                ' anything is written.
                If CheckPermission("Item", 2, True) = False Then
                    Exit Sub
                End If
            Else
                If CheckPermission("Item", 1, True) = False Then
                    Exit Sub
                End If
            End If

            ' Required fields are checked in order; the first empty one shows a message and stops
            ' the save.
            If txtItemName.Text = "" Then
                MsgBox("Please Enter Item Name", MsgBoxStyle.Information)
                Exit Sub
            End If

            If txtItemCode.Text = "" Then
                MsgBox("Please Enter Item Code", MsgBoxStyle.Information)
                Exit Sub
            End If

            If cboCategory.Text = "" Then
                MsgBox("Please Select Any Category", MsgBoxStyle.Information)
                Exit Sub
            End If
            If cboMnf.Text = "" Then
                MsgBox("Please Select Any Manufacturer", MsgBoxStyle.Information)
                Exit Sub
            End If

            If cboHSN.Text = "" Then
                MsgBox("Please Select Any HSN", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim Query As String
            Dim isSuccess As Boolean

            If EditMode = False Then

                ' A batch code is required and checked for duplicates only when adding with
                ' BarCode on and a type other than Normal.
                If BarCode = True Then
                    If cboBarcodeType.Text <> "Normal" Then
                        If txtBatchCode.Text = "" Then
                            MessageBox.Show("Please Enter Batch Code")
                            Exit Sub
                        End If
                        ' Any nonzero result from isBatchExist counts as an existing batch.
                        Dim bid As Integer = obj.isBatchExist(txtBatchCode.Text)
                        If bid <> 0 Then
                            MessageBox.Show("BatchCode already Exist")
                            Exit Sub
                        End If
                    End If
                End If

            End If

            If EditMode = True Then

            Else
                ' Item code uniqueness is only checked when adding; an edit may change the code
                ' without this check.
                If obj.isExist("SELECT [ItemCode] FROM [tblItemMaster] WHERE [ItemCode] ='" & SqlText(txtItemCode.Text) & "'") = True Then
                    MsgBox("ItemCode already Exist")
                    Exit Sub
                End If
            End If

            ' A typed category that isn't in the table is inserted in upper case. The combo is
            ' then refilled and its text reset to the upper-cased value, so the DirectCast of
            ' SelectedItem further down finds a ValueDescriptionPair.
            If obj.isExist("SELECT [Category] FROM [tblCategories] WHERE [Category] ='" & SqlText(cboCategory.Text) & "'") = False Then
                Dim cid As Integer = obj.GetMaxID("[CategoryID]", "[tblCategories]")
                Query = "INSERT INTO [tblCategories] ([CategoryID],[Category],[Description],[Printer],[SalesItem],[Active]) VALUES(" & cid & ",'" & SqlText(cboCategory.Text.ToUpper) & "','','NONE','True','True')"
                Dim temp As String = cboCategory.Text
                If obj.ExecuteQuery(Query) Then
                    FillItemData(cboCategory, "SELECT [CategoryID],[Category] FROM [tblCategories]", True)
                    cboCategory.Text = temp.ToUpper
                End If
            End If

            ' Same handling as for categories: a manufacturer typed but not found is added in
            ' upper case and reselected.
            If obj.isExist("SELECT [Mnf] FROM [tblMnf] WHERE [Mnf] ='" & SqlText(cboMnf.Text) & "'") = False Then
                Dim mid As Integer = obj.GetMaxID("[MnfId]", "[tblMnf]")
                Query = "INSERT INTO [tblMnf]([MnfId],[Mnf],[Description],[Active]) VALUES(" & mid & ",'" & SqlText(cboMnf.Text.ToUpper) & "','','True')"
                Dim temp As String = cboMnf.Text
                If obj.ExecuteQuery(Query) Then
                    FillItemData(cboMnf, "SELECT [MnfID],[Mnf] FROM [tblMnf]", True)
                    cboMnf.Text = temp.ToUpper
                End If
            End If

            If EditMode = True Then
                ' HSN gets no such auto-insert, so its text must match a listed entry; otherwise
                ' SelectedItem is Nothing and reading Value throws into the Catch. Numbers go
                ' through Val, so "12abc" is stored as 12 and blank as 0. Check boxes are written
                ' as the text True or False.
                Query = "UPDATE [tblItemMaster] SET [ItemCode] = N'" & SqlText(txtItemCode.Text) & "',[ItemName] =N'" & SqlText(txtItemName.Text) & "',[CategoryID] = " & DirectCast(cboCategory.SelectedItem, ValueDescriptionPair).Value & ",[Category]='" & SqlText(cboCategory.Text) & "'" & _
                            ",[Description] = N'" & SqlText(txtDescription.Text) & "',[MRP] =" & Val(txtMRP.Text) & ",[SRate] = " & Val(txtSRate.Text) & ",[PRate] =" & Val(txtPRate.Text) & _
                            ",[HSNId]=" & DirectCast(cboHSN.SelectedItem, ValueDescriptionPair).Value & ",[HSNCode]='" & SqlText(cboHSN.Text) & "'" & _
                            ",[MnfID] =" & DirectCast(cboMnf.SelectedItem, ValueDescriptionPair).Value & ",[Mnf]='" & SqlText(cboMnf.Text) & "'" & _
                            ",[IGST]=" & Val(txtIGST.Text) & ",[CGST]=" & Val(txtCGST.Text) & ",[SGST]=" & Val(txtSGST.Text) & ",[Cess]=" & Val(txtCess.Text) & _
                            ",[CCess]=" & Val(txtCCess.Text) & _
                            ",[BarCodeType]='" & SqlText(cboBarcodeType.Text) & "',[BatchCode]='" & SqlText(txtBatchCode.Text) & _
                            "',[PLUNo]='" & SqlText(txtPLUNo.Text) & "',[ItemType]='" & SqlText(cboItemType.Text) & "',[Unit]='" & SqlText(cboUnit.Text) & "',[Rack]='" & SqlText(txtRack.Text) & "'" & _
                            ",[ROL] =" & Val(txtROL.Text) & _
                            ",[SIncl] ='" & chkSales.Checked & "',[Expiry]='" & chkExpiry.Checked & "'" & _
                            ",[PIncl] ='" & chkPurchase.Checked & "',[RawMaterial]='" & chkRawMaterial.Checked & "',[BestByDate]='" & SqlText(txtBestByDate.Text) & "',[Active]='" & chkStatus.Checked & "' WHERE ItemID=" & RefId
                ' This runs before the UPDATE executes, so it is called whatever the query
                ' returns.
                IMRowsUpdate(RefId, txtItemCode.Text, txtItemName.Text, chkStatus.Checked)
            Else
                ' The new ItemID comes from GetMaxID. Below, PRate is written twice, filling both
                ' PRate and CRate with the purchase rate.
                RefId = obj.GetMaxID("[ItemID]", "[tblItemMaster]")
                Query = "INSERT INTO [tblItemMaster] ([ItemID],[ItemCode],[ItemName],[CategoryID],[Category],[Description],[MRP],[SRate],[PRate],[CRate],[HSNId],[HSNCode],[IGST],[CGST],[SGST],[Cess],[CCess],[MnfID],[Mnf],[ROL],[SIncl],[PIncl],[ItemType],[Unit],[Rack],[RawMaterial],[Expiry],[BarCodeType],[BatchCode],[PLUNo],[BestByDate],[Active]) VALUES " & _
                            "(" & RefId & ",N'" & SqlText(txtItemCode.Text) & "',N'" & SqlText(txtItemName.Text) & "'," & DirectCast(cboCategory.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(cboCategory.Text) & "',N'" & SqlText(txtDescription.Text) & "'" & _
                            "," & Val(txtMRP.Text) & "," & Val(txtSRate.Text) & "," & Val(txtPRate.Text) & "," & Val(txtPRate.Text) & "," & DirectCast(cboHSN.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(cboHSN.Text) & "'" & _
                            "," & Val(txtIGST.Text) & "," & Val(txtCGST.Text) & "," & Val(txtSGST.Text) & "," & Val(txtCess.Text) & "," & Val(txtCCess.Text) & "," & DirectCast(cboMnf.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(cboMnf.Text) & "'" & _
                            "," & Val(txtROL.Text) & ",'" & chkSales.Checked & "','" & chkPurchase.Checked & "','" & SqlText(cboItemType.Text) & "','" & SqlText(cboUnit.Text) & "','" & SqlText(txtRack.Text) & "'" & _
                            ",'" & chkRawMaterial.Checked & "','" & chkExpiry.Checked & "','" & SqlText(cboBarcodeType.Text) & "','" & SqlText(txtBatchCode.Text) & "','" & SqlText(txtPLUNo.Text) & "','" & SqlText(txtBestByDate.Text) & "','" & chkStatus.Checked & "')"
                IMRowsAdd(RefId, txtItemCode.Text, txtItemName.Text, chkStatus.Checked)
            End If


            ' If the item write returns False, the handler leaves here: no stock or batch rows are
            ' written and the form stays open.
            If obj.ExecuteQuery(Query) = False Then
                isSuccess = True
                Exit Sub
            End If

            ' The item's ID is written as both RefId and ItemID of the opening stock row.
            Dim iId As Integer = RefId

            ' When editing, existing Opening rows for the item are deleted first, so the insert
            ' below replaces the old stock rather than adding to it.
            If EditMode = True Then
                Query = "DELETE FROM [tblStockHistory] WHERE  [VchType]='Opening' AND [RefId]=" & RefId
                obj.ExecuteQuery(Query)
            End If

            ' A row is written only for a positive quantity, so editing the stock to 0 leaves the
            ' item with no opening stock. The row is dated FyStartDate and uses the purchase rate
            ' as CRate.
            If Val(txtOpStock.Text) > 0 Then
                Dim StockHisId As Integer = obj.GetMaxID("[StockHisId]", "[tblStockHistory]")
                Query = "INSERT INTO [tblStockHistory]([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[QtyIN],[PRate],[SRate],[CRate],[MRP]) VALUES (" & StockHisId & ",'Opening','" & SqlDate(FyStartDate.Date) & "'," & iId & "," & iId & "," & Val(txtOpStock.Text) & "," & Val(txtPRate.Text) & "," & Val(txtSRate.Text) & "," & Val(txtPRate.Text) & "," & Val(txtMRP.Text) & ")"
                obj.ExecuteQuery(Query)
            End If

            'create batch code
            If BarCode = True Then
                ' Batch rows are only created when adding; edits never touch tblBatch.
                If cboBarcodeType.Text = "Normal" Then

                Else
                    If EditMode = True Then

                    Else
                        Dim bid As Integer = obj.GetMaxID("BatchId", "tblBatch")
                        ' AN comes from GetBatchID for the chosen barcode type and is stored with
                        ' the batch.
                        Dim AN As Integer = obj.GetBatchID("AN", "tblBatch", cboBarcodeType.Text)
                        Query = "INSERT INTO [tblBatch] ([BatchId],[BatchType],[AN],[BatchCode],[ItemID],[PRate],[CRate],[SRate],[MRP],[PLUNo],[Active]) VALUES (" & bid & ",'" & SqlText(cboBarcodeType.Text) & "'," & AN & ",'" & SqlText(txtBatchCode.Text) & "'," & RefId & "," & Val(txtPRate.Text) & "," & Val(txtPRate.Text) & "," & Val(txtSRate.Text) & "," & Val(txtMRP.Text) & ",'" & SqlText(txtPLUNo.Text) & "','True')"
                        obj.ExecuteQuery(Query)
                    End If
                End If
            End If

            ' isSuccess is only set just before an earlier exit, so this block runs whenever save
            ' reaches this point.
            If isSuccess = False Then
                If EditMode = True Then
                    ' The caller window is only notified if it is still open; the edit form then
                    ' closes either way.
                    If tp = True Then
                        If objWindow.IsDisposed = False Then
                            objWindow.ThirdParty(txtItemCode.Text)
                        End If
                    End If
                    Me.Close()
                Else
                    If tp = True Then
                        If objWindow.IsDisposed = False Then
                            objWindow.ThirdParty(txtItemCode.Text)
                        End If
                        Me.Close()
                    Else
                        ' With Reset checked, every default is restored. Otherwise only code, name
                        ' and opening stock are cleared, keeping rates, tax and lookups for
                        ' entering a similar item.
                        If chkReset.Checked = True Then
                            NewEntry()
                        Else
                            txtItemCode.Text = ""
                            txtItemName.Text = ""
                            txtOpStock.Text = "0"
                            txtItemName.Focus()
                        End If

                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Resets text boxes and the type and unit combos. Category, manufacturer, HSN, barcode type
    ''' and the check boxes keep their current values.
    ''' </summary>
    Public Sub NewEntry()
        Me.txtItemCode.Text = ""
        Me.txtItemName.Text = ""
        Me.txtMRP.Text = "0.00"
        Me.txtOpStock.Text = "0"
        Me.txtPRate.Text = "0.00"
        Me.txtSRate.Text = "0.00"
        Me.txtROL.Text = 0
        Me.txtDescription.Text = ""
        cboItemType.SelectedIndex = 0
        txtBatchCode.Text = ""
        txtPLUNo.Text = ""
        txtRack.Text = "0"
        cboUnit.SelectedIndex = 0
        txtBestByDate.Text = ""
        Me.txtItemName.Focus()
    End Sub
    Private Sub txtPRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPRate.KeyPress
        ' Accepts a key only if the current text with that character appended is still numeric, or
        ' if it is Backspace (8). For example, "12" plus "." gives "12." and is kept, while "12."
        ' plus "a" is dropped. The check always appends at the end, whatever the caret position.
        If Not (IsNumeric(txtPRate.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtSRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSRate.KeyPress
        If Not (IsNumeric(txtSRate.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtMRP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMRP.KeyPress
        If Not (IsNumeric(txtMRP.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' F3 opens the category form as an MDI child of frmMain and passes this form as the last
    ''' LoadWindow argument. This combo is also handled by SF1_KeyDown, so SetFocus runs for it
    ''' twice.
    ''' </summary>
    Private Sub cboCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCategory.KeyDown

        If e.KeyCode = Keys.F3 Then
            Dim frm As New frmCategory
            frm.MdiParent = frmMain
            frm.LoadWindow(False, 0, True, Me)
            frm.Show()
            frm.Activate()
        End If

        SetFocus(e)
    End Sub
    ''' <summary>
    ''' Same as the category F3 handler, but it opens the manufacturer form.
    ''' </summary>
    Private Sub cboMnf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMnf.KeyDown

        If e.KeyCode = Keys.F3 Then
            Dim frm As New frmManufacturer
            frm.MdiParent = frmMain
            frm.LoadWindow(False, 0, True, Me)
            frm.Show()
            frm.Activate()
        End If

        SetFocus(e)
    End Sub
    ''' <summary>
    ''' Shared handler that passes key presses from these inputs to SetFocus.
    ''' </summary>
    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOpStock.KeyDown, txtRack.KeyDown, chkSales.KeyDown, chkStatus.KeyDown, chkPurchase.KeyDown, txtItemCode.KeyDown, txtItemName.KeyDown, txtDescription.KeyDown _
        , chkRawMaterial.KeyDown, txtCess.KeyDown, txtCGST.KeyDown, txtSGST.KeyDown, txtIGST.KeyDown, txtROL.KeyDown, txtBatchCode.KeyDown, txtMRP.KeyDown, txtSRate.KeyDown, txtPRate.KeyDown, txtCCess.KeyDown, txtPLUNo.KeyDown
        SetFocus(e)
    End Sub
    ''' <summary>
    ''' cboMnf and cboCategory also have their own KeyDown handlers that call SetFocus as well.
    ''' </summary>
    Private Sub SF1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMnf.KeyDown, cboBarcodeType.KeyDown, cboCategory.KeyDown, cboItemType.KeyDown, cboUnit.KeyDown
        SetFocus(e)
    End Sub
    Private Sub txtROL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtROL.KeyPress
        If Not (IsNumeric(Me.txtROL.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Recenters on frmMain after every resize, including the expand toggle. For example, frmMain
    ''' 1000 wide and this form 385 wide gives 500 − 192.5 − 7 = 300.5, which rounds to 300 when
    ''' assigned to Left.
    ''' </summary>
    Private Sub frmItem_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub

    Private Sub cboCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCategory.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Must be called before Show, because frmItem_Load reads these fields.
    ''' </summary>
    Public Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0, Optional ByVal _tp As Boolean = False, Optional ByVal _objWindow As Object = Nothing)
        EditMode = _EditMode
        RefId = _RefId
        tp = _tp
        objWindow = _objWindow
    End Sub

    Private Sub txtItemCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemCode.GotFocus
        ' An empty code takes the item name as its default when it receives focus.
        If txtItemCode.Text = "" Then
            txtItemCode.Text = txtItemName.Text
        End If
    End Sub

    ''' <summary>
    ''' Normal clears and locks both batch code and PLU. MNF allows only a batch code. Any other
    ''' type allows both. Load sets index 0, which fires this once.
    ''' </summary>
    Private Sub cboBarcodeType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBarcodeType.SelectedIndexChanged

        If cboBarcodeType.Text = "Normal" Then
            txtBatchCode.ReadOnly = True
            txtPLUNo.ReadOnly = True
            txtBatchCode.Text = ""
            txtPLUNo.Text = ""
        ElseIf cboBarcodeType.Text = "MNF" Then
            txtBatchCode.ReadOnly = False
            txtPLUNo.ReadOnly = True
            txtPLUNo.Text = ""
        Else
            txtBatchCode.ReadOnly = False
            txtPLUNo.ReadOnly = False
        End If

    End Sub

    Private Sub cboHSN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHSN.SelectedIndexChanged
        ' Pulls the tax percentages for the selected HSN; this needs SelectedItem to be a
        ' ValueDescriptionPair.
        Dim sql As String = "SELECT [HSNCode],[IGSTPer],[SGSTPer],[CGSTPer],[CessPer],[CCessPer],[Active] FROM [tblHSN]" & _
                            " WHERE [HSNId]=" & DirectCast(cboHSN.SelectedItem, ValueDescriptionPair).Value
        Dim dtq As DataSet = obj.ExcuteSelectQuery(sql)
        For Each r As DataRow In dtq.Tables(0).Rows
            txtIGST.Text = r("IGSTPer").ToString
            txtSGST.Text = r("SGSTPer").ToString
            txtCGST.Text = r("CGSTPer").ToString
            txtCess.Text = r("CessPer").ToString
            txtCCess.Text = r("CCessPer").ToString
        Next
    End Sub
    Private Sub cboHSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboHSN.KeyDown
        If e.KeyCode = Keys.F3 Then
            Dim frm As New frmHSN
            frm.MdiParent = frmMain
            frm.LoadWindow(False, 0, True, Me)
            frm.Show()
            frm.Activate()
        End If

        SetFocus(e)
    End Sub
    Private Sub frmItem_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focus returns to the name on every activation, including after an F3 child form is
        ' closed.
        txtItemName.Focus()
    End Sub

    Private Sub txtSRatePer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSRatePer.KeyDown

        SetFocus(e)
    End Sub
    Private Sub txtSRatePer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSRatePer.KeyPress
        If Not (IsNumeric(txtSRatePer.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtMRPPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMRPPer.KeyPress
        If Not (IsNumeric(txtMRPPer.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtSRatePer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSRatePer.TextChanged
        ' Sale rate is the purchase rate plus the given percent: PRate 200 with 25 gives 250. It
        ' is only recomputed when the percent changes, not when PRate changes.
        txtSRate.Text = Val(txtPRate.Text) + (Val(txtPRate.Text) * (Val(txtSRatePer.Text) / 100))
    End Sub
    Private Sub txtMRPPer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMRPPer.TextChanged
        ' MRP is the sale rate plus the given percent: SRate 250 with 10 gives 275.
        txtMRP.Text = Val(txtSRate.Text) + (Val(txtSRate.Text) * (Val(txtMRPPer.Text) / 100))
    End Sub

    Private Sub btnExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpand.Click
        ' Switches between the 385 and 745 widths; the arrow shows which way the next click goes.
        If Expand = True Then
            btnExpand.Text = ">"
            Me.Size = New Size(385, Me.Height)
        Else
            btnExpand.Text = "<"
            Me.Size = New Size(745, Me.Height)
        End If

        If Expand = True Then
            Expand = False
        Else
            Expand = True
        End If
    End Sub

    Private Sub chkReset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReset.CheckedChanged

    End Sub

    Private Sub txtMRPPer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMRPPer.KeyDown
        SetFocus(e)
    End Sub
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        Dim ofd As New OpenFileDialog
        ofd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ofd.Filter = "Image Files (*.jpg)|*.jpg"
        ' Image.FromFile keeps the file open while the image is in use. The previous picture is
        ' disposed only after the new one is shown.
        If ofd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtImagePath.Text = ofd.FileName
            Dim oldImage As Image = pbItemImage.BackgroundImage
            pbItemImage.BackgroundImage = Image.FromFile(txtImagePath.Text)
            If oldImage IsNot Nothing Then oldImage.Dispose()
        End If

    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Try
            ' Copies the chosen file to Resources/GCompanyCode/ItemImage under the startup folder
            ' as img plus RefId, for example img17.jpg, overwriting any existing file. An empty
            ' path makes File.Copy throw, and the Catch shows the message.
            Dim filepath As String = Application.StartupPath & "/Resources/" & GCompanyCode & "/ItemImage"
            If System.IO.Directory.Exists(filepath) = False Then
                System.IO.Directory.CreateDirectory(filepath)
            End If
            System.IO.File.Copy(txtImagePath.Text, filepath & "/img" & RefId & ".jpg", True)
            MsgBox("Image Saved")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
