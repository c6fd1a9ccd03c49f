' Fills and maintains the tax columns of the stock journal grid in frmStockJournal. BachLoad looks
' up a batch code joined to its item master row, writes item, rate and tax figures into the active
' grid row, adds a blank row when the last one is used and recalculates that row. The tax type,
' state and bill type combo boxes drive the same rate choice: a party state equal to GCompanyState
' selects the CGST and SGST columns, and any other state selects IGST. The previous and next
' buttons step RowIndex through dt, reload that entry with LoadData and leave EditMode false only
' on the last entry.
Imports FlexCell

Partial Public Class frmStockJournal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column index that btnRateAutoCal_Click shows and hides together with SRP.
    ''' </summary>
    Public Const MEP As Integer = 14
    ''' <summary>
    ''' Runs once for each batch row that matches the code; with no match the grid is left unchanged
    ''' and no row is added. WMFlag replaces the default quantity of 1 with Val(Wt) and also writes
    ''' BatchCode into column 2, so Wt "2.5" gives a quantity of 2.5 and a non-numeric Wt gives 0.
    ''' </summary>
    Public Sub BachLoad(ByVal BatchCode As String, Optional ByVal WMFlag As Boolean = False, Optional ByVal Wt As String = "1")
        Dim ds As New DataSet
        ' Single quotes in BatchCode are doubled, so a code such as AB'1 becomes AB''1 and stays
        ' inside the SQL string literal.
        Dim sql As String = "SELECT [tblBatch].[BatchId],[tblBatch].[BatchType],[tblBatch].[BatchCode],[tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblItemMaster].[HSNCode]," _
                            & "[tblBatch].[PRate],[tblBatch].[CRate],[tblBatch].[SRate],[tblBatch].[MRP],[tblItemMaster].[SIncl]  ,[tblItemMaster].[PIncl],[tblItemMaster].[Expiry],[tblItemMaster].[IGST]," _
                            & "[tblItemMaster].[SGST],[tblItemMaster].[CGST],[tblItemMaster].[Cess],[tblItemMaster].[CCess] FROM [tblBatch],[tblItemMaster] WHERE [tblBatch].[ItemID]=[tblItemMaster].[ItemID]" _
                            & " AND [tblBatch].[BatchCode]='" & Replace(BatchCode, "'", "''") & "'"
        ds = obj.ExcuteSelectQuery(sql)
        For Each dRow As DataRow In ds.Tables(0).Rows
            ' Columns 1 and 3 to 5 hold batch id, item id, item code and item name; every other
            ' column is reached through a named constant.
            grd.Cell(grd.ActiveCell.Row, 1).Text = dRow.Item("BatchId").ToString
            grd.Cell(grd.ActiveCell.Row, BCT).Text = dRow.Item("BatchType").ToString
            grd.Cell(grd.ActiveCell.Row, 3).Text = dRow.Item("ItemID").ToString
            grd.Cell(grd.ActiveCell.Row, 4).Text = dRow.Item("ItemCode").ToString
            grd.Cell(grd.ActiveCell.Row, 5).Text = dRow.Item("ItemName").ToString
            grd.Cell(grd.ActiveCell.Row, MRP).Text = dRow.Item("MRP").ToString
            grd.Cell(grd.ActiveCell.Row, PRate).Text = dRow.Item("PRate").ToString
            grd.Cell(grd.ActiveCell.Row, CRat).Text = dRow.Item("CRate").ToString
            grd.Cell(grd.ActiveCell.Row, SRate).Text = dRow.Item("SRate").ToString
            grd.Cell(grd.ActiveCell.Row, PInc).Text = dRow.Item("PIncl").ToString
            grd.Cell(grd.ActiveCell.Row, SInc).Text = dRow.Item("SIncl").ToString
            grd.Cell(grd.ActiveCell.Row, HSN).Text = dRow.Item("HSNCode").ToString
            grd.Cell(grd.ActiveCell.Row, Exp).Text = dRow.Item("Expiry").ToString
            ' Every tax percentage starts at zero, so a row loaded under a tax type other than GST
            ' carries no tax, and an earlier item's rates do not survive in this row.
            grd.Cell(grd.ActiveCell.Row, IPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, CPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, SPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, CSPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, FCPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, CCPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, TPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, Qty).Text = 1
            If WMFlag Then
                grd.Cell(grd.ActiveCell.Row, Qty).Text = Val(Wt)
                grd.Cell(grd.ActiveCell.Row, 2).Text = BatchCode
            End If
            ' Only the GST tax type fills in rates. TPer takes the IGST figure as the total rate,
            ' while the split between columns depends on whether the party state matches
            ' GCompanyState.
            If cboTaxType.Text = "GST" Then
                grd.Cell(grd.ActiveCell.Row, TPer).Text = dRow.Item("IGST").ToString
                If cboState.Text = GCompanyState Then
                    grd.Cell(grd.ActiveCell.Row, IPer).Text = 0
                    grd.Cell(grd.ActiveCell.Row, CPer).Text = dRow.Item("CGST").ToString
                    grd.Cell(grd.ActiveCell.Row, SPer).Text = dRow.Item("SGST").ToString
                    ' Flood cess needs the "Kerala - 32" state text, a SalesReturn or
                    ' PurchaseReturn voucher, bill type NONE or GSTR1 B2CS, and an IGST rate above
                    ' 5. For example, IGST 12 sets FCPer to FloodCessPer, while IGST 5 leaves the
                    ' zero set above.
                    If cboState.Text = "Kerala - 32" Then
                        If VchType = "SalesReturn" Or VchType = "PurchaseReturn" Then
                            If cboBillType.Text = "NONE" Or cboBillType.Text = "GSTR1 B2CS" Then
                                Dim TaxRate = Val(dRow.Item("IGST"))
                                If TaxRate > 5 Then
                                    grd.Cell(grd.ActiveCell.Row, FCPer).Text = FloodCessPer
                                End If
                            End If
                        End If
                    End If
                Else
                    ' A party in another state carries the whole rate as IGST and gets no flood
                    ' cess.
                    grd.Cell(grd.ActiveCell.Row, CPer).Text = 0
                    grd.Cell(grd.ActiveCell.Row, SPer).Text = 0
                    grd.Cell(grd.ActiveCell.Row, IPer).Text = dRow.Item("IGST").ToString
                    grd.Cell(grd.ActiveCell.Row, FCPer).Text = 0
                End If

                grd.Cell(grd.ActiveCell.Row, CSPer).Text = dRow.Item("Cess").ToString
                grd.Cell(grd.ActiveCell.Row, CCPer).Text = dRow.Item("CCess").ToString

            End If
            ' Keeps an empty entry row at the end of the grid whenever the active row was the last
            ' one.
            If grd.ActiveCell.Row = grd.Rows - 1 Then
                grd.Rows = grd.Rows + 1
            End If
            ' Amounts are recalculated only after every rate for the row is set, and after the
            ' blank row is added, so that the totals (rows 1 to Rows - 2) count this line.
            Call Calculation(grd.ActiveCell.Row)
            ' Moves focus to column 0 of the last, blank row, ready for the next line.
            grd.Cell(grd.Rows - 1, 0).SetFocus()
        Next
    End Sub

    ''' <summary>
    ''' Shows column 1 of the next dt entry in txt and keeps column 0 as both the tag and RefID
    ''' before LoadData reloads it. With three entries and RowIndex 1, a click moves to index 2 and
    ''' sets EditMode to false; a click on the last entry leaves it there.
    ''' </summary>
    Private Sub btnNext_Click(sender As System.Object, e As System.EventArgs) Handles btnNext.Click
        If RowIndex < dt.Rows.Count - 1 Then
            RowIndex += 1
            txt.Text = dt.Rows(RowIndex).Item(1).ToString
            txt.Tag = dt.Rows(RowIndex).Item(0).ToString
            RefID = Val(txt.Tag)
            LoadData(txt.Tag)
        End If
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If

    End Sub

    ''' <summary>
    ''' Steps back one entry and stops at index 0. The EditMode test after the move decides the
    ''' final value, so EditMode is true on every entry except the last.
    ''' </summary>
    Private Sub btnPrev_Click(sender As System.Object, e As System.EventArgs) Handles btnPrev.Click
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
        If RowIndex > 0 Then
            RowIndex -= 1
            txt.Text = dt.Rows(RowIndex).Item(1).ToString
            txt.Tag = dt.Rows(RowIndex).Item(0).ToString
            RefID = Val(txt.Tag)
            LoadData(txt.Tag)
        End If
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
    End Sub

    ''' <summary>
    ''' Changes only which columns are visible: CGST and SGST percentages and amounts for an
    ''' in-state party, IGST otherwise. The flood cess amount column shows only for the "Kerala -
    ''' 32" state text. Rates already in the grid are not recomputed here.
    ''' </summary>
    Private Sub cboState_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboState.SelectedIndexChanged
        If cboState.Text = GCompanyState Then
            grd.Column(CPer).Visible = True
            grd.Column(CAmt).Visible = True
            grd.Column(SPer).Visible = True
            grd.Column(SAmt).Visible = True
            grd.Column(IPer).Visible = False
            grd.Column(IAmt).Visible = False


        Else
            grd.Column(CPer).Visible = False
            grd.Column(CAmt).Visible = False
            grd.Column(SPer).Visible = False
            grd.Column(SAmt).Visible = False
            grd.Column(IPer).Visible = True
            grd.Column(IAmt).Visible = True


        End If
        If cboState.Text = "Kerala - 32" Then
            grd.Column(FCAmt).Visible = True

        Else
            grd.Column(FCAmt).Visible = False


        End If

    End Sub

    ''' <summary>
    ''' Copies the chosen ledger's state into cboState and its GSTIN into PartyGSTIN before
    ''' BillType() runs, so BillType works with the new party's values.
    ''' </summary>
    Private Sub cboParty_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboParty.SelectedIndexChanged
        Dim sql As String = "SELECT [LedgerName],[AliasName],[AccountGroupID],[AccountGroup],[Type],[OpBalance],[CreditLimit]," _
                            & "[CreditDays],[Address],[GSTIN],[State]  FROM [tblLedger] WHERE [LedgerID]=" & CType(cboParty.SelectedItem, ValueDescriptionPair).Value
        Dim ds As DataSet = obj.ExcuteSelectQuery(sql)
        For Each dRow As DataRow In ds.Tables(0).Rows
            cboState.Text = dRow.Item("State").ToString
            PartyGSTIN = dRow.Item("GSTIN").ToString
        Next
        BillType()
    End Sub

    ''' <summary>
    ''' When AdvancedSearch is on, a letter or digit typed in column 4 opens the item search and
    ''' passes that key so the search starts from it. When BarCode is on, a space in column 2 opens
    ''' the batch search. Any error is shown in a message box instead of being raised.
    ''' </summary>
    Private Sub grd_KeyPress(Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grd.KeyPress
        Try
            If AdvancedSearch Then
                If grd.ActiveCell.Col = 4 Then

                    If Char.IsLetterOrDigit(e.KeyChar) Then
                        frmItemSearch.MdiParent = Me.MdiParent
                        frmItemSearch.Search(e.KeyChar, Me, "StockJournal")
                        frmItemSearch.Show()
                        frmItemSearch.Activate()
                    End If
                End If
            End If


            If BarCode Then
                If grd.ActiveCell.Col = 2 Then
                    If e.KeyChar = " " Then
                        frmBatchSearch.MdiParent = Me.MdiParent
                        frmBatchSearch.Search(e.KeyChar, Me, "StockJournal")
                        frmBatchSearch.Show()
                        frmBatchSearch.Activate()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cboTaxType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboTaxType.SelectedIndexChanged
        ' Reapplies rates to filled rows 1 to Rows - 2, skipping the trailing blank row, and reads
        ' each row's item id from column 3. <NONE> zeroes the percentages but not TPer. Any tax
        ' type other than <NONE> and GST leaves the rates as they were, although each row is still
        ' recalculated.
        For i = 1 To grd.Rows - 2
            If cboTaxType.Text = "<NONE>" Then
                grd.Cell(i, CPer).Text = 0
                grd.Cell(i, SPer).Text = 0
                grd.Cell(i, IPer).Text = 0
                grd.Cell(i, CSPer).Text = 0
                grd.Cell(i, FCPer).Text = 0
                grd.Cell(i, CCPer).Text = 0
            Else
                Dim ds As New DataSet
                Dim sql As String = "SELECT [ItemCode],[ItemName],[MRP],[SRate],[PRate],[CRate],[SIncl],[PIncl],[IGST],[SGST],[CGST],[Cess],[CCess] " _
            & " FROM [tblItemMaster] WHERE  [tblItemMaster].[ItemID]=" & Val(grd.Cell(i, 3).Text)
                ds = obj.ExcuteSelectQuery(sql)
                For Each dRow As DataRow In ds.Tables(0).Rows
                    If cboTaxType.Text = "GST" Then
                        If cboState.Text = GCompanyState Then
                            grd.Cell(i, IPer).Text = 0
                            grd.Cell(i, CPer).Text = (Val(dRow.Item("CGST"))).ToString
                            grd.Cell(i, SPer).Text = (Val(dRow.Item("SGST"))).ToString
                            ' Unlike BachLoad, this flood cess test does not check the voucher
                            ' type, and FCPer is not cleared first when the rate is 5 or less.
                            If cboState.Text = "Kerala - 32" Then
                                If cboBillType.Text = "NONE" Or cboBillType.Text = "GSTR1 B2CS" Then
                                    Dim TaxRate = Val(dRow.Item("IGST"))
                                    If TaxRate > 5 Then
                                        grd.Cell(i, FCPer).Text = FloodCessPer
                                    End If
                                End If
                            End If
                        Else
                            grd.Cell(i, IPer).Text = (Val(dRow.Item("IGST"))).ToString
                            grd.Cell(i, CPer).Text = 0
                            grd.Cell(i, SPer).Text = 0
                            grd.Cell(i, FCPer).Text = 0
                        End If
                        grd.Cell(i, CSPer).Text = (Val(dRow.Item("Cess"))).ToString
                        grd.Cell(i, CCPer).Text = dRow.Item("CCess").ToString
                    End If
                Next
            End If
            ' Recalculates each row as soon as its rates change, and BillType runs once after the
            ' whole loop.
            Call Calculation(i)
        Next
        BillType()
    End Sub

    ''' <summary>
    ''' Double-clicking the item name column opens the item window for that row's item id. A row
    ''' whose column 3 gives Val 0 is ignored.
    ''' </summary>
    Private Sub grd_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseDoubleClick
        If grd.ActiveCell.Col = 5 Then
            Dim Item As Integer = Val(grd.Cell(grd.ActiveCell.Row, 3).Text)
            If Item = 0 Then Exit Sub
            frmItem.LoadWindow(True, Item, True, Me)
            frmItem.MdiParent = frmMain
            frmItem.Show()
            frmItem.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Toggles RatePerCal and shows or hides the SRP and MEP columns to match it.
    ''' </summary>
    Private Sub btnRateAutoCal_Click(sender As System.Object, e As System.EventArgs) Handles btnRateAutoCal.Click
        If RatePerCal Then
            RatePerCal = False
        Else
            RatePerCal = True
        End If
        grd.Column(SRP).Visible = RatePerCal
        grd.Column(MEP).Visible = RatePerCal

    End Sub

    ''' <summary>
    ''' In BarCode mode, each activation puts focus on column 2 of the last, blank row, so input
    ''' goes straight into it.
    ''' </summary>
    Private Sub frmStockJournal_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If BarCode Then
            grd.Cell(grd.Rows - 1, 2).SetFocus()
        End If
    End Sub

    ''' <summary>
    ''' For any bill type other than GSTR1 B2CS and NONE, flood cess is cleared and recalculated on
    ''' every filled row. Switching back to one of those two types does not restore it here.
    ''' </summary>
    Private Sub cboBillType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboBillType.SelectedIndexChanged
        If cboBillType.Text = "GSTR1 B2CS" Or cboBillType.Text = "NONE" Then
            Exit Sub
        Else
            For i = 1 To grd.Rows - 2
                grd.Cell(i, FCPer).Text = 0
                Call Calculation(i)
            Next

        End If
    End Sub
End Class
