' Runs an order-entry window where category, table and item buttons built from the database fill a
' FlexCell grid whose lines are priced and totalled. Save writes the order header to tblOrder and
' its lines to tblOrderDetails inside one transaction. LoadWindow must set VchType, EditMode and
' RefId before the form loads, because Load builds the navigation list, clears the entry and, in
' edit mode, reloads the stored order. The grid keeps row 0 as header, rows 1 to Rows-2 as order
' lines and the last row as a blank entry row, and the loops, totals and checks rely on that
' shape. The navigation table dt ends with a trailing new-order row, and RowIndex with EditMode
' decides whether Save inserts or updates.
Imports System.Data
Imports System.Drawing.Printing
Imports FlexCell

Public Class frmKOTPOS

    ''' <summary>
    ''' Single helper through which the reads, writes, ID lookups and logging on this form go.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    ''' <summary>
    ''' Snapshot of grdKOT.Rows taken by NewEntry, so the delete loop has a fixed starting point
    ''' while rows are removed.
    ''' </summary>
    Dim RowCount As Integer

    ''' <summary>
    ''' Grid column indices. Save and the per-printer split address the same columns by the literal
    ''' numbers 0 to 7, so these values and those literals must change together.
    ''' </summary>
    Public Const SNo As Integer = 0
    Public Const IId As Integer = 1
    Public Const ICo As Integer = 2
    Public Const INa As Integer = 3
    Public Const Qty As Integer = 4
    Public Const Rat As Integer = 5
    Public Const Amt As Integer = 6
    Public Const Prn As Integer = 7

    ''' <summary>
    ''' Set by LoadWindow. It filters the navigation list, feeds the next order number and prefixes
    ''' the print-scheme setting key.
    ''' </summary>
    Public VchType As String
    ''' <summary>
    ''' True when the displayed order already exists; Save then updates tblOrder and replaces its
    ''' detail lines instead of inserting.
    ''' </summary>
    Dim EditMode As Boolean
    ''' <summary>
    ''' OrderId of the order being edited, used as the UPDATE key in Save.
    ''' </summary>
    Dim RefId As Integer

    ''' <summary>
    ''' Active print scheme, taken from cboPrintScheme and from the stored setting in Load.
    ''' </summary>
    Dim PrintScheme As String
    Dim bs As New BindingSource
    ''' <summary>
    ''' Navigation list from Bind: stored orders of VchType plus one trailing row holding the next
    ''' new order's id and number.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Position in dt shown by the navigator; the last index means the trailing new-order row.
    ''' </summary>
    Dim RowIndex As Integer
    Dim PartyGSTIN As String = ""
    ''' <summary>
    ''' Cell remembered on grid double-click, so the keypad's Enter knows which quantity to
    ''' overwrite.
    ''' </summary>
    Dim rIndex, cIndex As Integer

    ''' <summary>
    ''' Printer name of the current per-printer batch in Save, set just before Print is called.
    ''' </summary>
    Public Printer As String
    ''' <summary>
    ''' Lines of one printer batch, rebuilt in Save after commit; its columns are added in Load.
    ''' </summary>
    Public dtKOT As DataTable

    ''' <summary>
    ''' Persists auto-print, preview and printer choices so GetWindow can restore them on the next
    ''' load.
    ''' </summary>
    Private Sub frmKOTPOS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Call SaveWindow()
    End Sub

    ''' <summary>
    ''' F2 saves through the same path as the Save button; Escape closes without saving.
    ''' </summary>
    Private Sub frmKOTPOS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F2 Then Save(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Order matters here. SetWindow lays out the grid and restores options, and the combos must be
    ''' filled before NewEntry selects index 0 in cboTable and cboKOT. Bind must run before the
    ''' navigation buttons are used.
    ''' </summary>
    Private Sub frmKOTPOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Errors while listing printers are swallowed, so the form still opens without a
            ' printer list.
            For Each PrinterName As String In PrinterSettings.InstalledPrinters
                cboPrinter.Items.Add(PrinterName)
            Next
        Catch ex As Exception

        End Try
        dtKOT = New DataTable
        dtKOT.Columns.Add("OrderId")
        dtKOT.Columns.Add("SlNo")
        dtKOT.Columns.Add("ItemId")
        dtKOT.Columns.Add("ItemCode")
        dtKOT.Columns.Add("ItemName")
        dtKOT.Columns.Add("Qty")
        dtKOT.Columns.Add("Rate")
        dtKOT.Columns.Add("Amount")
        Call SetWindow()
        ' Waiters, customers and tables come from their master tables. The waiter and table combos
        ' later supply ValueDescriptionPair values to OrderLoad and Save.
        Call FillItemData(cboWaiter, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='WAITER'", True)
        Call FillItemData(cboParty, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='CUSTOMER'", False)
        Call FillItemData(cboTable, "SELECT [TableId],[Table] FROM [tblTable]", True)
        ' <NONE> with value 0 is the first KOT entry, which btnCancel uses to recognise that no
        ' order is selected.
        cboKOT.Items.Add(New ValueDescriptionPair("0", "<NONE>"))
        cboKOT.SelectedIndex = 0
        'Category Button Load
        Dim dtCat As DataTable = obj.GetDataTable("SELECT [CategoryID],[Category],[Description],[Active] FROM [tblCategories] WHERE [SalesItem]='True'")
        ' One button per sales category, carrying CategoryID in Tag; btn_Click reads that Tag to
        ' load the category's items.
        For Each dRow As DataRow In dtCat.Rows
            Dim btn As New Button
            btn.Text = dRow("Category").ToString
            btn.Tag = dRow("CategoryID").ToString
            btn.Width = 110
            btn.Height = 30
            btn.BackgroundImage = My.Resources.LightBlueBtn
            btn.BackgroundImageLayout = ImageLayout.Stretch
            btn.ForeColor = Color.White
            btn.FlatStyle = FlatStyle.Flat
            btn.FlatAppearance.BorderSize = 0
            AddHandler btn.Click, AddressOf btn_Click
            flpCategory.Controls.Add(btn)
        Next
        'Table Button Load
        dtCat = obj.GetDataTable("SELECT [TableId],[Table] FROM [tblTable]")
        ' One button per table. btnTable_Click copies its caption into cboTable, which in turn
        ' reloads the open orders for that table.
        For Each dRow As DataRow In dtCat.Rows
            Dim btn As New Button
            btn.Text = dRow("Table").ToString
            btn.Tag = dRow("TableId").ToString
            btn.Width = 110
            btn.Height = 30
            btn.BackgroundImage = My.Resources.Goldenebtn
            btn.BackgroundImageLayout = ImageLayout.Stretch
            btn.ForeColor = Color.White
            btn.FlatStyle = FlatStyle.Flat
            btn.FlatAppearance.BorderSize = 0
            AddHandler btn.Click, AddressOf btnTable_Click
            flpTable.Controls.Add(btn)
        Next
        ' Bind builds the navigation list and NewEntry clears the entry. LoadData runs only after
        ' both, so an edited order is shown over a clean grid.
        Call Bind()
        Call NewEntry()
        If EditMode = True Then Call LoadData(RefId)
        ' Defaults to the first scheme. Only a stored value of Order Print overrides it; any other
        ' stored text leaves the default.
        cboPrintScheme.SelectedIndex = 0
        PrintScheme = cboPrintScheme.Text
        Dim SettingKey As String = GetSettings(VchType & "_CURRENT PRINTSCHEME")
        If SettingKey <> "" Then
            If SettingKey = "Order Print" Then
                PrintScheme = SettingKey
                cboPrintScheme.Text = SettingKey
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the item buttons with those of the clicked category. Each item button keeps its
    ''' ItemID in Tag for btnItem_Click.
    ''' </summary>
    Private Sub btn_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Controls.Clear alone only detaches the buttons from the panel without disposing them.
        DisposeButtons(flpItem)
        flpItem.Controls.Clear()
        Dim btn As Button
        btn = sender
        Dim dtCat As DataTable = obj.GetDataTable("SELECT [ItemID],[ItemCode],[ItemName] FROM [tblItemMaster] WHERE [CategoryID]=" & btn.Tag)
        For Each dRow As DataRow In dtCat.Rows
            Dim btn1 As New Button
            btn1.Text = dRow("ItemName").ToString
            btn1.Tag = dRow("ItemID").ToString
            btn1.Width = 110
            btn1.Height = 50
            btn1.BackgroundImage = My.Resources.Greybtn
            btn1.BackgroundImageLayout = ImageLayout.Stretch
            btn1.ForeColor = Color.White
            btn1.FlatStyle = FlatStyle.Flat
            btn1.FlatAppearance.BorderSize = 0
            ' An image named img plus the ItemID plus .jpg under the company's ItemImage folder
            ' replaces the default background when the file exists; for example, ItemID 42 looks
            ' for img42.jpg.
            Dim imagepath As String = Application.StartupPath & "/Resources/" & GCompanyCode & "/ItemImage/" & "img" & dRow("ItemID").ToString & ".jpg"
            If System.IO.File.Exists(imagepath) Then btn1.BackgroundImage = Image.FromFile(imagepath)
            AddHandler btn1.Click, AddressOf btnItem_Click
            flpItem.Controls.Add(btn1)
        Next
        ' Resets every category button to white and marks the clicked one brown, so only the
        ' current category is highlighted.
        For Each btn1 As Control In flpCategory.Controls
            btn1.ForeColor = Color.White
        Next
        btn.ForeColor = Color.Brown
    End Sub

    ''' <summary>
    ''' Setting cboTable.Text selects the matching table, which can raise
    ''' cboTable_SelectedIndexChanged and reload that table's open orders.
    ''' </summary>
    Private Sub btnTable_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim btn As Button
        btn = sender
        cboTable.Text = btn.Text
        For Each btn1 As Control In flpTable.Controls
            btn1.ForeColor = Color.White
        Next
        btn.ForeColor = Color.Brown
    End Sub

    ''' <summary>
    ''' Lists orders that are neither processed nor cancelled for the selected waiter and the given
    ''' table, both as buttons in flpKOT and as cboKOT entries after &lt;NONE&gt;. It reads
    ''' cboWaiter.SelectedItem as a ValueDescriptionPair, so a waiter must be selected.
    ''' </summary>
    Public Sub OrderLoad(ByVal TableId As Integer)
        ' Both lists are rebuilt from scratch, so they never keep orders from a previously chosen
        ' table.
        flpKOT.Controls.Clear()
        cboKOT.Items.Clear()
        cboKOT.Items.Add(New ValueDescriptionPair("0", "<NONE>"))
        Dim dtCat As DataTable = obj.GetDataTable("SELECT [OrderId],[OrderNo] FROM [tblOrder] WHERE [Processed]='False' AND [Cancelled]='False' AND [WaiterId]=" & DirectCast(cboWaiter.SelectedItem, ValueDescriptionPair).Value & " AND [TableId]=" & TableId)
        For Each dRow As DataRow In dtCat.Rows
            Dim btn As New Button
            btn.Text = dRow("OrderNo").ToString
            btn.Tag = dRow("OrderId").ToString
            btn.Width = 75
            btn.Height = 30
            btn.BackgroundImage = My.Resources.Greybtn
            btn.BackgroundImageLayout = ImageLayout.Stretch
            btn.ForeColor = Color.White
            btn.FlatStyle = FlatStyle.Flat
            btn.FlatAppearance.BorderSize = 0
            AddHandler btn.Click, AddressOf OrderLoadDetail_Click
            flpKOT.Controls.Add(btn)
            cboKOT.Items.Add(New ValueDescriptionPair(dRow("OrderId").ToString, dRow("OrderNo").ToString))
        Next
        ' Index 0 is <NONE>, so no order is preselected after a reload.
        cboKOT.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Selects the clicked order in cboKOT by its OrderNo caption; any failure is ignored.
    ''' </summary>
    Public Sub OrderLoadDetail_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim btn As Button = CType(sender, Button)
            cboKOT.Text = btn.Text
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' ItemLoad either adds the tagged item as a new line or raises the quantity of its existing
    ''' line.
    ''' </summary>
    Private Sub btnItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim btn As Button
        btn = sender
        Call ItemLoad(btn.Tag)
    End Sub

    ''' <summary>
    ''' Loads the orders of VchType by ascending OrderId and appends a row with the next OrderId and
    ''' next order number. It then points RowIndex and txt at that last row; with three stored
    ''' orders, RowIndex becomes 3 and btnPrev moves to index 2.
    ''' </summary>
    Public Sub Bind()
        Dim strSQL As String = "SELECT [OrderId],[OrderNo] FROM [tblOrder] WHERE [VchType]='" & VchType & "' ORDER BY [OrderId]"
        dt = obj.GetDataTable(strSQL)
        Dim dRow As DataRow = dt.NewRow
        dRow("OrderId") = obj.GetMaxID("OrderId", "tblOrder")
        dRow("OrderNo") = obj.GetVchID("AN", "tblOrder", VchType)
        dt.Rows.Add(dRow)
        txt.Text = dt.Rows(dt.Rows.Count - 1)(1).ToString
        txt.Tag = dt.Rows(dt.Rows.Count - 1)(0).ToString
        RowIndex = dt.Rows.Count - 1
    End Sub

    ''' <summary>
    ''' Clears the entry, then fills the header controls from tblOrder. Each tblOrderDetails line is
    ''' written into grid rows 1, 2 and so on in SlNo order.
    ''' </summary>
    Public Sub LoadData(ByVal ID As Integer)
        Call NewEntry()
        Dim strSQL As String = "SELECT [OrderId],[OrderNo],[AN],[OrderDate],[VchType],[LedgerId],[Party],[Table],[Qty]," & _
                                "[Amount],[WaiterId],[Waiter],[Total],[Narration],[UserId],[Date],[Processed] FROM [tblOrder] WHERE [OrderId]=" & ID
        Dim ds As DataSet = obj.ExcuteSelectQuery(strSQL)
        For Each dRow As DataRow In ds.Tables(0).Rows
            dtpDate.Value = dRow("OrderDate").ToString
            txtInvNo.Text = dRow("OrderNo").ToString
            cboTable.Text = dRow("Table").ToString
            ' The <GENERAL CUSTOMER> name is not copied into cboParty, leaving it empty; Save maps
            ' an empty party back to that name.
            If dRow("Party").ToString <> "<GENERAL CUSTOMER>" Then cboParty.Text = dRow("Party").ToString
            lblQty.Text = Val(dRow("Qty")).ToString("0.00")
            lblAmount.Text = Val(dRow("Amount")).ToString("0.00")
            txtNarration.Text = dRow("Narration").ToString
            cboWaiter.Text = dRow("Waiter").ToString
            lblTotal.Text = Val(dRow("Total")).ToString("0.00")
            If dRow("Party").ToString <> "<GENERAL CUSTOMER>" Then cboParty.Text = dRow("Party").ToString
        Next
        strSQL = "SELECT [SlNo],[ItemId],[ItemCode],[ItemName],[Qty],[Rate],[Amount] FROM [tblOrderDetails] WHERE [OrderId]=" & ID & " ORDER BY [SlNo]"
        ds = obj.ExcuteSelectQuery(strSQL)
        Dim i As Integer = 1
        For Each dRow1 As DataRow In ds.Tables(0).Rows
            With grdKOT
                .Cell(i, IId).Text = dRow1("ItemId").ToString
                .Cell(i, ICo).Text = dRow1("ItemCode").ToString
                .Cell(i, INa).Text = dRow1("ItemName").ToString
                .Cell(i, Qty).Text = dRow1("Qty").ToString
                .Cell(i, Rat).Text = dRow1("Rate").ToString
                ' Amount is rounded to GCurrencyRound places, matching how Calculation computes
                ' it.
                .Cell(i, Amt).Text = Math.Round(dRow1("Amount"), GCurrencyRound)
                ' Each loaded line grows the grid by one so the last row stays the empty entry
                ' row.
                grdKOT.Rows = grdKOT.Rows + 1
                i = i + 1
            End With
        Next
    End Sub

    ''' <summary>
    ''' Sets grid headings, widths, visibility, locking and numeric masks, limits the date picker to
    ''' the financial year, then restores saved window options.
    ''' </summary>
    Public Sub SetWindow()
        Try
            With grdKOT
                .Cell(0, SNo).Text = "SlNo"
                .Cell(0, ICo).Text = "Item Code"
                .Cell(0, INa).Text = "Item Name"
                .Cell(0, Qty).Text = "Qty"
                .Cell(0, Rat).Text = "Rate"
                .Cell(0, Amt).Text = "Amount"
                .Cell(0, Prn).Text = "Printer"
            End With
            With grdKOT
                .Column(ICo).Width = 200
                .Column(INa).Width = 200
                .Column(Amt).Width = 100
                ' ItemId, ItemCode and Printer stay in the grid but hidden; Save and the
                ' per-printer split still read them.
                .Column(IId).Visible = False
                .Column(ICo).Visible = False
                .Column(Prn).Visible = False
                ' Name, rate and amount are read-only, so only quantity is typed and amount is
                ' always recomputed by Calculation.
                .Column(INa).Locked = True
                .Column(Rat).Locked = True
                .Column(Amt).Locked = True
                .Column(Qty).MaxLength = 10
                .Column(Qty).Mask = MaskEnum.Numeric
                ' Quantity and rate take their decimal places from the global rounding settings.
                .Column(Qty).DecimalLength = GQtyRound
                .Column(Rat).MaxLength = 10
                .Column(Rat).Mask = MaskEnum.Numeric
                .Column(Rat).DecimalLength = GPriceRound
                .Column(Qty).Alignment = AlignmentEnum.RightCenter
                .Column(Rat).Alignment = AlignmentEnum.RightCenter
                .Column(Amt).Alignment = AlignmentEnum.RightCenter
            End With
            ' MinDate and MaxDate are set before Value. A LoginDate outside the range raises an
            ' error that is reported without stopping the rest of the setup.
            Try
                dtpDate.MinDate = FyStartDate
                dtpDate.MaxDate = FyEndDate
                dtpDate.Value = LoginDate
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            Call GetWindow()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Lays the total labels out left to right on one line starting at x = 9, each one pixel after
    ''' the previous label's width. The amount pair is placed only when the grid's amount column is
    ''' visible; for example, lblQty 80 wide and lblAmount 100 wide put lblAmount at 90 and lblSOH
    ''' at 191.
    ''' </summary>
    Public Sub SetSum()
        lblAmount.Visible = grdKOT.Column(6).Visible
        lblAmount1.Visible = grdKOT.Column(6).Visible
        Dim s As Integer = 9
        lblQty.Location = New Point(s, 485)
        s = s + lblQty.Width + 1
        If lblAmount.Visible = True Then
            lblAmount.Location = New Point(s, 485)
            ' Centres lblAmount1 horizontally over lblAmount and raises it six pixels.
            lblAmount1.Location = New Point(s + (lblAmount.Width / 2) - (lblAmount1.Width / 2), 479)
            s = s + lblAmount.Width + 1
        End If
        lblSOH.Location = New Point(s, 485)
        lblSOH1.Location = New Point(s + 5, 490)
        lblAmount1.BringToFront()
    End Sub

    Public Sub grd_ComboClick(ByVal Sender As Object, ByVal e As Grid.ComboClickEventArgs) Handles grdKOT.ComboClick
    End Sub

    ''' <summary>
    ''' Looks up the item together with its category's printer. If the item is already on a line,
    ''' that line's quantity goes up by one; otherwise the item fills the blank last row with
    ''' quantity 1.
    ''' </summary>
    Public Sub ItemLoad(ByVal ItemID As Integer)
        Dim strSql As String = "SELECT [ItemCode],[ItemName],[SRate],[Printer] FROM [tblItemMaster],[tblCategories] WHERE [tblItemMaster].[CategoryID]=[tblCategories].[CategoryID] AND [ItemID]=" & ItemID
        Dim dt As DataTable = obj.GetDataTable(strSql)
        For Each dRow As DataRow In dt.Rows
            Dim Same As Boolean = False
            Dim RoTag As Integer
            ' Only data rows 1 to Rows-2 are searched; the blank last row is excluded.
            For r As Integer = 1 To grdKOT.Rows - 2
                If Val(grdKOT.Cell(r, IId).Text) = ItemID Then
                    Same = True
                    RoTag = r
                    Exit For
                End If
            Next
            If Same = True Then 'When the Item Already Exists
                ' For example, a line with quantity 2 becomes 3, and Calculation refreshes its
                ' amount and the totals.
                grdKOT.Cell(RoTag, Qty).Text = Val(grdKOT.Cell(RoTag, Qty).Text) + 1
                Call Calculation(RoTag)
            Else 'When the Item is Different or First Time
                grdKOT.Cell(grdKOT.Rows - 1, IId).Text = ItemID.ToString
                grdKOT.Cell(grdKOT.Rows - 1, ICo).Text = dRow("ItemCode").ToString
                grdKOT.Cell(grdKOT.Rows - 1, INa).Text = dRow("ItemName").ToString
                grdKOT.Cell(grdKOT.Rows - 1, Rat).Text = dRow("SRate").ToString
                grdKOT.Cell(grdKOT.Rows - 1, Prn).Text = dRow("Printer").ToString
                grdKOT.Cell(grdKOT.Rows - 1, Qty).Text = "1"
                grdKOT.Cell(grdKOT.Rows - 1, Qty).SetFocus()
                ' DoEvents lets the grid process the focus move before ActiveCell is checked.
                My.Application.DoEvents()
                ' A fresh blank row is added while focus sits on the last row. With Rows = 2, the
                ' item fills row 1, Rows becomes 3 and Calculation(1) prices it.
                If grdKOT.ActiveCell.Row = grdKOT.Rows - 1 Then grdKOT.Rows = grdKOT.Rows + 1
                Call Calculation(grdKOT.Rows - 2)
                ' Shows stock on hand as the sum of quantity in minus quantity out over the item's
                ' stock history.
                lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [ItemId]=" & ItemID)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Takes an item code, resolves its ItemID and registers the code in the item-code column's
    ''' combo. It writes the code into the active row, then adds the item through ItemLoad; errors
    ''' are silently ignored.
    ''' </summary>
    Public Sub ThirdParty(ByVal DisplayMember As String)
        Try
            Dim ItemId As Integer = obj.GetID("SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]='" & Replace(DisplayMember, "'", "''") & "'")
            grdKOT.ComboBox(ICo).Items.Add(New ValueDescriptionPair(ItemId, DisplayMember))
            grdKOT.Cell(grdKOT.ActiveCell.Row, ICo).Text = DisplayMember
            Call ItemLoad(ItemId)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Amount is quantity times rate, rounded to GCurrencyRound and shown with two decimals, after
    ''' which all totals are recomputed; for example, quantity 3 at rate 12.5 gives 37.50.
    ''' </summary>
    Public Sub Calculation(ByVal Rows As Integer)
        grdKOT.Cell(Rows, Amt).Text = Math.Round(Val(grdKOT.Cell(Rows, Qty).Text) * Val(grdKOT.Cell(Rows, Rat).Text), GCurrencyRound).ToString("0.00")
        Call Summation()
    End Sub

    ''' <summary>
    ''' Rebuilds quantity, amount and total from the data rows only, rounding each to two places
    ''' with midpoints away from zero. Amount and total hold the same sum, so lines of 37.50 and
    ''' 12.25 give 49.75 in both.
    ''' </summary>
    Public Sub Summation()
        ' Starting at zero on each call means repeated calls never double-count.
        lblQty.Text = 0
        lblAmount.Text = 0
        lblTotal.Text = 0
        For Cnt As Integer = 1 To grdKOT.Rows - 2
            lblQty.Text = Val(lblQty.Text) + Val(grdKOT.Cell(Cnt, Qty).Text)
            lblAmount.Text = Val(lblAmount.Text) + Val(grdKOT.Cell(Cnt, Amt).Text)
            lblTotal.Text = Val(lblTotal.Text) + Val(grdKOT.Cell(Cnt, Amt).Text)
        Next
        lblQty.Text = Math.Round(Val(lblQty.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblAmount.Text = Math.Round(Val(lblAmount.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblTotal.Text = Math.Round(Val(lblTotal.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
    End Sub

    ''' <summary>
    ''' F3 in the item-code column opens the item form as an MDI child with this window passed in;
    ''' F8 deletes the active line.
    ''' </summary>
    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdKOT.KeyDown
        If grdKOT.ActiveCell.Col = ICo Then
            If e.KeyCode = Keys.F3 Then
                Dim f As New frmItem()
                f.MdiParent = frmMain
                Call f.LoadWindow(False, 0, True, Me)
                f.Show()
                f.Activate()
            End If
        End If
        If e.KeyCode = Keys.F8 Then
            ' Only data rows can be deleted; the header row 0 and the blank entry row are
            ' protected.
            If grdKOT.ActiveCell.Row > 0 And grdKOT.ActiveCell.Row < grdKOT.Rows - 1 Then
                grdKOT.Row(grdKOT.ActiveCell.Row).Delete()
                Call Summation()
            End If
        End If
    End Sub

    Private Sub grd_KeyUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdKOT.KeyUp
        ' Recomputing on every key release keeps amount and totals in step while quantity or rate
        ' is typed.
        If grdKOT.ActiveCell.Col = Qty Or grdKOT.ActiveCell.Col = Rat Then Call Calculation(grdKOT.ActiveCell.Row)
    End Sub

    ''' <summary>
    ''' Resets the grid to a header plus one blank row, zeroes the totals, clears the inputs and
    ''' shows the next order number for VchType.
    ''' </summary>
    Public Sub NewEntry()
        RowCount = grdKOT.Rows
        ' Rows are removed from the bottom up, so deleting one does not shift the indices still to
        ' be visited.
        For Count As Integer = RowCount - 1 To 1 Step -1
            grdKOT.Row(Count).Delete()
        Next
        ' Two rows remain: header row 0 and blank entry row 1.
        grdKOT.Rows = 2
        lblQty.Text = "0.00"
        ' Changing cboTable's index can raise cboTable_SelectedIndexChanged and reload the open
        ' orders list.
        cboTable.SelectedIndex = 0
        cboKOT.SelectedIndex = 0
        cboParty.Text = ""
        lblAmount.Text = "0.00"
        lblSOH.Text = "0.00"
        lblTotal.Text = "0.00"
        txtNarration.Text = ""
        txtInvNo.Text = obj.GetVchID("AN", "tblOrder", VchType)
        dtpDate.Focus()
        txtItemCode.Text = ""
    End Sub

    Private Sub SF_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDate.KeyDown, txtInvNo.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' F3 opens the customer form modally with this window passed in, and disposes it once closed.
    ''' </summary>
    Private Sub cboParty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboParty.KeyDown
        If e.KeyCode = Keys.F3 Then
            Dim f As New frmParty
            f.LoadWindow("Customer", False, 0, True, "KOTPOS", Me)
            f.ShowDialog()
            f.Dispose()
        End If
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Tab Then
        End If
    End Sub

    ''' <summary>
    ''' Validates input, then writes the header and lines in one transaction. Any statement that
    ''' affects 0 rows sets flagdata, and that rolls the whole order back instead of committing.
    ''' </summary>
    Private Sub Save(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click, SaveToolStripButton.Click
        If EditMode = True Then
            ' Editing checks permission level 2 and creating checks level 1 for VchType; a refusal
            ' ends Save before anything is written.
            If Not CheckPermission(VchType, 2, True) Then Exit Sub
        Else
            If Not CheckPermission(VchType, 1, True) Then Exit Sub
        End If
        If Val(txtInvNo.Text) = 0 Then
            MsgBox("Please enter a valid Invoice No", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Fewer than three rows means only the header and blank entry row, so there are no order
        ' lines.
        If grdKOT.Rows < 3 Then
            MsgBox("Please Enter Items to Save", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim PartySalesId As Integer
        Dim Party As String
        Dim flagQty, FlagItem, flagdata As Boolean
        ' Every data row needs a non-zero quantity and a resolved ItemId. All rows are checked
        ' before any message, and the quantity message takes precedence.
        For i As Integer = 1 To grdKOT.Rows - 2
            If Val(grdKOT.Cell(i, Qty).Text) = 0 Then
                flagQty = True
            End If
            If Val(grdKOT.Cell(i, IId).Text) = 0 Then
                FlagItem = True
            End If
        Next
        If flagQty Then
            MsgBox("Qty should be greater than zero")
            Exit Sub
        End If
        If FlagItem Then
            MsgBox("Select Items Propertly")
            Exit Sub
        End If
        Try
            Cursor = Cursors.WaitCursor
            ' An empty customer field is saved as <GENERAL CUSTOMER> with ledger id 100. A typed
            ' name must exist in tblLedger, and its id is then taken from cboParty's selected
            ' pair.
            If cboParty.Text = "" Then
                PartySalesId = 100
                Party = "<GENERAL CUSTOMER>"
            Else
                If obj.isExist("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='" & Replace(cboParty.Text, "'", "''") & "'") Then
                    PartySalesId = CInt(DirectCast(cboParty.SelectedItem, ValueDescriptionPair).Value)
                    Party = cboParty.Text
                Else
                    MsgBox("Customer does not exist;Create new customer Press F3")
                    Exit Sub
                End If
            End If
            'Create Transaction Object.
            Trans = cn.BeginTransaction()
            Dim qry As String
            Dim VchId, AN As Integer
            ' Edit mode keeps RefId as the key, so the UPDATE leaves OrderNo and creation details
            ' untouched.
            If EditMode = True Then
                VchId = RefId
                qry = "UPDATE [tblOrder] SET " & _
                      "[OrderDate] ='" & dtpDate.Value.Date & "'," & _
                      "[LedgerId] =" & PartySalesId & "," & _
                      "[Party] ='" & Replace(Party, "'", "''") & "'," & _
                      "[TableId]=" & DirectCast(cboTable.SelectedItem, ValueDescriptionPair).Value & "," & _
                      "[Table]='" & Replace(cboTable.Text, "'", "''") & "'," & _
                      "[Qty]=" & Val(lblQty.Text) & "," & _
                      "[Amount] =" & Val(lblAmount.Text) & "," & _
                      "[Total] =" & Val(lblTotal.Text) & "," & _
                      "[Waiter] ='" & Replace(cboWaiter.Text, "'", "''") & "'," & _
                      "[WaiterId] =" & DirectCast(cboWaiter.SelectedItem, ValueDescriptionPair).Value & "," & _
                      "[Narration] ='" & Replace(txtNarration.Text, "'", "''") & "' " & _
                      "WHERE [OrderId]=" & VchId
            Else
                ' Id and order number are fetched at save time, and txtInvNo is refreshed to the
                ' number actually stored.
                VchId = obj.GetMaxID("OrderId", "tblOrder")
                Dim vchNo As Integer = obj.GetVchID("AN", "tblOrder", VchType)
                txtInvNo.Text = vchNo.ToString
                qry = "INSERT INTO [tblOrder] " & _
                "([OrderId],[OrderNo],[AN],[OrderDate],[VchType],[LedgerId],[Party],[TableId],[Table],[Qty],[Amount],[Total]," & _
                "[WaiterId],[Waiter],[Narration],[UserId],[Date],[Priority],[Ready],[Processed],[Cancelled]) " & _
                "VALUES (" & VchId & ",'" & Val(txtInvNo.Text) & "'," & vchNo & ",'" & dtpDate.Value.Date & "','" & VchType & "'," & _
                                            PartySalesId & ",'" & Replace(Party, "'", "''") & "'," & _
                                             DirectCast(cboTable.SelectedItem, ValueDescriptionPair).Value & ",'" & Replace(cboTable.Text, "'", "''") & "'," & _
                                            Val(lblQty.Text) & "," & _
                                            Val(lblAmount.Text) & "," & _
                                            Val(lblTotal.Text) & "," & _
                                             DirectCast(cboWaiter.SelectedItem, ValueDescriptionPair).Value & ",'" & Replace(cboWaiter.Text, "'", "''") & "','" & _
                                            Replace(txtNarration.Text, "'", "''") & "'," & _
                                            UserID & ",'" & _
                                            Date.Now & "',0,'False','False','False')"
            End If
            ' An ExecuteQuery result of 0 affected rows marks failure. Later statements still run,
            ' but the flag blocks the commit.
            If obj.ExecuteQuery(qry) = 0 Then flagdata = True
            Dim PId As String = ""
            If EditMode = True Then
                ' Editing replaces all lines: old details are deleted and the grid rows reinserted
                ' with SlNo renumbered 1, 2 and so on.
                qry = "DELETE FROM [tblOrderDetails] WHERE [OrderId]=" & VchId
                If obj.ExecuteQuery(qry) = 0 Then flagdata = True
            End If
            ' Literal columns 1 to 6 are IId, ICo, INa, Qty, Rat and Amt.
            For i As Integer = 1 To grdKOT.Rows - 2
                qry = "INSERT INTO [tblOrderDetails]([OrderId],[SlNo],[ItemId],[ItemCode],[ItemName],[Qty],[Rate],[Amount]) " & _
                        "VALUES(" & VchId & "," & i & "," & _
                                    Val(grdKOT.Cell(i, 1).Text) & ",'" & _
                                    Replace(grdKOT.Cell(i, 2).Text, "'", "''") & "','" & _
                                    Replace(grdKOT.Cell(i, 3).Text, "'", "''") & "'," & _
                                    Val(grdKOT.Cell(i, 4).Text) & "," & _
                                    Val(grdKOT.Cell(i, 5).Text) & "," & _
                                    Val(grdKOT.Cell(i, 6).Text) & ")"
                If obj.ExecuteQuery(qry) = 0 Then flagdata = True
            Next
            ' The log entry is written before the commit or rollback decision.
            If EditMode = True Then
                obj.Log("EDIT", VchType & " VchNo : " & txtInvNo.Text, False)
            Else
                obj.Log("CREATE", VchType & " VchNo : " & txtInvNo.Text, False)
            End If
            If flagdata = False Then
                Trans.Commit()
                ' Print errors are caught and ignored after the commit, so they cannot affect the
                ' stored order.
                Try
                    ' With category printing on, dtKOT is refilled for each distinct printer in
                    ' tblCategories with the lines whose column 7 matches it. Print runs for that
                    ' printer only when the group is non-empty and auto-print is ticked, so lines
                    ' split across two printers give two print runs.
                    If GCategoryKOTPrint = True Then
                        Dim dtCat As DataTable = obj.GetDataTable("SELECT DISTINCT [Printer] FROM [tblCategories]")
                        For Each drow As DataRow In dtCat.Rows
                            dtKOT.Rows.Clear()
                            For i As Integer = 1 To grdKOT.Rows - 2
                                If grdKOT.Cell(i, 7).Text = drow("Printer").ToString Then
                                    Dim nRow As DataRow = dtKOT.NewRow
                                    nRow("SlNo") = grdKOT.Cell(i, 0).Text
                                    nRow("ItemId") = grdKOT.Cell(i, 1).Text
                                    nRow("ItemCode") = grdKOT.Cell(i, 2).Text
                                    nRow("ItemName") = grdKOT.Cell(i, 3).Text
                                    nRow("Qty") = grdKOT.Cell(i, 4).Text
                                    nRow("Rate") = grdKOT.Cell(i, 5).Text
                                    nRow("Amount") = grdKOT.Cell(i, 6).Text
                                    dtKOT.Rows.Add(nRow)
                                End If
                            Next
                            If dtKOT.Rows.Count > 0 Then
                                Printer = drow("Printer").ToString
                                If chkAutoPrint.Checked Then Print(sender, e)
                            End If
                        Next
                    Else
                        ' Without category printing, the whole order prints once when auto-print
                        ' is ticked.
                        If chkAutoPrint.Checked Then Print(sender, e)
                    End If
                Catch ex As Exception
                End Try
                ' After commit the form returns to new-entry mode, and Bind rebuilds the
                ' navigation list to include the order just saved.
                EditMode = False
                NewEntry()
                Call Bind()
            Else
                Trans.Rollback()
            End If
        Catch ex As Exception
            ' Any exception rolls back an open transaction and shows the message; Finally restores
            ' the cursor on every path.
            RollbackOpenTrans()
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Must be called before the form is shown, since Load reads these to build the navigation list
    ''' and, in edit mode, load RefId.
    ''' </summary>
    Public Sub LoadWindow(ByVal _VchType As String, Optional ByVal _EditMode As Boolean = False, Optional ByVal _RefId As Integer = 0)
        VchType = _VchType
        EditMode = _EditMode
        RefId = _RefId
    End Sub

    Private Sub txtDisPer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        SetFocus(e)
    End Sub

    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboWaiter.KeyDown, txtNarration.KeyDown
        SetFocus(e)
    End Sub

    Private Sub frmKOTPOS_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub

    Private Sub frmKOTPOS_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Layout is skipped while minimized so it is not computed from a collapsed size.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ' Keeps the form narrower than the screen by 130 pixels on screens wider than 1024 and by
        ' 15 otherwise; a 1366-wide screen gives a 1236-wide form.
        If My.Computer.Screen.Bounds.Width > 1024 Then
            Me.Size = New Size((My.Computer.Screen.Bounds.Width) - 30 - 100, Me.Height)
        Else
            Me.Size = New Size((My.Computer.Screen.Bounds.Width) - 15, Me.Height)
        End If
        ' The button panels and the party box stretch to fill the space right of tabFooter, then
        ' the form is centred over frmMain with small offsets.
        Dim Twidth As Short = tabFooter.Width + 10
        flpTable.Left = Twidth
        flpTable.Width = Me.Width - 10 - Twidth
        flpCategory.Left = Twidth
        flpCategory.Width = Me.Width - 10 - Twidth
        flpItem.Left = Twidth
        flpItem.Width = Me.Width - 10 - Twidth
        cboParty.Left = Twidth + 60
        cboParty.Width = Me.Width - 10 - Twidth - 60
        If My.Computer.Screen.Bounds.Width > 1024 Then
            Me.Left = ((frmMain.Size.Width / 2) - (Me.Size.Width / 2)) - 60
        Else
            Me.Left = ((frmMain.Size.Width / 2) - (Me.Size.Width / 2)) - 10
        End If
        Me.Top = ((frmMain.Size.Height / 2) - (Me.Size.Height / 2)) - 45
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        NewEntry()
    End Sub

    ''' <summary>
    ''' Stores the chosen scheme under VchType followed by _CURRENT PRINTSCHEME, which Load reads
    ''' back. For Order Print it opens frmOrderPrint as an MDI child with this form passed in.
    ''' </summary>
    Private Sub btnPrintDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintDesign.Click
        SetSettings(VchType & "_CURRENT PRINTSCHEME", cboPrintScheme.Text)
        PrintScheme = cboPrintScheme.Text
        If cboPrintScheme.Text = "Thermal Print" Then

        End If
        If cboPrintScheme.Text = "Order Print" Then
            frmOrderPrint.MdiParent = frmMain
            frmOrderPrint.LoadWindow(Me)
            frmOrderPrint.Show()
            frmOrderPrint.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Works as an upsert: all rows for the key are deleted, then one is inserted with the new
    ''' value. Errors are shown in a message box.
    ''' </summary>
    Public Sub SetSettings(ByVal KeyName As String, ByVal KeyValue As String)
        Try
            Call obj.ExecuteQuery("DELETE FROM [tblSettings] WHERE [KeyName]='" & Replace(KeyName, "'", "''") & "'")
            Call obj.ExecuteQuery("INSERT INTO [tblSettings]([KeyName],[KeyValue]) VALUES ('" & Replace(KeyName, "'", "''") & "','" & Replace(KeyValue, "'", "''") & "')")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Only Thermal Print has a preview; Order Print shows a notice instead.
    ''' </summary>
    Private Sub PrintPreview(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripButton.Click
        If cboPrintScheme.Text = "Thermal Print" Then
            Dim f As New frmRollPrint
            f.LoadWindow(Me, "Thermal Print", "")
            f.PrintPreview()
            My.Application.DoEvents()
            f.Dispose()
        End If
        If cboPrintScheme.Text = "Order Print" Then
            MsgBox("Line Print has no Preview available")
        End If
    End Sub

    ''' <summary>
    ''' Prints through the form matching the chosen scheme, created per call with this window passed
    ''' in and disposed afterwards. Save also calls this once per printer batch.
    ''' </summary>
    Private Sub Print(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        If cboPrintScheme.Text = "Thermal Print" Then
            Dim f As New frmRollPrint
            f.LoadWindow(Me, "Thermal Print", "")
            f.Print(False)
            My.Application.DoEvents()
            f.Dispose()
        End If
        If cboPrintScheme.Text = "Order Print" Then
            Dim f As New frmOrderPrint
            f.LoadWindow(Me)
            f.Print()
            My.Application.DoEvents()
            f.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Stored in the per-user settings section OrderWindow, which GetWindow reads back.
    ''' </summary>
    Public Sub SaveWindow()
        Try
            SaveSetting("RALVOVAN", "OrderWindow", "AutoPrint", chkAutoPrint.Checked)
            SaveSetting("RALVOVAN", "OrderWindow", "PrintPreview", chkPrintPreview.Checked)
            SaveSetting("RALVOVAN", "OrderWindow", "Printer", cboPrinter.Text)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' An empty read means the value was never saved and leaves the control's default in place.
    ''' </summary>
    Public Sub GetWindow()
        Dim Value As String = ""
        Try
            Value = GetSetting("RALVOVAN", "OrderWindow", "AutoPrint", "")
            ' CBool turns the stored text back into the checkbox state.
            If Value <> "" Then chkAutoPrint.Checked = CBool(Value)
            Value = GetSetting("RALVOVAN", "OrderWindow", "PrintPreview", "")
            If Value <> "" Then chkPrintPreview.Checked = CBool(Value)
            Value = GetSetting("RALVOVAN", "OrderWindow", "Printer", "")
            If Value <> "" Then cboPrinter.Text = CStr(Value)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ResetMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetMenuItem.Click
        Try
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ToolStrip_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip.ItemClicked

    End Sub

    Private Sub HideMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        grdKOT.Column(grdKOT.ActiveCell.Col).Visible = False
    End Sub

    ''' <summary>
    ''' Double-clicking the item-name column (3) opens the item form in edit mode for that line's
    ''' ItemId; lines with ItemId 0 are ignored.
    ''' </summary>
    Private Sub grd_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdKOT.MouseDoubleClick
        If grdKOT.ActiveCell.Col = 3 Then
            Dim ItemId As Integer = Val(grdKOT.Cell(grdKOT.ActiveCell.Row, 1).Text)
            If ItemId = 0 Then Exit Sub
            frmItem.LoadWindow(True, ItemId, True, Me)
            frmItem.MdiParent = frmMain
            frmItem.Show()
            frmItem.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Re-prices every data line, and each call also recomputes the totals.
    ''' </summary>
    Private Sub cboTaxMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For R As Integer = 1 To grdKOT.Rows - 2
            Call Calculation(R)
        Next
    End Sub

    Private Sub txtEVchID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEVchID.TextChanged
        Call LoadData(CInt(txtEVchID.Text))
    End Sub

    ''' <summary>
    ''' The printer choice is persisted immediately, not only when the form closes.
    ''' </summary>
    Private Sub cboPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrinter.SelectedIndexChanged
        SaveSetting("RALVOVAN", "OrderWindow", "Printer", cboPrinter.Text)
    End Sub

    ''' <summary>
    ''' Moves one order back in dt and loads it; from index 0 nothing moves. EditMode ends up false
    ''' only on the trailing new-order row and true on stored orders, so Save then updates RefId.
    ''' </summary>
    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
        If RowIndex > 0 Then
            RowIndex -= 1
            txt.Text = dt.Rows(RowIndex)(1).ToString
            txt.Tag = dt.Rows(RowIndex)(0).ToString
            RefId = Val(txt.Tag)
            Call LoadData(txt.Tag)
        End If
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
    End Sub

    ''' <summary>
    ''' Moves one order forward and loads it. Reaching the trailing new-order row leaves EditMode
    ''' false so the next Save inserts.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If RowIndex < dt.Rows.Count - 1 Then
            RowIndex += 1
            txt.Text = dt.Rows(RowIndex)(1).ToString
            txt.Tag = dt.Rows(RowIndex)(0).ToString
            RefId = Val(txt.Tag)
            Call LoadData(txt.Tag)
        End If
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
    End Sub

    Private Sub txtItemCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemCode.KeyDown
    End Sub

    ''' <summary>
    ''' Any letter or digit typed in the item-code box opens the item search form, seeded with that
    ''' character and tagged KOT.
    ''' </summary>
    Private Sub txtItemCode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemCode.KeyPress
        If Char.IsLetterOrDigit(e.KeyChar) Then
            Dim f As New frmItemSearch
            f.MdiParent = Me.MdiParent
            f.Search(e.KeyChar, Me, "KOT")
            f.Show()
            f.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Plus adds one to the active line's quantity whenever at least one line exists, then
    ''' re-prices it.
    ''' </summary>
    Private Sub btnPLUS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPLUS.Click
        If grdKOT.Rows > 2 Then
            grdKOT.Cell(grdKOT.ActiveCell.Row, Qty).Text = Val(grdKOT.Cell(grdKOT.ActiveCell.Row, Qty).Text) + 1
            Call Calculation(grdKOT.ActiveCell.Row)
        End If
    End Sub

    ''' <summary>
    ''' Minus never takes a quantity below 1; Remove drops a line instead.
    ''' </summary>
    Private Sub btnMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinus.Click
        If grdKOT.Rows > 2 Then
            If Val(grdKOT.Cell(grdKOT.ActiveCell.Row, Qty).Text) > 1 Then
                grdKOT.Cell(grdKOT.ActiveCell.Row, Qty).Text = Val(grdKOT.Cell(grdKOT.ActiveCell.Row, Qty).Text) - 1
                Call Calculation(grdKOT.ActiveCell.Row)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same guard as F8: only data rows can be removed.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If grdKOT.ActiveCell.Row > 0 And grdKOT.ActiveCell.Row < grdKOT.Rows - 1 Then
            grdKOT.Row(grdKOT.ActiveCell.Row).Delete()
            Call Summation()
        End If
    End Sub

    ''' <summary>
    ''' This handler and the two that follow swap the Save button image for the hover, press and
    ''' normal states.
    ''' </summary>
    Private Sub btnSave_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = My.Resources.SaveL
    End Sub

    Private Sub btnSave_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnSave.MouseClick
        btnSave.BackgroundImage = My.Resources.SaveD
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = My.Resources.Save
    End Sub

    Private Sub txtItemCode_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtItemCode.MouseClick
        txtItemCode.SelectAll()
    End Sub

    ''' <summary>
    ''' A space opens the batch search form tagged KOT.
    ''' </summary>
    Private Sub txtBatchCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = " " Then
            frmBatchSearch.MdiParent = Me.MdiParent
            frmBatchSearch.Search(e.KeyChar, Me, "KOT")
            frmBatchSearch.Show()
            frmBatchSearch.Activate()
        End If
    End Sub

    Private Sub cboPrintScheme_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPrintScheme.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Changing the table reloads its open orders; the selected item must be a
    ''' ValueDescriptionPair.
    ''' </summary>
    Private Sub cboTable_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTable.SelectedIndexChanged
        Call OrderLoad(DirectCast(cboTable.SelectedItem, ValueDescriptionPair).Value)
    End Sub


    ''' <summary>
    ''' Marks the order selected in cboKOT as cancelled, so later OrderLoad lists leave it out.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        If cboKOT.Text = "<NONE>" Then Exit Sub
        obj.ExecuteQuery("UPDATE [tblOrder] SET [Cancelled]='True' WHERE [OrderId]=" & DirectCast(cboKOT.SelectedItem, ValueDescriptionPair).Value)
        MsgBox("KOT Cancelled")
    End Sub

    ''' <summary>
    ''' Moves the order shown in the navigator, whose id is in txt.Tag, to the selected table. The
    ''' message appears when ExecuteQuery's result converts to True, which means non-zero.
    ''' </summary>
    Private Sub btnChange_Click(sender As Object, e As EventArgs) Handles btnChange.Click
        If obj.ExecuteQuery("UPDATE [tblOrder] SET [TableId]=" & DirectCast(cboTable.SelectedItem, ValueDescriptionPair).Value & "," & _
                            "[Table]='" & Replace(cboTable.Text, "'", "''") & "' " & _
                            "WHERE [OrderId]=" & Val(txt.Tag)) Then MsgBox("Table Changed")
    End Sub

    ''' <summary>
    ''' Digit and dot buttons append their caption to txtCal1, so pressing 1, dot, 5 builds 1.5.
    ''' </summary>
    Private Sub btnCal1_Click(sender As Object, e As EventArgs) Handles bDot.Click, b9.Click, b8.Click, b7.Click, b6.Click, b5.Click, b4.Click, b3.Click, b2.Click, b1.Click, b0.Click
        Dim btn As Button
        btn = sender
        txtCal1.Text = txtCal1.Text & btn.Text
    End Sub

    Private Sub bClear_Click(sender As Object, e As EventArgs) Handles bClear.Click
        txtCal1.Text = ""
    End Sub

    ''' <summary>
    ''' Writes the keypad value into the quantity cell remembered on double-click, only for a data
    ''' row, then re-prices it; an empty keypad leaves the quantity unchanged. The keypad is cleared
    ''' and hidden afterwards in every case.
    ''' </summary>
    Private Sub bEnter_Click(sender As Object, e As EventArgs) Handles bEnter.Click
        Try
            If cIndex = Qty Then
                If rIndex > 0 And rIndex < grdKOT.Rows - 1 Then
                    If txtCal1.Text <> "" Then grdKOT.Cell(rIndex, cIndex).Text = Val(txtCal1.Text)
                    Call Calculation(rIndex)
                End If
            End If
        Catch ex As Exception
        End Try
        txtCal1.Text = ""
        pl1.Visible = False
    End Sub

    ''' <summary>
    ''' Remembers the double-clicked cell and shows the keypad only for the quantity column of a
    ''' data row.
    ''' </summary>
    Private Sub grd_MouseClick(sender As Object, e As MouseEventArgs) Handles grdKOT.MouseDoubleClick
        rIndex = grdKOT.ActiveCell.Row
        cIndex = grdKOT.ActiveCell.Col
        If cIndex = Qty Then
            If rIndex > 0 And rIndex < grdKOT.Rows - 1 Then pl1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Closes the keypad without changing the grid.
    ''' </summary>
    Private Sub bClose_Click(sender As Object, e As EventArgs) Handles bClose.Click
        txtCal1.Text = ""
        pl1.Visible = False
    End Sub
End Class
