' Sends bill and label text, and printer escape codes, to a printer by name through the CUPS
' spooler (`lp -d <printer> <file>`), since Windows' spooler DLL is not to be had here. Text goes
' through the queue's own text filter (a raw queue takes it as it is); escape codes go raw.
Public Class clsLinePrinter

    ''' <summary>
    ''' Prints the text file FilePath. True when lp accepted it.
    ''' </summary>
    Public Function BillPrint(ByVal Printer As String, ByVal FilePath As String) As Boolean
        Try
            ' The file is read here, so its path goes through the same mapping as the writer's.
            Return Send(Printer, System.IO.File.ReadAllBytes(FilePath), False)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends Data (escape codes, e.g. ESC p to open the cash drawer) one byte per character.
    ''' </summary>
    Public Function CashDrawer(ByVal Printer As String, ByVal Data As String) As Boolean
        Dim Bytes(Data.Length - 1) As Byte
        For i As Integer = 0 To Data.Length - 1
            Bytes(i) = CByte(AscW(Data(i)) And &HFF)
        Next
        Return Send(Printer, Bytes, True)
    End Function

    Private Function Send(ByVal Printer As String, ByVal Bytes As Byte(), ByVal Raw As Boolean) As Boolean
        Dim TempFile As String = System.IO.Path.GetTempFileName()
        Try
            System.IO.File.WriteAllBytes(TempFile, Bytes)
            Dim psi As New ProcessStartInfo("lp")
            psi.Arguments = "-d """ & Printer.Replace("""", "") & """ " & If(Raw, "-o raw ", "") & """" & TempFile & """"
            psi.UseShellExecute = False
            psi.CreateNoWindow = True
            psi.RedirectStandardOutput = True
            psi.RedirectStandardError = True
            Using p As Process = Process.Start(psi)
                p.StandardOutput.ReadToEnd()
                p.StandardError.ReadToEnd()
                p.WaitForExit()
                Return p.ExitCode = 0
            End Using
        Catch ex As Exception
            Return False
        Finally
            Try
                System.IO.File.Delete(TempFile)
            Catch ex As Exception
            End Try
        End Try
    End Function
End Class
