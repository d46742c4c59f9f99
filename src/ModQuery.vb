''' <summary>
''' Turns loosely typed values into database parameters and writes them, one row per call, into four
''' tables over the shared connection gLOBALI.Cn_Domande. Each insert method builds an OleDb insert
''' command, passes every argument through getValue, binds the results in placeholder order and runs
''' ExecuteNonQuery. getValue trims text, maps Nothing, blank text and unlisted types to DBNull,
''' keeps numeric and Boolean values and caps dates at the end of 2049. No insert passes getValue a
''' default, so blanks reach the database as NULL. Each insert returns True on success; otherwise it
''' shows the error in a message box and returns Nothing, so no exception escapes to the caller. The
''' connection is used as found and must be open before any insert is called.
''' </summary>
Module ModQuery

    ''' <summary>
    ''' Maps one raw value to what the insert methods bind: blank becomes Vdefault or DBNull, text
    ''' is trimmed, listed numeric and Boolean values pass unchanged, and dates are capped. The
    ''' parameters have no type, so every test on field is late bound and the result is an Object.
    ''' </summary>
    Public Function getValue(ByVal field, Optional ByVal Vdefault = Nothing)
        '-----------------------------------------------------------------------------------
        ' estrazione contenuto da datareader gestendo dei valori di default
        '-----------------------------------------------------------------------------------

        '--- gestione campo nullo
        If field Is Nothing Then
            ' Vdefault is not consulted here: a Nothing field always gives DBNull, even when a
            ' default is supplied.
            Return DBNull.Value
        End If

        '--- gestione campo stringa
        Select Case field.GetType().Name
            ' The cases compare Type.Name, the short type name such as "String" or "Int32", rather
            ' than the Type itself.
            Case GetType(System.String).Name
                ' Whitespace counts as empty: for "   " Trim gives "", so the result is Vdefault,
                ' or DBNull when no default was given.
                If field.Trim() = "" Then
                    If Not Vdefault Is Nothing Then
                        Return Vdefault
                    Else
                        Return DBNull.Value
                    End If
                Else
                    ' Non-blank text comes back trimmed, so "  ABC " becomes "ABC"; Vdefault plays
                    ' no part for such text.
                    Return field.Trim
                End If


            Case GetType(System.Int32).Name, GetType(System.Int64).Name, _
               GetType(System.Boolean).Name, GetType(System.Double).Name, _
               GetType(System.Decimal).Name, GetType(System.Int16).Name, _
               GetType(System.Single).Name, GetType(System.Byte).Name
                ' Values of these types are returned unchanged, zero and False included, so unlike
                ' blank text they are never replaced by Vdefault or DBNull.
                Return field
            Case GetType(System.DateTime).Name
                ' Option Strict is off, so this late-bound test compares against the default
                ' DateTime, midnight of 1 January in year 1, and that value is written as DBNull.
                If field = Nothing Then
                    Return DBNull.Value
                Else
                    'gestione errore data
                    If field > New DateTime(2049, 12, 31, 23, 59, 0) Then
                        ' Later dates are capped: 15 March 2050 becomes 31 December 2049 23:59:00,
                        ' and so does 23:59:30 on that last day; exactly 23:59:00 is not greater
                        ' and passes through unchanged.
                        Return New DateTime(2049, 12, 31, 23, 59, 0)
                    Else
                        Return field
                    End If
                End If
            Case GetType(System.DateTime).Name
                If field = Nothing Then
                    Return DBNull.Value
                Else
                    Return field
                End If
            ' Any type not listed above is never stored as given. It becomes Vdefault, or DBNull
            ' when there is none.
            Case Else
                ' A DBNull input also lands here, since its type name is "DBNull", so it stays
                ' DBNull unless a default is given.
                If Not Vdefault Is Nothing Then
                    Return Vdefault
                Else
                    Return DBNull.Value
                End If

        End Select
    End Function

    ''' <summary>
    ''' Inserts one Dati_Domanda row from the year, office and applicant values, each cleaned by
    ''' getValue before binding.
    ''' </summary>
    Public Function INSERISCIDomanda(ByVal anno, ByVal Cod_PatrAss, ByVal Cod_Ufficio, ByVal Num_Domanda, _
                                            ByVal Cod_Sede_INPS, ByVal Accertamento_InvCiv, ByVal Accertamento_CiecoCiv, _
                                            ByVal Accertamento_SordoCiv, ByVal Accertamento_Handicap, ByVal Accertamento_CollocMirato, _
                                            ByVal Flag_Ric_Agg, ByVal Cognome_Richiedente, _
                                            ByVal CF_Richiedente, ByVal Data_Acquisizione)
        ' Any failure from here on, whether in parsing, binding or executing, is caught below, so
        ' the caller sees no exception.
        Try
            '--- costruzione del comando
            Dim cmd As New OleDb.OleDbCommand

            ' OleDb binds parameters by position, not by name, so the order of the Add calls below
            ' must follow the order of these placeholders.
            cmd.CommandText = "insert into Dati_Domanda " & _
                            "   (anno,  Cod_PatrAss,  Cod_Ufficio,  Num_Domanda,  Cognome_Richiedente,  CF_Richiedente,  Data_Acquisizione )  values " & _
                            "(@anno, @Cod_PatrAss, @Cod_Ufficio, @Num_Domanda, @Cognome_Richiedente, @CF_Richiedente, @Data_Acquisizione) "

            ' The shared connection is neither opened nor closed here; it must already be open, or
            ' ExecuteNonQuery throws and the Catch reports it.
            cmd.Connection = gLOBALI.Cn_Domande

            cmd.Parameters.Clear()
            ' The year is forced to Integer: getValue trims " 2023 " to "2023", which parses to
            ' 2023, while blank or non-numeric input makes the conversion throw, so no row is
            ' written.
            cmd.Parameters.AddWithValue("@anno", Integer.Parse(getValue(anno)))
            ' Unlike the year, the remaining values are bound with whatever type getValue returns,
            ' so blank text is stored as NULL.
            cmd.Parameters.AddWithValue("@Cod_PatrAss", getValue(Cod_PatrAss))
            cmd.Parameters.AddWithValue("@Cod_Ufficio", getValue(Cod_Ufficio))
            cmd.Parameters.AddWithValue("@Num_Domanda", getValue(Num_Domanda))
            cmd.Parameters.AddWithValue("@Cognome_Richiedente", getValue(Cognome_Richiedente))
            cmd.Parameters.AddWithValue("@CF_Richiedente", getValue(CF_Richiedente))
            cmd.Parameters.AddWithValue("@Data_Acquisizione", getValue(Data_Acquisizione))


            '--- esecuzione comando
            cmd.ExecuteNonQuery()
            ' True is returned only after ExecuteNonQuery completes without an exception; the
            ' number of rows affected is not checked.
            Return True


        Catch ex As Exception
            '--- gestione errori
            MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
            ' Success returns True and failure returns Nothing, after the message box.
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Inserts one dati_soggetto row of twenty columns, binding every argument through getValue in
    ''' the order of the column list.
    ''' </summary>
    Public Function INSERISCISoggetto(ByVal Anno, _
                                            ByVal Cod_Patronato, _
                                            ByVal Cod_Ufficio, _
                                            ByVal Num_Pratica, _
                                            ByVal Progressivo, _
                                            ByVal Codice_Fiscale, _
                                            ByVal Tipologia_soggetto, _
                                            ByVal Cognome, _
                                            ByVal Nome, _
                                            ByVal Data_Nascita, _
                                            ByVal Secondo_Cognome, _
                                            ByVal Sesso, _
                                            ByVal Cod_Prov_Nasc, _
                                            ByVal Cod_Fisco_Comune, _
                                            ByVal Cod_Prov_Residenza, _
                                            ByVal Via, _
                                            ByVal Civico, _
                                            ByVal CAP, _
                                            ByVal Stato_Civile, _
                                            ByVal Data_Acquisizione)
        Try
            '--- costruzione del comando
            Dim cmd As New OleDb.OleDbCommand

            ' Some placeholder names differ from the names given to Add, such as "@Anno" and
            ' "@anno"; with positional binding only the order matters.
            cmd.CommandText = "insert into dati_soggetto " & _
                                " (Anno,Cod_Patronato,Cod_Ufficio,Num_Pratica,Progressivo,Codice_Fiscale,Tipologia_soggetto,Cognome," & _
                                "Nome,Data_Nascita,Secondo_Cognome,Sesso,Cod_Prov_Nasc,Cod_Fisco_Comune,Cod_Prov_Residenza,Via,Civico,CAP,Stato_Civile,Data_Acquisizione )" & _
                                " values (@Anno,@Cod_Patronato,@Cod_Ufficio,@Num_Pratica,@Progressivo,@Codice_Fiscale,@Tipologia_soggetto,@Cognome,@Nome,@Data_Nascita,@Secondo_Cognome," & _
                                "@Sesso,@Cod_Prov_Nasc,@Cod_Fisco_Comune,@Cod_Prov_Residenza,@Via,@Civico,@CAP,@Stato_Civile,@Data_Acquisizione )"

            ' The same open-connection requirement holds as in the other inserts.
            cmd.Connection = gLOBALI.Cn_Domande

            ' Add with a name and a value creates the parameter from that value, so its type
            ' follows what getValue returned, DBNull included.
            cmd.Parameters.Add("@anno", (getValue(Anno)))
            cmd.Parameters.Add("@Cod_Patronato", (getValue(Cod_Patronato)))
            cmd.Parameters.Add("@Cod_Ufficio", (getValue(Cod_Ufficio)))
            cmd.Parameters.Add("@Num_Pratica ", (getValue(Num_Pratica)))
            cmd.Parameters.Add("@Progressivo", (getValue(Progressivo)))
            cmd.Parameters.Add("@Codice_Fiscale", (getValue(Codice_Fiscale)))
            cmd.Parameters.Add("@Tipologia_soggetto", (getValue(Tipologia_soggetto)))
            cmd.Parameters.Add("@Cognome", (getValue(Cognome)))
            cmd.Parameters.Add("@Nome", (getValue(Nome)))
            ' A birth date passed as a DateTime goes through the same 2049 cap in getValue as
            ' Data_Acquisizione.
            cmd.Parameters.Add("@Data_Nascita", (getValue(Data_Nascita)))
            cmd.Parameters.Add("@Secondo_Cognome", (getValue(Secondo_Cognome)))
            cmd.Parameters.Add("@Sesso", (getValue(Sesso)))
            cmd.Parameters.Add("@Cod_Prov_Nasc", (getValue(Cod_Prov_Nasc)))
            cmd.Parameters.Add("@Cod_Fisco_Comune", (getValue(Cod_Fisco_Comune)))
            cmd.Parameters.Add("@Cod_Prov_Residenza", (getValue(Cod_Prov_Residenza)))
            cmd.Parameters.Add("@Via", (getValue(Via)))
            cmd.Parameters.Add("@Civico", (getValue(Civico)))
            cmd.Parameters.Add("@CAP", (getValue(CAP)))
            cmd.Parameters.Add("@Stato_Civile", (getValue(Stato_Civile)))
            ' Twenty values go in for twenty placeholders; adding a column means adding both the
            ' placeholder and the Add call at the same position.
            cmd.Parameters.Add("@Data_Acquisizione", (getValue(Data_Acquisizione)))

            '--- esecuzione comando
            cmd.ExecuteNonQuery()
            Return True


        Catch ex As Exception
            '--- gestione errori
            MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
            Return Nothing

        End Try
    End Function


    ''' <summary>
    ''' Inserts the applicant's declaration.
    ''' </summary>
    Public Function INSERISCIDichiarazione(ByVal anno, _
                                           ByVal Cod_PatrAss, _
                                           ByVal Cod_Ufficio, _
                                           ByVal Num_Domanda, _
                                           ByVal Flag_Cittadinanza, _
                                           ByVal Num_Permesso, _
                                           ByVal Data_Val_Permesso, _
                                           ByVal Num_Carta, _
                                           ByVal Data_Val_Carta, _
                                           ByVal Professione, _
                                           ByVal Data_Acquisizione, _
                                            ByVal email, _
                                            ByVal Num_Tel_Fisso, _
                                            ByVal Num_Tel_Cell, _
                                            ByVal Data_Iscr_Anagrafe, _
                                            ByVal Des_Comune_Iscr_Anag, _
                                            ByVal Consenso, _
                                           ByVal Nominativo1, _
                                           ByVal Nominativo2, _
                                            ByVal Data_Ric_Rinnovo)
        ' Each call writes a single row; a duplicate is refused only if the database itself
        ' refuses it, and in that case the Catch reports the error.
        Try
            '--- costruzione del comando
            Dim cmd As New OleDb.OleDbCommand

            ' The statement joins its pieces with both + and &; with string literals both
            ' concatenate, so the text forms one continuous statement.
            cmd.CommandText = "insert into dati_dichiarazione " & _
                                "(anno, Cod_PatrAss, Cod_Ufficio, Num_Domanda,Flag_Cittadinanza, Num_Permesso,Data_Val_Permesso, " + _
                                "Num_Carta, Data_Val_Carta, Professione, Data_Acquisizione, Email, Num_Tel_Fisso, Num_Tel_Cell , Data_Iscr_Anagrafe, Des_Comune_Iscr_Anag, Consenso, Nominativo1, Nominativo2, Data_Ric_Rinnovo)" & _
                                " values (@anno, @Cod_PatrAss, @Cod_Ufficio, @Num_Domanda, @Flag_Cittadinanza,  @Num_Permesso, " + _
                                "@Data_Val_Permesso, @Num_Carta, @Data_Val_Carta, @Professione, " & _
                                "@Data_Acquisizione,@Email, @Num_Tel_Fisso, @Num_Tel_Cell, @Data_Iscr_Anagrafe, @Des_Comune_Iscr_Anag, @Consenso, @Nominativo1, @Nominativo2, @Data_Ric_Rinnovo)"

            ' The command runs on the shared connection, which must already be open.
            cmd.Connection = gLOBALI.Cn_Domande

            cmd.Parameters.Clear()

            ' Twenty parameters must match the twenty placeholders one for one. Email sits
            ' between Data_Acquisizione and Num_Tel_Fisso in both lists.
            cmd.Parameters.AddWithValue("@anno", (getValue(anno)))
            cmd.Parameters.AddWithValue("@Cod_PatrAss", (getValue(Cod_PatrAss)))
            cmd.Parameters.AddWithValue("@Cod_Ufficio", (getValue(Cod_Ufficio)))
            cmd.Parameters.AddWithValue("@Num_Domanda", (getValue(Num_Domanda)))
            ' Flags such as this one and Consenso also pass through getValue: a Boolean is bound
            ' unchanged, and a blank string becomes NULL.
            cmd.Parameters.AddWithValue("@Flag_Cittadinanza", (getValue(Flag_Cittadinanza)))
            cmd.Parameters.AddWithValue("@Num_Permesso", (getValue(Num_Permesso)))
            cmd.Parameters.AddWithValue("@Data_Val_Permesso", (getValue(Data_Val_Permesso)))
            cmd.Parameters.AddWithValue("@Num_Carta", (getValue(Num_Carta)))
            cmd.Parameters.AddWithValue("@Data_Val_Carta", (getValue(Data_Val_Carta)))
            cmd.Parameters.AddWithValue("@Professione", (getValue(Professione)))
            cmd.Parameters.AddWithValue("@Data_Acquisizione", (getValue(Data_Acquisizione)))
            cmd.Parameters.AddWithValue("@Email", (getValue(email)))
            cmd.Parameters.AddWithValue("@Num_Tel_Fisso", (getValue(Num_Tel_Fisso)))
            cmd.Parameters.AddWithValue("@Num_Tel_Cell", (getValue(Num_Tel_Cell)))
            cmd.Parameters.AddWithValue("@Data_Iscr_Anagrafe", (getValue(Data_Iscr_Anagrafe)))
            cmd.Parameters.AddWithValue("@Des_Comune_Iscr_Anag", (getValue(Des_Comune_Iscr_Anag)))
            cmd.Parameters.AddWithValue("@Consenso", (getValue(Consenso)))
            cmd.Parameters.AddWithValue("@Nominativo1", (getValue(Nominativo1)))
            cmd.Parameters.AddWithValue("@Nominativo2", (getValue(Nominativo2)))
            cmd.Parameters.AddWithValue("@Data_Ric_Rinnovo", (getValue(Data_Ric_Rinnovo)))
            '--- esecuzione comando
            cmd.ExecuteNonQuery()
            ' This is reached only when ExecuteNonQuery returns; the message box path below is the
            ' only other exit.
            Return True


        Catch ex As Exception
            '--- gestione errori
            MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
            Return Nothing

        End Try
    End Function

    ''' <summary>
    ''' Inserts one dati_visita row: the four key values followed by twelve slot values, paired as
    ''' _mattina then _pomeriggio for each of the six prefixes.
    ''' </summary>
    Public Function INSERISCIDatiVisita(ByVal anno, _
                                           ByVal Cod_PatrAss, _
                                           ByVal Cod_Ufficio, _
                                           ByVal Num_Domanda, _
                                           ByVal LU_mattina, _
                                           ByVal LU_pomeriggio, _
                                           ByVal MA_mattina, _
                                           ByVal MA_pomeriggio, _
                                           ByVal ME_mattina, _
                                           ByVal ME_pomeriggio, _
                                           ByVal GI_mattina, _
                                           ByVal GI_pomeriggio, _
                                           ByVal VE_mattina, _
                                           ByVal VE_pomeriggio, _
                                           ByVal SA_mattina, _
                                           ByVal SA_pomeriggio)
        Try
            '--- costruzione del comando
            Dim cmd As New OleDb.OleDbCommand

            ' Placeholders are bound by position, so the sixteen Add calls below must keep this
            ' exact order.
            cmd.CommandText = "insert into dati_visita " & _
                                "(anno, Cod_PatrAss, Cod_Ufficio, Num_Domanda,LU_mattina, LU_pomeriggio,MA_mattina, MA_pomeriggio, ME_mattina, ME_pomeriggio, GI_mattina, GI_pomeriggio,VE_mattina,VE_pomeriggio,SA_mattina,SA_pomeriggio )" & _
                                " values " & _
                                "(@anno, @Cod_PatrAss, @Cod_Ufficio, @Num_Domanda,@LU_mattina, @LU_pomeriggio,@MA_mattina, @MA_pomeriggio, @ME_mattina, @ME_pomeriggio, @GI_mattina, @GI_pomeriggio, @VE_mattina, @VE_pomeriggio, @SA_mattina, @SA_pomeriggio )"

            cmd.Parameters.Clear()

            ' The command runs on the shared connection, which must already be open before the
            ' call.
            cmd.Connection = gLOBALI.Cn_Domande

            ' A slot the caller leaves blank is stored as NULL, while a False or 0 is stored as
            ' given, since getValue turns blank text and Nothing into NULL but keeps Boolean and
            ' numeric values.
            cmd.Parameters.AddWithValue("@anno", (getValue(anno)))
            cmd.Parameters.AddWithValue("@Cod_PatrAss", (getValue(Cod_PatrAss)))
            cmd.Parameters.AddWithValue("@Cod_Ufficio", (getValue(Cod_Ufficio)))
            cmd.Parameters.AddWithValue("@Num_Domanda", (getValue(Num_Domanda)))
            cmd.Parameters.AddWithValue("@LU_mattina", (getValue(LU_mattina)))
            cmd.Parameters.AddWithValue("@LU_pomeriggio", (getValue(LU_pomeriggio)))
            cmd.Parameters.AddWithValue("@MA_mattina", (getValue(MA_mattina)))
            cmd.Parameters.AddWithValue("@MA_pomeriggio", (getValue(MA_pomeriggio)))
            cmd.Parameters.AddWithValue("@ME_mattina", (getValue(ME_mattina)))
            cmd.Parameters.AddWithValue("@ME_pomeriggio", (getValue(ME_pomeriggio)))
            cmd.Parameters.AddWithValue("@GI_mattina", (getValue(GI_mattina)))
            cmd.Parameters.AddWithValue("@GI_pomeriggio", (getValue(GI_pomeriggio)))
            cmd.Parameters.AddWithValue("@VE_mattina", (getValue(VE_mattina)))
            cmd.Parameters.AddWithValue("@VE_pomeriggio", (getValue(VE_pomeriggio)))
            cmd.Parameters.AddWithValue("@SA_mattina", (getValue(SA_mattina)))
            ' Sixteen values match sixteen placeholders; a new column needs a placeholder and an
            ' Add call at the same position.
            cmd.Parameters.AddWithValue("@SA_pomeriggio", (getValue(SA_pomeriggio)))


            '--- esecuzione comando
            cmd.ExecuteNonQuery()
            ' This is reached only when the insert ran without an exception; any failure goes to
            ' the message box and returns Nothing instead.
            Return True

        Catch ex As Exception
            '--- gestione errori
            MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
            Return Nothing

        End Try
    End Function
End Module
