' Saves a stock journal voucher from the form's header controls and its item grid into the
' database. Save first checks the permission for the current mode and validates the grid. It then
' opens Trans and writes, in order, the voucher header, the detail lines, the stock history rows
' and, for sales and purchase returns, the account entries. Each write that affects no rows sets a
' failure flag, and one commit or rollback at the end decides the whole save. SqlText escapes
' every free-text value placed inside quoted SQL literals.
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class frmStockJournal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saving checks the permission for the current mode (Edit when editing, Create otherwise). It
    ''' then validates the grid and writes the header, item lines, stock history and, for returns,
    ''' account entries inside one transaction.
    ''' </summary>
    Private Sub Save(sender As Object, e As EventArgs) Handles SaveToolStripButton.Click
        ' EditMode chooses which permission is needed; if the check fails, nothing is validated or
        ' written.
        If EditMode = True Then
            If CheckPermission(VchType, PermissionAction.Edit, True) = False Then Exit Sub
        Else
            If CheckPermission(VchType, PermissionAction.Create, True) = False Then Exit Sub
        End If
        Dim c As String
        Dim IsFail As Boolean
        Dim i As Integer
        Dim PartyName As String
        Dim BatchCode As Boolean
        Dim QtyZero As Boolean
        Dim MRPZero As Boolean
        Dim ExpDate As Boolean
        ' A voucher number is required before any grid checks run.
        If txtVchNo.Text = "" Then
            MsgBox("Please enter Voucher No", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The grid keeps one row above the items and one row below them, so fewer than 3 rows
        ' means no item lines. With Rows = 3, only row 1 is saved.
        If grd.Rows < 3 Then
            MsgBox("Please enter items to save", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The flags below collect problems from every item row. Only the first failing check in
        ' the order that follows is reported, and the save stops there.
        For i = 1 To grd.Rows - 2
            ' When BarCode is on, a blank batch code in column 2 on any row blocks the save.
            If BarCode = True Then
                If grd.Cell(i, 2).Text = "" Then BatchCode = True
            End If
            If VchType = "OpeningStock" Or VchType = "PhysicalStock" Then
                ' Opening and physical stock rows use separate in, out, free-in and free-out
                ' columns, so all four are summed. A row with QtyIn 0, QtyOut 0, FreeIn 2 and
                ' FreeOut 0 sums to 2 and passes.
                If Val(grd.Cell(i, 6).Text) + Val(grd.Cell(i, QtyOut).Text) + Val(grd.Cell(i, FreeIn).Text) + Val(grd.Cell(i, FreeOut).Text) = 0 Then QtyZero = True
            Else
                If Val(grd.Cell(i, Qty).Text) + Val(grd.Cell(i, Free).Text) = 0 Then QtyZero = True
            End If
            ' Column 3 is the value written as ItemID later, so zero here means no item is chosen
            ' on that row.
            If Val(grd.Cell(i, 3).Text) = 0 Then MRPZero = True
            ' A row is flagged when its Exp cell reads exactly "True" and its expiry date cell is
            ' blank or only spaces.
            If grd.Cell(i, Exp).Text = "True" And Trim(grd.Cell(i, EXD).Text) = "" Then ExpDate = True
        Next
        If BatchCode Then
            MsgBox("You should enter Batch Code", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If QtyZero Then
            MsgBox("Qty should be greater than zero", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If MRPZero Then
            MsgBox("Select Items Propertly", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ' The missing-expiry check applies only to sales and purchase returns, and only when
        ' GExpiry is on.
        If VchType = "SalesReturn" Or VchType = "PurchaseReturn" Then
            If GExpiry Then
                If ExpDate Then
                    MsgBox("You should enter Expiry Date for Expiry Item", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            End If
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim PartyID As Integer
            ' With no party chosen, the ID and name go in as a pair: 101 with general supplier, or
            ' 100 with general customer for a sales return. The state is set to the company's
            ' state.
            If cboParty.Text = "" Then
                PartyID = 101
                PartyName = "<GENERAL SUPPLIER>"
                If VchType = "SalesReturn" Then
                    PartyID = 100
                    PartyName = "<GENERAL CUSTOMER>"
                End If
                cboState.Text = GCompanyState
            Else
                PartyID = DirectCast(cboParty.SelectedItem, ValueDescriptionPair).Value
                PartyName = cboParty.Text
            End If
            ' Trans is started only after validation, so an early exit above never leaves a
            ' transaction open.
            Trans = cn.BeginTransaction()

            Dim lngMID As Integer
            Dim AN As Integer
            Dim VchDate As Date
            If EditMode Then
                ' Edit overwrites the header found by RefID. VchType and AN are not changed, and
                ' Cancelled, UserId, Date and Processed are set only when a header is inserted.
                lngMID = RefID
                c = "UPDATE [tblStockJournal] SET " _
                    & "[VchNo] ='" & SqlText(txtVchNo.Text) & "'," _
                    & "[VchDate] ='" & SqlDate(dtpDate.Value.Date) & "'," _
                    & "[StockDate]='" & SqlDate(dtpDate.Value.Date) & "'," _
                    & "[LedgerID] =" & PartyID & "," _
                    & "[Party] ='" & SqlText(PartyName) & "'," _
                    & "[State]='" & SqlText(cboState.Text) & "'," _
                    & "[BillType]='" & SqlText(cboBillType.Text) & "'," _
                    & "[QtyIN]=" & Val(lblQtyIn.Text) & "," _
                    & "[QtyOut]=" & Val(lblQtyOut.Text) & "," _
                    & "[FreeIN]=" & Val(lblFreeIn.Text) & "," _
                    & "[FreeOut]=" & Val(lblFreeOut.Text) & "," _
                    & "[GrossAmt]=" & Val(lblGrossAmt.Text) & "," _
                    & "[OtherExp] =" & Val(txtOtherExpense.Text) & "," _
                    & "[Amount] =" & Val(lblAmount.Text) & "," _
                    & "[MOP] ='" & SqlText(cboMOP.Text) & "'," _
                    & "[CGSTAmt]=" & Val(lblCGSTAmt.Text) & "," _
                    & "[SGSTAmt]=" & Val(lblSGSTAmt.Text) & "," _
                    & "[IGSTAmt]=" & Val(lblIGSTAmt.Text) & "," _
                    & "[CessAmt]=" & Val(lblCessAmt.Text) & "," _
                    & "[FloodCessAmt]=" & Val(lblFloodCessAmt.Text) & "," _
                    & "[TaxAmt] =" & Val(lblTaxAmt.Text) & "," _
                    & "[TaxType] = '" & SqlText(cboTaxType.Text) & "'," _
                    & "[TaxMode]='<NA>'," _
                    & "[Narration] ='" & SqlText(txtNarration.Text) & "'," _
                    & "[SalesManID] =" & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value _
                    & ",[SalesMan] ='" & SqlText(cboSalesMan.Text) _
                    & "',[DiscountPer]=" & Val(txtDiscountPer.Text) _
                    & ",[Discount] =" & Val(txtDiscount.Text) _
                    & ",[TaxableAmt] =" & Val(lblTaxableAmt.Text) & "" _
                    & ",[NonTaxableAmt]=" & Val(lblNonTaxAmt.Text) _
                    & ",[ItemDiscount]=" & Val(lblItemDiscount.Text) _
                    & ",[NetAmt]=" & Val(lblNetAmt.Text) _
                    & ",[RoundOff] =" & Val(txtRoundOff.Text) _
                    & ",[BillAmount] =" & Val(lblTotal.Text) _
                    & " WHERE [VchID] =" & lngMID
            Else
                ' A new header takes its VchID from GetMaxID and its AN from GetVchID scoped by
                ' VchType. lngMID then ties the details and the stock history to this header.
                lngMID = obj.GetMaxID("VchID", "tblStockJournal")
                AN = obj.GetVchID("AN", "tblStockJournal", VchType)
                c = "INSERT INTO [tblStockJournal]([VchID],[VchNo],[AN],[VchType],[VchDate]," _
                    & "[StockDate],[LedgerID],[Party],[State],[BillType],[QtyIN],[QtyOut],[FreeIN],[FreeOut],[GrossAmt],[OtherExp],[Amount],[MOP],[CGSTAmt],[SGSTAmt],[IGSTAmt]," _
                    & "[CessAmt],[FloodCessAmt],[TaxAmt],[TaxType],[TaxMode],[Narration],[SalesManID],[SalesMan],[DiscountPer],[Discount],[TaxableAmt],[NonTaxableAmt],[ItemDiscount],[NetAmt],[RoundOff],[BillAmount]" _
                    & ",[Cancelled],[UserId],[Date],[Processed]) " _
                    & " VALUES (" & lngMID & ",'" & SqlText(txtVchNo.Text) & "'," & AN & ",'" & VchType & "','" & SqlDate(dtpDate.Value.Date) & "','" & SqlDate(dtpDate.Value.Date) & "'," & PartyID & ",'" & SqlText(PartyName) & "','" & SqlText(cboState.Text) & "','" & SqlText(cboBillType.Text) & "'," & _
                              Val(lblQtyIn.Text) & "," & Val(lblQtyOut.Text) & "," & Val(lblFreeIn.Text) & "," & Val(lblFreeOut.Text) & "," & Val(lblGrossAmt.Text) & "," & Val(txtOtherExpense.Text) & "," & _
                              Val(lblAmount.Text) & ",'" & SqlText(cboMOP.Text) & "'," & Val(lblCGSTAmt.Text) & "," & Val(lblSGSTAmt.Text) & "," & Val(lblIGSTAmt.Text) & "," & Val(lblCessAmt.Text) & "," & Val(lblFloodCessAmt.Text) & "," & Val(lblTaxAmt.Text) & ",'" & SqlText(cboTaxType.Text) & "','<NA>'," & _
                              "'" & SqlText(txtNarration.Text) & "'," & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & "" & ",'" & SqlText(cboSalesMan.Text) & "'," & Val(txtDiscountPer.Text) & "," & Val(txtDiscount.Text) & "," & Val(lblTaxableAmt.Text) & "," & _
                              Val(lblNonTaxAmt.Text) & "," & Val(lblItemDiscount.Text) & "," & Val(lblNetAmt.Text) & "," & Val(txtRoundOff.Text) & "," & Val(lblTotal.Text) & _
                              ",'False'," & UserID & ",'" & Date.Now & "','False')"
            End If
            ' A zero row count marks failure but does not stop the steps below. The decision to
            ' commit or roll back is made once, at the end.
            If obj.ExecuteQuery(c) = 0 Then IsFail = True
            VchDate = FyEndDate.Date
            If EditMode Then
                ' Editing replaces all detail lines: the old ones are deleted and every grid row
                ' is inserted again.
                c = "DELETE FROM [tblStockJournalDetails] WHERE [VchID]=" & RefID
                If obj.ExecuteQuery(c) = 0 Then IsFail = True
            End If
            For i = 1 To grd.Rows - 2
                c = "INSERT INTO [tblStockJournalDetails]" _
                    & "([VchID],[SlNo],[BatchId],[BatchType],[BatchCode],[ItemID],[ItemCode],[ItemName],[HSNCode],[QtyIN]," _
                        & "[QtyOut],[FreeIn],[FreeOut],[PRate],[CRate],[SRate],[MRP],[CGSTPer],[CGSTAmt],[SGSTPer]," _
                        & "[SGSTAmt],[IGSTPer],[IGSTAmt],[CessPer],[CessAmt],[CCessPer],[CCessAmt],[FloodCessPer],[FloodCessAmt]" _
                        & ",[TaxPer],[TaxAmount],[Amount],[DiscountPer],[DiscountAmt],[ExpDate],[TaxInclusive]" _
                        & ",[GrossAmt],[TaxableAmt],[NonTaxableAmt],[NetAmt],[PIncl],[SIncl],[blnExp])" _
                    & " VALUES (" & lngMID & "," & i & "," & Val(grd.Cell(i, 1).Text) & ",'" & SqlText(grd.Cell(i, BCT).Text) & "','" & SqlText(grd.Cell(i, 2).Text) & "'," & Val(grd.Cell(i, 3).Text) & ",'" & SqlText(grd.Cell(i, 4).Text) & "','" & SqlText(grd.Cell(i, 5).Text) & "','" & SqlText(grd.Cell(i, HSN).Text) & "'," & Val(grd.Cell(i, 6).Text) & "," & _
                            Val(grd.Cell(i, QtyOut).Text) & "," & Val(grd.Cell(i, FreeIn).Text) & "," & Val(grd.Cell(i, FreeOut).Text) & "," & Val(grd.Cell(i, PRate).Text) & "," & Val(grd.Cell(i, CRat).Text) & "," & Val(grd.Cell(i, SRate).Text) & "," & Val(grd.Cell(i, MRP).Text) & "," & Val(grd.Cell(i, CPer).Text) & "," & Val(grd.Cell(i, CAmt).Text) & "," & Val(grd.Cell(i, SPer).Text) & "," & Val(grd.Cell(i, SAmt).Text) & "," & Val(grd.Cell(i, IPer).Text) & "," & Val(grd.Cell(i, IAmt).Text) & "," & Val(grd.Cell(i, CSPer).Text) & "," & Val(grd.Cell(i, CSAmt).Text) & "," & Val(grd.Cell(i, CCPer).Text) & "," & Val(grd.Cell(i, CCAmt).Text) & "," & Val(grd.Cell(i, FCPer).Text) & "," & Val(grd.Cell(i, FCAmt).Text) & "," & _
                            Val(grd.Cell(i, TPer).Text) & "," & Val(grd.Cell(i, TaxAmt).Text) & "," & Val(grd.Cell(i, Amt).Text) & "," & Val(grd.Cell(i, DisPer).Text) & "," & Val(grd.Cell(i, DisAmt).Text) & ",'" & SqlText(grd.Cell(i, EXD).Text) & "','" & SqlText(grd.Cell(i, TaxInc).Text) & "'," & Val(grd.Cell(i, 16).Text) & "," & Val(grd.Cell(i, txbl).Text) & "," & Val(grd.Cell(i, Ntxbl).Text) & "," & Val(grd.Cell(i, NetAmt).Text) & ",'" & SqlText(grd.Cell(i, PInc).Text) & "','" & SqlText(grd.Cell(i, SInc).Text) & "','" & SqlText(grd.Cell(i, Exp).Text) & "')"
                If obj.ExecuteQuery(c) = 0 Then IsFail = True

                ' Item master rates change only for opening stock when GUpdateItemRate is on.
                ' CRate takes the PRate column's value, and the result of this update is not
                ' checked, so it cannot fail the save.
                If GUpdateItemRate Then
                    If VchType = "OpeningStock" Then
                        c = "UPDATE [tblItemMaster] SET [MRP] =" & Val(grd.Cell(i, MRP).Text) & ",[SRate] =" & Val(grd.Cell(i, SRate).Text) & ",[PRate] =" & Val(grd.Cell(i, PRate).Text) & ",[CRate] =" & Val(grd.Cell(i, PRate).Text) & "  WHERE  [ItemID] = " & Val(grd.Cell(i, 3).Text) & ""
                        obj.ExecuteQuery(c)
                    End If
                End If
            Next i
            If EditMode Then
                ' Old stock history rows for this voucher are matched by both VchType and RefID
                ' before they are written again.
                c = "DELETE FROM [tblStockHistory] WHERE [VchType]='" & VchType & "' AND [RefID]=" & RefID
                If obj.ExecuteQuery(c) = 0 Then IsFail = True
            End If
            For i = 1 To grd.Rows - 2
                ' A history ID is fetched separately for each row, inside the loop, just before
                ' that row's insert.
                Dim StockHisID As Integer = obj.GetMaxID("[StockHisId]", "[tblStockHistory]")
                c = "INSERT INTO [tblStockHistory]([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[BatchId],[BatchType],[BatchCode],[ExpDate],[QtyIN],[QtyOut],[FreeQtyIn],[FreeQtyOut],[PRate],[SRate],[CRate],[MRP]) " _
                    & " VALUES (" & StockHisID & ",'" & VchType & "','" & SqlDate(dtpDate.Value.Date) & "'," & lngMID & "," & Val(grd.Cell(i, 3).Text) & "," & Val(grd.Cell(i, 1).Text) & _
                                ",'" & SqlText(grd.Cell(i, BCT).Text) & "','" & SqlText(grd.Cell(i, 2).Text) & "','" & SqlText(grd.Cell(i, EXD).Text) & "'," & Val(grd.Cell(i, 6).Text) & "," & Val(grd.Cell(i, QtyOut).Text) & _
                                "," & Val(grd.Cell(i, FreeIn).Text) & "," & Val(grd.Cell(i, FreeOut).Text) & "," & Val(grd.Cell(i, PRate).Text) & "," & Val(grd.Cell(i, SRate).Text) & _
                                "," & Val(grd.Cell(i, CRat).Text) & "," & Val(grd.Cell(i, MRP).Text) & ")"
                If obj.ExecuteQuery(c) = 0 Then IsFail = True
            Next i
            ' Account entries exist only for returns. On edit, the old ones are removed by TrType
            ' and VchID before VoucherInsert writes them again for lngMID.
            If VchType = "SalesReturn" Or VchType = "PurchaseReturn" Then
                If EditMode Then
                    c = "DELETE FROM [tblAccounts] WHERE [TrType]='" & VchType & "' AND [VchID]=" & RefID
                    If obj.ExecuteQuery(c) = 0 Then IsFail = True
                End If
                ' A True result from VoucherInsert counts as failure.
                If VoucherInsert(lngMID) Then IsFail = True
            End If
            ' The log entry is written before the commit decision, whatever IsFail holds.
            If EditMode Then
                obj.Log("EDIT", VchType & " VchNo : " & txtVchNo.Text, False)
            Else
                obj.Log("CREATE", VchType & " VchNo : " & txtVchNo.Text, False)
            End If
            ' After a commit, the form drops edit mode, clears for a new entry and rebinds.
            If IsFail = False Then
                Trans.Commit()
                EditMode = False
                NewEntry()
                Bind()
            Else
                ' A rollback here shows no message, and the form keeps its entered data.
                Trans.Rollback()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Any exception rolls back through RollbackOpenTrans, restores the cursor and shows
            ' the error text.
            RollbackOpenTrans()
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Enter-key navigation on the tax type, payment mode and date controls is passed to
    ''' mdlMain.SetFocus.
    ''' </summary>
    Private Sub SF_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTaxType.KeyDown, cboMOP.KeyDown, dtpDate.KeyDown
        mdlMain.SetFocus(e)
    End Sub
    Private Function SqlText(ByVal value As String) As String
        ' Each single quote is doubled so the text stays inside its quoted SQL literal, for
        ' example it's becomes it''s.
        Return Replace(value, "'", "''")
    End Function
End Class
