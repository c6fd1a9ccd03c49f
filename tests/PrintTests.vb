''' <summary>
''' A sales bill printed in its three layouts and previewed, a kitchen order's ticket and
''' a layout changed in design mode. The printers are the "PDF" queue (cups-pdf): each printout
''' lands as a PDF in PdfDir. The text is drawn as outlines, so what the bill says is checked in the
''' layout as the print form fills it for its caller.
''' </summary>
<Collection("Program")>
Public Class PrintTests

    ''' <summary>An item written straight into the item master: category &lt;NONE&gt;, no tax.</summary>
    Private Shared Sub NewItem(code As String, rate As Double)
        Dim obj As New clsdbConnect("")
        obj.ExecuteQuery("INSERT INTO [tblItemMaster] ([ItemID],[ItemCode],[ItemName],[CategoryID],[Category],[Description],[MRP],[SRate],[PRate],[CRate],[HSNCode],[IGST],[CGST],[SGST],[Cess],[CCess],[SIncl],[PIncl],[Expiry],[BarCodeType],[Active]) " &
                         "VALUES (@p0,@p1,@p2,1,'<NONE>','',@p3,@p3,0,0,'<NONE>',0,0,0,0,0,'False','False','False','MNF','True')",
                         obj.GetMaxID("[ItemID]", "[tblItemMaster]"), code, "NAME " & code, rate)
    End Sub

    ''' <summary>A sales bill on screen: 2 of a new item at 61.25, loaded as the item search loads it, for the PDF printer.</summary>
    Private Shared Function NewBill(code As String) As frmSales
        NewItem(code, 61.25)
        Dim s = Opened(Of frmSales)(Sub() Ui.Main.SalesToolStripMenuItem.PerformClick())
        ' The printer list is filled by the window's worker (AccessControl).
        Do While s.bw.IsBusy
            Ui.Pump()
        Loop
        Ui.Pump()
        s.grd.Cell(1, frmSales.ICo).SetFocus()
        s.ThirdParty(code)
        s.grd.Cell(1, frmSales.Qty).SetFocus()
        s.grd.Cell(1, frmSales.Qty).Text = "2"
        Ui.Raise(s, "grd_KeyUp", s.grd, New KeyEventArgs(Keys.D2))
        s.cboPrinter.Text = "PDF"
        Return s
    End Function

    ''' <summary>The layout as the print form fills it for its caller.</summary>
    Private Shared Function Filled(caller As Object, designer As TextBox, kot As Boolean) As String
        Return String.Join(vbLf, PrintBuild(caller, designer.Text, kot, Nothing))
    End Function

    ''' <summary>The PDF the queue writes for what the action prints.</summary>
    Private Shared Function NewPdf(action As Action) As String
        Dim before = Directory.GetFiles(PdfDir)
        action()
        Return Ui.NewPdf(before)
    End Function

    ''' <summary>The PDF's page width in points (1/72 inch).</summary>
    Private Shared Function PageWidth(pdf As String) As Double
        Dim m = System.Text.RegularExpressions.Regex.Match(File.ReadAllText(pdf), "/MediaBox\s*\[\s*[\d.]+\s+[\d.]+\s+([\d.]+)")
        Return Val(m.Groups(1).Value)
    End Function

    Private Shared Sub Discard(f As Form)
        Ui.Answer = DialogResult.Yes
        f.Close()
        Ui.Pump()
    End Sub

    <Fact>
    Public Sub ASalesBillPrintsInThermalStandardAndLinePrintLayouts()
        Ui.Messages.Clear()
        Dim code As String = Unique("P")
        Dim s = NewBill(code)
        Dim total As String = s.lblTotal.Text
        Assert.Equal(122.5, Val(s.lblNetAmt.Text))

        ' Thermal: an 80 mm roll.
        s.cboPrintScheme.Text = "Thermal Print"
        Dim roll As New frmRollPrint
        roll.LoadWindow(s, "Thermal Print", "")
        Dim bill As String = Filled(s, roll.txt, False)
        roll.Dispose()
        Assert.Contains("Bill No : " & s.txtInvNo.Text & " ", bill)
        Assert.Matches("NAME " & code & " +2 +61.25 +122.50", bill)
        Assert.Matches("NET TOTAL : +" & total & vbLf, bill)
        Dim pdf As String = NewPdf(Sub() s.PrintToolStripButton.PerformClick())
        Assert.NotNull(pdf)
        Assert.InRange(PageWidth(pdf), 220, 230)

        ' STANDARD: A4.
        s.cboPrintScheme.Text = "STANDARD"
        Dim std As New frmSTDPrint
        std.LoadWindow(s, "STANDARD", "")
        bill = Filled(s, std.txt, False)
        std.Dispose()
        Assert.Contains("Bill No : " & s.txtInvNo.Text & " ", bill)
        Assert.Matches("1 +NAME " & code & " +2 +61.25 +122.50", bill)
        Assert.Matches("NET TOTAL : +" & total & vbLf, bill)
        pdf = NewPdf(Sub() s.PrintToolStripButton.PerformClick())
        Assert.NotNull(pdf)
        Assert.InRange(PageWidth(pdf), 590, 600)

        ' Line Print: the filled layout as text, sent raw to the printer.
        s.cboPrintScheme.Text = "Line Print"
        Dim text As String = Path.Combine(Path.GetTempPath(), "LinePrint.txt")
        File.Delete(text)
        s.PrintToolStripButton.PerformClick()
        bill = File.ReadAllText(text)
        Assert.Contains("Bill No : " & s.txtInvNo.Text & " ", bill)
        Assert.Matches("1 +NAME " & code & " +2 +61.25 +122.50", bill)
        Assert.Matches("NET TOTAL : +" & total & vbCrLf, bill)
        Assert.Empty(Ui.Messages)
        Discard(s)
    End Sub

    <Fact>
    Public Sub ThermalAndStandardBillsPreviewOnScreenAndLinePrintHasNoPreview()
        Dim s = NewBill(Unique("V"))
        For Each scheme As String In {"Thermal Print", "STANDARD"}
            s.cboPrintScheme.Text = scheme
            Dim shown As Form = Nothing
            Ui.OnDialog = Sub(d)
                              shown = d
                              d.Close()
                          End Sub
            Ui.Messages.Clear()
            s.PrintPreviewToolStripButton.PerformClick()
            Assert.IsType(Of PrintPreviewDialog)(shown)
            Assert.Empty(Ui.Messages)
        Next
        s.cboPrintScheme.Text = "Line Print"
        s.PrintPreviewToolStripButton.PerformClick()
        Assert.Equal({"Line Print has no Preview available"}, Ui.Messages)
        Discard(s)
    End Sub

    <Fact>
    Public Sub AKitchenOrderPrintsAnOrderPrintTicketWithItsTableAndLines()
        Dim u As String = Unique("K")
        Dim obj As New clsdbConnect("")
        obj.ExecuteQuery("INSERT INTO [tblTable] ([TableId],[Table],[Active],[LedgerId],[LedgerName],[DiscountPer],[ExtraCharge],[ServiceChargePer],[Floor],[Parcel]) VALUES (@p0,@p1,'True',100,'<GENERAL CUSTOMER>',0,0,0,'<Floor>','False')",
                         obj.GetMaxID("[TableId]", "[tblTable]"), "T" & u)
        NewItem(u, 40)
        Dim k = Opened(Of frmKOTPOS)(Sub() Ui.Main.KOTToolStripMenuItem.PerformClick())
        k.cboTable.Text = "T" & u
        k.grdKOT.Cell(k.grdKOT.Rows - 1, frmKOTPOS.ICo).SetFocus()
        k.ThirdParty(u)
        k.ThirdParty(u) ' a second pick of the same item adds to its line
        k.cboPrinter.Text = "PDF"
        k.cboPrintScheme.Text = "Order Print"

        Dim ticket As New frmOrderPrint
        ticket.LoadWindow(k)
        Dim text As String = Filled(k, ticket.txt, True)
        ticket.Dispose()
        Assert.Matches("KOT No : " & k.txtInvNo.Text & " *" & vbLf, text)
        Assert.Contains("Table : T" & u & " ", text)
        Assert.Matches("NAME " & u & " +2" & vbLf, text)

        ' Saved with auto print, as the kitchen gets it.
        Ui.Messages.Clear()
        Dim autoPrint As Boolean = k.chkAutoPrint.Checked
        k.chkAutoPrint.Checked = True
        Dim pdf As String = NewPdf(Sub() k.SaveToolStripButton.PerformClick())
        k.chkAutoPrint.Checked = autoPrint
        Assert.Empty(Ui.Messages)
        Assert.Equal("T" & u, Ui.Value("SELECT [Table] FROM [tblOrder] WHERE [Table]='T" & u & "'"))
        Assert.NotNull(pdf)
        Assert.InRange(PageWidth(pdf), 220, 230)
        k.Close()
    End Sub

    <Fact>
    Public Sub ALayoutChangedInDesignModeChangesTheNextPrintout()
        Dim u As String = Unique("D")
        Dim s = NewBill(u)
        Dim file As String = PrintTemplatePath("Sales", "Thermal Print")
        Try
            s.cboPrintScheme.Text = "Thermal Print"
            Ui.Raise(s, "btnPrintDesign_Click", s.btnPrintDesign, EventArgs.Empty)
            Dim designer As frmRollPrint = Ui.Forms.frmRollPrint
            Assert.True(designer.Visible)
            designer.txt.Text &= "PRINTED BY " & u & vbCrLf
            Ui.Messages.Clear()
            Ui.Raise(designer, "btnSave_Click", designer.btnSave, EventArgs.Empty)
            Assert.Equal({"The template has been saved"}, Ui.Messages)
            designer.Close()

            ' The next printout takes the saved layout from its file...
            Dim x As New frmRollPrint
            x.LoadWindow(s, "Thermal Print", "")
            Assert.Contains("PRINTED BY " & u, Filled(s, x.txt, False))
            x.Dispose()
            ' ...or, with the file gone, from tblPrintScheme.
            IO.File.Delete(file)
            x = New frmRollPrint
            x.LoadWindow(s, "Thermal Print", "")
            Assert.Contains("PRINTED BY " & u, Filled(s, x.txt, False))
            x.Dispose()
        Finally
            IO.File.Delete(file)
            Dim obj As New clsdbConnect("")
            obj.ExecuteQuery("DELETE FROM [tblPrintScheme] WHERE [VchType]='Sales' AND [Scheme]='Thermal Print'")
            Discard(s)
        End Try
    End Sub
End Class
