''' <summary>
''' The TS Live server's RSTLive database. Here it is a database on the same server (DataSource).
''' Used from a background worker, so it shows nothing: failures give 0 or an empty table.
''' </summary>
Public Class clsLive

    Public Function GetDataTable(ByVal sql As String) As DataTable
        Try
            Using c As MySqlConnection = SqlServer.Connect("RSTLive")
                Return SqlServer.Query(sql, c, Nothing)
            End Using
        Catch ex As Exception
            SqlServer.Report(ex, sql)
            Return New DataTable()
        End Try
    End Function

    ''' <summary>Rows affected, 0 on failure; values are bound as @p0, @p1, ...</summary>
    Public Function ExecuteQuery(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Try
            Using c As MySqlConnection = SqlServer.Connect("RSTLive")
                Return SqlServer.Exec(sql, c, Nothing, values)
            End Using
        Catch ex As Exception
            SqlServer.Report(ex, sql)
            Return 0
        End Try
    End Function

End Class
