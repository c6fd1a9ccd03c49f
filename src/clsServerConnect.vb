''' <summary>
''' The database server itself, with no default database: RESTORE, BACKUP, ALTER and DROP DATABASE,
''' sys.databases, and SQL that names its tables in full ([db].[dbo].[tbl]). Each call runs on a
''' connection of its own, through SqlServer (stubs/SqlServer.vb). Failures do not throw: they give
''' 0, False or an empty table.
''' </summary>
Public Class clsServerConnect

    ''' <summary>Fails when the server can't be reached.</summary>
    Public Sub New()
        SqlServer.Connect("").Dispose()
    End Sub

    ''' <summary>Rows affected; 0 on failure (a statement other than INSERT/UPDATE/DELETE that runs gives at least 1).</summary>
    Public Function ExecuteQuery(ByVal sql As String) As Integer
        Try
            Using c As MySqlConnection = SqlServer.Connect("")
                Return SqlServer.Exec(sql, c, Nothing)
            End Using
        Catch ex As Exception
            SqlServer.Report(ex, sql)
            Return 0
        End Try
    End Function

    ''' <summary>True when the statement ran; flag True shows the error.</summary>
    Public Function Execute(ByVal sql As String, ByVal flag As Boolean) As Boolean
        Try
            Using c As MySqlConnection = SqlServer.Connect("")
                SqlServer.Exec(sql, c, Nothing)
            End Using
            Return True
        Catch ex As Exception
            If flag Then MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
    End Function

    Public Function GetDataTable(ByVal sql As String) As DataTable
        Try
            Using c As MySqlConnection = SqlServer.Connect("")
                Return SqlServer.Query(sql, c, Nothing)
            End Using
        Catch ex As Exception
            SqlServer.Report(ex, sql)
            Return New DataTable()
        End Try
    End Function

    ''' <summary>Nothing stays open between calls.</summary>
    Public Sub CloseConnection()
    End Sub

End Class
