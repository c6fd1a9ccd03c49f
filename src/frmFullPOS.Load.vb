' Builds and drives a touch-screen sales window from the database. On load it creates button
' panels for categories, tables, floors, modifiers and the 50 latest POS invoices, and wires each
' button to a click handler in this class. Category clicks fill the item panel, item clicks call
' ItemLoad, and invoice clicks switch to edit mode and call LoadData. Load must set VchType before
' ErrorCheck and before the print-scheme file paths are built, and it must run NewEntry before
' LoadData so that an edited bill is filled into a fresh form. Closing is blocked while Hold is
' set, and SaveWindow runs on every close that goes ahead.
Imports System.IO

Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

    Public WithEvents dtpDateK As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' Exit Sub after setting Cancel keeps SaveWindow from running while the window is on hold.
    ''' </summary>
    Private Sub frmFullPOS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Hold = True Then e.Cancel = True : MsgBox("Window is on Hold") : Exit Sub

        ' Confirmation is asked only when Rows is above 2 and no existing bill is being edited.
        ' Answering No cancels the close and skips SaveWindow.
        If grd.Rows > 2 And EditMode = False Then
            If MessageBox.Show("do you want to close this window", "Sales", MessageBoxButtons.YesNo) = DialogResult.No Then e.Cancel = True : Exit Sub
        End If
        ' Reached by every close that is not cancelled, in both new and edit mode.
        SaveWindow()

        ' Any exception from the second display is swallowed, so it can never stop the window from
        ' closing.
        Try
            If GSecondDisplay = True Then frmSecondDisplay.tabMain.SelectedIndex = 1
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmFullPOS_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F2 saves only while Savings is False, so a repeated F2 during a save does nothing.
        If e.KeyCode = Keys.F2 Then If Savings = False Then BillSave()

        ' Escape goes through Close, so the Hold and confirmation checks in FormClosing still
        ' apply.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmFullPOS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboMOP.SelectedIndex = 0
        VchType = "POS"

        ' Every column is added without a type, so KOT rows hold plain objects and callers must
        ' convert Qty, Rate and Amount themselves.
        dtKOT = New DataTable
        dtKOT.Columns.Add("SlNo")
        dtKOT.Columns.Add("ItemId")
        dtKOT.Columns.Add("ItemCode")
        dtKOT.Columns.Add("ItemName")
        dtKOT.Columns.Add("Qty")
        dtKOT.Columns.Add("Rate")
        dtKOT.Columns.Add("Amount")
        dtKOT.Columns.Add("Description")

        cboState.Text = GCompanyState
        cboBillType.Text = "NONE"
        cboCopy.SelectedIndex = 0
        cboKOTCopy.SelectedIndex = 0

        ' TaxType follows the global GST switch: "GST" when it is on and "<NONE>" otherwise.
        If GST = False Then TaxType = "<NONE>" Else TaxType = "GST"

        bw.RunWorkerAsync()

        ' Each selector gets a single placeholder entry with a fixed value, and that entry is
        ' selected so the combo never starts empty.
        cboSalesMan.Items.Add(New ValueDescriptionPair("2", "<WAITER>"))
        cboSalesMan.SelectedIndex = 0

        cboCounter.Items.Add(New ValueDescriptionPair("1", "<COUNTER>"))
        cboCounter.SelectedIndex = 0

        SetWindow()

        cboTable.Items.Add(New ValueDescriptionPair("1", "<NONE>"))
        cboTable.SelectedIndex = 0

        cboKOT.Items.Add(New ValueDescriptionPair("0", "<NONE>"))
        cboKOT.SelectedIndex = 0

        ' Only sales categories other than the "<NONE>" row are shown. The button Tag carries
        ' CategoryID, which btn_Click puts into its item query.
        Dim dt As DataTable = obj.GetDataTable("SELECT [CategoryID],[Category],[Active] FROM [tblCategories] WHERE [Category]<>'<NONE>' AND [SalesItem]='True' ORDER BY  [Category]")

        For Each r As DataRow In dt.Rows
            Dim btn As New Button
            btn.Text = r.Item("Category").ToString
            btn.Tag = r.Item("CategoryID").ToString
            btn.Width = 100
            btn.Height = 40
            btn.BackgroundImage = My.Resources.DarkBlueBtn
            btn.BackgroundImageLayout = ImageLayout.Stretch
            btn.ForeColor = Color.White
            btn.FlatStyle = Windows.Forms.FlatStyle.Flat
            btn.FlatAppearance.BorderSize = 0
            btn.Margin = New Padding(1)
            btn.Font = New Drawing.Font("Helvetica", 9, FontStyle.Regular)
            AddHandler btn.Click, AddressOf btn_Click
            flpCategory.Controls.Add(btn)
        Next

        ' Table buttons are ordered by TableId, and TableOccupancy later matches their Tag against
        ' open orders.
        dt = obj.GetDataTable("SELECT [TableId],[Table] FROM [tblTable] WHERE [Table]<>'<NONE>' ORDER BY [TableId]")

        For Each r As DataRow In dt.Rows
            Dim btnTable As New Button
            btnTable.Text = r.Item("Table").ToString
            btnTable.Tag = r.Item("TableId").ToString
            btnTable.Width = 110
            btnTable.Height = 30
            btnTable.BackgroundImage = My.Resources.Goldenebtn
            btnTable.BackgroundImageLayout = ImageLayout.Stretch
            btnTable.ForeColor = Color.White
            btnTable.FlatStyle = Windows.Forms.FlatStyle.Flat
            btnTable.FlatAppearance.BorderSize = 0
            btnTable.Margin = New Padding(2)
            AddHandler btnTable.Click, AddressOf btnTable_Click
            flpTable.Controls.Add(btnTable)

            ' isTable becomes True only if at least one table row exists. With no tables it keeps
            ' whatever value it had before.
            isTable = True
        Next

        ' The four floor buttons are fixed, not read from the database. Each Tag ("<Floor>",
        ' "Floor1", and so on) is compared with the [Floor] column in btnFloor_Click.
        If GFloor = True Then
            FloorButton("<Floor>", "<Floor>")
            FloorButton("Floor1", "Floor 1")
            FloorButton("Floor2", "Floor 2")
            FloorButton("Floor3", "Floor 3")
        End If

        cboPriceList.Items.Add(New ValueDescriptionPair(0, "<NONE>"))
        cboPriceList.SelectedIndex = 0

        ' Modifier buttons carry no Tag, because btnMod_Click uses only their text.
        If GModifiers = True Then
            dt = obj.GetDataTable("SELECT [Modifier] FROM [tblModifier] WHERE [Active]='True' ORDER BY [ModifierId]")

            For Each r As DataRow In dt.Rows
                Dim btnMod As New Button
                btnMod.Text = r.Item("Modifier").ToString
                btnMod.Width = 100
                btnMod.Height = 30
                btnMod.BackgroundImage = My.Resources.DarkBlueBtn
                btnMod.BackgroundImageLayout = ImageLayout.Stretch
                btnMod.ForeColor = Color.White
                btnMod.FlatStyle = Windows.Forms.FlatStyle.Flat
                btnMod.FlatAppearance.BorderSize = 0
                btnMod.Margin = New Padding(1)
                btnMod.Font = New Drawing.Font("Helvetica", 9, FontStyle.Regular)
                AddHandler btnMod.Click, AddressOf btnMod_Click
                flpMod.Controls.Add(btnMod)
            Next
        End If

        Bind()

        ' NewEntry resets the form first, and LoadData then fills it when a bill is being edited.
        ' Swapping these two would wipe the loaded bill.
        NewEntry()

        If EditMode = True Then LoadData(RefId)

        ' The print schemes start at index 0, and the saved settings below may then replace the
        ' POS and KOT choices.
        cboPrintScheme.SelectedIndex = 0
        cboKOTPrintScheme.SelectedIndex = 0
        cboPKPrintScheme.SelectedIndex = 0

        ' Runs after EditMode and VchType are final, because its cleanup applies only to a new POS
        ' entry.
        ErrorCheck()

        If GSecondDisplay = True Then
            frmSecondDisplay.Show()
            frmSecondDisplay.SendToBack()
            frmSecondDisplay.ShowInTaskbar = False
        End If

        Dim str As String = GetSettings("POS_CURRENT PRINTSCHEME")

        ' A saved scheme is applied only if it is one of the listed names. Any other value leaves
        ' index 0 selected.
        If str <> "" Then
            If str = "STANDARD" Or str = "Thermal Print" Or str = "Line Print" Then
                cboPrintScheme.Text = str
            End If
        End If

        str = GetSettings("KOT_KOT_CURRENT PRINTSCHEME")

        If str <> "" Then
            If str = "Thermal Print" Or str = "Order Print" Then
                cboKOTPrintScheme.Text = str
            End If
        End If

        ' The thermal scheme is written to disk only when the file is missing. For company code C
        ' the path is StartupPath\Resources\C\POS_ThermalWSPrint.xml, and a file that already
        ' exists is reused unchanged.
        If cboPrintScheme.Text = "Thermal Print" Then
            Dim ComputerFolder As String = Application.StartupPath & "\Resources\" & GCompanyCode
            If Directory.Exists(ComputerFolder) = False Then Directory.CreateDirectory(ComputerFolder)

            Dim FilePath As String = ComputerFolder & "\" & VchType & "_ThermalWSPrint.xml"

            If File.Exists(FilePath) = False Then
                Dim obj As Object = GetPrintScheme(VchType, cboPrintScheme.Text)

                If obj IsNot Nothing Then
                    Dim b As Byte() = CType(obj, Byte())

                    ' The stored scheme is held as compressed bytes and is decompressed as UTF-8
                    ' text before it is written out as XML.
                    Dim printScheme As String = DecompressString(New MemoryStream(b), System.Text.Encoding.UTF8)

                    Dim SW = New StreamWriter(FilePath)
                    SW.Write(printScheme)
                    SW.Close()
                End If
            End If
        End If


        ' For STANDARD the file name includes the scheme text, giving POS_STANDARD.xml. "Line
        ' Print" has no caching step here.
        If cboPrintScheme.Text = "STANDARD" Then
            Dim ComputerFolder As String = Application.StartupPath & "\Resources\" & GCompanyCode
            If Directory.Exists(ComputerFolder) = False Then Directory.CreateDirectory(ComputerFolder)

            Dim FilePath As String = ComputerFolder & "\" & VchType & "_" & cboPrintScheme.Text & ".xml"

            If File.Exists(FilePath) = False Then
                Dim obj As Object = GetPrintScheme(VchType, cboPrintScheme.Text)

                If obj IsNot Nothing Then
                    Dim b As Byte() = CType(obj, Byte())

                    Dim printScheme As String = DecompressString(New MemoryStream(b), System.Text.Encoding.UTF8)

                    Dim SW = New StreamWriter(FilePath)
                    SW.Write(printScheme)
                    SW.Close()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Removes the previous item buttons, then lists the active items of the clicked category by
    ''' name. In BarCode mode only items with BarCodeType 'MNF' are listed.
    ''' </summary>
    Private Sub btn_Click(sender As Object, e As EventArgs)
        DisposeButtons(flpItem)
        flpItem.Controls.Clear()

        Dim btn As Button = DirectCast(sender, Button)

        Dim sSql As String = "SELECT [ItemID],[ItemCode],[ItemName] FROM [tblItemMaster] WHERE [Active]='True' AND [CategoryID]=" & btn.Tag & " ORDER BY [ItemName]"

        If BarCode = True Then sSql = "SELECT [ItemID],[ItemCode],[ItemName] FROM [tblItemMaster] WHERE [Active]='True' AND [BarCodeType]='MNF' AND [CategoryID]=" & btn.Tag & " ORDER BY [ItemName]"

        Dim dt As DataTable = obj.GetDataTable(sSql)


        For Each r As DataRow In dt.Rows
            Dim btnItem As New Button
            btnItem.Text = r.Item("ItemName").ToString
            btnItem.Tag = r.Item("ItemID").ToString
            btnItem.Width = 110
            btnItem.Height = 50
            btnItem.BackgroundImage = My.Resources.DarkGreybtn
            btnItem.BackgroundImageLayout = ImageLayout.Stretch
            btnItem.ForeColor = Color.White
            btnItem.FlatStyle = Windows.Forms.FlatStyle.Flat
            btnItem.FlatAppearance.BorderSize = 0
            btnItem.Margin = New Padding(1)

            ' An item photo replaces the grey background when one exists. For example, item 15
            ' looks for ItemImage/img15.jpg under the company folder.
            Dim FilePath As String = Application.StartupPath & "/Resources/" & GCompanyCode & "/ItemImage/img" & r.Item("ItemID").ToString & ".jpg"

            If File.Exists(FilePath) = True Then btnItem.BackgroundImage = System.Drawing.Image.FromFile(FilePath)

            AddHandler btnItem.Click, AddressOf btnItem_Click
            flpItem.Controls.Add(btnItem)
        Next

        ' Every category button is reset to regular weight, so only the clicked one is shown in
        ' bold.
        For Each c As Control In flpCategory.Controls
            c.Font = New Drawing.Font("Helvetica", 9, FontStyle.Regular)
        Next

        btn.Font = New Drawing.Font("Helvetica", 9, FontStyle.Bold)

        ' In barcode mode focus goes back to the scan box, so the next scan is not lost to the
        ' button.
        If BarCode = True Then txtBatchCode.Focus()

        ' Any error while playing the key sound is ignored, so a missing or broken sound file
        ' never blocks the click.
        Try
            If GKeypadSound = True Then My.Computer.Audio.Play(Application.StartupPath & "\Audio\key.wav", AudioPlayMode.Background)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Selects the clicked table, highlights its button in brown and, when GPOSKOT is off, adds it
    ''' to the comma-separated table list.
    ''' </summary>
    Private Sub btnTable_Click(sender As Object, e As EventArgs)
        Dim btn As Button = DirectCast(sender, Button)

        ' Setting "<NONE>" first makes the Text always change, even when the same table is clicked
        ' twice.
        cboTable.Text = "<NONE>"
        cboTable.Text = btn.Text

        For Each c As Control In flpTable.Controls
            c.ForeColor = Color.White
        Next

        btn.ForeColor = Color.Brown

        If BarCode = True Then txtBatchCode.Focus()

        Try
            If GKeypadSound = True Then My.Computer.Audio.Play(Application.StartupPath & "\Audio\key.wav", AudioPlayMode.Background)
        Catch ex As Exception

        End Try

        ' The table is passed through RemoveListEntry before it is appended. For example, a list
        ' of "T1" plus T2 gives "T1,T2", and an empty list takes the name with no leading comma.
        If GPOSKOT = False Then
            txtTableList.Text = RemoveListEntry(txtTableList.Text, cboTable.Text)

            If txtTableList.Text.Trim = "" Then
                txtTableList.Text = txtTableList.Text + cboTable.Text
            Else
                txtTableList.Text = txtTableList.Text + "," + cboTable.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the table panel with only the tables whose [Floor] equals the floor button's Tag,
    ''' then recolours them by occupancy. The new buttons reuse btnTable_Click.
    ''' </summary>
    Private Sub btnFloor_Click(sender As Object, e As EventArgs)
        Dim btn As Button = DirectCast(sender, Button)

        cboTable.Text = "<NONE>"
        cboTable.Text = btn.Text

        For Each c As Control In flpFloor.Controls
            c.ForeColor = Color.White
        Next

        btn.ForeColor = Color.Brown

        flpTable.Controls.Clear()

        dt = obj.GetDataTable("SELECT [TableId],[Table] FROM [tblTable] WHERE [Table]<>'<NONE>' AND [Floor]='" & btn.Tag & "' ORDER BY [TableId]")

        For Each r As DataRow In dt.Rows
            Dim btnFloor As New Button
            btnFloor.Text = r.Item("Table").ToString
            btnFloor.Tag = r.Item("TableId").ToString
            btnFloor.Width = 110
            btnFloor.Height = 30
            btnFloor.BackgroundImage = My.Resources.Goldenebtn
            btnFloor.BackgroundImageLayout = ImageLayout.Stretch
            btnFloor.ForeColor = Color.White
            btnFloor.FlatStyle = Windows.Forms.FlatStyle.Flat
            btnFloor.FlatAppearance.BorderSize = 0
            btnFloor.Margin = New Padding(2)
            AddHandler btnFloor.Click, AddressOf btnTable_Click
            flpTable.Controls.Add(btnFloor)

            isTable = True
        Next

        TableOccupancy()

        Try
            If GKeypadSound = True Then My.Computer.Audio.Play(Application.StartupPath & "\Audio\key.wav", AudioPlayMode.Background)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Name becomes the Tag used in the floor query, and Text is the caption shown to the user.
    ''' </summary>
    Sub FloorButton(ByVal Name As String, ByVal Text As String)
        Dim btnFloor As New Button
        btnFloor.Width = 110
        btnFloor.Height = 30
        btnFloor.BackgroundImage = My.Resources.Goldenebtn
        btnFloor.BackgroundImageLayout = ImageLayout.Stretch
        btnFloor.ForeColor = Color.White
        btnFloor.FlatStyle = Windows.Forms.FlatStyle.Flat
        btnFloor.FlatAppearance.BorderSize = 0
        btnFloor.Margin = New Padding(2)
        AddHandler btnFloor.Click, AddressOf btnFloor_Click
        btnFloor.Text = Text
        btnFloor.Tag = Name

        flpFloor.Controls.Add(btnFloor)
    End Sub

    ''' <summary>
    ''' Every table button first gets the default golden image. It turns orange if any order that is
    ''' neither processed nor cancelled has a matching TableId. Each button scans all open orders,
    ''' so the cost grows with tables times orders.
    ''' </summary>
    Sub TableOccupancy()
        Dim dt As DataTable = obj.GetDataTable("SELECT [OrderId],[TableId],[Table] FROM [tblOrder] WHERE [Processed]='False' AND [Cancelled]='False'")

        For Each c As Control In flpTable.Controls
            c.BackgroundImage = My.Resources.Goldenebtn

            For Each r As DataRow In dt.Rows
                If r.Item("TableId").ToString = c.Tag.ToString Then
                    c.BackgroundImage = My.Resources.Orangebtn
                End If
            Next
        Next
    End Sub

    Private Sub btnItem_Click(sender As Object, e As EventArgs)
        Dim btn As Button = DirectCast(sender, Button)

        ' The Tag was filled from ItemID when the button was built, so CInt gives the item id
        ' passed to ItemLoad.
        ItemLoad(CInt(btn.Tag))

        Try
            If GKeypadSound = True Then My.Computer.Audio.Play(Application.StartupPath & "\Audio\key.wav", AudioPlayMode.Background)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnMod_Click(sender As Object, e As EventArgs)
        Dim btn As Button = DirectCast(sender, Button)

        ' Writes the modifier text into the KOT grid cell at rKIndex and cKIndex, so the current
        ' cell position must be tracked before a modifier is clicked.
        grdKOT.Cell(rKIndex, cKIndex).Text = btn.Text
    End Sub

    ''' <summary>
    ''' Lists up to 50 POS invoices, newest first by InvId. The button shows InvNo and stores InvId
    ''' in its Tag.
    ''' </summary>
    Sub Bind()
        Dim str As String = "SELECT TOP 50 [InvId],[InvNo] FROM [tblSales] WHERE [VchType]='POS' ORDER BY [InvId] DESC"
        dt = obj.GetDataTable(str)

        flp.Controls.Clear()
        For Each r As DataRow In dt.Rows
            Dim btn As New Button
            btn.Text = r("InvNo").ToString
            btn.Tag = r("InvId").ToString
            btn.Width = 75
            btn.Height = 30
            btn.BackColor = Color.Gray
            btn.ForeColor = Color.White
            btn.FlatStyle = FlatStyle.Flat
            btn.FlatAppearance.BorderSize = 1
            btn.FlatAppearance.BorderColor = Color.DarkGray
            btn.Margin = New Padding(1)
            AddHandler btn.Click, AddressOf btnList_Click
            flp.Controls.Add(btn)
        Next
    End Sub

    Private Sub btnList_Click(sender As Object, e As EventArgs)
        Dim btn As Button = DirectCast(sender, Button)

        ' Val returns 0 for an empty or non-numeric Tag, and in that case nothing is loaded and
        ' EditMode stays as it was.
        RefId = Val(btn.Tag)
        If RefId = 0 Then Exit Sub
        EditMode = True
        LoadData(RefId)
    End Sub

    ''' <summary>
    ''' Deletes POS detail, stock-history and account rows whose id is above the InvId value that
    ''' GetLastID returns for tblSales. For example, if that value is 120, rows from 121 upward are
    ''' removed. Runs only for a new POS entry, and any error is swallowed.
    ''' </summary>
    Sub ErrorCheck()
        Try

            If EditMode = False And VchType = "POS" Then
                Dim T As Integer = obj.GetLastID("InvId", "tblSales")
                obj.Execute("DELETE FROM [tblSalesDetails] WHERE [InvId]>" & T, True)
                obj.Execute("DELETE FROM [tblStockHistory] WHERE [RefId]>" & T & " AND [VchType]='POS'", True)
                obj.Execute("DELETE FROM [tblAccounts] WHERE [VchId]>" & T & " AND [TrType]='POS'", True)
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
