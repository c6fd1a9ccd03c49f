<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCashDesk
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
        Me.lblAmountCaption = New System.Windows.Forms.Label()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.lblPayMethod = New System.Windows.Forms.Label()
        Me.cboPayMethod = New System.Windows.Forms.ComboBox()
        Me.lblCard = New System.Windows.Forms.Label()
        Me.txtCard = New System.Windows.Forms.TextBox()
        Me.lblUPI = New System.Windows.Forms.Label()
        Me.txtUPI = New System.Windows.Forms.TextBox()
        Me.lblBankLedger = New System.Windows.Forms.Label()
        Me.cboBankLedger = New System.Windows.Forms.ComboBox()
        Me.lblCash = New System.Windows.Forms.Label()
        Me.txtCash = New System.Windows.Forms.TextBox()
        Me.lblBalanceCaption = New System.Windows.Forms.Label()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblAmountCaption
        '
        Me.lblAmountCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblAmountCaption.ForeColor = System.Drawing.Color.White
        Me.lblAmountCaption.Location = New System.Drawing.Point(3, 15)
        Me.lblAmountCaption.Name = "lblAmountCaption"
        Me.lblAmountCaption.Size = New System.Drawing.Size(110, 16)
        Me.lblAmountCaption.TabIndex = 0
        Me.lblAmountCaption.Text = "Bill Amount :"
        Me.lblAmountCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAmount
        '
        Me.lblAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblAmount.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmount.ForeColor = System.Drawing.Color.Yellow
        Me.lblAmount.Location = New System.Drawing.Point(115, 8)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(170, 30)
        Me.lblAmount.TabIndex = 1
        Me.lblAmount.Text = "0.00"
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPayMethod
        '
        Me.lblPayMethod.BackColor = System.Drawing.Color.Transparent
        Me.lblPayMethod.ForeColor = System.Drawing.Color.White
        Me.lblPayMethod.Location = New System.Drawing.Point(3, 55)
        Me.lblPayMethod.Name = "lblPayMethod"
        Me.lblPayMethod.Size = New System.Drawing.Size(110, 16)
        Me.lblPayMethod.TabIndex = 2
        Me.lblPayMethod.Text = "Pay Method :"
        Me.lblPayMethod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPayMethod
        '
        Me.cboPayMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayMethod.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayMethod.FormattingEnabled = True
        Me.cboPayMethod.Location = New System.Drawing.Point(115, 52)
        Me.cboPayMethod.Name = "cboPayMethod"
        Me.cboPayMethod.Size = New System.Drawing.Size(170, 23)
        Me.cboPayMethod.TabIndex = 3
        '
        'lblCard
        '
        Me.lblCard.BackColor = System.Drawing.Color.Transparent
        Me.lblCard.ForeColor = System.Drawing.Color.White
        Me.lblCard.Location = New System.Drawing.Point(3, 88)
        Me.lblCard.Name = "lblCard"
        Me.lblCard.Size = New System.Drawing.Size(110, 16)
        Me.lblCard.TabIndex = 4
        Me.lblCard.Text = "Card :"
        Me.lblCard.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCard
        '
        Me.txtCard.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCard.Location = New System.Drawing.Point(115, 84)
        Me.txtCard.MaxLength = 12
        Me.txtCard.Name = "txtCard"
        Me.txtCard.Size = New System.Drawing.Size(170, 26)
        Me.txtCard.TabIndex = 5
        Me.txtCard.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUPI
        '
        Me.lblUPI.BackColor = System.Drawing.Color.Transparent
        Me.lblUPI.ForeColor = System.Drawing.Color.White
        Me.lblUPI.Location = New System.Drawing.Point(3, 121)
        Me.lblUPI.Name = "lblUPI"
        Me.lblUPI.Size = New System.Drawing.Size(110, 16)
        Me.lblUPI.TabIndex = 6
        Me.lblUPI.Text = "UPI :"
        Me.lblUPI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUPI
        '
        Me.txtUPI.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUPI.Location = New System.Drawing.Point(115, 117)
        Me.txtUPI.MaxLength = 12
        Me.txtUPI.Name = "txtUPI"
        Me.txtUPI.Size = New System.Drawing.Size(170, 26)
        Me.txtUPI.TabIndex = 7
        Me.txtUPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBankLedger
        '
        Me.lblBankLedger.BackColor = System.Drawing.Color.Transparent
        Me.lblBankLedger.ForeColor = System.Drawing.Color.White
        Me.lblBankLedger.Location = New System.Drawing.Point(3, 155)
        Me.lblBankLedger.Name = "lblBankLedger"
        Me.lblBankLedger.Size = New System.Drawing.Size(110, 16)
        Me.lblBankLedger.TabIndex = 8
        Me.lblBankLedger.Text = "Bank :"
        Me.lblBankLedger.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboBankLedger
        '
        Me.cboBankLedger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBankLedger.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBankLedger.FormattingEnabled = True
        Me.cboBankLedger.Location = New System.Drawing.Point(115, 152)
        Me.cboBankLedger.Name = "cboBankLedger"
        Me.cboBankLedger.Size = New System.Drawing.Size(170, 23)
        Me.cboBankLedger.TabIndex = 9
        '
        'lblCash
        '
        Me.lblCash.BackColor = System.Drawing.Color.Transparent
        Me.lblCash.ForeColor = System.Drawing.Color.White
        Me.lblCash.Location = New System.Drawing.Point(3, 188)
        Me.lblCash.Name = "lblCash"
        Me.lblCash.Size = New System.Drawing.Size(110, 16)
        Me.lblCash.TabIndex = 10
        Me.lblCash.Text = "Cash :"
        Me.lblCash.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCash
        '
        Me.txtCash.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCash.Location = New System.Drawing.Point(115, 184)
        Me.txtCash.MaxLength = 12
        Me.txtCash.Name = "txtCash"
        Me.txtCash.Size = New System.Drawing.Size(170, 26)
        Me.txtCash.TabIndex = 11
        Me.txtCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBalanceCaption
        '
        Me.lblBalanceCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblBalanceCaption.ForeColor = System.Drawing.Color.White
        Me.lblBalanceCaption.Location = New System.Drawing.Point(3, 225)
        Me.lblBalanceCaption.Name = "lblBalanceCaption"
        Me.lblBalanceCaption.Size = New System.Drawing.Size(110, 16)
        Me.lblBalanceCaption.TabIndex = 12
        Me.lblBalanceCaption.Text = "Balance :"
        Me.lblBalanceCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBalance
        '
        Me.lblBalance.BackColor = System.Drawing.Color.Transparent
        Me.lblBalance.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance.ForeColor = System.Drawing.Color.Yellow
        Me.lblBalance.Location = New System.Drawing.Point(115, 218)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(170, 30)
        Me.lblBalance.TabIndex = 13
        Me.lblBalance.Text = "0.00"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(105, 262)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(85, 27)
        Me.btnOK.TabIndex = 14
        Me.btnOK.Text = "OK [F2]"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(200, 262)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 27)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmCashDesk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(305, 302)
        Me.Controls.Add(Me.lblAmountCaption)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.lblPayMethod)
        Me.Controls.Add(Me.cboPayMethod)
        Me.Controls.Add(Me.lblCard)
        Me.Controls.Add(Me.txtCard)
        Me.Controls.Add(Me.lblUPI)
        Me.Controls.Add(Me.txtUPI)
        Me.Controls.Add(Me.lblBankLedger)
        Me.Controls.Add(Me.cboBankLedger)
        Me.Controls.Add(Me.lblCash)
        Me.Controls.Add(Me.txtCash)
        Me.Controls.Add(Me.lblBalanceCaption)
        Me.Controls.Add(Me.lblBalance)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmCashDesk"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cash Desk"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAmountCaption As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents lblPayMethod As System.Windows.Forms.Label
    Friend WithEvents cboPayMethod As System.Windows.Forms.ComboBox
    Friend WithEvents lblCard As System.Windows.Forms.Label
    Friend WithEvents txtCard As System.Windows.Forms.TextBox
    Friend WithEvents lblUPI As System.Windows.Forms.Label
    Friend WithEvents txtUPI As System.Windows.Forms.TextBox
    Friend WithEvents lblBankLedger As System.Windows.Forms.Label
    Friend WithEvents cboBankLedger As System.Windows.Forms.ComboBox
    Friend WithEvents lblCash As System.Windows.Forms.Label
    Friend WithEvents txtCash As System.Windows.Forms.TextBox
    Friend WithEvents lblBalanceCaption As System.Windows.Forms.Label
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
