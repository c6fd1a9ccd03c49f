<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKitchenDisplay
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKitchenDisplay))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.grdDetail = New FlexCell.Grid()
        Me.btnReady = New System.Windows.Forms.Button()
        Me.btnClearAll = New System.Windows.Forms.Button()
        Me.lblHead = New System.Windows.Forms.Label()
        Me.flpItem = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        '
        'ToolTip
        '
        Me.ToolTip.IsBalloon = True
        '
        'grdDetail
        '
        Me.grdDetail.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.grdDetail.BackColorBkg = System.Drawing.Color.WhiteSmoke
        Me.grdDetail.CheckedImage = CType(resources.GetObject("grdDetail.CheckedImage"), System.Drawing.Bitmap)
        Me.grdDetail.Cols = 1
        Me.grdDetail.DisplayRowArrow = True
        Me.grdDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdDetail.GridColor = System.Drawing.Color.LightGray
        Me.grdDetail.Location = New System.Drawing.Point(681, 70)
        Me.grdDetail.MultiSelect = False
        Me.grdDetail.Name = "grdDetail"
        Me.grdDetail.NullText = ""
        Me.grdDetail.Rows = 1
        Me.grdDetail.SelectionMode = FlexCell.SelectionModeEnum.ByRow
        Me.grdDetail.Size = New System.Drawing.Size(321, 550)
        Me.grdDetail.TabIndex = 8
        Me.grdDetail.UncheckedImage = CType(resources.GetObject("grdDetail.UncheckedImage"), System.Drawing.Bitmap)
        '
        'btnReady
        '
        Me.btnReady.Location = New System.Drawing.Point(115, 22)
        Me.btnReady.Name = "btnReady"
        Me.btnReady.Size = New System.Drawing.Size(85, 35)
        Me.btnReady.TabIndex = 12
        Me.btnReady.Text = "Ready"
        Me.btnReady.UseVisualStyleBackColor = True
        '
        'btnClearAll
        '
        Me.btnClearAll.Location = New System.Drawing.Point(891, 22)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(85, 35)
        Me.btnClearAll.TabIndex = 13
        Me.btnClearAll.Text = "Clear All"
        Me.btnClearAll.UseVisualStyleBackColor = True
        '
        'lblHead
        '
        Me.lblHead.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHead.Font = New System.Drawing.Font("Georgia", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHead.Location = New System.Drawing.Point(0, 5)
        Me.lblHead.Name = "lblHead"
        Me.lblHead.Size = New System.Drawing.Size(1002, 60)
        Me.lblHead.TabIndex = 14
        Me.lblHead.Text = "KITCHEN DISPLAY"
        Me.lblHead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'flpItem
        '
        Me.flpItem.AutoScroll = True
        Me.flpItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.flpItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flpItem.Location = New System.Drawing.Point(0, 70)
        Me.flpItem.Name = "flpItem"
        Me.flpItem.Size = New System.Drawing.Size(675, 550)
        Me.flpItem.TabIndex = 15
        '
        'frmKitchenDisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1002, 621)
        Me.Controls.Add(Me.flpItem)
        Me.Controls.Add(Me.btnClearAll)
        Me.Controls.Add(Me.btnReady)
        Me.Controls.Add(Me.grdDetail)
        Me.Controls.Add(Me.lblHead)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmKitchenDisplay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Kitchen Display"
        Me.ToolTip.SetToolTip(Me, "F5 to Show")
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents grdDetail As FlexCell.Grid
    Friend WithEvents btnReady As System.Windows.Forms.Button
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents lblHead As System.Windows.Forms.Label
    Friend WithEvents flpItem As System.Windows.Forms.FlowLayoutPanel
End Class
