' Handles printing, settings and barcode entry for the POS form. Each print path creates a print
' form, calls LoadWindow(Me, ...) so the form reads this POS screen, prints or previews, pumps
' messages with DoEvents, then disposes it. Scanned text flows from txtBatchCode_TextChanged into
' BachLoad. BachLoad fills the blank last row of grd from tblBatch joined to tblItemMaster, sets
' tax percentages, adds a new blank row and calls Calculation. In the grids, row 0 is the header
' and the last row is the entry row, so edit handlers only act on rows 1 to Rows-2. The isKOT flag
' decides whether grdKOT or grd is edited.
Imports FlexCell
Imports Microsoft.SqlServer
Imports System.io

Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

#Region "Print"
    ''' <summary>
    ''' Opens the design form for the chosen scheme as an MDI child of frmMain, using the form's
    ''' default instance rather than a new one. STANDARD and Thermal Print minimize this POS window;
    ''' Line Print leaves it as it is.
    ''' </summary>
    Private Sub btnPrintDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintDesign.Click
        ' The scheme is saved before the branches, so any text in the combo is stored even if it
        ' matches none of them.
        SetSettings("POS_CURRENT PRINTSCHEME", cboPrintScheme.Text)
        If cboPrintScheme.Text = "STANDARD" Then
            frmSTDPrint.MdiParent = frmMain
            frmSTDPrint.LoadWindow(Me, "STANDARD", "")
            frmSTDPrint.Show()
            frmSTDPrint.Activate()
            Me.WindowState = FormWindowState.Minimized
        End If
        If cboPrintScheme.Text = "Thermal Print" Then
            frmRollPrint.MdiParent = frmMain
            frmRollPrint.LoadWindow(Me, "Thermal Print", "")
            frmRollPrint.Show()
            frmRollPrint.Activate()
            Me.WindowState = FormWindowState.Minimized
        End If
        If cboPrintScheme.Text = "Line Print" Then
            frmLinePrint.MdiParent = frmMain
            frmLinePrint.LoadWindow(Me)
            frmLinePrint.Show()
            frmLinePrint.Activate()
        End If
    End Sub
    ''' <summary>
    ''' Works as an upsert: any row for the key is deleted and a new one inserted, which leaves one
    ''' row for the key when both statements succeed. An exception from either query is shown in a
    ''' message box and not rethrown.
    ''' </summary>
    Sub SetSettings(ByVal KeyName As String, ByVal KeyValue As String)
        Try
            obj.ExecuteQuery("DELETE FROM [tblSettings] WHERE [KeyName]='" & SqlEscape(KeyName) & "'")
            obj.ExecuteQuery("INSERT INTO [tblSettings]([KeyName],[KeyValue]) VALUES ('" & SqlEscape(KeyName) & "','" & SqlEscape(KeyValue) & "')")
        Catch s As Exception
            MsgBox(s.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a '...' SQL literal, e.g. it's becomes
    ''' it''s; Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlEscape(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Uses a fresh print form that is disposed after previewing, so the default instance opened by
    ''' the design button is left alone and the stored scheme does not change.
    ''' </summary>
    Private Sub PrintPreview(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        If cboPrintScheme.Text = "STANDARD" Then
            Dim STDPrint As New frmSTDPrint
            STDPrint.LoadWindow(Me, "STANDARD", "")
            STDPrint.PrintPreview()
            ' DoEvents lets queued window messages from the preview run before the form is
            ' disposed.
            System.Windows.Forms.Application.DoEvents()
            STDPrint.Dispose()
        End If
        If cboPrintScheme.Text = "Thermal Print" Then
            Dim RollPrint As New frmRollPrint
            RollPrint.LoadWindow(Me, "Thermal Print", "")
            RollPrint.PrintPreview()
            System.Windows.Forms.Application.DoEvents()
            RollPrint.Dispose()
        End If
        If cboPrintScheme.Text = "Line Print" Then
            MsgBox("Line Print has no Preview available")
        End If
    End Sub
    ''' <summary>
    ''' The KOTPrint flag only reaches the thermal form. STANDARD and Line Print ignore it, and a
    ''' scheme text matching none of the three prints nothing.
    ''' </summary>
    Sub Print(Optional ByVal KOTPrint As Boolean = False)
        If cboPrintScheme.Text = "Thermal Print" Then
            Dim RollPrint As New frmRollPrint
            RollPrint.LoadWindow(Me, "Thermal Print", "")
            RollPrint.Print(KOTPrint)
            System.Windows.Forms.Application.DoEvents()
            RollPrint.Dispose()
        End If
        If cboPrintScheme.Text = "STANDARD" Then
            Dim STDPrint As New frmSTDPrint
            STDPrint.LoadWindow(Me, "STANDARD", "")
            STDPrint.Print()
            System.Windows.Forms.Application.DoEvents()
            STDPrint.Dispose()
        End If
        If cboPrintScheme.Text = "Line Print" Then
            Dim linePrint As New frmLinePrint
            linePrint.LoadWindow(Me)
            linePrint.Print()
            System.Windows.Forms.Application.DoEvents()
            linePrint.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Prints through the thermal form with scheme "KOT", passing the selected KOT printer name as
    ''' the third LoadWindow argument. Any other cboPKPrintScheme value does nothing.
    ''' </summary>
    Sub PKPrint()
        If cboPKPrintScheme.Text = "KOT" Then
            Dim RollPrint As New frmRollPrint
            RollPrint.LoadWindow(Me, "KOT", cboKOTPrinter.Text)
            RollPrint.Print(False)
            System.Windows.Forms.Application.DoEvents()
            RollPrint.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' The button's handler shares the name Print with the sub above and calls it explicitly with
    ''' False. Nothing prints in KOT mode or when EditMode is off. Permission 5 on POS must also
    ''' pass.
    ''' </summary>
    Private Sub Print(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If isKOT Then
            Exit Sub
        End If
        If EditMode = True Then
            If CheckPermission("POS", 5, True) = False Then Exit Sub
            ' Val compares numerically, so a Tag of "250" and a Text of "250.00" match and the
            ' bill prints. Any difference means the displayed total has changed, and the user must
            ' save first.
            If Val(lblTotal.Tag) = Val(lblTotal.Text) Then
                Print(False)
            Else
                MsgBox("Bill Amount Changed;Please Save the Bill")
                Exit Sub
            End If
        End If
    End Sub
#End Region


#Region "KOT"
    ''' <summary>
    ''' Only the "Order Print" scheme is handled; any other KOT scheme text prints nothing.
    ''' </summary>
    Public Sub KOTPrint()
        If cboKOTPrintScheme.Text = "Order Print" Then
            Dim OrderPrint As New frmOrderPrint
            OrderPrint.LoadWindow(Me)
            OrderPrint.Print()
            System.Windows.Forms.Application.DoEvents()
            OrderPrint.Dispose()
        End If
    End Sub
#End Region

#Region "Window Settings"
    ''' <summary>
    ''' Each setting goes under the FullPOS key, with check boxes written as their Checked Boolean.
    ''' Any exception is swallowed, so settings before the failing call stay written and later ones
    ''' are skipped.
    ''' </summary>
    Sub SaveWindow()
        Try
            SetRegValue("FullPOS", "AutoPrint", chkAutoPrint.Checked)
            SetRegValue("FullPOS", "Printer", cboPrinter.Text)
            SetRegValue("FullPOS", "Copy", cboCopy.Text)
            SetRegValue("FullPOS", "ClosedBill", chkClosedBill.Checked)
            SetRegValue("FullPOS", "KOTAutoPrint", chkKOTAutoPrint.Checked)
            SetRegValue("FullPOS", "KOTPrinter", cboKOTPrinter.Text)

            SetRegValue("FullPOS", "SalesMan", cboSalesMan.Text)
            SetRegValue("FullPOS", "CodeSearch", chkCodeSearch.Checked)

            SetRegValue("FullPOS", "KOTCopy", cboKOTCopy.Text)
            SetRegValue("FullPOS", "BillCopytoKOT", chkBillCopytoKOT.Checked)

            SetRegValue("FullPOS", "Counter", cboCounter.Text)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reads the same keys SaveWindow writes. An empty value keeps the control's current value.
    ''' Check boxes get the string through VB's implicit String-to-Boolean conversion, e.g. "True".
    ''' A value that cannot convert throws, and the empty catch then skips every key after it.
    ''' </summary>
    Sub GetWindow()
        Dim KeyValue As String = ""
        Try
            KeyValue = GetRegValue("FullPOS", "AutoPrint")
            If KeyValue <> "" Then chkAutoPrint.Checked = KeyValue
            KeyValue = GetRegValue("FullPOS", "Printer")
            If KeyValue <> "" Then cboPrinter.Text = KeyValue
            KeyValue = GetRegValue("FullPOS", "Copy")
            If KeyValue <> "" Then cboCopy.Text = KeyValue
            KeyValue = GetRegValue("FullPOS", "ClosedBill")
            If KeyValue <> "" Then chkClosedBill.Checked = KeyValue
            KeyValue = GetRegValue("FullPOS", "KOTAutoPrint")
            If KeyValue <> "" Then chkKOTAutoPrint.Checked = KeyValue
            KeyValue = GetRegValue("FullPOS", "KOTPrinter")
            If KeyValue <> "" Then cboKOTPrinter.Text = KeyValue
            KeyValue = GetRegValue("FullPOS", "SalesMan")
            If KeyValue <> "" Then cboSalesMan.Text = KeyValue
            KeyValue = GetRegValue("FullPOS", "CodeSearch")
            If KeyValue <> "" Then chkCodeSearch.Checked = KeyValue
            KeyValue = GetRegValue("FullPOS", "KOTCopy")
            If KeyValue <> "" Then cboKOTCopy.Text = KeyValue
            KeyValue = GetRegValue("FullPOS", "BillCopytoKOT")
            If KeyValue <> "" Then chkBillCopytoKOT.Checked = KeyValue
            KeyValue = GetRegValue("FullPOS", "Counter")
            If KeyValue <> "" Then cboCounter.Text = KeyValue
        Catch ex As Exception
        End Try
    End Sub
 
#End Region

#Region "Grid"

  
    Private Sub HideMenuItem_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs)
        ' Hides the whole column under the active cell, not only that cell.
        grd.Column(grd.ActiveCell.Col).Visible = False

    End Sub
    Private Sub grd_MouseDoubleClick(ByVal sender As Object, _
                            ByVal e As System.Windows.Forms.MouseEventArgs) _
                            Handles grd.MouseDoubleClick
        ' Only a double-click in column 5 does anything. It opens the item master for the row's
        ' item ID, and an ID of 0 (blank or non-numeric cell) returns early.
        If grd.ActiveCell.Col = 5 Then

            Dim id As Integer = Val(grd.Cell(grd.ActiveCell.Row, IId).Text)
            If id = 0 Then Exit Sub
            frmItem.LoadWindow(True, id, True, Me)
            frmItem.MdiParent = frmMain
            frmItem.Show()
            frmItem.Activate()
        End If
    End Sub

    Private Sub cboTaxType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '//This Function Changes Tax when The tax type is changed
        Dim row As Integer
        ' Rows 1 to Rows-2 skip the header and the blank entry row.
        For row = 1 To grd.Rows - 2 Step 1
            ' "<NONE>" clears the tax percentages. For any other TaxType, each item is looked up
            ' again, but only GST rewrites the percentages; other types keep the current values
            ' and are just recalculated.
            If TaxType = "<NONE>" Then
                grd.Cell(row, CPer).Text = 0
                grd.Cell(row, SPer).Text = 0
                grd.Cell(row, IPer).Text = 0
                grd.Cell(row, CSPer).Text = 0
                grd.Cell(row, FCPer).Text = 0
                grd.Cell(row, TPer).Text = 0
            Else
                Dim dsItem As New DataSet
                ' The item ID passes through Val, so it enters the SQL as a number. If no item
                ' matches, the row's percentages stay as they were.
                Dim Sql As String = "SELECT [ItemCode],[ItemName],[MRP],[SRate],[PRate],[CRate],[SIncl],[PIncl],[IGST],[SGST],[CGST],[Cess],[CCess] FROM [tblItemMaster] WHERE  [tblItemMaster].[ItemID]=" & Val(grd.Cell(row, IId).Text)
                dsItem = obj.ExcuteSelectQuery(Sql)
                For Each dr As DataRow In dsItem.Tables(0).Rows
                    If TaxType = "GST" Then
                        grd.Cell(row, TPer).Text = dr.Item("IGST").ToString
                        ' If the customer state equals the company state, the rate is split into
                        ' CGST and SGST with IGST zero; otherwise it goes entirely to IGST. TPer
                        ' always holds the item's IGST as the total rate.
                        If cboState.Text = GCompanyState Then
                            grd.Cell(row, IPer).Text = 0
                            grd.Cell(row, CPer).Text = Val(dr.Item("CGST")).ToString
                            grd.Cell(row, SPer).Text = Val(dr.Item("SGST")).ToString
                        Else
                            grd.Cell(row, IPer).Text = Val(dr.Item("IGST")).ToString
                            grd.Cell(row, CPer).Text = 0
                            grd.Cell(row, SPer).Text = 0
                            grd.Cell(row, FCPer).Text = 0
                        End If
                        grd.Cell(row, CSPer).Text = Val(dr.Item("Cess")).ToString
                        grd.Cell(row, CCPer).Text = Val(dr.Item("CCess")).ToString
                    End If
                Next
            End If
            ' Each row is recalculated whichever branch ran. BillType runs once after the loop, on
            ' the final grid.
            Calculation(row)
        Next
        BillType()
    End Sub

    Private Sub cboTaxMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '//This Function Changes Tax Mode
        For row As Integer = 1 To grd.Rows - 2 Step 1
            ' Only recalculates; Calculation reads the tax mode, and no percentages are changed
            ' here.
            Calculation(row)
        Next
    End Sub

    Private Sub cboPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrinter.SelectedIndexChanged
        ' This write goes to VB's SaveSetting application store, separate from the FullPOS
        ' registry key that SaveWindow and GetWindow use for the printer.
        SaveSetting("RALVOVAN", "POSWindow", "Printer", cboPrinter.Text)
    End Sub
#End Region


#Region "Buttons"
    Private Sub txtItemCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemCode.KeyPress
        ' With code search off, every letter or digit opens a new search window seeded with that
        ' character and this form as the caller.
        If Char.IsLetterOrDigit(e.KeyChar) Then
            If chkCodeSearch.Checked = False Then
                Dim Frm As New frmItemSearch
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
                Frm.Activate()
                Frm.Search(e.KeyChar, Me, "POS")
            End If
        End If
    End Sub
    Private Sub btnPLUS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPLUS.Click
        If isKOT Then
            ' Rows > 2 means at least one item row exists besides the header and the entry row. In
            ' grdKOT, column 4 holds the quantity.
            If grdKOT.Rows > 2 Then
                If grdKOT.ActiveCell.Row > 0 And grdKOT.ActiveCell.Row < grdKOT.Rows - 1 Then
                    grdKOT.Cell(grdKOT.ActiveCell.Row, 4).Text = Val(grdKOT.Cell(grdKOT.ActiveCell.Row, 4).Text) + 1
                    Calculation(grdKOT.ActiveCell.Row)
                End If
            End If
        Else
            If grd.Rows > 2 Then
                If grd.ActiveCell.Row > 0 And grd.ActiveCell.Row < grd.Rows - 1 Then
                    ' With GKOTLock on, rows with a nonzero KOT value cannot be changed from this
                    ' button.
                    If GKOTLock Then
                        If Val(grd.Cell(grd.ActiveCell.Row, KOT).Text) <> 0 Then
                            Exit Sub
                        End If
                    End If
                    grd.Cell(grd.ActiveCell.Row, Qty).Text = Val(grd.Cell(grd.ActiveCell.Row, Qty).Text) + 1
                    Calculation(grd.ActiveCell.Row)
                End If
            End If
            ' In barcode mode, focus goes back to the scan box so the next scan can follow at
            ' once.
            If BarCode Then txtBatchCode.Focus()
        End If
        Try
            ' The key sound plays in the background, and any failure to play it is ignored.
            If GKeypadSound Then My.Computer.Audio.Play(Application.StartupPath & "\Audio\key.wav", AudioPlayMode.Background)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinus.Click
        If isKOT Then
            Dim row As Integer = grdKOT.ActiveCell.Row
            If grdKOT.Rows > 2 Then
                If row > 0 And row < grdKOT.Rows - 1 Then
                    ' Quantity never drops below 1 from this button; a row at 1 stays at 1 and
                    ' must be removed instead.
                    If Val(grdKOT.Cell(row, 4).Text) > 1 Then
                        grdKOT.Cell(row, 4).Text = Val(grdKOT.Cell(row, 4).Text) - 1
                        Calculation(row)
                    End If
                End If
            End If
        Else
            Dim row As Integer = grd.ActiveCell.Row
            If grd.Rows > 2 Then
                If row > 0 And row < grd.Rows - 1 Then
                    If Val(grd.Cell(row, Qty).Text) > 1 Then
                        ' The KOT lock is checked only once the quantity is above 1, so a locked
                        ' row at 1 also stays unchanged.
                        If GKOTLock Then
                            If Val(grd.Cell(row, KOT).Text) <> 0 Then
                                Exit Sub
                            End If
                        End If
                        grd.Cell(row, Qty).Text = Val(grd.Cell(row, Qty).Text) - 1
                        Calculation(row)
                    End If
                End If
            End If
            If BarCode Then txtBatchCode.Focus()
        End If

        Try
            If GKeypadSound Then My.Computer.Audio.Play(Application.StartupPath & "\Audio\key.wav", AudioPlayMode.Background)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If isKOT Then
            ' The range check alone keeps the header and the entry row from being deleted;
            ' Summation then retotals the KOT grid.
            If grdKOT.ActiveCell.Row > 0 And grdKOT.ActiveCell.Row < grdKOT.Rows - 1 Then
                grdKOT.Row(grdKOT.ActiveCell.Row).Delete()
                Summation()
            End If
        Else
            If grd.ActiveCell.Row > 0 And grd.ActiveCell.Row < grd.Rows - 1 Then
                If GKOTLock Then
                    If Val(grd.Cell(grd.ActiveCell.Row, KOT).Text) <> 0 Then
                        Exit Sub
                    End If
                End If
                ' The index is captured before deletion so the second display can remove the
                ' matching line after the grid has shifted up.
                Dim r As Integer = grd.ActiveCell.Row
                grd.Row(r).Delete()
                Summation()
                If GSecondDisplay Then
                    SecondDisplayRemove(r)
                End If

            End If
            If BarCode Then txtBatchCode.Focus()
        End If
        Try
            If GKeypadSound Then My.Computer.Audio.Play(Application.StartupPath & "\Audio\key.wav", AudioPlayMode.Background)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The event fires on every change to the text, so each keystroke runs a batch lookup. A row is
    ''' added as soon as the text equals a batch code.
    ''' </summary>
    Private Sub txtBatchCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBatchCode.TextChanged
   
        Dim isWeighmentMachine As Boolean
        Dim Wt As String = "1"
        Dim BatchCode As String = txtBatchCode.Text
        Dim ScannedCode As String = txtBatchCode.Text
        '==========================================
        'To ckech whether Weighment Code or Not
        'If The Length is 12. Then
        'First 3 Charaters 222 or 111 Means Weighment Code
        'Next 5 Charaters Item ID
        'The remaining Characters are the Quantity Value
        '==========================================
        If BatchCode.Length = 12 Then
            ' A 12-character code starting with 222 is a scale barcode. The batch code searched is
            ' the five characters from zero-based position 3, and the weight is positions 8-9 and
            ' 10-11 joined by a dot. For 222123456789 the code is 12345 and the weight is 67.89.
            If BatchCode.Substring(0, 3) = "222" Then
                isWeighmentMachine = True
                ScannedCode = BatchCode.Substring(3, 5)
                Wt = BatchCode.Substring(8, 2) + "." + BatchCode.Substring(10, 2)
            End If
            ' With the 111 prefix the four characters from position 8 are taken whole as the
            ' quantity, so 111123456789 gives code 12345 and quantity 6789.
            If BatchCode.Substring(0, 3) = "111" Then
                isWeighmentMachine = True
                ScannedCode = BatchCode.Substring(3, 5)
                Wt = BatchCode.Substring(8, 4)
            End If
        End If
        ' Only scale codes search by the extracted five characters and carry a quantity; every
        ' other text, including 12-character codes with other prefixes, is searched whole with
        ' quantity 1.
        If isWeighmentMachine Then
            BatchCode = ScannedCode
        End If
        BachLoad(BatchCode, isWeighmentMachine, Wt)
    End Sub

    ''' <summary>
    ''' In KOT mode, the batch code is turned into an item ID. If several rows match, the last one
    ''' wins, and no match leaves 0. The item is then loaded with ItemLoad. Otherwise the batch goes
    ''' to the bill grid with quantity 1.
    ''' </summary>
    Sub BatchSearchLoad(ByVal BatchCode As String)
        If isKOT Then
            Dim ItemID As Integer = 0
            Dim Sql As String = "SELECT [ItemID] FROM [tblBatch] WHERE [BatchCode]='" & SqlEscape(BatchCode) & "'"
            Dim dt As DataTable = obj.GetDataTable(Sql)
            For Each dr As DataRow In dt.Rows
                ItemID = dr.Item("ItemID").ToString
            Next
            ItemLoad(ItemID)
        Else
            BachLoad(BatchCode, False, "1")
        End If
    End Sub
    ''' <summary>
    ''' Each matching batch is written into the blank last row of grd. The row is then grown and
    ''' recalculated, and stock on hand is shown. No match leaves the grid and the text box
    ''' untouched.
    ''' </summary>
    Sub BachLoad(ByVal BatchCode As String, Optional ByVal WMFlag As Boolean = False, Optional ByVal Wt As String = "1")
        Dim Sql As String = "SELECT [tblBatch].[BatchId],[tblBatch].[BatchType],[tblBatch].[BatchCode],[tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblItemMaster].[HSNCode],[tblBatch].[PRate],[tblBatch].[SRate],[tblBatch].[MRP],[tblBatch].[CRate],[tblItemMaster].[SIncl] " & _
" ,[tblItemMaster].[IGST],[tblItemMaster].[CGST],[tblItemMaster].[SGST],[tblItemMaster].[Cess],[tblItemMaster].[CCess] FROM [tblBatch],[tblItemMaster] WHERE [tblBatch].[ItemID]=[tblItemMaster].[ItemID] AND [tblBatch].[BatchCode]='" & SqlEscape(BatchCode) & "'"
        Dim ds As DataSet = obj.ExcuteSelectQuery(Sql)
        For Each dr As DataRow In ds.Tables(0).Rows

            grd.Cell(grd.Rows - 1, BId).Text = dr.Item("BatchId").ToString
            grd.Cell(grd.Rows - 1, BCo).Text = dr.Item("BatchCode").ToString
            grd.Cell(grd.Rows - 1, IId).Text = dr.Item("ItemID").ToString
            grd.Cell(grd.Rows - 1, ICo).Text = dr.Item("ItemCode").ToString
            grd.Cell(grd.Rows - 1, INa).Text = dr.Item("ItemName").ToString
            grd.Cell(grd.Rows - 1, MRP).Text = dr.Item("MRP").ToString
            grd.Cell(grd.Rows - 1, prt).Text = dr.Item("PRate").ToString
            grd.Cell(grd.Rows - 1, Rat).Text = dr.Item("SRate").ToString
            grd.Cell(grd.Rows - 1, CRat).Text = dr.Item("CRate").ToString
            grd.Cell(grd.Rows - 1, taxInc).Text = dr.Item("SIncl").ToString
            grd.Cell(grd.Rows - 1, BCT).Text = dr.Item("BatchType").ToString
            grd.Cell(grd.Rows - 1, HSN).Text = dr.Item("HSNCode").ToString

            ' All percentages are zeroed first, so non-GST tax types end with zero tax. CSPer and
            ' CCPer are only written for GST.
            grd.Cell(grd.Rows - 1, IPer).Text = 0
            grd.Cell(grd.Rows - 1, CPer).Text = 0
            grd.Cell(grd.Rows - 1, SPer).Text = 0
            grd.Cell(grd.Rows - 1, FCPer).Text = 0
            grd.Cell(grd.Rows - 1, TPer).Text = 0
            If TaxType = "GST" Then
                grd.Cell(grd.Rows - 1, TPer).Text = dr.Item("IGST").ToString
                If cboState.Text = GCompanyState Then
                    grd.Cell(grd.Rows - 1, IPer).Text = 0
                    grd.Cell(grd.Rows - 1, CPer).Text = dr.Item("CGST").ToString
                    grd.Cell(grd.Rows - 1, SPer).Text = dr.Item("SGST").ToString
                ElseIf cboState.Text = "Kerala - 32" Then
                    ' Kerala Flood Cess
                    grd.Cell(grd.Rows - 1, IPer).Text = dr.Item("IGST").ToString
                    If cboBillType.Text = "NONE" Or cboBillType.Text = "GSTR1 B2CS" Then
                        ' For a Kerala customer IGST is set, and the flood cess only on NONE or
                        ' GSTR1 B2CS bills for items above 5 percent IGST. CGST and SGST
                        ' stay at zero from the reset.
                        Dim IGSTPer As Double = Val(dr.Item("IGST"))
                        If IGSTPer > 5 Then
                            grd.Cell(grd.Rows - 1, FCPer).Text = FloodCessPer
                        End If
                    End If
                Else
                    grd.Cell(grd.Rows - 1, CPer).Text = 0
                    grd.Cell(grd.Rows - 1, SPer).Text = 0
                    grd.Cell(grd.Rows - 1, FCPer).Text = 0
                    grd.Cell(grd.Rows - 1, IPer).Text = dr.Item("IGST").ToString
                End If

                grd.Cell(grd.Rows - 1, CSPer).Text = dr.Item("Cess").ToString
                grd.Cell(grd.Rows - 1, CCPer).Text = dr.Item("CCess").ToString
            End If

            ' The default quantity is 1. A scale code then overwrites it with Val(Wt), so "67.89"
            ' gives 67.89 and "6789" gives 6789. It also replaces the batch code cell with the
            ' extracted five-character code.
            grd.Cell(grd.Rows - 1, Qty).Text = 1
            ' Focus on the quantity cell makes the new row active, so the check below adds a fresh
            ' entry row.
            grd.Cell(grd.Rows - 1, Qty).SetFocus()
            If WMFlag Then
                grd.Cell(grd.Rows - 1, Qty).Text = Val(Wt)
                grd.Cell(grd.Rows - 1, BCo).Text = BatchCode
            End If
            Application.DoEvents()
            ' A new blank row is added only while the active cell is on the last row. Once added,
            ' Rows-2 is the row just filled, and that row is recalculated.
            If grd.ActiveCell.Row = grd.Rows - 1 Then
                grd.Rows = grd.Rows + 1
            End If
            Calculation(grd.Rows - 2)

            ' Stock on hand is the sum of QtyIN minus QtyOut over all stock history for this batch
            ' code.
            lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [BatchCode]='" & SqlEscape(BatchCode) & "'")
            ' Clearing the box raises TextChanged again, so the scan box is ready for the next
            ' code.
            txtBatchCode.Text = ""
        Next
    End Sub


    ''' <summary>
    ''' The digit and dot buttons share one handler, which appends the button's caption to whatever
    ''' control Ctrl currently refers to.
    ''' </summary>
    Private Sub btnCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndot.Click, btn0.Click, btn9.Click, btn8.Click, btn7.Click, btn6.Click, btn5.Click, btn4.Click, btn3.Click, btn2.Click, btn1.Click
        Dim btn As Button = CType(sender, Button)
        Ctrl.Text = Ctrl.Text & btn.Text
    End Sub
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Clears the whole text of the control Ctrl refers to, not just the last character.
        Ctrl.Text = ""
    End Sub
#End Region

End Class
