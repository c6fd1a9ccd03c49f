<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompany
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompany))
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabProfile = New System.Windows.Forms.TabPage()
        Me.cboState1 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtGSTIN1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.dtpFyStartDate1 = New System.Windows.Forms.DateTimePicker()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.dtpFyEndDate1 = New System.Windows.Forms.DateTimePicker()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtCompanyCode1 = New System.Windows.Forms.TextBox()
        Me.txtCompanyName1 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.tabNew = New System.Windows.Forms.TabPage()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtGSTIN = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpFyStartDate = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpFyEndDate = New System.Windows.Forms.DateTimePicker()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.txtCompanyCode = New System.Windows.Forms.TextBox()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabDelete = New System.Windows.Forms.TabPage()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lv = New System.Windows.Forms.ListView()
        Me.clnComapnyID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clnCompanyCode = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clnCompanyName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabLock = New System.Windows.Forms.TabPage()
        Me.btnLock = New System.Windows.Forms.Button()
        Me.lvLock = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabCopy = New System.Windows.Forms.TabPage()
        Me.btnBackupPath = New System.Windows.Forms.Button()
        Me.lblBackupPath = New System.Windows.Forms.Label()
        Me.txtBackupPath = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtCompanyCodeSave = New System.Windows.Forms.TextBox()
        Me.txtCompanyNameSave = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbar = New System.Windows.Forms.ProgressBar()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtpTSStartDate1 = New System.Windows.Forms.DateTimePicker()
        Me.dtpTSEndDate1 = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dtpTSStartDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpTSEndDate = New System.Windows.Forms.DateTimePicker()
        Me.tabMain.SuspendLayout()
        Me.tabProfile.SuspendLayout()
        Me.tabNew.SuspendLayout()
        Me.tabDelete.SuspendLayout()
        Me.tabLock.SuspendLayout()
        Me.tabCopy.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabProfile)
        Me.tabMain.Controls.Add(Me.tabNew)
        Me.tabMain.Controls.Add(Me.tabDelete)
        Me.tabMain.Controls.Add(Me.tabLock)
        Me.tabMain.Controls.Add(Me.tabCopy)
        Me.tabMain.Location = New System.Drawing.Point(6, 8)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(393, 286)
        Me.tabMain.TabIndex = 0
        '
        'tabProfile
        '
        Me.tabProfile.Controls.Add(Me.GroupBox1)
        Me.tabProfile.Controls.Add(Me.cboState1)
        Me.tabProfile.Controls.Add(Me.Label14)
        Me.tabProfile.Controls.Add(Me.Label16)
        Me.tabProfile.Controls.Add(Me.txtGSTIN1)
        Me.tabProfile.Controls.Add(Me.Label18)
        Me.tabProfile.Controls.Add(Me.dtpFyStartDate1)
        Me.tabProfile.Controls.Add(Me.Label21)
        Me.tabProfile.Controls.Add(Me.Label22)
        Me.tabProfile.Controls.Add(Me.Label24)
        Me.tabProfile.Controls.Add(Me.dtpFyEndDate1)
        Me.tabProfile.Controls.Add(Me.txtAddress1)
        Me.tabProfile.Controls.Add(Me.txtCompanyCode1)
        Me.tabProfile.Controls.Add(Me.txtCompanyName1)
        Me.tabProfile.Controls.Add(Me.Label27)
        Me.tabProfile.Location = New System.Drawing.Point(4, 22)
        Me.tabProfile.Name = "tabProfile"
        Me.tabProfile.Padding = New System.Windows.Forms.Padding(3)
        Me.tabProfile.Size = New System.Drawing.Size(385, 260)
        Me.tabProfile.TabIndex = 1
        Me.tabProfile.Text = "Profile"
        Me.tabProfile.UseVisualStyleBackColor = True
        '
        'cboState1
        '
        Me.cboState1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState1.FormattingEnabled = True
        Me.cboState1.Items.AddRange(New Object() {"Jammu and Kashmir - 1", "Himachal Pradesh - 2", "Punjab - 3", "Chandigarh - 4", "Uttarakhand - 5", "Haryana - 6", "Delhi - 7", "Rajasthan - 8", "Uttar Pradesh - 9", "Bihar - 10", "Sikkim - 11", "Arunachal Pradesh - 12", "Nagaland - 13", "Manipur - 14", "Mizoram - 15", "Tripura - 16", "Meghalaya - 17", "Assam - 18", "West Bengal - 19", "Jharkhand - 20", "Odisha - 21", "Chattisgarh - 22", "Madhya Pradesh - 23", "Gujarat - 24", "Daman and diu - 25", "Dadra and nagar haveli - 26", "Maharashtra - 27", "Andhra pradesh(before division) - 28", "Karnataka" & Global.Microsoft.VisualBasic.ChrW(9) & "- 29", "Goa - 30", "Lakshwadeep - 31", "Kerala - 32", "Tamil nadu - 33", "Puducherry - 34", "Andaman and nicobar islands - 35", "Telangana - 36", "Andhra pradesh (new) - 37"})
        Me.cboState1.Location = New System.Drawing.Point(10, 182)
        Me.cboState1.Name = "cboState1"
        Me.cboState1.Size = New System.Drawing.Size(135, 22)
        Me.cboState1.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(147, 166)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "GSTIN :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 166)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 13)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "State :"
        '
        'txtGSTIN1
        '
        Me.txtGSTIN1.Location = New System.Drawing.Point(150, 182)
        Me.txtGSTIN1.Name = "txtGSTIN1"
        Me.txtGSTIN1.Size = New System.Drawing.Size(130, 20)
        Me.txtGSTIN1.TabIndex = 11
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 95)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 13)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "Address :"
        '
        'dtpFyStartDate1
        '
        Me.dtpFyStartDate1.CustomFormat = "dd-MMM-yyyy"
        Me.dtpFyStartDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFyStartDate1.Location = New System.Drawing.Point(287, 29)
        Me.dtpFyStartDate1.Name = "dtpFyStartDate1"
        Me.dtpFyStartDate1.Size = New System.Drawing.Size(90, 20)
        Me.dtpFyStartDate1.TabIndex = 5
        Me.dtpFyStartDate1.Value = New Date(2010, 1, 26, 0, 0, 0, 0)
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 55)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Company Name :"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 13)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(85, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Company Code :"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(287, 55)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(71, 13)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "Year Ending :"
        '
        'dtpFyEndDate1
        '
        Me.dtpFyEndDate1.CustomFormat = "dd-MMM-yyyy"
        Me.dtpFyEndDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFyEndDate1.Location = New System.Drawing.Point(287, 71)
        Me.dtpFyEndDate1.Name = "dtpFyEndDate1"
        Me.dtpFyEndDate1.Size = New System.Drawing.Size(90, 20)
        Me.dtpFyEndDate1.TabIndex = 7
        Me.dtpFyEndDate1.Value = New Date(2010, 1, 26, 0, 0, 0, 0)
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(10, 111)
        Me.txtAddress1.Multiline = True
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(270, 50)
        Me.txtAddress1.TabIndex = 9
        '
        'txtCompanyCode1
        '
        Me.txtCompanyCode1.BackColor = System.Drawing.Color.White
        Me.txtCompanyCode1.Location = New System.Drawing.Point(10, 29)
        Me.txtCompanyCode1.Name = "txtCompanyCode1"
        Me.txtCompanyCode1.ReadOnly = True
        Me.txtCompanyCode1.Size = New System.Drawing.Size(270, 20)
        Me.txtCompanyCode1.TabIndex = 2
        '
        'txtCompanyName1
        '
        Me.txtCompanyName1.Location = New System.Drawing.Point(10, 71)
        Me.txtCompanyName1.Name = "txtCompanyName1"
        Me.txtCompanyName1.Size = New System.Drawing.Size(270, 20)
        Me.txtCompanyName1.TabIndex = 3
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(287, 13)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 13)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Financial Year :"
        '
        'tabNew
        '
        Me.tabNew.Controls.Add(Me.GroupBox2)
        Me.tabNew.Controls.Add(Me.cboState)
        Me.tabNew.Controls.Add(Me.Label12)
        Me.tabNew.Controls.Add(Me.Label10)
        Me.tabNew.Controls.Add(Me.txtGSTIN)
        Me.tabNew.Controls.Add(Me.Label8)
        Me.tabNew.Controls.Add(Me.dtpFyStartDate)
        Me.tabNew.Controls.Add(Me.Label5)
        Me.tabNew.Controls.Add(Me.Label4)
        Me.tabNew.Controls.Add(Me.Label2)
        Me.tabNew.Controls.Add(Me.dtpFyEndDate)
        Me.tabNew.Controls.Add(Me.txtAddress)
        Me.tabNew.Controls.Add(Me.txtCompanyCode)
        Me.tabNew.Controls.Add(Me.txtCompanyName)
        Me.tabNew.Controls.Add(Me.Label1)
        Me.tabNew.Location = New System.Drawing.Point(4, 22)
        Me.tabNew.Name = "tabNew"
        Me.tabNew.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNew.Size = New System.Drawing.Size(385, 260)
        Me.tabNew.TabIndex = 0
        Me.tabNew.Text = "New"
        Me.tabNew.UseVisualStyleBackColor = True
        '
        'cboState
        '
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.FormattingEnabled = True
        Me.cboState.Items.AddRange(New Object() {"Jammu and Kashmir - 1", "Himachal Pradesh - 2", "Punjab - 3", "Chandigarh - 4", "Uttarakhand - 5", "Haryana - 6", "Delhi - 7", "Rajasthan - 8", "Uttar Pradesh - 9", "Bihar - 10", "Sikkim - 11", "Arunachal Pradesh - 12", "Nagaland - 13", "Manipur - 14", "Mizoram - 15", "Tripura - 16", "Meghalaya - 17", "Assam - 18", "West Bengal - 19", "Jharkhand - 20", "Odisha - 21", "Chattisgarh - 22", "Madhya Pradesh - 23", "Gujarat - 24", "Daman and diu - 25", "Dadra and nagar haveli - 26", "Maharashtra - 27", "Andhra pradesh(before division) - 28", "Karnataka" & Global.Microsoft.VisualBasic.ChrW(9) & "- 29", "Goa - 30", "Lakshwadeep - 31", "Kerala - 32", "Tamil nadu - 33", "Puducherry - 34", "Andaman and nicobar islands - 35", "Telangana - 36", "Andhra pradesh (new) - 37"})
        Me.cboState.Location = New System.Drawing.Point(10, 183)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(135, 22)
        Me.cboState.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(147, 167)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "GSTIN :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 167)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "State :"
        '
        'txtGSTIN
        '
        Me.txtGSTIN.Location = New System.Drawing.Point(150, 183)
        Me.txtGSTIN.Name = "txtGSTIN"
        Me.txtGSTIN.Size = New System.Drawing.Size(130, 20)
        Me.txtGSTIN.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Address :"
        '
        'dtpFyStartDate
        '
        Me.dtpFyStartDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpFyStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFyStartDate.Location = New System.Drawing.Point(287, 30)
        Me.dtpFyStartDate.Name = "dtpFyStartDate"
        Me.dtpFyStartDate.Size = New System.Drawing.Size(90, 20)
        Me.dtpFyStartDate.TabIndex = 5
        Me.dtpFyStartDate.Value = New Date(2010, 1, 26, 0, 0, 0, 0)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Company Name :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Company Code :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(287, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Year Ending :"
        '
        'dtpFyEndDate
        '
        Me.dtpFyEndDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpFyEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFyEndDate.Location = New System.Drawing.Point(287, 72)
        Me.dtpFyEndDate.Name = "dtpFyEndDate"
        Me.dtpFyEndDate.Size = New System.Drawing.Size(90, 20)
        Me.dtpFyEndDate.TabIndex = 7
        Me.dtpFyEndDate.Value = New Date(2010, 1, 26, 0, 0, 0, 0)
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(10, 112)
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(270, 50)
        Me.txtAddress.TabIndex = 9
        '
        'txtCompanyCode
        '
        Me.txtCompanyCode.Location = New System.Drawing.Point(10, 30)
        Me.txtCompanyCode.MaxLength = 20
        Me.txtCompanyCode.Name = "txtCompanyCode"
        Me.txtCompanyCode.Size = New System.Drawing.Size(270, 20)
        Me.txtCompanyCode.TabIndex = 1
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Location = New System.Drawing.Point(10, 72)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(270, 20)
        Me.txtCompanyName.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(287, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Financial Year :"
        '
        'tabDelete
        '
        Me.tabDelete.Controls.Add(Me.btnDelete)
        Me.tabDelete.Controls.Add(Me.lv)
        Me.tabDelete.Location = New System.Drawing.Point(4, 22)
        Me.tabDelete.Name = "tabDelete"
        Me.tabDelete.Size = New System.Drawing.Size(385, 260)
        Me.tabDelete.TabIndex = 2
        Me.tabDelete.Text = "Delete"
        Me.tabDelete.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(302, 236)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'lv
        '
        Me.lv.CheckBoxes = True
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clnComapnyID, Me.clnCompanyCode, Me.clnCompanyName})
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.HideSelection = False
        Me.lv.Location = New System.Drawing.Point(4, 7)
        Me.lv.MultiSelect = False
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(375, 225)
        Me.lv.TabIndex = 1
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'clnComapnyID
        '
        Me.clnComapnyID.Text = ""
        Me.clnComapnyID.Width = 24
        '
        'clnCompanyCode
        '
        Me.clnCompanyCode.Text = "Company Code"
        Me.clnCompanyCode.Width = 1
        '
        'clnCompanyName
        '
        Me.clnCompanyName.Text = "Company Name"
        Me.clnCompanyName.Width = 330
        '
        'tabLock
        '
        Me.tabLock.Controls.Add(Me.btnLock)
        Me.tabLock.Controls.Add(Me.lvLock)
        Me.tabLock.Location = New System.Drawing.Point(4, 22)
        Me.tabLock.Name = "tabLock"
        Me.tabLock.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLock.Size = New System.Drawing.Size(385, 260)
        Me.tabLock.TabIndex = 3
        Me.tabLock.Text = "Lock"
        Me.tabLock.UseVisualStyleBackColor = True
        '
        'btnLock
        '
        Me.btnLock.Location = New System.Drawing.Point(302, 236)
        Me.btnLock.Name = "btnLock"
        Me.btnLock.Size = New System.Drawing.Size(75, 23)
        Me.btnLock.TabIndex = 5
        Me.btnLock.Text = "Lock"
        Me.btnLock.UseVisualStyleBackColor = True
        '
        'lvLock
        '
        Me.lvLock.CheckBoxes = True
        Me.lvLock.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvLock.FullRowSelect = True
        Me.lvLock.GridLines = True
        Me.lvLock.HideSelection = False
        Me.lvLock.Location = New System.Drawing.Point(4, 7)
        Me.lvLock.MultiSelect = False
        Me.lvLock.Name = "lvLock"
        Me.lvLock.Size = New System.Drawing.Size(375, 225)
        Me.lvLock.TabIndex = 4
        Me.lvLock.UseCompatibleStateImageBehavior = False
        Me.lvLock.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 24
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Company Code"
        Me.ColumnHeader2.Width = 1
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Company Name"
        Me.ColumnHeader3.Width = 330
        '
        'tabCopy
        '
        Me.tabCopy.Controls.Add(Me.btnBackupPath)
        Me.tabCopy.Controls.Add(Me.lblBackupPath)
        Me.tabCopy.Controls.Add(Me.txtBackupPath)
        Me.tabCopy.Controls.Add(Me.Label28)
        Me.tabCopy.Controls.Add(Me.Label26)
        Me.tabCopy.Controls.Add(Me.txtCompanyCodeSave)
        Me.tabCopy.Controls.Add(Me.txtCompanyNameSave)
        Me.tabCopy.Location = New System.Drawing.Point(4, 22)
        Me.tabCopy.Name = "tabCopy"
        Me.tabCopy.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCopy.Size = New System.Drawing.Size(385, 260)
        Me.tabCopy.TabIndex = 4
        Me.tabCopy.Text = "Copy"
        Me.tabCopy.UseVisualStyleBackColor = True
        '
        'btnBackupPath
        '
        Me.btnBackupPath.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnBackupPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackupPath.Location = New System.Drawing.Point(261, 157)
        Me.btnBackupPath.Name = "btnBackupPath"
        Me.btnBackupPath.Size = New System.Drawing.Size(51, 21)
        Me.btnBackupPath.TabIndex = 28
        Me.btnBackupPath.Text = ">"
        Me.btnBackupPath.UseVisualStyleBackColor = True
        '
        'lblBackupPath
        '
        Me.lblBackupPath.AutoSize = True
        Me.lblBackupPath.Location = New System.Drawing.Point(61, 141)
        Me.lblBackupPath.Name = "lblBackupPath"
        Me.lblBackupPath.Size = New System.Drawing.Size(75, 13)
        Me.lblBackupPath.TabIndex = 27
        Me.lblBackupPath.Text = "Backup Path :"
        '
        'txtBackupPath
        '
        Me.txtBackupPath.BackColor = System.Drawing.Color.White
        Me.txtBackupPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackupPath.Location = New System.Drawing.Point(62, 157)
        Me.txtBackupPath.Name = "txtBackupPath"
        Me.txtBackupPath.ReadOnly = True
        Me.txtBackupPath.Size = New System.Drawing.Size(193, 21)
        Me.txtBackupPath.TabIndex = 26
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(61, 46)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(85, 13)
        Me.Label28.TabIndex = 25
        Me.Label28.Text = "Company Code :"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(62, 92)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(88, 13)
        Me.Label26.TabIndex = 23
        Me.Label26.Text = "Company Name :"
        '
        'txtCompanyCodeSave
        '
        Me.txtCompanyCodeSave.Location = New System.Drawing.Point(62, 63)
        Me.txtCompanyCodeSave.MaxLength = 20
        Me.txtCompanyCodeSave.Name = "txtCompanyCodeSave"
        Me.txtCompanyCodeSave.Size = New System.Drawing.Size(250, 20)
        Me.txtCompanyCodeSave.TabIndex = 22
        '
        'txtCompanyNameSave
        '
        Me.txtCompanyNameSave.Location = New System.Drawing.Point(62, 108)
        Me.txtCompanyNameSave.Name = "txtCompanyNameSave"
        Me.txtCompanyNameSave.Size = New System.Drawing.Size(250, 20)
        Me.txtCompanyNameSave.TabIndex = 24
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(205, 300)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 25)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        Me.ToolTip.SetToolTip(Me.btnSave, "F2 To Save")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.Location = New System.Drawing.Point(312, 300)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 25)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        Me.ToolTip.SetToolTip(Me.btnClose, "Esc To Close")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ToolTip
        '
        Me.ToolTip.IsBalloon = True
        '
        'pbar
        '
        Me.pbar.Location = New System.Drawing.Point(12, 311)
        Me.pbar.Name = "pbar"
        Me.pbar.Size = New System.Drawing.Size(177, 12)
        Me.pbar.TabIndex = 1
        Me.ToolTip.SetToolTip(Me.pbar, "Prgressing ......")
        Me.pbar.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dtpTSStartDate1)
        Me.GroupBox1.Controls.Add(Me.dtpTSEndDate1)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 208)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(270, 46)
        Me.GroupBox1.TabIndex = 64
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Time Shedule"
        '
        'dtpTSStartDate1
        '
        Me.dtpTSStartDate1.CustomFormat = "hh:mm:ss tt"
        Me.dtpTSStartDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTSStartDate1.Location = New System.Drawing.Point(30, 17)
        Me.dtpTSStartDate1.Name = "dtpTSStartDate1"
        Me.dtpTSStartDate1.Size = New System.Drawing.Size(90, 20)
        Me.dtpTSStartDate1.TabIndex = 59
        '
        'dtpTSEndDate1
        '
        Me.dtpTSEndDate1.CustomFormat = "hh:mm:ss tt"
        Me.dtpTSEndDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTSEndDate1.Location = New System.Drawing.Point(126, 17)
        Me.dtpTSEndDate1.Name = "dtpTSEndDate1"
        Me.dtpTSEndDate1.Size = New System.Drawing.Size(90, 20)
        Me.dtpTSEndDate1.TabIndex = 60
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dtpTSStartDate)
        Me.GroupBox2.Controls.Add(Me.dtpTSEndDate)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 210)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(270, 46)
        Me.GroupBox2.TabIndex = 65
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Time Shedule"
        '
        'dtpTSStartDate
        '
        Me.dtpTSStartDate.CustomFormat = "hh:mm:ss tt"
        Me.dtpTSStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTSStartDate.Location = New System.Drawing.Point(30, 17)
        Me.dtpTSStartDate.Name = "dtpTSStartDate"
        Me.dtpTSStartDate.Size = New System.Drawing.Size(90, 20)
        Me.dtpTSStartDate.TabIndex = 59
        '
        'dtpTSEndDate
        '
        Me.dtpTSEndDate.CustomFormat = "hh:mm:ss tt"
        Me.dtpTSEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTSEndDate.Location = New System.Drawing.Point(126, 17)
        Me.dtpTSEndDate.Name = "dtpTSEndDate"
        Me.dtpTSEndDate.Size = New System.Drawing.Size(90, 20)
        Me.dtpTSEndDate.TabIndex = 60
        '
        'frmCompany
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(405, 332)
        Me.Controls.Add(Me.pbar)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.tabMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmCompany"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Company"
        Me.tabMain.ResumeLayout(False)
        Me.tabProfile.ResumeLayout(False)
        Me.tabProfile.PerformLayout()
        Me.tabNew.ResumeLayout(False)
        Me.tabNew.PerformLayout()
        Me.tabDelete.ResumeLayout(False)
        Me.tabLock.ResumeLayout(False)
        Me.tabCopy.ResumeLayout(False)
        Me.tabCopy.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabNew As System.Windows.Forms.TabPage
    Friend WithEvents tabProfile As System.Windows.Forms.TabPage
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents dtpFyEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyCode As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabDelete As System.Windows.Forms.TabPage
    Friend WithEvents dtpFyStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtGSTIN As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents clnCompanyCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents clnCompanyName As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtGSTIN1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dtpFyStartDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents dtpFyEndDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyCode1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyName1 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents clnComapnyID As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents pbar As System.Windows.Forms.ProgressBar
    Friend WithEvents cboState1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents tabLock As System.Windows.Forms.TabPage
    Friend WithEvents btnLock As System.Windows.Forms.Button
    Friend WithEvents lvLock As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabCopy As System.Windows.Forms.TabPage
    Friend WithEvents btnBackupPath As System.Windows.Forms.Button
    Friend WithEvents lblBackupPath As System.Windows.Forms.Label
    Friend WithEvents txtBackupPath As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyCodeSave As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyNameSave As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpTSStartDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTSEndDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpTSStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTSEndDate As System.Windows.Forms.DateTimePicker
End Class
