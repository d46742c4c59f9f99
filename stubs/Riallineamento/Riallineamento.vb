' Stand-in for the database realignment program that the INI's [Riallineamento] names: the real
' one updates the lookup tables from INPS; this one only says that it was started.
Module Riallineamento

    Sub Main()
        Console.WriteLine("Riallineamento DB: programma sostitutivo avviato, nessun aggiornamento eseguito.")
    End Sub

End Module
