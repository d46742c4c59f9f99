' Stand-in for the database realignment program that the INI's [Riallineamento] names: the real
' one updates the lookup tables from INPS; this one only says that it was started, on the console
' and in Riallineamento.log beside it.
Module Riallineamento

    Sub Main()
        Dim message As String = "Riallineamento DB: programma sostitutivo avviato, nessun aggiornamento eseguito."
        Console.WriteLine(message)
        IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Riallineamento.log"), message & Environment.NewLine)
    End Sub

End Module
