' Stand-in for the INPS file check program that the INI's [ControlloFile] names: given an XML
' file, it says whether the file is well-formed XML. It checks nothing of the INPS rules. What it
' says goes to the console and to ControlloFile.log beside it.
Module ControlloFile

    Function Main(ByVal args As String()) As Integer
        If args.Length = 0 Then Return Say("Controllo file: nessun file indicato.", 2)
        Dim file As String = args(0).Replace("\"c, IO.Path.DirectorySeparatorChar)
        Try
            Dim doc As New System.Xml.XmlDocument()
            doc.Load(file)
            Return Say("Controllo file: " & file & " è un XML ben formato (radice " & doc.DocumentElement.Name & ").", 0)
        Catch ex As Exception
            Return Say("Controllo file: " & file & " non è un XML ben formato: " & ex.Message, 1)
        End Try
    End Function

    Function Say(ByVal message As String, ByVal result As Integer) As Integer
        Console.WriteLine(message)
        IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ControlloFile.log"), message & Environment.NewLine)
        Return result
    End Function

End Module
