' Stand-in for the Windows shell's COM object "Shell.Application": CreateObject finds this class by
' its ProgId, as there is no COM here. Open hands the address or file to the desktop's opener
' (xdg-open) and says what it opened.
<System.Runtime.InteropServices.ProgId("Shell.Application")>
Public Class ShellApplication

    Public Sub open(ByVal target As Object)
        Dim what As String = CStr(target)
        If Not what.Contains("://") Then what = what.Replace("\"c, IO.Path.DirectorySeparatorChar)
        Console.WriteLine("Shell.Application: apertura di " & what)
        Try
            Process.Start("xdg-open", """" & what & """")
        Catch ex As Exception
            Console.WriteLine("Shell.Application: nessun programma per aprire " & what & " (" & ex.Message & ")")
        End Try
    End Sub

End Class
