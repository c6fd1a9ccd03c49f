''' <summary>
''' Settings window that loads the program's global option variables into checkboxes, up-down
''' controls and text boxes, and writes them back one tab at a time. Saving copies each control into
''' its global variable and stores it as a key/value row in tblSettings through SetSettings. For
''' several options it also shows or hides the matching menu items and buttons on frmMain straight
''' away. Other buttons run database maintenance through the shared obj helper: clearing
''' transactions or masters, renumbering vouchers, switching item tax inclusivity and recomputing
''' POS tax figures. Most destructive actions first open frmPassword, which receives this form
''' through LoadWindow, and then read the public Authenticate field.
''' </summary>
Public Class frmApplicationSettings
    ''' <summary>
    ''' Single database helper, built with an empty string argument and reused by every query in
    ''' this form, including SetSettings and all the maintenance handlers.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    ''' <summary>
    ''' Public so the password dialog, which is handed this form through LoadWindow, can report its
    ''' result. Handlers read it only after ShowDialog returns, and some of them reset it to False
    ''' when they finish.
    ''' </summary>
    Public Authenticate As Boolean
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves only the tab selected in tabMain. Each block tests one SelectedIndex value from 0 to
    ''' 4, so at most one block runs per click, and an index outside that range saves nothing and
    ''' shows no message. The permission check runs first and cancels the whole save when
    ''' CheckPermission returns False.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If CheckPermission("Application", 2, True) = False Then Return
        Dim Keyname As String
        Dim Keyvalue As String

        'General
        If tabMain.SelectedIndex = 0 Then
            ' Every setting follows the same order: key name, string value, then the global
            ' variable so the running program sees the change at once, then persist. Boolean
            ' options are stored as the text True or False produced by Checked.ToString.
            Keyname = "UPDATEITEMRATE"
            Keyvalue = chkUpdateItemRate.Checked.ToString
            GUpdateItemRate = chkUpdateItemRate.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "ADVANCEDSEARCH"
            Keyvalue = chkAdvancedSearch.Checked.ToString
            AdvancedSearch = chkAdvancedSearch.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "Free"
            Keyvalue = chkFree.Checked.ToString
            GFree = chkFree.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "ItemDiscount"
            Keyvalue = chkItemDiscount.Checked.ToString
            GItemDiscount = chkItemDiscount.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "ItemDescription"
            Keyvalue = chkItemDescription.Checked.ToString
            GItemDescription = chkItemDescription.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "QtyRound"
            ' The up-down Value is converted implicitly to a string for storage, so a value of 2
            ' is saved as 2, while the global receives the numeric value directly.
            Keyvalue = upQtyRound.Value
            GQtyRound = upQtyRound.Value
            SetSettings(Keyname, Keyvalue)

            Keyname = "PriceRound"
            Keyvalue = upPriceRound.Value
            GPriceRound = upPriceRound.Value
            SetSettings(Keyname, Keyvalue)

            Keyname = "CurrencyRound"
            Keyvalue = upCurrencyRound.Value
            GCurrencyRound = upCurrencyRound.Value
            SetSettings(Keyname, Keyvalue)

            Keyname = "BillAmountRound"
            Keyvalue = upBillAmountRound.Value
            GBillAmountRound = upBillAmountRound.Value
            SetSettings(Keyname, Keyvalue)

            Keyname = "PRICELIST"
            Keyvalue = chkPriceList.Checked.ToString
            GPriceList = chkPriceList.Checked
            SetSettings(Keyname, Keyvalue)
            ' Menu visibility on frmMain follows the global right after it is saved, so the main
            ' menu changes without a restart.
            frmMain.PriceListToolStripMenuItem.Visible = GPriceList

            Keyname = "PrintMessage"
            Keyvalue = chkPrintMessage.Checked.ToString
            GPrintMessage = chkPrintMessage.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "KOTLock"
            Keyvalue = chkKOTLock.Checked.ToString
            GKOTLock = chkKOTLock.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "EditKOTRate"
            Keyvalue = chkEditKOTRate.Checked.ToString
            GEditKOTRate = chkEditKOTRate.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "SingleTableKOT"
            Keyvalue = chkSingleTableKOT.Checked.ToString
            GSingleTableKOT = chkSingleTableKOT.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "KeypadSound"
            Keyvalue = chkKeypadSound.Checked.ToString
            GKeypadSound = chkKeypadSound.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "SetFocustoQty"
            Keyvalue = chkSetFocusOnQty.Checked.ToString
            GSetFocustoQty = chkSetFocusOnQty.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "LockTaxType"
            Keyvalue = chkLockTaxType.Checked.ToString
            GLockTaxType = chkLockTaxType.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "Floor"
            Keyvalue = chkFloor.Checked.ToString
            GFloor = chkFloor.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "Modifiers"
            Keyvalue = chkModifiers.Checked.ToString
            GModifiers = chkModifiers.Checked
            SetSettings(Keyname, Keyvalue)
            frmMain.ModifierToolStripMenuItem.Visible = GModifiers

            Keyname = "LimitPriceRange"
            Keyvalue = chkPriceRangeLimit.Checked.ToString
            GPriceRangeLimit = chkPriceRangeLimit.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "PrintMNFBarcode"
            Keyvalue = chkPrintMNFBarcode.Checked.ToString
            GPrintMNFBarcode = chkPrintMNFBarcode.Checked
            SetSettings(Keyname, Keyvalue)

            ' This confirmation appears even if one of the SetSettings calls failed, because
            ' SetSettings shows its own error and returns normally.
            MsgBox("Settings Saved", MsgBoxStyle.Information)
        End If

        'Sales
        If tabMain.SelectedIndex = 1 Then
            ' The checkbox named chkEditSaleRate feeds the LOCKSALERATE key and GLockSaleRate; the
            ' load handler maps GLockSaleRate back to the same checkbox.
            Keyname = "LOCKSALERATE"
            Keyvalue = chkEditSaleRate.Checked.ToString
            GLockSaleRate = chkEditSaleRate.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "LockMixedMode"
            Keyvalue = chkLockMixedMode.Checked.ToString
            GLockMixedMode = chkLockMixedMode.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "SummarizeInvoice"
            Keyvalue = chkSummarizeInvoice.Checked.ToString
            GSummarizeInvoice = chkSummarizeInvoice.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "Counter"
            Keyvalue = chkCounter.Checked.ToString
            GCounter = chkCounter.Checked
            SetSettings(Keyname, Keyvalue)
            ' Counter visibility on the main menu tracks the saved value immediately, like the
            ' other menu-linked options.
            frmMain.CounterToolStripMenuItem.Visible = GCounter

            Keyname = "FullPOS"
            Keyvalue = chkFullPOS.Checked.ToString
            GFullPOS = chkFullPOS.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "GST"
            Keyvalue = chkGST.Checked.ToString
            GST = chkGST.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "CashDesk"
            Keyvalue = chkCashDesk.Checked.ToString
            GCashDesk = chkCashDesk.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "AutoRoundOff"
            Keyvalue = chkAutoRoundoff.Checked.ToString
            GAutoRoundoff = chkAutoRoundoff.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "ResetInvNo"
            Keyvalue = chkResetInvNo.Checked.ToString
            GResetInvNo = chkResetInvNo.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "LockDate"
            Keyvalue = chkLockDate.Checked.ToString
            GLockDate = chkLockDate.Checked
            SetSettings(Keyname, Keyvalue)

            MsgBox("Settings Saved", MsgBoxStyle.Information)
        End If

        'Voucher
        If tabMain.SelectedIndex = 2 Then
            Keyname = "DebitCreditNote"
            Keyvalue = chkDebitCreditNote.Checked.ToString
            GDebitCreditNote = chkDebitCreditNote.Checked
            SetSettings(Keyname, Keyvalue)
            ' One option can drive several frmMain items: both note menu items and their separator
            ' share GDebitCreditNote, so they appear or disappear together.
            frmMain.DebitNoteToolStripMenuItem.Visible = GDebitCreditNote
            frmMain.CreditNoteToolStripMenuItem.Visible = GDebitCreditNote
            frmMain.CreditDebitToolStripSep.Visible = GDebitCreditNote

            Keyname = "PurchaseSalesOrder"
            Keyvalue = chkPurchaseSalesOrder.Checked.ToString
            GPurchaseSalesOrder = chkPurchaseSalesOrder.Checked
            SetSettings(Keyname, Keyvalue)
            frmMain.PurchaseOrderToolStripMenuItem.Visible = GPurchaseSalesOrder
            frmMain.SalesOrderToolStripMenuItem.Visible = GPurchaseSalesOrder

            Keyname = "DeliveryReceiptNote"
            Keyvalue = chkDeliveryReceiptNote.Checked.ToString
            GDeliveryReceiptNote = chkDeliveryReceiptNote.Checked
            SetSettings(Keyname, Keyvalue)
            frmMain.DeliveryNoteToolStripMenuItem.Visible = GDeliveryReceiptNote
            frmMain.ReceiptNoteToolStripMenuItem.Visible = GDeliveryReceiptNote
            frmMain.DeliveryReceiptToolStripSep.Visible = GDeliveryReceiptNote

            Keyname = "JournalContra"
            Keyvalue = chkJournalContra.Checked.ToString
            GJournalContra = chkJournalContra.Checked
            SetSettings(Keyname, Keyvalue)
            frmMain.JournalToolStripMenuItem.Visible = GJournalContra
            frmMain.ContraToolStripMenuItem.Visible = GJournalContra

            Keyname = "OpeningStock"
            Keyvalue = chkOpeningStock.Checked.ToString
            GOpeningStock = chkOpeningStock.Checked
            SetSettings(Keyname, Keyvalue)
            frmMain.OpeningStockToolStripMenuItem.Visible = GOpeningStock

            Keyname = "POS"
            Keyvalue = chkPOS.Checked.ToString
            GPOS = chkPOS.Checked
            SetSettings(Keyname, Keyvalue)
            ' For POS, and for Sales below, the toolbar button is enabled or disabled as well as
            ' the menu item being shown or hidden.
            frmMain.POSToolStripMenuItem.Visible = GPOS
            frmMain.btnPOS.Enabled = GPOS

            Keyname = "Sales"
            Keyvalue = chkSales.Checked.ToString
            GSales = chkSales.Checked
            SetSettings(Keyname, Keyvalue)
            frmMain.SalesToolStripMenuItem.Visible = GSales
            frmMain.btnSales.Enabled = GSales

            Keyname = "KOT"
            Keyvalue = chkKOT.Checked.ToString
            GKOT = chkKOT.Checked
            SetSettings(Keyname, Keyvalue)
            frmMain.KOTToolStripMenuItem.Visible = GKOT

            Keyname = "POSKOT"
            Keyvalue = chkPOSKOT.Checked.ToString
            GPOSKOT = chkPOSKOT.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "PettySales"
            Keyvalue = chkPettySales.Checked.ToString
            GPettySales = chkPettySales.Checked
            SetSettings(Keyname, Keyvalue)
            frmMain.PettySalesToolStripMenuItem.Visible = GPettySales

            Keyname = "Quotation"
            Keyvalue = chkQuotation.Checked.ToString
            GQuotation = chkQuotation.Checked
            SetSettings(Keyname, Keyvalue)
            frmMain.QuotationToolStripMenuItem.Visible = GQuotation

            Keyname = "PhysicalStock"
            Keyvalue = chkPhysicalStock.Checked.ToString
            GPhysicalStock = chkPhysicalStock.Checked
            SetSettings(Keyname, Keyvalue)
            frmMain.PhysicalStockRegisterToolStripMenuItem.Visible = GPhysicalStock

            Keyname = "Production"
            Keyvalue = chkProduction.Checked.ToString
            GProduction = chkProduction.Checked
            SetSettings(Keyname, Keyvalue)
            frmMain.ProductionToolStripMenuItem.Visible = GProduction

            Keyname = "LocalPurchase"
            Keyvalue = chkLocalPurchase.Checked.ToString
            GLocalPurchase = chkLocalPurchase.Checked
            SetSettings(Keyname, Keyvalue)
            frmMain.LocalPurchaseToolStripMenuItem.Visible = GLocalPurchase

            Keyname = "PrefixPOS"
            ' Prefix text is stored exactly as typed; SetSettings doubles any single quote so the
            ' value stays inside the SQL string literal.
            Keyvalue = txtPrefixPOS.Text
            GPrefixPOS = txtPrefixPOS.Text
            SetSettings(Keyname, Keyvalue)

            Keyname = "PrefixSales"
            Keyvalue = txtPrefixSales.Text
            GPrefixSales = txtPrefixSales.Text
            SetSettings(Keyname, Keyvalue)

            Keyname = "PrefixPettySales"
            Keyvalue = txtPrefixPettySales.Text
            GPrefixPettySales = txtPrefixPettySales.Text
            SetSettings(Keyname, Keyvalue)

            MsgBox("Settings Saved", MsgBoxStyle.Information)
        End If

        'Advanced
        If tabMain.SelectedIndex = 3 Then
            Keyname = "BATCHCODE"
            ' Assigning Checked to a String variable gives True or False, the same text ToString
            ' produces for the other keys.
            Keyvalue = chkBarcode.Checked
            BarCode = chkBarcode.Checked
            SetSettings(Keyname, Keyvalue)
            ' Besides the settings row, the batch-code choice is also written to every row of
            ' tblCompanyMaster, with the Boolean concatenated as the text True or False. The
            ' multi-rate option below is handled the same way.
            obj.ExecuteQuery("UPDATE [tblCompanyMaster] SET [BatchCode] = '" & chkBarcode.Checked & "'")

            Keyname = "MultipleBatchRate"
            Keyvalue = chkMultiBatchRate.Checked.ToString
            MultipleBatchRate = chkMultiBatchRate.Checked
            SetSettings(Keyname, Keyvalue)
            obj.ExecuteQuery("UPDATE [tblCompanyMaster] SET [MMRP] = '" & chkMultiBatchRate.Checked & "'")

            Keyname = "RecipeManager"
            Keyvalue = chkRecipeManager.Checked.ToString
            GRecipeManager = chkRecipeManager.Checked
            SetSettings(Keyname, Keyvalue)
            ' Recipe manager menu visibility follows the saved value at once.
            frmMain.RecipeManagerToolStripMenuItem.Visible = GRecipeManager

            Keyname = "CategoryKOTPrint"
            Keyvalue = chkCategoryKOTPrint.Checked.ToString
            GCategoryKOTPrint = chkCategoryKOTPrint.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "Rupee"
            ' Currency wording texts are saved as typed, and they are loaded back from the
            ' matching globals on the next open.
            Keyvalue = txtRupee.Text
            GRupee = txtRupee.Text
            SetSettings(Keyname, Keyvalue)

            Keyname = "Rupees"
            Keyvalue = txtRupees.Text
            GRupees = txtRupees.Text
            SetSettings(Keyname, Keyvalue)

            Keyname = "Paise"
            Keyvalue = txtPaise.Text
            GPaise = txtPaise.Text
            SetSettings(Keyname, Keyvalue)

            Keyname = "SecondDisplay"
            Keyvalue = chkSecondDisplay.Checked
            GSecondDisplay = chkSecondDisplay.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "TSLive"
            Keyvalue = chkTSLive.Checked
            GTSLive = chkTSLive.Checked
            SetSettings(Keyname, Keyvalue)
            ' The matching frmMain menu item is shown or hidden to match the saved value.
            frmMain.TSLiveStripMenuItem.Visible = GTSLive

            MsgBox("Settings Saved", MsgBoxStyle.Information)
        End If

        'Backup Tab
        If tabMain.SelectedIndex = 4 Then
            ' Only the flag and the path are stored here; the folder itself is created by the
            ' browse and checkbox handlers.
            Keyname = "AUTOBACKUP"
            Keyvalue = chkAutoBackup.Checked.ToString
            GAutoBackup = chkAutoBackup.Checked
            SetSettings(Keyname, Keyvalue)

            Keyname = "AUTOBACKUPPATH"
            Keyvalue = txtBackupPath.Text
            GAutoBackupPath = txtBackupPath.Text
            SetSettings(Keyname, Keyvalue)

            MsgBox("Settings Saved", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Replaces one setting by deleting every row with this KeyName and then inserting a new one,
    ''' so each key ends with a single row. The new ID comes from obj.GetMaxID over the ID column,
    ''' and the row is stamped with GetSystemName(). Single quotes in the name and value are
    ''' doubled, so O'Neil becomes O''Neil inside the literal. Any exception is shown and swallowed,
    ''' so the caller moves on to the next key. If the insert fails after the delete, that key has
    ''' no row.
    ''' </summary>
    Sub SetSettings(ByVal KeyName As String, ByVal KeyValue As String)
        Try
            obj.ExecuteQuery("DELETE FROM [tblSettings] WHERE [KeyName]='" & Replace(KeyName, "'", "''") & "'")
            Dim ID As Integer = obj.GetMaxID("[ID]", "[tblSettings]")
            obj.ExecuteQuery("INSERT INTO [tblSettings]([ID],[KeyName],[KeyValue],[SystemName]) VALUES('" & ID & "','" & Replace(KeyName, "'", "''") & "','" & Replace(KeyValue, "'", "''") & "','" & GetSystemName() & "')")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmApplicationSettings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2 runs the same save as the button, including its permission check and its per-tab
        ' behaviour; Escape closes the form.
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Fills every control from the same global variables that btnSave_Click updates, so the form
    ''' opens showing the values currently in effect.
    ''' </summary>
    Private Sub frmApplicationSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Preselects the first voucher type that btnReindex_Click uses to choose which table and
        ' vouchers to renumber.
        cboVchType.SelectedIndex = 0
        ' The sales voucher list holds only the enabled voucher types, in the order POS, Sales,
        ' PettySales, and the first is preselected. btnClearAllSales_Click uses its text as the
        ' VchType filter.
        If GPOS = True Then cboVchSales.Items.Add("POS")
        If GSales = True Then cboVchSales.Items.Add("Sales")
        If GPettySales = True Then cboVchSales.Items.Add("PettySales")
        cboVchSales.SelectedIndex = 0

        chkEditSaleRate.Checked = GLockSaleRate
        chkUpdateItemRate.Checked = GUpdateItemRate
        chkFree.Checked = GFree
        chkItemDiscount.Checked = GItemDiscount
        chkItemDescription.Checked = GItemDescription
        chkModifiers.Checked = GModifiers
        chkPrintMNFBarcode.Checked = GPrintMNFBarcode

        chkSales.Checked = GSales
        chkPOS.Checked = GPOS
        chkKOT.Checked = GKOT
        chkPurchaseSalesOrder.Checked = GPurchaseSalesOrder
        chkDeliveryReceiptNote.Checked = GDeliveryReceiptNote
        chkJournalContra.Checked = GJournalContra
        chkPettySales.Checked = GPettySales
        chkQuotation.Checked = GQuotation
        chkPhysicalStock.Checked = GPhysicalStock
        chkProduction.Checked = GProduction
        chkOpeningStock.Checked = GOpeningStock
        chkDebitCreditNote.Checked = GDebitCreditNote
        chkLocalPurchase.Checked = GLocalPurchase

        txtPrefixPOS.Text = GPrefixPOS
        txtPrefixSales.Text = GPrefixSales
        txtPrefixPettySales.Text = GPrefixPettySales

        chkLockTaxType.Checked = GLockTaxType
        chkGST.Checked = GST
        chkFloor.Checked = GFloor
        chkPOSKOT.Checked = GPOSKOT
        chkResetInvNo.Checked = GResetInvNo
        chkPriceRangeLimit.Checked = GPriceRangeLimit
        chkLockDate.Checked = GLockDate
        chkAdvancedSearch.Checked = AdvancedSearch
        chkCashDesk.Checked = GCashDesk
        chkPriceList.Checked = GPriceList

        ' The rounding globals go into the up-down controls, which are limited to their own
        ' Minimum and Maximum range.
        upQtyRound.Value = GQtyRound
        upPriceRound.Value = GPriceRound
        upCurrencyRound.Value = GCurrencyRound
        upBillAmountRound.Value = GBillAmountRound
        chkAutoRoundoff.Checked = GAutoRoundoff

        chkSummarizeInvoice.Checked = GSummarizeInvoice
        chkCounter.Checked = GCounter
        chkRecipeManager.Checked = GRecipeManager
        chkCategoryKOTPrint.Checked = GCategoryKOTPrint
        chkFullPOS.Checked = GFullPOS

        chkPrintMessage.Checked = GPrintMessage
        chkKOTLock.Checked = GKOTLock
        chkLockMixedMode.Checked = GLockMixedMode
        chkEditKOTRate.Checked = GEditKOTRate
        chkSingleTableKOT.Checked = GSingleTableKOT

        txtRupee.Text = GRupee
        txtRupees.Text = GRupees
        txtPaise.Text = GPaise
        chkKeypadSound.Checked = GKeypadSound
        chkSetFocusOnQty.Checked = GSetFocustoQty

        chkSecondDisplay.Checked = GSecondDisplay
        chkTSLive.Checked = GTSLive

        chkAutoBackup.Checked = GAutoBackup
        txtBackupPath.Text = GAutoBackupPath

        chkBarcode.Checked = BarCode
        ' The batch-code checkbox is locked once stock history exists, except in the DEMO company.
        ' obj.isDuplicate receives a COUNT(*) query, and a True result disables the box so the
        ' setting cannot be changed from here.
        If GCompanyCode <> "DEMO" Then
            If obj.isDuplicate("SELECT COUNT(*) FROM [tblStockHistory]") = True Then
                chkBarcode.Enabled = False
            End If
        End If

        chkMultiBatchRate.Checked = MultipleBatchRate

        ' The tax setup and database update buttons are only made available for the user names
        ' dealer and trader; for anyone else they keep the state they have at design time.
        If UserName = "dealer" Or UserName = "trader" Then
            btnSetupTax.Visible = True
        End If

        If UserName = "dealer" Or UserName = "trader" Then
            btnUpdate.Enabled = True
        End If
        tabMain.Focus()
    End Sub

    ''' <summary>
    ''' Empties the transaction tables after password level 2 and a Yes/No confirmation, leaving
    ''' master data such as items and ledgers in place. Each DELETE is a separate obj.ExecuteQuery
    ''' call run in the order listed. Unlike the reindex handler, this handler does not reset
    ''' Authenticate afterwards.
    ''' </summary>
    Private Sub btnClearTransactions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearTransactions.Click
        Dim Password As New frmPassword
        ' This handler passes level 2 to the dialog; btnClearMasters_Click passes 1.
        Password.LoadWindow(Me, 2)
        Password.ShowDialog()
        Password.Dispose()
        If Authenticate = False Then Exit Sub

        If MsgBox("This Operation will delete All the Transactions,Please Backup your Data before perform this Operation", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation) = MsgBoxResult.No Then Exit Sub
        obj.ExecuteQuery("DELETE FROM [tblSales]")
        obj.ExecuteQuery("DELETE FROM [tblSalesDetails]")
        obj.ExecuteQuery("DELETE FROM [tblPurchase]")
        obj.ExecuteQuery("DELETE FROM [tblPurchaseDetails]")
        obj.ExecuteQuery("DELETE FROM [tblStockJournal]")
        obj.ExecuteQuery("DELETE FROM [tblStockJournalDetails]")
        obj.ExecuteQuery("DELETE FROM [tblStockHistory]")
        obj.ExecuteQuery("DELETE FROM [tblOrder]")
        obj.ExecuteQuery("DELETE FROM [tblOrderDetails]")
        obj.ExecuteQuery("DELETE FROM [tblAccountsVoucher]")
        obj.ExecuteQuery("DELETE FROM [tblAccountsVoucherDetails]")
        obj.ExecuteQuery("DELETE FROM [tblJournal]")
        obj.ExecuteQuery("DELETE FROM [tblJournalDetails]")
        obj.ExecuteQuery("DELETE FROM [tblAccounts]")
        obj.ExecuteQuery("DELETE FROM [tblService]")
        obj.ExecuteQuery("DELETE FROM [tblServiceDetails]")
        obj.ExecuteQuery("DELETE FROM [tblProduction]")
        obj.ExecuteQuery("DELETE FROM [tblSalesItem]")
        obj.ExecuteQuery("DELETE FROM [tblPurchaseItem]")
        obj.ExecuteQuery("DELETE FROM [tblEOD]")
        MsgBox("Transactions deleted Successfully", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Clears master data and then all transactions, after password level 1 and a Yes/No
    ''' confirmation.
    ''' </summary>
    Private Sub btnClearMasters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearMasters.Click
        Dim Password As New frmPassword
        Password.LoadWindow(Me, 1)
        Password.ShowDialog()
        Password.Dispose()
        If Authenticate = False Then Exit Sub

        If MsgBox("This Operation will Clear All the Data.Please Backup your Data before perform this Operation", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation) = MsgBoxResult.No Then Exit Sub
        ' Master tables are emptied except for rows that meet the keep conditions: account groups
        ' with ID up to 100, ledgers up to 101, and placeholder entries such as <NONE>, <DEFAULT>,
        ' <WAITER> and <COUNTER>.
        obj.ExecuteQuery("DELETE FROM [tblAccountGroup] WHERE [AccountGroupID]>100")
        obj.ExecuteQuery("DELETE FROM [tblCategories] WHERE Category <> '" & "<NONE>" & "' ")
        obj.ExecuteQuery("DELETE FROM [tblEmployeeMaster] WHERE [EmpCode]<>'<DEFAULT>' AND [EmpCode]<>'<WAITER>'")
        obj.ExecuteQuery("DELETE FROM [tblItemMaster]")
        obj.ExecuteQuery("DELETE FROM [tblLedger] WHERE [LedgerID]>101")
        obj.ExecuteQuery("DELETE FROM [tblMnf] WHERE [Mnf]<>'<NONE>'")
        obj.ExecuteQuery("DELETE FROM [tblArea] WHERE [Area]<>'<NONE>'")
        obj.ExecuteQuery("DELETE FROM [tblBatch]")
        obj.ExecuteQuery("DELETE FROM [tblHSN] WHERE [HSNCode]<>'<NONE>'")
        obj.ExecuteQuery("DELETE FROM [tblPriceList]")
        obj.ExecuteQuery("DELETE FROM [tblTable] WHERE [Table]<>'<NONE>'")
        obj.ExecuteQuery("DELETE FROM [tblCounter] WHERE [Counter]<>'<COUNTER>'")
        obj.ExecuteQuery("DELETE FROM [tblPack]")
        obj.ExecuteQuery("DELETE FROM [tblPackDetails]")


        ' Then it empties the same transaction tables as btnClearTransactions_Click, plus
        ' tblPriceListDetail, so the database keeps only the retained master rows.
        obj.ExecuteQuery("DELETE FROM [tblSales]")
        obj.ExecuteQuery("DELETE FROM [tblSalesDetails]")
        obj.ExecuteQuery("DELETE FROM [tblPurchase]")
        obj.ExecuteQuery("DELETE FROM [tblPurchaseDetails]")
        obj.ExecuteQuery("DELETE FROM [tblOrder]")
        obj.ExecuteQuery("DELETE FROM [tblOrderDetails]")
        obj.ExecuteQuery("DELETE FROM [tblStockJournal]")
        obj.ExecuteQuery("DELETE FROM [tblStockJournalDetails]")
        obj.ExecuteQuery("DELETE FROM [tblStockHistory]")
        obj.ExecuteQuery("DELETE FROM [tblAccountsVoucher]")
        obj.ExecuteQuery("DELETE FROM [tblAccountsVoucherDetails]")
        obj.ExecuteQuery("DELETE FROM [tblJournal]")
        obj.ExecuteQuery("DELETE FROM [tblJournalDetails]")
        obj.ExecuteQuery("DELETE FROM [tblAccounts]")
        obj.ExecuteQuery("DELETE FROM [tblService]")
        obj.ExecuteQuery("DELETE FROM [tblServiceDetails]")
        obj.ExecuteQuery("DELETE FROM [tblProduction]")
        obj.ExecuteQuery("DELETE FROM [tblSalesItem]")
        obj.ExecuteQuery("DELETE FROM [tblPurchaseItem]")
        obj.ExecuteQuery("DELETE FROM [tblPriceListDetail]")
        obj.ExecuteQuery("DELETE FROM [tblEOD]")
        MsgBox("Data Cleard Successfully", MsgBoxStyle.Information)
    End Sub

    Private Sub frmApplicationSettings_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the form centred on frmMain with a fixed offset each time it is resized. With
        ' frmMain 1200x800 and this form 600x400, Left = 600 - 300 - 105 = 195 and Top = 400 - 200
        ' - 65 = 135. The Double results are converted implicitly to the Integer position.
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 105
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 65
    End Sub

    Private Sub btnBackupPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackupPath.Click
        ' Creates the default backup folder before the dialog opens. The dialog starts at the path
        ' in txtBackupPath, and the text changes only when the user presses OK.
        If IO.Directory.Exists("C:\TSDATA\RALVOVAN\Backup") = False Then IO.Directory.CreateDirectory("C:\TSDATA\RALVOVAN\Backup")
        Dim browse As New FolderBrowserDialog
        browse.SelectedPath = txtBackupPath.Text

        If browse.ShowDialog = Windows.Forms.DialogResult.OK Then txtBackupPath.Text = browse.SelectedPath
    End Sub

    Private Sub chkAutoBackup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoBackup.CheckedChanged
        ' The same default folder is created whenever the checkbox changes, whether it is switched
        ' on or off.
        If IO.Directory.Exists("C:\TSDATA\RALVOVAN\Backup") = False Then IO.Directory.CreateDirectory("C:\TSDATA\RALVOVAN\Backup")
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Hands off to the shared UpdateDB routine; the load handler enables this button only for
        ' dealer and trader.
        UpdateDB(True, "", False)
    End Sub

    ''' <summary>
    ''' Renumbers the vouchers of the type chosen in cboVchType so their numbers run 1, 2, 3 in ID
    ''' order, writing the counter into both the number column and AN. Sales-type vouchers are in
    ''' tblSales, Receipt and Payment in tblAccountsVoucher, and Journal and Contra in tblJournal.
    ''' Any other text matches no block and changes nothing.
    ''' </summary>
    Private Sub btnReindex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReindex.Click
        Dim Password As New frmPassword
        Password.LoadWindow(Me, 2)
        Password.ShowDialog()
        Password.Dispose()
        If Authenticate = False Then Exit Sub

        Try
            If cboVchType.Text = "Sales" Or cboVchType.Text = "PettySales" Or cboVchType.Text = "Service" Or cboVchType.Text = "POS" Then
                ' Rows are read in InvId order, so the oldest invoice receives number 1. Invoices
                ' with IDs 7, 9 and 12 become InvNo 1, 2 and 3, with AN set to the same counter.
                Dim dt As DataTable = obj.GetDataTable("SELECT [InvId],[InvNo],[AN] FROM [tblSales] WHERE [VchType]='" & cboVchType.Text & "' ORDER BY [InvId]")

                Dim k As Integer = 0
                For Each row As DataRow In dt.Rows
                    k += 1
                    Dim oVal As Integer = Val(row("InvId"))
                    Dim nVal As String = k.ToString

                    ' Each type branch sets nVal to the same plain counter, so the stored InvNo
                    ' carries no prefix.
                    If cboVchType.Text = "Sales" Then
                        nVal = k.ToString
                    End If
                    If cboVchType.Text = "PettySales" Then
                        nVal = k.ToString
                    End If
                    If cboVchType.Text = "Service" Then
                        nVal = k.ToString
                    End If
                    If cboVchType.Text = "POS" Then
                        nVal = k.ToString
                    End If

                    ' Each row gets its own statement, keyed on its original InvId. An error part
                    ' way through leaves the earlier rows already renumbered.
                    obj.ExecuteQuery("UPDATE [tblSales] SET [InvNo] ='" & nVal & "',[AN] =" & k & " WHERE [InvId] =" & oVal)

                Next
                MsgBox("Reindexing Completed")
            End If

            If cboVchType.Text = "Receipt" Or cboVchType.Text = "Payment" Then
                Dim dt As DataTable = obj.GetDataTable("SELECT [VchId],[VchNo],[AN] FROM [tblAccountsVoucher] WHERE [VchType]='" & cboVchType.Text & "' ORDER BY [VchId]")

                Dim i As Integer = 0
                For Each row As DataRow In dt.Rows
                    i += 1
                    Dim oVal As Integer = Val(row("VchId"))
                    Dim nVal As String = i.ToString
                    obj.ExecuteQuery("UPDATE [tblAccountsVoucher] SET [VchNo] ='" & nVal & "',[AN] =" & i & " WHERE [VchId] =" & oVal)

                Next
                MsgBox("Reindexing Completed")
            End If

            If cboVchType.Text = "Journal" Or cboVchType.Text = "Contra" Then
                Dim dt As DataTable = obj.GetDataTable("SELECT [VchId],[VchNo],[AN] FROM [tblJournal] WHERE [VchType]='" & cboVchType.Text & "' ORDER BY [VchId]")

                Dim i As Integer = 0
                For Each row As DataRow In dt.Rows
                    i += 1
                    Dim oVal As Integer = Val(row("VchId"))
                    Dim nVal As String = i.ToString
                    obj.ExecuteQuery("UPDATE [tblJournal] SET [VchNo] ='" & nVal & "',[AN] =" & i & " WHERE [VchId] =" & oVal)

                Next
                MsgBox("Reindexing Completed")
            End If

            ' Reached only when no exception was thrown. On an exception the catch shows the
            ' message and Authenticate keeps its value.
            Authenticate = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes GST figures for POS invoices whose InvDate falls in the fixed range in the query,
    ''' treating each stored line Amount as tax-inclusive. For every line it looks up the item's
    ''' rates in tblItemMaster, splits the amount into taxable value and tax, and writes the split
    ''' to tblSalesDetails. It then writes the summed line results to the invoice header in
    ''' tblSales. The button stays disabled while the loop runs.
    ''' </summary>
    Private Sub btnSetupTax_Click(sender As System.Object, e As System.EventArgs) Handles btnSetupTax.Click
        Dim Querry As String = ""
        btnSetupTax.Enabled = False
        Dim DT As DataTable = obj.GetDataTable("SELECT [InvId],[InvNo],[Discount],[OtherExpense],[RoundOff],[ExtraCharge] FROM [tblSales] WHERE [VchType]='POS' AND [InvDate] BETWEEN '01-Apr-2023' AND '10-May-2023 23:59:59' ORDER BY [InvID]")
        For Each Rws As DataRow In DT.Rows
            Dim TTaxableAmt As Double = 0.0
            Dim TNonTaxableAmt As Double = 0.0
            Dim TCGSTAmt As Double = 0.0
            Dim TSGSTAmt As Double = 0.0
            Dim TIGSTAmt As Double = 0.0
            Dim TCessAmt As Double = 0.0
            Dim TTaxAmt As Double = 0.0
            Dim TNetAmt As Double = 0.0

            Dim DT1 As DataTable = obj.GetDataTable("SELECT [InvID],[SlNo],[Amount],[ItemID] From [tblSalesDetails] WHERE [InvID]=" & Rws("InvID"))
            For Each Rw As DataRow In DT1.Rows
                ' A line whose ItemID matches no item returns no rows here, so that line is
                ' neither updated nor added to the invoice totals.
                Querry = "SELECT [HSNCode],[IGST],[SGST],[CGST],[Cess] FROM [tblItemMaster] WHERE [tblItemMaster].[ItemID]=" & Val(Rw("ItemID"))
                Dim TaxDT As DataTable = obj.GetDataTable(Querry)
                For Each TaxRws As DataRow In TaxDT.Rows
                    ' The item's IGST value is converted to Integer and later stored in the line's
                    ' TaxPer column. The inclusive rate used for the split is the sum of CGST,
                    ' SGST and Cess.
                    Dim IGSTPer As Integer = TaxRws("IGST").ToString
                    Dim TaxPer As Double = Val(0) + Val(TaxRws("CGST")) + Val(TaxRws("SGST")) + Val(TaxRws("Cess"))

                    ' Backs the tax out of an inclusive amount as tax = Amount x rate / (100 +
                    ' rate). For Amount 118 with CGST 9, SGST 9 and Cess 0, the rate is 18, tax =
                    ' 118 x 18 / 118 = 18.00 and taxable = 100.00. Each value is rounded to two
                    ' places, formatted and parsed back.
                    Dim TaxPerAmt As Double = CDbl(Math.Round(Val(Rw("Amount")) * TaxPer / (100 + TaxPer), 2).ToString("0.00"))
                    Dim TaxableAmt As Double = CDbl(Math.Round(Val(Rw("Amount")) - TaxPerAmt, 2).ToString("0.00"))
                    Dim NonTaxable As Double = 0.0
                    ' Only zero-rate lines count as non-taxable, and then the whole taxable
                    ' amount, equal to Amount, goes there.
                    If TaxPer = 0 Then
                        NonTaxable = CDbl(Math.Round(TaxableAmt, 2).ToString("0.00"))
                    Else : NonTaxable = 0.00
                    End If

                    ' The IGST amount is computed at a zero rate, so it is 0.00 for every line,
                    ' which matches [IGSTPer]=0 in the update.
                    Dim IGSTAmt As Double = CDbl(Math.Round(TaxableAmt * Val(0) / 100, 2).ToString("0.00"))
                    ' Component taxes are taken from the taxable amount: in the example, CGST =
                    ' 100 x 9 / 100 = 9.00 and SGST = 9.00.
                    Dim CGSTAmt As Double = CDbl(Math.Round(TaxableAmt * Val(TaxRws("CGST")) / 100, 2).ToString("0.00"))
                    Dim SGSTAmt As Double = CDbl(Math.Round(TaxableAmt * Val(TaxRws("SGST")) / 100, 2).ToString("0.00"))
                    Dim CessAmt As Double = CDbl(Math.Round(TaxableAmt * Val(TaxRws("Cess")) / 100, 2).ToString("0.00"))

                    ' Net is rebuilt as taxable plus tax, 100.00 + 18.00 = 118.00, with midpoints
                    ' rounded away from zero. The other roundings use Math.Round's default to-even
                    ' mode.
                    Dim NetAmt As Double = CDbl(Math.Round(TaxableAmt + TaxPerAmt, 2, MidpointRounding.AwayFromZero).ToString("0.00"))
                    ' The line row is matched on InvID and SlNo, and every tax column for that
                    ' line is overwritten.
                    Querry = "UPDATE [tblSalesDetails]" &
                            "SET [HSNCode]='" & TaxRws("HSNCode") & "',[TaxableAmt]=" & TaxableAmt & "," &
                            "[NonTaxable]=" & NonTaxable & "," &
                            "[TaxAmount]=" & TaxPerAmt & "," &
                            "[CGSTPer] =" & Val(TaxRws("CGST")) & "," &
                            "[CGSTAmt] =" & CGSTAmt & "," &
                            "[SGSTPer]=" & Val(TaxRws("SGST")) & "," &
                            "[SGSTAmt]=" & SGSTAmt & "," &
                            "[IGSTPer]=0,[IGSTAmt]=" & IGSTAmt & "," &
                            "[CessPer]=" & Val(TaxRws("Cess")) & ",[CessAmt]=" & CessAmt & "," &
                            "[CCessPer]=0,[CCessAmt]=0,[NetAmt]=" & NetAmt & "," &
                            "[FloodCessPer]=0,[FloodCessAmt]=0,[TaxPer]=" & IGSTPer &
                            " WHERE [InvID]=" & Rw("InvID").ToString & " AND [SlNo]=" & Rw("SlNo").ToString
                    obj.ExecuteQuery(Querry)

                    ' Header totals add up the rounded line values, so the invoice totals equal
                    ' the sum of its updated lines.
                    TTaxableAmt = TTaxableAmt + TaxableAmt
                    TNonTaxableAmt = TNonTaxableAmt + NonTaxable
                    TCGSTAmt = TCGSTAmt + CGSTAmt
                    TSGSTAmt = TSGSTAmt + SGSTAmt
                    TIGSTAmt = TIGSTAmt + IGSTAmt
                    TCessAmt = TCessAmt + CessAmt
                    TTaxAmt = TTaxAmt + TaxPerAmt
                    TNetAmt = TNetAmt + NetAmt

                Next
            Next
            ' Each processed invoice is set to TaxType GST and BillType GSTR1 B2CS, and its totals
            ' are overwritten. If no line matched an item, the totals are still written and become
            ' zero.
            Querry = "UPDATE [tblSales] SET [TaxType] = 'GST'" &
                    ",[BillType] ='GSTR1 B2CS'," &
                    "[TaxableAmt] = " & TTaxableAmt & " ," &
                    "[NonTaxableAmt] = " & TNonTaxableAmt & "," &
                    "[CGSTAmt] =" & TCGSTAmt & "," &
                    "[SGSTAmt] =" & TSGSTAmt & "," &
                    "[IGSTAmt] =" & TIGSTAmt & "," &
                    "[CessAmt] =" & TCessAmt & "," &
                    "[TaxAmt] = " & TTaxAmt & "," &
                    "[NetAmt] = " & TNetAmt &
                    " WHERE [InvId] =" & Rws("InvID").ToString
            obj.ExecuteQuery(Querry)
        Next
        ' The button is enabled again only after every invoice has been processed.
        MsgBox("updated")
        btnSetupTax.Enabled = True
    End Sub

    ''' <summary>
    ''' Sets SIncl to False on every item, one row at a time, after password level 2; Authenticate
    ''' is reset only if no exception occurs.
    ''' </summary>
    Private Sub btnSalesExcl_Click(sender As System.Object, e As System.EventArgs) Handles btnSalesExcl.Click
        Dim Password As New frmPassword
        Password.LoadWindow(Me, 2)
        Password.ShowDialog()
        Password.Dispose()
        If Authenticate = False Then Exit Sub

        Try
            Dim dt As DataTable = obj.GetDataTable("Select [ItemID],[ItemCode],[ItemName] FROM [tblItemMaster]")
            For Each row As DataRow In dt.Rows
                Dim oVal As Integer = Val(row("ItemID"))
                obj.ExecuteQuery("UPDATE [tblItemMaster] Set [SIncl] ='False' WHERE [ItemID] =" & oVal)
            Next
            MsgBox("Exclusive Upadted")
            Authenticate = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of btnSalesExcl_Click: sets SIncl to True on every item row after the same level 2
    ''' password check.
    ''' </summary>
    Private Sub btnSalesIncl_Click(sender As System.Object, e As System.EventArgs) Handles btnSalesIncl.Click
        Dim Password As New frmPassword
        Password.LoadWindow(Me, 2)
        Password.ShowDialog()
        Password.Dispose()
        If Authenticate = False Then Exit Sub

        Try
            Dim dt As DataTable = obj.GetDataTable("SELECT [ItemID],[ItemCode],[ItemName] FROM [tblItemMaster]")
            For Each row As DataRow In dt.Rows
                Dim oVal As Integer = Val(row("ItemID"))
                obj.ExecuteQuery("UPDATE [tblItemMaster] SET [SIncl] ='True' WHERE [ItemID] =" & oVal)
            Next
            MsgBox("Inclusive Upadted")
            Authenticate = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every sales invoice of the voucher type shown in cboVchSales, together with its
    ''' detail lines, stock history rows and accounts rows. Each is matched by the invoice ID and
    ''' the same type text. The password check and a Yes/No confirmation come first; answering No
    ''' exits inside the Try without resetting Authenticate.
    ''' </summary>
    Private Sub btnClearAllSales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAllSales.Click
        Dim Password As New frmPassword
        Password.LoadWindow(Me, 2)
        Password.ShowDialog()
        Password.Dispose()
        If Authenticate = False Then Exit Sub

        Try
            If MsgBox("This Operation will delete All the Transactions,Please Backup your Data before perform this Operation", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation) = MsgBoxResult.No Then Exit Sub
            Dim dt As DataTable = obj.GetDataTable("SELECT [InvID] FROM [tblSales] WHERE [VchType]='" & cboVchSales.Text & "' ORDER BY [InvID]")
            For Each row As DataRow In dt.Rows
                ' The four deletes for one invoice run before moving on to the next. An error
                ' stops the loop, leaving the invoices already processed removed.
                obj.ExecuteQuery("DELETE FROM [tblSales] WHERE [InvID]=" & row("InvID").ToString)
                obj.ExecuteQuery("DELETE FROM [tblSalesDetails] WHERE [InvID]=" & row("InvID").ToString)
                obj.ExecuteQuery("DELETE FROM [tblStockHistory] WHERE [VchType]='" & cboVchSales.Text & "' AND [RefId]=" & row("InvID").ToString)
                obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='" & cboVchSales.Text & "' AND [VchId]=" & row("InvID").ToString)
            Next
            MsgBox("Transactions deleted Successfully", MsgBoxStyle.Information)
            Authenticate = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
