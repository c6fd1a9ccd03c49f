' Saves the sales voucher on the form when the Save toolbar button is clicked. It checks
' permission and the entry, settles the party and the payment split, then appends every SQL
' statement to the shared strSql field and runs them together through one call to
' obj.SQLBulkQuery. The batch holds, in order: the tblSales header insert or update, the deletes
' of the old rows when editing, one tblSalesDetails row per grid line, optional item-rate updates
' and stock-out rows. Only after that call succeeds does the code close checked kitchen orders,
' log the action, print and reset the form through NewEntry and Bind.
Imports System.Data.SqlClient
Imports FlexCell

Partial Public Class frmSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every Exit Sub before the Try returns before anything is appended to strSql, so the user can
    ''' correct the entry and press Save again.
    ''' </summary>
    Private Sub Save(sender As System.Object, e As System.EventArgs) Handles SaveToolStripButton.Click
        Dim lngBillNo As Integer
        Dim intLedgerId As Integer
        Dim str As String

        Dim intCount As Integer
        Dim strParty As String

        ' Starts True so that auto-print without GPrintMessage prints without asking; only the
        ' Yes/No prompt can turn it off.
        Dim blnPrint As Boolean = True

        ' Editing needs Edit permission and a new entry needs Create permission, each checked with
        ' the same third argument True.
        If EditMode = True Then
            If CheckPermission(VchType, PermissionAction.Edit, True) = False Then Exit Sub
        Else
            If Not CheckPermission(VchType, PermissionAction.Create, True) = True Then Exit Sub
        End If

        ' The grid loop only raises these flags; the messages come afterwards in a fixed order
        ' (batch code, quantity, item, expiry), so only the first failing kind is reported even
        ' when several rows fail in different ways.
        Dim blnBarCode As Boolean
        Dim blnQty As Boolean
        Dim blnRate As Boolean
        Dim blnExpiry As Boolean
        Dim blnVoucher As Boolean

        If txtInvNo.Text = "" Then
            MsgBox("Please enter a valid Invoice No", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' A SalesOrder always needs a party, while other types need one only for Credit; a Cash
        ' sale with a blank party is later posted as the general customer.
        If VchType = "SalesOrder" Then
            If cboParty.Text = "" Then
                MsgBox("You must select a Party for Sales Order", MsgBoxStyle.Information)
                Exit Sub
            End If
        Else
            If (cboMOP.Text = "Credit") And (cboParty.Text = "") Then
                MsgBox("You must select a Party for Credit Sales", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        ' Data rows are taken as 1 to Rows - 2 everywhere in this method, so Rows = 3 means
        ' exactly one item line and anything less means none.
        If grd.Rows < 3 Then
            MsgBox("Please Enter Items to Save", MsgBoxStyle.Information)
            Exit Sub
        End If

        For intCount = 1 To grd.Rows - 2
            ' An empty batch code is rejected only when BarCode is on.
            If BarCode Then
                If grd.Cell(intCount, BCo).Text = "" Then blnBarCode = True
            End If

            ' Val gives 0 for blank or non-numeric text, so a Qty cell holding "" or "abc" is
            ' treated as zero.
            If Val(grd.Cell(intCount, Qty).Text) = 0 Then blnQty = True 'Qty is zero

            ' A row whose IId cell is blank or 0 sets blnRate, which produces the item-selection
            ' message below.
            If Val(grd.Cell(intCount, IId).Text) = 0 Then blnRate = True 'Item is not selected

            ' A row whose Exp cell reads "True" with a blank EXD sets the flag, but it blocks the
            ' save only for Sales, PettySales and DeliveryNote while GExpiry is on.
            If grd.Cell(intCount, Exp).Text = "True" And Trim(grd.Cell(intCount, EXD).Text) = "" Then
                blnExpiry = True
            End If
        Next

        If blnBarCode = True Then
            MsgBox("You should enter Batch Code", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If blnQty = True Then
            MsgBox("Qty should be greater than zero", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If blnRate = True Then
            MsgBox("Select Items Propertly", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If VchType = "Sales" Or VchType = "PettySales" Or VchType = "DeliveryNote" Then
            If GExpiry Then
                If blnExpiry = True Then
                    MsgBox("You should enter Expiry Date for Expiry Item", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            End If
        End If

        ' Summarize runs after validation and before any SQL is built, so the grid and totals it
        ' leaves are what gets saved.
        If GSummarizeInvoice Then Summarize()

        ' blnVoucher becomes the Processed column of a new tblSales row, so it is True only for
        ' Sales and PettySales.
        If VchType = "Sales" Or VchType = "PettySales" Then
            blnVoucher = True
        End If

        Try
            ' With "<NONE>" selected the header stores id 0 and the text "<NONE>"; otherwise it
            ' stores the selected pair's Value and the shown text.
            Dim intPriceListID = 0
            Dim strPriceList As String
            strPriceList = "<NONE>"
            If Not cboPriceList.Text = "<NONE>" Then
                intPriceListID = CInt(CType(cboPriceList.SelectedItem, ValueDescriptionPair).Value)
                strPriceList = cboPriceList.Text
            End If

            ' A blank party posts to ledger 100 as "<GENERAL CUSTOMER>" and resets the state to
            ' the company state.
            If cboParty.Text = "" Then
                intLedgerId = 100
                strParty = "<GENERAL CUSTOMER>"

                cboState.Text = GCompanyState
            Else
                ' Replace doubles each single quote so the text stays inside its SQL literal, e.g.
                ' O'Neil becomes O''Neil; every text value below is treated the same way. The name
                ' is checked against tblLedger, but the id is read from the combo's selected item.
                If obj.isExist("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='" & Replace(cboParty.Text, "'", "''") & "'") Then
                    intLedgerId = CInt(CType(cboParty.SelectedItem, ValueDescriptionPair).Value)
                    strParty = cboParty.Text
                Else
                    ' A typed name not found in tblLedger is refused for Credit sales and for
                    ' sales orders; for any other sale it is kept as the party name and posted
                    ' under ledger 100.
                    If cboMOP.Text = "Credit" Or VchType = "SalesOrder" Then
                        MsgBox("Customer does not exist;Create new customer Press F3", MsgBoxStyle.OkOnly)
                        Exit Sub
                    Else
                        intLedgerId = 100
                        strParty = cboParty.Text
                    End If
                End If
            End If

            Dim objfrm As frmCashDesk
            Dim objfrmCash As frmCashDesk
            ' For Sales, PettySales and Service, Mixed always opens the cash desk in Card mode,
            ' Cash opens it only when GCashDesk is on, and both are shown modally with Me before
            ' the payment labels are read into the SQL.
            If VchType = "Sales" Or VchType = "PettySales" Or VchType = "Service" Then
                If cboMOP.Text = "Mixed" Then
                    objfrm = New frmCashDesk
                    objfrm.LoadWindow(Val(lblTotal.Text), EditMode, "Card", Me, Val(lblCash.Text), Val(lblCardAmount.Text), Val(lblBalance.Text), Val(lblUPIAmount.Text), lblPayMethod.Text, False)
                    objfrm.ShowDialog()
                    objfrm.Dispose()
                End If

                If GCashDesk And cboMOP.Text = "Cash" Then
                    objfrmCash = New frmCashDesk
                    objfrmCash.LoadWindow(Val(lblTotal.Text), EditMode, "Cash", Me, Val(lblCash.Text), 0, Val(lblBalance.Text), 0, "Cash", False)
                    objfrmCash.ShowDialog()
                    objfrmCash.Dispose()
                End If

                ' Without the cash desk a Cash sale is paid in full in cash, e.g. a total of 450
                ' gives Cash 450 and zero for card, UPI and balance.
                If cboMOP.Text = "Cash" And Not GCashDesk Then
                    lblCash.Text = lblTotal.Text
                    lblCardAmount.Text = "0"
                    lblUPIAmount.Text = "0"
                    lblBalance.Text = "0"
                End If
            End If

            Me.Cursor = Cursors.WaitCursor

            ' Editing rewrites the row whose InvId is RefId. InvNo, AN, VchType, the counter, the
            ' token, the user and the creation date are not in the SET list, so those values stay
            ' as first saved.
            If EditMode = True Then
                lngBillNo = RefId

                str = "UPDATE [tblSales] SET "
                str = str & "[InvDate] ='" & Me.dtpDate.Value.Date & "',"
                str = str & "[MOP] ='" & Replace(Me.cboMOP.Text, "'", "''") & "',"
                str = str & "[TaxType] ='" & Replace(Me.cboTaxType.Text, "'", "''") & "',"
                str = str & "[TaxMode]='<NA>',"
                str = str & "[State]='" & Replace(Me.cboState.Text, "'", "''") & "',"
                str = str & "[BillType]='" & Replace(Me.cboBillType.Text, "'", "''") & "',"
                str = str & "[LedgerId] =" & intLedgerId & ","
                str = str & "[Party] ='" & Replace(strParty, "'", "''") & "',"
                str = str & "[PriceListID]=" & intPriceListID & ","
                str = str & "[PriceList]='" & Replace(strPriceList, "'", "''") & "',"
                str = str & "[Qty]=" & Val(Me.lblQty.Text) & ","
                str = str & "[Free]=" & Val(Me.lblFree.Text) & ","
                str = str & "[DiscountPer]=" & Val(Me.txtDisPer.Text) & ","
                str = str & "[Discount] =" & Val(Me.txtDiscount.Text) & ","
                str = str & "[CGSTAmt]=" & Val(Me.lblCGSTAmt.Text) & ","
                str = str & "[SGSTAmt]=" & Val(Me.lblSGSTAmt.Text) & ","
                str = str & "[IGSTAmt]=" & Val(Me.lblIGSTAmt.Text) & ","
                str = str & "[CessAmt]=" & Val(Me.lblCessAmt.Text) & ","
                str = str & "[FloodCessAmt]=" & Val(Me.lblFloodCessAmt.Text) & ","
                str = str & "[TaxAmt] =" & Val(Me.lblTaxAmt.Text) & ","
                str = str & "[GrossAmt] =" & Val(Me.lblGrossAmt.Text) & ","
                str = str & "[NetAmt] =" & Val(Me.lblNetAmt.Text) & ","
                str = str & "[BillAmt] =" & Val(Me.lblTotal.Text) & ","
                ' Each saved edit sets Cancelled and Sync to 'False', whatever they held before.
                str = str & "[Cancelled] ='False' ,"
                str = str & "[OtherExpense] =" & Val(Me.txtOtherExpense.Text) & ","
                str = str & "[SalesMan] ='" & Replace(Me.cboSalesMan.Text, "'", "''") & "',"
                ' Unlike the labels, this reads the selected item directly, so with no salesman
                ' selected it throws and the outer Catch shows the message before anything has
                ' run.
                str = str & "[SalesManId] =" & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ","
                str = str & "[TaxableAmt] =" & Val(lblTaxableAmt.Text) & " ,"
                str = str & "[NonTaxableAmt] = " & Val(lblNonTaxAmt.Text) & ","
                str = str & "[ItemDiscount] =" & Val(lblItemDiscount.Text) & ","
                str = str & "[Narration] ='" & Replace(Me.txtNarration.Text, "'", "''") & "'"
                str = str & ",[Cash]=" & Val(Me.lblCash.Text) & ""
                str = str & ",[CardAmount]=" & Val(Me.lblCardAmount.Text) & ""
                str = str & ",[Balance]=" & Val(Me.lblBalance.Text) & ""
                str = str & ",[BankLedgerId]=" & Val(lblBankLedger.Tag) & ""
                str = str & ",[BankLedger]='" & Replace(Me.lblBankLedger.Text, "'", "''") & "'"
                str = str & ",[UPIAmount]=" & Val(Me.lblUPIAmount.Text) & ""
                str = str & ",[PayMethod]='" & Replace(Me.lblPayMethod.Text, "'", "''") & "'"
                str = str & ",[RoundOff] =" & Val(Me.txtRoundOff.Text) & ""
                str = str & ",[Amount] =" & Val(Me.lblAmount.Text) & ""
                str = str & ",[Address]='" & Replace(Me.txtAddress.Text, "'", "''") & "'"
                str = str & ",[MobileNo]='" & Replace(Me.txtMobileNo.Text, "'", "''") & "'"
                str = str & ",[PartyGSTIN]='" & Replace(Me.txtPartyGSTIN.Text, "'", "''") & "'"
                str = str & ",[TableList]='" & Replace(Me.txtTableList.Text, "'", "''") & "'"
                str = str & ",[OrderList]='" & Replace(Me.txtOrderList.Text, "'", "''") & "'"
                str = str & ",[TakeAway]='" & Me.chkTakeAway.Checked & "'"
                str = str & ",[Sync]='False'"
                str = str & " WHERE [InvId]=" & lngBillNo

                ' strSql is appended to rather than replaced; statements are separated by line
                ' breaks and run together later.
                strSql = strSql & str & vbCrLf
            Else
                Dim intTokenLimit As Integer

                ' The new InvId comes from GetMaxID, and KeyNo, the voucher number for this
                ' VchType, comes from GetVchID.
                lngBillNo = obj.GetMaxID("InvId", "tblSales")

                Dim KeyNo As Integer
                KeyNo = obj.GetVchID("AN", "tblSales", VchType)
                ' When KeyNo comes back as 1 the user may choose a starting number. A non-numeric
                ' reply or Cancel fails the conversion to Integer, the error is swallowed and
                ' KeyNo stays 1.
                If KeyNo = 1 Then
                    Try
                        KeyNo = InputBox("Enter Starting Invoice No", "Invoice", "1")
                    Catch ex As Exception

                    End Try
                End If

                ' Sales and PettySales put their configured prefix before the number, e.g. prefix
                ' P with KeyNo 25 gives "P25". Other types store the bare number, and AN always
                ' gets the bare KeyNo.
                txtInvNo.Text = KeyNo.ToString
                If VchType = "Sales" Then
                    txtInvNo.Text = GPrefixSales & KeyNo.ToString
                ElseIf VchType = "PettySales" Then
                    txtInvNo.Text = GPrefixPettySales & KeyNo.ToString
                End If

                ' The token number is shown on the form, saved as TokenNo and stamped with today's
                ' date as TokenDate.
                lblTokenNo.Text = obj.GetTokenNo("TokenNo", "tblSales")

                ' When not registered, a new save is refused once 100 or more rows of this VchType
                ' already exist in tblSales.
                If Not IsRegistered Then
                    intTokenLimit = obj.GetCount("SELECT COUNT(*) FROM [tblSales] WHERE [VchType]='" & VchType & "'")
                    If intTokenLimit > 99 Then
                        Me.Cursor = Cursors.Default
                        MessageBox.Show("Product expired")
                        Exit Sub
                    End If
                End If

                ' The column list and the VALUES below must stay in the same order, one to one.
                ' RefId gets 0, RefVch 'None', and ReceiptId and ReceiptAmt get 0,0; the empty
                ' append before those zeros adds nothing.
                str = "INSERT INTO [tblSales] "
                str = str & "([InvId],[InvNo],[AN],[InvDate],[VchType],[MOP],[TaxType],[TaxMode],[BillType],"
                str = str & "[State],[LedgerId],[Party],[RefId],[RefVch],[PriceListId],[PriceList],"
                str = str & "[Qty],[Free],[DiscountPer],[Discount],[CGSTAmt],[SGSTAmt],[IGSTAmt],"
                str = str & "[CessAmt],[FloodCessAmt],[TaxAmt],[GrossAmt],[ItemDiscount],[NetAmt],"
                str = str & "[BillAmt],[RoundOff],[Amount],[Cancelled],[OtherExpense],"
                str = str & "[SalesMan],[SalesManId],[CounterId],[Counter]"
                str = str & ",[TaxableAmt],[NonTaxableAmt],[ReceiptId],[ReceiptAmt],"
                str = str & "[Narration],[Cash],[CardAmount],[Balance],[BankLedgerId],[BankLedger],[UPIAmount],"
                str = str & "[PayMethod],[Address],[MobileNo],[PartyGSTIN],"
                str = str & "[TableList],[OrderList],[TokenNo],[TokenDate],[TakeAway],[UserId],[Date],[Processed],[Sync])"
                str = str & " VALUES (" & lngBillNo & ""
                str = str & ",'" & Replace(Me.txtInvNo.Text, "'", "''") & "'"
                str = str & "," & KeyNo & ""
                str = str & ",'" & Me.dtpDate.Value.Date & "'"
                str = str & ",'" & VchType & "'"
                str = str & ",'" & Replace(Me.cboMOP.Text, "'", "''") & "'"
                str = str & ",'" & Replace(Me.cboTaxType.Text, "'", "''") & "'"
                str = str & ",'<NA>'"

                str = str & ",'" & Replace(Me.cboBillType.Text, "'", "''") & "'"
                str = str & ",'" & Replace(Me.cboState.Text, "'", "''") & "'"

                str = str & "," & intLedgerId & ""
                str = str & ",'" & Replace(strParty, "'", "''") & "'"
                str = str & ",0"
                str = str & ",'None'"
                str = str & "," & intPriceListID & ""
                str = str & ",'" & Replace(strPriceList, "'", "''") & "'"

                str = str & "," & Val(Me.lblQty.Text) & ""
                str = str & "," & Val(Me.lblFree.Text) & ""
                str = str & "," & Val(Me.txtDisPer.Text) & ""
                str = str & "," & Val(Me.txtDiscount.Text) & ""
                str = str & "," & Val(Me.lblCGSTAmt.Text) & ""
                str = str & "," & Val(Me.lblSGSTAmt.Text) & ""
                str = str & "," & Val(Me.lblIGSTAmt.Text) & ""
                str = str & "," & Val(Me.lblCessAmt.Text) & ""
                str = str & "," & Val(Me.lblFloodCessAmt.Text) & ""
                str = str & "," & Val(Me.lblTaxAmt.Text) & ""
                str = str & "," & Val(Me.lblGrossAmt.Text) & ""
                str = str & "," & Val(Me.lblItemDiscount.Text) & ""
                str = str & "," & Val(Me.lblNetAmt.Text) & ""
                str = str & "," & Val(Me.lblTotal.Text) & ""
                str = str & "," & Val(Me.txtRoundOff.Text) & ""
                str = str & "," & Val(Me.lblAmount.Text) & ""
                ' New vouchers always start with Cancelled set to 'False'.
                str = str & ",'False'"
                str = str & "," & Val(Me.txtOtherExpense.Text) & ""
                str = str & ",'" & Replace(Me.cboSalesMan.Text, "'", "''") & "'"
                str = str & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ""
                str = str & "," & CType(cboCounter.SelectedItem, ValueDescriptionPair).Value & ""
                str = str & ",'" & Replace(cboCounter.Text, "'", "''") & "'"
                str = str & "," & Val(Me.lblTaxableAmt.Text) & ""
                str = str & "," & Val(Me.lblNonTaxAmt.Text) & ""
                str = str & ""
                str = str & ",0,0"
                str = str & ",'" & Replace(txtNarration.Text, "'", "''") & "'"
                str = str & "," & Val(Me.lblCash.Text) & ""
                str = str & "," & Val(Me.lblCardAmount.Text) & ""
                str = str & "," & Val(Me.lblBalance.Text) & ""
                str = str & "," & Val(lblBankLedger.Tag) & ""
                str = str & ",'" & Replace(Me.lblBankLedger.Text, "'", "''") & "'"
                str = str & "," & Val(Me.lblUPIAmount.Text) & ""
                str = str & ",'" & Replace(Me.lblPayMethod.Text, "'", "''") & "'"
                str = str & ",'" & Replace(txtAddress.Text, "'", "''") & "'"
                str = str & ",'" & Replace(txtMobileNo.Text, "'", "''") & "'"
                str = str & ",'" & Replace(txtPartyGSTIN.Text, "'", "''") & "'"
                str = str & ",'" & Replace(txtTableList.Text, "'", "''") & "'"
                str = str & ",'" & Replace(txtOrderList.Text, "'", "''") & "'"
                str = str & "," & Val(lblTokenNo.Text) & ""
                ' TokenDate takes only today's date, while the Date column takes the full current
                ' date and time.
                str = str & ",'" & Now.Date & "'"
                str = str & ",'" & chkTakeAway.Checked & "'"
                str = str & "," & UserID & ""
                str = str & ",'" & DateTime.Now & "'"
                ' The last two values fill Processed with blnVoucher and Sync with 'False'.
                str = str & ",'" & blnVoucher & "','False')"
                strSql = strSql & str & vbCrLf
            End If

            ' Editing deletes the voucher's old detail, stock and account rows in the same batch,
            ' ahead of the inserts that replace them. Stock rows are matched by VchType and RefId,
            ' account rows by TrType and VchId; lngBillNo equals RefId here.
            If EditMode = True Then
                str = "DELETE FROM [tblSalesDetails] WHERE [InvId]=" & lngBillNo
                strSql = strSql & str & vbCrLf
                If VchType = "Sales" Or VchType = "PettySales" Or VchType = "DeliveryNote" Then
                    str = "DELETE FROM [tblStockHistory] WHERE [VchType]='" & VchType & "' AND [RefId]=" & RefId
                    strSql = strSql & str & vbCrLf
                End If
                If VchType = "Sales" Or VchType = "PettySales" Or VchType = "Service" Then
                    str = "DELETE FROM [tblAccounts] WHERE [TrType]='" & VchType & "' AND [VchId]=" & RefId
                    strSql = strSql & str & vbCrLf
                End If
            End If

            ' Each grid row becomes one detail row, with SlNo set to its grid row number from 1
            ' upward.
            For intCount = 1 To grd.Rows - 2
                str = "INSERT INTO [tblSalesDetails](" & _
                    "[InvId],[SlNo],[BatchId],[BatchType],[BatchCode],[ItemId],[ItemCode],[ItemName],[HSNCode],[Description],[Qty],[Free]," & _
                    "[Rate],[PRate],[CRate],[MRP],[GrossAmt]," & _
                    "[ItemDiscountPer],[ItemDiscount],[ExpDate],[CGSTPer],[CGSTAmt]," & _
                    "[SGSTPer],[SGSTAmt],[IGSTPer],[IGSTAmt],[CessPer],[CessAmt],[CCessPer],[CCessAmt],[FloodCessPer],[FloodCessAmt],[TaxPer],[TaxAmount]," & _
                    "[NetAmt],[Amount],[TaxableAmt],[NonTaxable],[blnTaxInc],[blnExp])" & _
                    " VALUES(" & lngBillNo & "," & intCount & "," & Val(grd.Cell(intCount, BId).Text) & ",'" & Replace(grd.Cell(intCount, BCT).Text, "'", "''") & "','" & Replace(grd.Cell(intCount, BCo).Text, "'", "''") & "'," & Val(grd.Cell(intCount, IId).Text) & ",'" & Replace(grd.Cell(intCount, ICo).Text, "'", "''") & "','" & Replace(grd.Cell(intCount, INa).Text, "'", "''") & "','" & Replace(grd.Cell(intCount, HSN).Text, "'", "''") & "','" & Replace(grd.Cell(intCount, Des).Text, "'", "''") & "'," & Val(grd.Cell(intCount, Qty).Text) & "," & Val(grd.Cell(intCount, Free).Text) & "," & _
                    "" & Val(grd.Cell(intCount, Rat).Text) & "," & Val(grd.Cell(intCount, prt).Text) & "," & Val(grd.Cell(intCount, CRat).Text) & "," & Val(grd.Cell(intCount, MRP).Text) & "," & Val(grd.Cell(intCount, groAmt).Text) & "," & _
                    "" & Val(grd.Cell(intCount, DisPer).Text) & "," & Val(grd.Cell(intCount, DisAmt).Text) & ",'" & Replace(grd.Cell(intCount, EXD).Text, "'", "''") & "'," & Val(grd.Cell(intCount, CPer).Text) & "," & Val(grd.Cell(intCount, CAmt).Text) & "," & _
                    "" & Val(grd.Cell(intCount, SPer).Text) & "," & Val(grd.Cell(intCount, SAmt).Text) & "," & Val(grd.Cell(intCount, IPer).Text) & "," & Val(grd.Cell(intCount, IAmt).Text) & "," & Val(grd.Cell(intCount, CSPer).Text) & "," & Val(grd.Cell(intCount, CSAmt).Text) & "," & Val(grd.Cell(intCount, CCPer).Text) & "," & Val(grd.Cell(intCount, CCAmt).Text) & "," & Val(grd.Cell(intCount, FCPer).Text) & "," & Val(grd.Cell(intCount, FCAmt).Text) & "," & Val(grd.Cell(intCount, TPer).Text) & "," & Val(grd.Cell(intCount, TaxAmt).Text) & "," & _
                    "" & Val(grd.Cell(intCount, NetAmt).Text) & "," & Val(grd.Cell(intCount, Amt).Text) & "," & Val(grd.Cell(intCount, txbl).Text) & "," & Val(grd.Cell(intCount, Ntxbl).Text) & ",'" & Replace(grd.Cell(intCount, taxInc).Text, "'", "''") & "','" & Replace(grd.Cell(intCount, Exp).Text, "'", "''") & "'" & _
                    ")"

                strSql = strSql & str & vbCrLf

                ' With GUpdateItemRate on, each line writes its MRP and rate back to the item
                ' master. When one item appears on two lines, the later line wins because the
                ' updates run in row order.
                If GUpdateItemRate Then
                    str = "UPDATE [tblItemMaster] SET [MRP] =" & Val(grd.Cell(intCount, MRP).Text) & ",[SRate] =" & Val(grd.Cell(intCount, Rat).Text) & " WHERE  [ItemID] = " & Val(grd.Cell(intCount, IId).Text)
                    strSql = strSql & str & vbCrLf
                End If
            Next

            ' Stock-out rows are written unless DNP is set, although an edit has already queued
            ' the delete of the old ones. Ids are numbered on from GetMaxID's result, e.g. 500
            ' gives 500, 501 and 502 for three lines.
            If VchType = "Sales" Or VchType = "PettySales" Or VchType = "DeliveryNote" Then
                If Not DNP Then
                    Dim intStockId As Integer
                    intStockId = obj.GetMaxID("[StockHisId]", "[tblStockHistory]")

                    For intCount = 1 To grd.Rows - 2
                        str = "INSERT INTO [tblStockHistory]([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[BatchId],[BatchType],[BatchCode],[ExpDate],[QtyOut],[FreeQtyOut],[PRate],[SRate],[CRate],[MRP])" & _
                                "VALUES (" & intStockId & ",'" & VchType & "','" & dtpDate.Value.Date & "'," & lngBillNo & "," & Val(grd.Cell(intCount, IId).Text) & "," & Val(grd.Cell(intCount, BId).Text) & ",'" & Replace(grd.Cell(intCount, BCT).Text, "'", "''") & "','" & Replace(grd.Cell(intCount, BCo).Text, "'", "''") & "','" & Replace(grd.Cell(intCount, EXD).Text, "'", "''") & "'," & Val(grd.Cell(intCount, Qty).Text) & "," & Val(grd.Cell(intCount, Free).Text) & "," & Val(grd.Cell(intCount, prt).Text) & "," & Val(grd.Cell(intCount, Rat).Text) & "," & Val(grd.Cell(intCount, CRat).Text) & "," & Val(grd.Cell(intCount, MRP).Text) & ")"
                        strSql = strSql & str & vbCrLf

                        intStockId = intStockId + 1
                    Next
                End If
            End If

            ' VoucherInsert gets the new or edited InvId and is called after all the statements
            ' above are appended but before the batch is run.
            If VchType = "Sales" Or VchType = "PettySales" Then
                VoucherInsert(lngBillNo)
            End If


            ' If the batch fails, nothing after this point runs: no kitchen orders are closed,
            ' nothing is logged and the form is not cleared, so the entry is still there to retry;
            ' the failed statements are dropped so that the retry builds them afresh.
            Dim blnTrn As Boolean = obj.SQLBulkQuery(strSql)
            If blnTrn = False Then
                Me.Cursor = Cursors.Default
                strSql = ""
                Exit Sub
            End If

            ' Checked kitchen orders are marked processed one statement at a time, outside the
            ' batch and only after it succeeded.
            If VchType = "Sales" Or VchType = "PettySales" Then
                ' A For loop's upper bound is fixed when the loop starts, so the explicit check on
                ' intKOTCount is what ends it once items are removed. Each removal shifts the
                ' later items up, so the index steps back to look at the same position again.
                ' Example with three items and the first two checked: both are removed at index 0,
                ' and the loop stops at index 1 because intKOTCount has fallen to 0.
                Dim intKOTCount As Integer = clbKOT.Items.Count - 1
                For intCount = 0 To intKOTCount
                    If intCount > intKOTCount Then
                        Exit For
                    End If
                    If clbKOT.GetItemChecked(intCount) Then
                        str = "UPDATE [tblOrder] SET [Processed]='True' WHERE [OrderId]=" & CType(clbKOT.Items.Item(intCount), ListItem3).ID
                        obj.ExecuteQuery(str)

                        clbKOT.Items.RemoveAt(intCount)
                        intCount = intCount - 1
                        intKOTCount = intKOTCount - 1
                    End If
                Next
            End If

            ' The log entry is written only after the batch succeeds, with the final invoice
            ' number.
            If EditMode = True Then
                obj.Log("EDIT", VchType & " VchNo : " & txtInvNo.Text, False)
            Else
                obj.Log("CREATE", VchType & " VchNo : " & txtInvNo.Text, False)
            End If

            ' Printing errors are swallowed, because the sale is already saved and the form must
            ' still be reset. Preview comes first; with GPrintMessage the user is asked, and with
            ' only chkAutoPrint the bill prints without a prompt.
            Try
                If chkPrintPreview.Checked Then
                    PrintPreview(sender, e)
                End If
                If chkAutoPrint.Checked Or GPrintMessage Then
                    If GPrintMessage Then
                        If MsgBox("do you want to print this Bill", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                            blnPrint = True
                        Else
                            blnPrint = False
                        End If
                    End If
                    If blnPrint Then Print(sender, e)
                End If
            Catch ex As Exception

            End Try

            ' These flags are cleared before NewEntry and Bind, so the next save is treated as a
            ' new voucher.
            EditMode = False
            DNP = False
            SOP = False

            NewEntry()
            Bind()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' Errors raised in the Try, such as a missing selection or a failing call, end here
            ' with only their message shown.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

End Class
