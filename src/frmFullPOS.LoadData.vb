' Reloads one saved record into the point-of-sale form, either a kitchen order or a sales invoice
' depending on isKOT. LoadData first runs NewEntry and then issues two queries through
' obj.ExcuteSelectQuery. The header query fills labels, text boxes, combos and form-level fields.
' The detail query, sorted by SlNo, fills one grid row per line starting at row 1. Fields whose
' columns are null, or whose reads fail, keep whatever state NewEntry left behind.
Imports System.Data
Imports System.Data.SqlClient


Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ID is matched against OrderId when isKOT is set and against InvId otherwise. Because it is
    ''' an Integer, the text appended to each query is always plain digits.
    ''' </summary>
    Public Sub LoadData(ByVal ID As Integer)
        ' NewEntry runs before anything is read, so every control this method skips (null columns,
        ' the placeholder party, a missing record) keeps the value NewEntry gives it.
        NewEntry()

        '--------For KOT Grid
        If isKOT Then
            Dim sqlQuery As String = "SELECT [OrderId],[OrderNo],[AN],[OrderDate],[VchType],[LedgerId],[Party],[Table],[Qty],[Amount],[WaiterId],[Waiter],[Total],[Narration],[Address],[MobileNo],[UserId],[Date],[Processed] FROM [tblOrder] WHERE [OrderId]=" & ID
            ' Only the first table of the returned DataSet is read. With no matching row the loop
            ' body never runs, and if several rows matched, the last one would win.
            Dim ds As DataSet = obj.ExcuteSelectQuery(sqlQuery)
            For Each dRow As DataRow In ds.Tables(0).Rows
                ' The string is converted implicitly to a Date when assigned to the picker. Text
                ' that cannot be read as a date throws an InvalidCastException here.
                Me.dtpDateK.Value = dRow.Item("OrderDate").ToString
                Me.txtInvNoK.Text = dRow.Item("OrderNo").ToString
                Me.cboTable.Text = dRow.Item("Table").ToString

                '-------------------Party
                If dRow.Item("Party").ToString <> "<GENERAL CUSTOMER>" Then
                    Me.cboParty.Text = dRow.Item("Party").ToString
                End If
                ' Amounts pass through Val and are shown with two decimals, so a stored 12.5
                ' appears as "12.50".
                lblQty.Text = Val(dRow.Item("Qty")).ToString("0.00")
                lblAmount.Text = Val(dRow.Item("Amount")).ToString("0.00")
                txtNarration.Text = dRow.Item("Narration").ToString
                Me.cboSalesMan.Text = dRow.Item("Waiter").ToString
                Me.lblTotal.Text = Val(dRow.Item("Total")).ToString("0.00")

                txtAddress.Text = dRow.Item("Address").ToString
                txtMobileNo.Text = dRow.Item("MobileNo").ToString

                '-------------------Party
                If dRow.Item("Party").ToString <> "<GENERAL CUSTOMER>" Then
                    Me.cboParty.Text = dRow.Item("Party").ToString
                End If
            Next

            sqlQuery = "SELECT [SlNo],[ItemId],[ItemCode],[ItemName],[Qty],[Rate],[Amount] FROM [tblOrderDetails] WHERE [OrderId]=" & ID & " ORDER BY [SlNo]"
            ds = obj.ExcuteSelectQuery(sqlQuery)
            ' Grid rows are written from index 1, and i advances once per detail row, in step with
            ' the SlNo order.
            Dim i As Integer = 1
            For Each dRow As DataRow In ds.Tables(0).Rows
                With grdKOT
                    .Cell(i, 1).Text = dRow.Item("ItemId").ToString
                    .Cell(i, 2).Text = dRow.Item("ItemCode").ToString
                    .Cell(i, 3).Text = dRow.Item("ItemName").ToString
                    .Cell(i, 4).Text = dRow.Item("Qty").ToString
                    .Cell(i, 5).Text = dRow.Item("Rate").ToString
                    ' Math.Round keeps GCurrencyRound decimals and yields a number that becomes
                    ' text implicitly. Trailing zeros are dropped: 12.3456 at two places shows
                    ' "12.35", but 12.5 shows "12.5".
                    .Cell(i, 6).Text = Math.Round(dRow.Item("Amount"), GCurrencyRound)
                    ' The grid is grown by one row after each line is written, so the row count
                    ' tracks the number of lines loaded.
                    grdKOT.Rows += 1
                    i = i + 1
                End With
            Next
        Else

            '--------------for SALES COLLECTION-------------
            Dim sqlQuery As String = "SELECT [InvId],[InvNo],[AN],[InvDate],[VchType],[MOP],[TaxType],[PriceList],[BillType],[State],[TaxMode],[LedgerId],[Party],[Qty],[Free],[GrossAmt],[ItemDiscount],[Amount],[CGSTAmt],[SGSTAmt],[IGSTAmt],[CessAmt],[FloodCessAmt],[TaxAmt],[NetAmt],[DiscountPer],[Discount],[OtherExpense],[RoundOff],[SalesManId],[SalesMan],[Counter],[TaxableAmt],[NonTaxableAmt],[BillAmt],[Narration],[Cancelled],[Cash],[CardAmount],[Balance],[BankLedgerId],[BankLedger],[PayMethod],[UPIAmount],[ExtraCharge],[DeliveryCharge],[NOP],[TableList],[OrderList],[Address],[MobileNo],[PartyGSTIN],[TokenNo],[TakeAway],[UserId],[Date],[Processed] FROM [tblSales] WHERE [InvId]=" & ID
            Dim ds As DataSet = obj.ExcuteSelectQuery(sqlQuery)
            For Each dRow As DataRow In ds.Tables(0).Rows
                Me.dtpDate.Value = dRow.Item("InvDate").ToString
                Me.txtInvNo.Text = dRow.Item("InvNo").ToString
                Me.cboMOP.Text = dRow.Item("MOP").ToString
                ' TaxType is a form-level field rather than a control, so other code on the form
                ' sees the invoice's tax type once loading finishes.
                TaxType = dRow.Item("TaxType").ToString

                Me.cboPriceList.Text = dRow.Item("PriceList").ToString
                Me.cboBillType.Text = dRow.Item("BillType").ToString
                Me.cboState.Text = dRow.Item("State").ToString

                lblQty.Text = Val(dRow.Item("Qty")).ToString("0.00")
                lblFree.Text = Val(dRow.Item("Free")).ToString("0.00")
                lblGrossAmt.Text = Val(dRow.Item("GrossAmt")).ToString("0.00")
                lblItemDiscount.Text = Val(dRow.Item("ItemDiscount")).ToString("0.00")
                lblAmount.Text = Val(dRow.Item("Amount")).ToString("0.00") '---------Taxable Amount

                lblCGSTAmt.Text = Val(dRow.Item("CGSTAmt")).ToString("0.00")
                lblSGSTAmt.Text = Val(dRow.Item("SGSTAmt")).ToString("0.00")
                lblIGSTAmt.Text = Val(dRow.Item("IGSTAmt")).ToString("0.00")
                lblCessAmt.Text = Val(dRow.Item("CessAmt")).ToString("0.00")
                ' When FloodCessAmt is null the label is left untouched instead of being set to
                ' zero.
                If Not IsDBNull(dRow.Item("FloodCessAmt")) Then
                    lblFloodCessAmt.Text = Val(dRow.Item("FloodCessAmt")).ToString("0.00")
                End If
                lblTaxAmt.Text = Val(dRow.Item("TaxAmt")).ToString("0.00")
                lblTaxableAmt.Text = Val(dRow.Item("TaxableAmt")).ToString("0.00")
                lblNonTaxAmt.Text = Val(dRow.Item("NonTaxableAmt")).ToString("0.00")

                lblNetAmt.Text = Val(dRow.Item("NetAmt")).ToString("0.00")

                ' DiscountPer is not formatted, so a stored 5 shows as "5", not "5.00". RoundOff
                ' below is handled the same way.
                txtDisPer.Text = Val(dRow.Item("DiscountPer"))
                txtDiscount.Text = Val(dRow.Item("Discount")).ToString("0.00")
                txtOtherExpense.Text = Val(dRow.Item("OtherExpense")).ToString("0.00")

                txtRoundOff.Text = Val(dRow.Item("RoundOff"))
                txtNarration.Text = dRow.Item("Narration").ToString
                Me.cboSalesMan.Text = dRow.Item("SalesMan").ToString
                Me.cboCounter.Text = dRow.Item("Counter").ToString

                Me.lblTotal.Text = Val(dRow.Item("BillAmt")).ToString("0.00")
                ' Text holds the two-decimal display, while Tag keeps Val's unformatted string. A
                ' bill amount of 1234.5 gives Text "1234.50" and Tag "1234.5".
                Me.lblTotal.Tag = Val(dRow.Item("BillAmt")).ToString

                ' Credit invoices always copy the party, even the "<GENERAL CUSTOMER>"
                ' placeholder. Other modes of payment skip the placeholder.
                If dRow.Item("MOP").ToString = "Credit" Then
                    cboParty.Text = dRow.Item("Party").ToString
                Else
                    '-------------------Party
                    If dRow.Item("Party").ToString <> "<GENERAL CUSTOMER>" Then
                        Me.cboParty.Text = dRow.Item("Party").ToString
                    End If
                End If

                lblCash.Text = Val(dRow.Item("Cash")).ToString("0.00")
                lblCardAmount.Text = Val(dRow.Item("CardAmount")).ToString("0.00")
                lblBalance.Text = Val(dRow.Item("Balance")).ToString("0.00")
                lblBankLedger.Text = dRow.Item("BankLedger").ToString
                ' The bank ledger's name goes into the label text and its id into the Tag, so both
                ' travel with the same control.
                lblBankLedger.Tag = dRow.Item("BankLedgerId").ToString

                txtExtraCharge.Text = Val(dRow.Item("ExtraCharge")).ToString("0.00")
                txtNOP.Text = dRow.Item("NOP").ToString
                txtTableList.Text = dRow.Item("TableList").ToString
                txtAddress.Text = dRow.Item("Address").ToString
                txtMobileNo.Text = dRow.Item("MobileNo").ToString
                lblTokenNo.Text = dRow.Item("TokenNo").ToString

                ' Any exception raised while reading PayMethod or UPIAmount is swallowed. Both
                ' labels then keep their earlier values and loading carries on with OrderList.
                Try
                    lblPayMethod.Text = dRow.Item("PayMethod").ToString
                    lblUPIAmount.Text = Val(dRow.Item("UPIAmount")).ToString("0.00")
                Catch ex As Exception
                End Try

                txtOrderList.Text = dRow.Item("OrderList").ToString

                ' DeliveryCharge, PartyGSTIN and TakeAway are each tested for DBNull, so a null
                ' leaves the matching field at its NewEntry value.
                If Not IsDBNull(dRow.Item("DeliveryCharge")) Then
                    txtDeliveryCharge.Text = Val(dRow.Item("DeliveryCharge")).ToString("0.00")
                End If

                If Not IsDBNull(dRow.Item("PartyGSTIN")) Then
                    txtPartyGSTIN.Text = dRow.Item("PartyGSTIN").ToString
                End If

                If Not IsDBNull(dRow.Item("TakeAway")) Then
                    ' TakeAway receives the column's text form, whatever type the field itself is
                    ' declared as.
                    TakeAway = dRow.Item("TakeAway").ToString
                End If
            Next

            '---------For Grid----------------
            sqlQuery = "SELECT [SlNo],[BatchId],[BatchType],[BatchCode],[ItemId],[ItemCode],[ItemName],[HSNCode],[Qty],[Free],[PRate],[Rate],[CRate],[MRP],[GrossAmt],[CGSTPer],[CGSTAmt],[SGSTPer],[SGSTAmt],[IGSTPer],[IGSTAmt],[CessPer],[CessAmt],[CCessPer],[CCessAmt],[FloodCessPer],[FloodCessAmt],[ItemDiscountPer],[ItemDiscount],[Amount],[TaxableAmt],[NonTaxable],[TaxPer],[TaxAmount],[NetAmt],[blnTaxInc],[Description] FROM [tblSalesDetails] WHERE [InvId]=" & ID & " ORDER BY [SlNo]"
            ' Detail lines are read in SlNo order, so grid row i matches the i-th stored line.
            ds = obj.ExcuteSelectQuery(sqlQuery)
            Dim i As Integer = 1
            For Each dRow As DataRow In ds.Tables(0).Rows
                With grd
                    ' Column positions come from the form's index fields (BId, IId, Qty and the
                    ' rest), so the grid layout is set there rather than here.
                    .Cell(i, BId).Text = dRow.Item("BatchId").ToString
                    .Cell(i, BCT).Text = dRow.Item("BatchType").ToString
                    .Cell(i, BCo).Text = dRow.Item("BatchCode").ToString
                    .Cell(i, IId).Text = dRow.Item("ItemId").ToString
                    .Cell(i, ICo).Text = dRow.Item("ItemCode").ToString
                    .Cell(i, INa).Text = dRow.Item("ItemName").ToString
                    .Cell(i, INa).Text = dRow.Item("ItemName").ToString
                    .Cell(i, HSN).Text = dRow.Item("HSNCode").ToString
                    .Cell(i, Qty).Text = dRow.Item("Qty").ToString
                    .Cell(i, Free).Text = dRow.Item("Free").ToString
                    .Cell(i, prt).Text = dRow.Item("PRate").ToString
                    .Cell(i, Rat).Text = dRow.Item("Rate").ToString
                    .Cell(i, MRP).Text = dRow.Item("MRP").ToString

                    .Cell(i, CRat).Text = dRow.Item("CRate").ToString

                    ' Money columns go through Math.Round with GCurrencyRound, while rate and
                    ' percentage columns below are formatted with "0.00". The two kinds of column
                    ' therefore can differ in how many decimals they show.
                    .Cell(i, groAmt).Text = Math.Round(dRow.Item("GrossAmt"), GCurrencyRound)

                    .Cell(i, DisPer).Text = Val(dRow.Item("ItemDiscountPer")).ToString("0.00")
                    .Cell(i, DisAmt).Text = Math.Round(dRow.Item("ItemDiscount"), GCurrencyRound)
                    .Cell(i, Amt).Text = Math.Round(dRow.Item("Amount"), GCurrencyRound)
                    .Cell(i, txbl).Text = Math.Round(dRow.Item("TaxableAmt"), GCurrencyRound)
                    .Cell(i, Ntxbl).Text = Math.Round(dRow.Item("NonTaxable"), GCurrencyRound)

                    .Cell(i, CPer).Text = Val(dRow.Item("CGSTPer")).ToString("0.00")
                    .Cell(i, CAmt).Text = Val(dRow.Item("CGSTAmt")).ToString("0.00")

                    .Cell(i, SPer).Text = Val(dRow.Item("SGSTPer")).ToString("0.00")
                    .Cell(i, SAmt).Text = Val(dRow.Item("SGSTAmt")).ToString("0.00")

                    .Cell(i, IPer).Text = Val(dRow.Item("IGSTPer")).ToString("0.00")
                    .Cell(i, IAmt).Text = Val(dRow.Item("IGSTAmt")).ToString("0.00")

                    .Cell(i, CSPer).Text = Val(dRow.Item("CessPer")).ToString("0.00")
                    .Cell(i, CSAmt).Text = Val(dRow.Item("CessAmt")).ToString("0.00")


                    ' These four cess columns are null-checked one by one, and a null leaves its
                    ' cell as it was rather than writing zero.
                    If Not IsDBNull(dRow.Item("CCessPer")) Then
                        .Cell(i, CCPer).Text = Val(dRow.Item("CCessPer")).ToString("0.00")
                    End If
                    If Not IsDBNull(dRow.Item("CCessAmt")) Then
                        .Cell(i, CCAmt).Text = Val(dRow.Item("CCessAmt")).ToString("0.00")
                    End If
                    If Not IsDBNull(dRow.Item("FloodCessPer")) Then
                        .Cell(i, FCPer).Text = Val(dRow.Item("FloodCessPer")).ToString("0.00")
                    End If
                    If Not IsDBNull(dRow.Item("FloodCessAmt")) Then
                        .Cell(i, FCAmt).Text = Val(dRow.Item("FloodCessAmt")).ToString("0.00")
                    End If

                    .Cell(i, TPer).Text = Val(dRow.Item("TaxPer")).ToString("0.00")
                    .Cell(i, TaxAmt).Text = Math.Round(dRow.Item("TaxAmount"), GCurrencyRound)
                    .Cell(i, NetAmt).Text = Math.Round(dRow.Item("NetAmt"), GCurrencyRound)
                    ' The tax-inclusive flag is stored as the column's text form, so code that
                    ' reads this cell must compare it against that text.
                    .Cell(i, taxInc).Text = dRow.Item("blnTaxInc").ToString
                    .Cell(i, Des).Text = dRow.Item("Description").ToString

                    ' As in the order grid, one row is added per loaded line before i moves on to
                    ' the next.
                    grd.Rows += 1
                    i = i + 1
                End With
            Next
        End If


    End Sub

End Class
