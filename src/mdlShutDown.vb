''' <summary>
''' Backs up the current company's SQL Server database to a timestamped .BAK file in a month folder
''' under the auto-backup path, creating that folder first. The DEMO company is skipped, and any
''' failure, including a failed backup query, is swallowed without notice.
''' </summary>
Module mdlShutDown

    Public Sub AutoBackup()
        Try
            If GCompanyCode = "DEMO" Then Exit Sub
            Dim AutoBackupFolder = Now.ToString("MMM-yyyy")
            Dim AutoDBFileName = GCompanyCode & "_" & Now.ToString("dd-MMM-yyyy HH-mm-ss") & ".BAK"
            Dim FullPath = GAutoBackupPath & "\" & GCompanyCode & "\" & AutoBackupFolder & "\" & AutoDBFileName
            If Not IO.Directory.Exists(GAutoBackupPath & "\" & GCompanyCode & "\" & AutoBackupFolder) Then IO.Directory.CreateDirectory(GAutoBackupPath & "\" & GCompanyCode & "\" & AutoBackupFolder)
            Dim cn = New clsdbConnect("")
            cn.ExecuteQuery("BACKUP DATABASE RALVOVAN" & GCompanyCode & " TO DISK = '" & FullPath.Replace("'", "''") & "'")
            Application.DoEvents()
            cn.CloseConnection()
        Catch ex As Exception

        End Try
    End Sub

End Module
