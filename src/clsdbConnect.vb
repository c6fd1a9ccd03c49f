''' <summary>
''' A company database: the current company (New() or New(""), mdlMain.DataBaseName) or a named
''' one (New("YSGSETUP"), New("RALVOVAN" &amp; code)). The current company runs on mdlMain.cn, opened
''' when needed, and inside mdlMain.Trans while that is open; a named database gets its own
''' connection for each call. Every SQL text goes through SqlServer (stubs/SqlServer.vb) first.
''' Failures do not throw: they give 0, False, "" or an empty table.
''' </summary>
Public Class clsdbConnect
    Private DBName As String

    Public Sub New()
        Me.New("")
    End Sub

    Public Sub New(ByVal DBName As String)
        Me.DBName = DBName
    End Sub

#Region "Connection"

    ' A committed or rolled-back transaction has no connection.
    Private Function InTrans() As Boolean
        Return Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing
    End Function

    Private Function Open() As MySqlConnection
        If DBName <> "" Then Return SqlServer.Connect(DBName)
        If cn Is Nothing Then cn = New MySqlConnection()
        If cn.State <> ConnectionState.Open Then
            cn.Close()
            cn.ConnectionString = SqlServer.ConnectionString(DataBaseName)
            cn.Open()
        ElseIf Not InTrans() AndAlso String.Compare(cn.Database, DataBaseName, True) <> 0 Then
            cn.ChangeDatabase(DataBaseName)
        End If
        Return cn
    End Function

    Private Sub Done(ByVal c As MySqlConnection)
        If c IsNot cn Then c.Dispose()
    End Sub

    ' cn serves one command at a time: the forms' background workers use it too.
    Private Shared ReadOnly CnLock As New Object

    Private Function Run(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        SyncLock CnLock
            Dim c As MySqlConnection = Open()
            Try
                Return SqlServer.Exec(sql, c, If(c Is cn AndAlso InTrans(), Trans, Nothing), values)
            Finally
                Done(c)
            End Try
        End SyncLock
    End Function

    Private Function Rows(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        SyncLock CnLock
            Dim c As MySqlConnection = Open()
            Try
                Return SqlServer.Query(sql, c, If(c Is cn AndAlso InTrans(), Trans, Nothing), values)
            Finally
                Done(c)
            End Try
        End SyncLock
    End Function

    ' The first column of the first row; Nothing when there is no row.
    Private Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Dim dt As DataTable = Rows(sql, values)
        If dt.Rows.Count = 0 Then Return Nothing
        Return dt.Rows(0)(0)
    End Function

    ' A whole number from the first column of the first row; 0 when there is none, it is NULL, or on error.
    Private Function Number(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Try
            Dim v As Object = Scalar(sql, values)
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            Return CInt(v)
        Catch ex As Exception
            SqlServer.Report(ex, sql)
            Return 0
        End Try
    End Function

    Public Sub CloseConnection()
        If DBName = "" AndAlso cn IsNot Nothing AndAlso Not InTrans() Then cn.Close()
    End Sub

#End Region

    ''' <summary>Rows affected; 0 on failure (a statement other than INSERT/UPDATE/DELETE that runs gives at least 1). values are bound as @p0, @p1, ...</summary>
    Public Function ExecuteQuery(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Try
            Return Run(sql, values)
        Catch ex As Exception
            SqlServer.Report(ex, sql)
            Return 0
        End Try
    End Function

    ''' <summary>True when the statement ran; flag True shows the error.</summary>
    Public Function Execute(ByVal sql As String, ByVal flag As Boolean) As Boolean
        Try
            Run(sql)
            Return True
        Catch ex As Exception
            If flag Then MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
    End Function

    Public Function GetDataTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Try
            Return Rows(sql, values)
        Catch ex As Exception
            SqlServer.Report(ex, sql)
            Return New DataTable()
        End Try
    End Function

    Public Function ExcuteSelectQuery(ByVal sql As String, ByVal ParamArray values() As Object) As DataSet
        Dim ds As New DataSet()
        ds.Tables.Add(GetDataTable(sql, values))
        Return ds
    End Function

    ''' <summary>MAX(col)+1, 1 for an empty table, 0 on error.</summary>
    Public Function GetMaxID(ByVal col As String, ByVal tbl As String) As Integer
        Return Number("SELECT IFNULL(MAX(" & col & "),0)+1 FROM " & tbl)
    End Function

    ''' <summary>MAX(col)+1 over the rows of that [VchType].</summary>
    Public Function GetVchID(ByVal col As String, ByVal tbl As String, ByVal VchType As String) As Integer
        Return Number("SELECT IFNULL(MAX(" & col & "),0)+1 FROM " & tbl & " WHERE [VchType]=@p0", VchType)
    End Function

    ''' <summary>MAX(col)+1 over the rows of that [BatchType].</summary>
    Public Function GetBatchID(ByVal col As String, ByVal tbl As String, ByVal BatchType As String) As Integer
        Return Number("SELECT IFNULL(MAX(" & col & "),0)+1 FROM " & tbl & " WHERE [BatchType]=@p0", BatchType)
    End Function

    ''' <summary>MAX(col), 0 when the table is empty.</summary>
    Public Function GetLastID(ByVal col As String, ByVal tbl As String) As Integer
        Return Number("SELECT IFNULL(MAX(" & col & "),0) FROM " & tbl)
    End Function

    ''' <summary>MAX(col)+1 over today's rows ([TokenDate]), so tokens start again each day.</summary>
    Public Function GetTokenNo(ByVal col As String, ByVal tbl As String) As Integer
        Return Number("SELECT IFNULL(MAX(" & col & "),0)+1 FROM " & tbl & " WHERE CAST([TokenDate] AS DATE)=@p0", Today)
    End Function

    Public Function GetID(ByVal sql As String) As Integer
        Return Number(sql)
    End Function

    Public Function GetCount(ByVal sql As String) As Integer
        Return Number(sql)
    End Function

    ''' <summary>The value as text; "" when there is no row.</summary>
    Public Function GetValue(ByVal sql As String) As String
        Try
            Dim v As Object = Scalar(sql)
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return v.ToString()
        Catch ex As Exception
            SqlServer.Report(ex, sql)
            Return ""
        End Try
    End Function

    ''' <summary>The template's bytes, or Nothing when there is no row.</summary>
    Public Function GetPrintTemplate(ByVal sql As String) As Object
        Try
            Dim v As Object = Scalar(sql)
            If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
            Return v
        Catch ex As Exception
            SqlServer.Report(ex, sql)
            Return Nothing
        End Try
    End Function

    ''' <summary>True when the query gives a row. values are bound as @p0, @p1, ...</summary>
    Public Function isExist(ByVal sql As String, ByVal ParamArray values() As Object) As Boolean
        Try
            Return Rows(sql, values).Rows.Count > 0
        Catch ex As Exception
            SqlServer.Report(ex, sql)
            Return False
        End Try
    End Function

    ''' <summary>True when the COUNT is above 0.</summary>
    Public Function isDuplicate(ByVal sql As String) As Boolean
        Return Number(sql) > 0
    End Function

    ''' <summary>The BatchId of the batch with that code, 0 when there is none.</summary>
    Public Function isBatchExist(ByVal code As String) As Integer
        Return Number("SELECT [BatchId] FROM [tblBatch] WHERE [BatchCode]=@p0", code)
    End Function

    ''' <summary>The ItemID of the item with that code, 0 when there is none.</summary>
    Public Function getItemID(ByVal code As String) As Integer
        Return Number("SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]=@p0", code)
    End Function

    ''' <summary>The stock balance as "0.00" text; no history gives "0.00".</summary>
    Public Function QOH(ByVal sql As String) As String
        Try
            Dim v As Object = Scalar(sql)
            If v Is Nothing OrElse IsDBNull(v) Then v = 0
            Return CDbl(v).ToString("0.00")
        Catch ex As Exception
            SqlServer.Report(ex, sql)
            Return "0.00"
        End Try
    End Function

    ''' <summary>A permission bit ('True'/'False' or 1/0) as a Boolean; no row or NULL is False.</summary>
    Public Function Action(ByVal sql As String) As Boolean
        Try
            Dim v As Object = Scalar(sql)
            If v Is Nothing OrElse IsDBNull(v) Then Return False
            Return CBool(v)
        Catch ex As Exception
            SqlServer.Report(ex, sql)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Statements separated by line breaks, run together in one transaction (mdlMain.Trans when one
    ''' is open). True when all of them ran and were committed.
    ''' </summary>
    Public Function SQLBulkQuery(ByVal sql As String) As Boolean
        SyncLock CnLock
            Return Bulk(sql)
        End SyncLock
    End Function

    Private Function Bulk(ByVal sql As String) As Boolean
        Dim c As MySqlConnection = Nothing
        Dim t As MySqlTransaction = Nothing
        Dim joined As Boolean
        Try
            c = Open()
            joined = (c Is cn AndAlso InTrans())
            t = If(joined, Trans, c.BeginTransaction())
            For Each s As String In SqlServer.Batch(sql)
                SqlServer.Exec(s, c, t)
            Next
            If Not joined Then t.Commit()
            Return True
        Catch ex As Exception
            SqlServer.Report(ex, sql)
            If t IsNot Nothing AndAlso Not joined Then
                Try
                    t.Rollback()
                Catch
                End Try
            End If
            Return False
        Finally
            If c IsNot Nothing Then Done(c)
        End Try
    End Function

    Public Function SQLSingleQuery(ByVal sql As String) As Boolean
        Try
            Run(sql)
            Return True
        Catch ex As Exception
            SqlServer.Report(ex, sql)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' An audit line in tblLog, written on its own connection outside mdlMain.Trans, so it stays
    ''' even when the save rolls back. flag True shows an error; it never throws.
    ''' </summary>
    Public Sub Log(ByVal action As String, ByVal text As String, ByVal flag As Boolean)
        Try
            Using c As MySqlConnection = SqlServer.Connect(If(DBName = "", DataBaseName, DBName))
                SqlServer.Exec("INSERT INTO [tblLog]([Action],[Details],[UserId],[LogDate]) VALUES (@p0,@p1,@p2,@p3)", c, Nothing, action, text, UserID, Now)
            End Using
        Catch ex As Exception
            If flag Then MsgBox(ex.Message, MsgBoxStyle.Exclamation) Else SqlServer.Report(ex, "tblLog")
        End Try
    End Sub

End Class
