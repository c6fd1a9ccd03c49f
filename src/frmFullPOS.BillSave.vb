Imports FlexCell.Grid
Imports System.Data.SqlClient

Partial Public Class frmFullPOS

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Saves the bill on screen in one of two ways. With isKOT set it writes a KOT order to
    ''' tblOrder and tblOrderDetails and prints it. Otherwise it writes a POS bill with its details
    ''' and stock history, posts its accounts when needed and closes the orders it came from.
    ''' Savings is True for the whole run, and every exit path sets it back to False. Most
    ''' statements are gathered into strKSql or strSql and run in one SQLBulkQuery call; only the
    ''' KOT edit's order update and detail delete run at once.
    ''' </summary>
    Sub BillSave()
        ''SAVING 
        Savings = True

        If isKOT = True Then 'ISKOT

            ' Permission level 2 is checked when editing and 1 when creating; a refusal ends the
            ' save.
            If EditMode = True Then If CheckPermission("KOT", 2, True) = False Then Savings = False : Exit Sub
            If EditMode = False Then If CheckPermission("KOT", 1, True) = False Then Savings = False : Exit Sub

            If txtInvNoK.Text = "" Then MsgBox("Please enter a valid Invoice No", MsgBoxStyle.Information) : Savings = False : Exit Sub
            'CHECK FOT INVOICENUMBER VALIDITY
            If isTable = True Then If cboTable.Text = "<NONE>" Then MsgBox("You should select a Table", MsgBoxStyle.Information) : Savings = False : Exit Sub

            ' Item rows are 1 to Rows-2, so fewer than 3 rows means the grid holds no items.
            If grdKOT.Rows < 3 Then MsgBox("Please Enter Items to Save", 64) : Savings = False : Exit Sub

            'TO CHECK WHETHER QTY IS NOT NULL
            Dim intC As Integer = grdKOT.Rows - 2
            Dim bln As Boolean
            Dim blnZeroRate As Boolean
            ' Column 4 holds the quantity and column 1 the item id; one bad row is enough to
            ' refuse the whole KOT.
            For I As Integer = 1 To intC
                If Val(grdKOT.Cell(I, 4).Text) = 0 Then bln = True
                If Val(grdKOT.Cell(I, 1).Text) = 0 Then blnZeroRate = True
            Next
            If bln = True Then MsgBox("Qty should be greater than zero") : Savings = False : Exit Sub
            If blnZeroRate = True Then MsgBox("Select Items Propertly") : Savings = False : Exit Sub
            Dim Int1 As Integer = grdKOT.Rows - 2
            Dim blnZero As Boolean
            ' Column 5 is the rate; a zero rate on any row refuses the save.
            For I As Integer = 1 To Int1
                If Val(grdKOT.Cell(I, 5).Text) = 0 Then blnZero = True
            Next
            If blnZero = True Then MsgBox("Rate should be greater than zero") : Savings = False : Exit Sub

            ' Unlike the isTable check above, this refuses every KOT without a table, because the
            ' order row stores the table's id and name.
            If cboTable.Text = "<NONE>" Then MsgBox("Choose a Table for KOT") : Savings = False : Exit Sub
            Try
                Dim PartyId As Integer
                Dim PartyName As String
                ' An empty party books the order to ledger 100, "<GENERAL CUSTOMER>". A typed name
                ' must match a ledger, and the id is then taken from the combo's selected item.
                If cboParty.Text = "" Then
                    PartyId = 100
                    PartyName = "<GENERAL CUSTOMER>"
                Else
                    ' ''Check Customer
                    If obj.isExist("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='" & Replace(cboParty.Text, "'", "''") & "'") = True Then
                        PartyId = CType(cboParty.SelectedItem, mdlMain.ValueDescriptionPair).Value
                        PartyName = cboParty.Text
                    Else
                        MsgBox("Customer does not exist;Create new customer Press F3")
                        Savings = False
                        Exit Sub
                    End If
                End If
                ' A credit sale takes no tender, so the cash and card labels are blanked and the
                ' balance is zeroed.
                If cboMOP.Text = "Credit" Then
                    lblCash.Text = ""
                    lblCardAmount.Text = ""
                    lblBalance.Text = "0.00"
                End If
                Me.Cursor = Cursors.WaitCursor
                Dim blnReturn As Boolean = True
                '*********************************************************
                Dim OrderId As Integer
                If EditMode = True Then

                    ' An edit updates the existing order at once through SQLSingleQuery, before
                    ' the detail rows are rebuilt; if that fails, nothing else runs.
                    OrderId = RefId
                    Dim sSql As String = "UPDATE [tblOrder] SET [OrderDate] ='" & dtpDateK.Value & "',[LedgerId] =" & PartyId & ",[Party] ='" & Replace(PartyName, "'", "''") & "',[TableId]=" & CType(cboTable.SelectedItem, mdlMain.ValueDescriptionPair).Value & ",[Table]='" & cboTable.Text & "',[Qty]=" & Val(lblQty.Text) & ",[Amount] =" & Val(lblAmount.Text) & ",[Total] =" & Val(lblTotal.Text) & ",[Waiter] ='" & cboSalesMan.Text & "',[WaiterId] =" & CType(cboSalesMan.SelectedItem, mdlMain.ValueDescriptionPair).Value & ",[Narration] ='" & Replace(txtNarration.Text, "'", "''") & "',[Address]='" & Replace(txtAddress.Text, "'", "''") & "',[MobileNo]='" & Replace(txtMobileNo.Text, "'", "''") & "' WHERE [OrderId]=" & OrderId
                    blnReturn = obj.SQLSingleQuery(sSql)
                    If blnReturn = False Then Savings = False : Me.Cursor = Cursors.Default : Exit Sub
                Else
                    ' A new order gets its id from GetMaxID and its number from the AN counter for
                    ' KOT rows. With GResetInvNo the shown order number becomes the token number
                    ' instead, while AN still stores vchId.
                    OrderId = obj.GetMaxID("OrderId", "tblOrder")
                    ' vchId is the Alternative InvoiceId
                    Dim vchId As Integer
                    vchId = obj.GetVchID("AN", "tblOrder", "KOT")
                    txtInvNoK.Text = vchId.ToString
                    lblKTokenNo.Text = obj.GetTokenNo("TokenNo", "tblOrder")

                    If GResetInvNo = True Then
                        txtInvNoK.Text = lblKTokenNo.Text
                    End If
                    ' A new order starts with Priority 0 and with Ready, Processed and Cancelled
                    ' all False; [Date] takes the current time, and TokenDate, completed below,
                    ' takes only today's date.
                    Dim sSql As String = "INSERT INTO [tblOrder] ([OrderId],[OrderNo],[AN],[OrderDate],[VchType],[LedgerId],[Party],[TableId],[Table],[Qty],[Amount],[Total],[WaiterId],[Waiter],[Narration],[Address],[MobileNo],[UserId],[Date],[Priority],[Ready],[Processed],[Cancelled],[TokenNo],[TokenDate],[Tab]) VALUES (" & OrderId & ",'" & txtInvNoK.Text & "'," & vchId & ",'" & dtpDateK.Value & "','KOT'," & PartyId & ",'" & Replace(PartyName, "'", "''") & "'," & CType(cboTable.SelectedItem, mdlMain.ValueDescriptionPair).Value & ",'" & cboTable.Text & "'," & Val(lblQty.Text) & "," & Val(lblAmount.Text) & "," & Val(lblTotal.Text) & "," & CType(cboSalesMan.SelectedItem, mdlMain.ValueDescriptionPair).Value & ",'" & cboSalesMan.Text & "','" & Replace(txtNarration.Text, "'", "''") & "','" & Replace(txtAddress.Text, "'", "''") & "','" & Replace(txtMobileNo.Text, "'", "''") & "'," & UserID & ",'" & Now & "',0,'False','False','False'," & Val(lblKTokenNo.Text) & ",'"
                    Dim dt As Date = Now
                    sSql &= dt.Date & "','False')"
                    ' The insert is only queued in strKSql, so it runs together with the detail
                    ' rows.
                    strKSql &= sSql & vbNewLine
                End If
                '*********************************************************
                'Delete OrderDetails
                If EditMode = True Then
                    ' The old detail rows are deleted at once, ahead of the queued inserts, so an
                    ' edit replaces the whole item list.
                    Dim sSql As String = "DELETE FROM [tblOrderDetails] WHERE [OrderId]=" & OrderId
                    obj.SQLSingleQuery(sSql)
                End If
                Dim intCount As Integer = grdKOT.Rows - 2
                ' Each grid row becomes one detail row whose SlNo is its grid row number. Columns
                ' 1 to 6 and 8 give the item id, code, name, qty, rate, amount and description.
                For I As Integer = 1 To intCount
                    '''''''''''''***********OrderDetails**********'
                    Dim sSql As String = "INSERT INTO [tblOrderDetails]([OrderId],[SlNo],[ItemId],[ItemCode],[ItemName],[Qty],[Rate],[Amount],[Description]) VALUES(" & OrderId & "," & I & "," & Val(grdKOT.Cell(I, 1).Text) & ",'" & Replace(grdKOT.Cell(I, 2).Text, "'", "''") & "','" & Replace(grdKOT.Cell(I, 3).Text, "'", "''") & "'," & Val(grdKOT.Cell(I, 4).Text) & "," & Val(grdKOT.Cell(I, 5).Text) & "," & Val(grdKOT.Cell(I, 6).Text) & ",'" & Replace(grdKOT.Cell(I, 8).Text, "'", "''") & "')"
                    strKSql &= sSql & vbNewLine
                Next
                ' One bulk call runs the queued order insert and detail rows. On failure the queue
                ' is cleared so a retry starts empty, and no log, print or reset happens.
                blnReturn = obj.SQLBulkQuery(strKSql)
                If blnReturn = False Then Me.Cursor = Cursors.Default : Savings = False : strKSql = "" : Exit Sub
                If EditMode = True Then
                    obj.Log("EDIT", "KOT VchNo : " & txtInvNoK.Text & ",Date :" & dtpDateK.Text & " Amount : " & lblTotal.Text, False)
                Else
                    obj.Log("CREATE", "KOT VchNo : " & txtInvNoK.Text & ",Date :" & dtpDateK.Text & " Amount : " & lblTotal.Text, False)
                End If
                ' Any exception from printing or the sound is swallowed here, so the order already
                ' written stays written and the form still resets.
                Try

                    ' With GCategoryKOTPrint, each printer named in tblPrinterCategory gets only
                    ' the lines whose category (grid column 9) is linked to it. An item linked to
                    ' two printers prints on both, and a printer with no matching line gets
                    ' nothing. Otherwise the whole KOT prints cboKOTCopy times when auto print is
                    ' on.
                    If GCategoryKOTPrint = True Then
                        Dim frmOP As New frmOrderPrint
                        frmOP.LoadWindow(Me)
                        Dim dtP As DataTable = obj.GetDataTable("SELECT DISTINCT [Printer] FROM [tblPrinterCategory]")
                        For Each dtRow As DataRow In dtP.Rows
                            ' dtKOT is cleared and refilled for each printer just before
                            ' CategoryPrint is called for it.
                            dtKOT.Rows.Clear()
                            Dim dt As DataTable = obj.GetDataTable("SELECT DISTINCT [CategoryID] FROM [tblPrinterCategory] WHERE [Printer]='" & dtRow("Printer").ToString & "'")
                            For Each Row As DataRow In dt.Rows
                                For C As Integer = 1 To grdKOT.Rows - 2
                                    If grdKOT.Cell(C, 9).Text = Row("CategoryID").ToString Then
                                        Dim MyRow As DataRow = dtKOT.NewRow
                                        MyRow("SlNo") = grdKOT.Cell(C, 0).Text
                                        MyRow("ItemId") = grdKOT.Cell(C, 1).Text
                                        MyRow("ItemCode") = grdKOT.Cell(C, 2).Text
                                        MyRow("ItemName") = grdKOT.Cell(C, 3).Text
                                        MyRow("Qty") = grdKOT.Cell(C, 4).Text
                                        MyRow("Rate") = grdKOT.Cell(C, 5).Text
                                        MyRow("Amount") = grdKOT.Cell(C, 6).Text
                                        MyRow("Description") = grdKOT.Cell(C, 8).Text
                                        dtKOT.Rows.Add(MyRow)
                                    End If
                                Next
                            Next
                            If dtKOT.Rows.Count > 0 Then
                                Printer = dtRow("Printer").ToString
                                frmOP.CategoryPrint(Printer)
                            End If
                        Next
                    Else
                        If chkKOTAutoPrint.Checked = True Then
                            Dim intCopy As Integer = Val(cboKOTCopy.Text)
                            For I As Integer = 1 To intCopy
                                KOTPrint()
                            Next
                        End If
                    End If
                    If GKeypadSound = True Then
                        My.Computer.Audio.Play(Application.StartupPath & "\Audio\Save.wav", AudioPlayMode.Background)
                    End If
                Catch ex As Exception
                End Try
                ' After a save the KOT list is reloaded, the order is added to cboKOT and the form
                ' returns to new-entry mode.
                KOTLoad()
                cboKOT.Items.Add(New mdlMain.ValueDescriptionPair(OrderId, txtInvNoK.Text))
                EditMode = False
                NewEntry()
                Me.Cursor = Cursors.Default

                'KOT close
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information)

            End Try
            Savings = False
        Else
            Dim blnSaveStatus As Boolean = True
            ' POS permissions follow the same rule: 2 for edit, 1 for create.
            If EditMode = True Then If CheckPermission("POS", 2, True) = False Then Savings = False : Exit Sub
            If EditMode = False Then If CheckPermission("POS", 1, True) = False Then Savings = False : Exit Sub
            If txtInvNo.Text = "" Then MsgBox("Please enter a valid Invoice No", MsgBoxStyle.Information) : Savings = False : Exit Sub
            'CHECK FOT INVOICENUMBER VALIDITY
            If isTable = True Then If cboTable.Text = "<NONE>" Then MsgBox("You should select a Table", MsgBoxStyle.Information) : Savings = False : Exit Sub
            ' A credit bill needs a named party, because an empty party falls back to the general
            ' customer ledger.
            If cboMOP.Text = "Credit" And cboParty.Text = "" Then MsgBox("You must select a Party for Credit Sales", MsgBoxStyle.Information) : Savings = False : Exit Sub
            If grd.Rows < 3 Then MsgBox("Please Enter Items to Save", 64) : Savings = False : Exit Sub

            'TO CHECK WHETHER BATCH CODE IS NOT NULL
            'TO CHECK WHETHER QTY IS NOT NULL
            Dim intC As Integer = grd.Rows - 2
            Dim bln As Boolean
            Dim blnZeroBCode As Boolean
            Dim blnZeroQty As Boolean
            ' With BarCode on, every row needs a batch code in column BCo. Every row needs a
            ' non-zero Qty and a non-zero item id in IId; a zero item id is reported as "Select
            ' Items Propertly".
            For I As Integer = 1 To intC
                If BarCode = True Then If grd.Cell(I, BCo).Text = "" Then blnZeroBCode = True
                If Val(grd.Cell(I, Qty).Text) = 0 Then bln = True
                If Val(grd.Cell(I, IId).Text) = 0 Then blnZeroQty = True
            Next
            If blnZeroBCode = True Then MsgBox("You should enter Batch Code") : Savings = False : Exit Sub
            If bln = True Then MsgBox("Qty should be greater than zero") : Savings = False : Exit Sub
            If blnZeroQty = True Then MsgBox("Select Items Propertly") : Savings = False : Exit Sub

            Try

                ' "<NONE>" leaves the price list id at 0; otherwise the id comes from the selected
                ' combo item.
                Dim intPlId As Integer = 0
                Dim strPriceList As String = "<NONE>"
                ''Get PriceList Id
                If cboPriceList.Text <> "<NONE>" Then
                    intPlId = CType(cboPriceList.SelectedItem, mdlMain.ValueDescriptionPair).Value
                    strPriceList = cboPriceList.Text
                End If
                ''Get Customer Id
                Dim intPartyId As Integer
                Dim strPartyName As String
                ' With no party the bill goes to ledger 100, and cboState is set to GCompanyState,
                ' which the saved State column then takes.
                If cboParty.Text = "" Then
                    intPartyId = 100
                    strPartyName = "<GENERAL CUSTOMER>"
                    cboState.Text = GCompanyState
                Else
                    '''''''''''''''''''''''''''Check Customer
                    If obj.isExist("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='" & Replace(cboParty.Text, "'", "''") & "'") = True Then
                        intPartyId = CType(cboParty.SelectedItem, mdlMain.ValueDescriptionPair).Value
                        strPartyName = cboParty.Text
                    Else
                        MsgBox("Customer does not exist;Create new customer Press F3")
                        Savings = False
                        Exit Sub
                    End If
                End If

                ''''''''''''''''''''Cash Page''''''''''''''''''''''''
                If chkClosedBill.Checked = True Then

                    ' Tender is taken only for a closed bill. A Mixed bill opens frmCashDesk in
                    ' card mode with the current cash, card, UPI and pay-method labels.
                    If cboMOP.Text = "Mixed" Then

                        Dim frmM As New frmCashDesk
                        frmM.LoadWindow(Val(lblTotal.Text), EditMode, "Card", Me, Val(lblCash.Text), Val(lblCardAmount.Text), Val(lblBalance.Text), Val(lblUPIAmount.Text), lblPayMethod.Text, True)
                        frmM.ShowDialog()
                        frmM.Dispose()

                    End If

                    ' A Cash bill opens the cash desk only when GCashDesk is on, passing zero card
                    ' and UPI amounts.
                    If GCashDesk = True And cboMOP.Text = "Cash" Then
                        Dim frmC As New frmCashDesk
                        frmC.LoadWindow(Val(lblTotal.Text), EditMode, "Cash", Me, Val(lblCash.Text), 0, Val(lblBalance.Text), 0, "Cash", True)
                        frmC.ShowDialog()
                        frmC.Dispose()
                    End If

                    ' For a caller other than frmPOS, frmCashDesk.LoadWindow sets isCashDesk False
                    ' and only its OK sets it True. Closing the desk with Cancel or Esc therefore
                    ' abandons the save here.
                    If (GCashDesk = True And cboMOP.Text = "Cash") Or cboMOP.Text = "Mixed" Then
                        If isCashDesk = False Then Savings = False : Exit Sub
                    End If
                    ' Without the desk a Cash bill is taken as paid exactly: cash equals the
                    ' total, nothing is on card or UPI, and there is no change.
                    If cboMOP.Text = "Cash" And GCashDesk = False Then

                        lblCash.Text = lblTotal.Text
                        lblCardAmount.Text = "0"
                        lblUPIAmount.Text = "0"
                        lblBalance.Text = "0"
                    End If
                End If
                ''''''''''''''''''''Cash Page End''''''''''''''''''''''''
                Me.Cursor = Cursors.WaitCursor
                Dim blnReturn As Boolean = True
                '*********************************************************
                Dim InvId As Integer
                ' An edit keeps InvId = RefId and queues an UPDATE of the bill's columns. Bill
                ' number, AN, token, price list and Processed are left as first saved.
                If EditMode = True Then

                    InvId = RefId
                    Dim sSql As String
                    sSql = "UPDATE [tblSales] SET [InvDate] ='" & dtpDate.Value & "',[MOP] ='" & cboMOP.Text & "',[TaxType] ='" & TaxType & "',[State]='" & cboState.Text & "',[BillType]='" & cboBillType.Text & "',[LedgerId] =" & intPartyId & ",[Party] ='" & Replace(strPartyName, "'", "''") & "',[Qty]=" & Val(lblQty.Text) & ",[Free]=" & Val(lblFree.Text) & ",[DiscountPer]=" & Val(txtDisPer.Text) & ",[Discount] =" & Val(txtDiscount.Text) & ",[CGSTAmt]=" & Val(lblCGSTAmt.Text) & ",[SGSTAmt]=" & Val(lblSGSTAmt.Text) & ",[IGSTAmt]=" & Val(lblIGSTAmt.Text) & ",[CessAmt]=" & Val(lblCessAmt.Text) & ",[FloodCessAmt]=" & Val(lblFloodCessAmt.Text) & ",[TaxAmt] =" & Val(lblTaxAmt.Text) & ",[GrossAmt] =" & Val(lblGrossAmt.Text) & ",[NetAmt] =" & Val(lblNetAmt.Text) & ",[BillAmt] =" & Val(lblTotal.Text) & ",[Cancelled] ='False' ,[OtherExpense] =" & Val(txtOtherExpense.Text) & ",[SalesMan] ='" & cboSalesMan.Text & "',[SalesManId] =" & CType(cboSalesMan.SelectedItem, mdlMain.ValueDescriptionPair).Value & ",[CounterId]=" & CType(cboCounter.SelectedItem, mdlMain.ValueDescriptionPair).Value & ",[Counter]='" & cboCounter.Text & "',[TaxableAmt] =" & Val(lblTaxableAmt.Text) & " ,[NonTaxableAmt] = " & Val(lblNonTaxAmt.Text) & ",[ItemDiscount] =" & Val(lblItemDiscount.Text) & ",[Narration] ='" & Replace(txtNarration.Text, "'", "''") & "'"
                    ' The tender columns come from the labels frmCashDesk filled; BankLedgerId is
                    ' read from lblBankLedger.Tag, where the desk stores the ledger id.
                    sSql &= ",[Cash] =" & Val(lblCash.Text) & ",[CardAmount] =" & Val(lblCardAmount.Text) & ",[Balance] = " & Val(lblBalance.Text) & ",[BankLedgerId]=" & Val(lblBankLedger.Tag) & ",[BankLedger]='" & lblBankLedger.Text & "',[UPIAmount]=" & Val(lblUPIAmount.Text) & ",[PayMethod]='" & lblPayMethod.Text & "'"

                    sSql &= ",[RoundOff] =" & Val(txtRoundOff.Text) & ",[Amount] =" & Val(lblAmount.Text) & ",[ExtraCharge]=" & Val(txtExtraCharge.Text) & ",[DeliveryCharge]=" & Val(txtDeliveryCharge.Text) & ",[NOP]=" & Val(txtNOP.Text) & ",[TableList]='" & txtTableList.Text & "',[OrderList]='" & txtOrderList.Text & "',[Address]='" & Replace(txtAddress.Text, "'", "''") & "',[MobileNo]='" & Replace(txtMobileNo.Text, "'", "''") & "',[PartyGSTIN]='" & Replace(txtPartyGSTIN.Text, "'", "''") & "',[TakeAway]='" & TakeAway & "',[Sync]='False' WHERE [InvId]=" & InvId

                    strSql &= sSql & vbNewLine

                Else
                    ' A 0 from GetMaxID stops the save before the bill statement is queued.
                    InvId = obj.GetMaxID("InvId", "tblSales")
                    If InvId = 0 Then Savings = False : Me.Cursor = Cursors.Default : Exit Sub
                    Dim vchId As Integer
                    vchId = obj.GetVchID("AN", "tblSales", "POS")
                    ' When the AN counter gives 1, the cashier is asked for a starting number. A
                    ' cancelled or non-numeric answer fails the conversion, is swallowed and
                    ' leaves 1; an answer of 0 ends the save below.
                    If vchId = 1 Then
                        Try

                            vchId = InputBox("Enter Starting Invoice No", "Invoice", "1")

                        Catch ex As Exception

                        End Try
                    End If
                    ' The invoice number is GPrefixPOS followed by the AN value, or by the token
                    ' number when GResetInvNo is on; the AN column stores vchId in both cases.
                    txtInvNo.Text = mdlMain.GPrefixPOS & vchId.ToString
                    If vchId = 0 Then Savings = False : Me.Cursor = Cursors.Default : Exit Sub
                    lblTokenNo.Text = obj.GetTokenNo("TokenNo", "tblSales")
                    If GResetInvNo = True Then
                        txtInvNo.Text = mdlMain.GPrefixPOS & lblTokenNo.Text
                    End If

                    ''''''''''''''''''For Demo - Upto 99 records.''''''''''''''''''''''''''
                    If IsRegistered = False Then
                        Dim x As Integer
                        ' Until registered, a new POS bill is refused once more than 99 POS rows
                        ' exist in tblSales, cancelled ones included.
                        x = obj.GetCount("SELECT COUNT(*) FROM [tblSales] WHERE [VchType]='POS'")
                        If x > 99 Then
                            Me.Cursor = Cursors.Default
                            MessageBox.Show("Product expired")
                            Savings = False
                            Exit Sub
                        End If
                    End If
                    ' The picked day is kept and set to the current time of day. Starting from
                    ' midnight of that day, now's hours, minutes and seconds are added, so saving
                    ' at 14:32:10 stamps the chosen day at 14:32:10.
                    dtpDate.Value = dtpDate.Value.Date
                    dtpDate.Value = dtpDate.Value.AddHours(Now.Hour)
                    dtpDate.Value = dtpDate.Value.AddMinutes(Now.Minute)
                    dtpDate.Value = dtpDate.Value.AddSeconds(Now.Second)
                    ' The insert fixes VchType 'POS', TaxMode '<NA>', RefId 0, RefVch 'None' and
                    ' zero receipt values; Cancelled starts False.
                    Dim sSql As String = "INSERT INTO [tblSales] ([InvId],[InvNo],[AN],[InvDate],[VchType],[MOP],[TaxType],[TaxMode],[BillType],[State],[LedgerId],[Party],[RefId],[RefVch],[PriceListID],[PriceList],[Qty],[Free],[DiscountPer],[Discount],[CGSTAmt],[SGSTAmt],[IGSTAmt],[CessAmt],[FloodCessAmt],[TaxAmt],[GrossAmt],[ItemDiscount],[NetAmt],[BillAmt],[RoundOff],[Amount],[Cancelled],[OtherExpense],[SalesMan],[SalesManId],[CounterId],[Counter],[TaxableAmt],[NonTaxableAmt],[ReceiptId],[ReceiptAmt],[Narration],[Cash],[CardAmount],[Balance],[BankLedgerId],[BankLedger],[UPIAmount],[PayMethod],[ExtraCharge],[DeliveryCharge],[NOP],[TableList],[OrderList],[Address],[MobileNo],[PartyGSTIN],[TokenNo],[TokenDate],[TakeAway],[UserId],[Date],[Processed],[Sync]) VALUES (" & InvId & ",'" & txtInvNo.Text & "'," & vchId & ",'" & dtpDate.Value & "','POS','" & cboMOP.Text & "','" & TaxType & "','<NA>','" & cboBillType.Text & "','" & cboState.Text & "'," & intPartyId & ",'" & Replace(strPartyName, "'", "''") & "',0,'None'," & intPlId & ",'" & strPriceList & "'," & Val(lblQty.Text) & "," & Val(lblFree.Text) & "," & Val(txtDisPer.Text) & "," & Val(txtDiscount.Text) & "," & Val(lblCGSTAmt.Text) & "," & Val(lblSGSTAmt.Text) & "," & Val(lblIGSTAmt.Text) & "," & Val(lblCessAmt.Text) & "," & Val(lblFloodCessAmt.Text) & "," & Val(lblTaxAmt.Text) & "," & Val(lblGrossAmt.Text) & "," & Val(lblItemDiscount.Text) & "," & Val(lblNetAmt.Text) & "," & Val(lblTotal.Text) & "," & Val(txtRoundOff.Text) & "," & Val(lblAmount.Text) & ",'False'," & Val(txtOtherExpense.Text) & ",'" & cboSalesMan.Text & "'," & CType(cboSalesMan.SelectedItem, mdlMain.ValueDescriptionPair).Value & "," & CType(cboCounter.SelectedItem, mdlMain.ValueDescriptionPair).Value & ",'" & cboCounter.Text & "'," & Val(lblTaxableAmt.Text) & "," & Val(lblNonTaxAmt.Text) & ",0,0,'" & Replace(txtNarration.Text, "'", "''") & "'"
                    sSql &= "," & Val(lblCash.Text) & "," & Val(lblCardAmount.Text) & "," & Val(lblBalance.Text) & "," & Val(lblBankLedger.Tag) & ",'" & lblBankLedger.Text & "'," & Val(lblUPIAmount.Text) & ",'" & lblPayMethod.Text & "'," & Val(txtExtraCharge.Text) & "," & Val(txtDeliveryCharge.Text) & "," & Val(txtNOP.Text) & ",'" & txtTableList.Text & "','" & txtOrderList.Text & "','" & Replace(txtAddress.Text, "'", "''") & "','" & Replace(txtMobileNo.Text, "'", "''") & "','" & Replace(txtPartyGSTIN.Text, "'", "''") & "'," & Val(lblTokenNo.Text) & ",'"

                    Dim dt As Date = Now
                    sSql &= dt.Date & "','" & TakeAway & "'," & UserID & ",'"
                    ' Processed takes the closed-bill tick as "True" or "False"; an open bill
                    ' stays False until frmCloseBill marks it and posts its accounts.
                    sSql &= Date.Now & "','" & chkClosedBill.Checked & "','False')"

                    strSql &= sSql & vbNewLine
                End If



                ''Delete Details
                If EditMode = True Then
                    ' Editing queues deletes of the old detail, stock-history and account rows
                    ' keyed on RefId. They are placed ahead of the inserts that replace them in
                    ' the same bulk call.
                    Dim sSql As String = "DELETE FROM [tblSalesDetails] WHERE [InvId]=" & InvId
                    strSql &= sSql & vbNewLine
                    sSql = "DELETE FROM [tblStockHistory] WHERE [VchType]='POS' AND [RefId]=" & RefId
                    strSql &= sSql & vbNewLine
                    '''''''''''''''''Account registion delete
                    ' An edit posts the accounts again below, whether the bill is closed or not.
                    sSql = "DELETE FROM [tblAccounts] WHERE [TrType]='POS' AND [VchId]=" & RefId
                    strSql &= sSql & vbNewLine
                End If

                ' One detail row is written per grid row, with SlNo set to the grid row number.
                ' Item code, name and description are sent as Unicode literals, ExpDate is left
                ' empty and blnExp is False.
                For I As Integer = 1 To grd.Rows - 2
                    '''''''''''''***********SalesDetail**********'
                    Dim sSql As String = "INSERT INTO [tblSalesDetails]  ([InvId],[SlNo],[BatchId],[BatchType],[BatchCode],[ItemId],[ItemCode],[ItemName],[HSNCode],[Qty],[Free],[Rate],[PRate],[CRate],[MRP],[GrossAmt],[ItemDiscountPer],[ItemDiscount],[ExpDate],[CGSTPer],[CGSTAmt],[SGSTPer],[SGSTAmt],[IGSTPer],[IGSTAmt],[CessPer],[CessAmt],[CCessPer],[CCessAmt],[FloodCessPer],[FloodCessAmt],[TaxPer],[TaxAmount],[NetAmt],[Amount],[TaxableAmt],[NonTaxable],[blnTaxInc],[blnExp],[Description]) VALUES(" & InvId & "," & I & "," & Val(grd.Cell(I, BId).Text) & ",'" & grd.Cell(I, BCT).Text & "','" & grd.Cell(I, BCo).Text & "'," & Val(grd.Cell(I, IId).Text) & ",N'" & Replace(grd.Cell(I, ICo).Text, "'", "''") & "',N'" & Replace(grd.Cell(I, INa).Text, "'", "''") & "','" & grd.Cell(I, HSN).Text & "'," & Val(grd.Cell(I, Qty).Text) & "," & Val(grd.Cell(I, Free).Text) & "," & Val(grd.Cell(I, Rat).Text) & "," & Val(grd.Cell(I, prt).Text) & "," & Val(grd.Cell(I, CRat).Text) & "," & Val(grd.Cell(I, MRP).Text) & "," & Val(grd.Cell(I, GroAmt).Text) & "," & Val(grd.Cell(I, DisPer).Text) & "," & Val(grd.Cell(I, DisAmt).Text) & ",'" & "" & "'," & Val(grd.Cell(I, CPer).Text) & "," & Val(grd.Cell(I, CAmt).Text) & "," & Val(grd.Cell(I, SPer).Text) & "," & Val(grd.Cell(I, SAmt).Text) & "," & Val(grd.Cell(I, IPer).Text) & "," & Val(grd.Cell(I, IAmt).Text) & "," & Val(grd.Cell(I, CSPer).Text) & "," & Val(grd.Cell(I, CSAmt).Text) & "," & Val(grd.Cell(I, CCPer).Text) & "," & Val(grd.Cell(I, CCAmt).Text) & "," & Val(grd.Cell(I, FCPer).Text) & "," & Val(grd.Cell(I, FCAmt).Text) & "," & Val(grd.Cell(I, TPer).Text) & "," & Val(grd.Cell(I, TaxAmt).Text) & "," & Val(grd.Cell(I, NetAmt).Text) & "," & Val(grd.Cell(I, Amt).Text) & "," & Val(grd.Cell(I, txbl).Text) & "," & Val(grd.Cell(I, Ntxbl).Text) & ",'" & grd.Cell(I, taxInc).Text & "','False',N'" & Replace(grd.Cell(I, Des).Text, "'", "''") & "')"
                    strSql &= sSql & vbNewLine

                    ' With GUpdateItemRate, the item master's MRP and SRate are overwritten with
                    ' this row's values; when an item appears twice, the later row's statement
                    ' runs last.
                    If GUpdateItemRate = True Then
                        sSql = "UPDATE [tblItemMaster] SET [MRP] =" & Val(grd.Cell(I, MRP).Text) & ",[SRate] =" & Val(grd.Cell(I, Rat).Text) & " WHERE  [ItemID] = " & Val(grd.Cell(I, IId).Text)
                        strSql &= sSql & vbNewLine
                    End If
                Next
                '''''''''''
                'StockHistory
                Dim StockHisId = obj.GetMaxID("[StockHisID]", "[tblStockHistory]")
                ' StockHisId is fetched once and counted up locally for each row, since none of
                ' the queued rows exist until the bulk call; a 0 from GetMaxID ends the save.
                If StockHisId = 0 Then Savings = False : Me.Cursor = Cursors.Default : Exit Sub

                For I As Integer = 1 To grd.Rows - 2
                    ' Each row records its Qty and Free as stock out on the bill's date only, with
                    ' PRate, SRate, CRate and MRP taken from the grid.
                    Dim sSql As String = "INSERT INTO [tblStockHistory]([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[BatchId],[BatchType],[BatchCode],[ExpDate],[QtyOut],[FreeQtyOut],[PRate],[SRate],[CRate],[MRP])VALUES (" & StockHisId & ",'POS','" & dtpDate.Value.Date & "'," & InvId & "," & Val(grd.Cell(I, IId).Text) & "," & Val(grd.Cell(I, BId).Text) & ",'" & grd.Cell(I, BCT).Text & "','" & grd.Cell(I, BCo).Text & "','',"
                    sSql &= Val(grd.Cell(I, Qty).Text) & "," & Val(grd.Cell(I, Free).Text) & "," & Val(grd.Cell(I, prt).Text) & "," & Val(grd.Cell(I, Rat).Text) & "," & Val(grd.Cell(I, CRat).Text) & "," & Val(grd.Cell(I, MRP).Text) & ")"
                    strSql &= sSql & vbNewLine
                    StockHisId += 1
                Next
                'AccountsBulk Insert 
                'also for crditbill

                If chkClosedBill.Checked = True Or EditMode = True Then

                    ' Accounts are posted for a closed bill and for every edit; a new open bill
                    ' gets none until it is closed. VoucherInsert receives InvId and the starting
                    ' account id, and a 0 id ends the save.
                    Dim AccountId As Integer = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                    If AccountId = 0 Then
                        Me.Cursor = Cursors.Default
                        Savings = False
                        Exit Sub
                    End If

                    VoucherInsert(InvId, AccountId)

                End If

                'ORDER PROCESSED 
                For I As Integer = 1 To grd.Rows - 2
                    ' Each grid row's KOT column names the order it came from, and that order is
                    ' marked Processed; a row with no order gives OrderId 0.
                    Dim sSql As String = "UPDATE [tblOrder] SET [Processed]='True' WHERE [OrderId]=" & Val(grd.Cell(I, KOT).Text)
                    strSql &= sSql & vbNewLine
                Next

                If GSummarizeInvoice = True Then
                    Summarize()
                End If


                ' All queued POS statements run in one bulk call. If it fails, strSql is cleared
                ' and the bill stays on screen for another try.
                blnReturn = obj.SQLBulkQuery(strSql)
                If blnReturn = False Then Me.Cursor = Cursors.Default : Savings = False : strSql = "" : Exit Sub
                If EditMode = True Then
                    obj.Log("EDIT", "POS VchNo : " & txtInvNo.Text & ",Date :" & dtpDate.Text & " Amount : " & lblTotal.Text, False)
                Else
                    obj.Log("CREATE", "POS VchNo : " & txtInvNo.Text & ",Date :" & dtpDate.Text & " Amount : " & lblTotal.Text, False)
                End If
                ' Print and sound errors are swallowed, so the reset below follows every
                ' successful bulk save.
                Try

                    ' With GPrintMessage the cashier is asked before printing; without it, an
                    ' auto-print bill prints cboCopy copies. The bill copy to the KOT printer
                    ' follows chkBillCopytoKOT whatever the answer.
                    If chkAutoPrint.Checked = True Or GPrintMessage = True Then
                        If GPrintMessage = True Then
                            If MsgBox("do you want to print this Bill", vbInformation + vbYesNo) = vbYes Then
                                blnSaveStatus = True
                            Else
                                blnSaveStatus = False
                            End If
                        End If
                        If blnSaveStatus = True Then
                            Dim intCopy As Integer = Val(cboCopy.Text)
                            For I As Integer = 1 To intCopy
                                Print(False)
                            Next
                        End If
                        If chkBillCopytoKOT.Checked = True Then PKPrint()

                    End If
                    If GKeypadSound = True Then
                        My.Computer.Audio.Play(Application.StartupPath & "\Audio\Save.wav", AudioPlayMode.Background)
                    End If
                Catch ex As Exception

                End Try
                ' The form returns to a new bill, reloads through KOTLoad and Bind, and starts
                ' bwLive when GTSLive is on.
                EditMode = False
                NewEntry()
                KOTLoad()
                Bind()
                If GTSLive = True Then
                    bwLive.RunWorkerAsync()
                End If

                Me.Cursor = Cursors.Default

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try
        End If
        ' This final reset covers the POS path and repeats the KOT path's own, so the flag is
        ' cleared however either branch ends.
        Savings = False
    End Sub
End Class
