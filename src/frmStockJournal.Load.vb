' Prepares the stock journal form for entry, and in edit mode refills it from a saved voucher. The
' Load handler sets combo defaults and fills the item, salesman and party lookups, with the party
' list chosen by VchType. It then calls Bind, NewEntry and, when EditMode is set, LoadData for
' RefID. Bind leaves the voucher list in dt with RowIndex on a new-voucher row. LoadData copies
' one header row into the labels and text boxes, then copies its detail rows into grd using the
' column constants below.
Imports System.Data.OleDb
Imports BarcodeLib.Barcode
Partial Public Class frmStockJournal
    Inherits System.Windows.Forms.Form

    Public WithEvents lblCessAmt As System.Windows.Forms.Label
    Public WithEvents lblIGSTAmt As System.Windows.Forms.Label
    Public WithEvents lblSGSTAmt As System.Windows.Forms.Label
    Public WithEvents lblCGSTAmt As System.Windows.Forms.Label
    Public WithEvents lblFloodCessAmt As Label

    ''' <summary>
    ''' Column indexes into grd for each detail field. Columns 1 to 6 and 16 are written with
    ''' literal numbers in LoadData instead. TPer has no As clause, so its type is inferred from the
    ''' literal 42.
    ''' </summary>
    Public Const QtyOut As Integer = 7, FreeIn As Integer = 8, FreeOut As Integer = 9, PRate As Integer = 10, CRat As Integer = 11, SRate As Integer = 13, MRP As Integer = 15
    Public Const DisPer As Integer = 17, DisAmt As Integer = 18, EXD As Integer = 19, Amt As Integer = 20, txbl As Integer = 21
    Public Const Ntxbl As Integer = 22, CPer As Integer = 23, CAmt As Integer = 24, SPer As Integer = 25, SAmt As Integer = 26, IPer As Integer = 27, IAmt As Integer = 28, CSPer As Integer = 29
    Public Const CSAmt As Integer = 30, FCPer As Integer = 31, FCAmt As Integer = 32, TaxAmt As Integer = 33, NetAmt As Integer = 34, PInc As Integer = 35, SInc As Integer = 36, BCT As Integer = 37
    Public Const HSN As Integer = 38, CCPer As Integer = 39, CCAmt As Integer = 40, Exp As Integer = 41, TPer = 42


    'On Key Down
    Private Sub frmStockJournal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' These are two separate checks rather than ElseIf, so each key is tested on its own. F2
        ' passes this handler's sender and key arguments straight to Save.
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F2 Then Call Save(sender, e)
    End Sub

    'Form Load
    Private Sub frmStockJournal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults are the first MOP and bill type, the second tax type (index 1) and the
        ' company's state. They are set before NewEntry and LoadData run.
        cboMOP.SelectedIndex = 0
        cboTaxType.SelectedIndex = 1
        cboState.Text = GCompanyState
        cboBillType.SelectedIndex = 0
        Call SetWindow()
        ' The item-code combo in grid column 4 is filled only when barcode entry and advanced
        ' search are both off. In every other mode, no item list is loaded here.
        If BarCode = False Then
            If AdvancedSearch = False Then FillItemData(grd.ComboBox(4), "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'", True)
        End If
        ' Only employees whose Designation is exactly 'SALES MAN' appear as salesmen.
        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='SALES MAN'", True)
        ' A SalesReturn voucher lists CUSTOMER ledgers as parties. Every other VchType lists
        ' SUPPLIER ledgers.
        If VchType = "SalesReturn" Then
            FillItemData(cboParty, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='CUSTOMER'", False)
        Else
            FillItemData(cboParty, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='SUPPLIER'", False)
        End If
        ' Bind runs first, so the voucher list and the new-number row exist before the entry is
        ' reset. LoadData calls NewEntry again itself before filling the form.
        Call Bind()
        Call NewEntry()
        If EditMode = True Then Call LoadData(RefID)
    End Sub

    ''' <summary>
    ''' Builds dt with every saved voucher of the current VchType, then appends one extra row
    ''' holding the next ID and number. The appended row is always last, so txt, its Tag and
    ''' RowIndex all point at the new voucher. With 3 saved vouchers, dt has 4 rows and RowIndex is
    ''' 3. With none saved, RowIndex is 0.
    ''' </summary>
    Public Sub Bind()
        ' Quotes in VchType are doubled so the value stays inside the SQL string literal. For
        ' example, a'b becomes 'a''b'.
        Dim str As String = "SELECT [VchID],[VchNo] FROM [tblStockJournal] WHERE [VchType]='" & Replace(VchType, "'", "''") & "' ORDER BY [VchID]"
        dt = obj.GetDataTable(str)
        Dim dr As DataRow = dt.NewRow
        dr("VchID") = obj.GetMaxID("VchID", "tblStockJournal")
        dr("VchNo") = obj.GetVchID("AN", "tblStockJournal", VchType)
        dt.Rows.Add(dr)
        txt.Text = dt.Rows(dt.Rows.Count - 1).Item(1).ToString
        txt.Tag = dt.Rows(dt.Rows.Count - 1).Item(0).ToString
        RowIndex = dt.Rows.Count - 1
    End Sub

    ''' <summary>
    ''' Resets the form through NewEntry, then fills the header from tblStockJournal and the grid
    ''' from tblStockJournalDetails for the given VchID. If no header row matches, the header fields
    ''' keep their NewEntry values.
    ''' </summary>
    Public Sub LoadData(ByVal VchID As Integer)
        Call NewEntry()
        Dim Str, str1 As String
        Str = "SELECT [VchNo],[VchType],[VchDate],[StockDate],[TaxType],[MOP],[TaxMode],[LedgerId],[Party],[State],[BillType],[QtyIN],[QtyOut],[FreeIN],[FreeOut],[GrossAmt],[ItemDiscount],[Amount],[TaxableAmt],[NonTaxableAmt],[IGSTAmt],[CGSTAmt],[SGSTAmt],[CessAmt],[FloodCessAmt],[TaxAmt],[NetAmt],[SalesManId],[SalesMan],[DiscountPer],[Discount],[OtherExp],[RoundOff],[BillAmount],[Narration],[Cancelled],[UserId],[Date],[Processed] FROM [tblStockJournal] WHERE [VchID]=" & VchID
        Dim ds As DataSet = obj.ExcuteSelectQuery(Str)
        For Each dr As DataRow In ds.Tables(0).Rows
            txtVchNo.Text = dr.Item("VchNo").ToString
            dtpDate.Value = dr.Item("VchDate").ToString
            cboTaxType.Text = dr.Item("TaxType").ToString
            cboMOP.Text = dr.Item("MOP").ToString
            cboState.Text = dr.Item("State").ToString
            cboBillType.Text = dr.Item("BillType").ToString
            ' Val turns the stored value into a number, and "0.00" fixes two decimals, so 12.5
            ' shows as 12.50. DiscountPer and RoundOff are copied as raw text without this
            ' formatting.
            lblQtyIn.Text = Val(dr.Item("QtyIN")).ToString("0.00")
            lblQtyOut.Text = Val(dr.Item("QtyOut")).ToString("0.00")
            lblFreeIn.Text = Val(dr.Item("FreeIN")).ToString("0.00")
            lblFreeOut.Text = Val(dr.Item("FreeOut")).ToString("0.00")
            lblGrossAmt.Text = Val(dr.Item("GrossAmt")).ToString("0.00")
            lblItemDiscount.Text = Val(dr.Item("ItemDiscount")).ToString("0.00")
            lblAmount.Text = Val(dr.Item("Amount")).ToString("0.00")
            lblTaxableAmt.Text = Val(dr.Item("TaxableAmt")).ToString("0.00")
            lblNonTaxAmt.Text = Val(dr.Item("NonTaxableAmt")).ToString("0.00")
            lblCGSTAmt.Text = Val(dr.Item("CGSTAmt")).ToString("0.00")
            lblSGSTAmt.Text = Val(dr.Item("SGSTAmt")).ToString("0.00")
            lblIGSTAmt.Text = Val(dr.Item("IGSTAmt")).ToString("0.00")
            lblCessAmt.Text = Val(dr.Item("CessAmt")).ToString("0.00")
            lblFloodCessAmt.Text = Val(dr.Item("FloodCessAmt")).ToString("0.00")
            lblTaxAmt.Text = Val(dr.Item("TaxAmt")).ToString("0.00")
            lblNetAmt.Text = Val(dr.Item("NetAmt")).ToString("0.00")
            cboSalesMan.Text = dr.Item("SalesMan").ToString
            txtDiscountPer.Text = dr.Item("DiscountPer").ToString
            txtDiscount.Text = Val(dr.Item("Discount")).ToString("0.00")
            txtOtherExpense.Text = Val(dr.Item("OtherExp")).ToString("0.00")
            txtRoundOff.Text = dr.Item("RoundOff").ToString
            txtNarration.Text = dr.Item("Narration").ToString
            lblTotal.Text = Val(dr.Item("BillAmount")).ToString("0.00")

            ' With MOP "Credit", the stored party is always shown. For other payment modes, the
            ' placeholder names "<GENERAL CUSTOMER>" and "<GENERAL SUPPLIER>" are not copied, so
            ' cboParty keeps the value NewEntry left in it.
            If VchType = "SalesReturn" Then
                If dr.Item("MOP").ToString = "Credit" Then
                    cboParty.Text = dr.Item("Party").ToString
                Else
                    If dr.Item("Party").ToString <> "<GENERAL CUSTOMER>" Then cboParty.Text = dr.Item("Party").ToString
                End If
            Else
                If dr.Item("MOP").ToString = "Credit" Then
                    cboParty.Text = dr.Item("Party").ToString
                Else
                    If dr.Item("Party").ToString <> "<GENERAL SUPPLIER>" Then cboParty.Text = dr.Item("Party").ToString
                End If
            End If
        Next
        ' Rows are read in SlNo order, so grid rows follow the saved line order.
        str1 = "SELECT [SlNo],[BatchId],[BatchType],[BatchCode],[ItemId],[ItemCode],[ItemName],[HSNCode],[QtyIN],[QtyOut],[FreeOut],[FreeIn],[PRate],[CRate],[SRate],[MRP],[GrossAmt],[DiscountPer],[DiscountAmt],[ExpDate],[Amount],[TaxableAmt],[NonTaxableAmt],[TaxPer],[TaxAmount],[CGSTPer],[CGSTAmt],[SGSTPer],[SGSTAmt],[IGSTPer],[IGSTAmt],[CessPer],[CessAmt],[CCessPer],[CCessAmt],[FloodCessPer],[FloodCessAmt],[NetAmt],[TaxInclusive],[PIncl],[SIncl],[blnExp] FROM [tblStockJournalDetails] WHERE [VchID]=" & VchID & " ORDER BY [SlNo]"
        ds = obj.ExcuteSelectQuery(str1)
        ' Detail rows are written starting at grid row 1, one grid row per detail record.
        Dim Rowcount As Integer = 1
        For Each dr As DataRow In ds.Tables(0).Rows
            ' flgLoad stays True while the cells are written and is cleared only after the loop
            ' ends.
            flgLoad = True
            grd.Cell(Rowcount, 1).Text = dr.Item("BatchId").ToString
            grd.Cell(Rowcount, BCT).Text = dr.Item("BatchType").ToString
            grd.Cell(Rowcount, 2).Text = dr.Item("BatchCode").ToString
            grd.Cell(Rowcount, 3).Text = dr.Item("ItemId").ToString
            grd.Cell(Rowcount, 4).Text = dr.Item("ItemCode").ToString
            grd.Cell(Rowcount, 5).Text = dr.Item("ItemName").ToString
            grd.Cell(Rowcount, HSN).Text = dr.Item("HSNCode").ToString
            grd.Cell(Rowcount, 6).Text = dr.Item("QtyIN").ToString
            grd.Cell(Rowcount, QtyOut).Text = dr.Item("QtyOut").ToString
            grd.Cell(Rowcount, FreeIn).Text = dr.Item("FreeIn").ToString
            grd.Cell(Rowcount, FreeOut).Text = dr.Item("FreeOut").ToString
            grd.Cell(Rowcount, PRate).Text = dr.Item("PRate").ToString
            grd.Cell(Rowcount, CRat).Text = dr.Item("CRate").ToString
            grd.Cell(Rowcount, SRate).Text = dr.Item("SRate").ToString
            grd.Cell(Rowcount, MRP).Text = dr.Item("MRP").ToString
            grd.Cell(Rowcount, 16).Text = dr.Item("GrossAmt").ToString
            grd.Cell(Rowcount, DisPer).Text = dr.Item("DiscountPer").ToString
            grd.Cell(Rowcount, DisAmt).Text = dr.Item("DiscountAmt").ToString
            grd.Cell(Rowcount, EXD).Text = dr.Item("ExpDate").ToString
            grd.Cell(Rowcount, Amt).Text = dr.Item("Amount").ToString
            grd.Cell(Rowcount, txbl).Text = dr.Item("TaxableAmt").ToString
            grd.Cell(Rowcount, Ntxbl).Text = dr.Item("NonTaxableAmt").ToString
            ' Tax percentages and amounts get two decimals. Quantities, rates, TaxPer and the flag
            ' columns keep the stored text as it is.
            grd.Cell(Rowcount, CPer).Text = Val(dr.Item("CGSTPer")).ToString("0.00")
            grd.Cell(Rowcount, CAmt).Text = Val(dr.Item("CGSTAmt")).ToString("0.00")
            grd.Cell(Rowcount, SPer).Text = Val(dr.Item("SGSTPer")).ToString("0.00")
            grd.Cell(Rowcount, SAmt).Text = Val(dr.Item("SGSTAmt")).ToString("0.00")
            grd.Cell(Rowcount, IPer).Text = Val(dr.Item("IGSTPer")).ToString("0.00")
            grd.Cell(Rowcount, IAmt).Text = Val(dr.Item("IGSTAmt")).ToString("0.00")
            grd.Cell(Rowcount, CSPer).Text = Val(dr.Item("CessPer")).ToString("0.00")
            grd.Cell(Rowcount, CSAmt).Text = Val(dr.Item("CessAmt")).ToString("0.00")
            grd.Cell(Rowcount, CCPer).Text = Val(dr.Item("CCessPer")).ToString("0.00")
            grd.Cell(Rowcount, CCAmt).Text = Val(dr.Item("CCessAmt")).ToString("0.00")
            grd.Cell(Rowcount, FCPer).Text = Val(dr.Item("FloodCessPer")).ToString("0.00")
            grd.Cell(Rowcount, FCAmt).Text = Val(dr.Item("FloodCessAmt")).ToString("0.00")
            grd.Cell(Rowcount, TPer).Text = dr.Item("TaxPer").ToString
            grd.Cell(Rowcount, TaxAmt).Text = Val(dr.Item("TaxAmount")).ToString("0.00")
            grd.Cell(Rowcount, NetAmt).Text = Val(dr.Item("NetAmt")).ToString("0.00")
            grd.Cell(Rowcount, TaxInc).Text = dr.Item("TaxInclusive").ToString
            grd.Cell(Rowcount, PInc).Text = dr.Item("PIncl").ToString
            grd.Cell(Rowcount, SInc).Text = dr.Item("SIncl").ToString
            grd.Cell(Rowcount, Exp).Text = dr.Item("blnExp").ToString
            Rowcount = Rowcount + 1
            ' The grid grows by one row for each loaded record. With 3 detail records, rows 1 to 3
            ' are filled and grd.Rows rises by 3.
            grd.Rows = grd.Rows + 1
        Next
        ' This runs even when no detail rows exist, so the flag always ends False.
        flgLoad = False
    End Sub
End Class
