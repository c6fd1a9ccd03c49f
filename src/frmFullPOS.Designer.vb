Partial Class frmFullPOS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFullPOS))
        Me.grd = New FlexCell.Grid()
        Me.grdMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ResetMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtInvNo = New System.Windows.Forms.TextBox()
        Me.cboMOP = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.lblTaxAmt = New System.Windows.Forms.Label()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.lblTaxableAmt = New System.Windows.Forms.Label()
        Me.lblNonTaxAmt = New System.Windows.Forms.Label()
        Me.lblItemDiscount = New System.Windows.Forms.Label()
        Me.lblGrossAmt = New System.Windows.Forms.Label()
        Me.cboSalesMan = New System.Windows.Forms.ComboBox()
        Me.txtNarration = New System.Windows.Forms.TextBox()
        Me.txtDiscount = New System.Windows.Forms.TextBox()
        Me.lblDiscount = New System.Windows.Forms.Label()
        Me.txtOtherExpense = New System.Windows.Forms.TextBox()
        Me.lblOtherExpense = New System.Windows.Forms.Label()
        Me.lblFree1 = New System.Windows.Forms.Label()
        Me.lblNonTaxAmt1 = New System.Windows.Forms.Label()
        Me.lblTaxableAmt1 = New System.Windows.Forms.Label()
        Me.lblItemDiscount1 = New System.Windows.Forms.Label()
        Me.lblGrossAmt1 = New System.Windows.Forms.Label()
        Me.lblTaxAmt1 = New System.Windows.Forms.Label()
        Me.lblQty1 = New System.Windows.Forms.Label()
        Me.lblNetAmt = New System.Windows.Forms.Label()
        Me.lblNetAmt1 = New System.Windows.Forms.Label()
        Me.cboParty = New System.Windows.Forms.ComboBox()
        Me.txtRoundOff = New System.Windows.Forms.TextBox()
        Me.lblRoundOff = New System.Windows.Forms.Label()
        Me.txtDisPer = New System.Windows.Forms.TextBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.grdKOT = New FlexCell.Grid()
        Me.btnChange = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkAutoPrint = New System.Windows.Forms.CheckBox()
        Me.gbPOS = New System.Windows.Forms.GroupBox()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboCopy = New System.Windows.Forms.ComboBox()
        Me.lblPrinter = New System.Windows.Forms.Label()
        Me.cboPrinter = New System.Windows.Forms.ComboBox()
        Me.cboPrintScheme = New System.Windows.Forms.ComboBox()
        Me.btnPrintDesign = New System.Windows.Forms.Button()
        Me.chkBillCopytoKOT = New System.Windows.Forms.CheckBox()
        Me.lblFree = New System.Windows.Forms.Label()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.lblAmount1 = New System.Windows.Forms.Label()
        Me.lblSOH = New System.Windows.Forms.Label()
        Me.lblSOH1 = New System.Windows.Forms.Label()
        Me.tabDetails = New System.Windows.Forms.TabControl()
        Me.tabMenu = New System.Windows.Forms.TabPage()
        Me.flpItem = New System.Windows.Forms.FlowLayoutPanel()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.btnKeyboard = New System.Windows.Forms.Button()
        Me.txtServiceChargePer = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtServiceCharge = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtDeliveryCharge = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtExtraCharge = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblCGSTAmt = New System.Windows.Forms.Label()
        Me.lblSGSTAmt = New System.Windows.Forms.Label()
        Me.lblIGSTAmt = New System.Windows.Forms.Label()
        Me.plCal = New System.Windows.Forms.Panel()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btndot = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblCessAmt = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblFloodCessAmt = New System.Windows.Forms.Label()
        Me.tabSettings = New System.Windows.Forms.TabPage()
        Me.lblKTokenNo = New System.Windows.Forms.Label()
        Me.lblTakeAway = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnPKPrintDesign = New System.Windows.Forms.Button()
        Me.cboPKPrintScheme = New System.Windows.Forms.ComboBox()
        Me.txtPartyGSTIN = New System.Windows.Forms.TextBox()
        Me.txtOrderList = New System.Windows.Forms.TextBox()
        Me.lblPayMethod = New System.Windows.Forms.Label()
        Me.lblUPIAmount = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.txtTableList = New System.Windows.Forms.TextBox()
        Me.chkCodeSearch = New System.Windows.Forms.CheckBox()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gbKOT = New System.Windows.Forms.GroupBox()
        Me.btnKOTPreview = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboKOTCopy = New System.Windows.Forms.ComboBox()
        Me.chkKOTAutoPrint = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboKOTPrinter = New System.Windows.Forms.ComboBox()
        Me.cboKOTPrintScheme = New System.Windows.Forms.ComboBox()
        Me.btnKOTPrintDesign = New System.Windows.Forms.Button()
        Me.chkClosedBill = New System.Windows.Forms.CheckBox()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.lblCash = New System.Windows.Forms.Label()
        Me.lblCounter = New System.Windows.Forms.Label()
        Me.cboBillType = New System.Windows.Forms.ComboBox()
        Me.lblCardAmount = New System.Windows.Forms.Label()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.cboCounter = New System.Windows.Forms.ComboBox()
        Me.lblBankLedger = New System.Windows.Forms.Label()
        Me.dtpDateK = New System.Windows.Forms.DateTimePicker()
        Me.plMod = New System.Windows.Forms.Panel()
        Me.flpMod = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnModClose = New System.Windows.Forms.Button()
        Me.txtMobileNo = New System.Windows.Forms.TextBox()
        Me.cboTable = New System.Windows.Forms.ComboBox()
        Me.flpCategory = New System.Windows.Forms.FlowLayoutPanel()
        Me.txtItemCode = New System.Windows.Forms.TextBox()
        Me.btnPLUS = New System.Windows.Forms.Button()
        Me.btnMinus = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.txtBatchCode = New System.Windows.Forms.TextBox()
        Me.flpTable = New System.Windows.Forms.FlowLayoutPanel()
        Me.clbKOT = New System.Windows.Forms.CheckedListBox()
        Me.pl1 = New System.Windows.Forms.Panel()
        Me.btnC = New System.Windows.Forms.Button()
        Me.bClose = New System.Windows.Forms.Button()
        Me.bClear = New System.Windows.Forms.Button()
        Me.bDot = New System.Windows.Forms.Button()
        Me.b0 = New System.Windows.Forms.Button()
        Me.b9 = New System.Windows.Forms.Button()
        Me.b8 = New System.Windows.Forms.Button()
        Me.b7 = New System.Windows.Forms.Button()
        Me.b6 = New System.Windows.Forms.Button()
        Me.b5 = New System.Windows.Forms.Button()
        Me.b4 = New System.Windows.Forms.Button()
        Me.b3 = New System.Windows.Forms.Button()
        Me.b2 = New System.Windows.Forms.Button()
        Me.b1 = New System.Windows.Forms.Button()
        Me.btnPendingBill = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnKOT = New System.Windows.Forms.Button()
        Me.txtInvNoK = New System.Windows.Forms.TextBox()
        Me.plKOT = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboKOT = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.flp = New System.Windows.Forms.FlowLayoutPanel()
        Me.gbMOP = New System.Windows.Forms.GroupBox()
        Me.rdoMixed = New System.Windows.Forms.RadioButton()
        Me.rdoCredit = New System.Windows.Forms.RadioButton()
        Me.rdoCash = New System.Windows.Forms.RadioButton()
        Me.btnHold = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnSave1 = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.cboPriceList = New System.Windows.Forms.ComboBox()
        Me.gbPL = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNOP = New System.Windows.Forms.TextBox()
        Me.lblNOP = New System.Windows.Forms.Label()
        Me.btnBillList = New System.Windows.Forms.Button()
        Me.lblTokenNo = New System.Windows.Forms.Label()
        Me.lblMobleNo = New System.Windows.Forms.Label()
        Me.bw = New System.ComponentModel.BackgroundWorker()
        Me.btnCustAdd = New System.Windows.Forms.Button()
        Me.flpFloor = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnDrawer = New System.Windows.Forms.Button()
        Me.bwLive = New System.ComponentModel.BackgroundWorker()
        Me.grdMenu.SuspendLayout()
        Me.gbPOS.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        Me.tabMenu.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.plCal.SuspendLayout()
        Me.tabSettings.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbKOT.SuspendLayout()
        Me.plMod.SuspendLayout()
        Me.pl1.SuspendLayout()
        Me.plKOT.SuspendLayout()
        Me.gbMOP.SuspendLayout()
        Me.gbPL.SuspendLayout()
        Me.SuspendLayout()
        '
        'grd
        '
        Me.grd.BackColorBkg = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.grd.BorderStyle = FlexCell.BorderStyleEnum.Raised
        Me.grd.CheckedImage = CType(resources.GetObject("grd.CheckedImage"), System.Drawing.Bitmap)
        Me.grd.Cols = 38
        Me.grd.ContextMenuStrip = Me.grdMenu
        Me.grd.DefaultFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.grd.DefaultRowHeight = CType(21, Short)
        Me.grd.DisplayRowArrow = True
        Me.grd.DisplayRowNumber = True
        Me.grd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grd.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grd.Location = New System.Drawing.Point(4, 360)
        Me.grd.MultiSelect = False
        Me.grd.Name = "grd"
        Me.grd.NullText = ""
        Me.grd.Rows = 2
        Me.grd.Size = New System.Drawing.Size(485, 245)
        Me.grd.TabIndex = 12
        Me.ToolTip.SetToolTip(Me.grd, "NEW ITEM [F3],ROW DELETE [F8]")
        Me.grd.UncheckedImage = CType(resources.GetObject("grd.UncheckedImage"), System.Drawing.Bitmap)
        '
        'grdMenu
        '
        Me.grdMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetMenuItem})
        Me.grdMenu.Name = "grdMenu"
        Me.grdMenu.Size = New System.Drawing.Size(103, 26)
        '
        'ResetMenuItem
        '
        Me.ResetMenuItem.Name = "ResetMenuItem"
        Me.ResetMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.ResetMenuItem.Text = "Reset"
        '
        'txtInvNo
        '
        Me.txtInvNo.Location = New System.Drawing.Point(4, 46)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.ReadOnly = True
        Me.txtInvNo.Size = New System.Drawing.Size(100, 20)
        Me.txtInvNo.TabIndex = 1
        '
        'cboMOP
        '
        Me.cboMOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cboMOP.FormattingEnabled = True
        Me.cboMOP.Items.AddRange(New Object() {"Cash", "Credit", "Mixed"})
        Me.cboMOP.Location = New System.Drawing.Point(322, 262)
        Me.cboMOP.Name = "cboMOP"
        Me.cboMOP.Size = New System.Drawing.Size(100, 21)
        Me.cboMOP.TabIndex = 5
        Me.ToolTip.SetToolTip(Me.cboMOP, "Mode of Payment [Cash/Credit]")
        Me.cboMOP.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "InvNo :"
        '
        'lblCustomer
        '
        Me.lblCustomer.AutoSize = True
        Me.lblCustomer.Location = New System.Drawing.Point(495, 30)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(57, 13)
        Me.lblCustomer.TabIndex = 10
        Me.lblCustomer.Text = "Customer :"
        '
        'lblTaxAmt
        '
        Me.lblTaxAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTaxAmt.Location = New System.Drawing.Point(9, 148)
        Me.lblTaxAmt.Name = "lblTaxAmt"
        Me.lblTaxAmt.Size = New System.Drawing.Size(150, 25)
        Me.lblTaxAmt.TabIndex = 14
        Me.lblTaxAmt.Text = "0.00"
        Me.lblTaxAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQty
        '
        Me.lblQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQty.Location = New System.Drawing.Point(9, 32)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(150, 25)
        Me.lblQty.TabIndex = 26
        Me.lblQty.Text = "0.00"
        Me.lblQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTaxableAmt
        '
        Me.lblTaxableAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTaxableAmt.Location = New System.Drawing.Point(9, 119)
        Me.lblTaxableAmt.Name = "lblTaxableAmt"
        Me.lblTaxableAmt.Size = New System.Drawing.Size(150, 25)
        Me.lblTaxableAmt.TabIndex = 18
        Me.lblTaxableAmt.Text = "0.00"
        Me.lblTaxableAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNonTaxAmt
        '
        Me.lblNonTaxAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNonTaxAmt.Location = New System.Drawing.Point(9, 90)
        Me.lblNonTaxAmt.Name = "lblNonTaxAmt"
        Me.lblNonTaxAmt.Size = New System.Drawing.Size(150, 25)
        Me.lblNonTaxAmt.TabIndex = 20
        Me.lblNonTaxAmt.Text = "0.00"
        Me.lblNonTaxAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblItemDiscount
        '
        Me.lblItemDiscount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblItemDiscount.Location = New System.Drawing.Point(9, 61)
        Me.lblItemDiscount.Name = "lblItemDiscount"
        Me.lblItemDiscount.Size = New System.Drawing.Size(150, 25)
        Me.lblItemDiscount.TabIndex = 22
        Me.lblItemDiscount.Text = "0.00"
        Me.lblItemDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGrossAmt
        '
        Me.lblGrossAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGrossAmt.Location = New System.Drawing.Point(9, 61)
        Me.lblGrossAmt.Name = "lblGrossAmt"
        Me.lblGrossAmt.Size = New System.Drawing.Size(120, 25)
        Me.lblGrossAmt.TabIndex = 24
        Me.lblGrossAmt.Text = "0.00"
        Me.lblGrossAmt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cboSalesMan
        '
        Me.cboSalesMan.FormattingEnabled = True
        Me.cboSalesMan.Location = New System.Drawing.Point(107, 45)
        Me.cboSalesMan.Name = "cboSalesMan"
        Me.cboSalesMan.Size = New System.Drawing.Size(104, 21)
        Me.cboSalesMan.TabIndex = 30
        '
        'txtNarration
        '
        Me.txtNarration.Location = New System.Drawing.Point(107, 734)
        Me.txtNarration.MaxLength = 150
        Me.txtNarration.Name = "txtNarration"
        Me.txtNarration.Size = New System.Drawing.Size(382, 20)
        Me.txtNarration.TabIndex = 38
        Me.txtNarration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDiscount
        '
        Me.txtDiscount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiscount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscount.Location = New System.Drawing.Point(305, 326)
        Me.txtDiscount.MaxLength = 9
        Me.txtDiscount.Name = "txtDiscount"
        Me.txtDiscount.Size = New System.Drawing.Size(96, 22)
        Me.txtDiscount.TabIndex = 35
        Me.txtDiscount.Text = "0.00"
        Me.txtDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDiscount
        '
        Me.lblDiscount.AutoSize = True
        Me.lblDiscount.Location = New System.Drawing.Point(198, 330)
        Me.lblDiscount.Name = "lblDiscount"
        Me.lblDiscount.Size = New System.Drawing.Size(55, 13)
        Me.lblDiscount.TabIndex = 33
        Me.lblDiscount.Text = "Discount :"
        '
        'txtOtherExpense
        '
        Me.txtOtherExpense.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherExpense.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherExpense.Location = New System.Drawing.Point(257, 302)
        Me.txtOtherExpense.MaxLength = 9
        Me.txtOtherExpense.Name = "txtOtherExpense"
        Me.txtOtherExpense.Size = New System.Drawing.Size(144, 22)
        Me.txtOtherExpense.TabIndex = 32
        Me.txtOtherExpense.Text = "0.00"
        Me.txtOtherExpense.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtOtherExpense.Visible = False
        '
        'lblOtherExpense
        '
        Me.lblOtherExpense.AutoSize = True
        Me.lblOtherExpense.Location = New System.Drawing.Point(170, 306)
        Me.lblOtherExpense.Name = "lblOtherExpense"
        Me.lblOtherExpense.Size = New System.Drawing.Size(83, 13)
        Me.lblOtherExpense.TabIndex = 31
        Me.lblOtherExpense.Text = "Other Expense :"
        Me.lblOtherExpense.Visible = False
        '
        'lblFree1
        '
        Me.lblFree1.AutoSize = True
        Me.lblFree1.Location = New System.Drawing.Point(13, 37)
        Me.lblFree1.Name = "lblFree1"
        Me.lblFree1.Size = New System.Drawing.Size(34, 13)
        Me.lblFree1.TabIndex = 15
        Me.lblFree1.Text = "Free :"
        '
        'lblNonTaxAmt1
        '
        Me.lblNonTaxAmt1.AutoSize = True
        Me.lblNonTaxAmt1.Location = New System.Drawing.Point(13, 96)
        Me.lblNonTaxAmt1.Name = "lblNonTaxAmt1"
        Me.lblNonTaxAmt1.Size = New System.Drawing.Size(74, 13)
        Me.lblNonTaxAmt1.TabIndex = 19
        Me.lblNonTaxAmt1.Text = "Non Taxable :"
        '
        'lblTaxableAmt1
        '
        Me.lblTaxableAmt1.AutoSize = True
        Me.lblTaxableAmt1.Location = New System.Drawing.Point(13, 125)
        Me.lblTaxableAmt1.Name = "lblTaxableAmt1"
        Me.lblTaxableAmt1.Size = New System.Drawing.Size(51, 13)
        Me.lblTaxableAmt1.TabIndex = 17
        Me.lblTaxableAmt1.Text = "Taxable :"
        '
        'lblItemDiscount1
        '
        Me.lblItemDiscount1.AutoSize = True
        Me.lblItemDiscount1.Location = New System.Drawing.Point(13, 67)
        Me.lblItemDiscount1.Name = "lblItemDiscount1"
        Me.lblItemDiscount1.Size = New System.Drawing.Size(78, 13)
        Me.lblItemDiscount1.TabIndex = 21
        Me.lblItemDiscount1.Text = "Item Discount :"
        '
        'lblGrossAmt1
        '
        Me.lblGrossAmt1.AutoSize = True
        Me.lblGrossAmt1.Location = New System.Drawing.Point(32, 67)
        Me.lblGrossAmt1.Name = "lblGrossAmt1"
        Me.lblGrossAmt1.Size = New System.Drawing.Size(73, 13)
        Me.lblGrossAmt1.TabIndex = 23
        Me.lblGrossAmt1.Text = "Gross Amount"
        '
        'lblTaxAmt1
        '
        Me.lblTaxAmt1.AutoSize = True
        Me.lblTaxAmt1.Location = New System.Drawing.Point(13, 154)
        Me.lblTaxAmt1.Name = "lblTaxAmt1"
        Me.lblTaxAmt1.Size = New System.Drawing.Size(70, 13)
        Me.lblTaxAmt1.TabIndex = 13
        Me.lblTaxAmt1.Text = "Tax Amount :"
        '
        'lblQty1
        '
        Me.lblQty1.AutoSize = True
        Me.lblQty1.Location = New System.Drawing.Point(13, 38)
        Me.lblQty1.Name = "lblQty1"
        Me.lblQty1.Size = New System.Drawing.Size(52, 13)
        Me.lblQty1.TabIndex = 25
        Me.lblQty1.Text = "Quantity :"
        '
        'lblNetAmt
        '
        Me.lblNetAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetAmt.Location = New System.Drawing.Point(9, 177)
        Me.lblNetAmt.Name = "lblNetAmt"
        Me.lblNetAmt.Size = New System.Drawing.Size(150, 25)
        Me.lblNetAmt.TabIndex = 28
        Me.lblNetAmt.Text = "0.00"
        Me.lblNetAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetAmt1
        '
        Me.lblNetAmt1.AutoSize = True
        Me.lblNetAmt1.Location = New System.Drawing.Point(13, 183)
        Me.lblNetAmt1.Name = "lblNetAmt1"
        Me.lblNetAmt1.Size = New System.Drawing.Size(69, 13)
        Me.lblNetAmt1.TabIndex = 27
        Me.lblNetAmt1.Text = "Net Amount :"
        '
        'cboParty
        '
        Me.cboParty.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboParty.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboParty.FormattingEnabled = True
        Me.cboParty.Location = New System.Drawing.Point(495, 46)
        Me.cboParty.Name = "cboParty"
        Me.cboParty.Size = New System.Drawing.Size(407, 21)
        Me.cboParty.TabIndex = 11
        Me.ToolTip.SetToolTip(Me.cboParty, "NEW PARTY [F3]")
        '
        'txtRoundOff
        '
        Me.txtRoundOff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRoundOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoundOff.Location = New System.Drawing.Point(257, 350)
        Me.txtRoundOff.MaxLength = 9
        Me.txtRoundOff.Name = "txtRoundOff"
        Me.txtRoundOff.Size = New System.Drawing.Size(144, 22)
        Me.txtRoundOff.TabIndex = 37
        Me.txtRoundOff.Text = "0.00"
        Me.txtRoundOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblRoundOff
        '
        Me.lblRoundOff.AutoSize = True
        Me.lblRoundOff.Location = New System.Drawing.Point(191, 355)
        Me.lblRoundOff.Name = "lblRoundOff"
        Me.lblRoundOff.Size = New System.Drawing.Size(62, 13)
        Me.lblRoundOff.TabIndex = 36
        Me.lblRoundOff.Text = "Round Off :"
        '
        'txtDisPer
        '
        Me.txtDisPer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDisPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisPer.Location = New System.Drawing.Point(257, 326)
        Me.txtDisPer.MaxLength = 5
        Me.txtDisPer.Name = "txtDisPer"
        Me.txtDisPer.Size = New System.Drawing.Size(47, 22)
        Me.txtDisPer.TabIndex = 34
        Me.txtDisPer.Text = "0.00"
        Me.txtDisPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolTip
        '
        Me.ToolTip.AutomaticDelay = 0
        Me.ToolTip.AutoPopDelay = 0
        Me.ToolTip.InitialDelay = 500
        Me.ToolTip.IsBalloon = True
        Me.ToolTip.ReshowDelay = 100
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.Black
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotal.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.White
        Me.lblTotal.Location = New System.Drawing.Point(110, 620)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(220, 30)
        Me.lblTotal.TabIndex = 96
        Me.lblTotal.Text = "0.00"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.lblTotal, "Bill Amount [Grand Total]")
        '
        'grdKOT
        '
        Me.grdKOT.BackColorBkg = System.Drawing.Color.FromArgb(CType(CType(108, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.grdKOT.BorderColor = System.Drawing.Color.White
        Me.grdKOT.BorderStyle = FlexCell.BorderStyleEnum.Raised
        Me.grdKOT.CellBorderColor = System.Drawing.Color.White
        Me.grdKOT.CheckedImage = CType(resources.GetObject("grdKOT.CheckedImage"), System.Drawing.Bitmap)
        Me.grdKOT.Cols = 10
        Me.grdKOT.ContextMenuStrip = Me.grdMenu
        Me.grdKOT.DefaultFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.grdKOT.DefaultRowHeight = CType(21, Short)
        Me.grdKOT.DisplayRowArrow = True
        Me.grdKOT.DisplayRowNumber = True
        Me.grdKOT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdKOT.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdKOT.Location = New System.Drawing.Point(5, 360)
        Me.grdKOT.MultiSelect = False
        Me.grdKOT.Name = "grdKOT"
        Me.grdKOT.NullText = ""
        Me.grdKOT.Rows = 2
        Me.grdKOT.Size = New System.Drawing.Size(485, 245)
        Me.grdKOT.TabIndex = 125
        Me.ToolTip.SetToolTip(Me.grdKOT, "NEW ITEM [F3],ROW DELETE [F8]")
        Me.grdKOT.UncheckedImage = CType(resources.GetObject("grdKOT.UncheckedImage"), System.Drawing.Bitmap)
        Me.grdKOT.Visible = False
        '
        'btnChange
        '
        Me.btnChange.Location = New System.Drawing.Point(89, 56)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(120, 30)
        Me.btnChange.TabIndex = 117
        Me.btnChange.Text = "Table Change"
        Me.btnChange.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btnChange, "Table Change")
        Me.btnChange.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(287, 56)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 30)
        Me.btnCancel.TabIndex = 114
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.btnCancel, "Cancel KOT")
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkAutoPrint
        '
        Me.chkAutoPrint.AutoSize = True
        Me.chkAutoPrint.BackColor = System.Drawing.Color.White
        Me.chkAutoPrint.Checked = True
        Me.chkAutoPrint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoPrint.Location = New System.Drawing.Point(13, -1)
        Me.chkAutoPrint.Name = "chkAutoPrint"
        Me.chkAutoPrint.Size = New System.Drawing.Size(72, 17)
        Me.chkAutoPrint.TabIndex = 2
        Me.chkAutoPrint.Text = "POS Print"
        Me.chkAutoPrint.UseVisualStyleBackColor = False
        '
        'gbPOS
        '
        Me.gbPOS.Controls.Add(Me.btnPreview)
        Me.gbPOS.Controls.Add(Me.Label13)
        Me.gbPOS.Controls.Add(Me.cboCopy)
        Me.gbPOS.Controls.Add(Me.lblPrinter)
        Me.gbPOS.Controls.Add(Me.chkAutoPrint)
        Me.gbPOS.Controls.Add(Me.cboPrinter)
        Me.gbPOS.Controls.Add(Me.cboPrintScheme)
        Me.gbPOS.Controls.Add(Me.btnPrintDesign)
        Me.gbPOS.Location = New System.Drawing.Point(17, 23)
        Me.gbPOS.Name = "gbPOS"
        Me.gbPOS.Size = New System.Drawing.Size(261, 114)
        Me.gbPOS.TabIndex = 41
        Me.gbPOS.TabStop = False
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(13, 79)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(81, 23)
        Me.btnPreview.TabIndex = 33
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(134, 83)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Copy :"
        '
        'cboCopy
        '
        Me.cboCopy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCopy.FormattingEnabled = True
        Me.cboCopy.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.cboCopy.Location = New System.Drawing.Point(176, 79)
        Me.cboCopy.Name = "cboCopy"
        Me.cboCopy.Size = New System.Drawing.Size(70, 21)
        Me.cboCopy.TabIndex = 31
        '
        'lblPrinter
        '
        Me.lblPrinter.AutoSize = True
        Me.lblPrinter.Location = New System.Drawing.Point(49, 55)
        Me.lblPrinter.Name = "lblPrinter"
        Me.lblPrinter.Size = New System.Drawing.Size(43, 13)
        Me.lblPrinter.TabIndex = 30
        Me.lblPrinter.Text = "Printer :"
        '
        'cboPrinter
        '
        Me.cboPrinter.FormattingEnabled = True
        Me.cboPrinter.Location = New System.Drawing.Point(100, 51)
        Me.cboPrinter.Name = "cboPrinter"
        Me.cboPrinter.Size = New System.Drawing.Size(146, 21)
        Me.cboPrinter.TabIndex = 2
        '
        'cboPrintScheme
        '
        Me.cboPrintScheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrintScheme.FormattingEnabled = True
        Me.cboPrintScheme.Items.AddRange(New Object() {"Thermal Print", "STANDARD", "Line Print"})
        Me.cboPrintScheme.Location = New System.Drawing.Point(100, 24)
        Me.cboPrintScheme.Name = "cboPrintScheme"
        Me.cboPrintScheme.Size = New System.Drawing.Size(146, 21)
        Me.cboPrintScheme.TabIndex = 1
        '
        'btnPrintDesign
        '
        Me.btnPrintDesign.Location = New System.Drawing.Point(13, 24)
        Me.btnPrintDesign.Name = "btnPrintDesign"
        Me.btnPrintDesign.Size = New System.Drawing.Size(81, 23)
        Me.btnPrintDesign.TabIndex = 0
        Me.btnPrintDesign.Text = "Print Design"
        Me.btnPrintDesign.UseVisualStyleBackColor = True
        '
        'chkBillCopytoKOT
        '
        Me.chkBillCopytoKOT.AutoSize = True
        Me.chkBillCopytoKOT.Location = New System.Drawing.Point(11, 0)
        Me.chkBillCopytoKOT.Name = "chkBillCopytoKOT"
        Me.chkBillCopytoKOT.Size = New System.Drawing.Size(15, 14)
        Me.chkBillCopytoKOT.TabIndex = 143
        Me.chkBillCopytoKOT.UseVisualStyleBackColor = True
        '
        'lblFree
        '
        Me.lblFree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFree.Location = New System.Drawing.Point(9, 32)
        Me.lblFree.Name = "lblFree"
        Me.lblFree.Size = New System.Drawing.Size(150, 25)
        Me.lblFree.TabIndex = 16
        Me.lblFree.Text = "0.00"
        Me.lblFree.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAmount
        '
        Me.lblAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAmount.Location = New System.Drawing.Point(9, 90)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(120, 25)
        Me.lblAmount.TabIndex = 43
        Me.lblAmount.Text = "0.00"
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblAmount1
        '
        Me.lblAmount1.AutoSize = True
        Me.lblAmount1.Location = New System.Drawing.Point(47, 95)
        Me.lblAmount1.Name = "lblAmount1"
        Me.lblAmount1.Size = New System.Drawing.Size(43, 13)
        Me.lblAmount1.TabIndex = 44
        Me.lblAmount1.Text = "Amount"
        '
        'lblSOH
        '
        Me.lblSOH.BackColor = System.Drawing.Color.Black
        Me.lblSOH.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSOH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSOH.ForeColor = System.Drawing.Color.White
        Me.lblSOH.Location = New System.Drawing.Point(9, 206)
        Me.lblSOH.Name = "lblSOH"
        Me.lblSOH.Size = New System.Drawing.Size(150, 25)
        Me.lblSOH.TabIndex = 83
        Me.lblSOH.Text = "0.00"
        Me.lblSOH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSOH1
        '
        Me.lblSOH1.AutoSize = True
        Me.lblSOH1.BackColor = System.Drawing.Color.Black
        Me.lblSOH1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSOH1.ForeColor = System.Drawing.Color.White
        Me.lblSOH1.Location = New System.Drawing.Point(13, 210)
        Me.lblSOH1.Name = "lblSOH1"
        Me.lblSOH1.Size = New System.Drawing.Size(41, 14)
        Me.lblSOH1.TabIndex = 84
        Me.lblSOH1.Text = "SOH :"
        '
        'tabDetails
        '
        Me.tabDetails.Controls.Add(Me.tabMenu)
        Me.tabDetails.Controls.Add(Me.tabGeneral)
        Me.tabDetails.Controls.Add(Me.tabSettings)
        Me.tabDetails.Location = New System.Drawing.Point(495, 326)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.SelectedIndex = 0
        Me.tabDetails.Size = New System.Drawing.Size(498, 428)
        Me.tabDetails.TabIndex = 90
        '
        'tabMenu
        '
        Me.tabMenu.Controls.Add(Me.flpItem)
        Me.tabMenu.Location = New System.Drawing.Point(4, 22)
        Me.tabMenu.Name = "tabMenu"
        Me.tabMenu.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMenu.Size = New System.Drawing.Size(490, 402)
        Me.tabMenu.TabIndex = 2
        Me.tabMenu.Text = "      MENU      "
        Me.tabMenu.UseVisualStyleBackColor = True
        '
        'flpItem
        '
        Me.flpItem.AutoScroll = True
        Me.flpItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.flpItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flpItem.Location = New System.Drawing.Point(1, 6)
        Me.flpItem.Name = "flpItem"
        Me.flpItem.Size = New System.Drawing.Size(486, 384)
        Me.flpItem.TabIndex = 1
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.btnKeyboard)
        Me.tabGeneral.Controls.Add(Me.txtServiceChargePer)
        Me.tabGeneral.Controls.Add(Me.Label18)
        Me.tabGeneral.Controls.Add(Me.txtServiceCharge)
        Me.tabGeneral.Controls.Add(Me.Label17)
        Me.tabGeneral.Controls.Add(Me.txtDeliveryCharge)
        Me.tabGeneral.Controls.Add(Me.Label14)
        Me.tabGeneral.Controls.Add(Me.txtExtraCharge)
        Me.tabGeneral.Controls.Add(Me.Label10)
        Me.tabGeneral.Controls.Add(Me.Label8)
        Me.tabGeneral.Controls.Add(Me.Label5)
        Me.tabGeneral.Controls.Add(Me.lblCGSTAmt)
        Me.tabGeneral.Controls.Add(Me.lblSGSTAmt)
        Me.tabGeneral.Controls.Add(Me.lblIGSTAmt)
        Me.tabGeneral.Controls.Add(Me.plCal)
        Me.tabGeneral.Controls.Add(Me.lblNetAmt1)
        Me.tabGeneral.Controls.Add(Me.lblNetAmt)
        Me.tabGeneral.Controls.Add(Me.lblTaxAmt1)
        Me.tabGeneral.Controls.Add(Me.lblTaxAmt)
        Me.tabGeneral.Controls.Add(Me.lblTaxableAmt1)
        Me.tabGeneral.Controls.Add(Me.lblNonTaxAmt1)
        Me.tabGeneral.Controls.Add(Me.lblNonTaxAmt)
        Me.tabGeneral.Controls.Add(Me.lblItemDiscount1)
        Me.tabGeneral.Controls.Add(Me.txtDisPer)
        Me.tabGeneral.Controls.Add(Me.lblQty1)
        Me.tabGeneral.Controls.Add(Me.lblRoundOff)
        Me.tabGeneral.Controls.Add(Me.lblQty)
        Me.tabGeneral.Controls.Add(Me.txtRoundOff)
        Me.tabGeneral.Controls.Add(Me.lblSOH1)
        Me.tabGeneral.Controls.Add(Me.lblOtherExpense)
        Me.tabGeneral.Controls.Add(Me.lblSOH)
        Me.tabGeneral.Controls.Add(Me.txtOtherExpense)
        Me.tabGeneral.Controls.Add(Me.lblDiscount)
        Me.tabGeneral.Controls.Add(Me.lblAmount1)
        Me.tabGeneral.Controls.Add(Me.txtDiscount)
        Me.tabGeneral.Controls.Add(Me.lblAmount)
        Me.tabGeneral.Controls.Add(Me.lblItemDiscount)
        Me.tabGeneral.Controls.Add(Me.lblGrossAmt)
        Me.tabGeneral.Controls.Add(Me.lblGrossAmt1)
        Me.tabGeneral.Controls.Add(Me.Label11)
        Me.tabGeneral.Controls.Add(Me.lblCessAmt)
        Me.tabGeneral.Controls.Add(Me.lblFree1)
        Me.tabGeneral.Controls.Add(Me.lblFree)
        Me.tabGeneral.Controls.Add(Me.Label7)
        Me.tabGeneral.Controls.Add(Me.lblFloodCessAmt)
        Me.tabGeneral.Controls.Add(Me.lblTaxableAmt)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(490, 402)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'btnKeyboard
        '
        Me.btnKeyboard.BackgroundImage = CType(resources.GetObject("btnKeyboard.BackgroundImage"), System.Drawing.Image)
        Me.btnKeyboard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnKeyboard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKeyboard.Location = New System.Drawing.Point(190, 200)
        Me.btnKeyboard.Name = "btnKeyboard"
        Me.btnKeyboard.Size = New System.Drawing.Size(103, 43)
        Me.btnKeyboard.TabIndex = 115
        Me.btnKeyboard.Text = "."
        Me.btnKeyboard.UseVisualStyleBackColor = True
        '
        'txtServiceChargePer
        '
        Me.txtServiceChargePer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServiceChargePer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServiceChargePer.Location = New System.Drawing.Point(257, 278)
        Me.txtServiceChargePer.MaxLength = 5
        Me.txtServiceChargePer.Name = "txtServiceChargePer"
        Me.txtServiceChargePer.Size = New System.Drawing.Size(47, 22)
        Me.txtServiceChargePer.TabIndex = 113
        Me.txtServiceChargePer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(167, 282)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(86, 13)
        Me.Label18.TabIndex = 112
        Me.Label18.Text = "Service Charge :"
        '
        'txtServiceCharge
        '
        Me.txtServiceCharge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServiceCharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServiceCharge.Location = New System.Drawing.Point(305, 278)
        Me.txtServiceCharge.MaxLength = 9
        Me.txtServiceCharge.Name = "txtServiceCharge"
        Me.txtServiceCharge.Size = New System.Drawing.Size(96, 22)
        Me.txtServiceCharge.TabIndex = 114
        Me.txtServiceCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(165, 258)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 13)
        Me.Label17.TabIndex = 111
        Me.Label17.Text = "Delivery Charge :"
        '
        'txtDeliveryCharge
        '
        Me.txtDeliveryCharge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeliveryCharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeliveryCharge.Location = New System.Drawing.Point(257, 254)
        Me.txtDeliveryCharge.MaxLength = 9
        Me.txtDeliveryCharge.Name = "txtDeliveryCharge"
        Me.txtDeliveryCharge.Size = New System.Drawing.Size(144, 22)
        Me.txtDeliveryCharge.TabIndex = 110
        Me.txtDeliveryCharge.Text = "0.00"
        Me.txtDeliveryCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(179, 306)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(74, 13)
        Me.Label14.TabIndex = 109
        Me.Label14.Text = "Extra Charge :"
        '
        'txtExtraCharge
        '
        Me.txtExtraCharge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExtraCharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtraCharge.Location = New System.Drawing.Point(257, 302)
        Me.txtExtraCharge.MaxLength = 9
        Me.txtExtraCharge.Name = "txtExtraCharge"
        Me.txtExtraCharge.Size = New System.Drawing.Size(144, 22)
        Me.txtExtraCharge.TabIndex = 108
        Me.txtExtraCharge.Text = "0.00"
        Me.txtExtraCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 265)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 13)
        Me.Label10.TabIndex = 103
        Me.Label10.Text = "IGST Amount  :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 325)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 13)
        Me.Label8.TabIndex = 100
        Me.Label8.Text = "SGST Amount :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 295)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 98
        Me.Label5.Text = "CGST Amount :"
        '
        'lblCGSTAmt
        '
        Me.lblCGSTAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCGSTAmt.Location = New System.Drawing.Point(9, 289)
        Me.lblCGSTAmt.Name = "lblCGSTAmt"
        Me.lblCGSTAmt.Size = New System.Drawing.Size(150, 25)
        Me.lblCGSTAmt.TabIndex = 99
        Me.lblCGSTAmt.Text = "0.00"
        Me.lblCGSTAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSGSTAmt
        '
        Me.lblSGSTAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSGSTAmt.Location = New System.Drawing.Point(9, 319)
        Me.lblSGSTAmt.Name = "lblSGSTAmt"
        Me.lblSGSTAmt.Size = New System.Drawing.Size(150, 25)
        Me.lblSGSTAmt.TabIndex = 101
        Me.lblSGSTAmt.Text = "0.00"
        Me.lblSGSTAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIGSTAmt
        '
        Me.lblIGSTAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIGSTAmt.Location = New System.Drawing.Point(9, 259)
        Me.lblIGSTAmt.Name = "lblIGSTAmt"
        Me.lblIGSTAmt.Size = New System.Drawing.Size(150, 25)
        Me.lblIGSTAmt.TabIndex = 102
        Me.lblIGSTAmt.Text = "0.00"
        Me.lblIGSTAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'plCal
        '
        Me.plCal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plCal.Controls.Add(Me.btnClear)
        Me.plCal.Controls.Add(Me.btndot)
        Me.plCal.Controls.Add(Me.btn0)
        Me.plCal.Controls.Add(Me.btn9)
        Me.plCal.Controls.Add(Me.btn8)
        Me.plCal.Controls.Add(Me.btn7)
        Me.plCal.Controls.Add(Me.btn6)
        Me.plCal.Controls.Add(Me.btn5)
        Me.plCal.Controls.Add(Me.btn4)
        Me.plCal.Controls.Add(Me.btn3)
        Me.plCal.Controls.Add(Me.btn2)
        Me.plCal.Controls.Add(Me.btn1)
        Me.plCal.Enabled = False
        Me.plCal.Location = New System.Drawing.Point(190, 32)
        Me.plCal.Name = "plCal"
        Me.plCal.Size = New System.Drawing.Size(211, 164)
        Me.plCal.TabIndex = 86
        '
        'btnClear
        '
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.Location = New System.Drawing.Point(6, 117)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(63, 27)
        Me.btnClear.TabIndex = 28
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btndot
        '
        Me.btndot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btndot.Location = New System.Drawing.Point(139, 117)
        Me.btndot.Name = "btndot"
        Me.btndot.Size = New System.Drawing.Size(63, 27)
        Me.btndot.TabIndex = 25
        Me.btndot.Text = "."
        Me.btndot.UseVisualStyleBackColor = True
        '
        'btn0
        '
        Me.btn0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn0.Location = New System.Drawing.Point(72, 117)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(63, 27)
        Me.btn0.TabIndex = 24
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = True
        '
        'btn9
        '
        Me.btn9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn9.Location = New System.Drawing.Point(139, 84)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(63, 27)
        Me.btn9.TabIndex = 23
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = True
        '
        'btn8
        '
        Me.btn8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn8.Location = New System.Drawing.Point(72, 84)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(63, 27)
        Me.btn8.TabIndex = 22
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = True
        '
        'btn7
        '
        Me.btn7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn7.Location = New System.Drawing.Point(6, 84)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(63, 27)
        Me.btn7.TabIndex = 21
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = True
        '
        'btn6
        '
        Me.btn6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn6.Location = New System.Drawing.Point(138, 51)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(63, 27)
        Me.btn6.TabIndex = 20
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = True
        '
        'btn5
        '
        Me.btn5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn5.Location = New System.Drawing.Point(72, 51)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(63, 27)
        Me.btn5.TabIndex = 19
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = True
        '
        'btn4
        '
        Me.btn4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn4.Location = New System.Drawing.Point(6, 51)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(63, 27)
        Me.btn4.TabIndex = 18
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn3.Location = New System.Drawing.Point(138, 18)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(63, 27)
        Me.btn3.TabIndex = 17
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn2.Location = New System.Drawing.Point(72, 18)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(63, 27)
        Me.btn2.TabIndex = 16
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn1
        '
        Me.btn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn1.Location = New System.Drawing.Point(6, 18)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(63, 27)
        Me.btn1.TabIndex = 15
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 354)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(81, 13)
        Me.Label11.TabIndex = 105
        Me.Label11.Text = "Cess Amount   :"
        '
        'lblCessAmt
        '
        Me.lblCessAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCessAmt.Location = New System.Drawing.Point(9, 348)
        Me.lblCessAmt.Name = "lblCessAmt"
        Me.lblCessAmt.Size = New System.Drawing.Size(150, 25)
        Me.lblCessAmt.TabIndex = 104
        Me.lblCessAmt.Text = "0.00"
        Me.lblCessAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 354)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 107
        Me.Label7.Text = "Flood Cess :"
        '
        'lblFloodCessAmt
        '
        Me.lblFloodCessAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFloodCessAmt.Location = New System.Drawing.Point(9, 348)
        Me.lblFloodCessAmt.Name = "lblFloodCessAmt"
        Me.lblFloodCessAmt.Size = New System.Drawing.Size(150, 25)
        Me.lblFloodCessAmt.TabIndex = 106
        Me.lblFloodCessAmt.Text = "0.00"
        Me.lblFloodCessAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabSettings
        '
        Me.tabSettings.Controls.Add(Me.lblKTokenNo)
        Me.tabSettings.Controls.Add(Me.lblTakeAway)
        Me.tabSettings.Controls.Add(Me.GroupBox1)
        Me.tabSettings.Controls.Add(Me.txtPartyGSTIN)
        Me.tabSettings.Controls.Add(Me.txtOrderList)
        Me.tabSettings.Controls.Add(Me.lblPayMethod)
        Me.tabSettings.Controls.Add(Me.lblUPIAmount)
        Me.tabSettings.Controls.Add(Me.txtAddress)
        Me.tabSettings.Controls.Add(Me.txtTableList)
        Me.tabSettings.Controls.Add(Me.chkCodeSearch)
        Me.tabSettings.Controls.Add(Me.dtpDate)
        Me.tabSettings.Controls.Add(Me.Label2)
        Me.tabSettings.Controls.Add(Me.gbKOT)
        Me.tabSettings.Controls.Add(Me.chkClosedBill)
        Me.tabSettings.Controls.Add(Me.lblBalance)
        Me.tabSettings.Controls.Add(Me.lblCash)
        Me.tabSettings.Controls.Add(Me.lblCounter)
        Me.tabSettings.Controls.Add(Me.cboBillType)
        Me.tabSettings.Controls.Add(Me.lblCardAmount)
        Me.tabSettings.Controls.Add(Me.cboState)
        Me.tabSettings.Controls.Add(Me.cboCounter)
        Me.tabSettings.Controls.Add(Me.lblBankLedger)
        Me.tabSettings.Controls.Add(Me.gbPOS)
        Me.tabSettings.Controls.Add(Me.cboMOP)
        Me.tabSettings.Controls.Add(Me.dtpDateK)
        Me.tabSettings.Location = New System.Drawing.Point(4, 22)
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSettings.Size = New System.Drawing.Size(490, 402)
        Me.tabSettings.TabIndex = 1
        Me.tabSettings.Text = "Settings"
        Me.tabSettings.UseVisualStyleBackColor = True
        '
        'lblKTokenNo
        '
        Me.lblKTokenNo.AutoSize = True
        Me.lblKTokenNo.Location = New System.Drawing.Point(329, 154)
        Me.lblKTokenNo.Name = "lblKTokenNo"
        Me.lblKTokenNo.Size = New System.Drawing.Size(13, 13)
        Me.lblKTokenNo.TabIndex = 151
        Me.lblKTokenNo.Text = "0"
        Me.lblKTokenNo.Visible = False
        '
        'lblTakeAway
        '
        Me.lblTakeAway.AutoSize = True
        Me.lblTakeAway.Location = New System.Drawing.Point(319, 105)
        Me.lblTakeAway.Name = "lblTakeAway"
        Me.lblTakeAway.Size = New System.Drawing.Size(0, 13)
        Me.lblTakeAway.TabIndex = 150
        Me.lblTakeAway.Tag = "4"
        Me.lblTakeAway.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnPKPrintDesign)
        Me.GroupBox1.Controls.Add(Me.cboPKPrintScheme)
        Me.GroupBox1.Controls.Add(Me.chkBillCopytoKOT)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 149)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(261, 73)
        Me.GroupBox1.TabIndex = 149
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "       POS to KOT"
        '
        'btnPKPrintDesign
        '
        Me.btnPKPrintDesign.Location = New System.Drawing.Point(13, 28)
        Me.btnPKPrintDesign.Name = "btnPKPrintDesign"
        Me.btnPKPrintDesign.Size = New System.Drawing.Size(81, 23)
        Me.btnPKPrintDesign.TabIndex = 150
        Me.btnPKPrintDesign.Text = "Print Design"
        Me.btnPKPrintDesign.UseVisualStyleBackColor = True
        '
        'cboPKPrintScheme
        '
        Me.cboPKPrintScheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPKPrintScheme.FormattingEnabled = True
        Me.cboPKPrintScheme.Items.AddRange(New Object() {"KOT"})
        Me.cboPKPrintScheme.Location = New System.Drawing.Point(100, 29)
        Me.cboPKPrintScheme.Name = "cboPKPrintScheme"
        Me.cboPKPrintScheme.Size = New System.Drawing.Size(146, 21)
        Me.cboPKPrintScheme.TabIndex = 150
        '
        'txtPartyGSTIN
        '
        Me.txtPartyGSTIN.Location = New System.Drawing.Point(322, 367)
        Me.txtPartyGSTIN.Name = "txtPartyGSTIN"
        Me.txtPartyGSTIN.Size = New System.Drawing.Size(100, 20)
        Me.txtPartyGSTIN.TabIndex = 148
        Me.txtPartyGSTIN.Visible = False
        '
        'txtOrderList
        '
        Me.txtOrderList.Location = New System.Drawing.Point(322, 344)
        Me.txtOrderList.Name = "txtOrderList"
        Me.txtOrderList.Size = New System.Drawing.Size(100, 20)
        Me.txtOrderList.TabIndex = 147
        Me.txtOrderList.Visible = False
        '
        'lblPayMethod
        '
        Me.lblPayMethod.AutoSize = True
        Me.lblPayMethod.Location = New System.Drawing.Point(418, 154)
        Me.lblPayMethod.Name = "lblPayMethod"
        Me.lblPayMethod.Size = New System.Drawing.Size(31, 13)
        Me.lblPayMethod.TabIndex = 146
        Me.lblPayMethod.Text = "Cash"
        Me.lblPayMethod.Visible = False
        '
        'lblUPIAmount
        '
        Me.lblUPIAmount.AutoSize = True
        Me.lblUPIAmount.Location = New System.Drawing.Point(383, 154)
        Me.lblUPIAmount.Name = "lblUPIAmount"
        Me.lblUPIAmount.Size = New System.Drawing.Size(28, 13)
        Me.lblUPIAmount.TabIndex = 145
        Me.lblUPIAmount.Text = "0.00"
        Me.lblUPIAmount.Visible = False
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(322, 320)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(100, 20)
        Me.txtAddress.TabIndex = 143
        Me.txtAddress.Visible = False
        '
        'txtTableList
        '
        Me.txtTableList.Location = New System.Drawing.Point(322, 297)
        Me.txtTableList.Name = "txtTableList"
        Me.txtTableList.Size = New System.Drawing.Size(100, 20)
        Me.txtTableList.TabIndex = 142
        Me.txtTableList.Visible = False
        '
        'chkCodeSearch
        '
        Me.chkCodeSearch.AutoSize = True
        Me.chkCodeSearch.Location = New System.Drawing.Point(322, 78)
        Me.chkCodeSearch.Name = "chkCodeSearch"
        Me.chkCodeSearch.Size = New System.Drawing.Size(88, 17)
        Me.chkCodeSearch.TabIndex = 141
        Me.chkCodeSearch.Text = "Code Search"
        Me.chkCodeSearch.UseVisualStyleBackColor = True
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(30, 248)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpDate.TabIndex = 140
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 232)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 127
        Me.Label2.Text = "Date :"
        '
        'gbKOT
        '
        Me.gbKOT.Controls.Add(Me.btnKOTPreview)
        Me.gbKOT.Controls.Add(Me.Label16)
        Me.gbKOT.Controls.Add(Me.cboKOTCopy)
        Me.gbKOT.Controls.Add(Me.chkKOTAutoPrint)
        Me.gbKOT.Controls.Add(Me.Label6)
        Me.gbKOT.Controls.Add(Me.cboKOTPrinter)
        Me.gbKOT.Controls.Add(Me.cboKOTPrintScheme)
        Me.gbKOT.Controls.Add(Me.btnKOTPrintDesign)
        Me.gbKOT.Location = New System.Drawing.Point(16, 278)
        Me.gbKOT.Name = "gbKOT"
        Me.gbKOT.Size = New System.Drawing.Size(262, 108)
        Me.gbKOT.TabIndex = 125
        Me.gbKOT.TabStop = False
        '
        'btnKOTPreview
        '
        Me.btnKOTPreview.Location = New System.Drawing.Point(14, 77)
        Me.btnKOTPreview.Name = "btnKOTPreview"
        Me.btnKOTPreview.Size = New System.Drawing.Size(81, 23)
        Me.btnKOTPreview.TabIndex = 35
        Me.btnKOTPreview.Text = "Preview"
        Me.btnKOTPreview.UseVisualStyleBackColor = True
        Me.btnKOTPreview.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(137, 81)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(37, 13)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "Copy :"
        '
        'cboKOTCopy
        '
        Me.cboKOTCopy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKOTCopy.FormattingEnabled = True
        Me.cboKOTCopy.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.cboKOTCopy.Location = New System.Drawing.Point(177, 77)
        Me.cboKOTCopy.Name = "cboKOTCopy"
        Me.cboKOTCopy.Size = New System.Drawing.Size(70, 21)
        Me.cboKOTCopy.TabIndex = 33
        '
        'chkKOTAutoPrint
        '
        Me.chkKOTAutoPrint.AutoSize = True
        Me.chkKOTAutoPrint.BackColor = System.Drawing.Color.White
        Me.chkKOTAutoPrint.Location = New System.Drawing.Point(13, -1)
        Me.chkKOTAutoPrint.Name = "chkKOTAutoPrint"
        Me.chkKOTAutoPrint.Size = New System.Drawing.Size(72, 17)
        Me.chkKOTAutoPrint.TabIndex = 2
        Me.chkKOTAutoPrint.Text = "KOT Print"
        Me.chkKOTAutoPrint.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(49, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Printer :"
        '
        'cboKOTPrinter
        '
        Me.cboKOTPrinter.FormattingEnabled = True
        Me.cboKOTPrinter.Location = New System.Drawing.Point(100, 50)
        Me.cboKOTPrinter.Name = "cboKOTPrinter"
        Me.cboKOTPrinter.Size = New System.Drawing.Size(146, 21)
        Me.cboKOTPrinter.TabIndex = 2
        '
        'cboKOTPrintScheme
        '
        Me.cboKOTPrintScheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKOTPrintScheme.FormattingEnabled = True
        Me.cboKOTPrintScheme.Items.AddRange(New Object() {"Order Print"})
        Me.cboKOTPrintScheme.Location = New System.Drawing.Point(100, 22)
        Me.cboKOTPrintScheme.Name = "cboKOTPrintScheme"
        Me.cboKOTPrintScheme.Size = New System.Drawing.Size(146, 21)
        Me.cboKOTPrintScheme.TabIndex = 1
        '
        'btnKOTPrintDesign
        '
        Me.btnKOTPrintDesign.Location = New System.Drawing.Point(13, 22)
        Me.btnKOTPrintDesign.Name = "btnKOTPrintDesign"
        Me.btnKOTPrintDesign.Size = New System.Drawing.Size(81, 23)
        Me.btnKOTPrintDesign.TabIndex = 0
        Me.btnKOTPrintDesign.Text = "Print Design"
        Me.btnKOTPrintDesign.UseVisualStyleBackColor = True
        '
        'chkClosedBill
        '
        Me.chkClosedBill.AutoSize = True
        Me.chkClosedBill.Checked = True
        Me.chkClosedBill.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkClosedBill.Location = New System.Drawing.Point(322, 53)
        Me.chkClosedBill.Name = "chkClosedBill"
        Me.chkClosedBill.Size = New System.Drawing.Size(74, 17)
        Me.chkClosedBill.TabIndex = 124
        Me.chkClosedBill.Text = "Closed Bill"
        Me.chkClosedBill.UseVisualStyleBackColor = True
        '
        'lblBalance
        '
        Me.lblBalance.AutoSize = True
        Me.lblBalance.Location = New System.Drawing.Point(382, 177)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(28, 13)
        Me.lblBalance.TabIndex = 114
        Me.lblBalance.Text = "0.00"
        Me.lblBalance.Visible = False
        '
        'lblCash
        '
        Me.lblCash.AutoSize = True
        Me.lblCash.Location = New System.Drawing.Point(314, 177)
        Me.lblCash.Name = "lblCash"
        Me.lblCash.Size = New System.Drawing.Size(28, 13)
        Me.lblCash.TabIndex = 113
        Me.lblCash.Text = "0.00"
        Me.lblCash.Visible = False
        '
        'lblCounter
        '
        Me.lblCounter.AutoSize = True
        Me.lblCounter.Location = New System.Drawing.Point(145, 232)
        Me.lblCounter.Name = "lblCounter"
        Me.lblCounter.Size = New System.Drawing.Size(50, 13)
        Me.lblCounter.TabIndex = 113
        Me.lblCounter.Text = "Counter :"
        '
        'cboBillType
        '
        Me.cboBillType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBillType.Enabled = False
        Me.cboBillType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cboBillType.FormattingEnabled = True
        Me.cboBillType.Items.AddRange(New Object() {"NONE", "GSTR1 B2B", "GSTR1 B2CL", "GSTR1 B2CS"})
        Me.cboBillType.Location = New System.Drawing.Point(322, 237)
        Me.cboBillType.Name = "cboBillType"
        Me.cboBillType.Size = New System.Drawing.Size(100, 21)
        Me.cboBillType.TabIndex = 103
        Me.cboBillType.Visible = False
        '
        'lblCardAmount
        '
        Me.lblCardAmount.AutoSize = True
        Me.lblCardAmount.Location = New System.Drawing.Point(348, 177)
        Me.lblCardAmount.Name = "lblCardAmount"
        Me.lblCardAmount.Size = New System.Drawing.Size(28, 13)
        Me.lblCardAmount.TabIndex = 112
        Me.lblCardAmount.Text = "0.00"
        Me.lblCardAmount.Visible = False
        '
        'cboState
        '
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.FormattingEnabled = True
        Me.cboState.Items.AddRange(New Object() {"Jammu and Kashmir - 1", "Himachal Pradesh - 2", "Punjab - 3", "Chandigarh - 4", "Uttarakhand - 5", "Haryana - 6", "Delhi - 7", "Rajasthan - 8", "Uttar Pradesh - 9", "Bihar - 10", "Sikkim - 11", "Arunachal Pradesh - 12", "Nagaland - 13", "Manipur - 14", "Mizoram - 15", "Tripura - 16", "Meghalaya - 17", "Assam - 18", "West Bengal - 19", "Jharkhand - 20", "Odisha - 21", "Chattisgarh - 22", "Madhya Pradesh - 23", "Gujarat - 24", "Daman and diu - 25", "Dadra and nagar haveli - 26", "Maharashtra - 27", "Andhra pradesh(before division) - 28", "Karnataka" & vbTab & "- 29", "Goa - 30", "Lakshwadeep - 31", "Kerala - 32", "Tamil nadu - 33", "Puducherry - 34", "Andaman and nicobar islands - 35", "Telangana - 36", "Andhra pradesh (new) - 37"})
        Me.cboState.Location = New System.Drawing.Point(322, 211)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(100, 22)
        Me.cboState.TabIndex = 102
        Me.cboState.Visible = False
        '
        'cboCounter
        '
        Me.cboCounter.FormattingEnabled = True
        Me.cboCounter.Location = New System.Drawing.Point(146, 248)
        Me.cboCounter.Name = "cboCounter"
        Me.cboCounter.Size = New System.Drawing.Size(120, 21)
        Me.cboCounter.TabIndex = 114
        '
        'lblBankLedger
        '
        Me.lblBankLedger.AutoSize = True
        Me.lblBankLedger.Location = New System.Drawing.Point(416, 177)
        Me.lblBankLedger.Name = "lblBankLedger"
        Me.lblBankLedger.Size = New System.Drawing.Size(36, 13)
        Me.lblBankLedger.TabIndex = 109
        Me.lblBankLedger.Tag = "4"
        Me.lblBankLedger.Text = "BANK"
        Me.lblBankLedger.Visible = False
        '
        'dtpDateK
        '
        Me.dtpDateK.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDateK.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateK.Location = New System.Drawing.Point(30, 248)
        Me.dtpDateK.Name = "dtpDateK"
        Me.dtpDateK.Size = New System.Drawing.Size(110, 20)
        Me.dtpDateK.TabIndex = 152
        '
        'plMod
        '
        Me.plMod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plMod.Controls.Add(Me.flpMod)
        Me.plMod.Controls.Add(Me.btnModClose)
        Me.plMod.Location = New System.Drawing.Point(9, 417)
        Me.plMod.Name = "plMod"
        Me.plMod.Size = New System.Drawing.Size(265, 185)
        Me.plMod.TabIndex = 120
        Me.plMod.Visible = False
        '
        'flpMod
        '
        Me.flpMod.Location = New System.Drawing.Point(4, 3)
        Me.flpMod.Name = "flpMod"
        Me.flpMod.Size = New System.Drawing.Size(255, 150)
        Me.flpMod.TabIndex = 30
        '
        'btnModClose
        '
        Me.btnModClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModClose.Location = New System.Drawing.Point(87, 156)
        Me.btnModClose.Name = "btnModClose"
        Me.btnModClose.Size = New System.Drawing.Size(100, 25)
        Me.btnModClose.TabIndex = 29
        Me.btnModClose.Text = "Close"
        Me.btnModClose.UseVisualStyleBackColor = True
        '
        'txtMobileNo
        '
        Me.txtMobileNo.Location = New System.Drawing.Point(803, 46)
        Me.txtMobileNo.Name = "txtMobileNo"
        Me.txtMobileNo.Size = New System.Drawing.Size(100, 20)
        Me.txtMobileNo.TabIndex = 144
        '
        'cboTable
        '
        Me.cboTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cboTable.FormattingEnabled = True
        Me.cboTable.Location = New System.Drawing.Point(89, 29)
        Me.cboTable.Name = "cboTable"
        Me.cboTable.Size = New System.Drawing.Size(120, 21)
        Me.cboTable.TabIndex = 126
        '
        'flpCategory
        '
        Me.flpCategory.AutoScroll = True
        Me.flpCategory.AutoScrollMargin = New System.Drawing.Size(50, 0)
        Me.flpCategory.BackColor = System.Drawing.Color.WhiteSmoke
        Me.flpCategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flpCategory.Location = New System.Drawing.Point(4, 188)
        Me.flpCategory.Margin = New System.Windows.Forms.Padding(0)
        Me.flpCategory.Name = "flpCategory"
        Me.flpCategory.Size = New System.Drawing.Size(989, 131)
        Me.flpCategory.TabIndex = 2
        '
        'txtItemCode
        '
        Me.txtItemCode.Location = New System.Drawing.Point(5, 332)
        Me.txtItemCode.Name = "txtItemCode"
        Me.txtItemCode.Size = New System.Drawing.Size(210, 20)
        Me.txtItemCode.TabIndex = 0
        '
        'btnPLUS
        '
        Me.btnPLUS.BackgroundImage = Global.Trader.My.Resources.Resources._1x
        Me.btnPLUS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPLUS.FlatAppearance.BorderSize = 0
        Me.btnPLUS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPLUS.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPLUS.Location = New System.Drawing.Point(221, 326)
        Me.btnPLUS.Name = "btnPLUS"
        Me.btnPLUS.Size = New System.Drawing.Size(85, 30)
        Me.btnPLUS.TabIndex = 100
        Me.btnPLUS.UseVisualStyleBackColor = True
        '
        'btnMinus
        '
        Me.btnMinus.BackgroundImage = Global.Trader.My.Resources.Resources._1x_
        Me.btnMinus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMinus.FlatAppearance.BorderSize = 0
        Me.btnMinus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMinus.Location = New System.Drawing.Point(312, 326)
        Me.btnMinus.Name = "btnMinus"
        Me.btnMinus.Size = New System.Drawing.Size(85, 30)
        Me.btnMinus.TabIndex = 94
        Me.btnMinus.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.BackgroundImage = Global.Trader.My.Resources.Resources.remove
        Me.btnRemove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRemove.FlatAppearance.BorderSize = 0
        Me.btnRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemove.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove.Location = New System.Drawing.Point(403, 326)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(85, 30)
        Me.btnRemove.TabIndex = 95
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'txtBatchCode
        '
        Me.txtBatchCode.Location = New System.Drawing.Point(5, 332)
        Me.txtBatchCode.Name = "txtBatchCode"
        Me.txtBatchCode.Size = New System.Drawing.Size(210, 20)
        Me.txtBatchCode.TabIndex = 1
        '
        'flpTable
        '
        Me.flpTable.AutoScroll = True
        Me.flpTable.BackColor = System.Drawing.Color.WhiteSmoke
        Me.flpTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flpTable.Location = New System.Drawing.Point(495, 74)
        Me.flpTable.Margin = New System.Windows.Forms.Padding(1)
        Me.flpTable.Name = "flpTable"
        Me.flpTable.Size = New System.Drawing.Size(498, 110)
        Me.flpTable.TabIndex = 106
        '
        'clbKOT
        '
        Me.clbKOT.CheckOnClick = True
        Me.clbKOT.ColumnWidth = 130
        Me.clbKOT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clbKOT.FormattingEnabled = True
        Me.clbKOT.Location = New System.Drawing.Point(4, 77)
        Me.clbKOT.MultiColumn = True
        Me.clbKOT.Name = "clbKOT"
        Me.clbKOT.Size = New System.Drawing.Size(482, 106)
        Me.clbKOT.TabIndex = 110
        '
        'pl1
        '
        Me.pl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pl1.Controls.Add(Me.btnC)
        Me.pl1.Controls.Add(Me.bClose)
        Me.pl1.Controls.Add(Me.bClear)
        Me.pl1.Controls.Add(Me.bDot)
        Me.pl1.Controls.Add(Me.b0)
        Me.pl1.Controls.Add(Me.b9)
        Me.pl1.Controls.Add(Me.b8)
        Me.pl1.Controls.Add(Me.b7)
        Me.pl1.Controls.Add(Me.b6)
        Me.pl1.Controls.Add(Me.b5)
        Me.pl1.Controls.Add(Me.b4)
        Me.pl1.Controls.Add(Me.b3)
        Me.pl1.Controls.Add(Me.b2)
        Me.pl1.Controls.Add(Me.b1)
        Me.pl1.Location = New System.Drawing.Point(279, 422)
        Me.pl1.Name = "pl1"
        Me.pl1.Size = New System.Drawing.Size(211, 173)
        Me.pl1.TabIndex = 119
        Me.pl1.Visible = False
        '
        'btnC
        '
        Me.btnC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnC.Location = New System.Drawing.Point(6, 140)
        Me.btnC.Name = "btnC"
        Me.btnC.Size = New System.Drawing.Size(129, 27)
        Me.btnC.TabIndex = 30
        Me.btnC.Text = "C"
        Me.btnC.UseVisualStyleBackColor = True
        '
        'bClose
        '
        Me.bClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bClose.Location = New System.Drawing.Point(138, 107)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(63, 61)
        Me.bClose.TabIndex = 29
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'bClear
        '
        Me.bClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bClear.Location = New System.Drawing.Point(138, 107)
        Me.bClear.Name = "bClear"
        Me.bClear.Size = New System.Drawing.Size(63, 27)
        Me.bClear.TabIndex = 28
        Me.bClear.Text = "Clear"
        Me.bClear.UseVisualStyleBackColor = True
        '
        'bDot
        '
        Me.bDot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bDot.Location = New System.Drawing.Point(6, 107)
        Me.bDot.Name = "bDot"
        Me.bDot.Size = New System.Drawing.Size(63, 27)
        Me.bDot.TabIndex = 25
        Me.bDot.Text = "."
        Me.bDot.UseVisualStyleBackColor = True
        '
        'b0
        '
        Me.b0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b0.Location = New System.Drawing.Point(72, 107)
        Me.b0.Name = "b0"
        Me.b0.Size = New System.Drawing.Size(63, 27)
        Me.b0.TabIndex = 24
        Me.b0.Text = "0"
        Me.b0.UseVisualStyleBackColor = True
        '
        'b9
        '
        Me.b9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b9.Location = New System.Drawing.Point(139, 74)
        Me.b9.Name = "b9"
        Me.b9.Size = New System.Drawing.Size(63, 27)
        Me.b9.TabIndex = 23
        Me.b9.Text = "9"
        Me.b9.UseVisualStyleBackColor = True
        '
        'b8
        '
        Me.b8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b8.Location = New System.Drawing.Point(72, 74)
        Me.b8.Name = "b8"
        Me.b8.Size = New System.Drawing.Size(63, 27)
        Me.b8.TabIndex = 22
        Me.b8.Text = "8"
        Me.b8.UseVisualStyleBackColor = True
        '
        'b7
        '
        Me.b7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b7.Location = New System.Drawing.Point(6, 74)
        Me.b7.Name = "b7"
        Me.b7.Size = New System.Drawing.Size(63, 27)
        Me.b7.TabIndex = 21
        Me.b7.Text = "7"
        Me.b7.UseVisualStyleBackColor = True
        '
        'b6
        '
        Me.b6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b6.Location = New System.Drawing.Point(138, 41)
        Me.b6.Name = "b6"
        Me.b6.Size = New System.Drawing.Size(63, 27)
        Me.b6.TabIndex = 20
        Me.b6.Text = "6"
        Me.b6.UseVisualStyleBackColor = True
        '
        'b5
        '
        Me.b5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b5.Location = New System.Drawing.Point(72, 41)
        Me.b5.Name = "b5"
        Me.b5.Size = New System.Drawing.Size(63, 27)
        Me.b5.TabIndex = 19
        Me.b5.Text = "5"
        Me.b5.UseVisualStyleBackColor = True
        '
        'b4
        '
        Me.b4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b4.Location = New System.Drawing.Point(6, 41)
        Me.b4.Name = "b4"
        Me.b4.Size = New System.Drawing.Size(63, 27)
        Me.b4.TabIndex = 18
        Me.b4.Text = "4"
        Me.b4.UseVisualStyleBackColor = True
        '
        'b3
        '
        Me.b3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b3.Location = New System.Drawing.Point(138, 8)
        Me.b3.Name = "b3"
        Me.b3.Size = New System.Drawing.Size(63, 27)
        Me.b3.TabIndex = 17
        Me.b3.Text = "3"
        Me.b3.UseVisualStyleBackColor = True
        '
        'b2
        '
        Me.b2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b2.Location = New System.Drawing.Point(72, 8)
        Me.b2.Name = "b2"
        Me.b2.Size = New System.Drawing.Size(63, 27)
        Me.b2.TabIndex = 16
        Me.b2.Text = "2"
        Me.b2.UseVisualStyleBackColor = True
        '
        'b1
        '
        Me.b1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b1.Location = New System.Drawing.Point(6, 8)
        Me.b1.Name = "b1"
        Me.b1.Size = New System.Drawing.Size(63, 27)
        Me.b1.TabIndex = 15
        Me.b1.Text = "1"
        Me.b1.UseVisualStyleBackColor = True
        '
        'btnPendingBill
        '
        Me.btnPendingBill.Location = New System.Drawing.Point(324, 27)
        Me.btnPendingBill.Name = "btnPendingBill"
        Me.btnPendingBill.Size = New System.Drawing.Size(80, 40)
        Me.btnPendingBill.TabIndex = 122
        Me.btnPendingBill.Text = "Pending Bill"
        Me.btnPendingBill.UseVisualStyleBackColor = True
        Me.btnPendingBill.Visible = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.DarkSlateGray
        Me.btnClose.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.Location = New System.Drawing.Point(918, 17)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 50)
        Me.btnClose.TabIndex = 123
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnKOT
        '
        Me.btnKOT.BackColor = System.Drawing.Color.FromArgb(CType(CType(108, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.btnKOT.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(108, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.btnKOT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKOT.ForeColor = System.Drawing.Color.White
        Me.btnKOT.Location = New System.Drawing.Point(407, 17)
        Me.btnKOT.Name = "btnKOT"
        Me.btnKOT.Size = New System.Drawing.Size(80, 50)
        Me.btnKOT.TabIndex = 124
        Me.btnKOT.Text = "KOT"
        Me.btnKOT.UseVisualStyleBackColor = False
        '
        'txtInvNoK
        '
        Me.txtInvNoK.Location = New System.Drawing.Point(4, 46)
        Me.txtInvNoK.Name = "txtInvNoK"
        Me.txtInvNoK.ReadOnly = True
        Me.txtInvNoK.Size = New System.Drawing.Size(100, 20)
        Me.txtInvNoK.TabIndex = 129
        Me.txtInvNoK.Visible = False
        '
        'plKOT
        '
        Me.plKOT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plKOT.Controls.Add(Me.Label12)
        Me.plKOT.Controls.Add(Me.btnChange)
        Me.plKOT.Controls.Add(Me.btnCancel)
        Me.plKOT.Controls.Add(Me.cboTable)
        Me.plKOT.Controls.Add(Me.cboKOT)
        Me.plKOT.Controls.Add(Me.Label9)
        Me.plKOT.Location = New System.Drawing.Point(4, 75)
        Me.plKOT.Name = "plKOT"
        Me.plKOT.Size = New System.Drawing.Size(482, 109)
        Me.plKOT.TabIndex = 130
        Me.plKOT.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(88, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 13)
        Me.Label12.TabIndex = 129
        Me.Label12.Text = "TABLE :"
        '
        'cboKOT
        '
        Me.cboKOT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKOT.FormattingEnabled = True
        Me.cboKOT.Location = New System.Drawing.Point(287, 29)
        Me.cboKOT.Name = "cboKOT"
        Me.cboKOT.Size = New System.Drawing.Size(100, 21)
        Me.cboKOT.TabIndex = 128
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(286, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 116
        Me.Label9.Text = "KOT :"
        '
        'flp
        '
        Me.flp.AutoScroll = True
        Me.flp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flp.Location = New System.Drawing.Point(495, 15)
        Me.flp.Name = "flp"
        Me.flp.Size = New System.Drawing.Size(409, 52)
        Me.flp.TabIndex = 138
        Me.flp.Visible = False
        Me.flp.WrapContents = False
        '
        'gbMOP
        '
        Me.gbMOP.Controls.Add(Me.rdoMixed)
        Me.gbMOP.Controls.Add(Me.rdoCredit)
        Me.gbMOP.Controls.Add(Me.rdoCash)
        Me.gbMOP.Location = New System.Drawing.Point(112, 656)
        Me.gbMOP.Name = "gbMOP"
        Me.gbMOP.Size = New System.Drawing.Size(214, 64)
        Me.gbMOP.TabIndex = 132
        Me.gbMOP.TabStop = False
        Me.gbMOP.Text = "MOP"
        '
        'rdoMixed
        '
        Me.rdoMixed.AutoSize = True
        Me.rdoMixed.Location = New System.Drawing.Point(146, 26)
        Me.rdoMixed.Name = "rdoMixed"
        Me.rdoMixed.Size = New System.Drawing.Size(53, 17)
        Me.rdoMixed.TabIndex = 2
        Me.rdoMixed.TabStop = True
        Me.rdoMixed.Text = "Mixed"
        Me.rdoMixed.UseVisualStyleBackColor = True
        '
        'rdoCredit
        '
        Me.rdoCredit.AutoSize = True
        Me.rdoCredit.Location = New System.Drawing.Point(82, 26)
        Me.rdoCredit.Name = "rdoCredit"
        Me.rdoCredit.Size = New System.Drawing.Size(52, 17)
        Me.rdoCredit.TabIndex = 1
        Me.rdoCredit.TabStop = True
        Me.rdoCredit.Text = "Credit"
        Me.rdoCredit.UseVisualStyleBackColor = True
        '
        'rdoCash
        '
        Me.rdoCash.AutoSize = True
        Me.rdoCash.Checked = True
        Me.rdoCash.Location = New System.Drawing.Point(21, 26)
        Me.rdoCash.Name = "rdoCash"
        Me.rdoCash.Size = New System.Drawing.Size(49, 17)
        Me.rdoCash.TabIndex = 0
        Me.rdoCash.TabStop = True
        Me.rdoCash.Text = "Cash"
        Me.rdoCash.UseVisualStyleBackColor = True
        '
        'btnHold
        '
        Me.btnHold.BackColor = System.Drawing.Color.FromArgb(33, 166, 152)
        Me.btnHold.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnHold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHold.Font = New System.Drawing.Font("Helvetica", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHold.ForeColor = System.Drawing.Color.White
        Me.btnHold.Location = New System.Drawing.Point(5, 670)
        Me.btnHold.Name = "btnHold"
        Me.btnHold.Size = New System.Drawing.Size(100, 45)
        Me.btnHold.TabIndex = 133
        Me.btnHold.Text = "HOLD"
        Me.btnHold.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.FromArgb(33, 166, 152)
        Me.btnPrint.FlatAppearance.BorderColor = System.Drawing.Color.MediumAquamarine
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Font = New System.Drawing.Font("Helvetica", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.White
        Me.btnPrint.Location = New System.Drawing.Point(337, 615)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 45)
        Me.btnPrint.TabIndex = 134
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnSave1
        '
        Me.btnSave1.BackColor = System.Drawing.Color.FromArgb(33, 166, 152)
        Me.btnSave1.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnSave1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave1.Font = New System.Drawing.Font("Helvetica", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave1.ForeColor = System.Drawing.Color.White
        Me.btnSave1.Location = New System.Drawing.Point(337, 670)
        Me.btnSave1.Name = "btnSave1"
        Me.btnSave1.Size = New System.Drawing.Size(152, 45)
        Me.btnSave1.TabIndex = 135
        Me.btnSave1.Text = "SAVE"
        Me.btnSave1.UseVisualStyleBackColor = False
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.FromArgb(33, 166, 152)
        Me.btnNew.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Font = New System.Drawing.Font("Helvetica", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.ForeColor = System.Drawing.Color.White
        Me.btnNew.Location = New System.Drawing.Point(5, 615)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(100, 45)
        Me.btnNew.TabIndex = 136
        Me.btnNew.Text = "NEW"
        Me.btnNew.UseVisualStyleBackColor = False
        '
        'cboPriceList
        '
        Me.cboPriceList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriceList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cboPriceList.FormattingEnabled = True
        Me.cboPriceList.Location = New System.Drawing.Point(4, 25)
        Me.cboPriceList.Name = "cboPriceList"
        Me.cboPriceList.Size = New System.Drawing.Size(100, 21)
        Me.cboPriceList.TabIndex = 126
        '
        'gbPL
        '
        Me.gbPL.Controls.Add(Me.cboPriceList)
        Me.gbPL.Location = New System.Drawing.Point(214, 15)
        Me.gbPL.Name = "gbPL"
        Me.gbPL.Size = New System.Drawing.Size(107, 56)
        Me.gbPL.TabIndex = 137
        Me.gbPL.TabStop = False
        Me.gbPL.Text = "PRICE LIST"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(106, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 140
        Me.Label4.Text = "Waiter :"
        '
        'txtNOP
        '
        Me.txtNOP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtNOP.Location = New System.Drawing.Point(5, 734)
        Me.txtNOP.MaxLength = 9
        Me.txtNOP.Name = "txtNOP"
        Me.txtNOP.Size = New System.Drawing.Size(99, 20)
        Me.txtNOP.TabIndex = 110
        Me.txtNOP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNOP
        '
        Me.lblNOP.AutoSize = True
        Me.lblNOP.Location = New System.Drawing.Point(4, 718)
        Me.lblNOP.Name = "lblNOP"
        Me.lblNOP.Size = New System.Drawing.Size(36, 13)
        Me.lblNOP.TabIndex = 111
        Me.lblNOP.Text = "NOP :"
        '
        'btnBillList
        '
        Me.btnBillList.Location = New System.Drawing.Point(4, 15)
        Me.btnBillList.Name = "btnBillList"
        Me.btnBillList.Size = New System.Drawing.Size(100, 28)
        Me.btnBillList.TabIndex = 141
        Me.btnBillList.Text = "BILL LIST ->>"
        Me.btnBillList.UseVisualStyleBackColor = True
        '
        'lblTokenNo
        '
        Me.lblTokenNo.AutoSize = True
        Me.lblTokenNo.Location = New System.Drawing.Point(157, 15)
        Me.lblTokenNo.Name = "lblTokenNo"
        Me.lblTokenNo.Size = New System.Drawing.Size(13, 13)
        Me.lblTokenNo.TabIndex = 142
        Me.lblTokenNo.Text = "0"
        Me.lblTokenNo.Visible = False
        '
        'lblMobleNo
        '
        Me.lblMobleNo.AutoSize = True
        Me.lblMobleNo.Location = New System.Drawing.Point(802, 30)
        Me.lblMobleNo.Name = "lblMobleNo"
        Me.lblMobleNo.Size = New System.Drawing.Size(61, 13)
        Me.lblMobleNo.TabIndex = 145
        Me.lblMobleNo.Text = "Mobile No :"
        '
        'bw
        '
        Me.bw.WorkerSupportsCancellation = True
        '
        'btnCustAdd
        '
        Me.btnCustAdd.BackColor = System.Drawing.Color.DarkSlateGray
        Me.btnCustAdd.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCustAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCustAdd.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCustAdd.ForeColor = System.Drawing.Color.White
        Me.btnCustAdd.Location = New System.Drawing.Point(891, 17)
        Me.btnCustAdd.Name = "btnCustAdd"
        Me.btnCustAdd.Size = New System.Drawing.Size(25, 50)
        Me.btnCustAdd.TabIndex = 146
        Me.btnCustAdd.Text = "+"
        Me.btnCustAdd.UseVisualStyleBackColor = False
        '
        'flpFloor
        '
        Me.flpFloor.AutoScroll = True
        Me.flpFloor.BackColor = System.Drawing.Color.WhiteSmoke
        Me.flpFloor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flpFloor.Location = New System.Drawing.Point(4, 75)
        Me.flpFloor.Margin = New System.Windows.Forms.Padding(1)
        Me.flpFloor.Name = "flpFloor"
        Me.flpFloor.Size = New System.Drawing.Size(482, 40)
        Me.flpFloor.TabIndex = 107
        Me.flpFloor.Visible = False
        '
        'btnDrawer
        '
        Me.btnDrawer.BackColor = System.Drawing.Color.FromArgb(33, 166, 152)
        Me.btnDrawer.FlatAppearance.BorderColor = System.Drawing.Color.MediumAquamarine
        Me.btnDrawer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDrawer.Font = New System.Drawing.Font("Helvetica", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDrawer.ForeColor = System.Drawing.Color.White
        Me.btnDrawer.Location = New System.Drawing.Point(414, 615)
        Me.btnDrawer.Name = "btnDrawer"
        Me.btnDrawer.Size = New System.Drawing.Size(75, 45)
        Me.btnDrawer.TabIndex = 147
        Me.btnDrawer.Text = "Drawer"
        Me.btnDrawer.UseVisualStyleBackColor = False
        '
        'bwLive
        '
        Me.bwLive.WorkerSupportsCancellation = True
        '
        'frmFullPOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1020, 759)
        Me.Controls.Add(Me.plMod)
        Me.Controls.Add(Me.btnDrawer)
        Me.Controls.Add(Me.flpFloor)
        Me.Controls.Add(Me.flp)
        Me.Controls.Add(Me.btnCustAdd)
        Me.Controls.Add(Me.lblMobleNo)
        Me.Controls.Add(Me.txtMobileNo)
        Me.Controls.Add(Me.lblTokenNo)
        Me.Controls.Add(Me.btnBillList)
        Me.Controls.Add(Me.lblNOP)
        Me.Controls.Add(Me.txtNOP)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnSave1)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnHold)
        Me.Controls.Add(Me.gbMOP)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnPendingBill)
        Me.Controls.Add(Me.pl1)
        Me.Controls.Add(Me.flpTable)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnMinus)
        Me.Controls.Add(Me.btnPLUS)
        Me.Controls.Add(Me.tabDetails)
        Me.Controls.Add(Me.cboParty)
        Me.Controls.Add(Me.lblCustomer)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboSalesMan)
        Me.Controls.Add(Me.txtNarration)
        Me.Controls.Add(Me.flpCategory)
        Me.Controls.Add(Me.gbPL)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.txtInvNo)
        Me.Controls.Add(Me.txtInvNoK)
        Me.Controls.Add(Me.btnKOT)
        Me.Controls.Add(Me.grdKOT)
        Me.Controls.Add(Me.txtItemCode)
        Me.Controls.Add(Me.txtBatchCode)
        Me.Controls.Add(Me.clbKOT)
        Me.Controls.Add(Me.plKOT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmFullPOS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "POS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.grdMenu.ResumeLayout(False)
        Me.gbPOS.ResumeLayout(False)
        Me.gbPOS.PerformLayout()
        Me.tabDetails.ResumeLayout(False)
        Me.tabMenu.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        Me.plCal.ResumeLayout(False)
        Me.tabSettings.ResumeLayout(False)
        Me.tabSettings.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbKOT.ResumeLayout(False)
        Me.gbKOT.PerformLayout()
        Me.plMod.ResumeLayout(False)
        Me.pl1.ResumeLayout(False)
        Me.plKOT.ResumeLayout(False)
        Me.plKOT.PerformLayout()
        Me.gbMOP.ResumeLayout(False)
        Me.gbMOP.PerformLayout()
        Me.gbPL.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
