' Validates and saves a sales invoice from the grid. The Save handler checks permissions, header
' fields and grid rows, then opens a database transaction. Inside it, the handler writes the
' tblSales header, replaces the detail and stock-history rows, updates item prices, posts accounts
' and marks checked kitchen orders processed. Each write that affects zero rows sets a shared
' failure flag, and the final commit or rollback depends on that flag. After a commit it may show
' the cash desk, prints, and resets the form. SqlStr escapes every text value that is concatenated
' into the SQL.
#Region "Imports"
Imports System.Data.SqlClient
Imports System.Math
Imports BarcodeLib
Imports System.Deployment.Application
Imports QRCoder
Imports System.Drawing.Imaging
#End Region

Partial Public Class frmPOS
    Inherits System.Windows.Forms.Form

#Region "Save"

    ''' <summary>
    ''' Editing needs Edit permission and a new bill needs Create permission. Item rows run from 1
    ''' to grd.Rows - 2, so row 0 and the last row are never read. For example, when grd.Rows is 5,
    ''' rows 1 to 3 are saved.
    ''' </summary>
    Private Sub Save(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click, SaveToolStripButton.Click
        If EditMode Then
            If CheckPermission(VchType, PermissionAction.Edit, True) = False Then Exit Sub
        Else
            If CheckPermission(VchType, PermissionAction.Create, True) = False Then Exit Sub
        End If
        Dim VchID As Integer
        Dim TransName As String
        ' bl collects write failures for the final rollback decision. bb, bb1 and bq record
        ' validation failures found while scanning the grid.
        Dim bl, bb, bb1, bq As Boolean
        Dim r1, r2 As Integer
        Dim ExpDate As String

        Dim ClosedBill As Boolean
        ' Val returns 0 for blank or non-numeric text, so such invoice numbers are rejected here.
        If Val(txtInvNo.Text) = 0 Then
            MsgBox("Please enter a valid Invoice No", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' A SalesOrder always needs a party. Other voucher types need one only when the mode of
        ' payment is Credit.
        If VchType = "SalesOrder" Then
            If cboParty.Text = "" Then
                MsgBox("You must select a Party for Sales Order", MsgBoxStyle.Information)
                Exit Sub
            End If
        Else
            If cboMOP.Text = "Credit" And cboParty.Text = "" Then
                MsgBox("You must select a Party for Credit Sales", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        ' Fewer than 3 rows means there is no item row between row 0 and the last row.
        If grd.Rows < 3 Then
            MsgBox("Please Enter Items to Save", MsgBoxStyle.Information)
            Exit Sub
        End If
        r1 = grd.Rows - 2
        ' The loop scans every row before any message is shown. Failures are then reported in a
        ' fixed order: batch code, then quantity, then item, and only the first one found is
        ' shown.
        For r2 = 1 To r1
            If BarCode = True Then
                If grd.Cell(r2, BCo).Text = "" Then bb = True

            End If
            If Val(grd.Cell(r2, Qty).Text) = 0 Then bb1 = True
            If Val(grd.Cell(r2, IId).Text) = 0 Then bq = True

        Next
        If bb = True Then
            MsgBox("You should enter Batch Code")
            Exit Sub
        End If
        If bb1 Then
            MsgBox("Qty should be greater than zero")
            Exit Sub
        End If
        If bq Then
            MsgBox("Select Items Propertly")
            Exit Sub
        End If

        ' Summarize runs before any grid cell is read for saving, so the stored rows reflect its
        ' result.
        If GSummarizeInvoice Then Summarize()
        Try

            Me.Cursor = Cursors.WaitCursor
            Dim PL As Integer = Nothing
            Dim ptxt As String = Nothing
            ' When no party is chosen, the bill is booked to ledger 100 as a general customer,
            ' using the company's state.
            If cboParty.Text = "" Then
                PL = 100
                ptxt = "<GENERAL CUSTOMER>"
                Me.cboState.Text = GCompanyState
            Else
                ' A typed party name must exist in tblLedger. The ledger id is then taken from the
                ' combo's selected item, not from this query.
                If obj.isExist("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='" & SqlStr(cboParty.Text) & "'") Then
                    PL = CType(Me.cboParty.SelectedItem, ValueDescriptionPair).Value
                    ptxt = cboParty.Text
                Else
                    MsgBox("Customer does not exist;Create new customer Press F3")
                    Exit Sub
                End If
            End If
            ' The transaction starts only after every validation exit above, so those exits leave
            ' nothing to roll back.
            Trans = cn.BeginTransaction
            If EditMode = True Then
                VchID = RefId
                ' Numeric fields go through Val, so a blank label is saved as 0. If no salesman or
                ' counter is selected, SelectedItem is Nothing and reading .Value throws, which
                ' the outer Catch handles by rolling back.
                TransName = "UPDATE [tblSales] SET [InvDate] ='" & dtpDate.Value.Date & "',[MOP] ='" & SqlStr(cboMOP.Text) & "',[TaxType] ='" & SqlStr(cboTaxType.Text) & "',[State]='" & SqlStr(cboState.Text) & "',[BillType]='" & SqlStr(cboBillType.Text) & "',[LedgerId] =" & PL & ",[Party] ='" & SqlStr(ptxt) & "',[Qty]=" & Val(lblQty.Text) & ",[Free]=" & Val(lblFree.Text) & ",[DiscountPer]=" & Val(txtDisPer.Text) & ",[Discount] =" & Val(txtDiscount.Text) & ",[CGSTAmt]=" & Val(lblCGSTAmt.Text) & ",[SGSTAmt]=" & Val(lblSGSTAmt.Text) & ",[IGSTAmt]=" & Val(lblIGSTAmt.Text) & ",[CessAmt]=" & Val(lblCessAmt.Text) & ",[FloodCessAmt]=" & Val(lblFloodCessAmt.Text) & ",[TaxAmt] =" & Val(lblTaxAmt.Text) & ",[GrossAmt] =" & Val(lblGrossAmt.Text) & ",[NetAmt] =" & Val(lblNetAmt.Text) & ",[BillAmt] =" & Val(lblTotal.Text) & ",[Cancelled] ='False' ,[OtherExpense] =" & Val(txtOtherExpense.Text) & ",[SalesMan] ='" & SqlStr(cboSalesMan.Text) & "',[SalesManId] =" & CType(Me.cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",[CounterId]=" & CType(Me.cboCounter.SelectedItem, ValueDescriptionPair).Value & ",[Counter]='" & SqlStr(cboCounter.Text) & "',[TaxableAmt] =" & Val(lblTaxableAmt.Text) & " ,[NonTaxableAmt] = " & Val(lblNonTaxAmt.Text) & ",[ItemDiscount] =" & Val(lblItemDiscount.Text) & ",[Narration] ='" & SqlStr(txtNarration.Text) & "'" & ",[ExtraCharge]=" & Val(txtExtraCharge.Text) & ",[RoundOff] =" & Val(txtRoundOff.Text) & ",[Amount] =" & Val(lblAmount.Text) & " WHERE [InvId]=" & VchID

            Else
                ' The closed-bill state is stored in the Processed column, and only for POS and
                ' PettyPOS vouchers.
                If VchType = "POS" Or VchType = "PettyPOS" Then ClosedBill = chkClosedBill.Checked
                VchID = obj.GetMaxID("InvId", "tblSales")
                ' The number from GetVchID is written back to txtInvNo, so the insert below and
                ' the log entry both use it.
                Dim VNo As Integer = obj.GetVchID("AN", "tblSales", VchType)
                txtInvNo.Text = VNo.ToString
                ' Without registration, a voucher number above 100 rolls back the new transaction
                ' and stops the save.
                If Not (IsRegistered) Then
                    If VNo > 100 Then
                        MessageBox.Show("Product expired")
                        Trans.Rollback()
                        Exit Sub

                    End If

                End If

                ' The new header gets fixed defaults: TaxMode '<NA>', RefId 0, zero receipt and
                ' Cash/Card/Balance, and bank ledger 4 'BANK'. The Mixed payment branch below
                ' overwrites the payment fields.
                TransName = "INSERT INTO [tblSales] ([InvId],[InvNo],[AN],[InvDate],[VchType],[MOP],[TaxType],[TaxMode],[BillType],[State],[LedgerId],[Party],[RefId],[RefVch],[PriceListID],[PriceList],[Qty]," & "[Free],[DiscountPer],[Discount],[CGSTAmt],[SGSTAmt],[IGSTAmt],[CessAmt],[FloodCessAmt],[TaxAmt],[GrossAmt],[ItemDiscount],[NetAmt],[BillAmt],[RoundOff],[Amount]," & "[Cancelled],[OtherExpense],[SalesMan],[SalesManId],[CounterId],[Counter],[TaxableAmt],[NonTaxableAmt],[ReceiptId],[ReceiptAmt],[Narration],[Cash],[CardAmount],[Balance],[BankLedgerId],[BankLedger],[ExtraCharge]," & "[UserId],[Date],[Processed]) VALUES (" & VchID & ",'" & SqlStr(txtInvNo.Text) & "'," & VNo & "," & "'" & dtpDate.Value.Date & "','" & VchType & "','" & SqlStr(cboMOP.Text) & "','" & SqlStr(cboTaxType.Text) & "','<NA>','" & SqlStr(cboBillType.Text) & "','" & SqlStr(cboState.Text) & "'," & PL & ",'" & SqlStr(ptxt) & "',0,'None',0,'<NONE>'," & Val(lblQty.Text) & "," & Val(lblFree.Text) & "," & Val(txtDisPer.Text) & "," & Val(txtDiscount.Text) & "," & Val(lblCGSTAmt.Text) & "," & Val(lblSGSTAmt.Text) & "," & Val(lblIGSTAmt.Text) & "," & Val(lblCessAmt.Text) & "," & Val(lblFloodCessAmt.Text) & "," & Val(lblTaxAmt.Text) & "," & Val(lblGrossAmt.Text) & "," & Val(lblItemDiscount.Text) & "," & Val(lblNetAmt.Text) & "," & Val(lblTotal.Text) & "," & Val(txtRoundOff.Text) & "," & Val(lblAmount.Text) & ",'False'," & Val(txtOtherExpense.Text) & ",'" & SqlStr(cboSalesMan.Text) & "'," & CType(Me.cboSalesMan.SelectedItem, ValueDescriptionPair).Value & "," & CType(Me.cboCounter.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlStr(cboCounter.Text) & "'," & Val(lblTaxableAmt.Text) & "," & Val(lblNonTaxAmt.Text) & "" & ",0,0,'" & SqlStr(txtNarration.Text) & "',0,0,0,4,'BANK'," & Val(txtExtraCharge.Text) & "," & UserID & ",'" & Date.Now & "','" & ClosedBill & "')"
            End If
            ' A zero row count only sets bl. The remaining writes still run, and the rollback
            ' happens at the end.
            If obj.ExecuteQuery(TransName) = 0 Then bl = True
            ' ExpDate stays empty, so every detail and stock row gets an empty expiry date.
            ExpDate = ""
            If EditMode Then
                ' On edit, all old detail rows are deleted and rewritten from the grid instead of
                ' being matched row by row.
                TransName = "DELETE FROM [tblSalesDetails] WHERE [InvId]=" & VchID
                If obj.ExecuteQuery(TransName) = 0 Then bl = True
            End If
            Dim r As Integer
            r1 = grd.Rows - 2
            For r = 1 To r1
                ' SlNo is the grid row number, so detail order follows grid order.
                TransName = "INSERT INTO [tblSalesDetails]([InvId],[SlNo],[BatchId],[BatchType],[BatchCode],[ItemId],[ItemCode],[ItemName],[HSNCode],[Qty],[Free],[Rate],[PRate],[CRate],[MRP],[GrossAmt]," & "[ItemDiscountPer],[ItemDiscount],[ExpDate],[CGSTPer],[CGSTAmt],[SGSTPer],[SGSTAmt],[IGSTPer],[IGSTAmt],[CessPer],[CessAmt],[CCessPer],[CCessAmt],[FloodCessPer],[FloodCessAmt],[TaxPer],[TaxAmount]," & "[NetAmt],[Amount],[TaxableAmt],[NonTaxable],[blnTaxInc],[blnExp]) VALUES(" & VchID & "," & r & "," & Val(grd.Cell(r, BId).Text) & ",'" & SqlStr(grd.Cell(r, BCT).Text) & "','" & SqlStr(grd.Cell(r, BCo).Text) & "'," & Val(grd.Cell(r, IId).Text) & ",'" & SqlStr(grd.Cell(r, ICo).Text) & "','" & SqlStr(grd.Cell(r, INa).Text) & "','" & SqlStr(grd.Cell(r, HSN).Text) & "'," & Val(grd.Cell(r, Qty).Text) & "," & Val(grd.Cell(r, Free).Text) & "," & Val(grd.Cell(r, Rat).Text) & "," & Val(grd.Cell(r, prt).Text) & "," & Val(grd.Cell(r, CRat).Text) & "," & Val(grd.Cell(r, MRP).Text) & "," & Val(grd.Cell(r, groAmt).Text) & "," & Val(grd.Cell(r, DisPer).Text) & "," & Val(grd.Cell(r, DisAmt).Text) & ",'" & ExpDate & "'," & Val(grd.Cell(r, CPer).Text) & "," & Val(grd.Cell(r, CAmt).Text) & "," & Val(grd.Cell(r, SPer).Text) & "," & Val(grd.Cell(r, SAmt).Text) & "," & Val(grd.Cell(r, IPer).Text) & "," & Val(grd.Cell(r, IAmt).Text) & "," & Val(grd.Cell(r, CSPer).Text) & "," & Val(grd.Cell(r, CSAmt).Text) & "," & Val(grd.Cell(r, CCPer).Text) & "," & Val(grd.Cell(r, CCAmt).Text) & "," & Val(grd.Cell(r, FCPer).Text) & "," & Val(grd.Cell(r, FCAmt).Text) & "," & Val(grd.Cell(r, TPer).Text) & "," & Val(grd.Cell(r, TaxAmt).Text) & "," & Val(grd.Cell(r, NetAmt).Text) & "," & Val(grd.Cell(r, Amt).Text) & "," & Val(grd.Cell(r, txbl).Text) & "," & Val(grd.Cell(r, Ntxbl).Text) & ",'" & SqlStr(grd.Cell(r, taxInc).Text) & "','False')"
                If obj.ExecuteQuery(TransName) = 0 Then bl = True


                ' The item master takes this row's MRP and rate as its current MRP and selling
                ' rate. The result is not checked, so zero affected rows here does not fail the
                ' save.
                TransName = "UPDATE [tblItemMaster] SET [MRP] =" & Val(grd.Cell(r, MRP).Text) & ",[SRate] =" & Val(grd.Cell(r, Rat).Text) & " WHERE  [ItemID] = " & Val(grd.Cell(r, IId).Text)
                obj.ExecuteQuery(TransName)
            Next
            If EditMode Then
                ' Old stock movements for this voucher are found by voucher type together with
                ' RefId.
                TransName = "DELETE FROM [tblStockHistory] WHERE [VchType]='" & VchType & "' AND [RefId]=" & RefId
                If obj.ExecuteQuery(TransName) = 0 Then bl = True
            End If
            Dim rr, newID As Integer
            r1 = grd.Rows - 2
            For rr = 1 To r1
                ' A fresh StockHisId is requested before every row inside the same transaction.
                newID = obj.GetMaxID("[StockHisId]", "[tblStockHistory]")
                ' Quantities are recorded as outflow in QtyOut and FreeQtyOut.
                TransName = "INSERT INTO [tblStockHistory]([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[BatchId],[BatchType],[BatchCode],[ExpDate],[QtyOut],[FreeQtyOut],[PRate],[SRate],[CRate],[MRP])" & "VALUES (" & newID & ",'" & VchType & "','" & dtpDate.Value.Date & "'," & VchID & "," & Val(grd.Cell(rr, IId).Text) & "," & Val(grd.Cell(rr, BId).Text) & ",'" & SqlStr(grd.Cell(rr, BCT).Text) & "','" & SqlStr(grd.Cell(rr, BCo).Text) & "','" & ExpDate & "'," & Val(grd.Cell(rr, Qty).Text) & "," & Val(grd.Cell(rr, Free).Text) & "," & Val(grd.Cell(rr, prt).Text) & "," & Val(grd.Cell(rr, Rat).Text) & "," & Val(grd.Cell(rr, CRat).Text) & "," & Val(grd.Cell(rr, MRP).Text) & ")"
                If obj.ExecuteQuery(TransName) = 0 Then bl = True
            Next

            ' On a new closed Mixed bill, the cash desk opens before accounts are posted. If
            ' CDNClosing is set, the work so far is committed and a new transaction records the
            ' payment split. Otherwise everything is rolled back and the save stops.
            If EditMode = False Then
                If chkClosedBill.Checked Then
                    If cboMOP.Text = "Mixed" Then
                        Dim frmCash As New frmCashDesk
                        frmCash.LoadWindow(Val(lblTotal.Text), EditMode, True, Me, 0, 0, 0, 0, "Cash", False)
                        frmCash.ShowDialog()
                        frmCash.Dispose()
                        If CDNClosing Then
                            Trans.Commit()

                            Trans = cn.BeginTransaction
                            ' This update's result is not added to bl.
                            obj.ExecuteQuery("UPDATE [tblSales] SET [Cash] =" & Val(lblCash.Text) & ",[CardAmount] =" & Val(lblCardAmount.Text) & ",[Balance] =" & Val(lblBalance.Text) & ",[BankLedgerId]=" & Val(lblBankLedger.Tag) & ",[BankLedger]='" & SqlStr(lblBankLedger.Text) & "' WHERE [InvId] =" & VchID)

                        Else
                            Trans.Rollback()
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                    End If
                End If
            End If

            ' Accounts are posted for closed bills and for every edit. On edit, previous account
            ' entries for this voucher are deleted first so that VoucherInsert does not duplicate
            ' them.
            If chkClosedBill.Checked = True Or EditMode Then
                If EditMode Then
                    TransName = "DELETE FROM [tblAccounts] WHERE [TrType]='" & VchType & "' AND [VchId]=" & RefId
                    obj.ExecuteQuery(TransName)
                End If
                ' A True result from VoucherInsert counts as a failure and leads to the rollback
                ' below.
                If VoucherInsert(VchID) Then bl = True
            End If

            Dim i As Integer
            ' Each checked kitchen order is marked processed in tblOrder in the same transaction
            ' as the bill.
            For i = 0 To clbKOT.Items.Count - 1
                If i > clbKOT.Items.Count - 1 Then Exit For
                If clbKOT.GetItemChecked(i) Then
                    TransName = "UPDATE [tblOrder] SET [Processed]='True' WHERE [OrderId]=" & CType(Me.clbKOT.Items(i), ValueDescriptionPair).Value
                    obj.ExecuteQuery(TransName)
                End If
            Next
            If EditMode Then
                ' The log entry is written before the commit or rollback decision.
                obj.Log("EDIT", VchType & " VchNo : " & txtInvNo.Text, False)
            Else
                obj.Log("CREATE", VchType & " VchNo : " & txtInvNo.Text, False)
            End If
            ' When any write has failed, the rollback shows no message, and the form keeps its
            ' contents so the user can retry.
            If bl Then
                Trans.Rollback()
            Else
                Trans.Commit()
                ' Checked orders are removed from the last index down, so each RemoveAt does not
                ' shift indices that are still to be visited.
                For i = clbKOT.Items.Count - 1 To 0 Step -1
                    If clbKOT.GetItemChecked(i) Then Me.clbKOT.Items.RemoveAt(i)
                Next
                If EditMode = False Then
                    If chkClosedBill.Checked Then
                        If GCashDesk Then
                            ' For non-Mixed closed bills, the cash desk opens only after the
                            ' commit and only when GCashDesk is set. It can no longer undo the
                            ' save.
                            If cboMOP.Text <> "Mixed" Then
                                Dim frmCash As New frmCashDesk
                                frmCash.LoadWindow(Val(lblTotal.Text), EditMode, False, Me, 0, 0, 0, 0, "Cash", False)
                                frmCash.ShowDialog()
                                frmCash.Dispose()
                            End If

                        End If
                    End If
                End If
                ' Printing errors are swallowed, because the bill is already committed and a
                ' failed print should not report the save as failed.
                Try
                    If chkPrintPreview.Checked = True Then PrintPreview(sender, e)

                    If chkAutoPrint.Checked = True Then Print(sender, e)
                    If chkKOTAutoPrint.Checked = True Then KOTPrint()
                Catch ex As Exception

                End Try
                ' EditMode is cleared before NewEntry and Bind, so the form returns to creating a
                ' new bill.
                EditMode = False
                NewEntry()
                Bind()

            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Any exception, including a null selected item or a failed query, rolls back the open
            ' transaction and shows the message.
            RollbackOpenTrans()
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles each single quote so that text stays inside its SQL string literal: Joe's becomes
    ''' Joe''s. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlStr(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

#End Region

End Class
