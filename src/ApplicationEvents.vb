Namespace My

    ''' <summary>
    ''' The start: the server (StartUp), the company and login, the globals, the database update.
    ''' Cancelling the login, or a company that cannot be opened, ends the program before frmMain.
    ''' </summary>
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            mdlStartUp.StartUp()
            Using Login As New frmLogin
                If Login.ShowDialog() <> DialogResult.OK Then
                    e.Cancel = True
                    Exit Sub
                End If
                Try
                    LoadGlobals(Login.User)
                    UpdateDB(False, "", True)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    e.Cancel = True
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Runs after frmMain has closed; AutoBackup itself skips the DEMO company.
        ''' </summary>
        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            If GAutoBackup Then AutoBackup()
        End Sub

    End Class

End Namespace
