<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmServer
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
        Me.lblDataSource = New System.Windows.Forms.Label()
        Me.txtDataSource = New System.Windows.Forms.TextBox()
        Me.lblServerModel = New System.Windows.Forms.Label()
        Me.cboServerModel = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDataSource
        '
        Me.lblDataSource.Location = New System.Drawing.Point(10, 22)
        Me.lblDataSource.Name = "lblDataSource"
        Me.lblDataSource.Size = New System.Drawing.Size(95, 16)
        Me.lblDataSource.TabIndex = 0
        Me.lblDataSource.Text = "Data Source :"
        Me.lblDataSource.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDataSource
        '
        Me.txtDataSource.Location = New System.Drawing.Point(110, 20)
        Me.txtDataSource.MaxLength = 100
        Me.txtDataSource.Name = "txtDataSource"
        Me.txtDataSource.Size = New System.Drawing.Size(190, 20)
        Me.txtDataSource.TabIndex = 1
        '
        'lblServerModel
        '
        Me.lblServerModel.Location = New System.Drawing.Point(10, 52)
        Me.lblServerModel.Name = "lblServerModel"
        Me.lblServerModel.Size = New System.Drawing.Size(95, 16)
        Me.lblServerModel.TabIndex = 2
        Me.lblServerModel.Text = "Model :"
        Me.lblServerModel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboServerModel
        '
        Me.cboServerModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboServerModel.Items.AddRange(New Object() {"SERVER", "CLIENT"})
        Me.cboServerModel.Location = New System.Drawing.Point(110, 50)
        Me.cboServerModel.Name = "cboServerModel"
        Me.cboServerModel.Size = New System.Drawing.Size(190, 21)
        Me.cboServerModel.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(124, 88)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(85, 27)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(215, 88)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 27)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmServer
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 130)
        Me.Controls.Add(Me.lblDataSource)
        Me.Controls.Add(Me.txtDataSource)
        Me.Controls.Add(Me.lblServerModel)
        Me.Controls.Add(Me.cboServerModel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmServer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Server"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDataSource As System.Windows.Forms.Label
    Friend WithEvents txtDataSource As System.Windows.Forms.TextBox
    Friend WithEvents lblServerModel As System.Windows.Forms.Label
    Friend WithEvents cboServerModel As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
