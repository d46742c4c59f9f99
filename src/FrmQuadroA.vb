Imports System.Data.OleDb


''' <summary>
''' Quadro A of the subrogation (road accident or motor boat): the Surroga_A row of the
''' application, keyed on Anno (numeric), Cod_Patronato, Cod_Ufficio and Numero_Domanda. This form
''' inserts the row; its four sub-forms only update it.
''' </summary>
Public Class FrmQuadroA
    ''' <summary>
    ''' Id of the Assicurazione row holding the injured driver's own policy, with 0 meaning none is
    ''' linked. CaricaDati sets it from Surroga_A, and SalvaAssicurazione sets it on the first save.
    ''' It picks update or insert in btnSalva_Click, and it is written into
    ''' Surroga_A.IdAssicurazione as it stands, 0 included.
    ''' </summary>
    Dim IdAssicurazione As Integer = 0

    ''' <summary>
    ''' While True, cboSuProA_SelectedIndexChanged returns at once. That stops the province list
    ''' from running municipality queries while its data source is being bound.
    ''' </summary>
    Dim Inibisci As Boolean = False


    ''' <summary>
    ''' Order matters here. The provinces are bound under the guard, the guard is lifted before
    ''' CaricaDati so that setting the saved province reloads the municipalities, and InitForm runs
    ''' last.
    ''' </summary>
    Private Sub FrmQuadroA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Inibisci = True
        Dim Com1 As New OleDbDataAdapter("SELECT Descrizione,Codice FROM Province ORDER BY Descrizione", Cn_Decod)
        Dim Dt1 As New DataTable
        Com1.Fill(Dt1)
        cboSuProA.DataSource = Dt1
        cboSuProA.ValueMember = "Codice"
        cboSuProA.DisplayMember = "Descrizione"
        Com1.Dispose()
        ' Leaves no province chosen, so a new application starts blank. The guard is still on, so
        ' no municipality query runs.
        cboSuProA.SelectedIndex = -1

        Inibisci = False

        Call CaricaDati()
        ' Runs after CaricaDati because loading the row checks the role radio buttons, and
        ' rdbInfortunato_CheckedChanged would otherwise re-enable the vehicle and insurance fields
        ' this locks.
        InitForm()

    End Sub

    ''' <summary>
    ''' Only Consultazione changes anything. It disables the event, vehicle and insurance inputs and
    ''' hides save and delete, while the sub-form buttons keep the state AbilitaQuadri gave them.
    ''' </summary>
    Public Sub InitForm()

        Select Case ModalitaFlusso
            Case TipoModalitaFlusso.Consultazione
                cboSuProA.Enabled = False
                cboSuProA.BackColor = Disabilitato
                cboComInfortunioA.Enabled = False
                txtDataInfortunio.Enabled = False
                txtOraInfortunio.Enabled = False
                PnlCausato.Enabled = False
                ChkIdentificato.Enabled = False
                ChkAssicurato.Enabled = False
                PnlInfortunato.Enabled = False
                TxtTipoMezzo.Enabled = False
                TxtTarga.Enabled = False
                TxtCompagnia.Enabled = False
                TxtAgenzia.Enabled = False
                TxtViaAss.Enabled = False
                TxtPolizza.Enabled = False
                txtScadenzaPolizza.Enabled = False
                btnCancella.Visible = False
                btnSalva.Visible = False

        End Select
    End Sub

    ''' <summary>
    ''' Reloads the municipality list for the chosen province. It also copies the province code into
    ''' txtProvA, clears the municipality choice and marks that combo as mandatory.
    ''' </summary>
    Private Sub cboSuProA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSuProA.SelectedIndexChanged
        Dim impdt As DataTable
        Dim impcom As OleDbDataAdapter

        If Inibisci = True Then
            Exit Sub
        End If
        ' With no province selected, SelectedValue is Nothing, which compares equal to "" here, so
        ' a cleared selection reloads nothing.
        If cboSuProA.SelectedValue <> "" Then
            Inibisci = True
            txtProvA.Text = cboSuProA.SelectedValue
            ' ORDER BY 2 sorts on the second column, the municipality name. The aliases give the
            ' list the same Codice/Descrizione shape as the province list.
            impcom = New OleDbDataAdapter("SELECT  Codice as Codice,Comune as Descrizione FROM Cod_Fisco_Comuni WHERE  SiglaProvincia = ? ORDER BY 2", Cn_Decod)
            impcom.SelectCommand.Parameters.AddWithValue("?", cboSuProA.SelectedValue.ToString)
            impdt = New DataTable
            impcom.Fill(impdt)
            cboComInfortunioA.DataSource = impdt
            cboComInfortunioA.ValueMember = "Codice"
            cboComInfortunioA.DisplayMember = "Descrizione"
            impcom.Dispose()
            ' The user must pick a municipality. CaricaDati sets the saved one only after this
            ' handler has returned.
            cboComInfortunioA.SelectedIndex = -1
            cboComInfortunioA.Enabled = True
            cboComInfortunioA.BackColor = Obbligatorio
            Inibisci = False
        End If
    End Sub

    ' The injured person's own vehicle and insurance are asked only of a driver (the XML drops
    ' TipoMezzo and Targa for a passenger or a pedestrian and exports the insurance only for a
    ' driver); the passenger's carrier is entered in Frm_Infortunato.
    Private Sub rdbInfortunato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbConducente.CheckedChanged, rdbTrasportato.CheckedChanged, rdbPedone.CheckedChanged, rdbAltro.CheckedChanged
        ' A driver or "Altro" gives vehicle type and plate, but only a driver gives a policy.
        ' Disabled boxes keep their text, yet AggiungiParametriQuadro saves "" for a disabled type
        ' or plate.
        TxtTipoMezzo.Enabled = rdbConducente.Checked Or rdbAltro.Checked
        TxtTarga.Enabled = TxtTipoMezzo.Enabled
        TxtCompagnia.Enabled = rdbConducente.Checked
        TxtAgenzia.Enabled = rdbConducente.Checked
        TxtViaAss.Enabled = rdbConducente.Checked
        TxtPolizza.Enabled = rdbConducente.Checked
        txtScadenzaPolizza.Enabled = rdbConducente.Checked
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates the form, then finds out whether Surroga_A already has the row. It writes the
    ''' driver's policy first so the row can point to it, then inserts or updates the row and makes
    ''' the sub-form buttons available.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click

        If ControllaDati() = False Then
            Exit Sub
        End If

        Dim CheckSurroga As OleDbDataReader
        Dim cmddac As OleDbCommand
        Dim Esiste As Boolean

        cmddac = New OleDbCommand("select * from Surroga_A WHERE Anno = ? AND Cod_Patronato = ? AND Cod_Ufficio = ? AND Numero_Domanda = ?", Cn_Domande)
        AggiungiParametriDomanda(cmddac)
        CheckSurroga = cmddac.ExecuteReader
        ' Esiste alone chooses between the UPDATE and the INSERT below.
        Esiste = CheckSurroga.Read AndAlso CheckSurroga.HasRows
        CheckSurroga.Close()

        Try
            ' The injured driver's own policy goes to Assicurazione: updated when already linked,
            ' inserted (max + 1) when typed for the first time.
            If rdbConducente.Checked And IdAssicurazione <> 0 Then
                ModificaAssicurazione()
            ElseIf rdbConducente.Checked And (TxtCompagnia.Text.Trim <> "" Or TxtPolizza.Text.Trim <> "") Then
                ' Must come before the Surroga_A command, because AggiungiParametriQuadro binds
                ' the IdAssicurazione field and so carries the new id into the row.
                IdAssicurazione = SalvaAssicurazione()
            End If

            Dim cmd As New OleDbCommand
            cmd.Connection = Cn_Domande
            If Esiste Then
                ' OleDb binds "?" by position. Both statements therefore list the ten section
                ' columns before the four keys, so the same two helpers, called in the same order,
                ' fill either one.
                cmd.CommandText = "update Surroga_A set Cod_Fisco_Comune = ?, Data = ?, Ora = ?, Mezzo_Causante = ?, Is_Identificato = ?, Is_Assicurato = ?, TipoInfortunato = ?, TipoMezzo = ?, TargaMezzo = ?, IdAssicurazione = ?" & _
                                  " where Anno = ? AND Cod_Patronato = ? AND Cod_Ufficio = ? AND Numero_Domanda = ?"
                AggiungiParametriQuadro(cmd)
                AggiungiParametriDomanda(cmd)
            Else
                cmd.CommandText = "insert into Surroga_A (Cod_Fisco_Comune, Data, Ora, Mezzo_Causante, Is_Identificato, Is_Assicurato, TipoInfortunato, TipoMezzo, TargaMezzo, IdAssicurazione, Anno, Cod_Patronato, Cod_Ufficio, Numero_Domanda)" & _
                                  " values (?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                AggiungiParametriQuadro(cmd)
                AggiungiParametriDomanda(cmd)
            End If
            cmd.ExecuteNonQuery()

            ' Indice_Surroga is set to 'A' only when the row is first created. Dati_domanda names
            ' its keys Cod_PatrAss and Num_Domanda, but the positional helper values still line
            ' up.
            If Not Esiste Then
                Dim cmdIndice As New OleDbCommand("update Dati_domanda set Indice_Surroga = 'A' where Anno = ? and Cod_PatrAss = ? and Cod_Ufficio = ? and Num_Domanda = ?", Cn_Domande)
                AggiungiParametriDomanda(cmdIndice)
                cmdIndice.ExecuteNonQuery()
                MsgBox("Dati correttamente salvati", MsgBoxStyle.Information)
            Else
                MsgBox("Dati correttamente aggiornati", MsgBoxStyle.Information)
            End If
            ' The row now exists, so the sub-forms that only update it can open.
            AbilitaQuadri()
        Catch ex As Exception
            MsgBox("Errore Imprevisto: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ' Binds the year as a number (Surroga_A.Anno is numeric) and the other three keys as text, in
    ' this order: anno, patronato, ufficio, numero.
    Private Sub AggiungiParametriDomanda(ByVal cmd As OleDbCommand)
        ' CInt throws if the global year is not numeric. Appending "" turns a Nothing code into an
        ' empty string rather than a null parameter.
        cmd.Parameters.AddWithValue("@Anno", CInt(Glob_AnnoCorrente))
        cmd.Parameters.AddWithValue("@Cod_Patronato", Glob_CodicePatronato & "")
        cmd.Parameters.AddWithValue("@Cod_Ufficio", Glob_CodiceUfficio & "")
        cmd.Parameters.AddWithValue("@Numero_Domanda", Glob_NumeroDomanda & "")
    End Sub

    ''' <summary>
    ''' Binds the ten section values in the order of the column lists in btnSalva_Click. Example:
    ''' Natante with Trasportato gives Mezzo "N" and Tipo "T", and since the type box is then
    ''' disabled, TipoMezzo is saved as "" even if text remains.
    ''' </summary>
    Private Sub AggiungiParametriQuadro(ByVal cmd As OleDbCommand)
        Dim Mezzo As String = ""
        Dim Tipo As String = ""
        If rdbVeicolo.Checked Then Mezzo = "V"
        If rdbNatante.Checked Then Mezzo = "N"
        If rdbConducente.Checked Then Tipo = "C"
        If rdbTrasportato.Checked Then Tipo = "T"
        If rdbPedone.Checked Then Tipo = "P"
        If rdbAltro.Checked Then Tipo = "A"
        ' ControllaDati has already rejected a Nothing SelectedValue, so ToString cannot fail
        ' here.
        cmd.Parameters.AddWithValue("@Cod_Fisco_Comune", cboComInfortunioA.SelectedValue.ToString)
        ' Date and hour are bound as the masked text, so the database is left to convert them.
        cmd.Parameters.AddWithValue("@Data", txtDataInfortunio.Text)
        cmd.Parameters.AddWithValue("@Ora", txtOraInfortunio.Text)
        cmd.Parameters.AddWithValue("@Mezzo_Causante", Mezzo)
        cmd.Parameters.AddWithValue("@Is_Identificato", ChkIdentificato.Checked)
        cmd.Parameters.AddWithValue("@Is_Assicurato", ChkAssicurato.Checked)
        cmd.Parameters.AddWithValue("@TipoInfortunato", Tipo)
        cmd.Parameters.AddWithValue("@TipoMezzo", If(TxtTipoMezzo.Enabled, TxtTipoMezzo.Text.Trim, ""))
        ' The plate is trimmed and uppercased, so " ab123cd" is stored as "AB123CD".
        cmd.Parameters.AddWithValue("@TargaMezzo", If(TxtTarga.Enabled, UCase(TxtTarga.Text.Trim), ""))
        cmd.Parameters.AddWithValue("@IdAssicurazione", IdAssicurazione)
    End Sub

    ''' <summary>
    ''' Computes the next id as MAX + 1, and the new row takes it. Columns this form does not ask
    ''' for get empty strings, and the id is returned so the caller can link it.
    ''' </summary>
    Private Function SalvaAssicurazione() As Integer
        Dim id As Integer = 1
        Dim DR As OleDbDataReader = New OleDbCommand("select max(IDAssicurazione) AS IDAssicurazione from Assicurazione", Cn_Domande).ExecuteReader
        ' MAX over an empty table returns one row holding NULL, hence the IsDBNull test. In that
        ' case id stays 1, while a maximum of 41 gives 42.
        If DR.Read AndAlso DR.HasRows AndAlso Not IsDBNull(DR(0)) Then
            id = DR("IDAssicurazione") + 1
        End If
        DR.Close()

        Dim cmd As New OleDbCommand("insert into Assicurazione (IDAssicurazione,Tipo_Assicurazione,Compagnia,Agenzia,Via,Civico,Cap,Cod_Fisco_Comune,Provincia,Numero_Polizza,Scadenza) values (?,'',?,?,?,'','','','',?,?)", Cn_Domande)
        cmd.Parameters.AddWithValue("@IDAssicurazione", id)
        AggiungiParametriAssicurazione(cmd)
        cmd.ExecuteNonQuery()
        Return id
    End Function

    Private Sub ModificaAssicurazione()
        Dim cmd As New OleDbCommand("update Assicurazione set Compagnia = ?, Agenzia = ?, Via = ?, Numero_Polizza = ?, Scadenza = ? where IDAssicurazione = ?", Cn_Domande)
        ' The helper's five values fill the five SET placeholders, and the id is added after them
        ' to match the WHERE.
        AggiungiParametriAssicurazione(cmd)
        cmd.Parameters.AddWithValue("@IDAssicurazione", IdAssicurazione)
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub AggiungiParametriAssicurazione(ByVal cmd As OleDbCommand)
        cmd.Parameters.AddWithValue("@Compagnia", TxtCompagnia.Text.Trim)
        cmd.Parameters.AddWithValue("@Agenzia", TxtAgenzia.Text.Trim)
        cmd.Parameters.AddWithValue("@Via", TxtViaAss.Text.Trim)
        cmd.Parameters.AddWithValue("@Numero_Polizza", TxtPolizza.Text.Trim)
        ' The expiry is saved as the masked text, slashes included, as the other Quadro A forms do.
        cmd.Parameters.AddWithValue("@Scadenza", txtScadenzaPolizza.Text.Trim)
    End Sub

    ''' <summary>
    ''' Deletes section A: the insurance rows it links, the subjects of the application
    ''' (Dati_SoggettoSurroga), the Surroga_A row, and clears Indice_Surroga as FrmQuadroB does.
    ''' </summary>
    Private Sub btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancella.Click
        ' Deletes the linked insurance rows first, since their ids are read from Surroga_A, which
        ' goes third. The subjects are deleted next, and the application's section flag is reset
        ' last.
        Dim Msg As MsgBoxResult

        Msg = MsgBox("La Surroga Quadro A della domanda verrà eliminata definitivamente. Proseguire con l'operazione?", MsgBoxStyle.YesNo)
        If Msg = MsgBoxResult.Yes Then
            Try
                Dim cmd As OleDbCommand

                cmd = New OleDbCommand("delete from Assicurazione where IDAssicurazione in (select IdAssicurazione from Surroga_A WHERE Anno = ? AND Cod_Patronato = ? AND Cod_Ufficio = ? AND Numero_Domanda = ?" & _
                                       " union select IdKeyAssicurazione_Responsabile from Surroga_A WHERE Anno = ? AND Cod_Patronato = ? AND Cod_Ufficio = ? AND Numero_Domanda = ?" & _
                                       " union select IdAssicurazione_CondInfortunato from Surroga_A WHERE Anno = ? AND Cod_Patronato = ? AND Cod_Ufficio = ? AND Numero_Domanda = ?)", Cn_Domande)
                AggiungiParametriDomanda(cmd)
                ' Each of the three UNION branches has its own four key placeholders, so the key
                ' set is bound three times in sequence.
                AggiungiParametriDomanda(cmd)
                AggiungiParametriDomanda(cmd)
                cmd.ExecuteNonQuery()

                cmd = New OleDbCommand("delete from Dati_SoggettoSurroga where Anno = ? AND Cod_Patronato = ? AND Cod_Ufficio = ? AND Num_Domanda = ?", Cn_Domande)
                ' Unlike AggiungiParametriDomanda, this binds Anno as text.
                cmd.Parameters.AddWithValue("@Anno", Glob_AnnoCorrente & "")
                cmd.Parameters.AddWithValue("@Cod_Patronato", Glob_CodicePatronato & "")
                cmd.Parameters.AddWithValue("@Cod_Ufficio", Glob_CodiceUfficio & "")
                cmd.Parameters.AddWithValue("@Num_Domanda", Glob_NumeroDomanda & "")
                cmd.ExecuteNonQuery()

                cmd = New OleDbCommand("delete from Surroga_A WHERE Anno = ? AND Cod_Patronato = ? AND Cod_Ufficio = ? AND Numero_Domanda = ?", Cn_Domande)
                AggiungiParametriDomanda(cmd)
                cmd.ExecuteNonQuery()

                cmd = New OleDbCommand("update Dati_domanda set Indice_Surroga = ' ' where Anno = ? and Cod_PatrAss = ? and Cod_Ufficio = ? and Num_Domanda = ?", Cn_Domande)
                AggiungiParametriDomanda(cmd)
                cmd.ExecuteNonQuery()

                MsgBox("La domanda di surroga A è stata eliminata definitivamente.", MsgBoxStyle.Information)
            Catch ex As Exception
                MsgBox("Errore nella cancellazione: " & ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
        ' The form closes whether the user answered No, the deletion succeeded, or it failed.
        Me.Close()
    End Sub

    Private Sub Btn_Conducente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Conducente.Click
        ' Frm_Conducente enables it again and reloads this form when it goes back.
        btnCancella.Enabled = False
        Frm_Conducente.Show()
    End Sub

    Private Sub Btn_Infortunato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Infortunato.Click
        ' AbilitaQuadri enables this button only when the injured person is a passenger.
        Frm_Infortunato.Show()
    End Sub

    Private Sub Btn_DescEvento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_DescEvento.Click
        Frm_DescEvento_A.Show()
    End Sub

    Private Sub Btn_IncRisarcimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_IncRisarcimento.Click
        Frm_IncaRiscossione_A.Show()
    End Sub

    ' The sub-forms only update the Surroga_A row, so they open once it exists; the carrier's
    ' driver only for a passenger.
    Private Sub AbilitaQuadri()
        Btn_Conducente.Enabled = True
        Btn_Infortunato.Enabled = rdbTrasportato.Checked
        Btn_DescEvento.Enabled = True
        Btn_IncRisarcimento.Enabled = True
    End Sub

    ''' <summary>
    ''' Fills the form from the existing Surroga_A row, reversing the letter codes written by
    ''' AggiungiParametriQuadro. With no row, it closes the form in consultation and otherwise
    ''' leaves it blank for a new entry.
    ''' </summary>
    Public Sub CaricaDati()
        Dim CheckIncidente_A As OleDbDataReader
        Dim cmda As OleDbCommand

        cmda = New OleDbCommand("select * from Surroga_A WHERE Anno = ? AND Cod_Patronato = ? AND Cod_Ufficio = ? AND Numero_Domanda = ?", Cn_Domande)
        AggiungiParametriDomanda(cmda)
        CheckIncidente_A = cmda.ExecuteReader
        If CheckIncidente_A.Read AndAlso CheckIncidente_A.HasRows Then

            If Not IsDBNull(CheckIncidente_A("Cod_Fisco_Comune")) Then
                ' Surroga_A keeps no province: it is found from the municipality, then the
                ' province handler fills the municipalities the saved one is chosen from.
                Dim cmdProv As New OleDbCommand("SELECT SiglaProvincia FROM Cod_Fisco_Comuni WHERE Codice = ?", Cn_Decod)
                cmdProv.Parameters.AddWithValue("?", CheckIncidente_A("Cod_Fisco_Comune").ToString)
                Dim Prov As Object = cmdProv.ExecuteScalar()
                If Prov IsNot Nothing AndAlso Not IsDBNull(Prov) Then
                    ' With the guard off, this fires cboSuProA_SelectedIndexChanged, which loads
                    ' the province's municipalities so the next line can select the saved one. If
                    ' no province is found, that list stays unloaded and nothing is selected.
                    cboSuProA.SelectedValue = Prov.ToString
                End If
                cboComInfortunioA.SelectedValue = CheckIncidente_A("Cod_Fisco_Comune").ToString
            End If

            If Not IsDBNull(CheckIncidente_A("Data")) Then
                ' The date is shown as dd/MM/yyyy to match the masked box that ControllaDati
                ' checks.
                txtDataInfortunio.Text = CDate(CheckIncidente_A("Data")).ToString("dd/MM/yyyy")
            End If

            If Not IsDBNull(CheckIncidente_A("Ora")) Then
                txtOraInfortunio.Text = CheckIncidente_A("Ora").ToString
            End If

            ' A stored value other than "V" or "N" leaves both buttons unchecked, and saving then
            ' fails validation until one is picked.
            rdbVeicolo.Checked = CheckIncidente_A("Mezzo_Causante").ToString = "V"
            rdbNatante.Checked = CheckIncidente_A("Mezzo_Causante").ToString = "N"
            ' Both flags are saved as booleans, whose text form is "True".
            ChkIdentificato.Checked = CheckIncidente_A("Is_Identificato").ToString = "True"
            ChkAssicurato.Checked = CheckIncidente_A("Is_Assicurato").ToString = "True"

            ' Checking a role radio runs rdbInfortunato_CheckedChanged, which enables the vehicle
            ' and insurance boxes for that role.
            Select Case CheckIncidente_A("TipoInfortunato").ToString
                Case "C"
                    rdbConducente.Checked = True
                Case "T"
                    rdbTrasportato.Checked = True
                Case "P"
                    rdbPedone.Checked = True
                Case "A"
                    rdbAltro.Checked = True
            End Select

            If Not IsDBNull(CheckIncidente_A("TipoMezzo")) Then
                TxtTipoMezzo.Text = CheckIncidente_A("TipoMezzo").ToString
            End If
            If Not IsDBNull(CheckIncidente_A("TargaMezzo")) Then
                TxtTarga.Text = CheckIncidente_A("TargaMezzo").ToString
            End If

            If Not IsDBNull(CheckIncidente_A("IdAssicurazione")) Then
                IdAssicurazione = CInt(CheckIncidente_A("IdAssicurazione"))
            End If
            ' The Surroga_A reader is closed here, before the Assicurazione read is opened on the
            ' same connection.
            CheckIncidente_A.Close()

            If IdAssicurazione <> 0 Then
                Dim cmdAss As New OleDbCommand("select * from Assicurazione where IDAssicurazione = ?", Cn_Domande)
                cmdAss.Parameters.AddWithValue("?", IdAssicurazione)
                Dim DR As OleDbDataReader = cmdAss.ExecuteReader
                If DR.Read AndAlso DR.HasRows Then
                    TxtCompagnia.Text = DR("Compagnia").ToString
                    TxtAgenzia.Text = DR("Agenzia").ToString
                    TxtViaAss.Text = DR("Via").ToString
                    TxtPolizza.Text = DR("Numero_Polizza").ToString
                    ' Scadenza is shown exactly as stored, which is the masked text saved by
                    ' AggiungiParametriAssicurazione.
                    txtScadenzaPolizza.Text = DR("Scadenza").ToString
                End If
                DR.Close()
            End If

            AbilitaQuadri()

        Else
            CheckIncidente_A.Close()

            ' In consultation there is nothing to show, so the form closes. In the other modes it
            ' stays empty for an insert.
            If ModalitaFlusso = TipoModalitaFlusso.Consultazione Then

                MsgBox("La Domanda non ha Surroghe Quadro A", MsgBoxStyle.Information)
                Me.Close()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks run in order, and the first failure shows its message and returns False. All date and
    ''' hour parsing uses CDate under the current culture.
    ''' </summary>
    Public Function ControllaDati() As Boolean
        ' The current time as text, later turned back into a Date for the same-day hour check.
        Dim ora As String = TimeValue(Now)
        'controllo Data Infortunio
        If cboSuProA.Text = "" Then
            MsgBox("Inserire i dati dell'evento", MsgBoxStyle.Information)
            Return False
        End If
        If cboComInfortunioA.Text = "" Or cboComInfortunioA.SelectedValue Is Nothing Then
            MsgBox("Inserire i dati dell'evento", MsgBoxStyle.Information)
            Return False
        End If
        ' "  /  /" is the text of an empty date mask.
        If txtDataInfortunio.Text = "  /  /" Then
            MsgBox("Inserire i dati dell'evento", MsgBoxStyle.Information)
            Return False
        End If
        Try
            ' The formatted value is discarded. Only the CDate exception on unparseable text
            ' matters.
            Format(CDate(txtDataInfortunio.Text), "dd/MM/yyyy")
        Catch ex As Exception
            MsgBox("La data non è congruente", MsgBoxStyle.Critical)
            txtDataInfortunio.Focus()
            Return False
        End Try

        ' Formatting Now to a date and parsing it back drops the time, so any date after today is
        ' rejected.
        If (CDate(txtDataInfortunio.Text) > CDate(Format(Now, "dd/MM/yyyy"))) Then
            MsgBox("La data infortunio non può essere maggiore della data odierna", MsgBoxStyle.Information)
            Return False
        End If

        Try
            Format(CDate(txtOraInfortunio.Text), "hh:mm")
        Catch ex As Exception
            MsgBox("L'ora non è congruente", MsgBoxStyle.Critical)
            txtOraInfortunio.Focus()
            Return False
        End Try

        ' The hour is compared with the clock only for an event dated today. Example: at 10:15
        ' today, an event at 11:00 is rejected, while 11:00 yesterday passes.
        If (CDate(txtDataInfortunio.Text) = CDate(Format(Now, "dd/MM/yyyy"))) And (CDate(txtOraInfortunio.Text) > CDate(ora)) Then
            MsgBox("L'ora dell'infortunio non può essere maggiore della data odierna", MsgBoxStyle.Information)
            Return False
        End If

        If rdbVeicolo.Checked = False And rdbNatante.Checked = False Then
            MsgBox("Indicare se l'evento è stato causato da un veicolo o da un natante a motore", MsgBoxStyle.Information)
            Return False
        End If
        If rdbConducente.Checked = False And rdbTrasportato.Checked = False And rdbPedone.Checked = False And rdbAltro.Checked = False Then
            MsgBox("Indicare il ruolo dell'infortunato", MsgBoxStyle.Information)
            Return False
        End If

        ' The policy expiry is optional. It is parsed only for a driver who filled it in.
        If rdbConducente.Checked And txtScadenzaPolizza.Text <> "  /  /" Then
            Try
                Format(CDate(txtScadenzaPolizza.Text), "dd/MM/yyyy")
            Catch ex As Exception
                MsgBox("La data non è congruente", MsgBoxStyle.Critical)
                txtScadenzaPolizza.Focus()
                Return False
            End Try
        End If
        Return True
    End Function

End Class
