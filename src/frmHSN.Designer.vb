<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHSN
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
        Me.lblHSNCode = New System.Windows.Forms.Label()
        Me.txtHSNCode = New System.Windows.Forms.TextBox()
        Me.lblIGST = New System.Windows.Forms.Label()
        Me.txtIGST = New System.Windows.Forms.TextBox()
        Me.lblCGST = New System.Windows.Forms.Label()
        Me.txtCGST = New System.Windows.Forms.TextBox()
        Me.lblSGST = New System.Windows.Forms.Label()
        Me.txtSGST = New System.Windows.Forms.TextBox()
        Me.lblCess = New System.Windows.Forms.Label()
        Me.txtCess = New System.Windows.Forms.TextBox()
        Me.lblCCess = New System.Windows.Forms.Label()
        Me.txtCCess = New System.Windows.Forms.TextBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblHSNCode
        '
        Me.lblHSNCode.BackColor = System.Drawing.Color.Transparent
        Me.lblHSNCode.ForeColor = System.Drawing.Color.White
        Me.lblHSNCode.Location = New System.Drawing.Point(3, 20)
        Me.lblHSNCode.Name = "lblHSNCode"
        Me.lblHSNCode.Size = New System.Drawing.Size(100, 16)
        Me.lblHSNCode.TabIndex = 0
        Me.lblHSNCode.Text = "HSN Code :"
        Me.lblHSNCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHSNCode
        '
        Me.txtHSNCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtHSNCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHSNCode.Location = New System.Drawing.Point(105, 18)
        Me.txtHSNCode.MaxLength = 20
        Me.txtHSNCode.Name = "txtHSNCode"
        Me.txtHSNCode.Size = New System.Drawing.Size(240, 21)
        Me.txtHSNCode.TabIndex = 1
        '
        'lblIGST
        '
        Me.lblIGST.BackColor = System.Drawing.Color.Transparent
        Me.lblIGST.ForeColor = System.Drawing.Color.White
        Me.lblIGST.Location = New System.Drawing.Point(3, 50)
        Me.lblIGST.Name = "lblIGST"
        Me.lblIGST.Size = New System.Drawing.Size(100, 16)
        Me.lblIGST.TabIndex = 2
        Me.lblIGST.Text = "GST % (IGST) :"
        Me.lblIGST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIGST
        '
        Me.txtIGST.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIGST.Location = New System.Drawing.Point(105, 48)
        Me.txtIGST.MaxLength = 6
        Me.txtIGST.Name = "txtIGST"
        Me.txtIGST.Size = New System.Drawing.Size(80, 21)
        Me.txtIGST.TabIndex = 3
        Me.txtIGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCGST
        '
        Me.lblCGST.BackColor = System.Drawing.Color.Transparent
        Me.lblCGST.ForeColor = System.Drawing.Color.White
        Me.lblCGST.Location = New System.Drawing.Point(3, 80)
        Me.lblCGST.Name = "lblCGST"
        Me.lblCGST.Size = New System.Drawing.Size(100, 16)
        Me.lblCGST.TabIndex = 4
        Me.lblCGST.Text = "CGST % :"
        Me.lblCGST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCGST
        '
        Me.txtCGST.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCGST.Location = New System.Drawing.Point(105, 78)
        Me.txtCGST.MaxLength = 6
        Me.txtCGST.Name = "txtCGST"
        Me.txtCGST.Size = New System.Drawing.Size(80, 21)
        Me.txtCGST.TabIndex = 5
        Me.txtCGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSGST
        '
        Me.lblSGST.BackColor = System.Drawing.Color.Transparent
        Me.lblSGST.ForeColor = System.Drawing.Color.White
        Me.lblSGST.Location = New System.Drawing.Point(185, 80)
        Me.lblSGST.Name = "lblSGST"
        Me.lblSGST.Size = New System.Drawing.Size(78, 16)
        Me.lblSGST.TabIndex = 6
        Me.lblSGST.Text = "SGST % :"
        Me.lblSGST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSGST
        '
        Me.txtSGST.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSGST.Location = New System.Drawing.Point(265, 78)
        Me.txtSGST.MaxLength = 6
        Me.txtSGST.Name = "txtSGST"
        Me.txtSGST.Size = New System.Drawing.Size(80, 21)
        Me.txtSGST.TabIndex = 7
        Me.txtSGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCess
        '
        Me.lblCess.BackColor = System.Drawing.Color.Transparent
        Me.lblCess.ForeColor = System.Drawing.Color.White
        Me.lblCess.Location = New System.Drawing.Point(3, 110)
        Me.lblCess.Name = "lblCess"
        Me.lblCess.Size = New System.Drawing.Size(100, 16)
        Me.lblCess.TabIndex = 8
        Me.lblCess.Text = "Cess % :"
        Me.lblCess.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCess
        '
        Me.txtCess.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCess.Location = New System.Drawing.Point(105, 108)
        Me.txtCess.MaxLength = 6
        Me.txtCess.Name = "txtCess"
        Me.txtCess.Size = New System.Drawing.Size(80, 21)
        Me.txtCess.TabIndex = 9
        Me.txtCess.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCCess
        '
        Me.lblCCess.BackColor = System.Drawing.Color.Transparent
        Me.lblCCess.ForeColor = System.Drawing.Color.White
        Me.lblCCess.Location = New System.Drawing.Point(185, 110)
        Me.lblCCess.Name = "lblCCess"
        Me.lblCCess.Size = New System.Drawing.Size(78, 16)
        Me.lblCCess.TabIndex = 10
        Me.lblCCess.Text = "C.Cess % :"
        Me.lblCCess.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCCess
        '
        Me.txtCCess.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCCess.Location = New System.Drawing.Point(265, 108)
        Me.txtCCess.MaxLength = 6
        Me.txtCCess.Name = "txtCCess"
        Me.txtCCess.Size = New System.Drawing.Size(80, 21)
        Me.txtCCess.TabIndex = 11
        Me.txtCCess.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.BackColor = System.Drawing.Color.Transparent
        Me.chkActive.ForeColor = System.Drawing.Color.White
        Me.chkActive.Location = New System.Drawing.Point(105, 140)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(56, 17)
        Me.chkActive.TabIndex = 12
        Me.chkActive.Text = "Active"
        Me.chkActive.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(165, 170)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 27)
        Me.btnSave.TabIndex = 13
        Me.btnSave.Text = "Save [F2]"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.Location = New System.Drawing.Point(260, 170)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(85, 27)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmHSN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(373, 215)
        Me.Controls.Add(Me.lblHSNCode)
        Me.Controls.Add(Me.txtHSNCode)
        Me.Controls.Add(Me.lblIGST)
        Me.Controls.Add(Me.txtIGST)
        Me.Controls.Add(Me.lblCGST)
        Me.Controls.Add(Me.txtCGST)
        Me.Controls.Add(Me.lblSGST)
        Me.Controls.Add(Me.txtSGST)
        Me.Controls.Add(Me.lblCess)
        Me.Controls.Add(Me.txtCess)
        Me.Controls.Add(Me.lblCCess)
        Me.Controls.Add(Me.txtCCess)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmHSN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "HSN"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHSNCode As System.Windows.Forms.Label
    Friend WithEvents txtHSNCode As System.Windows.Forms.TextBox
    Friend WithEvents lblIGST As System.Windows.Forms.Label
    Friend WithEvents txtIGST As System.Windows.Forms.TextBox
    Friend WithEvents lblCGST As System.Windows.Forms.Label
    Friend WithEvents txtCGST As System.Windows.Forms.TextBox
    Friend WithEvents lblSGST As System.Windows.Forms.Label
    Friend WithEvents txtSGST As System.Windows.Forms.TextBox
    Friend WithEvents lblCess As System.Windows.Forms.Label
    Friend WithEvents txtCess As System.Windows.Forms.TextBox
    Friend WithEvents lblCCess As System.Windows.Forms.Label
    Friend WithEvents txtCCess As System.Windows.Forms.TextBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
