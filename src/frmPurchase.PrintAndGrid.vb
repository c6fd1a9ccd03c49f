' Handles the purchase form's barcode printing, saved settings, record navigation and tax-column
' behaviour. Column widths and combo choices are written to the VB settings store when the form
' closes, while the printer and auto-print choices are saved as soon as they change and are read
' back by GetWindow. BarcodePrint fills a label template once per grid item row, writes the result
' to a fixed text file and passes that file to clsLinePrinter. Changes to state, party, bill type
' and tax type rewrite the tax-percentage cells and call Calculation for each row. The charge
' boxes spread their amounts over the rows to set each row's CRat.
Imports System.IO
Imports System.Math

Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

#Region " Variables "
    'Grd Constatnts
    'End

#End Region

    ''' <summary>
    ''' Writes the MOP and tax-type combo indices and the width of each listed grid column under one
    ''' settings section. Some keys differ from the column constants: PRate holds PRat's width and
    ''' SRate holds Rat's. Any exception is swallowed, so a failure part-way silently skips the
    ''' remaining keys. GetWindow in this file reads back only the Printer and AutoPrint keys.
    ''' </summary>
    Public Sub SaveWindow()
        Try
            SaveSetting("RALVOVAN", "PurchaseWindow", "MOP", Me.cboMOP.SelectedIndex)
            SaveSetting("RALVOVAN", "PurchaseWindow", "TaxType", Me.cboTaxType.SelectedIndex)
            SaveSetting("RALVOVAN", "PurchaseWindow", "ICo", Me.grd.Column(ICo).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "INa", Me.grd.Column(INa).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "Qty", Me.grd.Column(Qty).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "Free", Me.grd.Column(Free).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "MRP", Me.grd.Column(MRP).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "PRate", Me.grd.Column(PRat).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "SRate", Me.grd.Column(Rat).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "groAmt", Me.grd.Column(GroAmt).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "DisPer", Me.grd.Column(DisPer).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "DisAmt", Me.grd.Column(DisAmt).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "Amt", Me.grd.Column(Amt).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "txbl", Me.grd.Column(txbl).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "Ntxbl", Me.grd.Column(Ntxbl).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "CPer", Me.grd.Column(CPer).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "CAmt", Me.grd.Column(CAmt).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "SPer", Me.grd.Column(SPer).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "SAmt", Me.grd.Column(SAmt).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "IPer", Me.grd.Column(IPer).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "IAmt", Me.grd.Column(IAmt).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "TaxAmt", Me.grd.Column(TaxAmt).Width)
            SaveSetting("RALVOVAN", "PurchaseWindow", "NetAmt", Me.grd.Column(NetAmt).Width)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Restores the printer name and auto-print flag. An empty result, the default when a key was
    ''' never written, leaves the control as it is. AutoPrint was stored from a Boolean, so CBool
    ''' turns its text back; unreadable text throws, is swallowed, and leaves the checkbox
    ''' untouched. Assigning these controls can raise their change handlers, which write the same
    ''' values back.
    ''' </summary>
    Public Sub GetWindow()
        Dim r As String = ""
        Try
            r = GetSetting("RALVOVAN", "PurchaseWindow", "Printer", "")
            If r <> "" Then
                cboPrinter.Text = r
            End If
            r = GetSetting("RALVOVAN", "PurchaseWindow", "AutoPrint", "")
            If r <> "" Then
                chkAutoPrint.Checked = CBool(r)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves the layout each time the form starts closing.
    ''' </summary>
    Private Sub frmPurchase_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveWindow()
    End Sub

    ''' <summary>
    ''' The print toolbar button prints barcode labels through the template rather than a bill.
    ''' </summary>
    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        BarcodePrint()
    End Sub

    ''' <summary>
    ''' Builds label text from the Resources template and prints it. The whole template is emitted
    ''' once for each grid row from 1 to Rows-2, so row 0 and the last grid row are never printed.
    ''' The output file is overwritten on each call; when the template is missing, the file is left
    ''' empty but still sent to the printer. An exception inside the loop still closes the writer
    ''' through Finally, but then leaves the method before printing.
    ''' </summary>
    Public Sub BarcodePrint()
        Dim FileName As String = Application.StartupPath + "\Resources\BarcodeTemplate.ini"
        Dim StrReadFromFile As String()
        Dim strline As String = ""
        Dim strData As String = ""
        Dim startTag As Boolean = False
        Dim EndTag As Boolean = False
        Dim SplitCount As Integer = 0
        Dim SplitRow As Boolean = False
        Dim StartPos As Integer = 0
        Dim EndPos As Integer = 0
        Dim Counter As Integer = 0
        Dim strDataAvilable As String = ""
        ' The folder the writer below opens (made when missing). Under Mono's MONO_IOMAP the file's
        ' backslashes are folders ("C:/TSDATA/Data"), a folder Directory.Exists/CreateDirectory of
        ' "C:\TSDATA\Data" would not see or make.
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath("C:\TSDATA\Data\BarcodePrint.txt")))
        Dim SWrite As New StreamWriter("C:\TSDATA\Data\BarcodePrint.txt")
        Try

        If File.Exists(FileName) Then
            StrReadFromFile = File.ReadAllLines(FileName)
            ' SplitCount and SplitRow are reset for each grid row, so Split tags counted during
            ' one item's pass do not carry over to the next item.
            For j = 1 To grd.Rows - 2
                SplitCount = 0
                SplitRow = False
                ' Each template line yields exactly one output line for the current item.
                For Each lineofData As String In StrReadFromFile
                    strData = ""
                    Counter = 0
                    startTag = False
                    EndTag = False
                    Dim charArray() As Char = lineofData.ToCharArray
                    strDataAvilable = ""
                    StartPos = 0
                    EndPos = 0
                    Counter = 0
                    ' Walks the line while keeping a template column counter. Text outside angle
                    ' brackets is copied. From '<' up to '>' the characters go into strData
                    ' instead, so the tag name arrives with its leading '<' (for example "<MRP")
                    ' and neither bracket reaches the output. StartPos remembers the template
                    ' column of the '<'.
                    For Each ch As Char In charArray
                        If ch = "<" Then
                            startTag = True
                            EndTag = False
                            StartPos = Counter
                        End If
                        If ch = ">" Then
                            startTag = False
                            EndTag = True
                            EndPos = Counter
                        End If
                        If startTag = True And EndTag = False Then
                            strData = strData & ch
                        ElseIf startTag = False And EndTag = True Then
                            ' A Split tag writes nothing. It only counts, and it affects N tags
                            ' that come after it in this item's pass, including those on later
                            ' lines.
                            If strData = "<Split" Then
                                SplitCount = SplitCount + 1
                                SplitRow = True
                            End If
                            If strData = "<ItemName" Then
                                ' Fields are placed by template column: the text so far is padded
                                ' or cut to StartPos+1 characters and the value is inserted at
                                ' StartPos, leaving one space after it. For example, output "AB"
                                ' with StartPos 2 becomes "AB " and then "ABSoap ". Text already
                                ' built past that column, such as a longer earlier value, is
                                ' dropped.
                                strDataAvilable = strDataAvilable.PadRight(StartPos + 1, " ")
                                strDataAvilable = strDataAvilable.Substring(0, StartPos + 1)
                                strDataAvilable = strDataAvilable.Insert(StartPos, grd.Cell(j, INa).Text)
                            End If
                            If strData = "<BCODE" Then
                                ' Unlike most fields, no padding is done here and no trailing
                                ' space is left. If the output so far is shorter than StartPos,
                                ' Substring throws and the whole print stops.
                                strDataAvilable = strDataAvilable.Substring(0, StartPos)
                                strDataAvilable = strDataAvilable.Insert(StartPos, grd.Cell(j, BCo).Text)
                            End If
                            If strData = "<PRICE" Then
                                strDataAvilable = strDataAvilable.PadRight(StartPos + 1, " ")
                                strDataAvilable = strDataAvilable.Substring(0, StartPos + 1)
                                strDataAvilable = strDataAvilable.Insert(StartPos, grd.Cell(j, Rat).Text)
                            End If
                            If strData = "<MRP" Then
                                strDataAvilable = strDataAvilable.PadRight(StartPos + 1, " ")
                                strDataAvilable = strDataAvilable.Substring(0, StartPos + 1)
                                strDataAvilable = strDataAvilable.Insert(StartPos, grd.Cell(j, MRP).Text)
                            End If
                            If strData = "<N" Then
                                strDataAvilable = strDataAvilable.Substring(0, StartPos)
                                ' Val normalises the quantity text, so an empty or non-numeric
                                ' cell prints 0.
                                Dim strQty As String = Val(grd.Cell(j, Qty).Text).ToString
                                ' After a Split, an even quantity is divided by the split count,
                                ' and an odd one is first raised by 1; the Integer assignment then
                                ' rounds the result. With two Split tags seen, 6 gives 3 and 7
                                ' gives 4. With three, 5 gives 2, and 4 gives 1.33, which is
                                ' stored as 1. A fractional quantity such as 2.5 takes the odd
                                ' branch.
                                If SplitRow = True Then
                                    Dim NewQty As Integer = 0
                                    If Val(strQty) Mod 2 = 0 Then
                                        NewQty = Val(strQty) / SplitCount
                                    Else
                                        NewQty = (Val(strQty) + 1) / SplitCount
                                    End If
                                    strQty = NewQty
                                End If
                                strDataAvilable = strDataAvilable.Insert(StartPos, strQty)
                            End If
                            If strData = "<Exp" Then
                                strDataAvilable = strDataAvilable.PadRight(StartPos + 1, " ")
                                strDataAvilable = strDataAvilable.Substring(0, StartPos + 1)
                                strDataAvilable = strDataAvilable.Insert(StartPos, grd.Cell(j, EXD).Text)
                            End If
                            ' The packed date comes from the form's bill date, not a grid cell, so
                            ' it is the same on every label.
                            If strData = "<PKD" Then
                                strDataAvilable = strDataAvilable.PadRight(StartPos + 1, " ")
                                strDataAvilable = strDataAvilable.Substring(0, StartPos + 1)
                                strDataAvilable = strDataAvilable.Insert(StartPos, dtpDate.Value.ToString("dd-MMM-yyyy"))
                            End If
                            If strData = "<BBD" Then
                                strDataAvilable = strDataAvilable.PadRight(StartPos + 1, " ")
                                strDataAvilable = strDataAvilable.Substring(0, StartPos + 1)
                                strDataAvilable = strDataAvilable.Insert(StartPos, grd.Cell(j, BBD).Text)
                            End If
                            If strData = "<Desc" Then
                                strDataAvilable = strDataAvilable.PadRight(StartPos + 1, " ")
                                strDataAvilable = strDataAvilable.Substring(0, StartPos + 1)
                                strDataAvilable = strDataAvilable.Insert(StartPos, grd.Cell(j, Des).Text)
                            End If
                            If strData = "<Mnf" Then
                                strDataAvilable = strDataAvilable.PadRight(StartPos + 1, " ")
                                strDataAvilable = strDataAvilable.Substring(0, StartPos + 1)
                                strDataAvilable = strDataAvilable.Insert(StartPos, grd.Cell(j, Mnf).Text)
                            End If
                            ' Clearing the tag buffer here means any unrecognised tag is dropped
                            ' from the line without trace.
                            strData = ""
                            EndTag = False
                        Else
                            strDataAvilable = strDataAvilable + ch
                        End If
                        Counter = Counter + 1
                    Next
                    SWrite.WriteLine(strDataAvilable)
                Next
            Next
        End If
        Finally
            ' Closing before printing flushes the text, so the printer step reads the complete
            ' file.
            SWrite.Close()
            SWrite.Dispose()
        End Try
        ' The printer name is whatever the combo shows, which GetWindow may have restored.
        Dim print As clsLinePrinter = New clsLinePrinter()
        print.BillPrint(cboPrinter.Text, "C:\TSDATA\Data\BarcodePrint.txt")
    End Sub

    ''' <summary>
    ''' Accepts a key only if the current text followed by that key still parses as numeric, or if
    ''' the key is Backspace (code 8). The check appends the key at the end of the text regardless
    ''' of the caret position.
    ''' </summary>
    Private Sub txtFrieghtCharge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFreightCharge.KeyPress
        If Not (IsNumeric(txtFreightCharge.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same numeric key filter as the freight box.
    ''' </summary>
    Private Sub txtCustomsDuty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustomsDuty.KeyPress
        If Not (IsNumeric(txtCustomsDuty.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Spreads other expense, discount, freight and customs duty over the rows in proportion to
    ''' each row's PRat against the gross amount, giving the rate CRat. With gross 1000, freight 100
    ''' and PRat 50, the row takes 100/1000*50 = 5, so CRat is 55.00 when the other charges are
    ''' zero. Rounding uses GPriceRound places, but the text always shows two decimals.
    ''' </summary>
    Private Sub txtFrieghtCharge_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFreightCharge.TextChanged
        Try
            Dim Gross As Double = Val(lblGrossAmt.Text)
            For j = 1 To grd.Rows - 2
                ' Testing the gross first avoids dividing by zero; when gross is zero or less,
                ' CRat becomes 0 for every row.
                If Gross > 0 Then
                    Dim OTher As Double = Val(txtOtherExpense.Text) / Gross * Val(grd.Cell(j, PRat).Text)
                    Dim Dis As Double = Val(txtDiscount.Text) / Gross * Val(grd.Cell(j, PRat).Text)
                    Dim FC As Double = Val(txtFreightCharge.Text) / Gross * Val(grd.Cell(j, PRat).Text)
                    Dim CD As Double = Val(txtCustomsDuty.Text) / Gross * Val(grd.Cell(j, PRat).Text)
                    grd.Cell(j, CRat).Text = Math.Round((Val(grd.Cell(j, PRat).Text) + OTher + FC + CD - Dis), GPriceRound).ToString("0.00")
                Else
                    grd.Cell(j, CRat).Text = 0
                End If
            Next
        Catch ex As Exception

        End Try
        ' The total is updated outside the Try, so it changes even if a row update fails: net
        ' amount plus the three charges, minus the discount.
        Me.lblTotal.Text = Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) + Val(txtFreightCharge.Text) + Val(txtCustomsDuty.Text) - Val(txtDiscount.Text)
    End Sub
    ''' <summary>
    ''' Identical to the freight handler, so either box recomputes every row's CRat and the total
    ''' from all four charge boxes. Any change to the formula must be made in both handlers.
    ''' </summary>
    Private Sub txtCustomsDuty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomsDuty.TextChanged
        Try
            Dim Gross As Double = Val(lblGrossAmt.Text)
            For j = 1 To grd.Rows - 2
                If Gross > 0 Then
                    Dim OTher As Double = Val(txtOtherExpense.Text) / Gross * Val(grd.Cell(j, PRat).Text)
                    Dim Dis As Double = Val(txtDiscount.Text) / Gross * Val(grd.Cell(j, PRat).Text)
                    Dim FC As Double = Val(txtFreightCharge.Text) / Gross * Val(grd.Cell(j, PRat).Text)
                    Dim CD As Double = Val(txtCustomsDuty.Text) / Gross * Val(grd.Cell(j, PRat).Text)
                    grd.Cell(j, CRat).Text = Math.Round((Val(grd.Cell(j, PRat).Text) + OTher + FC + CD - Dis), GPriceRound).ToString("0.00")
                Else
                    grd.Cell(j, CRat).Text = 0
                End If
            Next
        Catch ex As Exception

        End Try
        Me.lblTotal.Text = Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) + Val(txtFreightCharge.Text) + Val(txtCustomsDuty.Text) - Val(txtDiscount.Text)
    End Sub

    ''' <summary>
    ''' Both charge boxes share the form's SetFocus key handling.
    ''' </summary>
    Private Sub txtFrieghtCharge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFreightCharge.KeyDown
        SetFocus(e)
    End Sub
    Private Sub txtCustomsDuty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCustomsDuty.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' Steps forward through dt. Column 1 is shown in txt, and column 0 is the record key kept in
    ''' txt.Tag and RefID before LoadData loads it. blnBind is set only after LoadData returns.
    ''' EditMode ends False when the cursor sits on the last row of dt and True otherwise, so with
    ''' five rows, moving from index 3 to 4 turns EditMode off.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If RowIndex < (dt.Rows.Count - 1) Then
            RowIndex += 1
            txt.Text = dt.Rows(RowIndex).Item(1).ToString
            txt.Tag = dt.Rows(RowIndex).Item(0).ToString
            RefID = Val(txt.Tag)
            LoadData(txt.Tag)

            blnBind = True
        End If
        If RowIndex = (dt.Rows.Count - 1) Then
            EditMode = False
        Else
            EditMode = True
        End If
    End Sub

    ''' <summary>
    ''' Mirrors btnNext in the other direction: with five rows, moving from index 4 to 3 loads that
    ''' record and sets EditMode True. At index 0 nothing loads, but EditMode is still recalculated.
    ''' </summary>
    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        If RowIndex = (dt.Rows.Count - 1) Then
            EditMode = False
        Else
            EditMode = True
        End If
        If RowIndex > 0 Then
            RowIndex -= 1
            txt.Text = dt.Rows(RowIndex).Item(1).ToString
            txt.Tag = dt.Rows(RowIndex).Item(0).ToString
            RefID = Val(txt.Tag)
            LoadData(txt.Tag)
            blnBind = True
        End If
        If RowIndex = (dt.Rows.Count - 1) Then
            EditMode = False
        Else
            EditMode = True
        End If
    End Sub

    Private Sub PrintPreviewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripButton.Click
    End Sub

    ''' <summary>
    ''' Only a double-click on the INa column does anything. An IId of 0, which Val also returns for
    ''' an empty cell, means the row has no item, so nothing opens. Otherwise the item window opens
    ''' as an MDI child of frmMain, loaded with that item and given this form.
    ''' </summary>
    Private Sub grd_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseDoubleClick
        If grd.ActiveCell.Col = INa Then
            Dim itemid As Integer = Val(grd.Cell(grd.ActiveCell.Row, IId).Text)
            If itemid = 0 Then Exit Sub
            frmItem.LoadWindow(True, itemid, True, Me)
            frmItem.MdiParent = frmMain
            frmItem.Show()
            frmItem.Activate()
        End If
    End Sub

    ''' <summary>
    ''' When the state text equals GCompanyState, the CPer and SPer columns and their amounts are
    ''' shown and IPer/IAmt are hidden; any other state shows IPer/IAmt instead. This matches how
    ''' cboTaxType fills CGST and SGST for same-state parties and IGST otherwise. FCAmt is shown
    ''' only for the one hard-coded state text that cboTaxType also tests.
    ''' </summary>
    Private Sub cboState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboState.SelectedIndexChanged
        If cboState.Text = GCompanyState Then
            grd.Column(CPer).Visible = True
            grd.Column(CAmt).Visible = True
            grd.Column(SPer).Visible = True
            grd.Column(SAmt).Visible = True
            grd.Column(IPer).Visible = False
            grd.Column(IAmt).Visible = False
        Else
            grd.Column(CPer).Visible = False
            grd.Column(CAmt).Visible = False
            grd.Column(SPer).Visible = False
            grd.Column(SAmt).Visible = False
            grd.Column(IPer).Visible = True
            grd.Column(IAmt).Visible = True
        End If
        If cboState.Text = "Kerala - 32" Then
            grd.Column(FCAmt).Visible = True
        Else
            grd.Column(FCAmt).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected party's ledger row by its ValueDescriptionPair value, then copies its
    ''' state into cboState and its GSTIN into PartyGSTIN. If no row is found, both keep their
    ''' previous values. BillType runs afterwards either way, so it sees the current state and
    ''' GSTIN.
    ''' </summary>
    Private Sub cboParty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboParty.SelectedIndexChanged
        Dim SQl As String = "SELECT [LedgerName],[AliasName],[AccountGroupID],[AccountGroup],[Type],[OpBalance],[CreditLimit],[CreditDays],[Address],[GSTIN],[State]  FROM [tblLedger] WHERE [LedgerID]=" & CType(cboParty.SelectedItem, ValueDescriptionPair).Value
        Dim ds As DataSet = obj.ExcuteSelectQuery(SQl)
        For Each row As DataRow In ds.Tables(0).Rows
            ' Setting the text can select a matching item and so run cboState's handler, which
            ' switches the tax columns.
            cboState.Text = row("State").ToString
            PartyGSTIN = row("GSTIN").ToString
        Next
        BillType()
    End Sub

    ''' <summary>
    ''' Acts only when AdvancedSearch is on and the cursor is in the ICo column. A letter or digit
    ''' opens the item search window seeded with that character; with BarCode also on, a space opens
    ''' the batch search instead. Both windows receive this form and the "Purchase" context.
    ''' Exceptions are swallowed.
    ''' </summary>
    Private Sub grd_KeyPress(Sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles grd.KeyPress
        Try
            If AdvancedSearch Then
                If grd.ActiveCell.Col = ICo Then

                    If Char.IsLetterOrDigit(e.KeyChar) = True Then
                        If e.KeyChar <> " " Then
                            frmItemSearch.MdiParent = Me.MdiParent
                            frmItemSearch.Search(e.KeyChar, Me, "Purchase")
                            frmItemSearch.Show()
                            frmItemSearch.Activate()
                        End If
                    End If
                    If BarCode Then
                        If grd.ActiveCell.Col = ICo Then
                            If e.KeyChar = " " Then
                                frmBatchSearch.MdiParent = Me.MdiParent
                                frmBatchSearch.Search(e.KeyChar, Me, "Purchase")
                                frmBatchSearch.Show()
                                frmBatchSearch.Activate()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' For "GSTR1 B2CS", each row whose TPer exceeds 5 gets FloodCessPer as its FCPer, so a 12% row
    ''' gets the cess and a 5% row keeps its current FCPer. Any other bill type zeroes FCPer on
    ''' every row. Each row is then recomputed by Calculation.
    ''' </summary>
    Private Sub cboBillType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBillType.SelectedIndexChanged
        If cboBillType.Text = "GSTR1 B2CS" Then
            For j = 1 To grd.Rows - 2
                If Val(grd.Cell(j, TPer).Text) > 5 Then
                    grd.Cell(j, FCPer).Text = FloodCessPer
                End If
                Calculation(j)
            Next
        Else
            For j = 1 To grd.Rows - 2
                grd.Cell(j, FCPer).Text = 0
                Calculation(j)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds each row's tax percentages. "&lt;NONE&gt;" zeroes every rate column. Otherwise the
    ''' row's item is read from the item master by IId, and only the "GST" choice applies its rates.
    ''' TPer takes the IGST figure as the total; a same-state party then gets CGST and SGST, while
    ''' any other party gets IGST with CPer, SPer and FCPer cleared. Cess and CCess are copied in
    ''' both cases, and any other tax type leaves the row as it was. Every row is recalculated, then
    ''' BillType runs once.
    ''' </summary>
    Private Sub cboTaxType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTaxType.SelectedIndexChanged
        For row As Integer = 1 To grd.Rows - 2
            If cboTaxType.Text = "<NONE>" Then
                grd.Cell(row, CPer).Text = 0
                grd.Cell(row, SPer).Text = 0
                grd.Cell(row, IPer).Text = 0
                grd.Cell(row, CSPer).Text = 0
                grd.Cell(row, FCPer).Text = 0
                grd.Cell(row, CCPer).Text = 0
                grd.Cell(row, TPer).Text = 0
            Else
                Dim ds As New DataSet
                Dim SQL As String = "SELECT [ItemCode],[ItemName],[MRP],[SRate],[PRate],[CRate],[SIncl],[PIncl],[IGST],[SGST],[CGST],[Cess],[CCess] FROM [tblItemMaster] WHERE  [tblItemMaster].[ItemID]=" & Val(grd.Cell(row, IId).Text)
                ds = obj.ExcuteSelectQuery(SQL)
                For Each itemDetais As DataRow In ds.Tables(0).Rows
                    If cboTaxType.Text = "GST" Then
                        grd.Cell(row, TPer).Text = itemDetais("IGST").ToString
                        If cboState.Text = GCompanyState Then
                            grd.Cell(row, IPer).Text = 0
                            grd.Cell(row, CPer).Text = Val(itemDetais("CGST")).ToString
                            grd.Cell(row, SPer).Text = Val(itemDetais("SGST")).ToString
                            ' Flood cess applies only when all of these hold: the hard-coded
                            ' state, bill type "NONE" or "GSTR1 B2CS", and a rate above 5. When
                            ' any of them fails, FCPer keeps whatever value it held.
                            If cboState.Text = "Kerala - 32" Then
                                If cboBillType.Text = "NONE" Or cboBillType.Text = "GSTR1 B2CS" Then
                                    Dim Flood As Double = Val(itemDetais("IGST"))
                                    If Flood > 5 Then
                                        grd.Cell(row, FCPer).Text = FloodCessPer
                                    End If
                                End If

                            End If
                        Else
                            grd.Cell(row, IPer).Text = Val(itemDetais("IGST")).ToString
                            grd.Cell(row, CPer).Text = 0
                            grd.Cell(row, SPer).Text = 0
                            grd.Cell(row, FCPer).Text = 0
                        End If
                        grd.Cell(row, CSPer).Text = Val(itemDetais("Cess")).ToString
                        grd.Cell(row, CCPer).Text = Val(itemDetais("CCess")).ToString
                    End If
                Next
            End If
            Calculation(row)
        Next
        BillType()
    End Sub

    Private Sub grd_ComboDropDown(Sender As Object, e As FlexCell.Grid.ComboDropDownEventArgs) Handles grd.ComboDropDown
    End Sub

    ''' <summary>
    ''' The printer choice is saved immediately rather than at close, and it is the value GetWindow
    ''' restores.
    ''' </summary>
    Private Sub cboPrinter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPrinter.SelectedIndexChanged
        SaveSetting("RALVOVAN", "PurchaseWindow", "Printer", cboPrinter.Text)
    End Sub

    ''' <summary>
    ''' Stored as the Boolean's text, which GetWindow turns back into a Boolean with CBool.
    ''' </summary>
    Private Sub chkAutoPrint_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoPrint.CheckedChanged
        SaveSetting("RALVOVAN", "PurchaseWindow", "AutoPrint", chkAutoPrint.Checked)
    End Sub

    Private Sub lblPrinter_Click(sender As Object, e As EventArgs) Handles lblPrinter.Click

    End Sub
End Class
