<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatchRate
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
        Me.lblBatchCode = New System.Windows.Forms.Label()
        Me.lvRate = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'lblBatchCode
        '
        Me.lblBatchCode.AutoSize = True
        Me.lblBatchCode.Location = New System.Drawing.Point(9, 12)
        Me.lblBatchCode.Name = "lblBatchCode"
        Me.lblBatchCode.Size = New System.Drawing.Size(63, 13)
        Me.lblBatchCode.TabIndex = 1
        Me.lblBatchCode.Text = "Batch Code"
        '
        'lvRate
        '
        Me.lvRate.FullRowSelect = True
        Me.lvRate.GridLines = True
        Me.lvRate.HideSelection = False
        Me.lvRate.Location = New System.Drawing.Point(12, 32)
        Me.lvRate.MultiSelect = False
        Me.lvRate.Name = "lvRate"
        Me.lvRate.Size = New System.Drawing.Size(460, 220)
        Me.lvRate.TabIndex = 0
        Me.lvRate.UseCompatibleStateImageBehavior = False
        Me.lvRate.View = System.Windows.Forms.View.Details
        '
        'frmBatchRate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 264)
        Me.Controls.Add(Me.lvRate)
        Me.Controls.Add(Me.lblBatchCode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBatchRate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Batch Rate"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblBatchCode As System.Windows.Forms.Label
    Friend WithEvents lvRate As System.Windows.Forms.ListView
End Class
