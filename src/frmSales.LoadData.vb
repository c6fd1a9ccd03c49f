' Loads a saved sales invoice into the form and clears rows left behind by an unsaved one.
' LoadData resets the form with NewEntry, reads one tblSales row by InvId into the header
' controls, then hands the same ID to LoadDataDetail. LoadDataDetail fills grd one line per
' tblSalesDetails row, in SlNo order, and holds flgLoad True while it writes. ErrorCheck deletes
' detail, stock-history and account rows whose ids lie above the highest InvId in tblSales, but
' only for a new entry of the listed voucher types. All database work goes through obj, and
' amounts are rounded to GCurrencyRound decimals.
Imports QRCoder
Imports System.Security.Cryptography

Partial Public Class frmSales
    Inherits System.Windows.Forms.Form


    Public Sub LoadData(ByVal ID As Integer)
        ' NewEntry runs before any field is written, so every field skipped below (a DBNull
        ' optional column, or a general-customer party) keeps whatever NewEntry left in it.
        NewEntry()
        Dim StrQuery As String
        ' ID is an Integer, so the concatenated WHERE clause always holds only digits; at most one
        ' header row is expected for an InvId.
        StrQuery = "SELECT [InvId],[InvNo],[AN],[InvDate],[VchType],[MOP],[TaxType],[TaxMode],[BillType],[State],[LedgerId],[Party]," _
             & "[PriceList],[Qty],[Free],[GrossAmt],[ItemDiscount],[Amount],[CGSTAmt],[SGSTAmt],[IGSTAmt],[CessAmt],[FloodCessAmt],[TaxAmt],[NetAmt]," _
             & "[DiscountPer],[Discount],[OtherExpense],[RoundOff],[SalesManId],[SalesMan],[Counter],[TaxableAmt],[NonTaxableAmt],[BillAmt],[Narration]," _
             & "[Cancelled],[Cash],[CardAmount],[Balance],[PayMethod],[UPIAmount],[BankLedgerId],[BankLedger],[Address],[MobileNo],[PartyGSTIN],[TableList],[OrderList]," _
             & "[TokenNo],[TakeAway],[UserId],[Date],[Processed]" _
             & " FROM [tblSales] WHERE [InvId]=" & ID
        Dim myData As DataSet
        myData = obj.ExcuteSelectQuery(StrQuery)
        Dim myRow As DataRow
        ' If no row matches, the header controls keep their NewEntry state and only the detail
        ' load below runs; if several matched, the last row's values would win.
        For Each myRow In myData.Tables(0).Rows
            ' CDate parses the text form of InvDate using the current culture's date rules.
            dtpDate.Value = CDate(myRow.Item("InvDate").ToString)
            Me.txtInvNo.Text = myRow.Item("InvNo").ToString
            cboMOP.Text = myRow.Item("MOP").ToString
            cboTaxType.Text = myRow.Item("TaxType").ToString
            cboBillType.Text = myRow.Item("BillType").ToString
            cboState.Text = myRow.Item("State").ToString
            cboPriceList.Text = myRow.Item("PriceList").ToString

            ' The "0.00" format always gives two decimals, e.g. a stored 1234.5 shows as
            ' "1234.50".
            lblQty.Text = Val(myRow.Item("Qty")).ToString("0.00")
            lblFree.Text = Val(myRow.Item("Free")).ToString("0.00")
            lblGrossAmt.Text = Val(myRow.Item("GrossAmt")).ToString("0.00")
            lblItemDiscount.Text = Val(myRow.Item("ItemDiscount")).ToString("0.00")
            lblAmount.Text = Val(myRow.Item("Amount")).ToString("0.00")
            lblCGSTAmt.Text = Val(myRow.Item("CGSTAmt")).ToString("0.00")
            lblSGSTAmt.Text = Val(myRow.Item("SGSTAmt")).ToString("0.00")
            lblIGSTAmt.Text = Val(myRow.Item("IGSTAmt")).ToString("0.00")
            lblCessAmt.Text = Val(myRow.Item("CessAmt")).ToString("0.00")
            ' A NULL FloodCessAmt leaves the label unchanged, unlike the plain amount columns
            ' above it.
            If Not IsDBNull(myRow.Item("FloodCessAmt")) Then
                lblFloodCessAmt.Text = Val(myRow.Item("FloodCessAmt")).ToString("0.00")
            End If
            lblTaxAmt.Text = Val(myRow.Item("TaxAmt")).ToString("0.00")
            lblTaxableAmt.Text = Val(myRow.Item("TaxableAmt")).ToString("0.00")
            lblNonTaxAmt.Text = Val(myRow.Item("NonTaxableAmt")).ToString("0.00")
            lblNetAmt.Text = Val(myRow.Item("NetAmt")).ToString("0.00")
            ' DiscountPer and RoundOff get no fixed format, so the Double's default text shows,
            ' e.g. 5 becomes "5" and 0.25 stays "0.25".
            txtDisPer.Text = Val(myRow.Item("DiscountPer"))
            txtDiscount.Text = Val(myRow.Item("Discount")).ToString("0.00")
            txtOtherExpense.Text = Val(myRow.Item("OtherExpense")).ToString("0.00")
            txtRoundOff.Text = Val(myRow.Item("RoundOff"))
            txtNarration.Text = myRow.Item("Narration").ToString
            cboSalesMan.Text = myRow.Item("SalesMan").ToString
            cboCounter.Text = myRow.Item("Counter").ToString
            lblTotal.Text = Val(myRow.Item("BillAmt")).ToString("0.00")
            ' A Credit bill always shows its party; any other mode skips the "<GENERAL CUSTOMER>"
            ' placeholder, leaving cboParty as NewEntry set it.
            If myRow.Item("MOP").ToString = "Credit" Then
                cboParty.Text = myRow.Item("Party").ToString
            Else
                If myRow.Item("Party").ToString <> "<GENERAL CUSTOMER>" Then
                    cboParty.Text = myRow.Item("Party").ToString
                End If
            End If
            lblCash.Text = Val(myRow.Item("Cash")).ToString("0.00")
            lblCardAmount.Text = Val(myRow.Item("CardAmount")).ToString("0.00")
            lblBalance.Text = Val(myRow.Item("Balance")).ToString("0.00")
            lblBankLedger.Text = myRow.Item("BankLedger").ToString
            ' The bank ledger's id rides in Tag as text beside the displayed name.
            lblBankLedger.Tag = myRow.Item("BankLedgerId").ToString
            If Not IsDBNull(myRow.Item("PayMethod")) Then
                Me.lblPayMethod.Text = myRow.Item("PayMethod").ToString
            End If
            If Not IsDBNull(myRow.Item("UPIAmount")) Then
                ' UPIAmount is rounded to GCurrencyRound decimals rather than formatted to two;
                ' with GCurrencyRound = 2, 150.456 shows as "150.46".
                Me.lblUPIAmount.Text = Math.Round(Val(myRow.Item("UPIAmount")), GCurrencyRound).ToString
            End If
            If Not IsDBNull(myRow.Item("Address")) Then
                Me.txtAddress.Text = myRow.Item("Address").ToString
            End If
            If Not IsDBNull(myRow.Item("MobileNo")) Then
                Me.txtMobileNo.Text = myRow.Item("MobileNo").ToString
            End If
            If Not IsDBNull(myRow.Item("PartyGSTIN")) Then
                Me.txtPartyGSTIN.Text = myRow.Item("PartyGSTIN").ToString
            End If

            If Not IsDBNull(myRow.Item("TableList")) Then
                Me.txtTableList.Text = myRow.Item("TableList").ToString
            End If
            If Not IsDBNull(myRow.Item("OrderList")) Then
                Me.txtOrderList.Text = myRow.Item("OrderList").ToString
            End If
            If Not IsDBNull(myRow.Item("TokenNo")) Then
                Me.lblTokenNo.Text = myRow.Item("TokenNo").ToString
            End If
            If Not IsDBNull(myRow.Item("TakeAway")) Then
                ' CBool converts the column's text form, such as "True" or "False", back to a
                ' Boolean.
                Me.chkTakeAway.Checked = CBool(myRow.Item("TakeAway").ToString)
            End If
        Next
        ' The detail rows use the same InvId and load only after the header fields are filled.
        LoadDataDetail(ID)
    End Sub
    ''' <summary>
    ''' Fills grid rows from row 1 upward, one per tblSalesDetails row, in stored SlNo order.
    ''' </summary>
    Public Sub LoadDataDetail(ByVal ID As Integer)
        Dim str As String
        str = "SELECT [SlNo],[BatchId],[BatchType],[BatchCode],[ItemId],[ItemCode],[ItemName],[HSNCode],[Description]" _
       & ",[Qty],[Free],[PRate],[Rate],[CRate],[MRP],[GrossAmt],[CGSTPer],[CGSTAmt],[SGSTPer],[SGSTAmt],[IGSTPer]" _
       & ",[IGSTAmt],[CessPer],[CessAmt],[CCessPer],[CCessAmt],[FloodCessPer],[FloodCessAmt],[ItemDiscountPer],[ItemDiscount],[ExpDate]" _
       & ",[Amount],[TaxableAmt],[NonTaxable],[TaxPer],[TaxAmount],[NetAmt],[blnTaxInc],[blnExp] FROM [tblSalesDetails] WHERE [InvId]=" & ID & " ORDER BY [SlNo]"

        Dim aData As DataSet
        aData = obj.ExcuteSelectQuery(str)
        ' CurRow tracks the next grid row to write, and each written line advances it by one.
        Dim CurRow As Integer = 1
        Dim Row As DataRow
        For Each Row In aData.Tables(0).Rows
            ' flgLoad is set True for each row and cleared only after the loop, so it stays True
            ' while any cell is written; with no detail rows it is simply set False.
            flgLoad = True
            With grd
                .Cell(CurRow, BId).Text = Row.Item("BatchId").ToString
                .Cell(CurRow, BCT).Text = Row.Item("BatchType").ToString
                .Cell(CurRow, BCo).Text = Row.Item("BatchCode").ToString
                .Cell(CurRow, IId).Text = Row.Item("ItemId").ToString
                .Cell(CurRow, ICo).Text = Row.Item("ItemCode").ToString
                .Cell(CurRow, INa).Text = Row.Item("ItemName").ToString
                .Cell(CurRow, HSN).Text = Row.Item("HSNCode").ToString
                .Cell(CurRow, Des).Text = Row.Item("Description").ToString
                .Cell(CurRow, Qty).Text = Row.Item("Qty").ToString
                .Cell(CurRow, Free).Text = Row.Item("Free").ToString
                .Cell(CurRow, prt).Text = Row.Item("PRate").ToString
                .Cell(CurRow, Rat).Text = Row.Item("Rate").ToString
                .Cell(CurRow, MRP).Text = Row.Item("MRP").ToString
                .Cell(CurRow, CRat).Text = Row.Item("CRate").ToString
                ' Math.Round on the raw column gives GCurrencyRound decimals with no padding, so
                ' 12.50 shows as "12.5", whereas the tax columns below always show two decimals
                ' through "0.00".
                .Cell(CurRow, groAmt).Text = Math.Round(Row.Item("GrossAmt"), GCurrencyRound)
                .Cell(CurRow, DisPer).Text = Val(Row.Item("ItemDiscountPer")).ToString("0.00")
                .Cell(CurRow, DisAmt).Text = Math.Round(Row.Item("ItemDiscount"), GCurrencyRound)
                .Cell(CurRow, EXD).Text = Row.Item("ExpDate").ToString
                .Cell(CurRow, Amt).Text = Math.Round(Row.Item("Amount"), GCurrencyRound)
                .Cell(CurRow, txbl).Text = Math.Round(Row.Item("TaxableAmt"), GCurrencyRound)
                .Cell(CurRow, Ntxbl).Text = Math.Round(Row.Item("NonTaxable"), GCurrencyRound)
                .Cell(CurRow, CPer).Text = Val(Row.Item("CGSTPer")).ToString("0.00")
                .Cell(CurRow, CAmt).Text = Val(Row.Item("CGSTAmt")).ToString("0.00")
                .Cell(CurRow, SPer).Text = Val(Row.Item("SGSTPer")).ToString("0.00")
                .Cell(CurRow, SAmt).Text = Val(Row.Item("SGSTAmt")).ToString("0.00")
                .Cell(CurRow, IPer).Text = Val(Row.Item("IGSTPer")).ToString("0.00")
                .Cell(CurRow, IAmt).Text = Val(Row.Item("IGSTAmt")).ToString("0.00")
                .Cell(CurRow, CSPer).Text = Val(Row.Item("CessPer")).ToString("0.00")
                .Cell(CurRow, CSAmt).Text = Val(Row.Item("CessAmt")).ToString("0.00")
                ' The compensation-cess and flood-cess columns may be NULL; skipped cells keep
                ' their previous text.
                If Not IsDBNull(Row.Item("CCessPer")) Then
                    .Cell(CurRow, CCPer).Text = Val(Row.Item("CCessPer")).ToString("0.00")
                End If
                If Not IsDBNull(Row.Item("CCessAmt")) Then
                    .Cell(CurRow, CCAmt).Text = Val(Row.Item("CCessAmt")).ToString("0.00")
                End If
                If Not IsDBNull(Row.Item("FloodCessPer")) Then
                    .Cell(CurRow, FCPer).Text = Val(Row.Item("FloodCessPer")).ToString("0.00")
                End If
                If Not IsDBNull(Row.Item("FloodCessAmt")) Then
                    .Cell(CurRow, FCAmt).Text = Val(Row.Item("FloodCessAmt")).ToString("0.00")
                End If
                .Cell(CurRow, TaxAmt).Text = Math.Round(Row.Item("TaxAmount"), GCurrencyRound)
                .Cell(CurRow, NetAmt).Text = Math.Round(Row.Item("NetAmt"), GCurrencyRound)
                .Cell(CurRow, taxInc).Text = Row.Item("blnTaxInc").ToString
                .Cell(CurRow, Exp).Text = Row.Item("blnExp").ToString()
                If Not IsDBNull(Row.Item("TaxPer")) Then
                    .Cell(CurRow, TPer).Text = Row.Item("TaxPer").ToString()
                End If
                ' The grid grows by one row after each item, so after n items it has gained n rows
                ' and the next one is ready for writing.
                grd.Rows = grd.Rows + 1
                CurRow = CurRow + 1
            End With
        Next
        flgLoad = False
    End Sub


    ''' <summary>
    ''' Runs only for a new entry (EditMode False) whose VchType is Sales, PettySales or
    ''' DeliveryNote; any other case does nothing.
    ''' </summary>
    Public Sub ErrorCheck()
        Try
            If EditMode = False And (VchType = "Sales" Or VchType = "PettySales" Or VchType = "DeliveryNote") Then
                Dim LastId As Integer
                ' Any child row with an id above the highest saved InvId has no header row; with
                ' LastId 120, every row whose id is 121 or more is deleted.
                LastId = obj.GetLastID("InvId", "tblSales")
                ' The details go first, then stock history for all three voucher types, then
                ' tblAccounts for the Sales and PettySales types only, with each statement run as
                ' a separate Execute call.
                obj.Execute("DELETE FROM [tblSalesDetails] WHERE [InvId]>" & LastId, True)
                obj.Execute("DELETE FROM [tblStockHistory] WHERE [RefId]>" & LastId & " AND ([VchType]='Sales' OR [VchType]='PettySales' OR [VchType]='DeliveryNote')", True)
                obj.Execute("DELETE FROM [tblAccounts] WHERE [VchId]>" & LastId & " AND ([TrType]='Sales' OR [TrType]='PettySales')", True)
            End If
        Catch ex As Exception
            ' A failure in any step is shown in a critical message box and not rethrown, so
            ' deletes that ran before it stay applied.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

End Class
