Imports System.Data.OleDb


''' <summary>
''' Form for one surroga quadro B on the practice identified by Glob_AnnoCorrente,
''' Glob_CodicePatronato, Glob_CodiceUfficio and Glob_NumeroDomanda. It edits two linked rows: the
''' event place and time in Surroga_B, and the subject in Dati_SoggettoSurroga, joined through
''' IdSoggettoSurroga/Id_SoggettoSurroga. Province, comune and CAP lists come from the decoding
''' connection Cn_Decod; the data itself is read and written through Cn_Domande.
''' </summary>
Public Class FrmQuadroB
    ''' <summary>
    ''' Set by btnSalva_Click: False when a Surroga_B row already exists and is updated, True when
    ''' new rows are inserted.
    ''' </summary>
    Public FlagInserimento As Boolean
    ''' <summary>
    ''' Shared key of the subject row. "0" means no subject has been found yet. CaricaDati fills it
    ''' from the database. An insert computes it as the current maximum plus one. Aggiornadati
    ''' concatenates it unquoted into both WHERE clauses, so it must hold a number.
    ''' </summary>
    Public IdSoggettoSurrogaL As String = "0"
    Dim SurrogaBEsistente As Boolean = False

    ''' <summary>
    ''' Re-entrancy guard for the SelectedIndexChanged cascades. Rebinding a combo's DataSource or
    ''' resetting its SelectedIndex fires SelectedIndexChanged. While this is True, the handlers
    ''' return at once, so a half-built list does not start another lookup.
    ''' </summary>
    Dim Inibisci As Boolean = False

    ''' <summary>
    ''' Texts read by CaricaDati and written back at the end of Load. Setting a province combo's
    ''' text inside CaricaDati selects an item and fires the cascade. The cascade rebinds the
    ''' dependent comune list with SelectedIndex -1, which wipes the comune and CAP texts that
    ''' CaricaDati had already put there.
    ''' </summary>
    Dim Cap_Evento As String
    Dim Cap_Incidente As String
    Dim Com_Evento As String
    Dim Com_Incidente As String


    ''' <summary>
    ''' Fills both province combos, loads any existing record, applies the mode restrictions, then
    ''' restores the comune and CAP texts lost to the cascades.
    ''' </summary>
    Private Sub FrmQuadroB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Suppresses the cascade while DataSource and SelectedIndex are assigned below, because
        ' both raise SelectedIndexChanged.
        Inibisci = True
        Dim Com1 As New OleDbDataAdapter("SELECT Descrizione,Codice FROM Province ORDER BY Descrizione", Cn_Decod)
        Dim Dt1 As New DataTable
        Com1.Fill(Dt1)
        cboSuProB.DataSource = Dt1
        cboSuProB.ValueMember = "Codice"
        cboSuProB.DisplayMember = "Descrizione"
        Com1.Dispose()
        cboSuProB.SelectedIndex = -1

        ' A separate DataTable is used for the second combo. Two combos bound to the same table
        ' share one binding position in WinForms, so picking a province in one would change the
        ' other.
        Dim Com2 As New OleDbDataAdapter("SELECT Descrizione,Codice FROM Province ORDER BY Descrizione", Cn_Decod)
        Dim Dt2 As New DataTable
        Com2.Fill(Dt2)
        cboProvIncidente.DataSource = Dt2
        cboProvIncidente.ValueMember = "Codice"
        cboProvIncidente.DisplayMember = "Descrizione"
        Com2.Dispose()
        cboProvIncidente.SelectedIndex = -1

        ' Re-enabled before CaricaDati on purpose. The province texts it sets must trigger the
        ' cascades so that the comune lists get filled for the stored provinces.
        Inibisci = False

        ' Order matters: load the data first, then lock controls in consultation mode, then
        ' reapply the cached texts after every cascade has run.
        Call CaricaDati()
        InitForm()

        cboCittaIncidente.Text = Com_Incidente
        cboComInfortunioB.Text = Com_Evento
        CboCAPIncidente.Text = Cap_Incidente
        cboCapInfortunioB.Text = Cap_Evento


    End Sub

    ''' <summary>
    ''' In Consultazione mode, disables every entry control and hides save and delete. Any other
    ''' mode leaves the controls as the designer set them.
    ''' </summary>
    Public Sub InitForm()

        Select Case ModalitaFlusso
            Case TipoModalitaFlusso.Consultazione
                cboSuProB.Enabled = False
                cboSuProB.BackColor = Disabilitato
                txtProvB.Enabled = False
                cboComInfortunioB.Enabled = False
                TxtLuogoInfortunioB.Enabled = False
                txtNumCivIncidente.Enabled = False
                cboCapInfortunioB.Enabled = False
                txtDataInfortunio.Enabled = False
                txtOraInfortunio.Enabled = False
                txtCognome.Enabled = False
                TxtNome.Enabled = False
                TxtRagioneSociale.Enabled = False
                cboProvIncidente.Enabled = False
                cboCittaIncidente.Enabled = False
                TxtVia.Enabled = False
                txtCiv.Enabled = False
                CboCAPIncidente.Enabled = False
                btnCancella.Visible = False
                btnSalva.Visible = False

        End Select
    End Sub

    ''' <summary>
    ''' First step of the event cascade: a chosen province loads its comuni into cboComInfortunioB.
    ''' After SelectedIndex = -1, SelectedValue is Nothing. The late-bound comparison with "" treats
    ''' Nothing as an empty string, so clearing a selection does not run the lookup.
    ''' </summary>
    Private Sub cboSuProB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSuProB.SelectedIndexChanged
        Dim impdt As DataTable
        Dim impcom As OleDbDataAdapter

        If Inibisci = True Then
            Exit Sub
        End If
        If cboSuProB.SelectedValue <> "" Then
            Inibisci = True
            ' Keeps the province code (the ValueMember Codice), not the description; it is saved
            ' as Provincia.
            txtProvB.Text = cboSuProB.SelectedValue
            ' ORDER BY 2 sorts by the second selected column, the comune name shown to the user.
            impcom = New OleDbDataAdapter("SELECT  Codice as Codice,Comune as Descrizione FROM Cod_Fisco_Comuni WHERE  SiglaProvincia = '" & cboSuProB.SelectedValue.ToString & "' ORDER BY 2", Cn_Decod)
            impdt = New DataTable
            impcom.Fill(impdt)
            cboComInfortunioB.DataSource = impdt
            cboComInfortunioB.ValueMember = "Codice"
            cboComInfortunioB.DisplayMember = "Descrizione"
            impcom.Dispose()
            ' Leaves no comune chosen, so the user must pick one. The Obbligatorio colour marks
            ' the field as required.
            cboComInfortunioB.SelectedIndex = -1
            cboComInfortunioB.Enabled = True
            cboComInfortunioB.BackColor = Obbligatorio
            cboComInfortunioB.Focus()
            Inibisci = False
        End If
    End Sub

    ''' <summary>
    ''' Second step of the event cascade: the chosen comune's code filters CAP_Sedi_NEW, and its
    ''' distinct CAP values fill cboCapInfortunioB. The CAP list is then cleared, so a CAP must be
    ''' picked or typed.
    ''' </summary>
    Private Sub cboComInfortunioB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboComInfortunioB.SelectedIndexChanged
        Dim impdt As DataTable
        Dim impcom As OleDbDataAdapter
        If Inibisci = True Then
            Exit Sub

        End If
        If cboComInfortunioB.SelectedValue <> "" Then
            impcom = New OleDbDataAdapter("select distinct(CAP) from CAP_Sedi_NEW where CODICECATASTALE = '" & cboComInfortunioB.SelectedValue.ToString & " 'order by cap", Cn_Decod)
            impdt = New DataTable
            impcom.Fill(impdt)
            cboCapInfortunioB.DataSource = impdt
            cboCapInfortunioB.ValueMember = "cap"
            cboCapInfortunioB.DisplayMember = "cap"
            impcom.Dispose()
            cboCapInfortunioB.SelectedIndex = -1
            Inibisci = False
        End If
    End Sub

    ''' <summary>
    ''' Same province-to-comune cascade as cboSuProB, but for the subject's address. It stores the
    ''' code in txtProvIncidente and fills cboCittaIncidente.
    ''' </summary>
    Private Sub cboProvIncidente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProvIncidente.SelectedIndexChanged
        Dim impdt As DataTable
        Dim impcom As OleDbDataAdapter


        If Inibisci = True Then
            Exit Sub
        End If
        If cboProvIncidente.SelectedValue <> "" Then
            Inibisci = True
            txtProvIncidente.Text = cboProvIncidente.SelectedValue
            impcom = New OleDbDataAdapter("SELECT  Codice as Codice,Comune as Descrizione FROM Cod_Fisco_Comuni WHERE  SiglaProvincia = '" & cboProvIncidente.SelectedValue.ToString & "' ORDER BY 2", Cn_Decod)
            impdt = New DataTable
            impcom.Fill(impdt)
            cboCittaIncidente.DataSource = impdt
            cboCittaIncidente.ValueMember = "Codice"
            cboCittaIncidente.DisplayMember = "Descrizione"
            impcom.Dispose()
            cboCittaIncidente.SelectedIndex = -1
            cboCittaIncidente.Enabled = True
            cboCittaIncidente.BackColor = Obbligatorio
            cboCittaIncidente.Focus()
            Inibisci = False
        End If
    End Sub

    ''' <summary>
    ''' CAP lookup for the subject's comune. The guard is set around the rebind, so resetting
    ''' CboCAPIncidente does not re-enter other handlers.
    ''' </summary>
    Private Sub cboCittaIncidente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCittaIncidente.SelectedIndexChanged
        Dim impdt As DataTable
        Dim impcom As OleDbDataAdapter

        If Inibisci = True Then
            Exit Sub

        End If

        If cboCittaIncidente.SelectedValue <> "" Then
            Inibisci = True
            impcom = New OleDbDataAdapter("select distinct(CAP) from CAP_Sedi_NEW where CODICECATASTALE = '" & cboCittaIncidente.SelectedValue.ToString & " 'order by cap", Cn_Decod)
            impdt = New DataTable
            impcom.Fill(impdt)
            CboCAPIncidente.DataSource = impdt
            CboCAPIncidente.ValueMember = "cap"
            CboCAPIncidente.DisplayMember = "cap"
            impcom.Dispose()
            CboCAPIncidente.SelectedIndex = -1
            Inibisci = False
        End If
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves after validation. If Surroga_B already has a row for the practice, Aggiornadati
    ''' updates both rows. Otherwise a new subject id is generated, Surroga_B is inserted first,
    ''' then Dati_SoggettoSurroga, and finally Dati_domanda is flagged with Indice_Surroga = 'B'.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click

        If ControllaDati() = False Then
            Exit Sub
        End If


        'se è piena potrebbe essere una modifica 
        Dim IdSoggettoSurroga As String
        Dim CheckSurroga As OleDbDataReader
        Dim stringasql As String
        Dim cmddac As OleDbCommand
        Dim cmdca As OleDbCommand
        Dim ReadInc As OleDbDataReader
        Dim InserisciIncidenti As OleDbCommand

        IdSoggettoSurroga = "0"

        stringasql = " select * from Surroga_B WHERE Anno = '" & Glob_AnnoCorrente & "' AND Cod_Patronato = '" & Glob_CodicePatronato & "' AND Cod_Ufficio = '" & Glob_CodiceUfficio & "' AND Numero_Pratica = '" & Glob_NumeroDomanda & "'"
        cmddac = New OleDbCommand(stringasql, Cn_Domande)
        CheckSurroga = cmddac.ExecuteReader
        ' The reader is closed before any further command runs on Cn_Domande. An open data reader
        ' on a connection blocks other commands on that same connection.
        If CheckSurroga.Read AndAlso CheckSurroga.HasRows Then
            CheckSurroga.Close()
            FlagInserimento = False
            Aggiornadati()
            ' After a save the event-description and collection-mandate buttons become usable,
            ' just as when CaricaDati finds an existing record.
            btnSalva.Enabled = True
            Btn_IncRisarcimento.Enabled = True
            Btn_DescEvento.Enabled = True
        Else
            CheckSurroga.Close()
            FlagInserimento = True
            ' New id = MAX + 1. For example, a stored maximum of 41 gives 42, converted to the
            ' string "42". On an empty table MAX returns NULL, the value is left alone, and "0" is
            ' turned into "1" below.
            cmdca = New OleDbCommand("Select max(Id_SoggettoSurroga)as MaxId from Dati_SoggettoSurroga", Cn_Domande)
            ReadInc = cmdca.ExecuteReader

            If ReadInc.Read AndAlso ReadInc.HasRows AndAlso Not IsDBNull(ReadInc(0)) Then
                If Not IsDBNull(ReadInc("MaxId")) Then
                    IdSoggettoSurrogaL = ReadInc("MaxId") + 1
                End If
            End If
            If IdSoggettoSurrogaL = "0" Then
                IdSoggettoSurrogaL = "1"
            End If
            ReadInc.Close()

            InserisciIncidenti = New OleDbCommand

            'inserisci record surrogaB
            Try
                ' OleDb binds parameters by position, not by name. The Parameters.Add calls must
                ' follow the order of the placeholders in VALUES.
                InserisciIncidenti.CommandText = "insert into Surroga_B (Anno,cod_patronato, cod_ufficio, Numero_Pratica,via, civico, cap,Cod_fisco_comune,Provincia,Data,Ora,IdSoggettoSurroga) values (@Anno,@cod_patronato,@cod_ufficio,@Numero_Pratica,@Via,@civico,@Cap,@Cod_fisco_comune,@Provincia,@Data,@Ora,@IdSoggettoSurroga)"

                InserisciIncidenti.Connection = Cn_Domande
                InserisciIncidenti.Parameters.Add("@Anno", Glob_AnnoCorrente)
                InserisciIncidenti.Parameters.Add("@cod_patronato", Glob_CodicePatronato)
                InserisciIncidenti.Parameters.Add("@cod_ufficio", Glob_CodiceUfficio)
                InserisciIncidenti.Parameters.Add("@Numero_Pratica", Glob_NumeroDomanda)
                InserisciIncidenti.Parameters.Add("@Via", TxtLuogoInfortunioB.Text)
                InserisciIncidenti.Parameters.Add("@civico", txtNumCivIncidente.Text)
                InserisciIncidenti.Parameters.Add("@Cap", cboCapInfortunioB.Text)
                ' Stores the comune code (SelectedValue), not the visible comune name.
                InserisciIncidenti.Parameters.Add("@Cod_fisco_comune", cboComInfortunioB.SelectedValue)
                InserisciIncidenti.Parameters.Add("@Provincia", txtProvB.Text)
                InserisciIncidenti.Parameters.Add("@Data", txtDataInfortunio.Text)
                InserisciIncidenti.Parameters.Add("@Ora", txtOraInfortunio.Text)
                InserisciIncidenti.Parameters.Add("@IdSoggettoSurroga", IdSoggettoSurrogaL)
                InserisciIncidenti.ExecuteNonQuery()

                Dim cmd As OleDbCommand

                cmd = New OleDbCommand
                Try
                    ' The subject row carries the same practice key and id as the Surroga_B row,
                    ' which is how CaricaDati and btnCancella find it again.
                    cmd.CommandText = "insert into Dati_SoggettoSurroga (Id_SoggettoSurroga,Anno,cod_patronato, cod_ufficio, Num_Domanda,Tipologia_soggetto,Ragione_sociale,Cognome,Nome,via, civico, cap,Cod_fisco_comune,Provincia) values (@IdSoggettoSurroga,@Anno,@cod_patronato,@cod_ufficio, @Num_Domanda,@Tipologia_soggetto, @Ragione_sociale,@Cognome,@Nome,@Via, @civico, @Cap, @Cod_fisco_comune,@Provincia)"
                    cmd.Connection = Cn_Domande
                    cmd.Parameters.Add("@IdSoggettoSurroga", IdSoggettoSurrogaL)
                    cmd.Parameters.Add("@Anno", Glob_AnnoCorrente)
                    cmd.Parameters.Add("@cod_patronato", Glob_CodicePatronato)
                    cmd.Parameters.Add("@cod_ufficio", Glob_CodiceUfficio)
                    cmd.Parameters.Add("@Num_Domanda", Glob_NumeroDomanda)

                    ' Subject type: I0 when a ragione sociale is given, D0 otherwise. CaricaDati
                    ' only reads back subjects of these two types.
                    If TxtRagioneSociale.Text <> "" Then

                        cmd.Parameters.Add("@Tipologia_soggetto", "I0")
                    Else
                        cmd.Parameters.Add("@Tipologia_soggetto", "D0")
                    End If

                    cmd.Parameters.Add("@Ragione_sociale", TxtRagioneSociale.Text)

                    ' An empty surname or name is stored as the placeholder IGNOTO, which
                    ' CaricaDati later shows in red.
                    If txtCognome.Text = "" Then
                        cmd.Parameters.Add("@Cognome", "IGNOTO")
                    Else
                        cmd.Parameters.Add("@Cognome", txtCognome.Text)
                    End If
                    If TxtNome.Text = "" Then
                        cmd.Parameters.Add("@Nome", "IGNOTO")
                    Else
                        cmd.Parameters.Add("@Nome", TxtNome.Text)
                    End If

                    cmd.Parameters.Add("@Via", TxtVia.Text)
                    cmd.Parameters.Add("@civico", txtCiv.Text)
                    cmd.Parameters.Add("@Cap", CboCAPIncidente.Text)
                    ' SelectedValue is Nothing when no list item is selected, for example when the
                    ' text was typed. In that case the typed text is stored as the comune value.
                    If cboCittaIncidente.SelectedValue IsNot Nothing Then
                        cmd.Parameters.Add("@Cod_fisco_comune", cboCittaIncidente.SelectedValue.ToString)
                    Else
                        cmd.Parameters.Add("@Cod_fisco_comune", cboCittaIncidente.Text)
                    End If
                    cmd.Parameters.Add("@Provincia", txtProvIncidente.Text)

                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Errore Imprevisto: " & ex.Message, MsgBoxStyle.Critical)
                    Dim cmdAnnullaEvento As New OleDbCommand("DELETE FROM Surroga_B WHERE Anno = ? AND Cod_Patronato = ? AND Cod_Ufficio = ? AND Numero_Pratica = ? AND IdSoggettoSurroga = ?", Cn_Domande)
                    cmdAnnullaEvento.Parameters.Add("@Anno", Glob_AnnoCorrente)
                    cmdAnnullaEvento.Parameters.Add("@cod_patronato", Glob_CodicePatronato)
                    cmdAnnullaEvento.Parameters.Add("@cod_ufficio", Glob_CodiceUfficio)
                    cmdAnnullaEvento.Parameters.Add("@Numero_Pratica", Glob_NumeroDomanda)
                    cmdAnnullaEvento.Parameters.Add("@IdSoggettoSurroga", IdSoggettoSurrogaL)
                    cmdAnnullaEvento.ExecuteNonQuery()
                    Exit Sub
                End Try

                Dim cmdIncaricoPrivato As OleDbCommand

                cmdIncaricoPrivato = New OleDbCommand
                cmdIncaricoPrivato.Connection = Cn_Domande
                ' Marks the practice as having a quadro B surroga; btnCancella resets the same
                ' field to a blank.
                cmdIncaricoPrivato.CommandText = "update Dati_domanda  set " & " Indice_Surroga = 'B' " & " where Anno = " & Glob_AnnoCorrente & " and Cod_PatrAss ='" & Glob_CodicePatronato & "'  and Cod_Ufficio ='" & Glob_CodiceUfficio & "' and Num_Domanda ='" & Glob_NumeroDomanda & "'  "
                cmdIncaricoPrivato.ExecuteNonQuery()

                MsgBox("Dati correttamente salvati", MsgBoxStyle.Information)
                Btn_DescEvento.Enabled = True
                Btn_IncRisarcimento.Enabled = True
            Catch ex As Exception
                MsgBox("Errore Imprevisto: " & ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Deletes after confirmation. First the Surroga_B rows that join to a subject are removed and
    ''' the practice flag is cleared. Then the practice's subject rows are removed, and the form
    ''' closes. The join needs the subject rows, so their deletion has to come second.
    ''' </summary>
    Private Sub btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancella.Click
        Dim Msg As MsgBoxResult
        Dim LeggiCodSoggetto As OleDbDataReader
        Dim StringaSql As String
        Dim CmdLeggiCodSogget As OleDbCommand

        Msg = MsgBox("La Surroga Quadro B della domanda verrà eliminata definitivamente. Proseguire con l'operazione?", MsgBoxStyle.YesNo)
        If Msg = MsgBoxResult.Yes Then
            '''''prima di cencellare lo dich. sanitaria controllo se ha un numero surroga 8 che identifica il mio soggtto 
            StringaSql = "Select Id_SoggettoSurroga from Dati_SoggettoSurroga where id_SoggettoSurroga in (select idSoggettoSurroga from Surroga_B where Anno = '" & Glob_AnnoCorrente & "' AND Cod_Patronato = '" & Glob_CodicePatronato & "' AND Cod_Ufficio = '" & Glob_CodiceUfficio & "' AND Numero_Pratica = '" & Glob_NumeroDomanda & "')"
            CmdLeggiCodSogget = New OleDbCommand(StringaSql, Cn_Domande)
            LeggiCodSoggetto = CmdLeggiCodSogget.ExecuteReader
            If LeggiCodSoggetto.Read AndAlso LeggiCodSoggetto.HasRows Then
                IdSoggettoSurrogaL = LeggiCodSoggetto(0)

            End If
            LeggiCodSoggetto.Close()

            Try
                Dim cmdEliminaIncidenti As OleDbCommand
                Dim Aggiorna_Domande As OleDbCommand

                cmdEliminaIncidenti = New OleDbCommand()
                cmdEliminaIncidenti.Connection = Cn_Domande

                ' Through the INNER JOIN, only Surroga_B rows with a matching Dati_SoggettoSurroga
                ' row are deleted.
                cmdEliminaIncidenti.CommandText = "DELETE Surroga_B.* FROM Surroga_B INNER JOIN  Dati_SoggettoSurroga ON Surroga_B.IdSoggettoSurroga =  Dati_SoggettoSurroga.ID_SoggettoSurroga where Surroga_B.Anno = '" & Glob_AnnoCorrente & "' AND Surroga_B.Cod_Patronato = '" & Glob_CodicePatronato & "' AND Surroga_B.Cod_Ufficio = '" & Glob_CodiceUfficio & "' AND Surroga_B.Numero_Pratica = '" & Glob_NumeroDomanda & "'"
                cmdEliminaIncidenti.ExecuteNonQuery()

                Aggiorna_Domande = New OleDbCommand()
                Aggiorna_Domande.Connection = Cn_Domande
                ' Resets Indice_Surroga to a single blank, undoing the 'B' written by
                ' btnSalva_Click.
                Aggiorna_Domande.CommandText = "update Dati_domanda  set " & " Indice_Surroga = ' '" & " where Anno = " & Glob_AnnoCorrente & " and Cod_PatrAss ='" & Glob_CodicePatronato & "'  and Cod_Ufficio ='" & Glob_CodiceUfficio & "' and Num_Domanda ='" & Glob_NumeroDomanda & "'  "
                Aggiorna_Domande.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("Errore nella cancellazione: " & ex.Message, MsgBoxStyle.Critical)
                ' Leaves the form open and the subject rows untouched when the first phase fails.
                Exit Sub
            End Try

            Try
                Dim cmdEliminaSoggetto As OleDbCommand


                cmdEliminaSoggetto = New OleDbCommand()
                cmdEliminaSoggetto.Connection = Cn_Domande
                ' Removes every subject row of the practice by its key, not only the one linked
                ' through IdSoggettoSurrogaL.
                cmdEliminaSoggetto.CommandText = "delete from " & _
                       " Dati_SoggettoSurroga where " & _
                       " Anno = '" & Glob_AnnoCorrente & "' " & _
                       "AND Cod_Patronato = '" & Glob_CodicePatronato & "' " & _
                       "AND Cod_Ufficio = '" & Glob_CodiceUfficio & "' " & _
                       "AND Num_Domanda = '" & Glob_NumeroDomanda & "'"
                cmdEliminaSoggetto.ExecuteNonQuery()
                cmdEliminaSoggetto.Dispose()
                MsgBox("La domanda di surroga B è stata eliminata definitivamente.", MsgBoxStyle.Information)
            Catch ex As Exception
                MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
            End Try

            ' Reached even when the subject deletion failed; its error has already been shown.
            Me.Close()
        End If
    End Sub

    Private Sub Btn_DescEvento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_DescEvento.Click
        Frm_DescEvento.Show()
    End Sub

    Private Sub Btn_IncRisarcimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_IncRisarcimento.Click
        Frm_IncaricatoRiscossione_A.Show()
    End Sub

    ''' <summary>
    ''' Loads any existing quadro B into the form. First the subject id is found through Surroga_B.
    ''' Then the subject row fills the address controls, with comune and province codes turned into
    ''' names through Cn_Decod. Last, the Surroga_B row fills the event controls. The comune texts
    ''' and CAPs are also cached for Load to reapply.
    ''' </summary>
    Public Sub CaricaDati()
        Dim IdSoggettoSurroga As String = "0"
        Dim CheckIncidente_B As OleDbDataReader
        Dim cmdb As OleDbCommand
        Dim stringasql As String

        Dim cp As String = "0"
        Dim impSuCo As OleDbDataReader
        Dim StringaComune As String
        Dim impcom As OleDbCommand
        Dim impsu As OleDbDataReader
        Dim StringaSuProB As String
        Dim impsup As OleDbCommand
        Dim LeggiSoggettoSurroga As OleDbDataReader
        Dim StringaSottoSurroga As String
        Dim CmdLeggiSottoSurroga As OleDbCommand


        ' Finds the subject id by way of the practice's Surroga_B rows. With no Surroga_B row,
        ' IdSoggettoSurrogaL keeps its current value, normally "0".
        stringasql = "Select distinct Id_SoggettoSurroga from Dati_SoggettoSurroga where id_SoggettoSurroga in (select idSoggettoSurroga from Surroga_B where Anno = '" & Glob_AnnoCorrente & "' AND Cod_Patronato = '" & Glob_CodicePatronato & "' AND Cod_Ufficio = '" & Glob_CodiceUfficio & "' AND Numero_Pratica = '" & Glob_NumeroDomanda & "')"
        CmdLeggiSottoSurroga = New OleDbCommand(stringasql, Cn_Domande)
        LeggiSoggettoSurroga = CmdLeggiSottoSurroga.ExecuteReader
        If LeggiSoggettoSurroga.Read AndAlso LeggiSoggettoSurroga.HasRows Then
            IdSoggettoSurrogaL = LeggiSoggettoSurroga(0)
        End If
        LeggiSoggettoSurroga.Close()

        ' The id is concatenated unquoted, so the column is compared as a number. With the value
        ' "0", only a subject with id 0 could match.
        StringaSottoSurroga = " select * from Dati_SoggettoSurroga WHERE  Id_SoggettoSurroga = " & IdSoggettoSurrogaL & " and Anno = '" & Glob_AnnoCorrente & "' AND Cod_Patronato = '" & Glob_CodicePatronato & "' AND Cod_Ufficio = '" & Glob_CodiceUfficio & "' AND Num_Domanda = '" & Glob_NumeroDomanda & "' AND (Tipologia_Soggetto = 'D0' OR Tipologia_Soggetto = 'I0')"
        CmdLeggiSottoSurroga = New OleDbCommand(StringaSottoSurroga, Cn_Domande)
        LeggiSoggettoSurroga = CmdLeggiSottoSurroga.ExecuteReader
        If LeggiSoggettoSurroga.Read AndAlso LeggiSoggettoSurroga.HasRows Then

            If Not IsDBNull(LeggiSoggettoSurroga("Id_SoggettoSurroga")) Then
                IdSoggettoSurrogaL = LeggiSoggettoSurroga("Id_SoggettoSurroga")
            End If

            If Not IsDBNull(LeggiSoggettoSurroga("Ragione_sociale")) Then
                TxtRagioneSociale.Text = LeggiSoggettoSurroga("Ragione_sociale").ToString
            End If

            If Not IsDBNull(LeggiSoggettoSurroga("Cognome")) Then
                txtCognome.Text = LeggiSoggettoSurroga("Cognome").ToString
            End If

            If Not IsDBNull(LeggiSoggettoSurroga("Nome")) Then
                TxtNome.Text = LeggiSoggettoSurroga("nome").ToString
            End If

            If Not IsDBNull(LeggiSoggettoSurroga("Via")) Then
                TxtVia.Text = LeggiSoggettoSurroga("Via").ToString
            End If

            If Not IsDBNull(LeggiSoggettoSurroga("civico")) Then
                txtCiv.Text = LeggiSoggettoSurroga("civico").ToString
            End If

            If Not IsDBNull(LeggiSoggettoSurroga("Cap")) Then
                CboCAPIncidente.Text = LeggiSoggettoSurroga("Cap").ToString
            End If

            If Not IsDBNull(LeggiSoggettoSurroga("Cod_fisco_comune")) Then
                cboComInfortunioB.Text = LeggiSoggettoSurroga("Cod_fisco_comune").ToString
            End If

            ' Cached because the province cascade below clears CboCAPIncidente; Load writes it
            ' back.
            Cap_Incidente = LeggiSoggettoSurroga("Cap").ToString

            'fine parte Incidente

            StringaComune = "SELECT  Comune as Descrizione FROM Cod_Fisco_Comuni WHERE  Codice = ?"
            ' Turns the stored comune code into the comune name, which is what the combo displays.
            impcom = New OleDbCommand(StringaComune, Cn_Decod)
            impcom.Parameters.AddWithValue("?", LeggiSoggettoSurroga("Cod_fisco_comune").ToString)
            impSuCo = impcom.ExecuteReader
            If impSuCo.Read AndAlso impSuCo.HasRows AndAlso Not IsDBNull(impSuCo(0)) Then
                If Not IsDBNull(impSuCo("Descrizione")) Then
                    ' cp starts as "0". If the lookup finds no comune, that "0" is the text placed
                    ' in cboCittaIncidente below.
                    cp = impSuCo("Descrizione")
                    Com_Incidente = cp
                End If
            End If
            impSuCo.Close()

            If Not IsDBNull(LeggiSoggettoSurroga("Provincia")) Then
                cboCittaIncidente.Text = cp
            End If

            StringaSuProB = "SELECT  Descrizione FROM province WHERE  Codice = ?"
            impsup = New OleDbCommand(StringaSuProB, Cn_Decod)
            impsup.Parameters.AddWithValue("?", LeggiSoggettoSurroga("Provincia").ToString)
            impsu = impsup.ExecuteReader
            If impsu.Read AndAlso impsu.HasRows Then
                If Not IsDBNull(impsu("Descrizione")) Then
                    ' Setting the description selects the province item and fires
                    ' cboProvIncidente_SelectedIndexChanged. That handler rebinds
                    ' cboCittaIncidente and overwrites txtProvIncidente from the selection.
                    cboProvIncidente.Text = impsu("Descrizione")
                End If
            End If

            If Not IsDBNull(LeggiSoggettoSurroga("Provincia")) Then
                ' Runs after the cascade, so the stored province code wins over whatever the
                ' handler wrote.
                txtProvIncidente.Text = LeggiSoggettoSurroga("Provincia").ToString
            End If

            impsu.Close()

        End If
        LeggiSoggettoSurroga.Close()

        stringasql = " select * from Surroga_B WHERE Anno = '" & Glob_AnnoCorrente & "' AND Cod_Patronato = '" & Glob_CodicePatronato & "' AND Cod_Ufficio = '" & Glob_CodiceUfficio & "' AND Numero_pratica = '" & Glob_NumeroDomanda & "' "
        cmdb = New OleDbCommand(stringasql, Cn_Domande)
        CheckIncidente_B = cmdb.ExecuteReader
        ' Event part: an existing Surroga_B row enables the two follow-up buttons and fills the
        ' place, date and time fields.
        If CheckIncidente_B.Read AndAlso CheckIncidente_B.HasRows Then

            Btn_IncRisarcimento.Enabled = True
            Btn_DescEvento.Enabled = True

            If Not IsDBNull(CheckIncidente_B("Via")) Then
                TxtLuogoInfortunioB.Text = CheckIncidente_B("Via").ToString
            End If

            If Not IsDBNull(CheckIncidente_B("civico")) Then
                txtNumCivIncidente.Text = CheckIncidente_B("civico").ToString
            End If

            If Not IsDBNull(CheckIncidente_B("Cap")) Then
                cboCapInfortunioB.Text = CheckIncidente_B("Cap").ToString
            End If

            If Not IsDBNull(CheckIncidente_B("Cod_fisco_comune")) Then
                cboComInfortunioB.Text = CheckIncidente_B("Cod_fisco_comune").ToString
            End If

            If Not IsDBNull(CheckIncidente_B("Data")) Then
                txtDataInfortunio.Text = CheckIncidente_B("Data").ToString
            End If

            If Not IsDBNull(CheckIncidente_B("Ora")) Then
                txtOraInfortunio.Text = CheckIncidente_B("Ora").ToString
            End If

            ' Cached because the cboSuProB cascade below rebinds cboComInfortunioB and its CAP
            ' list.
            Cap_Evento = CheckIncidente_B("Cap").ToString
            Dim cpEvento As String

            ' Same code-to-name lookup as for the subject, this time for the event comune.
            StringaComune = "SELECT  Comune as Descrizione FROM Cod_Fisco_Comuni WHERE  Codice = ?"
            impcom = New OleDbCommand(StringaComune, Cn_Decod)
            impcom.Parameters.AddWithValue("?", CheckIncidente_B("Cod_fisco_comune").ToString)
            impSuCo = impcom.ExecuteReader
            If impSuCo.Read AndAlso impSuCo.HasRows Then
                If Not IsDBNull(impSuCo("Descrizione")) Then
                    cpEvento = impSuCo("Descrizione")
                    Com_Evento = cpEvento
                End If
            End If
            impSuCo.Close()

            If Not IsDBNull(CheckIncidente_B("Provincia")) Then
                txtProvB.Text = CheckIncidente_B("Provincia").ToString
            End If


            If Not IsDBNull(CheckIncidente_B("Provincia")) Then
                cboComInfortunioB.Text = cpEvento
            End If

            Dim Superv As OleDbCommand
            Dim Sup As OleDbDataReader


            StringaSuProB = "SELECT  Descrizione FROM province WHERE  Codice = ?"
            Superv = New OleDbCommand(StringaSuProB, Cn_Decod)
            Superv.Parameters.AddWithValue("?", CheckIncidente_B("Provincia").ToString)
            Sup = Superv.ExecuteReader
            If Sup.Read AndAlso Sup.HasRows Then
                If Not IsDBNull(Sup("Descrizione")) Then
                    ' Selecting the province here fires cboSuProB_SelectedIndexChanged. That
                    ' handler resets the event comune list, which is why Com_Evento and Cap_Evento
                    ' are reapplied in Load.
                    cboSuProB.Text = Sup("Descrizione")


                End If

            End If
            Sup.Close()

        Else

            ' In consultation mode a practice with no quadro B has nothing to show, so the form
            ' closes. In other modes the empty form stays open for a new entry.
            If ModalitaFlusso = TipoModalitaFlusso.Consultazione Then

                MsgBox("La Domanda non ha Surroghe Quadro B", MsgBoxStyle.Information)
                Me.Close()

            End If
        End If
        CheckIncidente_B.Close()


        ' Highlights the IGNOTO placeholder that a save writes for a missing surname or name.
        If txtCognome.Text = "IGNOTO" Then
            txtCognome.ForeColor = Color.Red
        End If
        If TxtNome.Text = "IGNOTO" Then
            TxtNome.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Update path of btnSalva_Click. The subject row is updated first, then the Surroga_B row,
    ''' both filtered by the practice key and IdSoggettoSurrogaL. If the subject update fails, the
    ''' event update is skipped.
    ''' </summary>
    Public Sub Aggiornadati()

        Dim AggiornaIncidenti As OleDbCommand
        Dim AggiornaSoggetto As OleDbCommand
        Dim IDCitta As String = "0"
        Dim IDCittab As String = "0"
        Dim noncentro As Boolean = True


        ' An empty city text means no comune was chosen; the SelectedValue branch below is then
        ' skipped.
        If cboCittaIncidente.Text = "" Then
            noncentro = False
        End If

        AggiornaSoggetto = New OleDbCommand
        Try


            AggiornaSoggetto.Connection = Cn_Domande
            ' The WHERE part is concatenated while the SET values are parameters. The Add calls
            ' below must follow the SET order, because OleDb binds by position.
            AggiornaSoggetto.CommandText = "update Dati_SoggettoSurroga  set " & _
            "Tipologia_soggetto=@Tipologia_soggetto," & _
          "Ragione_sociale=@Ragione_sociale," & _
            "Cognome=@Cognome," & _
        "Nome=@Nome," & _
              "via=@Via," & _
             "civico=@civico," & _
              "cap=@cap," & _
              "Cod_fisco_comune=@Cod_fisco_comune," & _
             "Provincia=@Provincia" & _
             " where  " & _
             "Id_SoggettoSurroga = " & IdSoggettoSurrogaL & _
             " and anno = '" & Glob_AnnoCorrente & "' and " & _
            "Cod_Patronato = '" & Glob_CodicePatronato & "' " & _
            " and Cod_Ufficio = '" & Glob_CodiceUfficio & "' and " & _
            "Num_Domanda = '" & Glob_NumeroDomanda & "'"


            AggiornaSoggetto.Parameters.Clear()
            If Not TxtRagioneSociale.Text = "" Then

                AggiornaSoggetto.Parameters.AddWithValue("@Tipologia_soggetto", "I0")
            Else
                AggiornaSoggetto.Parameters.AddWithValue("@Tipologia_soggetto", "D0")
            End If

            AggiornaSoggetto.Parameters.AddWithValue("@Ragione_sociale", TxtRagioneSociale.Text)

            ' Unlike the insert, IGNOTO is only written when there is no ragione sociale either.
            ' For a company subject, for example, an empty surname stays empty.
            If txtCognome.Text = "" And TxtRagioneSociale.Text = "" Then
                AggiornaSoggetto.Parameters.Add("@Cognome", "IGNOTO")
            Else
                AggiornaSoggetto.Parameters.Add("@Cognome", txtCognome.Text)

            End If
            If TxtNome.Text = "" And TxtRagioneSociale.Text = "" Then
                AggiornaSoggetto.Parameters.Add("@Nome", "IGNOTO")
            Else
                AggiornaSoggetto.Parameters.Add("@Nome", TxtNome.Text)
            End If


            AggiornaSoggetto.Parameters.AddWithValue("@Via", TxtVia.Text)
            AggiornaSoggetto.Parameters.AddWithValue("@civico", txtCiv.Text)
            AggiornaSoggetto.Parameters.AddWithValue("@Cap", CboCAPIncidente.Text)
            ' A selected comune stores its code. Otherwise the visible text is stored, which can
            ' be a comune name restored by Load.
            If noncentro = True AndAlso cboCittaIncidente.SelectedValue IsNot Nothing Then
                AggiornaSoggetto.Parameters.AddWithValue("@Cod_fisco_comune", cboCittaIncidente.SelectedValue.ToString)
            Else
                AggiornaSoggetto.Parameters.AddWithValue("@Cod_fisco_comune", cboCittaIncidente.Text)
            End If
            AggiornaSoggetto.Parameters.AddWithValue("@Provincia", txtProvIncidente.Text)
            AggiornaSoggetto.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Errore Imprevisto: " & ex.Message, MsgBoxStyle.Critical)
            Exit Sub

        End Try

        AggiornaIncidenti = New OleDbCommand
        AggiornaIncidenti.Connection = Cn_Domande

        'aggiorna i dati del quadrobeeee 
        Try
            AggiornaIncidenti.CommandText = "update Surroga_B  set " & _
            "via=@Via," & _
             "civico=@civico," & _
              "cap=@cap," & _
              "Cod_fisco_comune=@Cod_fisco_comune," & _
             "Provincia=@Provincia," & _
              "Data=@Data," & _
             "Ora=@Ora" & _
             " where  " & _
             "anno = '" & Glob_AnnoCorrente & "' and " & _
            "Cod_Patronato = '" & Glob_CodicePatronato & "' " & _
            " and Cod_Ufficio = '" & Glob_CodiceUfficio & "' and " & _
            "Numero_Pratica = '" & Glob_NumeroDomanda & "' and " & "IdSoggettoSurroga = " & _
          IdSoggettoSurrogaL & " "

            AggiornaIncidenti.Parameters.Clear()

            AggiornaIncidenti.Parameters.AddWithValue("@Via", TxtLuogoInfortunioB.Text)
            AggiornaIncidenti.Parameters.AddWithValue("@civico", txtNumCivIncidente.Text)
            AggiornaIncidenti.Parameters.AddWithValue("@Cap", cboCapInfortunioB.Text)
            ' Needs a selected event comune. If none is selected, ToString on Nothing throws, the
            ' Catch below reports it, and Surroga_B stays unchanged while the subject update has
            ' already run.
            AggiornaIncidenti.Parameters.AddWithValue("@Cod_fisco_comune", cboComInfortunioB.SelectedValue.ToString)
            AggiornaIncidenti.Parameters.AddWithValue("@Provincia", txtProvB.Text)
            AggiornaIncidenti.Parameters.AddWithValue("@Data", txtDataInfortunio.Text)
            AggiornaIncidenti.Parameters.AddWithValue("@Ora", txtOraInfortunio.Text)


            AggiornaIncidenti.ExecuteNonQuery()

            MsgBox("Dati correttamente aggiornati", MsgBoxStyle.Information)


        Catch ex As Exception
            MsgBox("Errore Imprevisto: " & ex.Message, MsgBoxStyle.Critical)

        End Try
    End Sub

    ''' <summary>
    ''' Surname and ragione sociale exclude each other: any surname disables the ragione sociale
    ''' field, and the handler at the end of the form does the reverse for the name fields.
    ''' </summary>
    Private Sub txtCognome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCognome.TextChanged
        If txtCognome.Text = "" Then
            TxtRagioneSociale.Enabled = True
        Else
            TxtRagioneSociale.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Checks the event fields before any save. It requires province, comune, place, CAP and date,
    ''' a parseable date not later than today, and a parseable time not later than now when the date
    ''' is today. The first failing check shows a message and returns False.
    ''' </summary>
    Public Function ControllaDati() As Boolean
        ' The current time is captured once, at the start; it is the limit for a same-day time in
        ' the last check.
        Dim ora As String = TimeValue(Now)
        'controllo Data Infortunio
        If cboSuProB.Text = "" Then
            MsgBox("Inserire i dati dell'evento", MsgBoxStyle.Information)
            Return False
        End If
        If cboComInfortunioB.Text = "" Then
            MsgBox("Inserire i dati dell'evento", MsgBoxStyle.Information)
            Return False
        End If
        If TxtLuogoInfortunioB.Text = "" Then
            MsgBox("Inserire i dati dell'evento", MsgBoxStyle.Information)
            Return False
        End If
        If cboCapInfortunioB.Text = "" Then
            MsgBox("Inserire i dati dell'evento", MsgBoxStyle.Information)
            Return False
        End If
        ' Only the exact blank text of the date mask counts as empty here. A partly filled date
        ' falls through to the CDate check below.
        If txtDataInfortunio.Text = "  /  /" Then
            MsgBox("Inserire i dati dell'evento", MsgBoxStyle.Information)
            Return False
        End If
        Try
            ' The formatted value is discarded; the call only serves to make CDate throw on a date
            ' it cannot parse.
            Format(CDate(txtDataInfortunio.Text), "dd/MM/yyyy")
        Catch ex As Exception
            MsgBox("La data non è congruente", MsgBoxStyle.Critical)
            txtDataInfortunio.Focus()
            Return False
        End Try

        ' Formatting Now as a date drops the time, so the comparison is by day. A date typed for
        ' tomorrow is rejected; today's date passes on to the time check.
        If (CDate(txtDataInfortunio.Text) > CDate(Format(Now, "dd/MM/yyyy"))) Then
            MsgBox("La data infortunio non può essere maggiore della data odierna", MsgBoxStyle.Information)
            Return False
        End If

        Try
            ' As with the date, only the success of CDate matters; the 12-hour format of the
            ' discarded result has no effect.
            Format(CDate(txtOraInfortunio.Text), "hh:mm")
        Catch ex As Exception
            MsgBox("L'ora non è congruente", MsgBoxStyle.Critical)
            txtOraInfortunio.Focus()
            Return False
        End Try

        ' Both conversions were already checked above, so the non-short-circuit And cannot throw
        ' here. For example, with today's date, 18:30 entered and the current time 10:15, the
        ' check rejects the time.
        If (CDate(txtDataInfortunio.Text) = CDate(Format(Now, "dd/MM/yyyy"))) And (CDate(txtOraInfortunio.Text) > CDate(ora)) Then
            MsgBox("L'ora dell'infortunio non può essere maggiore della data odierna", MsgBoxStyle.Information)
            Return False
        End If
        Return True
    End Function

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub LblTitolo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblTitolo3.Click

    End Sub

    ''' <summary>
    ''' Mirror of txtCognome_TextChanged: a ragione sociale disables surname and name, and clearing
    ''' it re-enables both.
    ''' </summary>
    Private Sub TxtRagioneSociale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtRagioneSociale.TextChanged

        If TxtRagioneSociale.Text = "" Then

            txtCognome.Enabled = True
            TxtNome.Enabled = True

        Else

            txtCognome.Enabled = False
            TxtNome.Enabled = False

        End If
    End Sub
End Class
