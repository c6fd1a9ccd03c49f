<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSecondDisplay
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
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tpBill = New System.Windows.Forms.TabPage()
        Me.grd = New FlexCell.Grid()
        Me.pnlTotal = New System.Windows.Forms.Panel()
        Me.lblQtyCaption = New System.Windows.Forms.Label()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.lblTaxableAmtCaption = New System.Windows.Forms.Label()
        Me.lblTaxableAmt = New System.Windows.Forms.Label()
        Me.lblTaxAmtCaption = New System.Windows.Forms.Label()
        Me.lblTaxAmt = New System.Windows.Forms.Label()
        Me.lblTotalCaption = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.tpWelcome = New System.Windows.Forms.TabPage()
        Me.lblWelcome = New System.Windows.Forms.Label()
        Me.tabMain.SuspendLayout()
        Me.tpBill.SuspendLayout()
        Me.pnlTotal.SuspendLayout()
        Me.tpWelcome.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tpBill)
        Me.tabMain.Controls.Add(Me.tpWelcome)
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Location = New System.Drawing.Point(0, 0)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(800, 560)
        Me.tabMain.TabIndex = 0
        '
        'tpBill
        '
        Me.tpBill.Controls.Add(Me.grd)
        Me.tpBill.Controls.Add(Me.pnlTotal)
        Me.tpBill.Location = New System.Drawing.Point(4, 22)
        Me.tpBill.Name = "tpBill"
        Me.tpBill.Size = New System.Drawing.Size(792, 534)
        Me.tpBill.TabIndex = 0
        Me.tpBill.Text = "Bill"
        Me.tpBill.UseVisualStyleBackColor = True
        '
        'grd
        '
        Me.grd.Cols = 14
        Me.grd.DefaultFont = New System.Drawing.Font("Tahoma", 14.0!)
        Me.grd.DefaultRowHeight = CType(30, Short)
        Me.grd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.grd.GridColor = System.Drawing.Color.Silver
        Me.grd.Location = New System.Drawing.Point(0, 0)
        Me.grd.Name = "grd"
        Me.grd.NullText = ""
        Me.grd.Rows = 2
        Me.grd.Size = New System.Drawing.Size(792, 454)
        Me.grd.TabIndex = 0
        '
        'pnlTotal
        '
        Me.pnlTotal.Controls.Add(Me.lblQtyCaption)
        Me.pnlTotal.Controls.Add(Me.lblQty)
        Me.pnlTotal.Controls.Add(Me.lblTaxableAmtCaption)
        Me.pnlTotal.Controls.Add(Me.lblTaxableAmt)
        Me.pnlTotal.Controls.Add(Me.lblTaxAmtCaption)
        Me.pnlTotal.Controls.Add(Me.lblTaxAmt)
        Me.pnlTotal.Controls.Add(Me.lblTotalCaption)
        Me.pnlTotal.Controls.Add(Me.lblTotal)
        Me.pnlTotal.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlTotal.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.pnlTotal.Location = New System.Drawing.Point(0, 454)
        Me.pnlTotal.Name = "pnlTotal"
        Me.pnlTotal.Size = New System.Drawing.Size(792, 80)
        Me.pnlTotal.TabIndex = 1
        '
        'lblQtyCaption
        '
        Me.lblQtyCaption.Location = New System.Drawing.Point(8, 8)
        Me.lblQtyCaption.Name = "lblQtyCaption"
        Me.lblQtyCaption.Size = New System.Drawing.Size(90, 28)
        Me.lblQtyCaption.Text = "Qty"
        '
        'lblQty
        '
        Me.lblQty.Location = New System.Drawing.Point(98, 8)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(120, 28)
        Me.lblQty.Text = "0.00"
        Me.lblQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTaxableAmtCaption
        '
        Me.lblTaxableAmtCaption.Location = New System.Drawing.Point(8, 44)
        Me.lblTaxableAmtCaption.Name = "lblTaxableAmtCaption"
        Me.lblTaxableAmtCaption.Size = New System.Drawing.Size(90, 28)
        Me.lblTaxableAmtCaption.Text = "Taxable"
        '
        'lblTaxableAmt
        '
        Me.lblTaxableAmt.Location = New System.Drawing.Point(98, 44)
        Me.lblTaxableAmt.Name = "lblTaxableAmt"
        Me.lblTaxableAmt.Size = New System.Drawing.Size(120, 28)
        Me.lblTaxableAmt.Text = "0.00"
        Me.lblTaxableAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTaxAmtCaption
        '
        Me.lblTaxAmtCaption.Location = New System.Drawing.Point(250, 8)
        Me.lblTaxAmtCaption.Name = "lblTaxAmtCaption"
        Me.lblTaxAmtCaption.Size = New System.Drawing.Size(90, 28)
        Me.lblTaxAmtCaption.Text = "Tax"
        '
        'lblTaxAmt
        '
        Me.lblTaxAmt.Location = New System.Drawing.Point(340, 8)
        Me.lblTaxAmt.Name = "lblTaxAmt"
        Me.lblTaxAmt.Size = New System.Drawing.Size(120, 28)
        Me.lblTaxAmt.Text = "0.00"
        Me.lblTaxAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalCaption
        '
        Me.lblTotalCaption.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotalCaption.Location = New System.Drawing.Point(490, 16)
        Me.lblTotalCaption.Name = "lblTotalCaption"
        Me.lblTotalCaption.Size = New System.Drawing.Size(100, 48)
        Me.lblTotalCaption.Text = "Total"
        Me.lblTotalCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotal
        '
        Me.lblTotal.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotal.Location = New System.Drawing.Point(590, 16)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(190, 48)
        Me.lblTotal.Text = "0.00"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpWelcome
        '
        Me.tpWelcome.Controls.Add(Me.lblWelcome)
        Me.tpWelcome.Location = New System.Drawing.Point(4, 22)
        Me.tpWelcome.Name = "tpWelcome"
        Me.tpWelcome.Size = New System.Drawing.Size(792, 534)
        Me.tpWelcome.TabIndex = 1
        Me.tpWelcome.Text = "Welcome"
        Me.tpWelcome.UseVisualStyleBackColor = True
        '
        'lblWelcome
        '
        Me.lblWelcome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWelcome.Font = New System.Drawing.Font("Tahoma", 36.0!, System.Drawing.FontStyle.Bold)
        Me.lblWelcome.Location = New System.Drawing.Point(0, 0)
        Me.lblWelcome.Name = "lblWelcome"
        Me.lblWelcome.Size = New System.Drawing.Size(792, 534)
        Me.lblWelcome.Text = "Welcome"
        Me.lblWelcome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSecondDisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.Controls.Add(Me.tabMain)
        Me.KeyPreview = True
        Me.Name = "frmSecondDisplay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Customer Display"
        Me.tabMain.ResumeLayout(False)
        Me.tpBill.ResumeLayout(False)
        Me.pnlTotal.ResumeLayout(False)
        Me.tpWelcome.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tpBill As System.Windows.Forms.TabPage
    Public WithEvents grd As FlexCell.Grid
    Friend WithEvents pnlTotal As System.Windows.Forms.Panel
    Friend WithEvents lblQtyCaption As System.Windows.Forms.Label
    Public WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents lblTaxableAmtCaption As System.Windows.Forms.Label
    Public WithEvents lblTaxableAmt As System.Windows.Forms.Label
    Friend WithEvents lblTaxAmtCaption As System.Windows.Forms.Label
    Public WithEvents lblTaxAmt As System.Windows.Forms.Label
    Friend WithEvents lblTotalCaption As System.Windows.Forms.Label
    Public WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents tpWelcome As System.Windows.Forms.TabPage
    Friend WithEvents lblWelcome As System.Windows.Forms.Label
End Class
