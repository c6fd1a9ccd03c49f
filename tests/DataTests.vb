''' <summary>
''' Exercises clsdbConnect on the logged-in company's database: what its insert, next-id and
''' voucher-number calls see inside a transaction begun on the shared connection cn and held in
''' Trans, what survives Commit or Rollback, and how a failing single statement and a failing bulk
''' batch report it. Each test marks its rows with the voucher type DataTest and deletes them before
''' it ends.
''' </summary>
<Collection("Program")>
Public Class DataTests
    Private Shared Function Sale(id As Integer) As String
        ' The id serves as InvId and as AN, and T plus the id as InvNo; the DataTest voucher type
        ' is what the tests count and delete by.
        Return "INSERT INTO [tblSales] ([InvId],[InvNo],[AN],[InvDate],[VchType],[BillAmt],[Processed]) VALUES (" & id & ",'T" & id & "'," & id & ",'" & Now & "','DataTest',10,'True')"
    End Function

    <Fact>
    Public Sub AVoucherInsideTheTransactionIsKeptOnCommitAndGoneOnRollback()
        Dim obj As New clsdbConnect("")
        Dim id As Integer = obj.GetMaxID("[InvId]", "[tblSales]")
        ' Holds only while no DataTest row is left in tblSales, which is why both tests end by
        ' deleting theirs.
        Assert.Equal(1, obj.GetVchID("AN", "tblSales", "DataTest"))

        Trans = cn.BeginTransaction
        Assert.NotEqual(0, obj.ExecuteQuery(Sale(id)))
        ' Inside the transaction the next numbers already count the new row.
        Assert.Equal(id + 1, obj.GetMaxID("[InvId]", "[tblSales]"))
        Assert.Equal(id + 1, obj.GetVchID("AN", "tblSales", "DataTest"))
        obj.Log("CREATE", "DataTest " & id, False)
        Trans.Rollback()
        ' The insert made after BeginTransaction is gone after Rollback, so ExecuteQuery ran
        ' inside Trans.
        Assert.Equal(0, obj.GetCount("SELECT COUNT(*) FROM [tblSales] WHERE [InvId]=" & id))
        ' The log is written outside the transaction and survives the rollback.
        Assert.Equal("1", obj.GetValue("SELECT COUNT(*) FROM [tblLog] WHERE [Details]='DataTest " & id & "'"))

        Trans = cn.BeginTransaction
        obj.ExecuteQuery(Sale(id))
        Trans.Commit()
        Assert.Equal(1, obj.GetCount("SELECT COUNT(*) FROM [tblSales] WHERE [InvId]=" & id))
        Assert.Equal(id + 1, obj.GetMaxID("[InvId]", "[tblSales]"))
        obj.ExecuteQuery("DELETE FROM [tblSales] WHERE [VchType]='DataTest'")
    End Sub

    <Fact>
    Public Sub AFailedStatementGivesZeroAndABulkBatchIsAllOrNothing()
        Dim obj As New clsdbConnect("")
        Dim id As Integer = obj.GetMaxID("[InvId]", "[tblSales]")
        ' A failing statement returns 0 instead of throwing.
        Assert.Equal(0, obj.ExecuteQuery("INSERT INTO [tblNoSuchTable] VALUES (1)"))
        Assert.False(obj.SQLBulkQuery(Sale(id) & vbCrLf & "INSERT INTO [tblNoSuchTable] VALUES (1)"))
        ' The first insert of the failed batch was valid, yet its row is absent: the whole batch
        ' was undone.
        Assert.Equal(0, obj.GetCount("SELECT COUNT(*) FROM [tblSales] WHERE [InvId]=" & id))
        Assert.True(obj.SQLBulkQuery(Sale(id) & vbCrLf & Sale(id + 1)))
        Assert.Equal(2, obj.GetCount("SELECT COUNT(*) FROM [tblSales] WHERE [VchType]='DataTest'"))
        obj.ExecuteQuery("DELETE FROM [tblSales] WHERE [VchType]='DataTest'")
    End Sub
End Class
