' Builds and fills the point-of-sale entry grids: one grid for bill lines, where the columns cover
' rate, discount and GST, and one grid for kitchen order lines. SetWindow sets up both grids and
' the header controls from global settings. An item reaches a grid through ItemCodeLoad, which
' resolves a code to an ID, or through ItemLoad with an ID. ItemLoad either adds one to the
' quantity of a row already holding that item or writes a new row, then calls Calculation. Both
' grids keep a blank entry row at the end, and the second display's grid is kept row-for-row in
' step with grd so that SecondDisplayUpdate and SecondDisplayRemove can reuse grd's row index.
Partial Public Class frmFullPOS
    Inherits Form

    ''' <summary>
    ''' Runs the whole grid and control setup inside one Try, so an exception shows its message and
    ''' skips every later step, including GetWindow and KOTColor at the end.
    ''' </summary>
    Public Sub SetWindow()
        Try
            ' Row 0 of grd is the header row, so data rows start at 1; ItemLoad's duplicate search
            ' relies on this.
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
                .Cell(0, FCAmt).Text = "Flood Amt"
                .Cell(0, TaxAmt).Text = "Tax Amt"
                .Cell(0, NetAmt).Text = "Net Amt"
                .Cell(0, HSN).Text = "HSN Code"
                .Cell(0, CCPer).Text = "CCess(%)"
                .Cell(0, CCAmt).Text = "CCess Amt"
                .Cell(0, TPer).Text = "TaxPer"
                .Cell(0, Des).Text = "Description"
            End With
            ' Columns not hidden below stay visible; the hidden ones still hold per-row data, such
            ' as IDs, tax rates and purchase rate, that ItemLoad fills and Calculation and
            ' PriceListLoad read.
            With grd
                .Column(SNo).Width = 40
                .Column(ICo).Width = 200
                .Column(INa).Width = 200
                .Column(BCo).Width = 150
                .Column(Qty).Width = 70
                .Column(Rat).Width = 80
                .Column(DisPer).Width = 60
                .Column(DisAmt).Width = 70
                .Column(TaxAmt).Width = 80
                .Column(NetAmt).Width = 90
                .Column(Amt).Width = 90
                .Column(BId).Visible = False
                .Column(BCo).Visible = False
                .Column(IId).Visible = False
                .Column(ICo).Visible = False
                .Column(taxInc).Visible = False
                .Column(prt).Visible = False
                .Column(BCT).Visible = False
                .Column(Amt).Visible = False
                .Column(Free).Visible = False
                ' The discount columns appear only when item-level discount is switched on in the
                ' global settings.
                .Column(DisPer).Visible = GItemDiscount
                .Column(DisAmt).Visible = GItemDiscount
                .Column(Ntxbl).Visible = False
                .Column(groAmt).Visible = False
                .Column(CRat).Visible = False
                .Column(MRP).Visible = False
                .Column(txbl).Visible = False
                .Column(CPer).Visible = False
                .Column(CAmt).Visible = False
                .Column(SPer).Visible = False
                .Column(SAmt).Visible = False
                .Column(IPer).Visible = False
                .Column(IAmt).Visible = False
                .Column(CSPer).Visible = False
                .Column(CSAmt).Visible = False
                .Column(HSN).Visible = False
                .Column(CCPer).Visible = False
                .Column(CCAmt).Visible = False
                .Column(FCPer).Visible = False
                .Column(FCAmt).Visible = False
                .Column(KOT).Visible = False
                .Column(TPer).Visible = False
                .Column(Des).Visible = False
                ' Without GST the bill shows only the plain Amount column, replacing the tax and
                ' net columns that SetWindow otherwise leaves visible.
                If GST = False Then
                    .Column(Amt).Visible = True
                    .Column(TaxAmt).Visible = False
                    .Column(NetAmt).Visible = False
                End If
                ' Locked columns hold values that are loaded or computed, so the user cannot type
                ' into them; the sale rate is lockable by setting.
                .Column(INa).Locked = True
                .Column(MRP).Locked = True
                .Column(Rat).Locked = GLockSaleRate
                .Column(txbl).Locked = True
                .Column(TaxAmt).Locked = True
                .Column(NetAmt).Locked = True
                .Column(Amt).Locked = True
                ' Numeric entry columns allow at most 10 characters, and their decimal places
                ' follow the global quantity, price and currency rounding settings.
                .Column(Qty).MaxLength = 10
                .Column(Qty).Mask = 6
                .Column(Qty).DecimalLength = GQtyRound
                .Column(Free).MaxLength = 10
                .Column(Free).Mask = 6
                .Column(Free).DecimalLength = GQtyRound
                .Column(Rat).MaxLength = 10
                .Column(Rat).Mask = 6
                .Column(Rat).DecimalLength = GPriceRound
                .Column(DisPer).MaxLength = 10
                .Column(DisPer).Mask = 6
                .Column(DisPer).DecimalLength = GCurrencyRound
                .Column(DisAmt).MaxLength = 10
                .Column(DisAmt).Mask = 6
                .Column(DisAmt).DecimalLength = GCurrencyRound
                .Column(Qty).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(Free).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(Rat).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(MRP).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(TaxAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(DisPer).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(DisAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(txbl).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(NetAmt).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(Amt).Alignment = FlexCell.AlignmentEnum.RightCenter
            End With
            ' grdKOT is addressed by fixed column numbers: 0 is the serial, 1 the item ID and 9
            ' the category ID, the last two filled by ItemLoad; 4 is quantity and 5 is rate.
            With grdKOT
                .Cell(0, 0).Text = "SlNo"
                .Cell(0, 2).Text = "Item Code"
                .Cell(0, 3).Text = "Item Name"
                .Cell(0, 4).Text = "Qty"
                .Cell(0, 5).Text = "Rate"
                .Cell(0, 6).Text = "Amount"
                .Cell(0, 7).Text = "Printer"
                .Cell(0, 8).Text = "Description"
            End With
            With grdKOT
                .Column(2).Width = 200
                .Column(3).Width = 200
                .Column(6).Width = 100
                .Column(8).Width = 200
                ' Columns 1 and 9 carry IDs only, so they are hidden but still searched and read
                ' by ItemLoad.
                .Column(1).Visible = False
                .Column(2).Visible = False
                .Column(6).Visible = False
                .Column(7).Visible = False
                ' The KOT rate column is shown only when KOT rates may be edited, although
                ' ItemLoad still fills it for every new row.
                .Column(5).Visible = GEditKOTRate
                .Column(9).Visible = False
                ' Item name and amount are display-only in the KOT grid.
                .Column(3).Locked = True
                .Column(6).Locked = True

                .Column(4).MaxLength = 10
                .Column(4).Mask = 6
                .Column(4).DecimalLength = GQtyRound
                .Column(5).MaxLength = 10
                .Column(5).Mask = 6
                .Column(5).DecimalLength = GPriceRound

                .Column(4).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(5).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(6).Alignment = FlexCell.AlignmentEnum.RightCenter
            End With

            ' Optional features (counter, price list, floor panel, KOT button) are shown or hidden
            ' purely by their global flags.
            cboCounter.Visible = GCounter
            lblCounter.Visible = GCounter
            cboPriceList.Visible = GPriceList
            gbPL.Visible = GPriceList
            flpFloor.Visible = GFloor
            btnKOT.Visible = GPOSKOT
            ' With the date lock on, both date pickers are disabled and removed from the tab
            ' order, so the bill date stays at the value set below.
            If GLockDate = True Then
                dtpDate.Enabled = False
                dtpDate.TabStop = False
                dtpDateK.Enabled = False
                dtpDateK.TabStop = False
            End If
            ' Barcode mode swaps the item-code box for the batch-code box; ItemLoad later clears
            ' and refocuses whichever box this leaves visible.
            If BarCode = True Then
                txtItemCode.Visible = False
                txtBatchCode.Visible = True
            Else
                txtItemCode.Visible = True
                txtBatchCode.Visible = False
            End If
            ' Date setup has its own Try so that a range error only shows a message and GetWindow
            ' and KOTColor still run.
            Try
                dtpDate.MinDate = FyStartDate
                dtpDate.MaxDate = FyEndDate
                ' Setting Value outside MinDate..MaxDate throws ArgumentOutOfRangeException, so if
                ' today is outside the financial year the pickers keep their prior value and a
                ' message is shown.
                dtpDate.Value = DateTime.Now
                dtpDateK.MinDate = FyStartDate
                dtpDateK.MaxDate = FyEndDate
                dtpDateK.Value = DateTime.Now
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            GetWindow()
            KOTColor()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one unit of an item to the KOT grid when isKOT is set, otherwise to the bill grid. The
    ''' query returns at most the rows matching ItemID, so an unknown ID (for example 0 from
    ''' ItemCodeLoad) leaves both grids untouched.
    ''' </summary>
    Public Sub ItemLoad(ByVal ItemID As Integer)
        Try
            Dim Query As String
            Dim isEqualICode As Boolean
            Dim idx As Integer
            Dim dtd As DataTable
            Dim dr As DataRow
            ' The KOT path fills only code, name, rate, quantity and category; tax, price list and
            ' second display are handled only on the bill path below.
            If isKOT = True Then
                Query = "SELECT [ItemCode],[ItemName],[SRate],[CategoryID] FROM [tblItemMaster] WHERE [ItemID]=" & ItemID
                dtd = obj.GetDataTable(Query)
                ' Each returned row is processed in turn; with one row per ItemID this body runs
                ' once.
                For Each dr In dtd.Rows
                    isEqualICode = False
                    ' Rows - 2 skips the trailing blank entry row; with 5 rows, rows 1 to 3 are
                    ' searched and row 4 is the entry row.
                    For index = 1 To grdKOT.Rows - 2
                        If Val(grdKOT.Cell(index, 1).Text) = ItemID Then
                            isEqualICode = True
                            idx = index
                            Exit For
                        End If
                    Next
                    ' A repeat scan of the same item raises that row's quantity by one instead of
                    ' adding a second line, then recalculates only that row.
                    If isEqualICode = True Then
                        grdKOT.Cell(idx, 4).Text = Val(grdKOT.Cell(idx, 4).Text) + 1
                        Calculation(idx)
                    Else
                        ' New items are written into the blank last row, and the item ID goes into
                        ' hidden column 1, where the duplicate search above looks.
                        grdKOT.Cell(grdKOT.Rows - 1, 1).Text = ItemID.ToString
                        grdKOT.Cell(grdKOT.Rows - 1, 2).Text = dr("ItemCode").ToString
                        grdKOT.Cell(grdKOT.Rows - 1, 3).Text = dr("ItemName").ToString
                        grdKOT.Cell(grdKOT.Rows - 1, 5).Text = dr("SRate").ToString
                        grdKOT.Cell(grdKOT.Rows - 1, 4).Text = "1"
                        ' Focus moves to the new row's quantity cell; DoEvents below lets the grid
                        ' process this so ActiveCell reflects it.
                        grdKOT.Cell(grdKOT.Rows - 1, 4).SetFocus()
                        grdKOT.Cell(grdKOT.Rows - 1, 9).Text = dr("CategoryID").ToString
                        Application.DoEvents()
                        ' When the active cell is the just-filled last row, a fresh blank row is
                        ' appended, so Rows - 2 below is the row just written.
                        If grdKOT.ActiveCell.Row = grdKOT.Rows - 1 Then
                            grdKOT.Rows = grdKOT.Rows + 1
                        End If
                        Calculation(grdKOT.Rows - 2)
                        ' Shows stock on hand as the total of quantity in minus quantity out
                        ' across the item's stock history.
                        lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [ItemId]=" & ItemID)
                    End If
                    ' In KOT mode the item-code box is cleared and refocused even when barcode
                    ' mode is on.
                    txtItemCode.Text = ""
                    txtItemCode.Focus()
                Next
            Else
                ' Loads every column the bill row needs in one query: rates, tax percentages, HSN,
                ' batch data and description.
                Query = "SELECT [ItemCode],[ItemName],[HSNCode],[MRP],[SRate],[SIncl],[PRate],[CRate],[CGST],[SGST],[IGST],[Cess],[CCess],[BatchCode],[BarCodeType],[Description] FROM [tblItemMaster] WHERE [ItemID]=" & ItemID
                dtd = obj.GetDataTable(Query)
                For Each dr In dtd.Rows
                    isEqualICode = False
                    ' Same duplicate search as the KOT path, but matching the hidden item ID
                    ' column of grd.
                    For index = 1 To grd.Rows - 2
                        If Val(grd.Cell(index, IId).Text) = ItemID Then
                            isEqualICode = True
                            idx = index
                            Exit For
                        End If
                    Next
                    ' An existing row only gets its quantity raised and recalculated; its rates
                    ' and taxes are not reloaded and the second display is not touched here.
                    If isEqualICode = True Then
                        grd.Cell(idx, Qty).Text = Val(grd.Cell(idx, Qty).Text) + 1
                        Calculation(idx)
                    Else
                        ' The new row takes the master sale rate; PriceListLoad may replace it
                        ' further down when price lists are on.
                        grd.Cell(grd.Rows - 1, IId).Text = ItemID.ToString
                        grd.Cell(grd.Rows - 1, ICo).Text = dr("ItemCode").ToString
                        grd.Cell(grd.Rows - 1, INa).Text = dr("ItemName").ToString
                        grd.Cell(grd.Rows - 1, MRP).Text = dr("MRP").ToString
                        grd.Cell(grd.Rows - 1, prt).Text = dr("PRate").ToString
                        grd.Cell(grd.Rows - 1, Rat).Text = dr("SRate").ToString
                        grd.Cell(grd.Rows - 1, CRat).Text = dr("CRate").ToString
                        grd.Cell(grd.Rows - 1, taxInc).Text = dr("SIncl").ToString
                        grd.Cell(grd.Rows - 1, HSN).Text = dr("HSNCode").ToString
                        grd.Cell(grd.Rows - 1, Des).Text = dr("Description").ToString
                        ' Barcode type and batch code are kept only in barcode mode;
                        ' PriceListBatchLoad reads the batch code from this row.
                        If BarCode = True Then
                            grd.Cell(grd.Rows - 1, BCT).Text = dr("BarCodeType").ToString
                            grd.Cell(grd.Rows - 1, BCo).Text = dr("BatchCode").ToString
                        End If
                        ' All tax rates start at 0, so a non-GST tax type leaves the row untaxed
                        ' except for any values the entry row already held in the cess columns.
                        grd.Cell(grd.Rows - 1, IPer).Text = 0 '"IGST"
                        grd.Cell(grd.Rows - 1, CPer).Text = 0 '"CGST"
                        grd.Cell(grd.Rows - 1, SPer).Text = 0 '"SGST"
                        grd.Cell(grd.Rows - 1, FCPer).Text = 0 '"FloodCess"
                        grd.Cell(grd.Rows - 1, TPer).Text = 0 '"TaxPer"
                        ' The total tax percentage column always takes the IGST rate, whichever
                        ' split is applied below.
                        If TaxType = "GST" Then
                            grd.Cell(grd.Rows - 1, TPer).Text = dr("IGST").ToString
                            Dim rIGST As Double
                            ' Same state as the company: CGST and SGST apply and IGST is 0. This
                            ' test comes first, so it wins even when the state matches the next
                            ' branch's string.
                            If cboState.Text = GCompanyState Then
                                grd.Cell(grd.Rows - 1, IPer).Text = 0 '"IGST"
                                grd.Cell(grd.Rows - 1, CPer).Text = dr("CGST").ToString
                                grd.Cell(grd.Rows - 1, SPer).Text = dr("SGST").ToString
                            ElseIf cboState.Text = "Kerala - 32" Then
                                grd.Cell(grd.Rows - 1, IPer).Text = dr("IGST").ToString '"IGST"
                                If cboBillType.Text = "NONE" Or cboBillType.Text = "GSTR1 B2CS" Then
                                    rIGST = Val(dr("IGST"))
                                    If rIGST > 5 Then
                                        grd.Cell(grd.Rows - 1, FCPer).Text = FloodCessPer
                                    End If
                                End If
                            Else
                                grd.Cell(grd.Rows - 1, IPer).Text = dr("IGST").ToString '"IGST"
                                grd.Cell(grd.Rows - 1, CPer).Text = 0 '"CGST"
                                grd.Cell(grd.Rows - 1, SPer).Text = 0 '"SGST"
                                grd.Cell(grd.Rows - 1, FCPer).Text = 0 '"FloodCess"
                            End If
                            ' Cess percentages are loaded only under GST, whichever state branch
                            ' ran.
                            grd.Cell(grd.Rows - 1, CSPer).Text = dr("Cess").ToString '"Cess"
                            grd.Cell(grd.Rows - 1, CCPer).Text = dr("CCess").ToString '"CCess"
                        End If
                        ' A new line always starts at quantity 1 with focus on its quantity cell.
                        grd.Cell(grd.Rows - 1, Qty).Text = "1"
                        grd.Cell(grd.Rows - 1, Qty).SetFocus()
                        ' The filled row is captured before the grid may grow, so SecondDisplayAdd
                        ' gets this row and not the new blank one.
                        idx = grd.Rows - 1
                        Application.DoEvents()
                        ' Runs before Calculation so that the row is calculated with the
                        ' price-list rate; PriceListLoad does not recalculate by itself.
                        If GPriceList Then
                            PriceListLoad(grd.Rows - 1, ItemID)
                        End If
                        ' The grid grows only if the active cell is still on the last row, keeping
                        ' one blank entry row at the end.
                        If grd.ActiveCell.Row = grd.Rows - 1 Then
                            grd.Rows = grd.Rows + 1
                        End If
                        ' Rows - 2 points to the row just filled once the grid has grown by one.
                        Calculation(grd.Rows - 2)
                        lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [ItemId]=" & ItemID)
                        ' The second display gets a new row only for a new line; repeat scans go
                        ' through the existing-row branch above, which does not update it.
                        If GSecondDisplay = True Then
                            SecondDisplayAdd(idx)
                        End If
                    End If
                    ' The visible entry box is cleared after each scan; in non-barcode mode it is
                    ' refocused only when focus should not stay on the quantity cell set above.
                    If BarCode = True Then
                        txtBatchCode.Text = ""
                        txtBatchCode.Focus()
                    Else
                        txtItemCode.Text = ""
                        If GSetFocustoQty = False Then
                            txtItemCode.Focus()
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the item ID for a code and hands it to ItemLoad. With no match ItemID stays 0, and
    ''' with several matches the last row read wins.
    ''' </summary>
    Public Sub ItemCodeLoad(ByVal ItemCode As String)
        Try
            Dim Query As String
            Dim ItemID As Integer
            Dim dtd As DataTable
            Dim dr As DataRow
            ItemID = 0
            ' Single quotes in the code are doubled so that the value stays inside the SQL string
            ' literal.
            Query = "SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]='" & Replace(ItemCode, "'", "''") & "'"
            dtd = obj.GetDataTable(Query)
            For Each dr In dtd.Rows
                ItemID = dr("ItemID").ToString
            Next
            ' Called even when nothing matched, so any not-found handling rests on ItemLoad
            ' finding no rows for 0.
            ItemLoad(ItemID)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the sale rate in grd row index with the selected price list's rate; the caller must
    ''' run Calculation afterwards.
    ''' </summary>
    Public Sub PriceListLoad(ByVal index As Integer, ByVal ItemID As Integer)
        Dim sPriceList As String = ""
        ' "<NONE>" means no price list, and the row keeps the rate already loaded.
        If cboPriceList.Text <> "<NONE>" Then
            Dim fixed As Boolean
            Dim base As String
            Dim value As Double
            base = ""
            sPriceList = "SELECT [PriceList],[FixedRate],[RatePercent],[RatePer],[Base]  FROM [tblPriceList] WHERE [PriceListId]=" & CType(cboPriceList.SelectedItem, mdlMain.ValueDescriptionPair).Value
            Dim dt As DataTable = obj.GetDataTable(sPriceList)
            ' Only the last header row read is kept; with no row, fixed stays False, base empty
            ' and value 0, which resets the rate to the master sale rate unchanged.
            For Each dr As DataRow In dt.Rows
                fixed = dr("FixedRate")
                base = dr("Base").ToString
                value = dr("RatePer").ToString
            Next
            ' A fixed list takes the item's rate from the list detail, and a zero or missing
            ' detail rate leaves the existing rate in place.
            If fixed = True Then
                sPriceList = "SELECT [Rate] FROM [tblPriceListDetail] WHERE [PriceListID]=" & CType(cboPriceList.SelectedItem, mdlMain.ValueDescriptionPair).Value & " AND [ItemId]=" & ItemID
                dt = obj.GetDataTable(sPriceList)
                For Each dr As DataRow In dt.Rows
                    If Val(dr("Rate")) <> 0 Then
                        grd.Cell(index, Rat).Text = dr("Rate").ToString
                    End If
                Next
            Else
                ' A percentage list first resets the rate to the master sale rate rounded to the
                ' price decimals, whatever the row held before.
                dt = obj.GetDataTable("Select [SRate] FROM [tblItemMaster] WHERE [ItemID]=" & ItemID)
                For Each dr As DataRow In dt.Rows
                    grd.Cell(index, Rat).Text = Math.Round(Val(dr("SRate")), GPriceRound).ToString
                Next
                ' Adds value percent on the sale rate: with a rate of 100 and RatePer 10 this
                ' gives 110. The result is not rounded again.
                If base = "Based on S.Rate" Then
                    grd.Cell(index, Rat).Text = Val(grd.Cell(index, Rat).Text) + Val(grd.Cell(index, Rat).Text) * (value / 100)
                Else
                    ' Any other base applies the percentage to the row's purchase rate (prt
                    ' column): a purchase rate of 80 with RatePer 10 gives 88.
                    grd.Cell(index, Rat).Text = Val(grd.Cell(index, prt).Text) + Val(grd.Cell(index, prt).Text) * (value / 100)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Batch version of PriceListLoad: the percentage base comes from the batch's sale rate, found
    ''' by the row's batch code, and it recalculates the row itself.
    ''' </summary>
    Public Sub PriceListBatchLoad(ByVal index As Integer, ByVal ItemID As Integer)
        Dim sPriceList As String = ""
        If cboPriceList.Text <> "<NONE>" Then
            Dim fixed As Boolean
            Dim base As String
            Dim value As Double
            base = ""
            sPriceList = "SELECT [PriceList],[FixedRate],[RatePercent],[RatePer],[Base]  FROM [tblPriceList] WHERE [PriceListId]=" & CType(cboPriceList.SelectedItem, mdlMain.ValueDescriptionPair).Value
            Dim dt As DataTable = obj.GetDataTable(sPriceList)
            For Each dr As DataRow In dt.Rows
                fixed = dr("FixedRate")
                base = dr("Base").ToString
                value = dr("RatePer").ToString
            Next
            ' Fixed lists are handled exactly as in PriceListLoad, by item ID and not by batch.
            If fixed = True Then
                sPriceList = "SELECT [Rate] FROM [tblPriceListDetail] WHERE [PriceListID]=" & CType(cboPriceList.SelectedItem, mdlMain.ValueDescriptionPair).Value & " AND [ItemId]=" & ItemID
                dt = obj.GetDataTable(sPriceList)
                For Each dr As DataRow In dt.Rows
                    If Val(dr("Rate")) <> 0 Then
                        grd.Cell(index, Rat).Text = dr("Rate").ToString
                    End If
                Next
            Else
                ' The batch lookup uses the batch code that ItemLoad stores in barcode mode; if no
                ' batch matches, the percentage is applied to the rate the row already had.
                If base = "Based on S.Rate" Then
                    dt = obj.GetDataTable("SELECT [SRate] FROM [tblBatch] WHERE [BatchCode]='" & Replace(grd.Cell(index, BCo).Text, "'", "''") & "'")
                    For Each dr As DataRow In dt.Rows
                        grd.Cell(index, Rat).Text = dr("SRate").ToString
                    Next
                    ' Same markup as PriceListLoad: a batch rate of 50 with RatePer 20 becomes 60.
                    grd.Cell(index, Rat).Text = Val(grd.Cell(index, Rat).Text) + Val(grd.Cell(index, Rat).Text) * (value / 100)
                Else
                    grd.Cell(index, Rat).Text = Val(grd.Cell(index, prt).Text) + Val(grd.Cell(index, prt).Text) * (value / 100)
                End If
            End If
            ' Recalculates the row here, unlike PriceListLoad, so callers need not do it; skipped
            ' when "<NONE>" is selected.
            Calculation(index)
        End If
    End Sub

    ''' <summary>
    ''' Copies a new bill row into the last row of the second display's grid along with the current
    ''' totals, then appends a blank row there.
    ''' </summary>
    Public Sub SecondDisplayAdd(ByVal index As Integer)
        ' Does nothing unless the second display form has been created.
        If frmSecondDisplay.Created Then
            With frmSecondDisplay
                .tabMain.SelectedIndex = 0
                ' The display grid's cells are addressed with this form's column constants: name,
                ' quantity, rate, tax and net amount go into those positions.
                .grd.Cell(.grd.Rows - 1, BId).Text = grd.Cell(index, INa).Text
                .grd.Cell(.grd.Rows - 1, BCo).Text = grd.Cell(index, Qty).Text
                .grd.Cell(.grd.Rows - 1, ICo).Text = grd.Cell(index, Rat).Text
                .grd.Cell(.grd.Rows - 1, groAmt).Text = grd.Cell(index, TaxAmt).Text
                .grd.Cell(.grd.Rows - 1, DisPer).Text = grd.Cell(index, NetAmt).Text
                .lblQty.Text = lblQty.Text
                .lblTaxableAmt.Text = lblTaxableAmt.Text
                .lblTaxAmt.Text = lblTaxAmt.Text
                .lblTotal.Text = lblTotal.Text
                ' Appending a blank row keeps the display grid's last row empty and its row
                ' numbers equal to grd's, which Update and Remove rely on.
                .grd.Rows = .grd.Rows + 1
            End With
        End If
    End Sub

    ''' <summary>
    ''' Rewrites one row of the second display and the totals after a bill row changes; index must
    ''' be the same row number in both grids.
    ''' </summary>
    Public Sub SecondDisplayUpdate(ByVal index As Integer)
        If frmSecondDisplay.Created Then
            With frmSecondDisplay
                .tabMain.SelectedIndex = 0
                ' Uses the same column mapping as SecondDisplayAdd, so both must change together.
                .grd.Cell(index, BId).Text = grd.Cell(index, INa).Text
                .grd.Cell(index, BCo).Text = grd.Cell(index, Qty).Text
                .grd.Cell(index, ICo).Text = grd.Cell(index, Rat).Text
                .grd.Cell(index, groAmt).Text = grd.Cell(index, TaxAmt).Text
                .grd.Cell(index, DisPer).Text = grd.Cell(index, NetAmt).Text
                .lblQty.Text = lblQty.Text
                .lblTaxableAmt.Text = lblTaxableAmt.Text
                .lblTaxAmt.Text = lblTaxAmt.Text
                .lblTotal.Text = lblTotal.Text
            End With
        End If
    End Sub

    ''' <summary>
    ''' Deletes the matching row from the second display and copies the totals; the caller should
    ''' update those totals first, because they are copied as they stand.
    ''' </summary>
    Public Sub SecondDisplayRemove(ByVal index As Integer)
        If frmSecondDisplay.Created Then
            With frmSecondDisplay
                .tabMain.SelectedIndex = 0
                ' Deleting by grd's row index keeps the two grids aligned only if the same row is
                ' also removed from grd.
                .grd.Row(index).Delete()
                .lblQty.Text = lblQty.Text
                .lblTaxableAmt.Text = lblTaxableAmt.Text
                .lblTaxAmt.Text = lblTaxAmt.Text
                .lblTotal.Text = lblTotal.Text
            End With
        End If
    End Sub
End Class
