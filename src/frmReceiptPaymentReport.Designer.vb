<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReceiptPaymentReport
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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SalesMan Wise")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Day Book", New System.Windows.Forms.TreeNode() {TreeNode1})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReceiptPaymentReport))
        Me.lblVchType = New System.Windows.Forms.Label
        Me.cboVchType = New System.Windows.Forms.ComboBox
        Me.cboSalesMan = New System.Windows.Forms.ComboBox
        Me.lblSalesMan = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblTo = New System.Windows.Forms.Label
        Me.dtpTo = New System.Windows.Forms.DateTimePicker
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker
        Me.lblFrom = New System.Windows.Forms.Label
        Me.btnShow = New System.Windows.Forms.Button
        Me.trvMain = New System.Windows.Forms.TreeView
        Me.SuspendLayout()
        '
        'lblVchType
        '
        Me.lblVchType.AutoSize = True
        Me.lblVchType.Location = New System.Drawing.Point(178, 25)
        Me.lblVchType.Name = "lblVchType"
        Me.lblVchType.Size = New System.Drawing.Size(56, 13)
        Me.lblVchType.TabIndex = 19
        Me.lblVchType.Text = "VchType :"
        '
        'cboVchType
        '
        Me.cboVchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVchType.FormattingEnabled = True
        Me.cboVchType.Items.AddRange(New Object() {"<ALL>", "Receipt", "Payment"})
        Me.cboVchType.Location = New System.Drawing.Point(179, 42)
        Me.cboVchType.Name = "cboVchType"
        Me.cboVchType.Size = New System.Drawing.Size(200, 21)
        Me.cboVchType.TabIndex = 20
        '
        'cboSalesMan
        '
        Me.cboSalesMan.FormattingEnabled = True
        Me.cboSalesMan.Location = New System.Drawing.Point(179, 107)
        Me.cboSalesMan.Name = "cboSalesMan"
        Me.cboSalesMan.Size = New System.Drawing.Size(200, 21)
        Me.cboSalesMan.TabIndex = 24
        '
        'lblSalesMan
        '
        Me.lblSalesMan.AutoSize = True
        Me.lblSalesMan.Location = New System.Drawing.Point(179, 91)
        Me.lblSalesMan.Name = "lblSalesMan"
        Me.lblSalesMan.Size = New System.Drawing.Size(60, 13)
        Me.lblSalesMan.TabIndex = 21
        Me.lblSalesMan.Text = "SalesMan :"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(282, 226)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 35
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Location = New System.Drawing.Point(279, 164)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(26, 13)
        Me.lblTo.TabIndex = 32
        Me.lblTo.Text = "To :"
        '
        'dtpTo
        '
        Me.dtpTo.CustomFormat = "dd-MMM-yyyy"
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTo.Location = New System.Drawing.Point(282, 181)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(97, 20)
        Me.dtpTo.TabIndex = 33
        Me.dtpTo.Value = New Date(2010, 1, 18, 0, 0, 0, 0)
        '
        'dtpFrom
        '
        Me.dtpFrom.CustomFormat = "dd-MMM-yyyy"
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFrom.Location = New System.Drawing.Point(179, 181)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(97, 20)
        Me.dtpFrom.TabIndex = 31
        Me.dtpFrom.Value = New Date(2010, 1, 18, 0, 0, 0, 0)
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.Location = New System.Drawing.Point(178, 164)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(36, 13)
        Me.lblFrom.TabIndex = 30
        Me.lblFrom.Text = "From :"
        '
        'btnShow
        '
        Me.btnShow.Location = New System.Drawing.Point(201, 226)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(75, 23)
        Me.btnShow.TabIndex = 34
        Me.btnShow.Text = "Show"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'trvMain
        '
        Me.trvMain.FullRowSelect = True
        Me.trvMain.HideSelection = False
        Me.trvMain.HotTracking = True
        Me.trvMain.Location = New System.Drawing.Point(3, 5)
        Me.trvMain.Name = "trvMain"
        TreeNode1.Name = "DayBookSalesMan"
        TreeNode1.Text = "SalesMan Wise"
        TreeNode2.Name = "DayBookCategory"
        TreeNode2.Text = "Day Book"
        Me.trvMain.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2})
        Me.trvMain.Size = New System.Drawing.Size(170, 265)
        Me.trvMain.TabIndex = 18
        '
        'frmReceiptPaymentReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(396, 277)
        Me.Controls.Add(Me.lblVchType)
        Me.Controls.Add(Me.cboVchType)
        Me.Controls.Add(Me.cboSalesMan)
        Me.Controls.Add(Me.lblSalesMan)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblTo)
        Me.Controls.Add(Me.dtpTo)
        Me.Controls.Add(Me.dtpFrom)
        Me.Controls.Add(Me.lblFrom)
        Me.Controls.Add(Me.btnShow)
        Me.Controls.Add(Me.trvMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReceiptPaymentReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Receipt & Payment Report"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblVchType As System.Windows.Forms.Label
    Friend WithEvents cboVchType As System.Windows.Forms.ComboBox
    Friend WithEvents cboSalesMan As System.Windows.Forms.ComboBox
    Friend WithEvents lblSalesMan As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents trvMain As System.Windows.Forms.TreeView
End Class
