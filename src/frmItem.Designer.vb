<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmItem))
        Me.txtItemCode = New System.Windows.Forms.TextBox()
        Me.txtItemName = New System.Windows.Forms.TextBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtPRate = New System.Windows.Forms.TextBox()
        Me.txtSRate = New System.Windows.Forms.TextBox()
        Me.txtMRP = New System.Windows.Forms.TextBox()
        Me.cboCategory = New System.Windows.Forms.ComboBox()
        Me.cboMnf = New System.Windows.Forms.ComboBox()
        Me.lblItemCode = New System.Windows.Forms.Label()
        Me.lblItemName = New System.Windows.Forms.Label()
        Me.LblCategory = New System.Windows.Forms.Label()
        Me.lblPRate = New System.Windows.Forms.Label()
        Me.lblSRate = New System.Windows.Forms.Label()
        Me.lblMnf = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblMRP = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.gbRate = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMRPPer = New System.Windows.Forms.Label()
        Me.lblSRatePer = New System.Windows.Forms.Label()
        Me.txtMRPPer = New System.Windows.Forms.TextBox()
        Me.txtSRatePer = New System.Windows.Forms.TextBox()
        Me.lblOpStock = New System.Windows.Forms.Label()
        Me.txtOpStock = New System.Windows.Forms.TextBox()
        Me.chkPurchase = New System.Windows.Forms.CheckBox()
        Me.chkSales = New System.Windows.Forms.CheckBox()
        Me.lblUnit = New System.Windows.Forms.Label()
        Me.cboUnit = New System.Windows.Forms.ComboBox()
        Me.cboItemType = New System.Windows.Forms.ComboBox()
        Me.chkRawMaterial = New System.Windows.Forms.CheckBox()
        Me.lblRack = New System.Windows.Forms.Label()
        Me.txtRack = New System.Windows.Forms.TextBox()
        Me.lblROL = New System.Windows.Forms.Label()
        Me.txtROL = New System.Windows.Forms.TextBox()
        Me.lblCess = New System.Windows.Forms.Label()
        Me.lblSGST = New System.Windows.Forms.Label()
        Me.lblCGST = New System.Windows.Forms.Label()
        Me.lblIGST = New System.Windows.Forms.Label()
        Me.txtCess = New System.Windows.Forms.TextBox()
        Me.txtSGST = New System.Windows.Forms.TextBox()
        Me.txtCGST = New System.Windows.Forms.TextBox()
        Me.txtIGST = New System.Windows.Forms.TextBox()
        Me.chkStatus = New System.Windows.Forms.CheckBox()
        Me.gbBatch = New System.Windows.Forms.GroupBox()
        Me.lblPLUNo = New System.Windows.Forms.Label()
        Me.txtPLUNo = New System.Windows.Forms.TextBox()
        Me.cboBarcodeType = New System.Windows.Forms.ComboBox()
        Me.txtBatchCode = New System.Windows.Forms.TextBox()
        Me.chkExpiry = New System.Windows.Forms.CheckBox()
        Me.tipItem = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboHSN = New System.Windows.Forms.ComboBox()
        Me.btnExpand = New System.Windows.Forms.Button()
        Me.lblHSN = New System.Windows.Forms.Label()
        Me.txtCCess = New System.Windows.Forms.TextBox()
        Me.chkReset = New System.Windows.Forms.CheckBox()
        Me.pbItemImage = New System.Windows.Forms.PictureBox()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.txtImagePath = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.gbImage = New System.Windows.Forms.GroupBox()
        Me.txtBestByDate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gbRate.SuspendLayout()
        Me.gbBatch.SuspendLayout()
        CType(Me.pbItemImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbImage.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtItemCode
        '
        Me.txtItemCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtItemCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemCode.Location = New System.Drawing.Point(104, 46)
        Me.txtItemCode.MaxLength = 50
        Me.txtItemCode.Name = "txtItemCode"
        Me.txtItemCode.Size = New System.Drawing.Size(240, 21)
        Me.txtItemCode.TabIndex = 3
        Me.tipItem.SetToolTip(Me.txtItemCode, "Item Code Should be Unique")
        '
        'txtItemName
        '
        Me.txtItemName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtItemName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtItemName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtItemName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemName.Location = New System.Drawing.Point(104, 18)
        Me.txtItemName.MaxLength = 50
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.Size = New System.Drawing.Size(240, 21)
        Me.txtItemName.TabIndex = 1
        '
        'txtDescription
        '
        Me.txtDescription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.Location = New System.Drawing.Point(104, 103)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(240, 21)
        Me.txtDescription.TabIndex = 7
        '
        'txtPRate
        '
        Me.txtPRate.Location = New System.Drawing.Point(10, 29)
        Me.txtPRate.Name = "txtPRate"
        Me.txtPRate.Size = New System.Drawing.Size(70, 20)
        Me.txtPRate.TabIndex = 1
        Me.txtPRate.Text = "0.00"
        Me.txtPRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSRate
        '
        Me.txtSRate.Location = New System.Drawing.Point(133, 29)
        Me.txtSRate.Name = "txtSRate"
        Me.txtSRate.Size = New System.Drawing.Size(70, 20)
        Me.txtSRate.TabIndex = 5
        Me.txtSRate.Text = "0.00"
        Me.txtSRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMRP
        '
        Me.txtMRP.Location = New System.Drawing.Point(256, 29)
        Me.txtMRP.Name = "txtMRP"
        Me.txtMRP.Size = New System.Drawing.Size(70, 20)
        Me.txtMRP.TabIndex = 9
        Me.txtMRP.Text = "0.00"
        Me.txtMRP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboCategory
        '
        Me.cboCategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Location = New System.Drawing.Point(104, 73)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(240, 23)
        Me.cboCategory.TabIndex = 5
        Me.tipItem.SetToolTip(Me.cboCategory, "F3 [NEW]")
        '
        'cboMnf
        '
        Me.cboMnf.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMnf.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMnf.FormattingEnabled = True
        Me.cboMnf.Location = New System.Drawing.Point(104, 336)
        Me.cboMnf.Name = "cboMnf"
        Me.cboMnf.Size = New System.Drawing.Size(240, 21)
        Me.cboMnf.TabIndex = 20
        Me.tipItem.SetToolTip(Me.cboMnf, "F3 [NEW]")
        '
        'lblItemCode
        '
        Me.lblItemCode.AutoSize = True
        Me.lblItemCode.BackColor = System.Drawing.Color.Transparent
        Me.lblItemCode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemCode.ForeColor = System.Drawing.Color.White
        Me.lblItemCode.Location = New System.Drawing.Point(25, 48)
        Me.lblItemCode.Name = "lblItemCode"
        Me.lblItemCode.Size = New System.Drawing.Size(74, 16)
        Me.lblItemCode.TabIndex = 2
        Me.lblItemCode.Text = "Item Code :"
        '
        'lblItemName
        '
        Me.lblItemName.AutoSize = True
        Me.lblItemName.BackColor = System.Drawing.Color.Transparent
        Me.lblItemName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemName.ForeColor = System.Drawing.Color.White
        Me.lblItemName.Location = New System.Drawing.Point(21, 20)
        Me.lblItemName.Name = "lblItemName"
        Me.lblItemName.Size = New System.Drawing.Size(78, 16)
        Me.lblItemName.TabIndex = 0
        Me.lblItemName.Text = "Item Name :"
        '
        'LblCategory
        '
        Me.LblCategory.AutoSize = True
        Me.LblCategory.BackColor = System.Drawing.Color.Transparent
        Me.LblCategory.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCategory.ForeColor = System.Drawing.Color.White
        Me.LblCategory.Location = New System.Drawing.Point(32, 76)
        Me.LblCategory.Name = "LblCategory"
        Me.LblCategory.Size = New System.Drawing.Size(67, 16)
        Me.LblCategory.TabIndex = 4
        Me.LblCategory.Text = "Category :"
        '
        'lblPRate
        '
        Me.lblPRate.AutoSize = True
        Me.lblPRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRate.Location = New System.Drawing.Point(10, 13)
        Me.lblPRate.Name = "lblPRate"
        Me.lblPRate.Size = New System.Drawing.Size(46, 13)
        Me.lblPRate.TabIndex = 0
        Me.lblPRate.Text = "P.Rate :"
        '
        'lblSRate
        '
        Me.lblSRate.AutoSize = True
        Me.lblSRate.Location = New System.Drawing.Point(133, 13)
        Me.lblSRate.Name = "lblSRate"
        Me.lblSRate.Size = New System.Drawing.Size(46, 13)
        Me.lblSRate.TabIndex = 4
        Me.lblSRate.Text = "S.Rate :"
        '
        'lblMnf
        '
        Me.lblMnf.AutoSize = True
        Me.lblMnf.BackColor = System.Drawing.Color.Transparent
        Me.lblMnf.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMnf.ForeColor = System.Drawing.Color.White
        Me.lblMnf.Location = New System.Drawing.Point(63, 337)
        Me.lblMnf.Name = "lblMnf"
        Me.lblMnf.Size = New System.Drawing.Size(36, 16)
        Me.lblMnf.TabIndex = 19
        Me.lblMnf.Text = "Mnf :"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(137, 456)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 25)
        Me.btnSave.TabIndex = 24
        Me.btnSave.Text = "Save"
        Me.tipItem.SetToolTip(Me.btnSave, "F2 To Save")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.Location = New System.Drawing.Point(229, 456)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 25)
        Me.btnClose.TabIndex = 25
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.tipItem.SetToolTip(Me.btnClose, "Esc To Close")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblMRP
        '
        Me.lblMRP.AutoSize = True
        Me.lblMRP.Location = New System.Drawing.Point(256, 13)
        Me.lblMRP.Name = "lblMRP"
        Me.lblMRP.Size = New System.Drawing.Size(37, 13)
        Me.lblMRP.TabIndex = 8
        Me.lblMRP.Text = "MRP :"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.ForeColor = System.Drawing.Color.White
        Me.lblDescription.Location = New System.Drawing.Point(19, 105)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(80, 16)
        Me.lblDescription.TabIndex = 6
        Me.lblDescription.Text = "Description :"
        '
        'gbRate
        '
        Me.gbRate.BackColor = System.Drawing.Color.Transparent
        Me.gbRate.Controls.Add(Me.Label1)
        Me.gbRate.Controls.Add(Me.lblMRPPer)
        Me.gbRate.Controls.Add(Me.lblSRatePer)
        Me.gbRate.Controls.Add(Me.txtMRPPer)
        Me.gbRate.Controls.Add(Me.txtSRatePer)
        Me.gbRate.Controls.Add(Me.lblOpStock)
        Me.gbRate.Controls.Add(Me.txtOpStock)
        Me.gbRate.Controls.Add(Me.chkPurchase)
        Me.gbRate.Controls.Add(Me.chkSales)
        Me.gbRate.Controls.Add(Me.lblUnit)
        Me.gbRate.Controls.Add(Me.cboUnit)
        Me.gbRate.Controls.Add(Me.lblSRate)
        Me.gbRate.Controls.Add(Me.lblPRate)
        Me.gbRate.Controls.Add(Me.txtSRate)
        Me.gbRate.Controls.Add(Me.lblMRP)
        Me.gbRate.Controls.Add(Me.txtPRate)
        Me.gbRate.Controls.Add(Me.txtMRP)
        Me.gbRate.Controls.Add(Me.cboItemType)
        Me.gbRate.Controls.Add(Me.chkRawMaterial)
        Me.gbRate.ForeColor = System.Drawing.Color.White
        Me.gbRate.Location = New System.Drawing.Point(13, 130)
        Me.gbRate.Name = "gbRate"
        Me.gbRate.Size = New System.Drawing.Size(340, 124)
        Me.gbRate.TabIndex = 8
        Me.gbRate.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(133, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Item Type :"
        '
        'lblMRPPer
        '
        Me.lblMRPPer.AutoSize = True
        Me.lblMRPPer.Location = New System.Drawing.Point(238, 32)
        Me.lblMRPPer.Name = "lblMRPPer"
        Me.lblMRPPer.Size = New System.Drawing.Size(15, 13)
        Me.lblMRPPer.TabIndex = 7
        Me.lblMRPPer.Text = "%"
        '
        'lblSRatePer
        '
        Me.lblSRatePer.AutoSize = True
        Me.lblSRatePer.Location = New System.Drawing.Point(115, 32)
        Me.lblSRatePer.Name = "lblSRatePer"
        Me.lblSRatePer.Size = New System.Drawing.Size(15, 13)
        Me.lblSRatePer.TabIndex = 3
        Me.lblSRatePer.Text = "%"
        '
        'txtMRPPer
        '
        Me.txtMRPPer.Location = New System.Drawing.Point(206, 29)
        Me.txtMRPPer.Name = "txtMRPPer"
        Me.txtMRPPer.Size = New System.Drawing.Size(30, 20)
        Me.txtMRPPer.TabIndex = 6
        Me.txtMRPPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSRatePer
        '
        Me.txtSRatePer.Location = New System.Drawing.Point(83, 29)
        Me.txtSRatePer.Name = "txtSRatePer"
        Me.txtSRatePer.Size = New System.Drawing.Size(30, 20)
        Me.txtSRatePer.TabIndex = 2
        Me.txtSRatePer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblOpStock
        '
        Me.lblOpStock.AutoSize = True
        Me.lblOpStock.Location = New System.Drawing.Point(257, 54)
        Me.lblOpStock.Name = "lblOpStock"
        Me.lblOpStock.Size = New System.Drawing.Size(58, 13)
        Me.lblOpStock.TabIndex = 14
        Me.lblOpStock.Text = "Op.Stock :"
        '
        'txtOpStock
        '
        Me.txtOpStock.Location = New System.Drawing.Point(256, 71)
        Me.txtOpStock.Name = "txtOpStock"
        Me.txtOpStock.Size = New System.Drawing.Size(70, 20)
        Me.txtOpStock.TabIndex = 15
        Me.txtOpStock.Text = "0"
        Me.txtOpStock.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkPurchase
        '
        Me.chkPurchase.AutoSize = True
        Me.chkPurchase.Location = New System.Drawing.Point(104, 99)
        Me.chkPurchase.Name = "chkPurchase"
        Me.chkPurchase.Size = New System.Drawing.Size(101, 17)
        Me.chkPurchase.TabIndex = 17
        Me.chkPurchase.Text = "Purchase INCL."
        Me.chkPurchase.UseVisualStyleBackColor = True
        '
        'chkSales
        '
        Me.chkSales.AutoSize = True
        Me.chkSales.Checked = True
        Me.chkSales.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSales.Location = New System.Drawing.Point(11, 99)
        Me.chkSales.Name = "chkSales"
        Me.chkSales.Size = New System.Drawing.Size(82, 17)
        Me.chkSales.TabIndex = 16
        Me.chkSales.Text = "Sales INCL."
        Me.chkSales.UseVisualStyleBackColor = True
        '
        'lblUnit
        '
        Me.lblUnit.AutoSize = True
        Me.lblUnit.Location = New System.Drawing.Point(13, 54)
        Me.lblUnit.Name = "lblUnit"
        Me.lblUnit.Size = New System.Drawing.Size(32, 13)
        Me.lblUnit.TabIndex = 10
        Me.lblUnit.Text = "Unit :"
        '
        'cboUnit
        '
        Me.cboUnit.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboUnit.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUnit.FormattingEnabled = True
        Me.cboUnit.Items.AddRange(New Object() {"BASIC", "PCS", "BOX", "Kg", "cm", "Ltr"})
        Me.cboUnit.Location = New System.Drawing.Point(11, 70)
        Me.cboUnit.Name = "cboUnit"
        Me.cboUnit.Size = New System.Drawing.Size(102, 21)
        Me.cboUnit.TabIndex = 11
        '
        'cboItemType
        '
        Me.cboItemType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboItemType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboItemType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItemType.FormattingEnabled = True
        Me.cboItemType.Items.AddRange(New Object() {"STOCK ITEM", "SERVICE"})
        Me.cboItemType.Location = New System.Drawing.Point(133, 70)
        Me.cboItemType.Name = "cboItemType"
        Me.cboItemType.Size = New System.Drawing.Size(103, 21)
        Me.cboItemType.TabIndex = 20
        '
        'chkRawMaterial
        '
        Me.chkRawMaterial.AutoSize = True
        Me.chkRawMaterial.Location = New System.Drawing.Point(224, 99)
        Me.chkRawMaterial.Name = "chkRawMaterial"
        Me.chkRawMaterial.Size = New System.Drawing.Size(88, 17)
        Me.chkRawMaterial.TabIndex = 18
        Me.chkRawMaterial.Text = "Raw Material"
        Me.chkRawMaterial.UseVisualStyleBackColor = True
        Me.chkRawMaterial.Visible = False
        '
        'lblRack
        '
        Me.lblRack.AutoSize = True
        Me.lblRack.ForeColor = System.Drawing.Color.White
        Me.lblRack.Location = New System.Drawing.Point(447, 267)
        Me.lblRack.Name = "lblRack"
        Me.lblRack.Size = New System.Drawing.Size(39, 13)
        Me.lblRack.TabIndex = 27
        Me.lblRack.Text = "Rack :"
        '
        'txtRack
        '
        Me.txtRack.Location = New System.Drawing.Point(449, 283)
        Me.txtRack.Name = "txtRack"
        Me.txtRack.Size = New System.Drawing.Size(70, 20)
        Me.txtRack.TabIndex = 28
        Me.txtRack.Text = "0"
        Me.txtRack.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblROL
        '
        Me.lblROL.AutoSize = True
        Me.lblROL.ForeColor = System.Drawing.Color.White
        Me.lblROL.Location = New System.Drawing.Point(523, 267)
        Me.lblROL.Name = "lblROL"
        Me.lblROL.Size = New System.Drawing.Size(35, 13)
        Me.lblROL.TabIndex = 29
        Me.lblROL.Text = "ROL :"
        '
        'txtROL
        '
        Me.txtROL.Location = New System.Drawing.Point(524, 283)
        Me.txtROL.Name = "txtROL"
        Me.txtROL.Size = New System.Drawing.Size(70, 20)
        Me.txtROL.TabIndex = 30
        Me.txtROL.Text = "0"
        Me.txtROL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCess
        '
        Me.lblCess.AutoSize = True
        Me.lblCess.ForeColor = System.Drawing.Color.White
        Me.lblCess.Location = New System.Drawing.Point(275, 291)
        Me.lblCess.Name = "lblCess"
        Me.lblCess.Size = New System.Drawing.Size(50, 13)
        Me.lblCess.TabIndex = 17
        Me.lblCess.Text = "Cess(%) :"
        '
        'lblSGST
        '
        Me.lblSGST.AutoSize = True
        Me.lblSGST.ForeColor = System.Drawing.Color.White
        Me.lblSGST.Location = New System.Drawing.Point(200, 290)
        Me.lblSGST.Name = "lblSGST"
        Me.lblSGST.Size = New System.Drawing.Size(56, 13)
        Me.lblSGST.TabIndex = 15
        Me.lblSGST.Text = "SGST(%) :"
        '
        'lblCGST
        '
        Me.lblCGST.AutoSize = True
        Me.lblCGST.ForeColor = System.Drawing.Color.White
        Me.lblCGST.Location = New System.Drawing.Point(126, 291)
        Me.lblCGST.Name = "lblCGST"
        Me.lblCGST.Size = New System.Drawing.Size(56, 13)
        Me.lblCGST.TabIndex = 13
        Me.lblCGST.Text = "CGST(%) :"
        '
        'lblIGST
        '
        Me.lblIGST.AutoSize = True
        Me.lblIGST.ForeColor = System.Drawing.Color.White
        Me.lblIGST.Location = New System.Drawing.Point(54, 291)
        Me.lblIGST.Name = "lblIGST"
        Me.lblIGST.Size = New System.Drawing.Size(52, 13)
        Me.lblIGST.TabIndex = 11
        Me.lblIGST.Text = "IGST(%) :"
        '
        'txtCess
        '
        Me.txtCess.Location = New System.Drawing.Point(275, 306)
        Me.txtCess.Name = "txtCess"
        Me.txtCess.ReadOnly = True
        Me.txtCess.Size = New System.Drawing.Size(70, 20)
        Me.txtCess.TabIndex = 18
        Me.txtCess.TabStop = False
        Me.txtCess.Text = "0"
        Me.txtCess.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSGST
        '
        Me.txtSGST.Location = New System.Drawing.Point(200, 306)
        Me.txtSGST.Name = "txtSGST"
        Me.txtSGST.ReadOnly = True
        Me.txtSGST.Size = New System.Drawing.Size(70, 20)
        Me.txtSGST.TabIndex = 16
        Me.txtSGST.TabStop = False
        Me.txtSGST.Text = "0"
        Me.txtSGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCGST
        '
        Me.txtCGST.Location = New System.Drawing.Point(127, 306)
        Me.txtCGST.Name = "txtCGST"
        Me.txtCGST.ReadOnly = True
        Me.txtCGST.Size = New System.Drawing.Size(70, 20)
        Me.txtCGST.TabIndex = 14
        Me.txtCGST.TabStop = False
        Me.txtCGST.Text = "0"
        Me.txtCGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIGST
        '
        Me.txtIGST.Location = New System.Drawing.Point(54, 306)
        Me.txtIGST.Name = "txtIGST"
        Me.txtIGST.ReadOnly = True
        Me.txtIGST.Size = New System.Drawing.Size(70, 20)
        Me.txtIGST.TabIndex = 12
        Me.txtIGST.TabStop = False
        Me.txtIGST.Text = "0"
        Me.txtIGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkStatus
        '
        Me.chkStatus.AutoSize = True
        Me.chkStatus.BackColor = System.Drawing.Color.Transparent
        Me.chkStatus.Checked = True
        Me.chkStatus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStatus.ForeColor = System.Drawing.Color.White
        Me.chkStatus.Location = New System.Drawing.Point(74, 467)
        Me.chkStatus.Name = "chkStatus"
        Me.chkStatus.Size = New System.Drawing.Size(56, 17)
        Me.chkStatus.TabIndex = 23
        Me.chkStatus.TabStop = False
        Me.chkStatus.Text = "Active"
        Me.chkStatus.UseVisualStyleBackColor = False
        '
        'gbBatch
        '
        Me.gbBatch.BackColor = System.Drawing.Color.Transparent
        Me.gbBatch.Controls.Add(Me.lblPLUNo)
        Me.gbBatch.Controls.Add(Me.txtPLUNo)
        Me.gbBatch.Controls.Add(Me.cboBarcodeType)
        Me.gbBatch.Controls.Add(Me.txtBatchCode)
        Me.gbBatch.Controls.Add(Me.chkExpiry)
        Me.gbBatch.ForeColor = System.Drawing.Color.White
        Me.gbBatch.Location = New System.Drawing.Point(22, 365)
        Me.gbBatch.Name = "gbBatch"
        Me.gbBatch.Size = New System.Drawing.Size(331, 74)
        Me.gbBatch.TabIndex = 21
        Me.gbBatch.TabStop = False
        Me.gbBatch.Text = "Batch Code"
        '
        'lblPLUNo
        '
        Me.lblPLUNo.AutoSize = True
        Me.lblPLUNo.BackColor = System.Drawing.Color.Transparent
        Me.lblPLUNo.Location = New System.Drawing.Point(213, 28)
        Me.lblPLUNo.Name = "lblPLUNo"
        Me.lblPLUNo.Size = New System.Drawing.Size(51, 13)
        Me.lblPLUNo.TabIndex = 2
        Me.lblPLUNo.Text = "PLU No :"
        '
        'txtPLUNo
        '
        Me.txtPLUNo.Location = New System.Drawing.Point(211, 44)
        Me.txtPLUNo.Name = "txtPLUNo"
        Me.txtPLUNo.Size = New System.Drawing.Size(86, 20)
        Me.txtPLUNo.TabIndex = 3
        '
        'cboBarcodeType
        '
        Me.cboBarcodeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarcodeType.FormattingEnabled = True
        Me.cboBarcodeType.Items.AddRange(New Object() {"MNF", "Normal", "WS"})
        Me.cboBarcodeType.Location = New System.Drawing.Point(57, 17)
        Me.cboBarcodeType.Name = "cboBarcodeType"
        Me.cboBarcodeType.Size = New System.Drawing.Size(150, 21)
        Me.cboBarcodeType.TabIndex = 0
        '
        'txtBatchCode
        '
        Me.txtBatchCode.Location = New System.Drawing.Point(57, 44)
        Me.txtBatchCode.Name = "txtBatchCode"
        Me.txtBatchCode.Size = New System.Drawing.Size(151, 20)
        Me.txtBatchCode.TabIndex = 1
        '
        'chkExpiry
        '
        Me.chkExpiry.AutoSize = True
        Me.chkExpiry.BackColor = System.Drawing.Color.Transparent
        Me.chkExpiry.Location = New System.Drawing.Point(268, 17)
        Me.chkExpiry.Name = "chkExpiry"
        Me.chkExpiry.Size = New System.Drawing.Size(54, 17)
        Me.chkExpiry.TabIndex = 4
        Me.chkExpiry.TabStop = False
        Me.chkExpiry.Text = "Expiry"
        Me.chkExpiry.UseVisualStyleBackColor = False
        '
        'tipItem
        '
        Me.tipItem.IsBalloon = True
        '
        'cboHSN
        '
        Me.cboHSN.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboHSN.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboHSN.FormattingEnabled = True
        Me.cboHSN.ItemHeight = 13
        Me.cboHSN.Location = New System.Drawing.Point(104, 265)
        Me.cboHSN.Name = "cboHSN"
        Me.cboHSN.Size = New System.Drawing.Size(240, 21)
        Me.cboHSN.TabIndex = 10
        Me.tipItem.SetToolTip(Me.cboHSN, "F3 [NEW]")
        '
        'btnExpand
        '
        Me.btnExpand.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnExpand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExpand.ForeColor = System.Drawing.Color.White
        Me.btnExpand.Location = New System.Drawing.Point(323, 456)
        Me.btnExpand.Name = "btnExpand"
        Me.btnExpand.Size = New System.Drawing.Size(30, 25)
        Me.btnExpand.TabIndex = 65
        Me.btnExpand.TabStop = False
        Me.btnExpand.Text = ">"
        Me.tipItem.SetToolTip(Me.btnExpand, "Esc To Close")
        Me.btnExpand.UseVisualStyleBackColor = True
        '
        'lblHSN
        '
        Me.lblHSN.AutoSize = True
        Me.lblHSN.BackColor = System.Drawing.Color.Transparent
        Me.lblHSN.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHSN.ForeColor = System.Drawing.Color.White
        Me.lblHSN.Location = New System.Drawing.Point(57, 266)
        Me.lblHSN.Name = "lblHSN"
        Me.lblHSN.Size = New System.Drawing.Size(42, 16)
        Me.lblHSN.TabIndex = 9
        Me.lblHSN.Text = "HSN :"
        '
        'txtCCess
        '
        Me.txtCCess.Location = New System.Drawing.Point(275, 306)
        Me.txtCCess.Name = "txtCCess"
        Me.txtCCess.ReadOnly = True
        Me.txtCCess.Size = New System.Drawing.Size(70, 20)
        Me.txtCCess.TabIndex = 10
        Me.txtCCess.TabStop = False
        Me.txtCCess.Text = "0"
        Me.txtCCess.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkReset
        '
        Me.chkReset.AutoSize = True
        Me.chkReset.BackColor = System.Drawing.Color.Transparent
        Me.chkReset.Checked = True
        Me.chkReset.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReset.ForeColor = System.Drawing.Color.White
        Me.chkReset.Location = New System.Drawing.Point(74, 450)
        Me.chkReset.Name = "chkReset"
        Me.chkReset.Size = New System.Drawing.Size(54, 17)
        Me.chkReset.TabIndex = 22
        Me.chkReset.TabStop = False
        Me.chkReset.Text = "Reset"
        Me.chkReset.UseVisualStyleBackColor = False
        '
        'pbItemImage
        '
        Me.pbItemImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.pbItemImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbItemImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbItemImage.Location = New System.Drawing.Point(35, 20)
        Me.pbItemImage.Name = "pbItemImage"
        Me.pbItemImage.Size = New System.Drawing.Size(230, 123)
        Me.pbItemImage.TabIndex = 26
        Me.pbItemImage.TabStop = False
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'txtImagePath
        '
        Me.txtImagePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImagePath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImagePath.Location = New System.Drawing.Point(35, 158)
        Me.txtImagePath.Name = "txtImagePath"
        Me.txtImagePath.ReadOnly = True
        Me.txtImagePath.Size = New System.Drawing.Size(230, 21)
        Me.txtImagePath.TabIndex = 0
        '
        'btnBrowse
        '
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.ForeColor = System.Drawing.Color.White
        Me.btnBrowse.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBrowse.Location = New System.Drawing.Point(53, 201)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(85, 25)
        Me.btnBrowse.TabIndex = 1
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSet.ForeColor = System.Drawing.Color.White
        Me.btnSet.Location = New System.Drawing.Point(164, 201)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(85, 25)
        Me.btnSet.TabIndex = 2
        Me.btnSet.Text = "Save"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'gbImage
        '
        Me.gbImage.Controls.Add(Me.btnSet)
        Me.gbImage.Controls.Add(Me.pbItemImage)
        Me.gbImage.Controls.Add(Me.btnBrowse)
        Me.gbImage.Controls.Add(Me.txtImagePath)
        Me.gbImage.Location = New System.Drawing.Point(414, 10)
        Me.gbImage.Name = "gbImage"
        Me.gbImage.Size = New System.Drawing.Size(292, 240)
        Me.gbImage.TabIndex = 26
        Me.gbImage.TabStop = False
        '
        'txtBestByDate
        '
        Me.txtBestByDate.Location = New System.Drawing.Point(599, 283)
        Me.txtBestByDate.MaxLength = 50
        Me.txtBestByDate.Name = "txtBestByDate"
        Me.txtBestByDate.Size = New System.Drawing.Size(100, 20)
        Me.txtBestByDate.TabIndex = 66
        Me.txtBestByDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(595, 267)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = " Best-By Date:"
        '
        'frmItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(794, 500)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtBestByDate)
        Me.Controls.Add(Me.btnExpand)
        Me.Controls.Add(Me.chkReset)
        Me.Controls.Add(Me.lblHSN)
        Me.Controls.Add(Me.gbBatch)
        Me.Controls.Add(Me.cboHSN)
        Me.Controls.Add(Me.lblIGST)
        Me.Controls.Add(Me.chkStatus)
        Me.Controls.Add(Me.txtIGST)
        Me.Controls.Add(Me.lblRack)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblCGST)
        Me.Controls.Add(Me.lblROL)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtROL)
        Me.Controls.Add(Me.txtCGST)
        Me.Controls.Add(Me.txtRack)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblSGST)
        Me.Controls.Add(Me.LblCategory)
        Me.Controls.Add(Me.txtSGST)
        Me.Controls.Add(Me.lblItemName)
        Me.Controls.Add(Me.lblCess)
        Me.Controls.Add(Me.lblItemCode)
        Me.Controls.Add(Me.txtCess)
        Me.Controls.Add(Me.cboCategory)
        Me.Controls.Add(Me.txtCCess)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblMnf)
        Me.Controls.Add(Me.txtItemName)
        Me.Controls.Add(Me.cboMnf)
        Me.Controls.Add(Me.txtItemCode)
        Me.Controls.Add(Me.gbRate)
        Me.Controls.Add(Me.gbImage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Item"
        Me.gbRate.ResumeLayout(False)
        Me.gbRate.PerformLayout()
        Me.gbBatch.ResumeLayout(False)
        Me.gbBatch.PerformLayout()
        CType(Me.pbItemImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbImage.ResumeLayout(False)
        Me.gbImage.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtItemCode As System.Windows.Forms.TextBox
    Friend WithEvents txtItemName As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtPRate As System.Windows.Forms.TextBox
    Friend WithEvents txtSRate As System.Windows.Forms.TextBox
    Friend WithEvents txtMRP As System.Windows.Forms.TextBox
    Public WithEvents cboCategory As System.Windows.Forms.ComboBox
    Public WithEvents cboMnf As System.Windows.Forms.ComboBox
    Friend WithEvents lblItemCode As System.Windows.Forms.Label
    Friend WithEvents lblItemName As System.Windows.Forms.Label
    Friend WithEvents LblCategory As System.Windows.Forms.Label
    Friend WithEvents lblPRate As System.Windows.Forms.Label
    Friend WithEvents lblSRate As System.Windows.Forms.Label
    Friend WithEvents lblMnf As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblMRP As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents gbRate As System.Windows.Forms.GroupBox
    Friend WithEvents chkStatus As System.Windows.Forms.CheckBox
    Friend WithEvents gbBatch As System.Windows.Forms.GroupBox
    Friend WithEvents chkPurchase As System.Windows.Forms.CheckBox
    Friend WithEvents chkSales As System.Windows.Forms.CheckBox
    Friend WithEvents lblROL As System.Windows.Forms.Label
    Friend WithEvents txtROL As System.Windows.Forms.TextBox
    Friend WithEvents tipItem As System.Windows.Forms.ToolTip
    Public WithEvents cboItemType As System.Windows.Forms.ComboBox
    Friend WithEvents chkRawMaterial As System.Windows.Forms.CheckBox
    Friend WithEvents lblRack As System.Windows.Forms.Label
    Friend WithEvents lblUnit As System.Windows.Forms.Label
    Public WithEvents cboUnit As System.Windows.Forms.ComboBox
    Friend WithEvents txtRack As System.Windows.Forms.TextBox
    Friend WithEvents lblPLUNo As System.Windows.Forms.Label
    Friend WithEvents txtPLUNo As System.Windows.Forms.TextBox
    Public WithEvents cboBarcodeType As System.Windows.Forms.ComboBox
    Friend WithEvents txtBatchCode As System.Windows.Forms.TextBox
    Friend WithEvents lblHSN As System.Windows.Forms.Label
    Public WithEvents cboHSN As System.Windows.Forms.ComboBox
    Friend WithEvents lblCess As System.Windows.Forms.Label
    Friend WithEvents lblSGST As System.Windows.Forms.Label
    Friend WithEvents lblCGST As System.Windows.Forms.Label
    Friend WithEvents lblIGST As System.Windows.Forms.Label
    Friend WithEvents txtCess As System.Windows.Forms.TextBox
    Friend WithEvents txtSGST As System.Windows.Forms.TextBox
    Friend WithEvents txtCGST As System.Windows.Forms.TextBox
    Friend WithEvents txtIGST As System.Windows.Forms.TextBox
    Friend WithEvents lblOpStock As System.Windows.Forms.Label
    Friend WithEvents txtOpStock As System.Windows.Forms.TextBox
    Friend WithEvents txtCCess As System.Windows.Forms.TextBox
    Friend WithEvents lblMRPPer As System.Windows.Forms.Label
    Friend WithEvents lblSRatePer As System.Windows.Forms.Label
    Friend WithEvents txtMRPPer As System.Windows.Forms.TextBox
    Friend WithEvents txtSRatePer As System.Windows.Forms.TextBox
    Friend WithEvents chkReset As System.Windows.Forms.CheckBox
    Friend WithEvents chkExpiry As System.Windows.Forms.CheckBox
    Friend WithEvents pbItemImage As System.Windows.Forms.PictureBox
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtImagePath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents gbImage As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnExpand As System.Windows.Forms.Button
    Friend WithEvents txtBestByDate As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
