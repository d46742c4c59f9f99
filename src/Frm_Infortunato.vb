' Loads, edits and deletes the injured person tied to the current application, together with that
' person's vehicle details and insurer. The application is identified by year, Cod_Patronato,
' Cod_Ufficio and Numero_Domanda. On load the province list is bound, then CaricaDati fills the
' controls from Surroga_A, then from the 'E0' row of Dati_SoggettoSurroga, then from
' Assicurazione. Province, city and CAP combos cascade, and the Inibisci flag stops their handlers
' while lists are rebound. Saving inserts a new subject and insurer and links them in Surroga_A,
' or updates them once idSurr and SoggettoSurroga show that a subject already exists. Deleting
' clears the link fields and removes both rows.
Imports System.Data.OleDb
Public Class Frm_Infortunato
    ''' <summary>
    ''' While True, the combo SelectedIndexChanged handlers return at once. It is raised around
    ''' every DataSource rebinding so that setting a list does not start the next level of the
    ''' cascade.
    ''' </summary>
    Dim Inibisci As Boolean = False
    ''' <summary>
    ''' Becomes True once an 'E0' subject row is known to exist, either loaded in CaricaDati or
    ''' inserted by save. Together with a non-zero idSurr it sends the save button to
    ''' ModificaInfortunato instead of inserting again.
    ''' </summary>
    Dim SoggettoSurroga As Boolean = False

    ''' <summary>
    ''' Subject id read from Surroga_A.IdConducente_Infortunato, or set to the new id after an
    ''' insert. A value of 0 means no subject is linked.
    ''' </summary>
    Dim idSurr As Integer
    ''' <summary>
    ''' Id of the linked Assicurazione row. A value of 0 skips loading, updating and deleting the
    ''' insurer.
    ''' </summary>
    Dim idAssicurazione_CondInfortunato As Integer

    ''' <summary>
    ''' The province list is bound while Inibisci is True, and Inibisci is reset before CaricaDati
    ''' so that the saved province and city can drive the cascade. InitForm runs last and only
    ''' changes which controls are enabled or visible.
    ''' </summary>
    Private Sub Frm_Infortunato_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Inibisci = True
        Dim CmbProv As New OleDbDataAdapter("SELECT Descrizione,Codice FROM Province ORDER BY Descrizione", Cn_Decod)
        Dim TabellaProv As New DataTable
        CmbProv.Fill(TabellaProv)

        CmbProvTrasportato.DataSource = TabellaProv
        CmbProvTrasportato.ValueMember = "Codice"
        CmbProvTrasportato.DisplayMember = "Descrizione"
        CmbProv.Dispose()
        ' With no province selected, the city and CAP combos stay empty until CaricaDati or the
        ' user picks one.
        CmbProvTrasportato.SelectedIndex = -1

        Inibisci = False


        'BLOCCO DATI_ASSICURAZIONE
        CaricaDati()

        InitForm()
    End Sub

    ''' <summary>
    ''' OleDb binds parameters by position, not by name. These three keys are appended last and in
    ''' this order, so every caller must add its own parameters in the order of their placeholders
    ''' before the WHERE keys. A global that is Nothing is sent as an empty string.
    ''' </summary>
    Private Sub AggiungiParametriDomanda(ByVal Cmd As OleDbCommand)
        Cmd.Parameters.AddWithValue("@Cod_Patronato", If(Glob_CodicePatronato, ""))
        Cmd.Parameters.AddWithValue("@Cod_Ufficio", If(Glob_CodiceUfficio, ""))
        Cmd.Parameters.AddWithValue("@Numero_Domanda", If(Glob_NumeroDomanda, ""))
    End Sub

    ''' <summary>
    ''' Performs three reads in order. The Surroga_A row supplies the subject and insurer ids, the
    ''' 'E0' subject row fills the person and address controls, and the insurer row is read only
    ''' when its id is non-zero. A null column leaves its control unchanged, and only the first row
    ''' of each reader is used.
    ''' </summary>
    Sub CaricaDati()

        Dim Rs As OleDbDataReader
        ' Rows whose IdConducente_Infortunato is null are excluded. After a delete that field
        ' holds 0, so the row still matches; idSurr then becomes 0 and the insurer id becomes 0.
        Dim CmdSurroga As New OleDbCommand("select * from Surroga_A  where Anno = " & Glob_AnnoCorrente & " and Cod_Patronato = @Cod_Patronato and Cod_Ufficio = @Cod_Ufficio and Numero_Domanda = @Numero_Domanda AND IdConducente_Infortunato IS NOT NULL ", Cn_Domande)
        AggiungiParametriDomanda(CmdSurroga)
        Rs = CmdSurroga.ExecuteReader
        If Rs.Read() AndAlso Rs.HasRows Then
            If Not IsDBNull(Rs("TipoMezzo_CondInfortunato")) Then
                TxtTipoMezzoCond.Text = Rs("TipoMezzo_CondInfortunato").ToString
            End If
            If Not IsDBNull(Rs("TargaMezzo_CondInfortunato")) Then
                txtTargaMezzoCond.Text = Rs("TargaMezzo_CondInfortunato").ToString
            End If
            If Not IsDBNull(Rs("idAssicurazione_CondInfortunato")) Then
                idAssicurazione_CondInfortunato = Convert.ToInt32(Rs("idAssicurazione_CondInfortunato"))
            End If

            Glob_idSurr = CInt(Rs("idAssicurazione_CondInfortunato"))

            If Not IsDBNull(Rs("IdConducente_Infortunato")) Then
                idSurr = Convert.ToInt32(Rs("IdConducente_Infortunato"))
            End If

            If Not IsDBNull(Rs("Proprietario_CondInfortunato")) Then
                txtProprietarioInfortunato.Text = Rs("Proprietario_CondInfortunato").ToString
            End If
        End If
        Rs.Close()

        ' @Anno is added before AggiungiParametriDomanda because it comes first in the WHERE
        ' clause.
        Dim CmdSoggetto As New OleDbCommand("select * from  Dati_SoggettoSurroga  where Anno = @Anno and Cod_Patronato = @Cod_Patronato and Cod_Ufficio = @Cod_Ufficio and Num_Domanda = @Numero_Domanda and Tipologia_Soggetto ='E0' ", Cn_Domande)
        CmdSoggetto.Parameters.AddWithValue("@Anno", If(Glob_AnnoCorrente, ""))
        AggiungiParametriDomanda(CmdSoggetto)
        Rs = CmdSoggetto.ExecuteReader
        If Rs.Read() AndAlso Rs.HasRows Then
            SoggettoSurroga = True

            If Not IsDBNull(Rs("Cognome")) Then
                TxtCognomeTrasp.Text = Rs("Cognome").ToString
            End If
            If Not IsDBNull(Rs("Nome")) Then
                TxtNomeTrasportato.Text = Rs("Nome").ToString
            End If
            If Not IsDBNull(Rs("Provincia")) Then
                ' Inibisci is False here, so setting the province fires its handler, which loads
                ' that province's cities. The city assignment then loads the CAP list, and only
                ' after that can the CAP value be matched. Reordering these three assignments
                ' would leave the later combos without a matching item.
                CmbProvTrasportato.SelectedValue = Rs("Provincia").ToString
            End If
            If Not IsDBNull(Rs("Cod_Fisco_Comune")) Then
                CmbCittaTrasportato.SelectedValue = Rs("Cod_Fisco_Comune").ToString
            End If
            If Not IsDBNull(Rs("Cap")) Then
                CmbCAPTrasportato.SelectedValue = Rs("Cap").ToString
            End If
            If Not IsDBNull(Rs("Via")) Then
                TxtViaTrasportato.Text = Rs("Via").ToString
            End If
            If Not IsDBNull(Rs("Civico")) Then
                TxtCivTrasportato.Text = Rs("Civico").ToString
            End If

        End If
        Rs.Close()
        ' Save stores "IGNOTO" when a name is left blank, and here that value is shown in red to
        ' mark it.
        If TxtCognomeTrasp.Text = "IGNOTO" Then
            TxtCognomeTrasp.ForeColor = Color.Red
        End If
        If TxtNomeTrasportato.Text = "IGNOTO" Then
            TxtNomeTrasportato.ForeColor = Color.Red
        End If
        ' Example: after btnCancella the Surroga_A row holds idAssicurazione_CondInfortunato = 0,
        ' so no insurer read is made and the insurer boxes stay empty.
        If Not idAssicurazione_CondInfortunato = 0 Then
            Rs = New OleDbCommand("select * from Assicurazione where IDAssicurazione = " & idAssicurazione_CondInfortunato, Cn_Domande).ExecuteReader
            If Rs.Read() AndAlso Rs.HasRows Then
                If Not IsDBNull(Rs("Compagnia")) Then
                    TxtAssiTrasportato.Text = Rs("Compagnia").ToString
                End If
                If Not IsDBNull(Rs("Agenzia")) Then
                    TxtAgenziaTrasp.Text = Rs("Agenzia").ToString
                End If
                If Not IsDBNull(Rs("Via")) Then
                    TxtViaAssTrasp.Text = Rs("Via").ToString
                End If
                If Not IsDBNull(Rs("Numero_Polizza")) Then
                    TxtPolizzaTrasp.Text = Rs("Numero_Polizza").ToString
                End If
                If Not IsDBNull(Rs("Scadenza")) Then
                    TxtScadTrasportato.Text = Rs("Scadenza").ToString
                End If
            End If
            Rs.Close()
        End If

    End Sub

    ''' <summary>
    ''' When a real province is chosen, its code is copied into TxtProvTrasportato, which is the
    ''' value saved as Provincia. The cities whose SiglaProvincia equals that code are then loaded
    ''' and no city is left selected. Inibisci is held around the rebinding so that the city handler
    ''' does not fire on the new DataSource.
    ''' </summary>
    Private Sub CmbProvTrasportato_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbProvTrasportato.SelectedIndexChanged
        If Inibisci = True Then Exit Sub
        If CmbProvTrasportato.SelectedValue <> "" Then
            Inibisci = True
            TxtProvTrasportato.Text = CmbProvTrasportato.SelectedValue
            Dim CmbCitta As New OleDbDataAdapter("SELECT  Codice as Codice,Comune as Descrizione FROM Cod_Fisco_Comuni WHERE  SiglaProvincia = @SiglaProvincia ORDER BY 2", Cn_Decod)
            CmbCitta.SelectCommand.Parameters.AddWithValue("@SiglaProvincia", CmbProvTrasportato.SelectedValue.ToString)
            Dim TabellaComune As New DataTable
            CmbCitta.Fill(TabellaComune)
            CmbCittaTrasportato.DataSource = TabellaComune
            CmbCittaTrasportato.ValueMember = "Codice"
            CmbCittaTrasportato.DisplayMember = "Descrizione"
            CmbCitta.Dispose()
            CmbCittaTrasportato.SelectedIndex = -1
            ' The city combo is enabled and given the Obbligatorio colour only after a province
            ' has supplied its list.
            CmbCittaTrasportato.Enabled = True
            CmbCittaTrasportato.BackColor = Obbligatorio
            Inibisci = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the distinct CAP values for the selected city's Codice, which is matched against
    ''' CODICECATASTALE. The CAP list is left unselected. The flag is raised first so that nested
    ''' selection events do nothing.
    ''' </summary>
    Private Sub CmbCittaTrasportato_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCittaTrasportato.SelectedIndexChanged
        If Inibisci = False Then
            Inibisci = True
            If CmbCittaTrasportato.SelectedValue <> "" Then
                Dim CmbCAP As New OleDbDataAdapter("select distinct(CAP) from CAP_Sedi_NEW where CODICECATASTALE = @CodiceCatastale order by cap", Cn_Decod)
                CmbCAP.SelectCommand.Parameters.AddWithValue("@CodiceCatastale", CmbCittaTrasportato.SelectedValue.ToString)
                Dim TabellaCAP As New DataTable
                CmbCAP.Fill(TabellaCAP)
                CmbCAPTrasportato.DataSource = TabellaCAP
                CmbCAPTrasportato.ValueMember = "cap"
                CmbCAPTrasportato.DisplayMember = "cap"
                CmbCAP.Dispose()
                CmbCAPTrasportato.SelectedIndex = -1
            End If
            Inibisci = False

        End If
    End Sub

    ''' <summary>
    ''' Checks run in order: the date in ControllaDati_I, then the name lengths in CheckForm, and
    ''' the save stops if either fails. For an existing subject the save only updates. Otherwise it
    ''' inserts the subject, inserts the insurer, and writes both ids into the application's
    ''' Surroga_A row. Any exception in this path, including one raised by SalvaAssicurazione's id
    ''' query, ends in the message box below.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalvaTrasp.Click
        If Not ControllaDati_I() Then Exit Sub
        Try

            If Not CheckForm() Then Exit Sub

            ' Both conditions are required. A Surroga_A row reset by btnCancella has idSurr = 0,
            ' so even with a subject present the save falls through to a new insert.
            If SoggettoSurroga = True And Not idSurr = 0 Then
                ModificaInfortunato(idSurr, idAssicurazione_CondInfortunato)
                Exit Sub
            End If
            ' The new subject id is the table maximum plus one, or 1 when the table is empty or
            ' its maximum is null. Example: a maximum of 41 gives 42.
            Dim ID_Soggetto As Integer = 1
            Dim Cognome As String = UCase(Trim(TxtCognomeTrasp.Text))
            Dim Nome As String = UCase(Trim(TxtNomeTrasportato.Text))

            'ISTRUZIONI PER SALVARE IN DATI SOGGETTO SURROGA
            Dim Rs As OleDbDataReader = New OleDbCommand("select  max(ID_SoggettoSurroga) AS ID_SoggettoSurroga from  Dati_SoggettoSurroga", Cn_Domande).ExecuteReader
            If Rs.Read AndAlso Rs.HasRows AndAlso Not IsDBNull(Rs(0)) Then
                If Not IsDBNull(Rs.Item("ID_SoggettoSurroga")) Then
                    ID_Soggetto = Rs.Item("ID_SoggettoSurroga") + 1
                End If
            End If
            Rs.Close()

            Dim Cm As New OleDbCommand
            Cm.CommandText = "insert into dati_soggettoSurroga  (ID_SoggettoSurroga,Anno,Cod_Patronato,Cod_Ufficio,Num_Domanda,Tipologia_soggetto,Ragione_Sociale,Cognome,Nome,Via,Civico,Cap,Cod_Fisco_Comune,Provincia " _
                & ") values (@ID_SoggettoSurroga,@Anno,@Cod_Patronato,@Cod_Ufficio,@Num_Domanda,@Tipologia_soggetto,@Ragione_Sociale,@Cognome,@Nome,@Via,@Civico,@CAP,@Cod_Fisco_Comune,@Provincia )"
            Cm.Connection = Cn_Domande
            Cm.Parameters.Clear()
            Cm.Parameters.AddWithValue("@ID_SoggettoSurroga", getValue(ID_Soggetto, Nothing))
            Cm.Parameters.AddWithValue("@anno", getValue(Glob_AnnoCorrente, Nothing))
            Cm.Parameters.AddWithValue("@Cod_Patronato", getValue(Glob_CodicePatronato, Nothing))
            Cm.Parameters.AddWithValue("@Cod_Ufficio", getValue(Glob_CodiceUfficio, Nothing))
            Cm.Parameters.AddWithValue("@Num_Domanda ", getValue(Glob_NumeroDomanda, Nothing))
            Cm.Parameters.AddWithValue("@Tipologia_soggetto", getValue("E0", Nothing))
            Cm.Parameters.AddWithValue("@Ragione_Sociale", getValue("", Nothing))
            ' A blank surname or name is stored as "IGNOTO", which CaricaDati later highlights in
            ' red.
            If Cognome = "" Then
                Cm.Parameters.Add("@Cognome", "IGNOTO")
            Else
                Cm.Parameters.Add("@Cognome", Cognome)
            End If
            If Nome = "" Then
                Cm.Parameters.Add("@Nome", "IGNOTO")
            Else
                Cm.Parameters.Add("@Nome", Nome)
            End If

            Cm.Parameters.AddWithValue("@Via", getValue(TxtViaTrasportato.Text.Trim, Nothing))
            Cm.Parameters.AddWithValue("@Civico", getValue(TxtCivTrasportato.Text.Trim, Nothing))
            ' The CAP is taken from the combo's text, not its SelectedValue, so whatever the combo
            ' displays is saved.
            Cm.Parameters.AddWithValue("@CAP", getValue(CmbCAPTrasportato.Text.Trim, Nothing))
            Cm.Parameters.AddWithValue("@Cod_Fisco_Comune", getValue(CmbCittaTrasportato.SelectedValue, Nothing))
            Cm.Parameters.AddWithValue("@Provincia", getValue(TxtProvTrasportato.Text.Trim, Nothing))
            Cm.ExecuteNonQuery()

            Dim Cm4 As New OleDbCommand
            ' The SET parameters are added first and AggiungiParametriDomanda last, which matches
            ' the positional order of the placeholders. The year is written directly into the
            ' text.
            Cm4.CommandText = "update Surroga_A  set IdConducente_Infortunato = @IdConducente_Infortunato,TipoMezzo_CondInfortunato = @TipoMezzo_CondInfortunato,TargaMezzo_CondInfortunato = @TargaMezzo_CondInfortunato,idAssicurazione_CondInfortunato = @idAssicurazione_CondInfortunato, Proprietario_CondInfortunato = @Proprietario_CondInfortunato where Anno = " & Glob_AnnoCorrente & " and Cod_Patronato = @Cod_Patronato and Cod_Ufficio = @Cod_Ufficio and Numero_Domanda = @Numero_Domanda  "
            Cm4.Connection = Cn_Domande
            Cm4.Parameters.Clear()


            ' When the insurer insert fails it returns 0. The method then ends without updating
            ' Surroga_A, while the subject row inserted above is kept.
            Dim ID_Ass As Integer = SalvaAssicurazione()
            If ID_Ass = 0 Then Exit Sub
            Cm4.Parameters.AddWithValue("@IdConducente_Infortunato", getValue(ID_Soggetto, Nothing))
            Cm4.Parameters.AddWithValue("@TipoMezzo_CondInfortunato", getValue(TxtTipoMezzoCond.Text.Trim, Nothing))
            Cm4.Parameters.AddWithValue("@TargaMezzo_CondInfortunato", getValue(txtTargaMezzoCond.Text.Trim, Nothing))
            Cm4.Parameters.AddWithValue("@idAssicurazione_CondInfortunato", getValue(ID_Ass, Nothing))
            ' Glob_idSurr receives the insurer id here, as it does in CaricaDati.
            Glob_idSurr = ID_Ass
            Cm4.Parameters.AddWithValue("@Proprietario_CondInfortunato", getValue(txtProprietarioInfortunato.Text.Trim, Nothing))
            AggiungiParametriDomanda(Cm4)
            Cm4.ExecuteNonQuery()
            ' Recording the new ids makes a second click on save go to ModificaInfortunato rather
            ' than insert again.
            SoggettoSurroga = True
            idSurr = ID_Soggetto
            idAssicurazione_CondInfortunato = ID_Ass
            MsgBox("Effettuato inserimento Conducente", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        Catch ex As Exception
            MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' This inserts a new insurer row and returns its id as the table maximum plus one. On an empty
    ''' table the id is 1. When the insert fails, the error is shown in a message box and 0 is
    ''' returned.
    ''' </summary>
    Function SalvaAssicurazione() As Integer

        'SELEZIONO VALORE CHIAVE TABELLA ASSICURAZIONE
        Dim ID_Assicurazione As Integer = 1
        ' The id query runs outside the Try, so if it throws, the exception reaches the caller's
        ' handler instead of returning 0.
        Dim Rs As OleDbDataReader = New OleDbCommand("select  max(IDAssicurazione) AS IDAssicurazione from  Assicurazione", Cn_Domande).ExecuteReader
        If Rs.Read AndAlso Rs.HasRows AndAlso Not IsDBNull(Rs(0)) Then
            If Not IsDBNull(Rs.Item("IDAssicurazione")) Then
                ID_Assicurazione = Rs.Item("IDAssicurazione") + 1
            End If
        End If
        Rs.Close()

        Try
            Dim Cm As New OleDbCommand
            Cm.CommandText = "insert into Assicurazione  (IDAssicurazione,Tipo_Assicurazione,Compagnia,Agenzia,Via,Civico,Cap,Cod_Fisco_Comune,Provincia,Numero_Polizza, Scadenza " _
                & ") values (@IDAssicurazione,@Tipo_Assicurazione,@Compagnia,@Agenzia,@Via,@Civico,@CAP,@Cod_Fisco_Comune,@Provincia,@Numero_Polizza,@Scadenza )"
            Cm.Connection = Cn_Domande
            Cm.Parameters.Clear()
            Cm.Parameters.AddWithValue("@IDAssicurazione", getValue(ID_Assicurazione, Nothing))
            ' Only company, agency, street, policy number and expiry come from the form. The type,
            ' civic number, CAP, city code and province are always sent as empty strings.
            Cm.Parameters.AddWithValue("@Tipo_Assicurazione", getValue("", Nothing))
            Cm.Parameters.AddWithValue("@Compagnia", getValue(TxtAssiTrasportato.Text.Trim, Nothing))
            Cm.Parameters.AddWithValue("@Agenzia", getValue(TxtAgenziaTrasp.Text.Trim, Nothing))
            Cm.Parameters.AddWithValue("@Via", getValue(TxtViaAssTrasp.Text.Trim, Nothing))
            Cm.Parameters.AddWithValue("@Civico", getValue("", Nothing))
            Cm.Parameters.AddWithValue("@CAP", getValue("", Nothing))
            Cm.Parameters.AddWithValue("@Cod_Fisco_Comune", getValue("", Nothing))
            Cm.Parameters.AddWithValue("@Provincia", getValue("", Nothing))
            Cm.Parameters.AddWithValue("@Numero_Polizza", getValue(TxtPolizzaTrasp.Text.Trim, Nothing))
            Cm.Parameters.AddWithValue("@Scadenza", getValue(TxtScadTrasportato.Text.Trim, Nothing))
            Cm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
            Return 0
        End Try
        Return ID_Assicurazione
    End Function

    ''' <summary>
    ''' Closes without writing anything, after clearing the surrogation checkbox and both Si/No
    ''' radio buttons on FrmAccertamento.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        FrmAccertamento.Chk_Surroghe.Checked = False
        FrmAccertamento.rdbSi.Checked = False
        FrmAccertamento.rdbNo.Checked = False

        Me.Close()
    End Sub


    ''' <summary>
    ''' Returns False, the default value when Exit Function is reached, if the trimmed surname or
    ''' name is longer than 50 characters. Example: a 51-character surname shows the message and
    ''' blocks the save.
    ''' </summary>
    Function CheckForm() As Boolean
        If TxtCognomeTrasp.Text.Trim.Length > 50 Then
            MsgBox("Il cognome indicato non può essere superiore a 50 caratteri", MsgBoxStyle.Critical)
            Exit Function
        End If

        If TxtNomeTrasportato.Text.Trim.Length > 50 Then
            MsgBox("Il nome indicato non può essere superiore a 50 caratteri", MsgBoxStyle.Critical)
            Exit Function
        End If
        Return True
    End Function

    ''' <summary>
    ''' The text "  /  /" is treated as an empty date and accepted. Any other text, including an
    ''' empty string, must parse with CDate; the formatted result is discarded, so only the parse
    ''' counts. A failed parse focuses the field and returns False.
    ''' </summary>
    Function ControllaDati_I() As Boolean
        If TxtScadTrasportato.Text <> "  /  /" Then
            Try
                Format(CDate(TxtScadTrasportato.Text), "dd/MM/yyyy")
            Catch ex As Exception
                MsgBox("La data non è congruente", MsgBoxStyle.Critical)
                TxtScadTrasportato.Focus()
                Exit Function
            End Try

        End If

        Return True
    End Function

    ''' <summary>
    ''' This updates the subject row, then the vehicle fields in Surroga_A, then the insurer only if
    ''' one was loaded. A failure in the subject or Surroga_A step shows a message and skips the
    ''' later steps and the success message.
    ''' </summary>
    Private Function ModificaInfortunato(ByVal id_soggetto, ByVal ID_ASS)
        Dim Cognome As String = UCase(Trim(TxtCognomeTrasp.Text))
        Dim Nome As String = UCase(Trim(TxtNomeTrasportato.Text))

        Try
            Dim Cm2 As New OleDbCommand
            ' The subject row is found by the id passed in and by type 'E0'. The same "IGNOTO"
            ' substitution as the insert is applied to blank names.
            Cm2.CommandText = "update dati_soggettoSurroga  set " _
                            & "Cognome = @Cognome," _
                            & "Nome = @Nome," _
                            & "Via = @Via," _
                            & "Civico = @Civico," _
                            & "Cap = @CAP," _
                            & "Cod_Fisco_Comune = @Cod_Fisco_Comune," _
                            & "Provincia = @Provincia where ID_SoggettoSurroga = " & id_soggetto & " and Tipologia_soggetto = 'E0' "
            Cm2.Connection = Cn_Domande
            Cm2.Parameters.Clear()
            If Cognome = "" Then
                Cm2.Parameters.Add("@Cognome", "IGNOTO")
            Else
                Cm2.Parameters.Add("@Cognome", Cognome)
            End If

            If Nome = "" Then
                Cm2.Parameters.Add("@Nome", "IGNOTO")
            Else
                Cm2.Parameters.Add("@Nome", Nome)
            End If
            Cm2.Parameters.AddWithValue("@Via", getValue(TxtViaTrasportato.Text.Trim, Nothing))
            Cm2.Parameters.AddWithValue("@Civico", getValue(TxtCivTrasportato.Text.Trim, Nothing))
            Cm2.Parameters.AddWithValue("@CAP", getValue(CmbCAPTrasportato.Text.Trim, Nothing))
            Cm2.Parameters.AddWithValue("@Cod_Fisco_Comune", getValue(CmbCittaTrasportato.SelectedValue, Nothing))
            Cm2.Parameters.AddWithValue("@Provincia", getValue(TxtProvTrasportato.Text.Trim, Nothing))
            Cm2.ExecuteNonQuery()
            Cm2.Dispose()
        Catch ex As Exception
            MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
            Exit Function
        End Try

        'UPDATE DATI_SURROGA (CONDUCENTE)

        Dim Cm7 As New OleDbCommand
        Try

            ' Only the vehicle type, plate and owner are updated. The subject and insurer ids
            ' already stored in Surroga_A stay as they are.
            Cm7.CommandText = "update Surroga_A  set " _
                                & "TipoMezzo_CondInfortunato = @TipoMezzo_CondInfortunato, " _
                                & "TargaMezzo_CondInfortunato = @TargaMezzo_CondInfortunato, " _
                                & "Proprietario_CondInfortunato = @Proprietario_CondInfortunato " _
                                & "where Anno = " & Glob_AnnoCorrente & " and Cod_Patronato = @Cod_Patronato and Cod_Ufficio = @Cod_Ufficio and Numero_Domanda = @Numero_Domanda  "
            Cm7.Connection = Cn_Domande
            Cm7.Parameters.Clear()
            Cm7.Parameters.AddWithValue("@TipoMezzo_CondInfortunato", getValue(TxtTipoMezzoCond.Text.Trim, Nothing))
            Cm7.Parameters.AddWithValue("@TargaMezzo_CondInfortunato", getValue(txtTargaMezzoCond.Text.Trim, Nothing))
            Cm7.Parameters.AddWithValue("@Proprietario_CondInfortunato", getValue(txtProprietarioInfortunato.Text.Trim, Nothing))
            AggiungiParametriDomanda(Cm7)
            Cm7.ExecuteNonQuery()
            Cm7.Dispose()

        Catch ex As Exception
            MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
            Exit Function
        End Try

        ' The check reads the field while the update uses ID_ASS. The only caller passes that same
        ' field, so both refer to the same row.
        If Not idAssicurazione_CondInfortunato = 0 Then
            ModificaAssicurazione_Inf(ID_ASS)

        End If
        MsgBox("Modifica correttamente effettuata", MsgBoxStyle.Exclamation)
    End Function

    ''' <summary>
    ''' Overwrites the five form-sourced insurer columns of the row with the given id. Errors are
    ''' shown here and not rethrown, so ModificaInfortunato still shows its success message after an
    ''' insurer failure.
    ''' </summary>
    Public Function ModificaAssicurazione_Inf(ByVal id_assicurazione)
        Try
            Dim Cm2 As New OleDbCommand
            Cm2.CommandText = "update Assicurazione  set " _
                            & "Compagnia = @Compagnia," _
                            & "Agenzia = @Agenzia," _
                            & "Via = @Via," _
                            & "Numero_Polizza = @Numero_Polizza," _
                            & "Scadenza = @Scadenza where IDAssicurazione = " & id_assicurazione
            Cm2.Connection = Cn_Domande
            Cm2.Parameters.Clear()
            Cm2.Parameters.AddWithValue("@Compagnia", getValue(TxtAssiTrasportato.Text.Trim, Nothing))
            Cm2.Parameters.AddWithValue("@Agenzia", getValue(TxtAgenziaTrasp.Text.Trim, Nothing))
            Cm2.Parameters.AddWithValue("@Via", getValue(TxtViaAssTrasp.Text.Trim, Nothing))
            Cm2.Parameters.AddWithValue("@Numero_Polizza", getValue(TxtPolizzaTrasp.Text.Trim, Nothing))
            Cm2.Parameters.AddWithValue("@Scadenza", getValue(TxtScadTrasportato.Text.Trim, Nothing))
            Cm2.ExecuteNonQuery()
            Cm2.Dispose()
        Catch ex As Exception
            MsgBox("Errore modifica Assicurazione: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' After confirmation, three steps run, each with its own Try, so a failure in one does not
    ''' stop the next. First the Surroga_A link fields are reset to 0 or '' while the row itself is
    ''' kept. Then every 'E0' subject for this application is deleted by its keys, not by idSurr.
    ''' Then the insurer is deleted. Glob_idSurr is then zeroed and the form closes.
    ''' </summary>
    Private Sub btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancella.Click

        If MsgBox("I dati dell'infortunato trasportato verranno eliminati definitivamente. Proseguire con l'operazione?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim Cmd2 As New OleDbCommand

            Cmd2.Connection = Cn_Domande
            Try

                Cmd2.CommandText = "update Surroga_A  set " _
                                    & "IdConducente_Infortunato = 0," _
                                    & "TipoMezzo_CondInfortunato = ''," _
                                    & "TargaMezzo_CondInfortunato = ''," _
                                    & "idAssicurazione_CondInfortunato = 0, " _
                                    & "Proprietario_CondInfortunato = ''  " _
                                    & "where Anno = " & Glob_AnnoCorrente & " and " _
                                    & "Cod_Patronato = @Cod_Patronato " _
                                    & " and Cod_Ufficio = @Cod_Ufficio and " _
                                    & "Numero_Domanda = @Numero_Domanda  "
                AggiungiParametriDomanda(Cmd2)
                Cmd2.ExecuteNonQuery()
                Cmd2.Dispose()
            Catch ex As Exception
                MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
            End Try

            Dim Cmd As New OleDbCommand
            Try
                Cmd.Connection = Cn_Domande
                Cmd.CommandText = " delete  from  Dati_SoggettoSurroga where Anno = @Anno and Cod_Patronato = @Cod_Patronato " _
                & " and Cod_Ufficio = @Cod_Ufficio and Num_Domanda = @Numero_Domanda and Tipologia_soggetto = 'E0'"
                ' @Anno goes first to match its position in the WHERE clause, ahead of the keys
                ' from AggiungiParametriDomanda.
                Cmd.Parameters.AddWithValue("@Anno", If(Glob_AnnoCorrente, ""))
                AggiungiParametriDomanda(Cmd)
                Cmd.ExecuteNonQuery()
                Cmd.Dispose()
            Catch ex As Exception
                MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
            End Try
            Try
                Dim cmd3 As New OleDbCommand
                cmd3.Connection = Cn_Domande
                ' This uses the id loaded in CaricaDati and is skipped when no insurer was linked.
                cmd3.CommandText = " delete  from  Assicurazione  where IDAssicurazione = " & idAssicurazione_CondInfortunato & ""
                If Not idAssicurazione_CondInfortunato = 0 Then cmd3.ExecuteNonQuery()
                cmd3.Dispose()
                ' This success message depends only on the insurer step, so it also appears when
                ' an earlier step has already shown an error.
                MsgBox("Cancellazione correttamente effettuata", MsgBoxStyle.Exclamation)
            Catch ex As Exception
                MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
            End Try
            Glob_idSurr = 0

            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Variazione shows the save and delete buttons and enables every input. Consultazione hides
    ''' both buttons and disables every input. Any other mode leaves the controls as the designer
    ''' set them.
    ''' </summary>
    Sub InitForm()

        Select Case ModalitaFlusso
            Case ModalitaFlusso.Variazione
                btnSalvaTrasp.Visible = True
                btnCancella.Visible = True

                TxtAgenziaTrasp.Enabled = True
                TxtAssiTrasportato.Enabled = True
                TxtCivTrasportato.Enabled = True
                TxtCognomeTrasp.Enabled = True
                TxtNomeTrasportato.Enabled = True
                TxtPolizzaTrasp.Enabled = True
                txtProprietarioInfortunato.Enabled = True
                TxtProvTrasportato.Enabled = True
                TxtScadTrasportato.Enabled = True
                txtTargaMezzoCond.Enabled = True
                TxtTipoMezzoCond.Enabled = True
                TxtViaAgenzia.Enabled = True
                TxtViaAssTrasp.Enabled = True
                TxtViaTrasportato.Enabled = True

                CmbCAPTrasportato.Enabled = True
                CmbCittaTrasportato.Enabled = True
                CmbProvTrasportato.Enabled = True


            Case ModalitaFlusso.Consultazione
                btnSalvaTrasp.Visible = False
                btnCancella.Visible = False

                TxtAgenziaTrasp.Enabled = False
                TxtAssiTrasportato.Enabled = False
                TxtCivTrasportato.Enabled = False
                TxtCognomeTrasp.Enabled = False
                TxtNomeTrasportato.Enabled = False
                TxtPolizzaTrasp.Enabled = False
                txtProprietarioInfortunato.Enabled = False
                TxtProvTrasportato.Enabled = False
                TxtScadTrasportato.Enabled = False
                txtTargaMezzoCond.Enabled = False
                TxtTipoMezzoCond.Enabled = False
                TxtViaAgenzia.Enabled = False
                TxtViaAssTrasp.Enabled = False
                TxtViaTrasportato.Enabled = False

                CmbCAPTrasportato.Enabled = False
                CmbCittaTrasportato.Enabled = False
                CmbProvTrasportato.Enabled = False

        End Select

    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub
End Class
