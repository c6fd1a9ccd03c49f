' Runs the sales form's printing, its saved print preferences, and item entry in the grid. Text
' typed or scanned into grid column 2 is parsed in grd_CellChange and passed to BachLoad, which
' fills the active row from the batch and item tables, applies tax rates by tax type and state,
' recalculates the row and keeps a blank row at the bottom. Tax-type, tax-mode and state changes
' re-derive rates or column visibility, and the first two call Calculation for rows 1 to grd.Rows
' - 2, since row 0 is the header and the last row stays empty for entry. Invoice navigation keeps
' RowIndex, RefId and EditMode in step with the invoice list dt before calling LoadData, and
' flgLoad is shared with the change handler so code-made cell writes are not parsed again.
Imports FlexCell
Imports BarcodeLib

Partial Public Class frmSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the print form from the exact text of cboPrintScheme; any other text does nothing.
    ''' Each print form is built, loaded from this form, used once and disposed.
    ''' </summary>
    Private Sub PrintPreview(sender As Object, e As EventArgs) Handles PrintPreviewToolStripButton.Click
        If cboPrintScheme.Text = "Thermal Print" Then
            Dim x As New frmRollPrint
            x.LoadWindow(Me, "Thermal Print", "")
            x.PrintPreview()
            ' DoEvents lets queued window messages run before the print form is disposed.
            System.Windows.Forms.Application.DoEvents()
            x.Dispose()
        End If
        If cboPrintScheme.Text = "STANDARD" Then
            Dim x As New frmSTDPrint
            x.LoadWindow(Me, "STANDARD", "")
            x.PrintPreview()
            System.Windows.Forms.Application.DoEvents()
            x.Dispose()
        End If
        If cboPrintScheme.Text = "Line Print" Then
            ' Line Print can only print directly, so the preview button just reports that.
            MsgBox("Line Print has no Preview available")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors PrintPreview but prints. The Line Print form is loaded with only this form, without
    ''' a scheme name.
    ''' </summary>
    Private Sub Print(sender As Object, e As EventArgs) Handles PrintToolStripButton.Click
        If cboPrintScheme.Text = "Thermal Print" Then
            Dim x As New frmRollPrint
            x.LoadWindow(Me, "Thermal Print", "")
            x.Print(False)
            System.Windows.Forms.Application.DoEvents()
            x.Dispose()
        End If
        If cboPrintScheme.Text = "STANDARD" Then
            Dim x As New frmSTDPrint
            x.LoadWindow(Me, "STANDARD", "")
            x.Print()
            System.Windows.Forms.Application.DoEvents()
            x.Dispose()
        End If
        If cboPrintScheme.Text = "Line Print" Then
            Dim x As New frmLinePrint
            x.LoadWindow(Me)
            x.Print()
            System.Windows.Forms.Application.DoEvents()
            x.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Stores the auto-print and preview flags and the printer name under section "SalesWindow" of
    ''' the "RALVOVAN" application settings. Booleans are saved as their text, such as "True", which
    ''' GetWindow turns back with CBool.
    ''' </summary>
    Public Sub SaveWindow()
        Try
            SaveSetting("RALVOVAN", "SalesWindow", "AutoPrint", chkAutoPrint.Checked)
            SaveSetting("RALVOVAN", "SalesWindow", "PrintPreview", chkPrintPreview.Checked)
            SaveSetting("RALVOVAN", "SalesWindow", "Printer", cboPrinter.Text)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' An empty value means the key was never saved, so the control keeps its designer default. Any
    ''' exception, such as CBool meeting text it cannot convert, is swallowed, and the settings
    ''' after that point are left unread.
    ''' </summary>
    Public Sub GetWindow()
        Dim strBuffer As String = ""
        Try
            strBuffer = GetSetting("RALVOVAN", "SalesWindow", "AutoPrint", "")
            If strBuffer <> "" Then chkAutoPrint.Checked = CBool(strBuffer)
            strBuffer = GetSetting("RALVOVAN", "SalesWindow", "PrintPreview", "")
            If strBuffer <> "" Then chkPrintPreview.Checked = CBool(strBuffer)
            strBuffer = GetSetting("RALVOVAN", "SalesWindow", "Printer", "")
            If strBuffer <> "" Then cboPrinter.Text = strBuffer

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ResetMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetMenuItem.Click
        Try

        Catch ex As Exception
        End Try
    End Sub

    Private Sub grd_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseClick

    End Sub

    Private Sub HideMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Hides whichever grid column holds the active cell.
        grd.Column(grd.ActiveCell.Col).Visible = False
    End Sub


    Private Sub grd_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseDoubleClick
        ' Only a double-click in grid column 5 opens the item. The row's item id comes from the
        ' IId column, and Val gives 0 for an empty row, which stops before a form opens.
        If grd.ActiveCell.Col = 5 Then
            Dim ItemId As Integer
            ItemId = Val(grd.Cell(grd.ActiveCell.Row, IId).Text)
            If ItemId = 0 Then Exit Sub
            ' Opens frmItem for that item as an MDI child of frmMain, passing this form along with
            ' the id.
            frmItem.LoadWindow(True, ItemId, True, Me)
            frmItem.MdiParent = frmMain
            frmItem.Show()
            frmItem.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds every data row's tax percentages from tblItemMaster for the new tax type, then
    ''' recalculates each row and calls BillType. Unlike cboTaxType_SelectedIndexChanged_1, it
    ''' applies the flood cess, leaves TPer untouched, and for "&lt;NONE&gt;" clears FCPer instead
    ''' of CCPer.
    ''' </summary>
    Private Sub cboTaxType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        For i = 1 To grd.Rows - 2

            If cboTaxType.Text = "<NONE>" Then
                grd.Cell(i, frmSales.CPer).Text = 0
                grd.Cell(i, frmSales.SPer).Text = 0
                grd.Cell(i, IPer).Text = 0
                grd.Cell(i, CSPer).Text = 0
                grd.Cell(i, FCPer).Text = 0
            Else
                Dim ds As New DataSet()
                ' A row with no item gives ItemID=0 here. If that matches no item, the loop below
                ' skips the row and it keeps its old rates before being recalculated.
                Dim SQLstring As String = "SELECT [ItemCode],[ItemName],[MRP],[SRate],[PRate],[CRate],[SIncl],[PIncl],[IGST],[SGST],[CGST],[Cess],[CCess]  FROM [tblItemMaster] WHERE  [tblItemMaster].[ItemID]=" & Val(grd.Cell(i, IId).Text)
                ds = obj.ExcuteSelectQuery(SQLstring)
                For Each DataRow As DataRow In ds.Tables(0).Rows
                    If cboTaxType.Text = "GST" Then
                        ' Same state as the company: CGST plus SGST and no IGST. Any other state:
                        ' IGST alone, with no flood cess.
                        If cboState.Text = GCompanyState Then
                            grd.Cell(i, IPer).Text = 0
                            grd.Cell(i, frmSales.CPer).Text = Val(DataRow("CGST")).ToString
                            grd.Cell(i, frmSales.SPer).Text = Val(DataRow("SGST")).ToString
                            If cboState.Text = "Kerala - 32" Then
                                If cboBillType.Text = "NONE" Or cboBillType.Text = "GSTR1 B2CS" Then
                                    Dim IPerVal As Double = Val(DataRow("IGST"))
                                    ' FloodCessPer is added only for "Kerala - 32", bill type
                                    ' "NONE" or "GSTR1 B2CS", and an item IGST above 5. For
                                    ' example, IGST 12 gets it and IGST 5 does not.
                                    If IPerVal > 5 Then grd.Cell(i, FCPer).Text = FloodCessPer
                                End If
                            End If
                        Else
                            grd.Cell(i, IPer).Text = Val(DataRow("IGST")).ToString
                            grd.Cell(i, frmSales.CPer).Text = 0
                            grd.Cell(i, frmSales.SPer).Text = 0
                            grd.Cell(i, FCPer).Text = 0
                        End If
                        grd.Cell(i, CSPer).Text = Val(DataRow("Cess")).ToString
                        grd.Cell(i, CCPer).Text = Val(DataRow("CCess")).ToString
                    End If
                Next
            End If
            Calculation(i)
        Next
        BillType()
    End Sub

    ''' <summary>
    ''' A tax-mode change needs no new rates, so it only recalculates each data row.
    ''' </summary>
    Private Sub cboTaxMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        For i = 1 To grd.Rows - 2
            Calculation(i)
        Next
    End Sub

    Private Sub gbxPrintDesign_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbxPrintDesign.Enter

    End Sub

    ''' <summary>
    ''' Skips the header row and any change made while flgLoad is set, so cell text written by code
    ''' below does not come back through here.
    ''' </summary>
    Private Sub grd_CellChange(ByVal Sender As Object, ByVal e As FlexCell.Grid.CellChangeEventArgs) Handles grd.CellChange
        If e.Row = 0 Then Exit Sub
        If flgLoad Then Exit Sub
        If e.Col = 2 Then
            Dim s As String = grd.Cell(e.Row, BCo).Text
            Dim w As String = "1"
            Dim b As String = grd.Cell(e.Row, BCo).Text
            Dim isWMRP As Boolean
            ' A 12-character code that starts with a 3-character prefix carries a 4-character
            ' batch code at positions 3 to 6 and a quantity after it. With the weight prefix,
            ' characters 7 and 8 are the whole part and 9 to 11 the decimals: "PPP" & "1234" &
            ' "01250" gives batch "1234" and weight "01.250", which Val reads as 1.25.
            If s.Length = 12 Then
                If s.Substring(0, 3) = GWeightPrefix Then
                    isWMRP = True
                    b = s.Substring(3, 4)
                    w = s.Substring(7, 2) & "." & s.Substring(9, 3)
                    flgLoad = True
                    ' The cell is rewritten to the bare 4-character batch code under flgLoad, so
                    ' it does not fire a second parse.
                    grd.Cell(e.Row, BCo).Text = b
                    flgLoad = False
                    BachLoad(b, isWMRP, w)
                End If
                If s.Substring(0, 3) = GPcsPrefix Then
                    isWMRP = True
                    b = s.Substring(3, 4)
                    ' With the pieces prefix, the last five characters are a count: "00003" gives
                    ' a quantity of 3.
                    w = s.Substring(7, 5)
                    flgLoad = True
                    grd.Cell(e.Row, BCo).Text = b
                    flgLoad = False
                    BachLoad(b, isWMRP, w)
                End If
            End If

            If s.Length > 12 Then
                ' A longer code that starts with the 2-character QR prefix holds several segments.
                ' Each prefix is swapped for a space, the leading space is dropped, and the rest
                ' is split on spaces.
                If s.Substring(0, 2) = GQRPrefix Then
                    isWMRP = True
                    s = s.Replace(GQRPrefix, " ")
                    s = s.Substring(1, s.Length - 1)
                    For Each a As String In s.Split(" "c)
                        s = a
                        ' A segment that matches neither prefix keeps b and w from the segment
                        ' before it, so that batch is loaded again.
                        If s.Substring(0, 3) = GWeightPrefix Then
                            b = s.Substring(3, 4)
                            w = s.Substring(7, 2) & "." & s.Substring(9, 3)
                        End If
                        If s.Substring(0, 3) = GPcsPrefix Then
                            b = s.Substring(3, 4)
                            w = s.Substring(7, 5)
                        End If
                        flgLoad = True
                        ' Each segment goes to whatever row is active at that moment. BachLoad
                        ' ends by focusing the empty last row, so successive segments are meant to
                        ' fill new rows.
                        grd.Cell(grd.ActiveCell.Row, BCo).Text = b
                        flgLoad = False
                        BachLoad(b, isWMRP, w)
                    Next
                End If
            End If
            ' Text that matched no barcode layout is taken as a plain batch code with a quantity
            ' of 1.
            If Not isWMRP Then BachLoad(s, isWMRP, w)
        End If
    End Sub

    Public Sub BatchSearchLoad(ByVal BatchCode As String)
        ' Writes the cell without setting flgLoad, so grd_CellChange can treat the text like typed
        ' input and load the batch when BCo is the column it watches.
        grd.Cell(grd.ActiveCell.Row, BCo).Text = BatchCode
    End Sub

    ''' <summary>
    ''' Applies a chosen batch's rate, MRP and expiry to the given row. Rate and MRP are written
    ''' only when MultipleBatchRate is set, and expiry only when GExpiry is set. The row is
    ''' recalculated either way, and the stock figure goes to lblSOH.
    ''' </summary>
    Public Sub BatchRateLoad(ByVal _SRate As Double, ByVal _MRP As Double, ByVal _SOH As Double, ByVal _index As Integer, ByVal _ExpDate As String)
        If MultipleBatchRate Then grd.Cell(_index, Rat).Text = _SRate
        If MultipleBatchRate Then grd.Cell(_index, MRP).Text = _MRP
        If GExpiry Then grd.Cell(_index, EXD).Text = _ExpDate
        lblSOH.Text = _SOH
        Calculation(_index)
    End Sub

    ''' <summary>
    ''' Looks up the batch and its item by batch code, with quotes doubled for the SQL text. Each
    ''' matching row overwrites the active grid row, and no match leaves the grid unchanged and
    ''' rowid at 0.
    ''' </summary>
    Public Sub BachLoad(ByVal BatchCode As String, Optional ByVal WMFlag As Boolean = False, Optional ByVal Wt As String = "1")
        Dim ds As New DataSet()
        Dim rowid As Integer
        Dim ExpVal As String = ""
        Dim SQLstring As String = "SELECT [tblBatch].[BatchId],[tblBatch].[BatchType],[tblBatch].[BatchCode],[tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblItemMaster].[HSNCode],[tblBatch].[PRate],[tblBatch].[SRate],[tblBatch].[MRP],[tblBatch].[CRate],[tblBatch].[ExpDate],[tblItemMaster].[SIncl] " & _
                                  " ,[tblItemMaster].[IGST],[tblItemMaster].[CGST],[tblItemMaster].[SGST],[tblItemMaster].[Cess],[tblItemMaster].[CCess],[tblItemMaster].[Description],[tblItemMaster].[Expiry] " & _
                                  "FROM [tblBatch],[tblItemMaster] " & _
                                  "WHERE [tblBatch].[ItemID]=[tblItemMaster].[ItemID] AND [tblBatch].[BatchCode]='" & Replace(BatchCode, "'", "''") & "'"
        ds = obj.ExcuteSelectQuery(SQLstring)

        For Each DataRow As DataRow In ds.Tables(0).Rows
            grd.Cell(grd.ActiveCell.Row, BId).Text = DataRow("BatchId").ToString
            grd.Cell(grd.ActiveCell.Row, IId).Text = DataRow("ItemID").ToString
            grd.Cell(grd.ActiveCell.Row, ICo).Text = DataRow("ItemCode").ToString
            grd.Cell(grd.ActiveCell.Row, INa).Text = DataRow("ItemName").ToString
            grd.Cell(grd.ActiveCell.Row, MRP).Text = DataRow("MRP").ToString
            grd.Cell(grd.ActiveCell.Row, prt).Text = DataRow("PRate").ToString
            grd.Cell(grd.ActiveCell.Row, Rat).Text = DataRow("SRate").ToString
            grd.Cell(grd.ActiveCell.Row, CRat).Text = DataRow("CRate").ToString
            grd.Cell(grd.ActiveCell.Row, taxInc).Text = DataRow("SIncl").ToString
            grd.Cell(grd.ActiveCell.Row, BCT).Text = DataRow("BatchType").ToString
            grd.Cell(grd.ActiveCell.Row, HSN).Text = DataRow("HSNCode").ToString
            grd.Cell(grd.ActiveCell.Row, frmSales.Des).Text = DataRow("Description").ToString
            grd.Cell(grd.ActiveCell.Row, frmSales.Exp).Text = DataRow("Expiry").ToString

            ' All tax percentages are cleared first, so a tax type other than "GST" leaves the row
            ' tax-free.
            grd.Cell(grd.ActiveCell.Row, frmSales.IPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, frmSales.CPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, frmSales.SPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, FCPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, CSPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, CCPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, TPer).Text = 0
            If cboTaxType.Text = "GST" Then
                ' TPer holds the item's full IGST rate in both branches. The split into CGST and
                ' SGST, or IGST alone, depends on whether the party's state equals the company
                ' state.
                grd.Cell(grd.ActiveCell.Row, TPer).Text = DataRow("IGST").ToString
                If cboState.Text = GCompanyState Then
                    grd.Cell(grd.ActiveCell.Row, IPer).Text = 0
                    grd.Cell(grd.ActiveCell.Row, frmSales.CPer).Text = DataRow("CGST").ToString
                    grd.Cell(grd.ActiveCell.Row, frmSales.SPer).Text = DataRow("SGST").ToString
                    If cboState.Text = "Kerala - 32" Then
                        If cboBillType.Text = "NONE" Or cboBillType.Text = "GSTR1 B2CS" Then
                            Dim IPerVal As Double = Val(DataRow("IGST"))
                            ' The flood cess uses the same rule as in
                            ' cboTaxType_SelectedIndexChanged: Kerala, bill type NONE or B2CS, and
                            ' item IGST above 5.
                            If IPerVal > 5 Then grd.Cell(grd.ActiveCell.Row, FCPer).Text = FloodCessPer
                        End If
                    End If
                Else
                    grd.Cell(grd.ActiveCell.Row, frmSales.IPer).Text = DataRow("IGST").ToString
                    grd.Cell(grd.ActiveCell.Row, frmSales.CPer).Text = 0
                    grd.Cell(grd.ActiveCell.Row, frmSales.SPer).Text = 0
                    grd.Cell(grd.ActiveCell.Row, FCPer).Text = 0
                End If
                grd.Cell(grd.ActiveCell.Row, CSPer).Text = DataRow("Cess").ToString
                grd.Cell(grd.ActiveCell.Row, CCPer).Text = DataRow("CCess").ToString
            End If

            If GExpiry Then ExpVal = DataRow("ExpDate").ToString
            ' The quantity defaults to 1. Barcode loads replace it with the parsed weight or
            ' count, and the batch code cell is set again to the short code.
            grd.Cell(grd.ActiveCell.Row, Qty).Text = 1
            rowid = grd.ActiveCell.Row
            If WMFlag Then
                grd.Cell(grd.ActiveCell.Row, Qty).Text = Val(Wt)
                grd.Cell(grd.ActiveCell.Row, BCo).Text = BatchCode
            End If
            ' Adds a row when the active row is the last one, so the grid always ends in an empty
            ' entry row.
            If grd.ActiveCell.Row = grd.Rows - 1 Then grd.Rows = grd.Rows + 1
            Calculation(grd.ActiveCell.Row)
            ' Stock on hand is the total QtyIN minus the total QtyOut over this batch code's
            ' history.
            lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [BatchCode]='" & Replace(BatchCode, "'", "''") & "'")
        Next
        ' Focuses the serial-number cell of the empty last row, so entry continues below, but only
        ' when a batch was found.
        If rowid > 0 Then grd.Cell(grd.Rows - 1, SNo).SetFocus()

        If MultipleBatchRate Or GExpiry Then
            Dim Rate As String = ""
            Dim ExpCol As String = ""
            If MultipleBatchRate Then Rate = ",[SRate],[MRP]"
            If GExpiry Then ExpCol = ",[ExpDate]"
            ' Groups stock history by batch and, where enabled, by rate, MRP and expiry. Each
            ' distinct combination becomes one row: history at rates 100 and 110 gives two rows,
            ' and the picker opens.
            SQLstring = "SELECT [BatchId],[BatchCode]" & Rate & ExpCol & ",(SUM([QtyIN])-SUM([QtyOut])) AS [SOH]  FROM [tblStockHistory] WHERE [BatchCode]='" & Replace(BatchCode, "'", "''") & "' GROUP BY [BatchId],[BatchCode]" & Rate & ExpCol
            Dim dtBRate As DataTable = obj.GetDataTable(SQLstring)
            If dtBRate.Rows.Count > 1 Then
                ' frmBatchRate is given this form and the row to fill, then shown as a sibling MDI
                ' child. BatchRateLoad takes the same kind of row index and applies a chosen
                ' batch's values.
                frmBatchRate.Search(Me, rowid)
                frmBatchRate.LoadWindow(BatchCode)
                frmBatchRate.MdiParent = Me.MdiParent
                frmBatchRate.Show()
            Else
                ' With a single combination, the expiry read in the loop is written directly.
                If GExpiry Then grd.Cell(rowid, EXD).Text = ExpVal
            End If
        End If

    End Sub

    Private Sub txtEVchID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEVchID.TextChanged
        LoadData(txtEVchID.Text)
    End Sub

    Private Sub cboPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrinter.SelectedIndexChanged
        ' The printer choice is saved as soon as it changes, as well as in SaveWindow.
        SaveSetting("RALVOVAN", "SalesWindow", "Printer", cboPrinter.Text)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click

        ' EditMode is False only on the last invoice in dt, and True when stepping back from it.
        ' It is worked out again after the move.
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If

        If RowIndex > 0 Then
            RowIndex = RowIndex - 1
            ' Column 1 of dt is the invoice number shown in txt, and column 0 is the id kept in
            ' Tag, RefId and passed to LoadData.
            txt.Text = Me.dt.Rows(RowIndex).Item(1).ToString()
            txt.Tag = Me.dt.Rows(RowIndex).Item(0).ToString()
            RefId = Val(txt.Tag)
            LoadData(txt.Tag)
        End If

        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
        DNP = False
        SOP = False
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' Moves forward until the last invoice. For example, with 5 invoices, reaching RowIndex 4
        ' sets EditMode to False.
        If RowIndex < dt.Rows.Count - 1 Then
            RowIndex = RowIndex + 1
            txt.Text = Me.dt.Rows(RowIndex).Item(1).ToString()
            txt.Tag = Me.dt.Rows(RowIndex).Item(0).ToString()
            RefId = Val(txt.Tag)
            LoadData(txt.Tag)
        End If

        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
        DNP = False
        SOP = False
    End Sub

    Private Sub cboState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboState.SelectedIndexChanged
        ' For the company's own state the grid shows the CGST and SGST columns and hides IGST, and
        ' the reverse for any other state. The flood cess amount column is shown only for "Kerala
        ' - 32".
        If cboState.Text = GCompanyState Then
            grd.Column(frmSales.CPer).Visible = True
            grd.Column(frmSales.CAmt).Visible = True
            grd.Column(frmSales.SPer).Visible = True
            grd.Column(frmSales.SAmt).Visible = True
            grd.Column(frmSales.IPer).Visible = False
            grd.Column(frmSales.IAmt).Visible = False
        Else
            grd.Column(frmSales.CPer).Visible = False
            grd.Column(frmSales.CAmt).Visible = False
            grd.Column(frmSales.SPer).Visible = False
            grd.Column(frmSales.SAmt).Visible = False
            grd.Column(frmSales.IPer).Visible = True
            grd.Column(frmSales.IAmt).Visible = True
        End If
        If cboState.Text = "Kerala - 32" Then
            grd.Column(FCAmt).Visible = True
        Else
            grd.Column(FCAmt).Visible = False
        End If
    End Sub

    Private Sub txtMobileNo_KeyUp(sender As Object, e As KeyEventArgs) Handles txtMobileNo.KeyUp
        If txtMobileNo.Text.Trim = "" Then Exit Sub
        ' Waits until at least 9 characters are typed before querying the ledger by mobile number.
        ' If several ledgers match, the last one read sets cboParty.
        If txtMobileNo.Text.Length < 9 Then Exit Sub
        Dim dtLed As DataTable = obj.GetDataTable("SELECT [LedgerID],[LedgerName],[AliasName] FROM [tblLedger] WHERE [MobileNo]='" & Replace(txtMobileNo.Text, "'", "''") & "'")
        For Each DataRow As DataRow In dtLed.Rows
            cboParty.Text = DataRow("LedgerName").ToString
        Next
    End Sub

    Private Sub txt_KeyDown(sender As Object, e As KeyEventArgs) Handles txt.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim FoundId, Index As Integer
            FoundId = 0
            Index = 0
            ' Searches the invoice list by invoice number, ignoring case. Index counts the rows
            ' passed, so RowIndex lines up with the Prev and Next buttons.
            For Each DataRow As DataRow In dt.Rows
                If DataRow("InvNo").ToString.ToUpper = txt.Text.ToUpper Then
                    FoundId = DataRow("InvId")
                    Exit For
                End If
                Index = Index + 1
            Next
            ' An id of 0 means not found, so nothing loads. Unlike the navigation buttons, a match
            ' always sets EditMode to True, even on the last invoice.
            If FoundId <> 0 Then
                RowIndex = Index
                EditMode = True
                RefId = FoundId
                LoadData(FoundId)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the handler attached to cboTaxType. For "&lt;NONE&gt;" it clears CGST, SGST, IGST,
    ''' both cess rates and TPer. For "GST" it sets TPer to the item's IGST and splits it by state
    ''' like BachLoad, without the flood cess, and then each row is recalculated and BillType is
    ''' called.
    ''' </summary>
    Private Sub cboTaxType_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles cboTaxType.SelectedIndexChanged
        Dim i As Integer
        For i = 1 To grd.Rows - 2

            If cboTaxType.Text = "<NONE>" Then
                grd.Cell(i, CPer).Text = 0
                grd.Cell(i, SPer).Text = 0
                grd.Cell(i, IPer).Text = 0
                grd.Cell(i, CSPer).Text = 0
                grd.Cell(i, CCPer).Text = 0
                grd.Cell(i, TPer).Text = 0
            Else
                Dim Sql As String = "SELECT [IGST],[SGST],[CGST],[Cess],[CCess] " & _
                                "FROM [tblItemMaster] " & _
                                "WHERE [tblItemMaster].[ItemID]=" & Val(grd.Cell(i, IId).Text)
                ' The local dt here is a DataSet and hides the form's invoice list dt inside this
                ' method.
                Dim dt As DataSet = obj.ExcuteSelectQuery(Sql)
                For Each dr As DataRow In dt.Tables(0).Rows
                    If cboTaxType.Text = "GST" Then
                        grd.Cell(i, TPer).Text = Val(dr("IGST")).ToString
                        If cboState.Text = GCompanyState Then
                            grd.Cell(i, IPer).Text = 0
                            grd.Cell(i, CPer).Text = Val(dr("CGST")).ToString
                            grd.Cell(i, SPer).Text = Val(dr("SGST")).ToString
                        Else
                            grd.Cell(i, IPer).Text = Val(dr("IGST")).ToString
                            grd.Cell(i, CPer).Text = 0
                            grd.Cell(i, SPer).Text = 0
                        End If
                        grd.Cell(i, CSPer).Text = Val(dr("Cess")).ToString
                        grd.Cell(i, CCPer).Text = Val(dr("CCess")).ToString
                    End If
                Next

            End If
            Calculation(i)
        Next
        BillType()
    End Sub

    ''' <summary>
    ''' The worker thread only posts the call and returns, so AccessControl runs once the window's
    ''' message loop handles it.
    ''' </summary>
    Private Sub bw_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        ' Posted to the window's thread: under Mono InvokeRequired stays False until Load has
        ' returned, so AccessControl's own check would let it run here, beside the window's queries.
        BeginInvoke(New System.Windows.Forms.MethodInvoker(AddressOf AccessControl))
    End Sub

End Class
