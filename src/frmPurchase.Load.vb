' Loads the purchase form: it fills the combo boxes from the installed printers and from database
' lookups, sets defaults, then calls Bind, NewEntry and, in edit mode, LoadData for the voucher in
' RefID. Bind reads the existing vouchers of the current VchType and adds a row for the next
' voucher, which becomes the current one. LoadData clears the form through NewEntry, copies the
' saved header into the labels and text boxes, and writes the saved lines into the grid from row 1
' down. Money amounts go through Val and are shown with two decimals.
Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

    Public WithEvents lblCessAmt As System.Windows.Forms.Label
    Public WithEvents lblIGSTAmt As System.Windows.Forms.Label
    Public WithEvents lblSGSTAmt As System.Windows.Forms.Label
    Public WithEvents lblCGSTAmt As System.Windows.Forms.Label
    Public WithEvents cboPrinter As System.Windows.Forms.ComboBox
    Public WithEvents lblPrinter As System.Windows.Forms.Label
    Public WithEvents lblFloodCessAmt As System.Windows.Forms.Label
    Public WithEvents chkAutoPrint As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Both key checks run one after the other, so Escape and F2 are handled on their own; Save
    ''' gets the KeyEventArgs as its event argument.
    ''' </summary>
    Private Sub frmPurchase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F2 Then Save(sender, e)
    End Sub

    ''' <summary>
    ''' The state and bill type are set before the lookups fill, and Bind runs before NewEntry, so
    ''' the new voucher number is ready when the form is reset.
    ''' </summary>
    Private Sub frmPurchase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboState.Text = GCompanyState
        cboBillType.Text = "NONE"
        ' If listing the printers fails, the empty Catch keeps the printers added so far and the
        ' rest of the load still runs.
        Try
            For Each strPrinter As String In Printing.PrinterSettings.InstalledPrinters
                cboPrinter.Items.Add(strPrinter)
            Next
        Catch ex As Exception

        End Try

        SetWindow()
        ' The item-code list in grid column 2 is filled only when AdvancedSearch is False.
        If AdvancedSearch = False Then FillItemData(grd.ComboBox(2), "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'", True)
        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='SALES MAN'", True)
        FillItemData(cboParty, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='SUPPLIER'", False)
        ' The payment mode starts on the first entry and the tax type on the second.
        cboMOP.SelectedIndex = 0
        cboTaxType.SelectedIndex = 1
        Bind()
        NewEntry()
        ' LoadData calls NewEntry again itself, so an edited voucher starts from a cleared form.
        If EditMode Then LoadData(RefID)
    End Sub

#Region " Data Bind "
    Public Sub Bind()
        ' Single quotes in VchType are doubled so the value stays inside the SQL string.
        Dim strSQL As String = "SELECT [VchID],[VchNo] FROM [tblPurchase] WHERE [VchType]='" & Replace(VchType, "'", "''") & "' ORDER BY [VchID]"
        dt = obj.GetDataTable(strSQL)
        ' A row with the next VchID and voucher number is added after the saved vouchers, so the
        ' last row of dt is always the new voucher.
        Dim row As DataRow = dt.NewRow
        row("VchID") = obj.GetMaxID("VchID", "tblPurchase")
        row("VchNo") = obj.GetVchID("AN", "tblPurchase", VchType)
        dt.Rows.Add(row)
        ' With three saved vouchers dt has four rows: txt shows the VchNo of row 3, Tag holds its
        ' VchID, and RowIndex becomes 3.
        txt.Text = dt.Rows(dt.Rows.Count - 1).Item(1).ToString()
        txt.Tag = dt.Rows(dt.Rows.Count - 1).Item(0).ToString()
        RowIndex = dt.Rows.Count - 1

    End Sub

    Public Sub LoadData(ByVal VchID As Integer)
        NewEntry()
        ' VchID is an Integer, so it is put into the SQL without quotes.
        Dim strSQL As String = "SELECT [VchID],[VchNo],[VchType],[VchDate],[LedgerID],[Party],[Qty],[Free],[State],[BillType],[OtherExp],[GrossAmt],[Amount],[MOP],[CGSTAmt],[SGSTAmt],[IGSTAmt],[CessAmt],[FloodCessAmt],[TaxAmt],[Free],[TaxType],[ItemDiscount],[NetAmt],[Narration],[SalesManID],[SalesMan],[DiscountPer],[Discount],[TaxableAmt],[NonTaxableAmt],[CustomsDuty],[FreightCharge],[RoundOff],[BillAmount],[Cancelled] FROM [tblPurchase] WHERE [VchID]=" & VchID
        Dim ds As DataSet = obj.ExcuteSelectQuery(strSQL)

        ' If no header row is found, the fields keep the values NewEntry gave them; if there are
        ' several rows, the last one wins.
        For Each dr As DataRow In ds.Tables(0).Rows
            txtInvNo.Text = dr("VchNo").ToString
            ' The date is read back through its string form with CDate.
            dtpDate.Value = CDate(dr("VchDate").ToString)
            cboMOP.Text = dr("MOP").ToString
            cboTaxType.Text = dr("TaxType").ToString
            cboState.Text = dr("State").ToString
            cboBillType.Text = dr("BillType").ToString
            lblQty.Text = Val(dr("Qty")).ToString("0.00")
            lblFree.Text = Val(dr("Free")).ToString("0.00")
            lblGrossAmt.Text = Val(dr("GrossAmt")).ToString("0.00")
            lblItemDiscount.Text = Val(dr("ItemDiscount")).ToString("0.00")
            lblAmount.Text = Val(dr("Amount")).ToString("0.00")
            lblCGSTAmt.Text = Val(dr("CGSTAmt")).ToString("0.00")
            lblSGSTAmt.Text = Val(dr("SGSTAmt")).ToString("0.00")
            lblIGSTAmt.Text = Val(dr("IGSTAmt")).ToString("0.00")
            lblCessAmt.Text = Val(dr("CessAmt")).ToString("0.00")
            lblFloodCessAmt.Text = Val(dr("FloodCessAmt")).ToString("0.00")
            lblTaxableAmt.Text = Val(dr("TaxableAmt")).ToString("0.00")
            lblNonTaxAmt.Text = Val(dr("NonTaxableAmt")).ToString("0.00")
            lblTaxAmt.Text = Val(dr("TaxAmt")).ToString("0.00")
            lblNetAmt.Text = Val(dr("NetAmt")).ToString("0.00")
            cboSalesMan.Text = dr("SalesMan").ToString
            txtOtherExpense.Text = Val(dr("OtherExp")).ToString("0.00")
            txtCustomsDuty.Text = Val(dr("CustomsDuty")).ToString("0.00")
            txtFreightCharge.Text = Val(dr("FreightCharge")).ToString("0.00")
            ' DiscountPer and RoundOff are copied as stored text, not formatted like the other
            ' amounts.
            txtDiscountPer.Text = dr("DiscountPer").ToString
            txtDiscount.Text = Val(dr("Discount")).ToString("0.00")
            txtRoundOff.Text = dr("RoundOff").ToString
            txtNarration.Text = dr("Narration").ToString
            lblTotal.Text = Val(dr("BillAmount")).ToString("0.00")
            ' A Credit voucher always shows its party. Other payment modes show it only when it is
            ' not "<GENERAL SUPPLIER>", otherwise cboParty keeps the value NewEntry left.
            If dr("MOP").ToString = "Credit" Then
                cboParty.Text = dr("Party").ToString
            Else
                If dr("Party").ToString <> "<GENERAL SUPPLIER>" Then
                    cboParty.Text = dr("Party").ToString
                End If
            End If
        Next

        ' Ordering by SlNo puts the grid lines back in their saved order.
        strSQL = "SELECT [VchID],[ItemID],[ItemCode],[ItemName],[HSNCode],[BatchId],[BatchType],[BatchCode],[ExpDate],[Qty],[PRate],[CRate],[SRate],[MRP],[TaxAmount],[Amount],[Free],[CGSTPer],[CGSTAmt],[SGSTPer],[SGSTAmt],[IGSTPer],[IGSTAmt],[CessPer],[CessAmt],[CCessPer],[CCessAmt],[FloodCessPer],[FloodCessAmt],[TaxPer],[TaxInclusive],[blnExp],[DiscountPer],[DiscountAmt],[TaxableAmt],[NonTaxableAmt],[NetAmt],[GrossAmt],[Mnf] FROM [tblPurchaseDetails] WHERE [VchID]=" & VchID & " ORDER BY [SlNo]"
        ds = obj.ExcuteSelectQuery(strSQL)

        ' The grid is filled from row 1, and i moves down one row for each detail record.
        Dim i As Integer = 1
        For Each dr As DataRow In ds.Tables(0).Rows
            grd.Cell(i, IId).Text = dr("ItemID").ToString
            grd.Cell(i, ICo).Text = dr("ItemCode").ToString
            grd.Cell(i, INa).Text = dr("ItemName").ToString
            grd.Cell(i, HSN).Text = dr("HSNCode").ToString
            grd.Cell(i, BId).Text = dr("BatchId").ToString
            grd.Cell(i, BCT).Text = dr("BatchType").ToString
            grd.Cell(i, BCo).Text = dr("BatchCode").ToString
            grd.Cell(i, PRat).Text = dr("PRate").ToString
            grd.Cell(i, CRat).Text = dr("CRate").ToString
            grd.Cell(i, Rat).Text = dr("SRate").ToString
            grd.Cell(i, MRP).Text = dr("MRP").ToString
            grd.Cell(i, Qty).Text = dr("Qty").ToString
            grd.Cell(i, Free).Text = dr("Free").ToString
            grd.Cell(i, GroAmt).Text = dr("GrossAmt").ToString
            grd.Cell(i, DisPer).Text = dr("DiscountPer").ToString
            grd.Cell(i, DisAmt).Text = dr("DiscountAmt").ToString

            grd.Cell(i, EXD).Text = dr("ExpDate").ToString
            grd.Cell(i, Amt).Text = dr("Amount").ToString
            grd.Cell(i, txbl).Text = dr("TaxableAmt").ToString
            grd.Cell(i, Ntxbl).Text = dr("NonTaxableAmt").ToString
            ' Tax percentages and amounts are shown with two decimals, while rates, quantities and
            ' gross values are copied as stored.
            grd.Cell(i, CPer).Text = Val(dr("CGSTPer")).ToString("0.00")
            grd.Cell(i, CAmt).Text = Val(dr("CGSTAmt")).ToString("0.00")
            grd.Cell(i, SPer).Text = Val(dr("SGSTPer")).ToString("0.00")
            grd.Cell(i, SAmt).Text = Val(dr("SGSTAmt")).ToString("0.00")
            grd.Cell(i, IPer).Text = Val(dr("IGSTPer")).ToString("0.00")
            grd.Cell(i, IAmt).Text = Val(dr("IGSTAmt")).ToString("0.00")
            grd.Cell(i, CSPer).Text = Val(dr("CessPer")).ToString("0.00")
            grd.Cell(i, CSAmt).Text = Val(dr("CessAmt")).ToString("0.00")
            grd.Cell(i, CCPer).Text = Val(dr("CCessPer")).ToString("0.00")
            grd.Cell(i, CCAmt).Text = Val(dr("CCessAmt")).ToString("0.00")
            grd.Cell(i, FCPer).Text = Val(dr("FloodCessPer")).ToString("0.00")
            grd.Cell(i, FCAmt).Text = Val(dr("FloodCessAmt")).ToString("0.00")
            grd.Cell(i, TPer).Text = dr("TaxPer").ToString
            grd.Cell(i, TaxAmt).Text = dr("TaxAmount").ToString
            grd.Cell(i, NetAmt).Text = Val(dr("NetAmt")).ToString("0.00")
            grd.Cell(i, PInc).Text = dr("TaxInclusive").ToString
            grd.Cell(i, Exp).Text = dr("blnExp").ToString
            ' Only Mnf is checked for DBNull; for the other columns DBNull.ToString gives an empty
            ' cell.
            If Not IsDBNull(dr("Mnf")) Then grd.Cell(i, Mnf).Text = dr("Mnf").ToString
            i += 1
            ' The grid gains one row for each loaded line, so three detail records add three rows.
            grd.Rows += 1
        Next
    End Sub

#End Region
End Class
