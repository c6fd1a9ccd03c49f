''' <summary>
''' A dialog that creates or edits one customer or supplier row in tblLedger and can post that
''' party's opening balance to tblAccounts. The caller must run LoadWindow before the form loads,
''' because the Load handler reads the Party, EditMode and RefId values it stores. Save checks
''' permission and a duplicate code, adds a typed area that tblArea lacks, and then runs an INSERT
''' or an UPDATE. After that it replaces the opening-balance rows through VoucherInsert. When tp is
''' set, the saved party is added to the cboParty list of the calling form named by Window, and the
''' dialog closes.
''' </summary>
Public Class frmParty

    ''' <summary>
    ''' Party is used as the account-group filter for the name list, as the permission name and to
    ''' pick the layout. Only the exact value "Customer" gets the customer layout; any other value
    ''' is treated as a supplier.
    ''' </summary>
    Dim Party As String
    Dim EditMode As Boolean
    ''' <summary>
    ''' When True, a successful save adds the party to the caller's cboParty and closes this form.
    ''' </summary>
    Dim tp As Boolean
    ''' <summary>
    ''' One helper object runs the selects, existence checks, max-ID lookups and writes of this
    ''' form.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    Dim Window As String
    Dim RefId As Integer
    ''' <summary>
    ''' LoadWindow sets only the one of these six fields that matches Window. The others stay
    ''' Nothing.
    ''' </summary>
    Dim frmS As frmSales
    Dim frmP As frmPurchase
    Dim frmSJ As frmStockJournal
    Dim frmPO As frmPOS
    Dim frmFPO As frmFullPOS
    Dim frmKP As frmKOTPOS

    ''' <summary>
    ''' F2 runs the same save path as the Save button, and Escape closes the form without saving.
    ''' </summary>
    Private Sub frmParty_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then
            btnSave_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmParty_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The name box is filled from the ledger names whose AccountGroup equals Party. Quotes
            ' in Party are doubled by SqlText.
            FillItemData(txtName, "SELECT [LedgerName] FROM [tblLedger] WHERE [AccountGroup]='" & SqlText(Party) & "'", True)
            FillItemData(cboArea, "SELECT [AreaID],[Area] FROM [tblArea]", True)
            If GPriceList = True Then FillItemData(cboPriceList, "SELECT [PriceListID],[PriceList] FROM [tblPriceList] WHERE [Active]='True'", True)
            ' "<NONE>" is always put at index 0, even when GPriceList is off. This gives the box a
            ' selection, and the save maps that selection to pid 0.
            cboPriceList.Items.Insert(0, "<NONE>")
            cboPriceList.SelectedIndex = 0
            If GPriceList = True Then
                cboPriceList.Enabled = True
            Else
                cboPriceList.Enabled = False
            End If

            ' Customers default to Dr and suppliers to Cr. A supplier also gets the price list
            ' disabled, even when GPriceList turned it on above.
            If Party = "Customer" Then
                FillItemData(cboAccountGroup, "SELECT [AccountGroupID],[AccountGroup] FROM [tblAccountGroup] WHERE [AccountGroup]='CUSTOMER'", True)
                rdoDr.Checked = True
                Me.Text = "Customer"
                lblDescription.Text = "Cust. Code :"
                lblPartyName.Text = "Cust. Name :"
            Else
                FillItemData(cboAccountGroup, "SELECT [AccountGroupID],[AccountGroup] FROM [tblAccountGroup] WHERE [AccountGroup]='SUPPLIER'", True)
                rdoCr.Checked = True
                Me.Text = "Supplier"
                lblDescription.Text = "Supp. Code :"
                lblPartyName.Text = "Supp. Name :"
                cboPriceList.Enabled = False
            End If

            ' These defaults are set before NewEntry because NewEntry does not reset country or
            ' state. In edit mode the loaded row overwrites them.
            cboCountry.SelectedIndex = 0
            cboState.Text = "Kerala - 32"
            Call NewEntry()

            If EditMode Then
                ' The stored row is read back by RefId. LedgerName goes to the code box and
                ' AliasName to the name box, the same pairing the save writes. If no row matches,
                ' the fields keep the blanks from NewEntry.
                Dim sql As String = "SELECT [LedgerName],[AliasName],[Type],[OpBalance],[Address],[Country],[State],[PhoneNo],[MobileNo],[EmailId],[CreditLimit],[CreditDays],[DiscountPer],[GSTIN],[Area],[PriceList] FROM [tblLedger] WHERE [LedgerID]=" & RefId
                Dim ds As DataSet = obj.ExcuteSelectQuery(sql)
                For Each dr As DataRow In ds.Tables(0).Rows
                    txtName.Text = dr("AliasName").ToString
                    txtCode.Text = dr("LedgerName").ToString
                    txtOpBalance.Text = dr("OpBalance").ToString
                    txtAddress.Text = dr("Address").ToString
                    cboCountry.Text = dr("Country").ToString
                    cboState.Text = dr("State").ToString
                    txtPhoneNo.Text = dr("PhoneNo").ToString
                    txtMobileNo.Text = dr("MobileNo").ToString
                    txtEmailId.Text = dr("EmailId").ToString
                    txtCreditDays.Text = dr("CreditDays").ToString
                    txtCreditLimit.Text = dr("CreditLimit").ToString
                    txtDisPer.Text = dr("DiscountPer").ToString
                    txtOpBalance.Text = dr("OpBalance").ToString
                    cboGSTIN.Text = dr("GSTIN").ToString
                    cboArea.Text = dr("Area").ToString
                    cboPriceList.Text = dr("PriceList").ToString
                    ' Any Type other than "Dr" shows as Cr, which matches the save, where only a
                    ' checked rdoCr writes "Cr".
                    If dr("Type").ToString = "Dr" Then
                        rdoDr.Checked = True
                        rdoCr.Checked = False
                    Else
                        rdoDr.Checked = False
                        rdoCr.Checked = True
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the caller's settings for Load and Save. _frm goes into the field chosen by _Window;
    ''' for example "Sales" fills frmS, while "" or any unknown name fills frmSJ.
    ''' </summary>
    Public Sub LoadWindow(ByVal _Party As String, ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0, Optional ByVal _tp As Boolean = False, Optional ByVal _Window As String = "", Optional ByRef _frm As Object = Nothing)
        Party = _Party
        EditMode = _EditMode
        tp = _tp
        Window = _Window
        RefId = _RefId
        If _Window = "POS" Then
            frmPO = _frm
        ElseIf _Window = "FullPOS" Then
            frmFPO = _frm
        ElseIf _Window = "Sales" Then
            frmS = _frm
        ElseIf _Window = "Purchase" Then
            frmP = _frm
        ElseIf _Window = "KOTPOS" Then
            frmKP = _frm
        Else
            frmSJ = _frm
        End If
    End Sub

    Private Sub frmParty_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Centres the form over frmMain with fixed offsets. For example, frmMain at 1000 wide and
        ' this form at 400 wide gives Left = 500 - 200 - 7 = 293.
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 42
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If EditMode Then
            ' The permission name is the Party string, checked for Edit in edit mode and for
            ' Create otherwise. A failed check stops before any validation.
            If Not CheckPermission(Party, PermissionAction.Edit, True) Then Exit Sub
        Else
            If Not CheckPermission(Party, PermissionAction.Create, True) Then Exit Sub
        End If
        Dim sql As String
        Dim Type As String

        If rdoCr.Checked = True Then
            Type = "Cr"
        Else
            Type = "Dr"
        End If

        ' Both boxes must hold text. Because leaving the name box copies the name into the code
        ' box, the code is usually filled already.
        If txtName.Text = "" Then
            MsgBox("You Must Enter Name", MsgBoxStyle.Information)
        ElseIf txtCode.Text = "" Then
            MsgBox("You Must Enter Code", MsgBoxStyle.Information)
        Else
            Try
                If EditMode Then
                Else
                    ' Only a new entry is checked for an existing LedgerName, which is the code
                    ' text.
                    If obj.isExist("SELECT [LedgerName] FROM [tblLedger] WHERE [LedgerName] ='" & SqlText(txtCode.Text) & "'") Then
                        MsgBox("Party already Exist")
                        Exit Sub
                    End If
                End If

                ' When the typed area is not in tblArea, it is inserted under the next ID and the
                ' combo is refilled. The typed text is put back so the combo can select the new
                ' entry, whose value the AreaID cast below reads.
                If obj.isExist("SELECT [Area] FROM [tblArea] WHERE [Area] ='" & SqlText(cboArea.Text) & "'") Then
                Else
                    Dim AreaID As Integer = obj.GetMaxID("[AreaID]", "[tblArea]")
                    sql = "INSERT INTO [tblArea] ([AreaID],[Area],[Description],[Active]) VALUES(" & AreaID & ",'" & SqlText(cboArea.Text) & "','','True')"
                    Dim Area As String = cboArea.Text
                    If obj.ExecuteQuery(sql) Then
                        FillItemData(cboArea, "SELECT [AreaID],[Area] FROM [tblArea]", True)
                        cboArea.Text = Area
                    End If
                End If

                ' With "<NONE>" chosen, the row stores price list ID 0 and the text "<NONE>".
                Dim pid As Integer = 0
                Dim PriceList As String = "<NONE>"
                If Not cboPriceList.Text = "<NONE>" Then
                    pid = DirectCast(cboPriceList.SelectedItem, ValueDescriptionPair).Value
                    PriceList = cboPriceList.Text
                End If

                ' The INSERT is always built with the next LedgerID and is swapped for the UPDATE
                ' in edit mode. Val takes the leading number of the text, so "12abc" gives 12 and
                ' "" gives 0.
                Dim TblID As Integer = obj.GetMaxID("LedgerID", "tblLedger")
                sql = "INSERT INTO [tblLedger] ([LedgerID],[LedgerName],[AliasName],[AccountGroup],[Type],[OpBalance],[Address],[Country],[State],[PhoneNo],[CreditLimit],[CreditDays],[DiscountPer],[GSTIN],[AccountGroupID],[AreaID],[Area],[MobileNo],[EmailId],[PriceListID],[PriceList],[Active]) VALUES(" & TblID & ",'" & SqlText(txtCode.Text) & "','" & SqlText(txtName.Text) & "','" & SqlText(cboAccountGroup.Text) & "','" & Type & "'," & Val(txtOpBalance.Text) & ",'" & SqlText(txtAddress.Text) & "','" & SqlText(cboCountry.Text) & "','" & SqlText(cboState.Text) & "','" & SqlText(txtPhoneNo.Text) & "'," & Val(txtCreditLimit.Text) & "," & Val(txtCreditDays.Text) & "," & Val(txtDisPer.Text) & ",'" & SqlText(cboGSTIN.Text) & "'," & DirectCast(cboAccountGroup.SelectedItem, ValueDescriptionPair).Value & "," & DirectCast(cboArea.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(cboArea.Text) & "','" & SqlText(txtMobileNo.Text) & "','" & SqlText(txtEmailId.Text) & "'," & pid & ",'" & SqlText(PriceList) & "','True')"
                If EditMode Then
                    ' The UPDATE is keyed by RefId. If either combo has no selected item, the
                    ' DirectCast reads Nothing or a non-pair and throws, and the Catch below shows
                    ' the message.
                    sql = "UPDATE [tblLedger] SET [LedgerName] = '" & SqlText(txtCode.Text) & "',[AliasName] ='" & SqlText(txtName.Text) & "',[AccountGroup] ='" & SqlText(cboAccountGroup.Text) & "',[Type] ='" & Type & "',[OpBalance] = " & Val(txtOpBalance.Text) & ",[Address] = '" & SqlText(txtAddress.Text) & "',[Country]='" & SqlText(cboCountry.Text) & "',[State]='" & SqlText(cboState.Text) & "',[PhoneNo] = '" & SqlText(txtPhoneNo.Text) & "',[CreditLimit] = " & Val(txtCreditLimit.Text) & ",[CreditDays]=" & Val(txtCreditDays.Text) & ",[DiscountPer] =" & Val(txtDisPer.Text) & ",[MobileNo]='" & SqlText(txtMobileNo.Text) & "',[EmailId]='" & SqlText(txtEmailId.Text) & "',[AccountGroupID] = " & DirectCast(cboAccountGroup.SelectedItem, ValueDescriptionPair).Value & ",[GSTIN] ='" & SqlText(cboGSTIN.Text) & "'" & ",[AreaID]=" & DirectCast(cboArea.SelectedItem, ValueDescriptionPair).Value & ",[Area]='" & SqlText(cboArea.Text) & "',[PriceListID]=" & pid & ",[PriceList]='" & SqlText(PriceList) & "' WHERE [LedgerID]=" & RefId
                End If
                ' i keeps the ExecuteQuery result; a nonzero value counts as success in the If
                ' below.
                Dim i As Integer = obj.ExecuteQuery(sql)
                ' Opening-balance rows are posted only for a balance above zero. Val reads the
                ' text the same way as the ledger row above.
                ' On edit the old rows for this ledger go first. TblID is reset to RefId so
                ' the new rows point at the edited ledger, not at the unused max ID computed
                ' for the INSERT.
                If EditMode Then
                    sql = "DELETE FROM [tblAccounts] WHERE [TrType]='OpeningBalance' AND [VchId]=" & RefId
                    obj.ExecuteQuery(sql)
                    TblID = RefId
                End If
                If Val(txtOpBalance.Text) > 0 Then
                    VoucherInsert(TblID)
                End If
                If i Then
                    If tp = True Then
                        ' The ID is looked up by code, so the same lookup serves both a fresh
                        ' insert and an edit.
                        Dim pTblID As Integer = obj.GetID("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='" & SqlText(txtCode.Text) & "'")
                        If Window = "POS" Then
                            AddItemData(frmPO.cboParty, pTblID, txtCode.Text)
                        ElseIf Window = "FullPOS" Then
                            AddItemData(frmFPO.cboParty, pTblID, txtCode.Text)
                        ElseIf Window = "Sales" Then
                            AddItemData(frmS.cboParty, pTblID, txtCode.Text)
                        ElseIf Window = "Purchase" Then
                            AddItemData(frmP.cboParty, pTblID, txtCode.Text)
                        ElseIf Window = "KOTPOS" Then
                            AddItemData(frmKP.cboParty, pTblID, txtCode.Text)
                        Else
                            AddItemData(frmSJ.cboParty, pTblID, txtCode.Text)
                        End If
                        Me.Close()
                    End If
                    ' An edit closes the form. A new entry clears the fields so another party can
                    ' be typed.
                    If EditMode Then
                        Me.Close()
                    End If
                    Call NewEntry()
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown, txtCreditLimit.KeyDown, txtMobileNo.KeyDown, txtEmailId.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.LostFocus
        ' Leaving the name box overwrites the code with the name, so a different code must be
        ' typed after the name.
        txtCode.Text = txtName.Text
    End Sub

    Private Sub txtCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCode.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboAccountGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboAccountGroup.KeyDown
        SetFocus(e)
    End Sub

    Private Sub rdoCr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rdoCr.KeyDown
        SetFocus(e)
    End Sub

    Private Sub rdoDr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rdoDr.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtAddress_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress.KeyDown
    End Sub

    Private Sub txtCreditDays_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCreditDays.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtOpBalance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOpBalance.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtPhoneNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPhoneNo.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtTaxRegNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboGSTIN.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' Resets only the typed fields and puts focus on the name box. Country, state, area, price
    ''' list, account group and the Dr/Cr choice keep their current values.
    ''' </summary>
    Public Sub NewEntry()
        txtAddress.Text = ""
        txtCode.Text = ""
        txtCreditDays.Text = "0"
        txtCreditLimit.Text = "0.00"
        txtMobileNo.Text = ""
        txtEmailId.Text = ""
        txtName.Text = ""
        txtOpBalance.Text = "0.00"
        txtPhoneNo.Text = ""
        cboGSTIN.Text = ""
        txtDisPer.Text = "0"
        txtName.Focus()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Posts the opening balance as two mirrored tblAccounts rows between the ledger called OPENING
    ''' BALANCE and ledger ID. Both rows carry VchId = ID, which is how the edit path in Save finds
    ''' them to delete.
    ''' </summary>
    Function VoucherInsert(ByVal ID As Integer) As Boolean
        Dim sql As String
        Dim Particulars As String = "Opening Balance"
        Dim Particulars1 As String = "To " & txtCode.Text
        Dim DrCr1 As String = "[AmountD]"
        Dim DrCr2 As String = "[AmountC]"

        ' The counter ledger is found by its exact name.
        Dim lid As Integer = obj.GetID("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='OPENING BALANCE'")

        Dim lid1 As Integer = ID
        ' A Cr balance puts the amount in AmountD on the first row and AmountC on the second; Dr
        ' swaps them. For example, Dr 500 gives row one DrLID=lid, CrLID=ID, AmountC 500, and row
        ' two DrLID=ID, CrLID=lid, AmountD 500.
        If rdoCr.Checked Then
        Else
            DrCr1 = "[AmountC]"
            DrCr2 = "[AmountD]"
        End If

        ' The next AccountID is fetched again before the second insert, because the first insert
        ' raises the maximum.
        Dim accID As Integer = obj.GetMaxID("[AccountID]", "[tblAccounts]")
        ' The date is FyStartDate.Date turned into text by string concatenation.
        sql = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[CrLID],[Particulars],[Particulars1]," & DrCr1 & ",[VchId],[Set]) VALUES(" & accID & ",'','OpeningBalance','" & FyStartDate.Date & "'," & lid & "," & lid1 & ",'" & SqlText(Particulars1) & "','" & SqlText(txtCode.Text) & "'," & Val(txtOpBalance.Text) & "," & ID & ",0)"
        If obj.ExecuteQuery(sql) = 0 Then VoucherInsert = True

        accID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
        sql = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[CrLID],[Particulars],[Particulars1]," & DrCr2 & ",[VchId],[Set]) VALUES(" & accID & ",'','OpeningBalance','" & FyStartDate.Date & "'," & lid1 & "," & lid & ",'" & Particulars & "','" & SqlText(txtCode.Text) & "'," & Val(txtOpBalance.Text) & "," & ID & ",0)"
        If obj.ExecuteQuery(sql) = 0 Then VoucherInsert = True

    End Function

    Private Sub cboArea_KeyDown(sender As Object, e As KeyEventArgs) Handles cboArea.KeyDown
        ' F3 opens the area form as a child of frmMain and passes this form to it.
        If e.KeyCode = Keys.F3 Then
            Dim frmAC As New frmArea
            frmAC.MdiParent = frmMain
            frmAC.LoadWindow(False, 0, True, Me)
            frmAC.Show()
            frmAC.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the text stays inside a quoted SQL literal; for example, it's
    ''' becomes it''s.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
End Class
