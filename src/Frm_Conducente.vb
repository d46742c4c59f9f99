''' <summary>
''' Edits the responsible driver for the application identified by the global year, patronato,
''' office and number. The data lives in three places: a D0 row in Dati_SoggettoSurroga, an
''' Assicurazione row, and the vehicle, plate, owner and link columns of the matching Surroga_A row.
''' On load the province combo is bound, CaricaDati fills the controls from the three tables and
''' stores the linked ids in fields, and InitForm enables or locks the controls by flow mode. The
''' province, city and CAP combos are chained through their SelectedIndexChanged handlers, and the
''' Inibisci flag stops rebinding done in code from cascading. Saving inserts new rows when no
''' subject is linked and updates the linked rows otherwise; cancelling clears the link and deletes
''' the subject and insurance rows.
''' </summary>
Public Class Frm_Conducente

    ''' <summary>
    ''' Guard raised while combos are rebound or reset in code. Both combo handlers do nothing while
    ''' it is True, so binding a DataSource or setting SelectedIndex = -1 does not load the next
    ''' level of the chain.
    ''' </summary>
    Private Inibisci As Boolean = False
    ''' <summary>
    ''' Set to True by CaricaDati when a D0 subject row exists for this application and never reset
    ''' to False. Together with idSurr it decides whether btnSalva_Click updates or inserts.
    ''' </summary>
    Private SoggettoSurroga As Boolean = False
    ''' <summary>
    ''' Subject id read from Surroga_A.IdConducente_Responsabile. It stays 0 until CaricaDati finds
    ''' a non-null value, and while it is 0 btnSalva_Click takes the insert path even when
    ''' SoggettoSurroga is True.
    ''' </summary>
    Private idSurr As Integer
    ''' <summary>
    ''' Linked Assicurazione id taken from Surroga_A. A value of 0 makes CaricaDati skip the
    ''' insurance query and ModificaConducente skip ModificaAssicurazione. btnCancella_Click deletes
    ''' the insurance row by this value.
    ''' </summary>
    Private IdKeyAssResponsabile As Integer = 0

    ''' <summary>
    ''' Order matters here. The province list is bound under Inibisci so its selection change does
    ''' nothing, and the selection is cleared. Only then does CaricaDati set the saved values with
    ''' the flag down, so the province, city and CAP handlers cascade. InitForm runs last because
    ''' the province handler enables the city combo while loading, and a later Consultazione setup
    ''' must be able to disable it again.
    ''' </summary>
    Private Sub Frm_Conducente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Inibisci = True
        Dim Da_Prov As OleDb.OleDbDataAdapter
        Dim Dt_Prov As DataTable
        Da_Prov = New OleDb.OleDbDataAdapter("SELECT Descrizione,Codice " & _
                                                "FROM Province ORDER BY Descrizione", Cn_Decod)
        Dt_Prov = New DataTable
        Da_Prov.Fill(Dt_Prov)
        cboProConducente.DataSource = Dt_Prov
        cboProConducente.ValueMember = "Codice"
        cboProConducente.DisplayMember = "Descrizione"
        Da_Prov.Dispose()
        ' Binding a list selects its first row, so the selection is cleared and no province
        ' appears chosen until CaricaDati or the user picks one.
        cboProConducente.SelectedIndex = -1
        Inibisci = False
        CaricaDati()
        Call InitForm()
    End Sub

    'Aggiunge i parametri che identificano la domanda corrente (Anno, Patronato, Ufficio, Numero domanda)
    Private Sub AggiungiParametriDomanda(ByVal cmd As OleDb.OleDbCommand, ByVal AnnoNumerico As Boolean)
        ' OleDb binds parameters by position, not by name, so callers must add these four after
        ' any SET parameters and in the WHERE order Anno, Cod_Patronato, Cod_Ufficio, number.
        ' Callers pass True for Surroga_A, where CInt requires Glob_AnnoCorrente to convert to an
        ' integer, and False for Dati_SoggettoSurroga, where the text value is sent.
        If AnnoNumerico Then
            cmd.Parameters.AddWithValue("@Anno", CInt(Glob_AnnoCorrente))
        Else
            ' If(x, "") substitutes an empty string when a global is Nothing, so every parameter
            ' receives a value instead of Nothing.
            cmd.Parameters.AddWithValue("@Anno", If(Glob_AnnoCorrente, ""))
        End If
        cmd.Parameters.AddWithValue("@Cod_Patronato", If(Glob_CodicePatronato, ""))
        cmd.Parameters.AddWithValue("@Cod_Ufficio", If(Glob_CodiceUfficio, ""))
        cmd.Parameters.AddWithValue("@Numero_Domanda", If(Glob_NumeroDomanda, ""))
    End Sub

    ''' <summary>
    ''' Reads up to three rows and copies only non-null columns into the controls. Controls are not
    ''' cleared when a column is null or no row exists, so after a save the reloaded values overlay
    ''' what is already shown. It sets SoggettoSurroga, idSurr and IdKeyAssResponsabile only when it
    ''' finds values and never resets them.
    ''' </summary>
    Public Sub CaricaDati()

        'PRIMA VERSIONE---** ESTRAGGO DATI DAL QUADRO A (Surroga_A)
        Dim CmdSurroga As New OleDb.OleDbCommand("select * from Surroga_A " & _
                                                  " where Anno = @Anno and " & _
                                                  "Cod_Patronato = @Cod_Patronato and " & _
                                                  "Cod_Ufficio = @Cod_Ufficio and " & _
                                                  "Numero_Domanda = @Numero_Domanda", _
                                                  Cn_Domande)
        AggiungiParametriDomanda(CmdSurroga, True)
        ' Only the first matching row is used.
        Dim DR As OleDb.OleDbDataReader = CmdSurroga.ExecuteReader
        If DR.Read = True AndAlso DR.HasRows = True Then

            If Not IsDBNull(DR.Item("TipoMezzo_Responsabile")) Then
                TxtTipoMezzoResp.Text = DR.Item("TipoMezzo_Responsabile").ToString
            End If
            If Not IsDBNull(DR.Item("TargaMezzo_Responsabile")) Then
                txtTargaMezzoResp.Text = DR.Item("TargaMezzo_Responsabile").ToString
            End If

            ' The ids kept here later decide which subject row ModificaConducente updates and
            ' which Assicurazione row is updated or deleted.
            If Not IsDBNull(DR.Item("IdKeyAssicurazione_Responsabile")) Then
                IdKeyAssResponsabile = Convert.ToInt32(DR.Item("IdKeyAssicurazione_Responsabile"))
            End If

            If Not IsDBNull(DR.Item("IdConducente_Responsabile")) Then
                idSurr = Convert.ToInt32(DR.Item("IdConducente_Responsabile"))
            End If

            If Not IsDBNull(DR.Item("Proprietario")) Then
                txtProprietario.Text = DR.Item("Proprietario").ToString
            End If
        End If

        DR.Close()

        Dim CmdSoggetto As New OleDb.OleDbCommand("select * from  Dati_SoggettoSurroga " & _
                                                   " where Anno = @Anno and " & _
                                                   "Cod_Patronato = @Cod_Patronato and " & _
                                                   "Cod_Ufficio = @Cod_Ufficio and " & _
                                                   "Num_Domanda = @Numero_Domanda and " & _
                                                   "Tipologia_Soggetto ='D0' ", _
                                                   Cn_Domande)
        ' This table takes the year as text and names the number column Num_Domanda. The
        ' positional parameter still fills that column even though the parameter is named
        ' @Numero_Domanda.
        AggiungiParametriDomanda(CmdSoggetto, False)
        Dim DR1 As OleDb.OleDbDataReader = CmdSoggetto.ExecuteReader



        ' A D0 row is the responsible-driver subject; finding one switches saving toward the
        ' update path.
        If DR1.Read = True AndAlso DR1.HasRows = True Then
            SoggettoSurroga = True
            If Not IsDBNull(DR1.Item("Cognome")) Then
                txtCognomeConducente.Text = DR1.Item("Cognome").ToString
            End If

            If Not IsDBNull(DR1.Item("Nome")) Then
                TxtNomeConducente.Text = DR1.Item("Nome").ToString
            End If

            If Not IsDBNull(DR1.Item("Provincia")) Then
                ' Setting the province with Inibisci False fires
                ' cboProConducente_SelectedIndexChanged, which loads that province's cities. The
                ' city must be set after this and the CAP after the city, because each list exists
                ' only once the previous handler has run.
                cboProConducente.SelectedValue = DR1.Item("Provincia").ToString
            End If

            If Not IsDBNull(DR1.Item("Cod_Fisco_Comune")) Then
                ' Fires the city handler, which fills CboCAPConducente for this city code before
                ' the next statement selects the saved CAP.
                cboCittaConducente.SelectedValue = DR1.Item("Cod_Fisco_Comune").ToString
            End If

            If Not IsDBNull(DR1.Item("Cap")) Then
                CboCAPConducente.SelectedValue = DR1.Item("Cap").ToString
            End If

            If Not IsDBNull(DR1.Item("Via")) Then
                TxtViaConducente.Text = DR1.Item("Via").ToString
            End If

            If Not IsDBNull(DR1.Item("Civico")) Then
                TXTCivConducente.Text = DR1.Item("Civico").ToString
            End If
        End If
        DR1.Close()

        'prelevo i dati per il Conducente Responsabile
        If IdKeyAssResponsabile <> 0 Then
            ' The id is an Integer concatenated into the SQL. For example, IdKeyAssResponsabile 12
            ' produces "where IDAssicurazione = 12". Scadenza is shown with its default ToString
            ' text.
            Dim DR3 As OleDb.OleDbDataReader = New OleDb.OleDbCommand("select * from Assicurazione " & _
                                                        "where IDAssicurazione = " & IdKeyAssResponsabile, _
                                                        Cn_Domande).ExecuteReader
            If DR3.Read = True AndAlso DR3.HasRows = True Then
                If Not IsDBNull(DR3.Item("Compagnia")) Then
                    TxtCompagniaConducente.Text = DR3.Item("Compagnia").ToString
                End If

                If Not IsDBNull(DR3.Item("Agenzia")) Then
                    TxtAgenziaConducente.Text = DR3.Item("Agenzia").ToString
                End If

                If Not IsDBNull(DR3.Item("Via")) Then
                    txtViaAssicConducente.Text = DR3.Item("Via").ToString
                End If

                If Not IsDBNull(DR3.Item("Numero_Polizza")) Then
                    txtPolizConducente.Text = DR3.Item("Numero_Polizza").ToString
                End If

                If Not IsDBNull(DR3.Item("Scadenza")) Then
                    txtScadenzaPolizzaCond.Text = DR3.Item("Scadenza").ToString
                End If
            End If
            DR3.Close()
        End If

        'GESTIONE COGNOME NOME IGNOTI IN ROSSO
        If txtCognomeConducente.Text = "IGNOTO" Then
            ' Saving writes IGNOTO when a name is left empty, so such records come back
            ' highlighted after a reload.
            txtCognomeConducente.ForeColor = Color.Red
        End If
        If TxtNomeConducente.Text = "IGNOTO" Then
            TxtNomeConducente.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Runs when the user or CaricaDati changes the province. It copies the selected code into
    ''' txtProvConducente, which is the value saved as Provincia. It rebinds the city list under
    ''' Inibisci, so the city handler ignores the rebinding and the CAP list keeps its previous
    ''' contents until a city is chosen.
    ''' </summary>
    Private Sub cboProConducente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProConducente.SelectedIndexChanged


        If Inibisci Then Exit Sub

        If cboProConducente.SelectedValue <> "" Then
            Inibisci = True
            txtProvConducente.Text = cboProConducente.SelectedValue

            Dim Da_Com As OleDb.OleDbDataAdapter
            Dim Dt_Com As DataTable
            Da_Com = New OleDb.OleDbDataAdapter("SELECT  Codice as Codice,Comune as Descrizione " & _
                                                    "FROM Cod_Fisco_Comuni " & _
                                                    "WHERE  SiglaProvincia = ? ORDER BY 2", Cn_Decod)
            ' The ? placeholder is filled by position; the parameter name plays no part in the
            ' match.
            Da_Com.SelectCommand.Parameters.AddWithValue("@SiglaProvincia", cboProConducente.SelectedValue.ToString)
            Dt_Com = New DataTable
            Da_Com.Fill(Dt_Com)
            cboCittaConducente.DataSource = Dt_Com
            cboCittaConducente.ValueMember = "Codice"
            cboCittaConducente.DisplayMember = "Descrizione"
            Da_Com.Dispose()
            ' Leaves no city chosen, so a later choice by the user or CaricaDati is what triggers
            ' the CAP lookup.
            cboCittaConducente.SelectedIndex = -1
            cboCittaConducente.Enabled = True
            cboCittaConducente.BackColor = gLOBALI.Obbligatorio
            Inibisci = False
        End If

    End Sub

    Private Sub cboCittaConducente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCittaConducente.SelectedIndexChanged

        ' The flag is raised on entry, so resetting the CAP selection below does not re-enter this
        ' handler. It is lowered again before leaving, whether or not a city is selected.
        If Inibisci = False Then
            Inibisci = True

            If cboCittaConducente.SelectedValue <> "" Then
                'popolo la combo del cap
                Dim Da_cap As OleDb.OleDbDataAdapter
                Dim Dt_cap As DataTable
                Da_cap = New OleDb.OleDbDataAdapter("select distinct(CAP) " & _
                                                     "from " & "CAP_Sedi_NEW" & " where " & _
                                                     "CODICECATASTALE = ? " & _
                                                     "order by cap", _
                                                    Cn_Decod)
                ' The catastal code is sent with one trailing space appended, so only
                ' CODICECATASTALE values equal to the code followed by a space match. DISTINCT
                ' keeps each CAP once for that code.
                Da_cap.SelectCommand.Parameters.AddWithValue("@CodiceCatastale", cboCittaConducente.SelectedValue.ToString & " ")
                Dt_cap = New DataTable
                Da_cap.Fill(Dt_cap)
                CboCAPConducente.DataSource = Dt_cap
                ' Value and display both use the cap column, so CaricaDati can select by the saved
                ' CAP string, and saving reads the displayed text.
                CboCAPConducente.ValueMember = "cap"
                CboCAPConducente.DisplayMember = "cap"
                Da_cap.Dispose()
                CboCAPConducente.SelectedIndex = -1
            End If
            Inibisci = False
        End If
    End Sub

    ''' <summary>
    ''' Validates, then either updates the linked subject or inserts a new subject, a new
    ''' Assicurazione row and the Surroga_A link. Each stage has its own Try, and the second stage
    ''' runs only after the first has completed without an exception.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvaConducente.Click
        Dim CmdInsert As OleDb.OleDbCommand
        Dim Cognome As String
        Dim Nome As String

        ' ControllaDati_C and CheckForm both show their own message before returning False, so
        ' nothing is written.
        If ControllaDati_C() = False Then
            Exit Sub
        End If
        Dim IDsogg As Integer = 0

        Try
            If CheckForm() = False Then
                Exit Sub
            Else

                'se esiste già un soggetto surroga purtoppo questo vuol dire che la procedura ha già eseguito l'insert noi dobbiamo lavorare sull'update================================================
                If SoggettoSurroga = True And idSurr <> 0 Then
                    ' The update path returns here. It neither inserts an Assicurazione row nor
                    ' rewrites the Surroga_A ids, and ModificaConducente shows its own result
                    ' message.
                    ModificaConducente(idSurr)
                    Exit Sub
                Else 'QUI EFFETTUIAMO LA NOSTRA INSERT ED EFFETTUIAMO LE MODIFICHE DOVUTE================
                    ' Names are trimmed and upper-cased before saving.
                    Cognome = UCase(Trim(txtCognomeConducente.Text))
                    Nome = UCase(Trim(TxtNomeConducente.Text))
                    ' The new id is max+1 over the whole table, not per application. Example: an
                    ' existing max of 41 gives IDsogg 42. On an empty table MAX returns one row
                    ' holding NULL, so the IsDBNull test sends control to the Else branch and
                    ' IDsogg becomes 1.
                    Dim DR As OleDb.OleDbDataReader = New OleDb.OleDbCommand("select  max(ID_SoggettoSurroga) AS ID_SoggettoSurroga from  Dati_SoggettoSurroga", Cn_Domande).ExecuteReader
                    If DR.Read = True AndAlso DR.HasRows = True AndAlso Not IsDBNull(DR.Item(0)) Then
                        If Not IsDBNull(DR.Item("ID_SoggettoSurroga")) Then
                            IDsogg = DR.Item("ID_SoggettoSurroga") + 1
                        End If
                    Else
                        IDsogg = 1
                    End If
                    DR.Close()

                    CmdInsert = New OleDb.OleDbCommand
                    CmdInsert.CommandText = "insert into dati_soggettoSurroga  " & _
                                            "(ID_SoggettoSurroga,Anno,Cod_Patronato,Cod_Ufficio," & _
                                            "Num_Domanda,Tipologia_soggetto,Ragione_Sociale,Cognome,Nome,Via,Civico,Cap," & _
                                            "Cod_Fisco_Comune,Provincia ) " & _
                                            "values " & _
                                            "(@ID_SoggettoSurroga,@Anno,@Cod_Patronato,@Cod_Ufficio,@Num_Domanda,@Tipologia_soggetto," & _
                                            "@Ragione_Sociale,@Cognome,@Nome,@Via,@Civico,@CAP,@Cod_Fisco_Comune,@Provincia )"
                    CmdInsert.Connection = Cn_Domande
                    CmdInsert.Parameters.Clear()
                    ' Parameters are added in the same order as the VALUES list because OleDb
                    ' binds by position. For the same reason, the trailing space in the
                    ' @Num_Domanda name has no effect.
                    CmdInsert.Parameters.AddWithValue("@ID_SoggettoSurroga", ModQuery.getValue(IDsogg, Nothing))
                    CmdInsert.Parameters.AddWithValue("@anno", ModQuery.getValue(Glob_AnnoCorrente, Nothing))
                    CmdInsert.Parameters.AddWithValue("@Cod_Patronato", ModQuery.getValue(Glob_CodicePatronato, Nothing))
                    CmdInsert.Parameters.AddWithValue("@Cod_Ufficio", ModQuery.getValue(Glob_CodiceUfficio, Nothing))
                    CmdInsert.Parameters.AddWithValue("@Num_Domanda ", ModQuery.getValue(Glob_NumeroDomanda, Nothing))
                    ' Fixed subject type D0, which CaricaDati and btnCancella_Click also filter
                    ' on.
                    CmdInsert.Parameters.AddWithValue("@Tipologia_soggetto", ModQuery.getValue("D0", Nothing))
                    CmdInsert.Parameters.AddWithValue("@Ragione_Sociale", ModQuery.getValue("", Nothing))

                    ' An empty trimmed name is stored as IGNOTO, so the row always carries a
                    ' surname and a name.
                    If Cognome = "" Then
                        CmdInsert.Parameters.Add("@Cognome", "IGNOTO")
                    Else
                        CmdInsert.Parameters.Add("@Cognome", Cognome)
                    End If
                    If Nome = "" Then
                        CmdInsert.Parameters.Add("@Nome", "IGNOTO")
                    Else
                        CmdInsert.Parameters.Add("@Nome", Nome)
                    End If
                    CmdInsert.Parameters.AddWithValue("@Via", ModQuery.getValue(TxtViaConducente.Text.Trim, Nothing))
                    CmdInsert.Parameters.AddWithValue("@Civico", ModQuery.getValue(TXTCivConducente.Text.Trim, Nothing))
                    CmdInsert.Parameters.AddWithValue("@CAP", ModQuery.getValue(CboCAPConducente.Text.Trim, Nothing))
                    ' Saves the catastal code bound as the city value, not the displayed city
                    ' name. The CAP, by contrast, comes from the combo's text.
                    CmdInsert.Parameters.AddWithValue("@Cod_Fisco_Comune", ModQuery.getValue(cboCittaConducente.SelectedValue, Nothing))
                    ' Provincia comes from txtProvConducente, which the province handler fills
                    ' from the selected code.
                    CmdInsert.Parameters.AddWithValue("@Provincia", ModQuery.getValue(txtProvConducente.Text.Trim, Nothing))

                    CmdInsert.ExecuteNonQuery()
                    CmdInsert.Dispose()
                End If
            End If
        Catch ex As Exception
            ' Returning here leaves Surroga_A and Assicurazione untouched when the max query or
            ' the subject insert throws.
            MsgBox("Errore insert dati_soggettoSurroga: " & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        'INSERT sulla tabella Assicurazioni====================================
        Dim CmdUp As New OleDb.OleDbCommand
        Dim IdKeyAssConducenteResponsabile As Integer
        Try

            ' Writes the new subject and insurance ids into the application's Surroga_A row. If no
            ' such row exists, the update affects nothing and raises no error.
            CmdUp.CommandText = "update Surroga_A  set " & _
                                "IdConducente_Responsabile = @IdCondResponsabile," & _
                                "TipoMezzo_Responsabile = @TipoMezzoResponsabile," & _
                                "TargaMezzo_Responsabile = @TargaMezzoResponsabile," & _
                                "IdKeyAssicurazione_Responsabile = @IdKeyAssResponsabile, " & _
                                "Proprietario = @Proprietario " & _
                                "where Anno = @Anno and " & _
                                "Cod_Patronato = @Cod_Patronato and " & _
                                "Cod_Ufficio = @Cod_Ufficio and " & _
                                "Numero_Domanda = @Numero_Domanda"

            CmdUp.Connection = Cn_Domande
            CmdUp.Parameters.Clear()
            ' This always inserts a new Assicurazione row. When the insert shows an error, 0 is
            ' returned, so the link written below marks no insurance row as linked.
            IdKeyAssConducenteResponsabile = SalvaAssicurazione() ' Qui eseguo l'insert nella tabella Assicurazione e mi restituisce il nuovo ID in Assicurazioni
            ' IDsogg is the id inserted above. The SET values are added in column order before
            ' AggiungiParametriDomanda appends the four WHERE values.
            CmdUp.Parameters.AddWithValue("@IdCondResponsabile", ModQuery.getValue(IDsogg, Nothing))
            CmdUp.Parameters.AddWithValue("@TipoMezzoResponsabile", ModQuery.getValue(TxtTipoMezzoResp.Text.Trim, Nothing))
            CmdUp.Parameters.AddWithValue("@TargaMezzoResponsabile", ModQuery.getValue(txtTargaMezzoResp.Text.Trim, Nothing))
            CmdUp.Parameters.AddWithValue("@IdKeyAssResponsabile", ModQuery.getValue(IdKeyAssConducenteResponsabile, Nothing))
            CmdUp.Parameters.AddWithValue("@Proprietario", ModQuery.getValue(txtProprietario.Text.Trim, Nothing))
            AggiungiParametriDomanda(CmdUp, True)
            CmdUp.ExecuteNonQuery()
            CmdUp.Dispose()
            MsgBox("Effettuato inserimento Conducente/Proprietario", MsgBoxStyle.Exclamation)

            ' The reload sets SoggettoSurroga and idSurr from the new rows, so a second click on
            ' save goes through ModificaConducente instead of inserting again.
            CaricaDati()
        Catch ex As Exception
            MsgBox("Errore Update Surroga_A: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one Assicurazione row from the insurance text boxes and returns its id, or 0 after
    ''' an insert error. The id uses the same max+1 scheme as the subject insert: max 7 gives 8, and
    ''' an empty table gives 1. The max query sits outside the Try, so its exception reaches the
    ''' caller's Catch.
    ''' </summary>
    Public Function SalvaAssicurazione() As Integer
        Dim id As Integer = 0
        Dim DR As OleDb.OleDbDataReader = New OleDb.OleDbCommand("select  max(IDAssicurazione) AS IDAssicurazione from  Assicurazione", Cn_Domande).ExecuteReader
        If DR.Read = True AndAlso DR.HasRows = True AndAlso Not IsDBNull(DR.Item(0)) Then
            If Not IsDBNull(DR.Item("IDAssicurazione")) Then
                id = DR.Item("IDAssicurazione") + 1
            End If
        Else
            id = 1
        End If
        DR.Close()

        'Inserimento sulla tabella Assicurazioni====================================
        Dim CmdInsertAssicurazione As OleDb.OleDbCommand
        Try
            CmdInsertAssicurazione = New OleDb.OleDbCommand
            CmdInsertAssicurazione.CommandText = "insert into Assicurazione  " & _
                                                    "(IDAssicurazione,Tipo_Assicurazione,Compagnia,Agenzia," & _
                                                    "Via,Civico,Cap,Cod_Fisco_Comune,Provincia,Numero_Polizza, " & _
                                                    "Scadenza ) " & _
                                                    "values " & _
                                                    "(@IDAssicurazione,@Tipo_Assicurazione,@Compagnia,@Agenzia," & _
                                                    "@Via,@Civico,@CAP,@Cod_Fisco_Comune,@Provincia,@Numero_Polizza," & _
                                                    "@Scadenza )"

            CmdInsertAssicurazione.Connection = Cn_Domande
            CmdInsertAssicurazione.Parameters.Clear()
            CmdInsertAssicurazione.Parameters.AddWithValue("@IDAssicurazione", ModQuery.getValue(id, Nothing))
            ' Tipo_Assicurazione and the address columns other than Via are passed as empty
            ' strings to ModQuery.getValue rather than read from the form.
            CmdInsertAssicurazione.Parameters.AddWithValue("@Tipo_Assicurazione", ModQuery.getValue("", Nothing))
            CmdInsertAssicurazione.Parameters.AddWithValue("@Compagnia", ModQuery.getValue(TxtCompagniaConducente.Text.Trim, Nothing))
            CmdInsertAssicurazione.Parameters.AddWithValue("@Agenzia", ModQuery.getValue(TxtAgenziaConducente.Text.Trim, Nothing))
            CmdInsertAssicurazione.Parameters.AddWithValue("@Via", ModQuery.getValue(txtViaAssicConducente.Text.Trim, Nothing))
            CmdInsertAssicurazione.Parameters.AddWithValue("@Civico", ModQuery.getValue("", Nothing))
            CmdInsertAssicurazione.Parameters.AddWithValue("@CAP", ModQuery.getValue("", Nothing))
            CmdInsertAssicurazione.Parameters.AddWithValue("@Cod_Fisco_Comune", ModQuery.getValue("", Nothing))
            CmdInsertAssicurazione.Parameters.AddWithValue("@Provincia", ModQuery.getValue("", Nothing))
            CmdInsertAssicurazione.Parameters.AddWithValue("@Numero_Polizza", ModQuery.getValue(txtPolizConducente.Text.Trim, Nothing))
            ' The scadenza is saved as trimmed text. ControllaDati_C only checked that it converts
            ' with CDate or equals the empty mask.
            CmdInsertAssicurazione.Parameters.AddWithValue("@Scadenza", ModQuery.getValue(txtScadenzaPolizzaCond.Text.Trim, Nothing))
            CmdInsertAssicurazione.ExecuteNonQuery()
            CmdInsertAssicurazione.Dispose()

        Catch ex As Exception
            MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
            id = 0
        End Try
        Return id
    End Function

    ''' <summary>
    ''' Closes without saving. Before that, it re-enables FrmQuadroA's btnCancella and reloads that
    ''' form through its CaricaDati.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        FrmQuadroA.btnCancella.Enabled = True
        FrmQuadroA.CaricaDati()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True only when both trimmed names are at most 50 characters; a 51-character surname
    ''' fails. Exit Function returns the Boolean default False. Empty names pass, since saving
    ''' replaces them with IGNOTO.
    ''' </summary>
    Public Function CheckForm() As Boolean

        '==================COGNOME=================================
        If txtCognomeConducente.Text.Trim.Length > 50 Then
            MsgBox("Il cognome indicato non può essere superiore a 50 caratteri", MsgBoxStyle.Critical)
            Exit Function
        End If

        '==================NOME=================================
        If TxtNomeConducente.Text.Trim.Length > 50 Then
            MsgBox("Il nome indicato non può essere superiore a 50 caratteri", MsgBoxStyle.Critical)
            Exit Function
        End If

        Return True
    End Function
#Region "CONTROLLO_DATI_C"
    ''' <summary>
    ''' The text "  /  /" counts as no date entered and passes. Any other text must convert with
    ''' CDate under the current culture; otherwise the box gets focus and Exit Function returns
    ''' False. The conversion itself is the check.
    ''' </summary>
    Public Function ControllaDati_C() As Boolean

        If txtScadenzaPolizzaCond.Text <> "  /  /" Then
            Try
                Dim DataMask As String = Format(CDate(txtScadenzaPolizzaCond.Text), "dd/MM/yyyy")
            Catch ex As Exception
                MsgBox("La data non è congruente", MsgBoxStyle.Critical)
                txtScadenzaPolizzaCond.Focus()
                Exit Function
            End Try
        End If
        Return True
    End Function
#End Region
    ''' <summary>
    ''' Runs three independent updates: the D0 subject row chosen by id_soggetto, the vehicle, plate
    ''' and owner in Surroga_A, and the linked insurance row through ModificaAssicurazione. A
    ''' failure in one shows its own message and sets Riuscito False but does not stop the others.
    ''' The Surroga_A link ids are left unchanged.
    ''' </summary>
    Private Function ModificaConducente(ByVal id_soggetto)

        Dim Cognome As String
        Dim Nome As String
        Dim Riuscito As Boolean = True
        Try
            Cognome = UCase(Trim(txtCognomeConducente.Text))
            Nome = UCase(Trim(TxtNomeConducente.Text))
            Dim cmd As New OleDb.OleDbCommand

            ' id_soggetto comes from idSurr, an Integer, so for idSurr 15 the clause reads
            ' "ID_SoggettoSurroga = 15". Only @-parameters are bound, in SET order.
            cmd.CommandText = "update dati_soggettoSurroga  set " & _
                             "Cognome = @Cognome," & _
                             "Nome = @Nome," & _
                             "Via = @Via," & _
                             "Civico = @Civico," & _
                             "Cap = @CAP," & _
                             "Cod_Fisco_Comune = @Cod_Fisco_Comune," & _
                             "Provincia = @Provincia " & _
                             "where ID_SoggettoSurroga = " & id_soggetto & _
                             " and Tipologia_soggetto = 'D0' "
            cmd.Connection = Cn_Domande
            cmd.Parameters.Clear()


            ' Empty names are stored as IGNOTO, as in the insert path, so CaricaDati later shows
            ' them in red.
            If Cognome = "" Then
                cmd.Parameters.Add("@Cognome", "IGNOTO")
            Else
                cmd.Parameters.Add("@Cognome", Cognome)
            End If
            If Nome = "" Then
                cmd.Parameters.Add("@Nome", "IGNOTO")
            Else
                cmd.Parameters.Add("@Nome", Nome)
            End If

            cmd.Parameters.AddWithValue("@Via", ModQuery.getValue(TxtViaConducente.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@Civico", ModQuery.getValue(TXTCivConducente.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@CAP", ModQuery.getValue(CboCAPConducente.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@Cod_Fisco_Comune", ModQuery.getValue(cboCittaConducente.SelectedValue, Nothing))
            cmd.Parameters.AddWithValue("@Provincia", ModQuery.getValue(txtProvConducente.Text.Trim, Nothing))

            cmd.ExecuteNonQuery()
            cmd.Dispose()

        Catch ex As Exception
            MsgBox("Errore modifica dati_soggettoSurroga:: " & ex.Message, MsgBoxStyle.Critical)
            Riuscito = False
        End Try

        Dim CmdUpQuadroA As New OleDb.OleDbCommand
        Try

            CmdUpQuadroA.CommandText = "update Surroga_A  set " & _
                                       "TipoMezzo_Responsabile = @TipoMezzo_Responsabile, " & _
                                       "TargaMezzo_Responsabile = @TargaMezzo_Responsabile, " & _
                                       "Proprietario = @Proprietario " & _
                                       "where " & _
                                       "Anno = @Anno and " & _
                                       "Cod_Patronato = @Cod_Patronato and " & _
                                       "Cod_Ufficio = @Cod_Ufficio and " & _
                                       "Numero_Domanda = @Numero_Domanda"

            CmdUpQuadroA.Connection = Cn_Domande
            CmdUpQuadroA.Parameters.Clear()
            CmdUpQuadroA.Parameters.AddWithValue("@TipoMezzo_Responsabile", ModQuery.getValue(TxtTipoMezzoResp.Text.Trim, Nothing))
            CmdUpQuadroA.Parameters.AddWithValue("@TargaMezzo_Responsabile", ModQuery.getValue(txtTargaMezzoResp.Text.Trim, Nothing))
            CmdUpQuadroA.Parameters.AddWithValue("@Proprietario", ModQuery.getValue(txtProprietario.Text.Trim, Nothing))
            AggiungiParametriDomanda(CmdUpQuadroA, True)
            CmdUpQuadroA.ExecuteNonQuery()
            CmdUpQuadroA.Dispose()

        Catch ex As Exception
            MsgBox("Errore modifica Surroga_A: " & ex.Message, MsgBoxStyle.Critical)
            Riuscito = False
        End Try

        ' When no insurance row is linked, insurance fields typed on this path are not saved,
        ' because only the insert path creates Assicurazione rows.
        If IdKeyAssResponsabile <> 0 Then
            If ModificaAssicurazione(IdKeyAssResponsabile) = False Then
                Riuscito = False
            End If
        End If
        ' This message appears after all three steps, only when none of them reported an error.
        If Riuscito Then
            MsgBox("Effettuata modifica Conducente Responsabile", MsgBoxStyle.Exclamation)
        End If
        Return Riuscito
    End Function

    ''' <summary>
    ''' Overwrites Compagnia, Agenzia, Via, Numero_Polizza and Scadenza of one Assicurazione row. It
    ''' returns True once the command runs, even when no row has that id, and False after showing an
    ''' error.
    ''' </summary>
    Public Function ModificaAssicurazione(ByVal id_assicurazione)
        'IN QUESTO MOMENTO SOLO MODIFICA DEI DATI DELL ASSICURAZIONI DOVUTA AL CONDUCENTE AL TERZO
        Try
            Dim cmd As New OleDb.OleDbCommand
            cmd.CommandText = "update Assicurazione  set " & _
                               "Compagnia = @Compagnia," & _
                               "Agenzia = @Agenzia," & _
                               "Via = @Via," & _
                               "Numero_Polizza = @Numero_Polizza," & _
                               "Scadenza = @Scadenza " & _
                               "where IDAssicurazione = " & _
                               id_assicurazione
            cmd.Connection = Cn_Domande
            cmd.Parameters.Clear()
            ' Parameters follow the SET order because OleDb binds by position; the id itself is
            ' part of the SQL text.
            cmd.Parameters.AddWithValue("@Compagnia", ModQuery.getValue(TxtCompagniaConducente.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@Agenzia", ModQuery.getValue(TxtAgenziaConducente.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@Via", ModQuery.getValue(txtViaAssicConducente.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@Numero_Polizza", ModQuery.getValue(txtPolizConducente.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@Scadenza", ModQuery.getValue(txtScadenzaPolizzaCond.Text.Trim, Nothing))
            cmd.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            MsgBox("Errore modifica Assicurazione: " & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' After a Yes, runs three independent steps, each with its own error message. It resets the
    ''' Surroga_A link columns to 0 or empty, deletes the application's D0 subject rows, and deletes
    ''' the Assicurazione row whose id CaricaDati stored. The success message depends only on the
    ''' last step, and after Yes the form closes whatever the outcome.
    ''' </summary>
    Private Sub btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancella.Click
        Dim scelta As MsgBoxResult = MsgBox("I dati del Conducente Responsabile verranno eliminati definitivamente. Proseguire con l'operazione?", MsgBoxStyle.YesNo)
        If scelta = MsgBoxResult.Yes Then
            Dim cmdDel As New OleDb.OleDbCommand
            cmdDel.Connection = Cn_Domande

            Try
                ' Zero ids are what CaricaDati treats as no link: it skips the insurance query
                ' when the key is 0.
                cmdDel.CommandText = "update Surroga_A  set " & _
                                    "IdConducente_Responsabile = 0," & _
                                    "TipoMezzo_Responsabile = ''," & _
                                    "TargaMezzo_Responsabile = ''," & _
                                    "IdKeyAssicurazione_Responsabile = 0, " & _
                                    "Proprietario = ''  " & _
                                    "where Anno = @Anno" & _
                                    " and Cod_Patronato = @Cod_Patronato " & _
                                    " and Cod_Ufficio = @Cod_Ufficio and " & _
                                    "Numero_Domanda = @Numero_Domanda"
                AggiungiParametriDomanda(cmdDel, True)
                cmdDel.ExecuteNonQuery()
                cmdDel.Dispose()

            Catch ex As Exception
                MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
            End Try

            Dim cmddel1 As New OleDb.OleDbCommand
            Try
                cmddel1.Connection = Cn_Domande
                cmddel1.CommandText = " delete  from  Dati_SoggettoSurroga where Anno = @Anno and " & "Cod_Patronato = @Cod_Patronato " & _
                    " and Cod_Ufficio = @Cod_Ufficio and " & _
                                         "Num_Domanda = @Numero_Domanda and " & _
                                         "Tipologia_soggetto = 'D0'"
                ' Deletes by application keys and type D0, not by idSurr, so every D0 row of this
                ' application is removed.
                AggiungiParametriDomanda(cmddel1, False)
                cmddel1.ExecuteNonQuery()
                cmddel1.Dispose()

            Catch ex As Exception
                MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
            End Try
            Try
                Dim cmdDelDati_Assicur As New OleDb.OleDbCommand
                cmdDelDati_Assicur.Connection = Cn_Domande
                ' Uses the id loaded by CaricaDati; for example, 12 produces "where
                ' IDAssicurazione = 12".
                cmdDelDati_Assicur.CommandText = " delete  from  Assicurazione  where IDAssicurazione = " & CStr(IdKeyAssResponsabile) & ""

                cmdDelDati_Assicur.ExecuteNonQuery()
                cmdDelDati_Assicur.Dispose()
                MsgBox("Cancellazione correttamente effettuata", MsgBoxStyle.Exclamation)
            Catch ex As Exception
                MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
            End Try
            Me.Close()
        Else
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' In Variazione mode, shows the save and delete buttons and enables every input. In
    ''' Consultazione mode, hides the buttons and disables the inputs. Any other
    ''' gLOBALI.ModalitaFlusso value leaves the controls as they were.
    ''' </summary>
    Public Sub InitForm()
        '--** MODALITA FORM VISUALIZZAZIONE/INSERIMENTO **--

        Select Case gLOBALI.ModalitaFlusso
            Case TipoModalitaFlusso.Variazione
                '1°CASO:
                'A) INSERIMENTO
                '    Quando:
                '        -TORNIAMO("DALLA STAMPA A VIDEO", "DAL CALCOLO")
                '        e
                '        -IL QUADRO TRATTATO NON È "LOCKED" **

                btnSalvaConducente.Visible = True
                btnCancella.Visible = True
                TxtAgenziaConducente.Enabled = True
                TXTCivConducente.Enabled = True
                txtCognomeConducente.Enabled = True
                TxtCompagniaConducente.Enabled = True
                TxtNomeConducente.Enabled = True
                txtPolizConducente.Enabled = True
                txtProprietario.Enabled = True
                txtProvConducente.Enabled = True
                txtScadenzaPolizzaCond.Enabled = True
                txtTargaMezzoResp.Enabled = True
                TxtTipoMezzoResp.Enabled = True
                txtViaAssicConducente.Enabled = True
                TxtViaConducente.Enabled = True
                cboProConducente.Enabled = True
                cboCittaConducente.Enabled = True
                CboCAPConducente.Enabled = True

            Case TipoModalitaFlusso.Consultazione
                '2°CASO:
                'B) VISUALIZZAZIONE
                '    Quando:
                '       -TORNIAMO("DALLA STAMPA A VIDEO", "DAL CALCOLO")
                '        e
                '        -IL QUADRO TRATTATO È "LOCKED" **

                btnSalvaConducente.Visible = False
                btnCancella.Visible = False
                TxtAgenziaConducente.Enabled = False
                TXTCivConducente.Enabled = False
                txtCognomeConducente.Enabled = False
                TxtCompagniaConducente.Enabled = False
                TxtNomeConducente.Enabled = False
                txtPolizConducente.Enabled = False
                txtProprietario.Enabled = False
                txtProvConducente.Enabled = False
                txtScadenzaPolizzaCond.Enabled = False
                txtTargaMezzoResp.Enabled = False
                TxtTipoMezzoResp.Enabled = False
                txtViaAssicConducente.Enabled = False
                TxtViaConducente.Enabled = False
                cboProConducente.Enabled = False
                cboCittaConducente.Enabled = False
                CboCAPConducente.Enabled = False
        End Select
    End Sub
End Class
