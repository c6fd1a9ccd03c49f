' Runs a point-of-sale entry screen. On load it fills the lookup combos from database tables, adds
' one button per sales category and per table, prepares the next invoice number, and restores the
' saved print scheme choices. Clicking a category fills the item panel with that category's items,
' clicking an item passes its ID to ItemLoad, and clicking a table selects it in cboTable. The
' chosen category and table buttons get brown text and the others white. F2 calls Save and Escape
' closes the form.
Partial Public Class frmPOS
    Inherits System.Windows.Forms.Form

    Private WithEvents bEnter As System.Windows.Forms.Button
    Private WithEvents txtCal1 As System.Windows.Forms.TextBox
    Private WithEvents bDot As System.Windows.Forms.Button
    Private WithEvents b0 As System.Windows.Forms.Button
    Private WithEvents b9 As System.Windows.Forms.Button
    Private WithEvents b8 As System.Windows.Forms.Button
    Private WithEvents b7 As System.Windows.Forms.Button
    Private WithEvents b6 As System.Windows.Forms.Button
    Private WithEvents b5 As System.Windows.Forms.Button
    Private WithEvents b4 As System.Windows.Forms.Button
    Private WithEvents b3 As System.Windows.Forms.Button
    Private WithEvents b2 As System.Windows.Forms.Button
    Private WithEvents b1 As System.Windows.Forms.Button
    Public WithEvents cboTaxType As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents chkKOTAutoPrint As System.Windows.Forms.CheckBox
    Public WithEvents cboKOTPrinter As System.Windows.Forms.ComboBox
    Public WithEvents cboKOTPrintScheme As System.Windows.Forms.ComboBox
    Public WithEvents btnKOTPrintDesign As System.Windows.Forms.Button
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents txtExtraCharge As System.Windows.Forms.TextBox

    Private Sub frmPOS_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged

    End Sub

    ''' <summary>
    ''' Escape also closes through Me.Close, which raises FormClosing, so SaveWindow runs however
    ''' the form is closed.
    ''' </summary>
    Private Sub frmPOS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveWindow()
    End Sub

    Private Sub frmPOS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Save gets the form's own sender and key arguments, so it runs as if from an event.
        If e.KeyCode = Keys.F2 Then
            Save(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmPOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting SelectedIndex throws ArgumentOutOfRangeException when the combo has too few
        ' items, so these lists must already hold entries before Load.
        cboMOP.SelectedIndex = 0
        cboTaxType.SelectedIndex = 1
        ' The installed printers go into both the bill and KOT printer lists in the same order.
        For Each p As String In Drawing.Printing.PrinterSettings.InstalledPrinters
            cboPrinter.Items.Add(p)
            cboKOTPrinter.Items.Add(p)
        Next
        cboState.Text = GCompanyState
        cboBillType.Text = "NONE"
        SetWindow()

        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='WAITER'", True)
        FillItemData(cboParty, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='CUSTOMER'", False)

        FillItemData(cboCounter, "SELECT [CounterID],[Counter] FROM [tblCounter]", True)
        FillItemData(cboTable, "SELECT [TableID],[Table] FROM [tblTable]", True)

        '-----------------------------Categories Load-----------------------------------------------------------

        Dim dt As DataTable = obj.GetDataTable("SELECT [CategoryID],[Category],[Active] FROM [tblCategories] WHERE [SalesItem]='True'")

        ' Each category button's Tag holds its CategoryID as a string, and btn_Click reads it to
        ' query that category's items.
        For Each dr As DataRow In dt.Rows
            Dim btnCategory As New Button
            btnCategory.Text = dr("Category").ToString
            btnCategory.Tag = dr("CategoryID").ToString
            btnCategory.Width = 110
            btnCategory.Height = 30
            btnCategory.BackgroundImage = My.Resources.LightBlueBtn
            btnCategory.BackgroundImageLayout = ImageLayout.Stretch
            btnCategory.ForeColor = Color.White
            btnCategory.FlatStyle = FlatStyle.Flat
            btnCategory.FlatAppearance.BorderSize = 0
            AddHandler btnCategory.Click, AddressOf btn_Click
            flpCategory.Controls.Add(btnCategory)
        Next

        '-----------------------------------------------------Table Load------------------------------------------

        dt = obj.GetDataTable("SELECT [TableId],[Table] FROM [tblTable]")

        ' The TableId is kept in Tag, but btnTable_Click selects the table by its button Text.
        For Each dr As DataRow In dt.Rows
            Dim btnTable As New Button
            btnTable.Text = dr("Table").ToString
            btnTable.Tag = dr("TableId").ToString
            btnTable.Width = 110
            btnTable.Height = 30
            btnTable.BackgroundImage = My.Resources.Goldenebtn
            btnTable.BackgroundImageLayout = ImageLayout.Stretch
            btnTable.ForeColor = Color.White
            btnTable.FlatStyle = FlatStyle.Flat
            btnTable.FlatAppearance.BorderSize = 0
            AddHandler btnTable.Click, AddressOf btnTable_Click
            flpTable.Controls.Add(btnTable)
        Next
        ' Bind prepares the invoice list first, then NewEntry runs, and only in edit mode does
        ' LoadData load the record RefId.
        Bind()
        NewEntry()
        If EditMode Then
            LoadData(RefId)
        End If
        ' The first scheme is the default, and a saved setting replaces it only if it names one of
        ' the three known schemes. For example, a saved "Thermal Print" sets both PrintScheme and
        ' the combo, while any other text keeps index 0.
        cboPrintScheme.SelectedIndex = 0
        PrintScheme = cboPrintScheme.Text
        cboKOTPrintScheme.SelectedIndex = 0
        Dim CS As String = mdlMain.GetSettings(VchType & "_CURRENT PRINTSCHEME")
        If CS <> "" Then
            If CS = "A4 PRINT" Or CS = "Thermal Print" Or CS = "Line Print" Then
                PrintScheme = CS
                cboPrintScheme.Text = CS
            End If

        End If
        ' The KOT scheme accepts only "Thermal Print" or "Order Print" and does not change
        ' PrintScheme.
        CS = mdlMain.GetSettings(VchType & "_KOT_CURRENT PRINTSCHEME")
        If CS <> "" Then
            If CS = "Thermal Print" Or CS = "Order Print" Then
                cboKOTPrintScheme.Text = CS
            End If

        End If
    End Sub
    Private Sub btn_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The previous category's item buttons are removed before the new ones are added, so only
        ' one category's items show at a time.
        DisposeButtons(flpItem)
        flpItem.Controls.Clear()
        Dim btn As Button = sender
        ' The button's Tag string is appended to the query as the CategoryID value.
        Dim dt As DataTable = obj.GetDataTable("SELECT [ItemID],[ItemCode],[ItemName] FROM [tblItemMaster] WHERE [CategoryID]=" & btn.Tag)
        For Each dr As DataRow In dt.Rows
            Dim btnProduct As New Button
            btnProduct.Text = dr("ItemName").ToString
            btnProduct.Tag = dr("ItemID").ToString
            btnProduct.Width = 110
            btnProduct.Height = 50
            btnProduct.BackgroundImage = My.Resources.Greybtn
            btnProduct.BackgroundImageLayout = ImageLayout.Stretch
            btnProduct.ForeColor = Color.White
            btnProduct.FlatStyle = FlatStyle.Flat
            btnProduct.FlatAppearance.BorderSize = 0

            ' If an item image exists, it replaces the grey background. For example, ItemID 42
            ' looks for ItemImage/img42.jpg under the company's folder.
            Dim path As String = Application.StartupPath & "/Resources/" & GCompanyCode & "/ItemImage/img" & dr("ItemID").ToString & ".jpg"
            If System.IO.File.Exists(path) Then
                btnProduct.BackgroundImage = Image.FromFile(path)
            End If
            AddHandler btnProduct.Click, AddressOf btnItem_Click
            flpItem.Controls.Add(btnProduct)
        Next
        ' All category buttons are reset to white so that only the clicked one shows brown.
        For Each ctl As Control In flpCategory.Controls
            ctl.ForeColor = Color.White
        Next

        btn.ForeColor = Color.Brown
    End Sub
    Private Sub btnTable_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim btn As Button = sender

        cboTable.Text = btn.Text

        For Each ctl As Control In flpTable.Controls
            ctl.ForeColor = Color.White
        Next
        btn.ForeColor = Color.Brown
    End Sub
    Private Sub btnItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim btn As Button = sender
        ' The Tag holds the ItemID string set in btn_Click, and it is converted to Integer here.
        ItemLoad(CInt(btn.Tag))

    End Sub
    Public Sub Bind()
        ' Single quotes are doubled so that VchType fits inside the SQL string literal.
        Dim str As String = "SELECT [InvId],[InvNo] FROM [tblSales] WHERE [VchType]='" & Replace(VchType, "'", "''") & "' ORDER BY [InvId]"
        ' This assigns the form-level dt, not a local, so the table stays available to other
        ' members.
        dt = obj.GetDataTable(str)
        Dim dr As DataRow = dt.NewRow
        ' A new row for the next invoice is appended, with InvId from GetMaxID and InvNo from
        ' GetVchID.
        dr("InvId") = obj.GetMaxID("InvId", "tblSales")
        dr("InvNo") = obj.GetVchID("AN", "tblSales", VchType)
        dt.Rows.Add(dr)
        ' The appended row is last, so the textbox shows the new number and RowIndex points at it.
        ' For example, 5 existing invoices give 6 rows and RowIndex 5.
        txt.Text = dt.Rows(dt.Rows.Count - 1).Item(1).ToString()
        txt.Tag = dt.Rows(dt.Rows.Count - 1).Item(0).ToString()
        RowIndex = dt.Rows.Count - 1
    End Sub

End Class
