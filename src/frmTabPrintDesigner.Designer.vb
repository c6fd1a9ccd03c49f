<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabPrintDesigner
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
        Dim TreeNode40 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CompanyName")
        Dim TreeNode41 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("InvDate")
        Dim TreeNode42 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("InvNo")
        Dim TreeNode43 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MOP")
        Dim TreeNode44 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PartyName")
        Dim TreeNode45 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Header", New System.Windows.Forms.TreeNode() {TreeNode40, TreeNode41, TreeNode42, TreeNode43, TreeNode44})
        Dim TreeNode46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SlNo")
        Dim TreeNode47 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ItemCode")
        Dim TreeNode48 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ItemName")
        Dim TreeNode49 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Description")
        Dim TreeNode50 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("HSNCode")
        Dim TreeNode51 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Qty")
        Dim TreeNode52 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Free")
        Dim TreeNode53 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Rate")
        Dim TreeNode54 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MRP")
        Dim TreeNode55 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Gross Amt")
        Dim TreeNode56 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DisPer")
        Dim TreeNode57 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DisAmt")
        Dim TreeNode58 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Taxable")
        Dim TreeNode59 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Non Taxable")
        Dim TreeNode60 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CGST(%)")
        Dim TreeNode61 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CGST Amt")
        Dim TreeNode62 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SGST(%)")
        Dim TreeNode63 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SGST Amt")
        Dim TreeNode64 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IGST(%)")
        Dim TreeNode65 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IGST Amt")
        Dim TreeNode66 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cess(%)")
        Dim TreeNode67 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cess Amt")
        Dim TreeNode68 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tax Amt")
        Dim TreeNode69 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Net Amt")
        Dim TreeNode70 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Detail", New System.Windows.Forms.TreeNode() {TreeNode46, TreeNode47, TreeNode48, TreeNode49, TreeNode50, TreeNode51, TreeNode52, TreeNode53, TreeNode54, TreeNode55, TreeNode56, TreeNode57, TreeNode58, TreeNode59, TreeNode60, TreeNode61, TreeNode62, TreeNode63, TreeNode64, TreeNode65, TreeNode66, TreeNode67, TreeNode68, TreeNode69})
        Dim TreeNode71 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Qty")
        Dim TreeNode72 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Free")
        Dim TreeNode73 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Gross Amt")
        Dim TreeNode74 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Discount")
        Dim TreeNode75 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Taxable")
        Dim TreeNode76 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Non Taxable")
        Dim TreeNode77 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CGST Amt")
        Dim TreeNode78 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SGST Amt")
        Dim TreeNode79 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IGST Amt")
        Dim TreeNode80 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cess Amt")
        Dim TreeNode81 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tax Amt")
        Dim TreeNode82 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Net Amt")
        Dim TreeNode83 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Summation", New System.Windows.Forms.TreeNode() {TreeNode71, TreeNode72, TreeNode73, TreeNode74, TreeNode75, TreeNode76, TreeNode77, TreeNode78, TreeNode79, TreeNode80, TreeNode81, TreeNode82})
        Dim TreeNode84 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IGSTAmt")
        Dim TreeNode85 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CGSTAmt")
        Dim TreeNode86 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SGSTAmt")
        Dim TreeNode87 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CessAmt")
        Dim TreeNode88 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("BillAmt")
        Dim TreeNode89 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("InWords")
        Dim TreeNode90 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SM")
        Dim TreeNode91 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cash")
        Dim TreeNode92 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Balance")
        Dim TreeNode93 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Savings")
        Dim TreeNode94 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("OtherExpense")
        Dim TreeNode95 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Discount")
        Dim TreeNode96 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Roundoff")
        Dim TreeNode97 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CardAmt")
        Dim TreeNode98 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Footer", New System.Windows.Forms.TreeNode() {TreeNode84, TreeNode85, TreeNode86, TreeNode87, TreeNode88, TreeNode89, TreeNode90, TreeNode91, TreeNode92, TreeNode93, TreeNode94, TreeNode95, TreeNode96, TreeNode97})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTabPrintDesigner))
        Me.txt = New System.Windows.Forms.RichTextBox()
        Me.tv = New System.Windows.Forms.TreeView()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'txt
        '
        Me.txt.BackColor = System.Drawing.SystemColors.Window
        Me.txt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt.Location = New System.Drawing.Point(166, 13)
        Me.txt.Name = "txt"
        Me.txt.Size = New System.Drawing.Size(450, 424)
        Me.txt.TabIndex = 38
        Me.txt.Text = ""
        Me.txt.WordWrap = False
        '
        'tv
        '
        Me.tv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tv.Location = New System.Drawing.Point(7, 12)
        Me.tv.Name = "tv"
        TreeNode40.Name = "CompanyName"
        TreeNode40.Text = "CompanyName"
        TreeNode41.Name = "InvDate"
        TreeNode41.Text = "InvDate"
        TreeNode42.Name = "InvNo"
        TreeNode42.Text = "InvNo"
        TreeNode43.Name = "MOP"
        TreeNode43.Text = "MOP"
        TreeNode44.Name = "Party"
        TreeNode44.Text = "PartyName"
        TreeNode45.Name = "Header"
        TreeNode45.Text = "Header"
        TreeNode46.Name = "S"
        TreeNode46.Text = "SlNo"
        TreeNode47.Name = "ICode"
        TreeNode47.Text = "ItemCode"
        TreeNode48.Name = "IName"
        TreeNode48.Text = "ItemName"
        TreeNode49.Name = "Des"
        TreeNode49.Text = "Description"
        TreeNode50.Name = "HSN"
        TreeNode50.Text = "HSNCode"
        TreeNode51.Name = "Qty"
        TreeNode51.Text = "Qty"
        TreeNode52.Name = "Fre"
        TreeNode52.Text = "Free"
        TreeNode53.Name = "Rat"
        TreeNode53.Text = "Rate"
        TreeNode54.Name = "MRP"
        TreeNode54.Text = "MRP"
        TreeNode55.Name = "Gros"
        TreeNode55.Text = "Gross Amt"
        TreeNode56.Name = "DisPer"
        TreeNode56.Text = "DisPer"
        TreeNode57.Name = "Dis"
        TreeNode57.Text = "DisAmt"
        TreeNode58.Name = "Txb"
        TreeNode58.Text = "Taxable"
        TreeNode59.Name = "NTxb"
        TreeNode59.Text = "Non Taxable"
        TreeNode60.Name = "CPer"
        TreeNode60.Text = "CGST(%)"
        TreeNode61.Name = "CAmt"
        TreeNode61.Text = "CGST Amt"
        TreeNode62.Name = "SPer"
        TreeNode62.Text = "SGST(%)"
        TreeNode63.Name = "SAmt"
        TreeNode63.Text = "SGST Amt"
        TreeNode64.Name = "IPer"
        TreeNode64.Text = "IGST(%)"
        TreeNode65.Name = "IAmt"
        TreeNode65.Text = "IGST Amt"
        TreeNode66.Name = "CSPer"
        TreeNode66.Text = "Cess(%)"
        TreeNode67.Name = "CSAmt"
        TreeNode67.Text = "Cess Amt"
        TreeNode68.Name = "TAmt"
        TreeNode68.Text = "Tax Amt"
        TreeNode69.Name = "Net"
        TreeNode69.Text = "Net Amt"
        TreeNode70.Name = "Detail"
        TreeNode70.Text = "Detail"
        TreeNode71.Name = "TotQty"
        TreeNode71.Text = "Qty"
        TreeNode72.Name = "TotFre"
        TreeNode72.Text = "Free"
        TreeNode73.Name = "TotGros"
        TreeNode73.Text = "Gross Amt"
        TreeNode74.Name = "TotDis"
        TreeNode74.Text = "Discount"
        TreeNode75.Name = "TotTxb"
        TreeNode75.Text = "Taxable"
        TreeNode76.Name = "TotNTxb"
        TreeNode76.Text = "Non Taxable"
        TreeNode77.Name = "TotCAmt"
        TreeNode77.Text = "CGST Amt"
        TreeNode78.Name = "TotSAmt"
        TreeNode78.Text = "SGST Amt"
        TreeNode79.Name = "TotIAmt"
        TreeNode79.Text = "IGST Amt"
        TreeNode80.Name = "TotCSAmt"
        TreeNode80.Text = "Cess Amt"
        TreeNode81.Name = "TotTAmt"
        TreeNode81.Text = "Tax Amt"
        TreeNode82.Name = "TotNet"
        TreeNode82.Text = "Net Amt"
        TreeNode83.Name = "Summation"
        TreeNode83.Text = "Summation"
        TreeNode84.Name = "IGSTAmt"
        TreeNode84.Text = "IGSTAmt"
        TreeNode85.Name = "CGSTAmt"
        TreeNode85.Text = "CGSTAmt"
        TreeNode86.Name = "SGSTAmt"
        TreeNode86.Text = "SGSTAmt"
        TreeNode87.Name = "CessAmt"
        TreeNode87.Text = "CessAmt"
        TreeNode88.Name = "BillAmt"
        TreeNode88.Text = "BillAmt"
        TreeNode89.Name = "InWords"
        TreeNode89.Text = "InWords"
        TreeNode90.Name = "SM"
        TreeNode90.Text = "SM"
        TreeNode91.Name = "Cash"
        TreeNode91.Text = "Cash"
        TreeNode92.Name = "Balance"
        TreeNode92.Text = "Balance"
        TreeNode93.Name = "Savings"
        TreeNode93.Text = "Savings"
        TreeNode94.Name = "OtherExp"
        TreeNode94.Text = "OtherExpense"
        TreeNode95.Name = "Discount"
        TreeNode95.Text = "Discount"
        TreeNode96.Name = "Roundoff"
        TreeNode96.Text = "Roundoff"
        TreeNode97.Name = "CardAmt"
        TreeNode97.Text = "CardAmt"
        TreeNode98.Name = "Footer"
        TreeNode98.Text = "Footer"
        Me.tv.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode45, TreeNode70, TreeNode83, TreeNode98})
        Me.tv.Size = New System.Drawing.Size(150, 429)
        Me.tv.TabIndex = 37
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(269, 448)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 25)
        Me.btnSave.TabIndex = 39
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(163, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(455, 429)
        Me.Panel1.TabIndex = 40
        '
        'frmTabPrintDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(628, 483)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txt)
        Me.Controls.Add(Me.tv)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmTabPrintDesigner"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Tab Print Designer"
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents txt As System.Windows.Forms.RichTextBox
    Private WithEvents tv As System.Windows.Forms.TreeView
    Private WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
