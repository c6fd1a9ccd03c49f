Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the toolbar Save click. It checks the grid and the header first. It then writes the
    ''' header, the detail rows, stock history, ledger postings and batches inside one transaction,
    ''' and commits only if no step has set pSave.
    ''' </summary>
    Private Sub Save(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        ' Editing an existing voucher is checked against a different permission code than creating
        ' one. A refusal ends the save before anything is written.
        If EditMode = True Then
            If CheckPermission(VchType, 2, True) = False Then Exit Sub
        Else
            If CheckPermission(VchType, 1, True) = False Then Exit Sub
        End If

        ' A purchase order always needs a party. Other voucher types need one only when the mode
        ' of payment is "Credit", so a cash purchase may leave the party blank.
        If VchType = "PurchaseOrder" Then
            If cboParty.Text = "" Then
                MsgBox("You must select a Party for Purchase Order", MsgBoxStyle.Information)
                Exit Sub
            End If
        Else
            If cboMOP.Text = "Credit" And cboParty.Text = "" Then
                MsgBox("You must select a Party for Credit Purchase", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        Dim sql As String
        Dim pSave As Boolean
        ' Row 0 and the last row are not items, so one item row needs at least three rows. For
        ' example, Rows = 3 leaves only row 1.
        If grd.Rows < 3 Then
            MsgBox("Please enter items to save", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Each flag records whether any item row breaks one rule, so the whole scan finishes
        ' before a message is chosen. a marks a blank batch code when BarCode is on, b a zero
        ' quantity, c a missing item ID, and d an expiry item with no expiry date.
        Dim a As Boolean, b As Boolean, c As Boolean, d As Boolean
        For q = 1 To grd.Rows - 2
            If BarCode = True Then
                If grd.Cell(q, BCo).Text = "" Then
                    a = True
                End If
            End If
            If Val(grd.Cell(q, Qty).Text) = 0 Then
                b = True
            End If
            If Val(grd.Cell(q, IId).Text) = 0 Then
                c = True
            End If
            ' A date made only of spaces counts as blank because of the Trim.
            If grd.Cell(q, Exp).Text = "True" And Trim(grd.Cell(q, EXD).Text) = "" Then
                d = True
            End If
        Next
        ' Only the first set flag, in the order a, b, c, is reported. d is checked further down,
        ' and only for a Purchase with GExpiry on.
        If a = True Then
            MsgBox("You should enter Batch Code")
            Exit Sub
        ElseIf b = True Then
            MsgBox("Qty should be greater than zero")
            Exit Sub
        ElseIf c = True Then
            MsgBox("Select Items Propertly")
            Exit Sub
        End If

        ' The first row that breaks either price rule stops the save. For example, MRP 100 with
        ' rate 110 fails the first test, and landed price 95 with rate 90 fails the second.
        If GPriceRangeLimit = True Then
            For q = 1 To grd.Rows - 2
                If Val(grd.Cell(q, Rat).Text) > Val(grd.Cell(q, MRP).Text) Then
                    MsgBox("Item Name : " & grd.Cell(q, INa).Text & "; S.Rate should be less than or equal to MRP")
                    Exit Sub
                ElseIf Val(grd.Cell(q, CRat).Text) > Val(grd.Cell(q, Rat).Text) Then
                    MsgBox("Item Name : " & grd.Cell(q, INa).Text & "; S.Rate should be greater than or equal to C.Rate")
                    Exit Sub
                End If
            Next
        End If
        If VchType = "Purchase" Then
            If GExpiry = True Then
                If d = True Then
                    MsgBox("You should enter Expiry Date for Expiry Item")
                    Exit Sub
                End If
            End If
        End If

        Dim PartyID As Integer, PartyName As String
        Try
            ' A blank party posts to a fixed general-supplier ledger and takes the company's own
            ' state.
            If cboParty.Text = "" Then
                PartyID = 101
                PartyName = "<GENERAL SUPPLIER>"
                cboState.Text = GCompanyState
            Else
                ' The typed name must match a ledger name exactly. The ID then comes from the
                ' selected combo item, not from this query.
                If obj.isExist("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='" & Replace(cboParty.Text, "'", "''") & "'") = True Then
                    PartyID = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
                    PartyName = cboParty.Text
                Else
                    MsgBox("Supplier does not exist;Create new supplier Press F3")
                    Exit Sub
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            ' Every validation exit comes before this point, so a rejected entry writes nothing.
            ' All writes from here until the commit or rollback share this transaction.
            Trans = cn.BeginTransaction
            Dim mailID As Integer
            ' mailID is the voucher ID that every later table is keyed on. It is the existing
            ' RefID when editing and a new value from GetMaxID otherwise.
            If EditMode Then
                mailID = RefID
                ' The update keeps the voucher ID and resets Cancelled to 'False'. VchDate takes
                ' the date alone, while StockDate keeps the time of day.
                sql = "UPDATE [tblPurchase] SET [VchNo] ='" & Replace(txtInvNo.Text, "'", "''") & "',[VchType] ='" & VchType & "',[VchDate] ='" & dtpDate.Value.Date & "',[StockDate]='" & dtpDate.Value & "',[LedgerID] =" & PartyID & ",[Qty]=" & lblQty.Text & ",[Free]=" & lblFree.Text & ",[Party] ='" & Replace(PartyName, "'", "''") & "',[GrossAmt]=" & lblGrossAmt.Text & ",[OtherExp] =" & Val(txtOtherExpense.Text) & ",[Amount] =" & Val(lblAmount.Text) & ",[MOP] ='" & Replace(cboMOP.Text, "'", "''") & "',[CGSTAmt]=" & Val(lblCGSTAmt.Text) & ",[SGSTAmt]=" & Val(lblSGSTAmt.Text) & ",[IGSTAmt]=" & Val(lblIGSTAmt.Text) & ",[CessAmt]=" & Val(lblCessAmt.Text) & ",[FloodCessAmt]=" & Val(lblFloodCessAmt.Text) & ",[TaxAmt] =" & Val(lblTaxAmt.Text) & ",[TaxType] = '" & Replace(cboTaxType.Text, "'", "''") & "',[State]='" & Replace(cboState.Text, "'", "''") & "',[BillType]='" & Replace(cboBillType.Text, "'", "''") & "',[TaxMode]='<NA>',[Narration] ='" & Replace(txtNarration.Text, "'", "''") & "',[SalesManID] =" & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",[SalesMan] ='" & Replace(cboSalesMan.Text, "'", "''") & "',[DiscountPer]=" & Val(txtDiscountPer.Text) & ",[Discount] =" & Val(txtDiscount.Text) & ",[TaxableAmt] =" & Val(lblTaxableAmt.Text) & ",[NonTaxableAmt]=" & Val(lblNonTaxAmt.Text) & ",[ItemDiscount]=" & Val(lblItemDiscount.Text) & ",[NetAmt]=" & Val(lblNetAmt.Text) & ",[CustomsDuty]=" & Val(txtCustomsDuty.Text) & ",[FreightCharge]=" & Val(txtFreightCharge.Text) & ",[RoundOff] =" & Val(txtRoundOff.Text) & ",[BillAmount] =" & Val(lblTotal.Text) & ",[Cancelled] ='False' WHERE [VchID] =" & RefID
            Else
                mailID = obj.GetMaxID("VchID", "tblPurchase")
                ' AN is a separate running number taken per voucher type.
                Dim AN As Integer = obj.GetVchID("AN", "tblPurchase", VchType)
                ' A new voucher starts with no reference (RefId 0, RefVch 'None') and no payment,
                ' with Processed set to 'False'. It also records the current user and time.
                sql = "INSERT INTO [tblPurchase]([VchID],[VchNo],[AN],[VchType],[VchDate],[StockDate],[LedgerID],[Party],[State],[BillType],[RefId],[RefVch],[Qty],[Free],[GrossAmt],[OtherExp],[Amount],[MOP],[CGSTAmt],[SGSTAmt],[IGSTAmt],[CessAmt],[FloodCessAmt],[TaxAmt],[TaxType],[TaxMode],[Narration],[SalesManID],[SalesMan],[DiscountPer],[Discount],[TaxableAmt],[NonTaxableAmt],[ItemDiscount],[NetAmt],[CustomsDuty],[FreightCharge],[RoundOff],[BillAmount],[PaymentId],[PaymentAmt],[Cancelled],[UserId],[Date],[Processed]) " & _
                      " VALUES (" & mailID & ",'" & Replace(txtInvNo.Text, "'", "''") & "'," & AN & ",'" & VchType & "','" & dtpDate.Value.Date & "','" & dtpDate.Value & "'," & PartyID & ",'" & Replace(PartyName, "'", "''") & "','" & Replace(cboState.Text, "'", "''") & "','" & Replace(cboBillType.Text, "'", "''") & "',0,'None'," & Val(lblQty.Text) & "," & Val(lblFree.Text) & "," & Val(lblGrossAmt.Text) & "," & Val(txtOtherExpense.Text) & "," & Val(lblAmount.Text) & ",'" & Replace(cboMOP.Text, "'", "''") & "'," & Val(lblCGSTAmt.Text) & "," & Val(lblSGSTAmt.Text) & "," & Val(lblIGSTAmt.Text) & "," & Val(lblCessAmt.Text) & "," & Val(lblFloodCessAmt.Text) & "," & Val(lblTaxAmt.Text) & ",'" & Replace(cboTaxType.Text, "'", "''") & "','<NA>','" & Replace(txtNarration.Text, "'", "''") & "'," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Replace(cboSalesMan.Text, "'", "''") & "'," & Val(txtDiscountPer.Text) & "," & Val(txtDiscount.Text) & "," & Val(lblTaxableAmt.Text) & "," & Val(lblNonTaxAmt.Text) & "," & Val(lblItemDiscount.Text) & "," & Val(lblNetAmt.Text) & "," & Val(txtCustomsDuty.Text) & "," & Val(txtFreightCharge.Text) & "," & Val(txtRoundOff.Text) & "," & Val(lblTotal.Text) & ",0,0,'False'," & UserID & ",'" & Date.Now & "','False')"
            End If
            ' A return of 0 from ExecuteQuery counts as a failure, and pSave then turns True.
            ' Later steps still run, but the whole transaction is rolled back at the end.
            If obj.ExecuteQuery(sql) = 0 Then
                pSave = True
            End If

            ' When editing, the old detail rows are deleted and every row is rewritten, so SlNo
            ' always runs from 1 to Rows - 2. A delete that removes no rows sets pSave like any
            ' other zero result.
            If EditMode Then
                sql = "DELETE FROM [tblPurchaseDetails] WHERE [VchID]=" & mailID
                If obj.ExecuteQuery(sql) = 0 Then
                    pSave = True
                End If
            End If

            ' Each grid row between the header row and the last row becomes one detail row, in
            ' grid order.
            For cnt As Integer = 1 To grd.Rows - 2
                sql = "INSERT INTO [tblPurchaseDetails]  ([VchID],[SlNo],[ItemID],[ItemCode],[ItemName],[HSNCode],[BatchId],[BatchType],[BatchCode],[Qty],[PRate],[CRate],[SRate],[MRP],[CGSTPer],[CGSTAmt],[SGSTPer],[SGSTAmt],[IGSTPer],[IGSTAmt],[CessPer],[CessAmt],[CCessPer],[CCessAmt],[FloodCessPer],[FloodCessAmt],[TaxAmount],[Amount],[Free],[DiscountPer],[DiscountAmt],[ExpDate],[NetAmt],[TaxInclusive],[blnExp],[GrossAmt],[TaxableAmt],[NonTaxableAmt],[TaxPer],[BestByDate],[Description],[Mnf])" & _
                           " VALUES(" & mailID & "," & cnt & "," & Val(grd.Cell(cnt, IId).Text) & ",'" & Replace(grd.Cell(cnt, ICo).Text, "'", "''") & "','" & Replace(grd.Cell(cnt, INa).Text, "'", "''") & "','" & Replace(grd.Cell(cnt, HSN).Text, "'", "''") & "'," & Val(grd.Cell(cnt, BId).Text) & ",'" & Replace(grd.Cell(cnt, BCT).Text, "'", "''") & "','" & Replace(grd.Cell(cnt, BCo).Text, "'", "''") & "'," & Val(grd.Cell(cnt, Qty).Text) & "," & Val(grd.Cell(cnt, PRat).Text) & "," & Val(grd.Cell(cnt, CRat).Text) & "," & Val(grd.Cell(cnt, Rat).Text) & "," & Val(grd.Cell(cnt, MRP).Text) & "," & Val(grd.Cell(cnt, CPer).Text) & "," & Val(grd.Cell(cnt, CAmt).Text) & "," & Val(grd.Cell(cnt, SPer).Text) & "," & Val(grd.Cell(cnt, SAmt).Text) & "," & Val(grd.Cell(cnt, IPer).Text) & "," & Val(grd.Cell(cnt, IAmt).Text) & "," & Val(grd.Cell(cnt, CSPer).Text) & "," & Val(grd.Cell(cnt, CSAmt).Text) & "," & Val(grd.Cell(cnt, CCPer).Text) & "," & Val(grd.Cell(cnt, CCAmt).Text) & "," & Val(grd.Cell(cnt, FCPer).Text) & "," & Val(grd.Cell(cnt, FCAmt).Text) & "," & Val(grd.Cell(cnt, TaxAmt).Text) & "," & Val(grd.Cell(cnt, Amt).Text) & "," & Val(grd.Cell(cnt, Free).Text) & "," & Val(grd.Cell(cnt, DisPer).Text) & "," & Val(grd.Cell(cnt, DisAmt).Text) & ",'" & Replace(grd.Cell(cnt, EXD).Text, "'", "''") & "'," & Val(grd.Cell(cnt, NetAmt).Text) & ",'" & Replace(grd.Cell(cnt, PInc).Text, "'", "''") & "','" & Replace(grd.Cell(cnt, Exp).Text, "'", "''") & "'," & Val(grd.Cell(cnt, GroAmt).Text) & "," & Val(grd.Cell(cnt, txbl).Text) & "," & Val(grd.Cell(cnt, Ntxbl).Text) & "," & Val(grd.Cell(cnt, TPer).Text) & ",'" & Replace(grd.Cell(cnt, BBD).Text, "'", "''") & "','" & Replace(grd.Cell(cnt, Des).Text, "'", "''") & "','" & Replace(grd.Cell(cnt, Mnf).Text, "'", "''") & "')"
                If obj.ExecuteQuery(sql) = 0 Then
                    pSave = True
                End If
                ' Item master rates are overwritten with this row's prices only when
                ' GUpdateItemRate is on. The result is not checked, so it never affects pSave.
                If GUpdateItemRate = True Then
                    sql = "UPDATE [tblItemMaster] SET [MRP] =" & Val(grd.Cell(cnt, MRP).Text) & ",[SRate] =" & Val(grd.Cell(cnt, Rat).Text) & ",[PRate] =" & Val(grd.Cell(cnt, PRat).Text) & ",[CRate] =" & Val(grd.Cell(cnt, CRat).Text) & "  WHERE  [ItemID] = " & Val(grd.Cell(cnt, IId).Text)
                    obj.ExecuteQuery(sql)
                End If
            Next
            ' Only Purchase and ReceiptNote vouchers write stock history, so a PurchaseOrder moves
            ' no stock.
            If VchType = "Purchase" Or VchType = "ReceiptNote" Then
                If EditMode Then
                    ' Old stock rows are found by VchType and RefID. In edit mode RefID equals
                    ' mailID, which the new rows take as their RefId.
                    sql = "DELETE FROM [tblStockHistory] WHERE [VchType]='" & VchType & "' AND [RefID]=" & RefID
                    If obj.ExecuteQuery(sql) = 0 Then
                        pSave = True
                    End If
                End If

                For Cnt As Integer = 1 To grd.Rows - 2
                    ' The ID is read again on each pass, after the previous row's insert has run.
                    Dim intStockHisId As Integer = obj.GetMaxID("[StockHisId]", "[tblStockHistory]")
                    sql = "INSERT INTO [tblStockHistory]([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[BatchId],[BatchType],[BatchCode],[ExpDate],[QtyIN],[FreeQtyIn],[PRate],[CRate],[SRate],[MRP]) " & _
                      " VALUES (" & intStockHisId & ",'" & VchType & "','" & dtpDate.Value.Date & "'," & mailID & "," & Val(grd.Cell(Cnt, IId).Text) & "," & Val(grd.Cell(Cnt, BId).Text) & ",'" & Replace(grd.Cell(Cnt, BCT).Text, "'", "''") & "','" & Replace(grd.Cell(Cnt, BCo).Text, "'", "''") & "','" & Replace(grd.Cell(Cnt, EXD).Text, "'", "''") & "'," & Val(grd.Cell(Cnt, Qty).Text) & "," & Val(grd.Cell(Cnt, Free).Text) & "," & Val(grd.Cell(Cnt, PRat).Text) & "," & Val(grd.Cell(Cnt, CRat).Text) & "," & Val(grd.Cell(Cnt, Rat).Text) & "," & Val(grd.Cell(Cnt, MRP).Text) & ")"
                    If obj.ExecuteQuery(sql) = 0 Then
                        pSave = True
                    End If
                Next
            End If

            ' Ledger postings exist only for Purchase. Old rows are removed by TrType and voucher
            ' ID, and VoucherInsert writes new ones with the same TrType. It returns True on
            ' failure, which feeds pSave.
            If VchType = "Purchase" Then
                If EditMode Then
                    sql = "DELETE FROM [tblAccounts] WHERE [TrType]='" & VchType & "' AND [VchID]=" & mailID
                    If obj.ExecuteQuery(sql) = 0 Then
                        pSave = True
                    End If
                End If
                If VoucherInsert(mailID) Then pSave = True
            End If

            ' With BarCode on, each row's batch code is matched against existing batches. A known
            ' code gets this row's rates and expiry date, and an unknown code gets a new batch
            ' marked active. Neither write is checked.
            If BarCode = True Then
                For i As Integer = 1 To grd.Rows - 2
                    Dim bCodeExists As Boolean = obj.isExist("SELECT [ItemID] FROM [tblBatch] WHERE [BatchCode]='" & Replace(grd.Cell(i, BCo).Text, "'", "''") & "'")
                    If bCodeExists = True Then
                        sql = "UPDATE [tblBatch] SET [PRate] = " & Val(grd.Cell(i, PRat).Text) & ",[CRate]=" & Val(grd.Cell(i, CRat).Text) & ",[SRate] = " & Val(grd.Cell(i, Rat).Text) & ",[MRP] = " & Val(grd.Cell(i, MRP).Text) & ",[ExpDate]='" & Replace(grd.Cell(i, EXD).Text, "'", "''") & "' WHERE [BatchCode] ='" & Replace(grd.Cell(i, BCo).Text, "'", "''") & "'"
                    Else
                        Dim BatchId As Integer = obj.GetMaxID("BatchId", "tblBatch")
                        ' The AN is drawn for "Normal", while the BatchType written comes from the
                        ' row's own column.
                        Dim AN As Integer = obj.GetBatchID("AN", "tblBatch", "Normal")
                        sql = "INSERT INTO [tblBatch] ([BatchId],[BatchType],[AN],[BatchCode],[ItemID],[PRate],[CRate],[SRate],[MRP],[ExpDate],[Active]) VALUES (" & BatchId & ",'" & Replace(grd.Cell(i, BCT).Text, "'", "''") & "'," & AN & ",'" & Replace(grd.Cell(i, BCo).Text, "'", "''") & "'," & Val(grd.Cell(i, IId).Text) & "," & Val(grd.Cell(i, PRat).Text) & "," & Val(grd.Cell(i, CRat).Text) & "," & Val(grd.Cell(i, Rat).Text) & "," & Val(grd.Cell(i, MRP).Text) & ",'" & Replace(grd.Cell(i, EXD).Text, "'", "''") & "','True')"
                    End If
                    obj.ExecuteQuery(sql)
                Next
            End If

            ' The log entry is written before the outcome is known, so it is also written when the
            ' save is then rolled back.
            If EditMode = True Then
                obj.Log("EDIT", VchType & " VchNo : " & txtInvNo.Text, True)
            Else
                obj.Log("CREATE", VchType & " VchNo : " & txtInvNo.Text, True)
            End If

            ' After a commit, barcode printing runs first if chosen, and then the form is cleared
            ' for a new entry and rebound. A rollback shows no message and leaves the entry on
            ' screen.
            If pSave = False Then
                Trans.Commit()                      'Transaction is commited
                If chkAutoPrint.Checked = True Then
                    BarcodePrint()
                End If
                EditMode = False
                NewEntry()
                Bind()
            Else
                Trans.Rollback()                    'Transaction rolled back
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Any exception lands here, including one thrown before BeginTransaction, such as
            ' during the party lookup. Any open transaction is rolled back, the cursor is restored
            ' and the message is shown.
            RollbackOpenTrans()
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Exit Sub
        End Try
    End Sub
End Class
