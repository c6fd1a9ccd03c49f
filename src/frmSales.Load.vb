' Sales voucher entry form. Load sets default combo selections, fills lookup lists from the
' database and starts the background worker. It then calls Bind to work out the next invoice
' number, NewEntry to reset the form, and, in edit mode, LoadData to fill the form with the record
' RefId. The methods share the table dt, RowIndex and the txt box with its Tag, all keyed by
' VchType. Closing asks for confirmation only for unsaved new entries, then calls SaveWindow.
Partial Public Class frmSales
    Inherits System.Windows.Forms.Form

    Public WithEvents lblPrinter As System.Windows.Forms.Label
    Public WithEvents cboPrinter As System.Windows.Forms.ComboBox
    Public WithEvents lblCGSTAmt As System.Windows.Forms.Label
    Public WithEvents lblSGSTAmt As System.Windows.Forms.Label
    Public WithEvents lblIGSTAmt As System.Windows.Forms.Label
    Public WithEvents lblCessAmt As System.Windows.Forms.Label
    Public WithEvents cboState As System.Windows.Forms.ComboBox
    Public WithEvents cboBillType As System.Windows.Forms.ComboBox
    Public WithEvents cboPriceList As System.Windows.Forms.ComboBox
    Public WithEvents lblBalance As System.Windows.Forms.Label
    Public WithEvents lblCash As System.Windows.Forms.Label
    Public WithEvents lblBankLedger As System.Windows.Forms.Label
    Public WithEvents lblCardAmount As System.Windows.Forms.Label
    Public WithEvents lblFloodCessAmt As System.Windows.Forms.Label
    Public WithEvents cboTable As System.Windows.Forms.ComboBox
    Public WithEvents cboCounter As System.Windows.Forms.ComboBox
    Public WithEvents cboTaxType As System.Windows.Forms.ComboBox
    Public WithEvents lblPayMethod As System.Windows.Forms.Label
    Public WithEvents lblUPIAmount As System.Windows.Forms.Label
    Public WithEvents txtPartyGSTIN As System.Windows.Forms.TextBox
    Public WithEvents txtOrderList As System.Windows.Forms.TextBox
    Public WithEvents txtAddress As System.Windows.Forms.TextBox
    Public WithEvents txtTableList As System.Windows.Forms.TextBox
    Public WithEvents txtMobileNo As System.Windows.Forms.TextBox
    Public WithEvents lblTokenNo As System.Windows.Forms.Label

    Private Sub frmSales_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' In barcode mode, each time the form is activated, focus returns to column BCo of the
        ' grid's last row so scanning can carry on there.
        If BarCode = True Then grd.Cell(grd.Rows - 1, BCo).SetFocus()
    End Sub

    Private Sub frmSales_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The prompt appears only for a new entry whose grid holds more than two rows. Edit mode
        ' closes without asking.
        If grd.Rows > 2 And EditMode = False Then
            If MessageBox.Show("Are you sure want to close window", "Sales", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' This runs on every close that is not cancelled, whether or not the prompt was shown.
        Call SaveWindow()
    End Sub

    Private Sub frmSales_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2 passes the key event straight into the same Save handler.
        If e.KeyCode = Keys.F2 Then Call Save(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmSales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMOP.SelectedIndex = 0
        cboTaxType.SelectedIndex = 1
        cboSalesOrder.SelectedIndex = 0
        cboDeliveryNote.SelectedIndex = 0
        cboState.Text = GCompanyState
        cboBillType.Text = "NONE"
        TableLoad = True
        cboTable.Items.Add(New ValueDescriptionPair("1", "<NONE>"))
        cboTable.SelectedIndex = 0
        cboSalesMan.Items.Add(New ValueDescriptionPair("2", "<WAITER>"))
        cboSalesMan.SelectedIndex = 0
        cboCounter.Items.Add(New ValueDescriptionPair("1", "<COUNTER>"))
        cboCounter.SelectedIndex = 0
        ' The worker is started before SetWindow and the list fills below, so it runs alongside
        ' the rest of Load.
        bw.RunWorkerAsync()

        Call SetWindow()

        If BarCode = False Then
            If AdvancedSearch = False Then
                ' The item-code list in grid column 4 is filled only when neither barcode entry
                ' nor advanced search is on.
                Call FillItemData(grd.ComboBox(4), "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'", True)
            End If
        End If

        Call FillItemData(cboParty, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='CUSTOMER'", False)

        If GPriceList Then
            Call FillItemData(cboPriceList, "SELECT [PriceListID],[PriceList] FROM [tblPriceList] WHERE [Active]='True'", True)
        End If
        ' "<NONE>" is inserted at index 0 whether or not price lists were loaded, so selecting
        ' index 0 always succeeds.
        cboPriceList.Items.Insert(0, "<NONE>")
        cboPriceList.SelectedIndex = 0
        Call Bind()
        Call NewEntry()
        ' LoadData runs after NewEntry, so the stored record replaces the blank entry.
        If EditMode = True Then Call LoadData(RefId)
        cboPrintScheme.SelectedIndex = 0
        PrintScheme = cboPrintScheme.Text
        Call ErrorCheck()
        ' The settings key is built from the voucher type. For example, "Sales" gives
        ' "Sales_CURRENT PRINTSCHEME".
        Dim ShowPrintScheme As String = GetSettings(VchType + "_CURRENT PRINTSCHEME")
        If ShowPrintScheme <> "" Then
            ' A saved scheme replaces the default first item only if it is one of these three
            ' names.
            If (ShowPrintScheme = "Thermal Print") Or (ShowPrintScheme = "STANDARD") Or (ShowPrintScheme = "Line Print") Then
                PrintScheme = ShowPrintScheme
                cboPrintScheme.Text = ShowPrintScheme
            End If
        End If
    End Sub

    Public Sub Bind()
        Dim strsql As String
        ' Single quotes are doubled so the voucher type stays inside the SQL literal. For example,
        ' O'X becomes O''X.
        strsql = "SELECT [InvId],[InvNo] FROM [tblSales] WHERE [VchType]='" & Replace(VchType, "'", "''") & "' ORDER BY [InvId]"
        dt = obj.GetDataTable(strsql)
        Dim dtRow As DataRow
        ' A row is added for the unsaved voucher, holding the next ID and the next voucher number.
        dtRow = dt.NewRow
        dtRow("InvId") = obj.GetMaxID("InvId", "tblSales")
        dtRow("InvNo") = obj.GetVchID("AN", "tblSales", VchType)
        ' Sales and PettySales get their prefix added in front of the number. Any other type keeps
        ' the unprefixed number from the line above.
        If VchType = "Sales" Then dtRow("InvNo") = GPrefixSales & CStr(obj.GetVchID("AN", "tblSales", VchType))
        If VchType = "PettySales" Then dtRow("InvNo") = GPrefixPettySales & CStr(obj.GetVchID("AN", "tblSales", VchType))
        dt.Rows.Add(dtRow)
        ' The new row is last, so txt shows its number, Tag holds its ID, and RowIndex points at
        ' it.
        txt.Text = dt.Rows(dt.Rows.Count - 1)(1).ToString()
        txt.Tag = dt.Rows(dt.Rows.Count - 1)(0).ToString()
        RowIndex = dt.Rows.Count - 1
    End Sub
End Class
