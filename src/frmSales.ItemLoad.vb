' Sets up the sales entry grid and fills its rows with item data. SetWindow builds the grid's
' headers, visible columns, locks and input masks from global settings and the voucher type, then
' calls SetSum to line up the footer labels and GetWindow last. An item reaches the grid through
' three routes: a pick in ComboBox(4) through grd_ComboClick, a lookup by item code through
' ThirdParty, or a direct call to ItemLoad. Every route writes into whatever row grd.ActiveCell is
' on. ItemLoad splits GST by comparing the party state with the company state, and it reads
' cboBillType, which BillType sets from the party's GSTIN, the state and lblTotal.
Imports FlexCell
Imports System.Windows.Forms

Partial Public Class frmSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column visibility must be final before SetSum runs, because SetSum copies it onto the footer
    ''' labels. The date range is set before the date value so that LoginDate is checked against the
    ''' financial year.
    ''' </summary>
    Public Sub SetWindow()
        Try
            With grd
                .Cell(0, SNo).Text = "SlNo"
                .Cell(0, BCo).Text = "Batch Code"
                .Cell(0, ICo).Text = "Item Code"
                .Cell(0, INa).Text = "Item Name"
                .Cell(0, MRP).Text = "MRP"
                .Cell(0, Qty).Text = "Qty"
                .Cell(0, Free).Text = "Free"
                .Cell(0, Rat).Text = "Rate"
                .Cell(0, groAmt).Text = "Gross Amt"
                .Cell(0, DisPer).Text = "Dis(%)"
                .Cell(0, DisAmt).Text = "Discount"
                .Cell(0, EXD).Text = "ExpDate"
                .Cell(0, Amt).Text = "Amount"
                .Cell(0, txbl).Text = "Taxable"
                .Cell(0, Ntxbl).Text = "NonTaxable"
                .Cell(0, CPer).Text = "CGST(%)"
                .Cell(0, CAmt).Text = "CGST Amt"
                .Cell(0, SPer).Text = "SGST(%)"
                .Cell(0, SAmt).Text = "SGST Amt"
                .Cell(0, IPer).Text = "IGST(%)"
                .Cell(0, IAmt).Text = "IGST Amt"
                .Cell(0, CSPer).Text = "Cess(%)"
                .Cell(0, CSAmt).Text = "Cess Amt"
                .Cell(0, FCPer).Text = "Flood Cess(%)"
                .Cell(0, FCAmt).Text = "Flood CessAmt"
                .Cell(0, TaxAmt).Text = "Tax Amount"
                .Cell(0, NetAmt).Text = "Net Amount"
                .Cell(0, HSN).Text = "HSN Code"
                .Cell(0, CCPer).Text = "CCess(%)"
                .Cell(0, CCAmt).Text = "CCess Amt"
                .Cell(0, Des).Text = "Description"
            End With

            ' Only these five voucher types change the caption. "Sales" and any other value keep
            ' the form's existing text.
            If VchType = "PettySales" Then Me.Text = "Petty Sales"
            If VchType = "Quotation" Then Me.Text = "Quotation"
            If VchType = "SalesReturn" Then Me.Text = "Sales Return"
            If VchType = "SalesOrder" Then Me.Text = "Sales Order"
            If VchType = "DeliveryNote" Then Me.Text = "Delivery Note"

            With grd
                .Column(ICo).Width = 200
                .Column(INa).Width = 150
                .Column(BCo).Width = 150
                .Column(NetAmt).Width = 100
                .Column(Des).Width = 150
                .Column(IPer).Width = 70
                .Column(CPer).Width = 70
                .Column(SPer).Width = 70
                .Column(CSPer).Width = 60
                .Column(IAmt).Width = 70
                .Column(CAmt).Width = 70
                .Column(SAmt).Width = 70
                .Column(CSAmt).Width = 70
                ' Hidden columns still hold values. ItemLoad writes item ID, purchase rate, CRate,
                ' tax-inclusive flag and expiry into hidden cells, and the price-list code reads
                ' the purchase rate back.
                .Column(BId).Visible = False
                .Column(BCo).Visible = False
                .Column(IId).Visible = False
                .Column(taxInc).Visible = False
                .Column(prt).Visible = False
                .Column(BCT).Visible = False
                .Column(Amt).Visible = False
                .Column(Free).Visible = False
                .Column(DisPer).Visible = False
                .Column(DisAmt).Visible = False
                .Column(Ntxbl).Visible = False
                .Column(groAmt).Visible = False
                .Column(CRat).Visible = False
                .Column(TaxAmt).Visible = False
                .Column(HSN).Visible = False
                .Column(CCPer).Visible = False
                .Column(CCAmt).Visible = False
                .Column(Des).Visible = False
                .Column(EXD).Visible = False
                .Column(Exp).Visible = False
                .Column(KOT).Visible = False
                .Column(FCPer).Visible = False
                .Column(FCAmt).Visible = False
                ' Cess columns follow GShowCess, but CSPer and CSAmt are also locked further down,
                ' so users can view them and never edit them.
                .Column(CSPer).Visible = GShowCess
                .Column(CSAmt).Visible = GShowCess
                .Column(TPer).Visible = False

                ' In barcode mode the batch code column is shown and item code is locked.
                ' Otherwise, unless advanced search is on, item code becomes an autocomplete combo
                ' backed by ComboBox(4), the same list that grd_ComboClick reads and ThirdParty
                ' adds to.
                If BarCode = True Then
                    .Column(BCo).Visible = True
                    .Column(ICo).Locked = True
                Else
                    If AdvancedSearch = False Then
                        .Column(ICo).CellType = CellTypeEnum.ComboBox
                        .ComboBox(4).AutoComplete = True
                    End If
                End If

                If GFree = True Then .Column(Free).Visible = True
                If GItemDiscount = True Then
                    .Column(DisPer).Visible = True
                    .Column(DisAmt).Visible = True
                End If

                ' The expiry date column needs both GExpiry and one of these three voucher types.
                ' Quotation, SalesReturn and SalesOrder keep it hidden from the earlier Visible =
                ' False.
                If VchType = "Sales" Or VchType = "PettySales" Or VchType = "DeliveryNote" Then
                    If GExpiry = True Then
                        .Column(EXD).Visible = True
                        .Column(EXD).CellType = CellTypeEnum.DateTimePicker
                    End If
                End If

                ' This overrides the unconditional hide of the description column above.
                .Column(Des).Visible = GItemDescription

                ' Derived amount and tax columns are locked so that they are only ever written by
                ' code. Whether the sale rate can be edited depends on GLockSaleRate.
                .Column(INa).Locked = True
                .Column(MRP).Locked = True
                .Column(Rat).Locked = GLockSaleRate
                .Column(groAmt).Locked = True
                .Column(txbl).Locked = True
                .Column(Ntxbl).Locked = True
                .Column(CPer).Locked = True
                .Column(CAmt).Locked = True
                .Column(SPer).Locked = True
                .Column(SAmt).Locked = True
                .Column(IPer).Locked = True
                .Column(IAmt).Locked = True
                .Column(CSPer).Locked = True
                .Column(CSAmt).Locked = True
                .Column(TaxAmt).Locked = True
                .Column(NetAmt).Locked = True

                ' Each numeric entry column takes at most 10 characters. Its decimal places come
                ' from a global rounding setting: GQtyRound for quantities, GPriceRound for rate,
                ' GCurrencyRound for both discount columns.
                .Column(Qty).MaxLength = 10
                .Column(Qty).Mask = MaskEnum.Numeric
                .Column(Qty).DecimalLength = GQtyRound
                .Column(Free).MaxLength = 10
                .Column(Free).Mask = MaskEnum.Numeric
                .Column(Free).DecimalLength = GQtyRound
                .Column(Rat).MaxLength = 10
                .Column(Rat).Mask = MaskEnum.Numeric
                .Column(Rat).DecimalLength = GPriceRound
                .Column(DisPer).MaxLength = 10
                .Column(DisPer).Mask = MaskEnum.Numeric
                .Column(DisPer).DecimalLength = GCurrencyRound
                .Column(DisAmt).MaxLength = 10
                .Column(DisAmt).Mask = MaskEnum.Numeric
                .Column(DisAmt).DecimalLength = GCurrencyRound

                .Column(Qty).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(Free).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(Rat).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(MRP).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(groAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(CPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(CAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(SPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(SAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(IPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(IAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(CSPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(CSAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(TaxAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(Amt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(DisPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(DisAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(txbl).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(Ntxbl).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(NetAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
            End With

            lblPriceList.Visible = GPriceList
            cboPriceList.Visible = GPriceList
            ' The party combo and its label move right by the price list combo's width plus 5 px,
            ' measured from where they stand now, so each extra call to SetWindow shifts them
            ' again.
            If GPriceList = True Then cboParty.Location = New System.Drawing.Point(cboParty.Location.X + cboPriceList.Width + 5, cboParty.Location.Y)
            If GPriceList = True Then lblParty.Location = New System.Drawing.Point(lblParty.Location.X + cboPriceList.Width + 5, lblParty.Location.Y)
            cboCounter.Visible = GCounter
            ' In a single-line If, both statements joined by the colon belong to the condition, so
            ' the date is disabled and skipped in tab order only when GLockDate is set.
            If GLockDate = True Then dtpDate.Enabled = False : dtpDate.TabStop = False

            SetSum()

            ' The grid moves down by the KOT list's height plus 5 and shrinks by the same amount,
            ' so its bottom edge stays where it was.
            If GKOT = True Then
                grd.Location = New System.Drawing.Point(grd.Location.X, grd.Location.Y + clbKOT.Height + 5)
                grd.Height = grd.Height - clbKOT.Height - 5
            End If

            ' A date failure, for example LoginDate outside the financial year, shows its message
            ' but does not leave the outer Try, so GetWindow still runs.
            Try
                dtpDate.MinDate = FyStartDate
                dtpDate.MaxDate = FyEndDate
                dtpDate.Value = LoginDate
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            GetWindow()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the visibility of four grid columns onto paired footer labels, then places the
    ''' visible labels left to right from x = 9 with a 1 px gap. Each "...1" label sits at y = 6,
    ''' centred horizontally over its partner.
    ''' </summary>
    Public Sub SetSum()
        lblFree.Visible = grd.Column(Free).Visible
        lblFree1.Visible = grd.Column(Free).Visible
        lblGrossAmt.Visible = grd.Column(groAmt).Visible
        lblGrossAmt1.Visible = grd.Column(groAmt).Visible
        lblItemDiscount.Visible = grd.Column(DisAmt).Visible
        lblItemDiscount1.Visible = grd.Column(DisAmt).Visible
        lblAmount.Visible = grd.Column(Amt).Visible
        lblAmount1.Visible = grd.Column(Amt).Visible

        ' Example: lblQty 80 wide sits at x 9, so the next label starts at 90. A visible lblFree
        ' 70 wide with lblFree1 40 wide puts lblFree1 at 90 + 35 - 20 = 105, and the next label at
        ' 161.
        Dim intX As Integer = 9
        Dim intY As Integer = 13
        Dim intYY As Integer = 6

        lblQty.Location = New System.Drawing.Point(intX, intY)
        intX = intX + lblQty.Width + 1

        If lblFree.Visible = True Then
            lblFree.Location = New System.Drawing.Point(intX, intY)
            lblFree1.Location = New System.Drawing.Point(intX + lblFree.Width / 2 - lblFree1.Width / 2, intYY)
            intX = intX + lblFree.Width + 1
        End If

        If lblGrossAmt.Visible = True Then
            lblGrossAmt.Location = New System.Drawing.Point(intX, intY)
            lblGrossAmt1.Location = New System.Drawing.Point(intX + lblGrossAmt.Width / 2 - lblGrossAmt1.Width / 2, intYY)
            intX = intX + lblGrossAmt.Width + 1
        End If

        If lblItemDiscount.Visible = True Then
            lblItemDiscount.Location = New System.Drawing.Point(intX, intY)
            lblItemDiscount1.Location = New System.Drawing.Point(intX + lblItemDiscount.Width / 2 - lblItemDiscount1.Width / 2, intYY)
            intX = intX + lblItemDiscount.Width + 1
        End If

        If lblAmount.Visible = True Then
            lblAmount.Location = New System.Drawing.Point(intX, intY)
            lblAmount1.Location = New System.Drawing.Point(intX + lblAmount.Width / 2 - lblAmount1.Width / 2, intYY)
            intX = intX + lblAmount.Width + 1
        End If

        ' Visibility of the taxable, non-taxable, tax and net labels is never set here, so they
        ' are placed according to whatever visibility they already have.
        If lblTaxableAmt.Visible = True Then
            lblTaxableAmt.Location = New System.Drawing.Point(intX, intY)
            lblTaxableAmt1.Location = New System.Drawing.Point(intX + lblTaxableAmt.Width / 2 - lblTaxableAmt1.Width / 2, intYY)
            intX = intX + lblTaxableAmt.Width + 1
        End If

        If lblNonTaxAmt.Visible = True Then
            lblNonTaxAmt.Location = New System.Drawing.Point(intX, intY)
            lblNonTaxAmt1.Location = New System.Drawing.Point(intX + lblNonTaxAmt.Width / 2 - lblNonTaxAmt1.Width / 2, intYY)
            intX = intX + lblNonTaxAmt.Width + 1
        End If

        If lblTaxAmt.Visible = True Then
            lblTaxAmt.Location = New System.Drawing.Point(intX, intY)
            lblTaxAmt1.Location = New System.Drawing.Point(intX + lblTaxAmt.Width / 2 - lblTaxAmt1.Width / 2, intYY)
            intX = intX + lblTaxAmt.Width + 1
        End If

        If lblNetAmt.Visible = True Then
            lblNetAmt.Location = New System.Drawing.Point(intX, intY)
            lblNetAmt1.Location = New System.Drawing.Point(intX + lblNetAmt.Width / 2 - lblNetAmt1.Width / 2, intYY)
            intX = intX + lblNetAmt.Width + 1
        End If

        ' The stock-on-hand pair goes after the last placed label: lblSOH on the shared row,
        ' lblSOH1 5 px in at y = 18.
        lblSOH.Location = New System.Drawing.Point(intX, intY)
        lblSOH1.Location = New System.Drawing.Point(intX + 5, 18)
        ' Moves these two labels to the top of the z-order so they draw above any control they
        ' overlap.
        lblGrossAmt1.BringToFront()
        lblAmount1.BringToFront()
    End Sub

    ''' <summary>
    ''' The selected ValueDescriptionPair carries the item ID as its Value. Any exception, such as
    ''' no selection (index -1), is swallowed, and no item is loaded.
    ''' </summary>
    Public Sub grd_ComboClick(Sender As Object, ByVal e As FlexCell.Grid.ComboClickEventArgs) Handles grd.ComboClick
        Try
            Dim intID As Integer = CType(grd.ComboBox(4).Items(grd.ComboBox(4).SelectedIndex), ValueDescriptionPair).Value
            ItemLoad(intID)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads one item from tblItemMaster, with the integer ID joined into the SQL, and writes it
    ''' into the active row. The base rate (SRate) is written first, so the price-list step at the
    ''' end can replace or mark it up. If no item row comes back, the grid is untouched, but the
    ''' price-list step still runs on the rate already in the cell.
    ''' </summary>
    Public Sub ItemLoad(ByVal ItemID As Integer)
        Try
            Dim strSql As String = "SELECT [ItemCode],[ItemName],[HSNCode],[MRP],[SRate],[PRate],[CRate],[SIncl],[PIncl],[IGST],[SGST],[CGST],[Cess],[CCess],[Description],[Expiry]" _
            & " FROM [tblItemMaster] WHERE  [tblItemMaster].[ItemID]=" & ItemID
            Dim dt As DataTable = obj.GetDataTable(strSql)

            For Each dRow As DataRow In dt.Rows
                ' Every write targets grd.ActiveCell.Row, so callers must have the active cell on
                ' the row being filled. Setting focus to Qty later stays on that same row.
                grd.Cell(grd.ActiveCell.Row, IId).Text = ItemID.ToString
                ' The item code is written only in advanced search. Otherwise the cell keeps the
                ' code already placed there by the combo or by ThirdParty.
                If AdvancedSearch = True Then grd.Cell(grd.ActiveCell.Row, ICo).Text = dRow.Item("ItemCode").ToString
                grd.Cell(grd.ActiveCell.Row, INa).Text = dRow.Item("ItemName").ToString
                grd.Cell(grd.ActiveCell.Row, MRP).Text = dRow.Item("MRP").ToString
                grd.Cell(grd.ActiveCell.Row, prt).Text = dRow.Item("PRate").ToString
                grd.Cell(grd.ActiveCell.Row, Rat).Text = dRow.Item("SRate").ToString
                grd.Cell(grd.ActiveCell.Row, CRat).Text = dRow.Item("CRate").ToString
                grd.Cell(grd.ActiveCell.Row, taxInc).Text = dRow.Item("SIncl").ToString
                grd.Cell(grd.ActiveCell.Row, HSN).Text = dRow.Item("HSNCode").ToString
                grd.Cell(grd.ActiveCell.Row, Des).Text = dRow.Item("Description").ToString
                grd.Cell(grd.ActiveCell.Row, Exp).Text = dRow.Item("Expiry").ToString
                ' All tax percentages are zeroed first, so a row reused for another item drops the
                ' old rates, and tax types other than GST leave them at 0.
                grd.Cell(grd.ActiveCell.Row, IPer).Text = 0
                grd.Cell(grd.ActiveCell.Row, CPer).Text = 0
                grd.Cell(grd.ActiveCell.Row, SPer).Text = 0
                grd.Cell(grd.ActiveCell.Row, FCPer).Text = 0
                grd.Cell(grd.ActiveCell.Row, CSPer).Text = 0
                grd.Cell(grd.ActiveCell.Row, CCPer).Text = 0
                grd.Cell(grd.ActiveCell.Row, TPer).Text = 0

                ' For GST, TPer always takes the full IGST rate. Same-state sales then use CGST
                ' plus SGST with IGST at 0, and other states use IGST alone.
                If cboTaxType.Text = "GST" Then
                    grd.Cell(grd.ActiveCell.Row, TPer).Text = dRow.Item("IGST").ToString
                    If cboState.Text = GCompanyState Then
                        grd.Cell(grd.ActiveCell.Row, IPer).Text = 0
                        grd.Cell(grd.ActiveCell.Row, CPer).Text = dRow.Item("CGST").ToString
                        grd.Cell(grd.ActiveCell.Row, SPer).Text = dRow.Item("SGST").ToString
                        ' Flood cess needs an intra-state sale, state text exactly "Kerala - 32",
                        ' bill type NONE or GSTR1 B2CS, and an IGST rate above 5. For example,
                        ' IGST 12 sets FCPer to FloodCessPer, while IGST 5 leaves it at 0.
                        If cboState.Text = "Kerala - 32" Then
                            If cboBillType.Text = "NONE" Or cboBillType.Text = "GSTR1 B2CS" Then
                                Dim dcIGST As Double
                                dcIGST = Val(dRow.Item("IGST"))
                                If dcIGST > 5 Then
                                    grd.Cell(grd.ActiveCell.Row, FCPer).Text = FloodCessPer
                                End If
                            End If
                        End If
                    Else
                        grd.Cell(grd.ActiveCell.Row, IPer).Text = dRow.Item("IGST").ToString
                        grd.Cell(grd.ActiveCell.Row, CPer).Text = 0
                        grd.Cell(grd.ActiveCell.Row, SPer).Text = 0
                        grd.Cell(grd.ActiveCell.Row, FCPer).Text = 0
                    End If
                    ' Cess and CCess are copied in both GST branches, whatever the state.
                    grd.Cell(grd.ActiveCell.Row, CSPer).Text = dRow.Item("Cess").ToString
                    grd.Cell(grd.ActiveCell.Row, CCPer).Text = dRow.Item("CCess").ToString
                End If

                grd.Cell(grd.ActiveCell.Row, Qty).SetFocus()

                ' Filling the last row appends a blank one, so there is always an empty row for
                ' the next item.
                If grd.ActiveCell.Row = (grd.Rows - 1) Then grd.Rows = grd.Rows + 1

                ' Stock on hand is total QtyIN minus total QtyOut over the item's whole stock
                ' history.
                lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [ItemId]=" & ItemID)
            Next

            ' Price-list rates apply only when the feature is on and a list other than "<NONE>" is
            ' chosen. If the settings query returns several rows, the last row's values are kept.
            If GPriceList = True Then
                If cboPriceList.Text <> "<NONE>" Then
                    Dim Base As String = ""
                    Dim RP As Double
                    Dim FR As Boolean
                    strSql = "SELECT [PriceList],[FixedRate],[RatePercent],[RatePer],[Base] "
                    strSql = strSql & " FROM [tblPriceList] WHERE [PriceListId]=" & CType(cboPriceList.SelectedItem, ValueDescriptionPair).Value
                    dt = obj.GetDataTable(strSql)

                    For Each dRow As DataRow In dt.Rows
                        FR = dRow.Item("FixedRate")
                        Base = dRow.Item("Base").ToString
                        RP = dRow.Item("RatePer").ToString
                    Next

                    ' A fixed-rate list uses the per-item rate from tblPriceListDetail. A rate of
                    ' zero, or no detail row, leaves SRate in place.
                    If FR = True Then

                        strSql = "SELECT [Rate] FROM [tblPriceListDetail] WHERE [PriceListID]=" & CType(cboPriceList.SelectedItem, ValueDescriptionPair).Value _
                        & " AND [ItemId]=" & ItemID
                        dt = obj.GetDataTable(strSql)
                        For Each dRow As DataRow In dt.Rows
                            If Val(dRow.Item("Rate")) <> 0 Then
                                grd.Cell(grd.ActiveCell.Row, Rat).Text = dRow.Item("Rate").ToString
                            End If
                        Next
                    Else
                        ' Otherwise the rate is a percentage markup: base × (1 + RatePer/100).
                        ' Example: with S.Rate base, SRate 200 and RatePer 10 give 220. Any Base
                        ' text other than "Based on S.Rate" uses the purchase rate, so 150 at 20
                        ' gives 180.
                        If Base = "Based on S.Rate" Then
                            grd.Cell(grd.ActiveCell.Row, Rat).Text = Val(grd.Cell(grd.ActiveCell.Row, Rat).Text) + Val(grd.Cell(grd.ActiveCell.Row, Rat).Text) * (RP / 100)
                        Else
                            grd.Cell(grd.ActiveCell.Row, Rat).Text = Val(grd.Cell(grd.ActiveCell.Row, prt).Text) + Val(grd.Cell(grd.ActiveCell.Row, prt).Text) * (RP / 100)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the item ID by code, with quotes doubled for the SQL literal, and adds the pair to
    ''' ComboBox(4) so the combo can resolve it later. It then writes the code into the active row
    ''' and loads the item. Each call adds a new entry, even for a code already listed, and errors
    ''' are swallowed.
    ''' </summary>
    Public Sub ThirdParty(ByVal DisplayMember As String)
        Try
            Dim intID As Integer = obj.GetID("SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]='" & Replace(DisplayMember, "'", "''") & "'")
            grd.ComboBox(4).Items.Add(New ValueDescriptionPair(intID, DisplayMember))
            grd.Cell(grd.ActiveCell.Row, ICo).Text = DisplayMember
            ItemLoad(intID)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets the GSTR1 bill type. ItemLoad reads this value for flood cess, so a change here affects
    ''' only rows loaded afterwards.
    ''' </summary>
    Public Sub BillType()
        If cboTaxType.Text = "<NONE>" Then
            cboBillType.Text = "NONE"
            Exit Sub
        End If

        ' With no GSTIN, a total of at least 200000 to another state gives B2CL; for example,
        ' 250000 inter-state gives B2CL, while 250000 in the same state gives B2CS. With a GSTIN,
        ' B2B is set only when a party is named, and otherwise the bill type is left unchanged.
        If PartyGSTIN = "" Then
            If Val(lblTotal.Text) >= 200000 And GCompanyState <> cboState.Text Then
                cboBillType.Text = "GSTR1 B2CL"
            Else
                cboBillType.Text = "GSTR1 B2CS"
            End If
        Else
            If cboParty.Text <> "" Then
                cboBillType.Text = "GSTR1 B2B"
            End If
        End If
    End Sub

End Class
