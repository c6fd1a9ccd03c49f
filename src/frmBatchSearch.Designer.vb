<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatchSearch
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
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.txtItem = New System.Windows.Forms.TextBox()
        Me.lvBatch = New System.Windows.Forms.ListView()
        Me.colBatchCode = New System.Windows.Forms.ColumnHeader()
        Me.colItemCode = New System.Windows.Forms.ColumnHeader()
        Me.colItemName = New System.Windows.Forms.ColumnHeader()
        Me.colMRP = New System.Windows.Forms.ColumnHeader()
        Me.colSRate = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.Location = New System.Drawing.Point(9, 15)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(41, 13)
        Me.lblSearch.TabIndex = 2
        Me.lblSearch.Text = "Search"
        '
        'txtItem
        '
        Me.txtItem.Location = New System.Drawing.Point(60, 12)
        Me.txtItem.Name = "txtItem"
        Me.txtItem.Size = New System.Drawing.Size(562, 20)
        Me.txtItem.TabIndex = 0
        '
        'lvBatch
        '
        Me.lvBatch.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colBatchCode, Me.colItemCode, Me.colItemName, Me.colMRP, Me.colSRate})
        Me.lvBatch.FullRowSelect = True
        Me.lvBatch.GridLines = True
        Me.lvBatch.HideSelection = False
        Me.lvBatch.Location = New System.Drawing.Point(12, 38)
        Me.lvBatch.MultiSelect = False
        Me.lvBatch.Name = "lvBatch"
        Me.lvBatch.Size = New System.Drawing.Size(610, 320)
        Me.lvBatch.TabIndex = 1
        Me.lvBatch.UseCompatibleStateImageBehavior = False
        Me.lvBatch.View = System.Windows.Forms.View.Details
        '
        'colBatchCode
        '
        Me.colBatchCode.Text = "Batch Code"
        Me.colBatchCode.Width = 120
        '
        'colItemCode
        '
        Me.colItemCode.Text = "Item Code"
        Me.colItemCode.Width = 100
        '
        'colItemName
        '
        Me.colItemName.Text = "Item Name"
        Me.colItemName.Width = 225
        '
        'colMRP
        '
        Me.colMRP.Text = "MRP"
        Me.colMRP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colMRP.Width = 70
        '
        'colSRate
        '
        Me.colSRate.Text = "S.Rate"
        Me.colSRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colSRate.Width = 70
        '
        'frmBatchSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 370)
        Me.Controls.Add(Me.lvBatch)
        Me.Controls.Add(Me.txtItem)
        Me.Controls.Add(Me.lblSearch)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBatchSearch"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Batch Search"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Public WithEvents txtItem As System.Windows.Forms.TextBox
    Friend WithEvents lvBatch As System.Windows.Forms.ListView
    Friend WithEvents colBatchCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents colItemCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents colItemName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colMRP As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSRate As System.Windows.Forms.ColumnHeader
End Class
