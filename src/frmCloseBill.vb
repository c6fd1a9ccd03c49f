Public Class frmCloseBill
    Dim obj As New clsdbConnect("")

    Private Sub frmCloseBill_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then btnCloseBill_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmCloseBill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A dialog is a top-level window, so frmMain's position is added.
        Me.Left = frmMain.Left + frmMain.Size.Width / 2 - Me.Size.Width / 2
        Me.Top = frmMain.Top + frmMain.Size.Height / 2 - Me.Size.Height / 2
        LoadBills()
    End Sub

    ''' <summary>
    ''' The POS and Petty POS bills saved without "Closed Bill" (Processed False): their accounts
    ''' are not posted yet.
    ''' </summary>
    Private Sub LoadBills()
        Try
            grd.DataSource = obj.GetDataTable("SELECT [InvId],[VchType],[InvNo],[InvDate],[Party],[MOP],[BillAmt] FROM [tblSales] WHERE ([VchType]='POS' OR [VchType]='PettyPOS') AND [Processed]='False' AND [Cancelled]='False' ORDER BY [InvId]")
            If grd.Columns.Contains("InvId") Then grd.Columns("InvId").Visible = False
            If grd.Columns.Contains("BillAmt") Then
                grd.Columns("BillAmt").DefaultCellStyle.Format = "0.00"
                grd.Columns("BillAmt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        If e.RowIndex >= 0 Then btnCloseBill_Click(sender, e)
    End Sub

    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            btnCloseBill_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Closes the selected bill: Processed becomes True and its account rows are posted as the
    ''' POS save posts them for a closed bill, in one transaction.
    ''' </summary>
    Private Sub btnCloseBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseBill.Click
        If grd.CurrentRow Is Nothing Then Exit Sub
        Dim InvId As Integer = Val(grd.CurrentRow.Cells("InvId").Value.ToString)
        Dim bl As Boolean
        Try
            Dim dt As DataTable = obj.GetDataTable("SELECT [InvId],[InvNo],[InvDate],[VchType],[MOP],[TaxType],[LedgerId],[Party],[TaxAmt],[BillAmt],[OtherExpense],[CardAmount],[UPIAmount],[PayMethod],[BankLedgerId],[BankLedger],[SalesManId],[Narration],[Processed] FROM [tblSales] WHERE [InvId]=@p0", InvId)
            If dt.Rows.Count = 0 Then Exit Sub
            Dim r As DataRow = dt.Rows(0)
            If r("Processed").ToString = "True" Then
                LoadBills()
                Exit Sub
            End If
            If MsgBox("Close Bill No " & r("InvNo").ToString & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub

            Trans = cn.BeginTransaction
            If obj.ExecuteQuery("UPDATE [tblSales] SET [Processed]='True' WHERE [InvId]=@p0", InvId) = 0 Then bl = True
            ' Rows an earlier edit of the bill may have posted are replaced, as an edit does.
            obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]=@p0 AND [VchId]=@p1", r("VchType").ToString, InvId)
            If VoucherInsert(r) Then bl = True
            If bl Then
                Trans.Rollback()
                MsgBox("Bill not closed", MsgBoxStyle.Information)
            Else
                Trans.Commit()
                obj.Log("EDIT", r("VchType").ToString & " VchNo : " & r("InvNo").ToString & " Closed", False)
            End If
            LoadBills()
        Catch ex As Exception
            Try
                Trans.Rollback()
            Catch
            End Try
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' The account pairs of a closed bill built from its stored amounts, as frmPOS.VoucherInsert
    ''' builds them from the screen: sales (cash ledger 3 for Cash/Mixed, else the party), the
    ''' card/UPI share of a Mixed bill (bank ledger), GST collected and other expense. Returns True
    ''' when an insert failed.
    ''' </summary>
    Private Function VoucherInsert(ByVal r As DataRow) As Boolean
        Dim hasError As Boolean = False
        Dim ID As Integer = r("InvId")
        Dim VchType As String = r("VchType").ToString
        Dim InvNo As String = r("InvNo").ToString
        Dim TrDate As Date = CDate(r("InvDate")).Date
        Dim MOP As String = r("MOP").ToString
        Dim Narration As String = r("Narration").ToString
        Dim SalesManId As Integer = Val(r("SalesManId").ToString)
        Dim BillAmt As Double = Val(r("BillAmt").ToString)
        Dim TaxAmt As Double = Val(r("TaxAmt").ToString)
        Dim OtherExpense As Double = Val(r("OtherExpense").ToString)
        ' The card or, for UPI, the UPI amount goes to the bank ledger.
        Dim BankAmt As Double = Val(r("CardAmount").ToString)
        If r("PayMethod").ToString = "UPI" Then BankAmt = Val(r("UPIAmount").ToString)

        Dim CashMOP As Boolean = (MOP = "Cash" Or MOP = "Mixed")
        Dim Party As Integer
        Dim Particular1 As String
        Dim SetDr As Integer
        If CashMOP Then
            Party = LI.Cash
            SetDr = 0
        Else
            Party = Val(r("LedgerId").ToString)
            SetDr = 1
        End If

        Dim SalesAmount As Double = BillAmt - TaxAmt - OtherExpense
        If MOP = "Mixed" Then SalesAmount = SalesAmount - BankAmt
        If CashMOP Then Particular1 = "Sales" Else Particular1 = r("Party").ToString
        If Not AccountPair(ID, InvNo, VchType, TrDate, Party, LI.Sales, "To Sales", Particular1, "Sales", SalesAmount, SalesManId, Narration, SetDr) Then hasError = True

        If MOP = "Mixed" And BankAmt > 0 Then
            Dim BankLedger As String = r("BankLedger").ToString
            If Not AccountPair(ID, InvNo, VchType, TrDate, Val(r("BankLedgerId").ToString), LI.Sales, "To Sales", BankLedger, BankLedger, BankAmt, SalesManId, Narration, 0) Then hasError = True
        End If

        If r("TaxType").ToString = "GST" And TaxAmt > 0 Then
            If CashMOP Then Particular1 = "GST COLLECTED"
            If Not AccountPair(ID, InvNo, VchType, TrDate, Party, LI.GSTCollected, "To Sales,GST Collected", Particular1, "GST COLLECTED", TaxAmt, SalesManId, Narration, SetDr) Then hasError = True
        End If

        If OtherExpense > 0 Then
            If CashMOP Then Particular1 = "OTHER EXPENSE"
            If Not AccountPair(ID, InvNo, VchType, TrDate, Party, LI.OtherExpense, "To Sales,Other Expense", Particular1, "OTHER EXPENSE", OtherExpense, SalesManId, Narration, SetDr) Then hasError = True
        End If
        Return hasError
    End Function

    ''' <summary>
    ''' One Dr row (AmountD, Set SetDr) and its mirror Cr row (AmountC, Set 1), each with its own
    ''' AccountID. True when both rows were written.
    ''' </summary>
    Private Function AccountPair(ByVal ID As Integer, ByVal InvNo As String, ByVal VchType As String, ByVal TrDate As Date, ByVal DrLID As Integer, ByVal CrLID As Integer, ByVal Particulars As String, ByVal DrParticulars1 As String, ByVal CrParticulars1 As String, ByVal Amount As Double, ByVal SalesManId As Integer, ByVal Narration As String, ByVal SetDr As Integer) As Boolean
        Dim MaxID As Integer = obj.GetMaxID("[AccountID]", "[tblAccounts]")
        Dim sql As String = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(@p0,@p1,@p2,@p3,@p4,'Dr',@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12)"
        If obj.ExecuteQuery(sql, MaxID, InvNo, VchType, TrDate, DrLID, CrLID, Particulars, DrParticulars1, Amount, SalesManId, Narration, ID, SetDr) = 0 Then Return False
        MaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
        sql = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(@p0,@p1,@p2,@p3,@p4,'Cr',@p5,@p6,@p7,@p8,@p9,@p10,@p11,1)"
        If obj.ExecuteQuery(sql, MaxID, InvNo, VchType, TrDate, CrLID, DrLID, Particulars, CrParticulars1, Amount, SalesManId, Narration, ID) = 0 Then Return False
        Return True
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
