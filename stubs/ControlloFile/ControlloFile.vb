' Stand-in for the INPS file check program that the INI's [ControlloFile] names: given an XML
' file, it says whether the file is well-formed XML. It checks nothing of the INPS rules.
Module ControlloFile

    Function Main(ByVal args As String()) As Integer
        If args.Length = 0 Then
            Console.WriteLine("Controllo file: nessun file indicato.")
            Return 2
        End If
        Dim file As String = args(0).Replace("\"c, IO.Path.DirectorySeparatorChar)
        Try
            Dim doc As New System.Xml.XmlDocument()
            doc.Load(file)
            Console.WriteLine("Controllo file: " & file & " è un XML ben formato (radice " & doc.DocumentElement.Name & ").")
            Return 0
        Catch ex As Exception
            Console.WriteLine("Controllo file: " & file & " non è un XML ben formato: " & ex.Message)
            Return 1
        End Try
    End Function

End Module
