' Fills and recalculates the purchase entry grid `grd` and its footer totals. `BatchSearchLoad`
' and `ThirdParty` load item and batch data into the active row. Grid key handlers then call
' `CalculateDisPer`, `CalculateRevDis` or `Calculation`, which work out one row's amounts and
' finish by calling `Summation`. `Summation` totals every data row into the labels and then calls
' `BillType`, which reads the finished total. All loops treat rows 1 to `Rows - 2` as data, with
' row 0 as the header and the last row kept blank for entry, and `NewEntry` restores that two-row
' layout.
Imports FlexCell
Imports Microsoft.SqlServer.Management.Common
Imports System.Data.SqlClient
Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up batches by code, joined to their item, and restricts them to service items for a
    ''' "Service" voucher and to stock items otherwise. Every matching record is written into the
    ''' same active row, so when several match, the last one's values remain.
    ''' </summary>
    Public Sub BatchSearchLoad(ByVal BatchCode As String)
        Dim ItemType As String = "STOCK ITEM"
        If VchType = "Service" Then ItemType = "SERVICE"
        Dim ds As New DataSet
        Dim Code As String = ""
        Dim ItemId As Integer

        ' Apostrophes in `BatchCode` are doubled so that a code containing one stays inside the
        ' SQL string literal.
        Dim SqlQry As String = "SELECT [tblBatch].[BatchId],[tblBatch].[BatchType],[tblBatch].[BatchCode],[tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblItemMaster].[HSNCode],[tblBatch].[PRate],[tblBatch].[SRate],[tblBatch].[MRP],[tblBatch].[CRate],[tblBatch].[ExpDate],[tblItemMaster].[PIncl] " & _
            " ,[tblItemMaster].[IGST],[tblItemMaster].[CGST],[tblItemMaster].[SGST],[tblItemMaster].[Cess],[tblItemMaster].[CCess],[tblItemMaster].[Description],[tblItemMaster].[Expiry],[tblItemMaster].[BarCodeType],[tblItemMaster].[Mnf] " & _
            " FROM [tblBatch],[tblItemMaster] WHERE [tblBatch].[ItemID]=[tblItemMaster].[ItemID] AND [tblItemMaster].[ItemType]='" & ItemType & "' AND [tblBatch].[BatchCode]='" & Replace(BatchCode, "'", "''") & "'"
        ds = obj.ExcuteSelectQuery(SqlQry)

        For Each x As DataRow In ds.Tables(0).Rows
            ItemId = x!ItemID.ToString
            grd.Cell(grd.ActiveCell.Row, IId).Text = ItemId

            If AdvancedSearch = True Then grd.Cell(grd.ActiveCell.Row, ICo).Text = x!ItemCode.ToString
            grd.Cell(grd.ActiveCell.Row, INa).Text = x!ItemName.ToString
            grd.Cell(grd.ActiveCell.Row, MRP).Text = x!MRP.ToString
            grd.Cell(grd.ActiveCell.Row, PRat).Text = x!PRate.ToString
            grd.Cell(grd.ActiveCell.Row, CRat).Text = x!CRate.ToString
            grd.Cell(grd.ActiveCell.Row, Rat).Text = x!SRate.ToString
            grd.Cell(grd.ActiveCell.Row, PInc).Text = x!PIncl.ToString
            grd.Cell(grd.ActiveCell.Row, HSN).Text = x!HSNCode.ToString
            grd.Cell(grd.ActiveCell.Row, Exp).Text = x!Expiry.ToString
            grd.Cell(grd.ActiveCell.Row, Mnf).Text = x!Mnf.ToString

            ' `TPer` always gets the item's IGST rate as the row's overall rate, whatever the tax
            ' type. `Summation` checks it to decide whether the row counts as taxable. The split
            ' rates are all zeroed first, so any tax type other than "GST" leaves the row with no
            ' tax.
            grd.Cell(grd.ActiveCell.Row, TPer).Text = x!IGST.ToString
            grd.Cell(grd.ActiveCell.Row, IPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, CPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, SPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, CSPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, FCPer).Text = 0
            grd.Cell(grd.ActiveCell.Row, CCPer).Text = 0
            If cboTaxType.Text = "GST" Then
                ' A party in the company's own state gets CGST plus SGST, and any other state gets
                ' IGST alone. For example, an item with IGST 18, CGST 9 and SGST 9 becomes CPer 9,
                ' SPer 9 and IPer 0 within the state, or IPer 18 outside it.
                If cboState.Text = GCompanyState Then
                    grd.Cell(grd.ActiveCell.Row, IPer).Text = 0
                    grd.Cell(grd.ActiveCell.Row, CPer).Text = x!CGST.ToString
                    grd.Cell(grd.ActiveCell.Row, SPer).Text = x!SGST.ToString
                    ' Flood cess applies only when the company and party state are both "Kerala -
                    ' 32", the bill type is NONE or GSTR1 B2CS, and the IGST rate is above 5. A
                    ' 12% item gets `FloodCessPer`, while a 5% item does not.
                    If cboState.Text = "Kerala - 32" Then
                        If cboBillType.Text = "NONE" Or cboBillType.Text = "GSTR1 B2CS" Then
                            Dim Ptax As Double = Val(x!IGST)
                            If Ptax > 5 Then
                                grd.Cell(grd.ActiveCell.Row, FCPer).Text = FloodCessPer
                            End If
                        End If
                    End If
                Else
                    grd.Cell(grd.ActiveCell.Row, CPer).Text = 0
                    grd.Cell(grd.ActiveCell.Row, SPer).Text = 0
                    grd.Cell(grd.ActiveCell.Row, IPer).Text = x!IGST.ToString
                    grd.Cell(grd.ActiveCell.Row, FCPer).Text = 0
                End If
                grd.Cell(grd.ActiveCell.Row, CSPer).Text = x!Cess.ToString
                grd.Cell(grd.ActiveCell.Row, CCPer).Text = x!CCess.ToString
            End If
            grd.Cell(grd.ActiveCell.Row, BId).Text = x!BatchId.ToString
            grd.Cell(grd.ActiveCell.Row, BCT).Text = x!BarCodeType.ToString
            ' For "Normal" bar code items the row is flagged in `NBc`, and `ComboBox(5)` is
            ' refilled with every batch code of this item in sorted order.
            If x!BarCodeType = "Normal" Then
                grd.Cell(grd.ActiveCell.Row, NBc).Text = "True"
                Dim dsSQL As DataSet = obj.ExcuteSelectQuery("SELECT [BatchCode] FROM [tblBatch] WHERE [ItemID]=" & ItemId & " ORDER BY [BatchCode]")
                grd.ComboBox(5).Items.Clear()
                For Each Y As DataRow In dsSQL.Tables(0).Rows
                    grd.ComboBox(5).Items.Add(Y!BatchCode.ToString())
                Next
            End If

            grd.Cell(grd.ActiveCell.Row, BCo).Text = x!BatchCode.ToString
            ' Keeps a blank entry row at the bottom: when the filled row was the last one, a new
            ' empty row is appended.
            If grd.ActiveCell.Row = grd.Rows - 1 Then grd.Rows += 1
            grd.Cell(grd.ActiveCell.Row, Qty).SetFocus()
            ' Stock on hand is the item's total `QtyIN` minus `QtyOut` over its whole stock
            ' history.
            lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [ItemId]=" & ItemId)
        Next
    End Sub
    ''' <summary>
    ''' Resolves the item code to its ItemID and adds the pair to `ComboBox(2)` so the code can be
    ''' displayed. It then writes the code into the row and loads the item. Any exception is
    ''' swallowed, which leaves the row as far as it had got.
    ''' </summary>
    Public Sub ThirdParty(ByVal DisplayMember As String)
        Try
            Dim ValueMember As Integer = obj.GetID("SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]='" & Replace(DisplayMember, "'", "''") & "'")
            grd.ComboBox(2).Items.Add(New ValueDescriptionPair(ValueMember, DisplayMember))
            grd.Cell(grd.ActiveCell.Row, ICo).Text = DisplayMember
            ItemLoad(ValueMember)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sets the bill type from the tax type, party GSTIN, state and `lblTotal`. Because of that, it
    ''' must run after `Summation` has finished the total.
    ''' </summary>
    Public Sub BillType()
        If cboTaxType.Text = "<NONE>" Then
            cboBillType.Text = "NONE"
            Exit Sub
        End If

        If PartyGSTIN = "" Then
            ' Without a GSTIN, a total of at least 200000 to another state gives B2CL. For
            ' example, 250000 interstate gives B2CL, while 250000 within the state, or 150000 to
            ' any state, gives B2CS.
            If Val(lblTotal.Text) >= 200000 And GCompanyState <> cboState.Text Then
                cboBillType.Text = "GSTR1 B2CL"
            Else
                cboBillType.Text = "GSTR1 B2CS"
            End If
        Else
            ' With a GSTIN but no party text, the bill type is left as it was.
            If cboParty.Text <> "" Then cboBillType.Text = "GSTR1 B2B"
        End If
    End Sub

    ''' <summary>
    ''' The discount amount is the current gross times the percentage. For example, gross 1000 at 5
    ''' gives 50.00. The row is then recalculated, and that recalculation also recomputes the gross
    ''' from Qty and PRat.
    ''' </summary>
    Public Sub CalculateDisPer(ByVal e As Integer)
        grd.Cell(e, DisAmt).Text = Math.Round(Val(grd.Cell(e, GroAmt).Text) * (Val(grd.Cell(e, DisPer).Text) / 100), GCurrencyRound).ToString("0.00")
        Calculation(e)
    End Sub
    ''' <summary>
    ''' The reverse of `CalculateDisPer`: it derives the percentage from the typed amount, so 50 on
    ''' a gross of 1000 gives 5.00. It is skipped when the gross is zero to avoid dividing by zero,
    ''' and it does not recalculate the row itself.
    ''' </summary>
    Public Sub CalculateRevDis(ByVal e As Integer)
        If Val(grd.Cell(e, GroAmt).Text) <> 0 Then grd.Cell(e, DisPer).Text = Math.Round((Val(grd.Cell(e, DisAmt).Text) * 100) / Val(grd.Cell(e, GroAmt).Text), GCurrencyRound).ToString("0.00")
    End Sub
    Public Sub Calculation(ByVal e As Integer)
        ' Gross is quantity times purchase rate, rounded to `GCurrencyRound` places.
        grd.Cell(e, GroAmt).Text = Math.Round(Val(grd.Cell(e, Qty).Text) * Val(grd.Cell(e, PRat).Text), GCurrencyRound).ToString("0.00")
        ' A `PInc` value of "True" means the rate already includes tax, so the tax is extracted
        ' from the amount. For example, amount 1180 at a combined rate of 18 gives 1180*18/118 =
        ' 180 tax and 1000 taxable.
        If grd.Cell(e, PInc).Text = "True" Then
            Dim Tax As Double = Val(grd.Cell(e, IPer).Text) + Val(grd.Cell(e, CPer).Text) + Val(grd.Cell(e, SPer).Text) + Val(grd.Cell(e, CSPer).Text) + Val(grd.Cell(e, CCPer).Text) + Val(grd.Cell(e, FCPer).Text)
            grd.Cell(e, Amt).Text = Math.Round(Val(grd.Cell(e, GroAmt).Text) - Val(grd.Cell(e, DisAmt).Text), GCurrencyRound).ToString("0.00")
            grd.Cell(e, TaxAmt).Text = Math.Round(Val(grd.Cell(e, Amt).Text) * Tax / (100 + Tax), GCurrencyRound).ToString("0.00")
            grd.Cell(e, txbl).Text = Math.Round(Val(grd.Cell(e, Amt).Text) - Val(grd.Cell(e, TaxAmt).Text), GCurrencyRound).ToString("0.00")
            ' The non-taxable column carries the taxable value only when the combined rate is
            ' zero, and it is 0 otherwise.
            If Tax = 0 Then
                grd.Cell(e, Ntxbl).Text = Math.Round(Val(grd.Cell(e, txbl).Text), GCurrencyRound).ToString("0.00")
            Else
                grd.Cell(e, Ntxbl).Text = 0
            End If
        Else
            ' Here the tax is added on top of the amount: 1000 at 18 gives 180 tax, and the
            ' taxable value stays at 1000.
            Dim Tax As Double = Val(grd.Cell(e, IPer).Text) + Val(grd.Cell(e, CPer).Text) + Val(grd.Cell(e, SPer).Text) + Val(grd.Cell(e, CSPer).Text) + Val(grd.Cell(e, CCPer).Text) + Val(grd.Cell(e, FCPer).Text)
            grd.Cell(e, Amt).Text = Math.Round(Val(grd.Cell(e, GroAmt).Text) - Val(grd.Cell(e, DisAmt).Text), GCurrencyRound).ToString("0.00")
            grd.Cell(e, TaxAmt).Text = Math.Round(Val(grd.Cell(e, Amt).Text) * Tax / 100, GCurrencyRound).ToString("0.00")
            grd.Cell(e, txbl).Text = Math.Round(Val(grd.Cell(e, Amt).Text), GCurrencyRound).ToString("0.00")
            If Tax = 0 Then
                grd.Cell(e, Ntxbl).Text = Math.Round(Val(grd.Cell(e, txbl).Text), GCurrencyRound).ToString("0.00")
            Else
                grd.Cell(e, Ntxbl).Text = 0
            End If
        End If

        ' Total gross across all data rows, used as the base for spreading the footer charges.
        Dim OtherExp As Double = 0
        For i As Integer = 1 To grd.Rows - 2
            OtherExp = OtherExp + Val(grd.Cell(i, GroAmt).Text)
        Next
        If OtherExp > 0 Then
            ' Each charge is spread by the row's purchase rate divided by the total gross. For
            ' example, other expense 100 over a gross total of 2000 with PRat 50 adds 2.5, so CRat
            ' is 52.50 before freight, duty and `txtDiscount` are applied. The result is rounded
            ' with `GPriceRound`.
            Dim OtherExpA As Double = Val(txtOtherExpense.Text) / OtherExp * Val(grd.Cell(e, PRat).Text)
            Dim RoundoffA As Double = Val(txtDiscount.Text) / OtherExp * Val(grd.Cell(e, PRat).Text)
            Dim FreightChargeA As Double = Val(txtFreightCharge.Text) / OtherExp * Val(grd.Cell(e, PRat).Text)
            Dim CustomsDutyA As Double = Val(txtCustomsDuty.Text) / OtherExp * Val(grd.Cell(e, PRat).Text)
            grd.Cell(e, CRat).Text = Math.Round(Val(grd.Cell(e, PRat).Text) + OtherExpA + FreightChargeA + CustomsDutyA - RoundoffA, GPriceRound).ToString("0.00")
        Else
            ' With no gross in any row the charges cannot be spread, so the cost rate is zeroed
            ' instead of dividing by zero.
            grd.Cell(e, CRat).Text = 0
        End If
        ' Each tax component is taxable value times its own rate, rounded on its own.
        grd.Cell(e, IAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, IPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(e, CAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, CPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(e, SAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, SPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(e, CSAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, CSPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(e, CCAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, CCPer).Text) / 100, GCurrencyRound).ToString("0.00")
        grd.Cell(e, FCAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) * Val(grd.Cell(e, FCPer).Text) / 100, GCurrencyRound).ToString("0.00")
        ' Net is taxable value plus total tax, with midpoints rounded away from zero.
        grd.Cell(e, NetAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) + Val(grd.Cell(e, TaxAmt).Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString("0.00")
        ' The footer is refreshed after every row change.
        Summation()
    End Sub
    ''' <summary>
    ''' Zeroes every footer label, accumulates the data rows into them, then builds the grand total.
    ''' </summary>
    Public Sub Summation()
        lblQty.Text = 0
        lblFree.Text = 0
        lblGrossAmt.Text = 0
        lblItemDiscount.Text = 0
        lblAmount.Text = 0
        lblTaxAmt.Text = 0
        lblTaxableAmt.Text = 0
        lblNonTaxAmt.Text = 0
        lblNetAmt.Text = 0
        lblTotal.Text = 0
        lblCGSTAmt.Text = 0
        lblSGSTAmt.Text = 0
        lblIGSTAmt.Text = 0
        lblCessAmt.Text = 0
        lblFloodCessAmt.Text = 0

        For i As Integer = 1 To grd.Rows - 2
            ' `lblQty` counts free quantity as well, and `lblFree` keeps the free quantity on its
            ' own.
            lblQty.Text = Val(lblQty.Text) + Val(grd.Cell(i, Qty).Text) + Val(grd.Cell(i, Free).Text)
            lblFree.Text = Val(lblFree.Text) + Val(grd.Cell(i, Free).Text)
            lblGrossAmt.Text = Val(lblGrossAmt.Text) + Val(grd.Cell(i, GroAmt).Text)
            lblItemDiscount.Text = Val(lblItemDiscount.Text) + Val(grd.Cell(i, DisAmt).Text)
            lblAmount.Text = Val(lblAmount.Text) + Val(grd.Cell(i, Amt).Text)
            lblCGSTAmt.Text = Val(lblCGSTAmt.Text) + Val(grd.Cell(i, CAmt).Text)
            lblSGSTAmt.Text = Val(lblSGSTAmt.Text) + Val(grd.Cell(i, SAmt).Text)
            lblIGSTAmt.Text = Val(lblIGSTAmt.Text) + Val(grd.Cell(i, IAmt).Text)
            ' Both cess columns, `CSAmt` and `CCAmt`, go into the single cess label.
            lblCessAmt.Text = Val(lblCessAmt.Text) + Val(grd.Cell(i, CSAmt).Text) + Val(grd.Cell(i, CCAmt).Text)
            lblFloodCessAmt.Text = Val(lblFloodCessAmt.Text) + Val(grd.Cell(i, FCAmt).Text)
            lblTaxAmt.Text = Val(lblTaxAmt.Text) + Val(grd.Cell(i, TaxAmt).Text)
            ' Only rows with a nonzero `TPer` add to the taxable total.
            If Val(grd.Cell(i, TPer).Text) <> 0 Then
                lblTaxableAmt.Text = Val(lblTaxableAmt.Text) + Val(grd.Cell(i, txbl).Text)
            End If
            lblNonTaxAmt.Text = Val(lblNonTaxAmt.Text) + Val(grd.Cell(i, Ntxbl).Text)
            lblNetAmt.Text = Val(lblNetAmt.Text) + Val(grd.Cell(i, NetAmt).Text)
        Next
        ' Grand total is net minus `txtDiscount`, plus other expense and round-off. For example,
        ' 1180 - 10 + 20 + 0.5 gives 1190.50.
        lblTotal.Text = Val(lblNetAmt.Text) - Val(txtDiscount.Text) + Val(txtOtherExpense.Text) + Val(txtRoundOff.Text)

        ' Footer values are rounded to two places away from zero, independent of `GCurrencyRound`.
        lblTotal.Text = Math.Round(Val(lblTotal.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")

        lblQty.Text = Math.Round(Val(lblQty.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblFree.Text = Math.Round(Val(lblFree.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblGrossAmt.Text = Math.Round(Val(lblGrossAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblItemDiscount.Text = Math.Round(Val(lblItemDiscount.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblAmount.Text = Math.Round(Val(lblAmount.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblCGSTAmt.Text = Math.Round(Val(lblCGSTAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblSGSTAmt.Text = Math.Round(Val(lblSGSTAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblIGSTAmt.Text = Math.Round(Val(lblIGSTAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblCessAmt.Text = Math.Round(Val(lblCessAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblFloodCessAmt.Text = Math.Round(Val(lblFloodCessAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblTaxAmt.Text = Math.Round(Val(lblTaxAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")


        lblTaxAmt.Text = Math.Round(Val(lblTaxAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblTaxableAmt.Text = Math.Round(Val(lblTaxableAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblNonTaxAmt.Text = Math.Round(Val(lblNonTaxAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")

        lblNetAmt.Text = Math.Round(Val(lblNetAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        ' Runs last so that the bill type sees the finished total.
        BillType()
    End Sub
    ''' <summary>
    ''' F3 in column 2 opens the item window as an MDI child and passes this form to it. F8 deletes
    ''' the active row only when it is a data row, never the header or the blank last row, and then
    ''' refreshes the totals.
    ''' </summary>
    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If grd.ActiveCell.Col = 2 Then
            If e.KeyCode = Keys.F3 Then
                Dim objfrmItem As New frmItem
                objfrmItem.MdiParent = frmMain
                objfrmItem.LoadWindow(False, 0, True, Me)
                objfrmItem.Show()
                objfrmItem.Activate()
            End If
        End If

        If e.KeyCode = Keys.F8 Then
            If grd.ActiveCell.Row > 0 And grd.ActiveCell.Row < grd.Rows - 1 Then
                grd.Row(grd.ActiveCell.Row).Delete()
                Summation()
            End If
        End If
    End Sub
    Private Sub grd_KeyUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyUp

        If e.KeyCode = Keys.Enter Then
            ' Enter in the `txbl` column jumps to the item code cell of the blank last row and
            ' stops further handling of the key.
            If grd.ActiveCell.Col = txbl Then grd.Cell(grd.Rows - 1, ICo).SetFocus() : e.SuppressKeyPress = True : Exit Sub

        End If

        ' In columns 6, 7 and 8 and the discount amount column, any key other than Enter, Tab or
        ' an arrow recalculates the row, so the amounts follow the typing.
        If grd.ActiveCell.Col = 6 Or grd.ActiveCell.Col = 8 Or grd.ActiveCell.Col = DisAmt Or grd.ActiveCell.Col = 7 Then
            If e.KeyCode <> Keys.Enter And e.KeyCode <> Keys.Right And e.KeyCode <> Keys.Left And _
                e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Tab Then
                Calculation(grd.ActiveCell.Row)
            End If
        End If

        ' When the discount percentage is edited, the amount is derived from it and the row is
        ' recalculated. When the discount amount is edited, the row has already been recalculated
        ' above, and the percentage is then derived back from the amount.
        If grd.ActiveCell.Col = DisPer Then CalculateDisPer(grd.ActiveCell.Row)

        If grd.ActiveCell.Col = DisAmt Then CalculateRevDis(grd.ActiveCell.Row)
    End Sub
    ''' <summary>
    ''' Deletes rows from the bottom up to row 1, then sets two rows: the header plus one blank
    ''' entry row. It resets every footer field and fetches the next invoice number for this voucher
    ''' type.
    ''' </summary>
    Public Sub NewEntry()
        RowCount = grd.Rows
        For i As Integer = RowCount - 1 To 1 Step -1
            grd.Row(i).Delete()
        Next
        grd.Rows = 2
        lblCGSTAmt.Text = "0.00"
        lblSGSTAmt.Text = "0.00"
        lblIGSTAmt.Text = "0.00"
        lblCessAmt.Text = "0.00"
        lblFloodCessAmt.Text = "0.00"
        lblTaxAmt.Text = "0.00"
        lblTaxableAmt.Text = "0.00"
        lblNetAmt.Text = "0.00"
        lblGrossAmt.Text = "0.00"
        lblNonTaxAmt.Text = "0.00"
        lblQty.Text = "0.00"
        lblFree.Text = "0.00"
        txtDiscountPer.Text = "0.00"
        txtDiscount.Text = "0.00"
        txtOtherExpense.Text = "0.00"
        txtRoundOff.Text = "0.00"
        txtFreightCharge.Text = "0.00"
        txtCustomsDuty.Text = "0.00"
        lblItemDiscount.Text = "0.00"
        lblAmount.Text = "0.00"
        lblSOH.Text = "0"
        lblTotal.Text = "0.00"
        txtNarration.Text = ""
        txtInvNo.Text = obj.GetVchID("AN", "tblPurchase", VchType)
        txtInvNo.Focus()

    End Sub
End Class
