' The Jet behaviour that the jobs rest on, through the SQL the program itself sends. The OleDb
' types are the program's own (the stand-in), reached late-bound: the test project also sees
' Mono's of the same name.
Public Class JetTests
    Implements IDisposable

    Private Shared Function Jet(ByVal type As String, ByVal ParamArray arguments As Object()) As Object
        Return Activator.CreateInstance(GetType(FrmMenu).Assembly.GetType("System.Data.OleDb." & type), arguments)
    End Function

    Public Sub New()
        Ui.Reset()
        Ui.Run(Sub()
                   Forms.FrmMenu.ReadINI()
                   gLOBALI.CheckConnessione()
               End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Reset()
    End Sub

    Private Shared Function Command(ByVal sql As String, ByVal ParamArray values As Object()) As Object
        Dim cmd As Object = Jet("OleDbCommand", sql, gLOBALI.Cn_Domande)
        For Each v As Object In values
            cmd.Parameters.AddWithValue("@x", v)
        Next
        Return cmd
    End Function

    <Fact>
    Public Sub DateTextIsStoredAsADateAndOrdersAndFiltersByDate()
        Ui.Run(Sub()
                   ModQuery.INSERISCIDomanda("2021", "001", "UFF1", "1", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "ROSSI", "RSSMRA80A01H501U", "15/12/2020")
                   ModQuery.INSERISCIDomanda("2021", "001", "UFF1", "2", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "BIANCHI", "BNCLGU70B02F205X", "02/01/2021")
               End Sub)
        Dim latest As String = Ui.Run(Function()
                                          Dim r As Object = Command("select top 1 Num_Domanda, Data_Acquisizione from dati_domanda where anno = 2021 and cod_ufficio = ? order by Data_Acquisizione desc ", "UFF1").ExecuteReader()
                                          r.Read()
                                          Assert.IsType(Of Date)(r.Item("Data_Acquisizione"))
                                          Return r.Item("Num_Domanda") & " " & CStr(r.Item("Data_Acquisizione"))
                                      End Function)
        Assert.Equal("2 02/01/2021", latest)
        Dim found As Integer = Ui.Run(Function()
                                          Dim t As New DataTable()
                                          Jet("OleDbDataAdapter", "select * from dati_domanda d where d.anno = 2021 and ( d.Data_Acquisizione between  #01/12/2020# and #31/12/2020# ) ", gLOBALI.Cn_Domande).Fill(t)
                                          Return t.Rows.Count
                                      End Function)
        Assert.Equal(1, found)
    End Sub

    <Fact>
    Public Sub ParametersBindByPositionWhateverTheirNames()
        Ui.Run(Sub()
                   ModQuery.INSERISCISoggetto("2021", "001", "UFF1", "1", Nothing, "RSSMRA80A01H501U", "R0", "ROSSI", "MARIO", "01/01/1980", "", "M", "RM", Nothing, Nothing, Nothing, Nothing, Nothing, "1", "15/12/2020")
                   Dim cmd As Object = Command("select Cognome, Nome from dati_soggetto where anno = @anno and Cod_Patronato = @Cod_Patronato and Cod_Ufficio = @cod_ufficio  and Num_Pratica = @Num_pratica ")
                   cmd.Parameters.AddWithValue("@zz", 2021)
                   cmd.Parameters.AddWithValue("@yy", "001")
                   cmd.Parameters.AddWithValue("@Cod_Ufficio ", "UFF1")
                   cmd.Parameters.AddWithValue("?", "1")
                   Dim r As Object = cmd.ExecuteReader()
                   Assert.True(r.Read())
                   Assert.Equal("MARIO", r.Item("Nome"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TextComparesWithoutCaseAndUcaseWorks()
        Ui.Run(Sub()
                   Command("insert into dati_patronato (cod_patronato, cod_ufficio, nome_patrass, data_acquisizione) values (?, ?, ?, ?)", "001", "UFF1", "PATRONATO INCA", Date.Now.ToString).ExecuteNonQuery()
                   Assert.Equal(1, CInt(Command("select count(*) from dati_patronato where ucase(cod_ufficio) = @cod_ufficio", "UFF1").ExecuteScalar()))
                   Assert.Equal(1, CInt(Command("select count(*) from dati_patronato where cod_ufficio = ?", "uff1").ExecuteScalar()))
                   Assert.Equal(0, CInt(Command("select count(*) from dati_patronato where cod_ufficio = ?", "UFF2").ExecuteScalar()))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteStarAndTheJoinDeleteRemoveOnlyTheirRows()
        Ui.Run(Sub()
                   For Each n As String In {"1", "2"}
                       Command("insert into Dati_SoggettoSurroga (ID_SoggettoSurroga, Anno, Cod_Patronato, Cod_Ufficio, Num_Domanda, Tipologia_soggetto, Cognome) values (?, ?, ?, ?, ?, ?, ?)", CInt(n), "2021", "001", "UFF1", n, "I0", "VERDI").ExecuteNonQuery()
                       Command("insert into Surroga_B (Anno, Cod_Patronato, Cod_Ufficio, Numero_Pratica, IdSoggettoSurroga, Data) values (?, ?, ?, ?, ?, ?)", "2021", "001", "UFF1", n, CInt(n), "10/05/2021").ExecuteNonQuery()
                   Next
                   Command("DELETE Surroga_B.* FROM Surroga_B INNER JOIN  Dati_SoggettoSurroga ON Surroga_B.IdSoggettoSurroga =  Dati_SoggettoSurroga.ID_SoggettoSurroga where Surroga_B.Anno = '2021' AND Surroga_B.Cod_Patronato = '001' AND Surroga_B.Cod_Ufficio = 'UFF1' AND Surroga_B.Numero_Pratica = '1'").ExecuteNonQuery()
                   Command("delete * from Dati_SoggettoSurroga where Num_Domanda = ?", "2").ExecuteNonQuery()
               End Sub)
        Assert.Equal("2", Ui.Rows("select Numero_Pratica from Surroga_B").Rows(0)(0))
        Assert.Equal(1, Ui.Rows("select * from Surroga_B").Rows.Count)
        Assert.Equal("1", Ui.Rows("select Num_Domanda from Dati_SoggettoSurroga").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub YesNoReadsBackAsBooleanAndAnOpenReaderBlocksNothing()
        Ui.Run(Sub()
                   Command("insert into Surroga_A (Anno, Cod_Patronato, Cod_Ufficio, Numero_Domanda, Is_Identificato, Is_Assicurato) values (?, ?, ?, ?, ?, ?)", 2021, "001", "UFF1", "1", True, False).ExecuteNonQuery()
                   Dim r As Object = Command("select * from Surroga_A").ExecuteReader()
                   r.Read()
                   Command("update Surroga_A set Ora = ? where Numero_Domanda = ?", "10:30", "1").ExecuteNonQuery()
                   Assert.Equal("True", CStr(r.Item("Is_Identificato")))
                   Assert.Equal(False, r.Item("Is_Assicurato"))
                   Assert.IsType(Of Integer)(r.Item("Anno"))
               End Sub)
        Assert.Equal("10:30", Ui.Rows("select Ora from Surroga_A").Rows(0)(0))
    End Sub

End Class
