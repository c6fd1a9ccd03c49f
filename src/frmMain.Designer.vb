<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.btnPOS = New System.Windows.Forms.ToolStripButton()
        Me.btnSales = New System.Windows.Forms.ToolStripButton()
        Me.tmTSL = New System.Windows.Forms.Timer(Me.components)
        Me.CompanyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompanyProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YearEndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSLiveStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompanySep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MastersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManufacturerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HSNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MastersSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CustomerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupplierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AreaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransactionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.POSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PettyPOSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KOTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KitchenDisplayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransactionsSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PettySalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuotationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransactionsSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LocalPurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServiceReceiptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeliveryReceiptToolStripSep = New System.Windows.Forms.ToolStripSeparator()
        Me.DeliveryNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceiptNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransactionsSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalesReturnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseReturnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpeningStockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PhysicalStockRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceiptPaymentReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPrintDesignerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeveloperToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebitNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JournalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecipeManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PriceListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModifierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CounterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditDebitToolStripSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompanyToolStripMenuItem, Me.MastersToolStripMenuItem, Me.TransactionsToolStripMenuItem, Me.InventoryToolStripMenuItem, Me.ReportsToolStripMenuItem, Me.ToolsToolStripMenuItem})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1000, 24)
        Me.mnuMain.TabIndex = 0
        '
        'CompanyProfileToolStripMenuItem
        '
        Me.CompanyProfileToolStripMenuItem.Name = "CompanyProfileToolStripMenuItem"
        Me.CompanyProfileToolStripMenuItem.Text = "Company"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'YearEndToolStripMenuItem
        '
        Me.YearEndToolStripMenuItem.Name = "YearEndToolStripMenuItem"
        Me.YearEndToolStripMenuItem.Text = "Year End"
        '
        'TSLiveStripMenuItem
        '
        Me.TSLiveStripMenuItem.Name = "TSLiveStripMenuItem"
        Me.TSLiveStripMenuItem.Text = "TS Live"
        '
        'CompanySep1
        '
        Me.CompanySep1.Name = "CompanySep1"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'CompanyToolStripMenuItem
        '
        Me.CompanyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompanyProfileToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.YearEndToolStripMenuItem, Me.TSLiveStripMenuItem, Me.CompanySep1, Me.ExitToolStripMenuItem})
        Me.CompanyToolStripMenuItem.Name = "CompanyToolStripMenuItem"
        Me.CompanyToolStripMenuItem.Text = "&Company"
        '
        'ItemToolStripMenuItem
        '
        Me.ItemToolStripMenuItem.Name = "ItemToolStripMenuItem"
        Me.ItemToolStripMenuItem.Text = "Item"
        '
        'CategoryToolStripMenuItem
        '
        Me.CategoryToolStripMenuItem.Name = "CategoryToolStripMenuItem"
        Me.CategoryToolStripMenuItem.Text = "Category"
        '
        'ManufacturerToolStripMenuItem
        '
        Me.ManufacturerToolStripMenuItem.Name = "ManufacturerToolStripMenuItem"
        Me.ManufacturerToolStripMenuItem.Text = "Manufacturer"
        '
        'HSNToolStripMenuItem
        '
        Me.HSNToolStripMenuItem.Name = "HSNToolStripMenuItem"
        Me.HSNToolStripMenuItem.Text = "HSN"
        '
        'MastersSep1
        '
        Me.MastersSep1.Name = "MastersSep1"
        '
        'CustomerToolStripMenuItem
        '
        Me.CustomerToolStripMenuItem.Name = "CustomerToolStripMenuItem"
        Me.CustomerToolStripMenuItem.Tag = "Customer"
        Me.CustomerToolStripMenuItem.Text = "Customer"
        '
        'SupplierToolStripMenuItem
        '
        Me.SupplierToolStripMenuItem.Name = "SupplierToolStripMenuItem"
        Me.SupplierToolStripMenuItem.Tag = "Supplier"
        Me.SupplierToolStripMenuItem.Text = "Supplier"
        '
        'AreaToolStripMenuItem
        '
        Me.AreaToolStripMenuItem.Name = "AreaToolStripMenuItem"
        Me.AreaToolStripMenuItem.Text = "Area"
        '
        'MastersToolStripMenuItem
        '
        Me.MastersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemToolStripMenuItem, Me.CategoryToolStripMenuItem, Me.ManufacturerToolStripMenuItem, Me.HSNToolStripMenuItem, Me.MastersSep1, Me.CustomerToolStripMenuItem, Me.SupplierToolStripMenuItem, Me.AreaToolStripMenuItem})
        Me.MastersToolStripMenuItem.Name = "MastersToolStripMenuItem"
        Me.MastersToolStripMenuItem.Text = "&Masters"
        '
        'POSToolStripMenuItem
        '
        Me.POSToolStripMenuItem.Name = "POSToolStripMenuItem"
        Me.POSToolStripMenuItem.Text = "POS"
        '
        'PettyPOSToolStripMenuItem
        '
        Me.PettyPOSToolStripMenuItem.Name = "PettyPOSToolStripMenuItem"
        Me.PettyPOSToolStripMenuItem.Text = "Petty POS"
        '
        'KOTToolStripMenuItem
        '
        Me.KOTToolStripMenuItem.Name = "KOTToolStripMenuItem"
        Me.KOTToolStripMenuItem.Text = "KOT"
        '
        'KitchenDisplayToolStripMenuItem
        '
        Me.KitchenDisplayToolStripMenuItem.Name = "KitchenDisplayToolStripMenuItem"
        Me.KitchenDisplayToolStripMenuItem.Text = "Kitchen Display"
        '
        'TransactionsSep1
        '
        Me.TransactionsSep1.Name = "TransactionsSep1"
        '
        'SalesToolStripMenuItem
        '
        Me.SalesToolStripMenuItem.Name = "SalesToolStripMenuItem"
        Me.SalesToolStripMenuItem.Tag = "Sales"
        Me.SalesToolStripMenuItem.Text = "Sales"
        '
        'PettySalesToolStripMenuItem
        '
        Me.PettySalesToolStripMenuItem.Name = "PettySalesToolStripMenuItem"
        Me.PettySalesToolStripMenuItem.Tag = "PettySales"
        Me.PettySalesToolStripMenuItem.Text = "Petty Sales"
        '
        'QuotationToolStripMenuItem
        '
        Me.QuotationToolStripMenuItem.Name = "QuotationToolStripMenuItem"
        Me.QuotationToolStripMenuItem.Tag = "Quotation"
        Me.QuotationToolStripMenuItem.Text = "Quotation"
        '
        'SalesOrderToolStripMenuItem
        '
        Me.SalesOrderToolStripMenuItem.Name = "SalesOrderToolStripMenuItem"
        Me.SalesOrderToolStripMenuItem.Tag = "SalesOrder"
        Me.SalesOrderToolStripMenuItem.Text = "Sales Order"
        '
        'ServiceToolStripMenuItem
        '
        Me.ServiceToolStripMenuItem.Name = "ServiceToolStripMenuItem"
        Me.ServiceToolStripMenuItem.Tag = "Service"
        Me.ServiceToolStripMenuItem.Text = "Service"
        '
        'TransactionsSep2
        '
        Me.TransactionsSep2.Name = "TransactionsSep2"
        '
        'PurchaseToolStripMenuItem
        '
        Me.PurchaseToolStripMenuItem.Name = "PurchaseToolStripMenuItem"
        Me.PurchaseToolStripMenuItem.Tag = "Purchase"
        Me.PurchaseToolStripMenuItem.Text = "Purchase"
        '
        'PurchaseOrderToolStripMenuItem
        '
        Me.PurchaseOrderToolStripMenuItem.Name = "PurchaseOrderToolStripMenuItem"
        Me.PurchaseOrderToolStripMenuItem.Tag = "PurchaseOrder"
        Me.PurchaseOrderToolStripMenuItem.Text = "Purchase Order"
        '
        'LocalPurchaseToolStripMenuItem
        '
        Me.LocalPurchaseToolStripMenuItem.Name = "LocalPurchaseToolStripMenuItem"
        Me.LocalPurchaseToolStripMenuItem.Tag = "LocalPurchase"
        Me.LocalPurchaseToolStripMenuItem.Text = "Local Purchase"
        '
        'ServiceReceiptToolStripMenuItem
        '
        Me.ServiceReceiptToolStripMenuItem.Name = "ServiceReceiptToolStripMenuItem"
        Me.ServiceReceiptToolStripMenuItem.Tag = "Service"
        Me.ServiceReceiptToolStripMenuItem.Text = "Service Receipt"
        '
        'DeliveryReceiptToolStripSep
        '
        Me.DeliveryReceiptToolStripSep.Name = "DeliveryReceiptToolStripSep"
        '
        'DeliveryNoteToolStripMenuItem
        '
        Me.DeliveryNoteToolStripMenuItem.Name = "DeliveryNoteToolStripMenuItem"
        Me.DeliveryNoteToolStripMenuItem.Tag = "DeliveryNote"
        Me.DeliveryNoteToolStripMenuItem.Text = "Delivery Note"
        '
        'ReceiptNoteToolStripMenuItem
        '
        Me.ReceiptNoteToolStripMenuItem.Name = "ReceiptNoteToolStripMenuItem"
        Me.ReceiptNoteToolStripMenuItem.Tag = "ReceiptNote"
        Me.ReceiptNoteToolStripMenuItem.Text = "Receipt Note"
        '
        'TransactionsSep3
        '
        Me.TransactionsSep3.Name = "TransactionsSep3"
        '
        'SalesReturnToolStripMenuItem
        '
        Me.SalesReturnToolStripMenuItem.Name = "SalesReturnToolStripMenuItem"
        Me.SalesReturnToolStripMenuItem.Tag = "SalesReturn"
        Me.SalesReturnToolStripMenuItem.Text = "Sales Return"
        '
        'PurchaseReturnToolStripMenuItem
        '
        Me.PurchaseReturnToolStripMenuItem.Name = "PurchaseReturnToolStripMenuItem"
        Me.PurchaseReturnToolStripMenuItem.Tag = "PurchaseReturn"
        Me.PurchaseReturnToolStripMenuItem.Text = "Purchase Return"
        '
        'TransactionsToolStripMenuItem
        '
        Me.TransactionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.POSToolStripMenuItem, Me.PettyPOSToolStripMenuItem, Me.KOTToolStripMenuItem, Me.KitchenDisplayToolStripMenuItem, Me.TransactionsSep1, Me.SalesToolStripMenuItem, Me.PettySalesToolStripMenuItem, Me.QuotationToolStripMenuItem, Me.SalesOrderToolStripMenuItem, Me.ServiceToolStripMenuItem, Me.TransactionsSep2, Me.PurchaseToolStripMenuItem, Me.PurchaseOrderToolStripMenuItem, Me.LocalPurchaseToolStripMenuItem, Me.ServiceReceiptToolStripMenuItem, Me.DeliveryReceiptToolStripSep, Me.DeliveryNoteToolStripMenuItem, Me.ReceiptNoteToolStripMenuItem, Me.TransactionsSep3, Me.SalesReturnToolStripMenuItem, Me.PurchaseReturnToolStripMenuItem})
        Me.TransactionsToolStripMenuItem.Name = "TransactionsToolStripMenuItem"
        Me.TransactionsToolStripMenuItem.Text = "&Transactions"
        '
        'OpeningStockToolStripMenuItem
        '
        Me.OpeningStockToolStripMenuItem.Name = "OpeningStockToolStripMenuItem"
        Me.OpeningStockToolStripMenuItem.Tag = "OpeningStock"
        Me.OpeningStockToolStripMenuItem.Text = "Opening Stock"
        '
        'PhysicalStockRegisterToolStripMenuItem
        '
        Me.PhysicalStockRegisterToolStripMenuItem.Name = "PhysicalStockRegisterToolStripMenuItem"
        Me.PhysicalStockRegisterToolStripMenuItem.Tag = "PhysicalStock"
        Me.PhysicalStockRegisterToolStripMenuItem.Text = "Physical Stock Register"
        '
        'InventoryToolStripMenuItem
        '
        Me.InventoryToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpeningStockToolStripMenuItem, Me.PhysicalStockRegisterToolStripMenuItem})
        Me.InventoryToolStripMenuItem.Name = "InventoryToolStripMenuItem"
        Me.InventoryToolStripMenuItem.Text = "&Inventory"
        '
        'ReceiptPaymentReportToolStripMenuItem
        '
        Me.ReceiptPaymentReportToolStripMenuItem.Name = "ReceiptPaymentReportToolStripMenuItem"
        Me.ReceiptPaymentReportToolStripMenuItem.Text = "Receipt / Payment Report"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReceiptPaymentReportToolStripMenuItem})
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Text = "&Reports"
        '
        'TabPrintDesignerToolStripMenuItem
        '
        Me.TabPrintDesignerToolStripMenuItem.Name = "TabPrintDesignerToolStripMenuItem"
        Me.TabPrintDesignerToolStripMenuItem.Text = "Tab Print Designer"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Text = "Test"
        '
        'DeveloperToolStripMenuItem
        '
        Me.DeveloperToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestToolStripMenuItem})
        Me.DeveloperToolStripMenuItem.Name = "DeveloperToolStripMenuItem"
        Me.DeveloperToolStripMenuItem.Text = "Developer"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TabPrintDesignerToolStripMenuItem, Me.DeveloperToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "T&ools"
        '
        'DebitNoteToolStripMenuItem
        '
        Me.DebitNoteToolStripMenuItem.Name = "DebitNoteToolStripMenuItem"
        Me.DebitNoteToolStripMenuItem.Text = "Debit Note"
        Me.DebitNoteToolStripMenuItem.Visible = False
        '
        'CreditNoteToolStripMenuItem
        '
        Me.CreditNoteToolStripMenuItem.Name = "CreditNoteToolStripMenuItem"
        Me.CreditNoteToolStripMenuItem.Text = "Credit Note"
        Me.CreditNoteToolStripMenuItem.Visible = False
        '
        'JournalToolStripMenuItem
        '
        Me.JournalToolStripMenuItem.Name = "JournalToolStripMenuItem"
        Me.JournalToolStripMenuItem.Text = "Journal"
        Me.JournalToolStripMenuItem.Visible = False
        '
        'ContraToolStripMenuItem
        '
        Me.ContraToolStripMenuItem.Name = "ContraToolStripMenuItem"
        Me.ContraToolStripMenuItem.Text = "Contra"
        Me.ContraToolStripMenuItem.Visible = False
        '
        'ProductionToolStripMenuItem
        '
        Me.ProductionToolStripMenuItem.Name = "ProductionToolStripMenuItem"
        Me.ProductionToolStripMenuItem.Text = "Production"
        Me.ProductionToolStripMenuItem.Visible = False
        '
        'RecipeManagerToolStripMenuItem
        '
        Me.RecipeManagerToolStripMenuItem.Name = "RecipeManagerToolStripMenuItem"
        Me.RecipeManagerToolStripMenuItem.Text = "Recipe Manager"
        Me.RecipeManagerToolStripMenuItem.Visible = False
        '
        'PriceListToolStripMenuItem
        '
        Me.PriceListToolStripMenuItem.Name = "PriceListToolStripMenuItem"
        Me.PriceListToolStripMenuItem.Text = "Price List"
        Me.PriceListToolStripMenuItem.Visible = False
        '
        'ModifierToolStripMenuItem
        '
        Me.ModifierToolStripMenuItem.Name = "ModifierToolStripMenuItem"
        Me.ModifierToolStripMenuItem.Text = "Modifier"
        Me.ModifierToolStripMenuItem.Visible = False
        '
        'CounterToolStripMenuItem
        '
        Me.CounterToolStripMenuItem.Name = "CounterToolStripMenuItem"
        Me.CounterToolStripMenuItem.Text = "Counter"
        Me.CounterToolStripMenuItem.Visible = False
        '
        'CreditDebitToolStripSep
        '
        Me.CreditDebitToolStripSep.Name = "CreditDebitToolStripSep"
        Me.CreditDebitToolStripSep.Visible = False
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPOS, Me.btnSales})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(1000, 25)
        Me.tsMain.TabIndex = 1
        '
        'btnPOS
        '
        Me.btnPOS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnPOS.Name = "btnPOS"
        Me.btnPOS.Text = "POS"
        '
        'btnSales
        '
        Me.btnSales.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnSales.Name = "btnSales"
        Me.btnSales.Tag = "Sales"
        Me.btnSales.Text = "Sales"
        '
        'tmTSL
        '
        Me.tmTSL.Interval = 60000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Trader"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnPOS As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSales As System.Windows.Forms.ToolStripButton
    Friend WithEvents tmTSL As System.Windows.Forms.Timer
    Friend WithEvents CompanyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompanyProfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YearEndToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSLiveStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompanySep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MastersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManufacturerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HSNToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MastersSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CustomerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupplierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AreaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransactionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents POSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PettyPOSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KOTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KitchenDisplayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransactionsSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PettySalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuotationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransactionsSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PurchaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LocalPurchaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServiceReceiptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeliveryReceiptToolStripSep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeliveryNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReceiptNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransactionsSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalesReturnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseReturnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpeningStockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PhysicalStockRegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReceiptPaymentReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPrintDesignerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeveloperToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebitNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JournalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecipeManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriceListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModifierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CounterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditDebitToolStripSep As System.Windows.Forms.ToolStripSeparator
End Class
