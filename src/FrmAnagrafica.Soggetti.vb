' Loads the subjects (soggetti) of the current application from dati_soggetto into the form's
' controls and lets the user add, delete and switch between them. Every query is keyed by
' Glob_AnnoCorrente, Glob_CodicePatronato, Glob_CodiceUfficio and Glob_NumeroDomanda and runs on
' the shared Cn_Domande connection, which must already be open. NavSoggetti is the central loader:
' the prev, next and delete handlers all end in it. For the R0 subject it also reads contact and
' document data from dati_dichiarazione. The Validating handlers check each text field with
' CheckStringa before focus can leave it.
Imports System.Data.OleDb

Partial Public Class FrmAnagrafica
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads the first subject of the application whose Tipologia_soggetto differs from the type
    ''' now selected in cboTipSog. btn_tsbAggiungi refuses a third subject, so this moves to the
    ''' other subject. If no row matches, no control is touched and cboTipSog keeps its value and
    ''' list.
    ''' </summary>
    Sub NavSoggetti()
        Dim RdrSogg As OleDbDataReader

        ' Stays "" when no row is read or the type column is null. The branch after the reader is
        ' closed uses that to decide whether to reload cboTipSog.
        Dim StrTipSogg = ""

        Dim CmdSogg As New OleDbCommand("select Codice_Fiscale, Cognome, Nome, Data_Nascita, Secondo_Cognome, Sesso, Cod_Prov_Nasc, Stato_Civile, Tipologia_soggetto from dati_soggetto  where anno = @anno and Cod_Patronato = @Cod_Patronato and Cod_Ufficio = @Cod_Ufficio and Num_Pratica = @Num_Pratica  and tipologia_soggetto <> @Tipologia_soggetto ", Cn_Domande)
        ' OleDb binds parameters by position, not by name, so the Add calls must follow the order
        ' of the placeholders in the SQL text.
        CmdSogg.Parameters.Add("@anno", getValue(Glob_AnnoCorrente, Nothing))
        CmdSogg.Parameters.Add("@Cod_Patronato", getValue(Glob_CodicePatronato, Nothing))
        CmdSogg.Parameters.Add("@Cod_Ufficio", getValue(Glob_CodiceUfficio, Nothing))
        CmdSogg.Parameters.Add("@Num_Pratica", getValue(Glob_NumeroDomanda, Nothing))
        ' Concatenating with "" turns a Nothing into an empty string. With no type selected, any
        ' subject whose type is not empty matches.
        CmdSogg.Parameters.Add("@Tipologia_soggetto", getValue(cboTipSog.SelectedValue, Nothing) & "")
        RdrSogg = CmdSogg.ExecuteReader()

        ' Only the first row is used; any further matching subjects are ignored.
        If (RdrSogg.Read() AndAlso RdrSogg.HasRows) Then

            ' These fields are filled only in the R0 branch below. Resetting them here keeps a
            ' non-R0 subject from showing the previous R0's contacts and documents.
            txtMail.Text = ""
            txtCellulare.Text = ""
            txtprofessione.Text = ""
            txtTelefono.Text = ""
            txtSecCognome.Text = ""
            cboCittadinanza.SelectedValue = 0
            txtpermsogg.Text = ""
            mskdatpermesso.Text = ""
            txtcarsogg.Text = ""
            mskdatcarta.Text = ""
            mskIscAna.Text = ""
            txtIscrizioneCom.Text = ""
            rdbcelibe.Checked = False
            rdbconiugato.Checked = False
            rdbvedovo.Checked = False
            rdbseparato.Checked = False
            rdbdivorziato.Checked = False

            ' Add and delete reset TipoSoggetto_Ori to "", so it only holds a type that was
            ' actually loaded here.
            If Not IsDBNull(RdrSogg("Tipologia_soggetto")) Then
                StrTipSogg = RdrSogg("Tipologia_soggetto")
                TipoSoggetto_Ori = RdrSogg("Tipologia_soggetto")
            End If

            ' Fields such as the fiscal code, name and birth date are overwritten only when not
            ' null, so a null column leaves the previous subject's value on screen.
            If Not IsDBNull(RdrSogg("Codice_Fiscale")) Then
                txtCodfisc.Text = RdrSogg("Codice_Fiscale").ToString
            End If

            If Not IsDBNull(RdrSogg("Cognome")) Then
                txtCognome.Text = RdrSogg("Cognome").ToString
            End If
            If Not IsDBNull(RdrSogg("nome")) Then
                txtNome.Text = RdrSogg("nome").ToString
            End If
            If Not IsDBNull(RdrSogg("data_nascita")) Then
                mskDatNas.Text = RdrSogg("data_nascita")
            End If
            If Not IsDBNull(RdrSogg("Secondo_Cognome")) Then
                txtSecCognome.Text = RdrSogg("Secondo_Cognome").ToString
            End If
            ' Any value other than F, including null, selects male. For example "f" becomes "F"
            ' after ToUpper and selects female.
            If Not IsDBNull(RdrSogg("sesso")) AndAlso RdrSogg("sesso").ToString.ToUpper = "F" Then
                rdbFemmina.Checked = True
            Else
                rdbMaschio.Checked = True
            End If
            If Not IsDBNull(RdrSogg("Cod_Prov_Nasc")) Then
                cboProvNas.SelectedValue = RdrSogg("Cod_Prov_Nasc").ToString
            End If
            ' Stato Civile
            If RdrSogg("Tipologia_soggetto") = "R0" Then
                ' Marital status is shown only for R0. Codes 1 to 5 check one radio button each;
                ' any other code leaves all five unchecked, since they were cleared above.
                If Not IsDBNull(RdrSogg("stato_civile")) Then

                    Select Case (RdrSogg("stato_civile"))
                        Case "1"
                            rdbcelibe.Checked = True
                        Case "2"
                            rdbconiugato.Checked = True
                        Case "3"
                            rdbvedovo.Checked = True
                        Case "4"
                            rdbseparato.Checked = True
                        Case "5"
                            rdbdivorziato.Checked = True


                    End Select
                End If

            End If
        End If
        ' Closed before CmdDich runs on the same Cn_Domande connection, which cannot hold a second
        ' open reader.
        RdrSogg.Close()

        ' For R0 the combo is loaded with caricaTipoSoggetti(True) and disabled, so the main
        ' subject's type cannot be changed. Other types get caricaTipoSoggetti(False) and stay
        ' editable.
        If StrTipSogg = "R0" Then

            caricaTipoSoggetti(True)
            cboTipSog.SelectedValue = StrTipSogg
            cboTipSog.Enabled = False

            ' The left join keeps the R0 row even when no dati_dichiarazione row exists. In that
            ' case every d column is DBNull, and the fields stay as cleared above. The join pairs
            ' Cod_Patronato with Cod_PatrAss and Num_Pratica with num_domanda.
            Dim CmdDich As New OleDbCommand("select s.Codice_Fiscale, s.Cognome, s.Nome, s.Data_Nascita, s.Secondo_Cognome, s.Sesso,s.Cod_Prov_Nasc,d.email,s.Stato_Civile, s.Data_Acquisizione, d.Flag_Cittadinanza, d.Num_Permesso, d.Data_Val_Permesso, d.Num_Carta, d.Data_Val_Carta, d.Professione, d.Num_Tel_Fisso, d.Num_Tel_Cell, d.Data_Iscr_Anagrafe, d.Des_Comune_Iscr_Anag  from dati_soggetto s left join dati_dichiarazione d on  d.anno = s.anno and s.Cod_Patronato = d.Cod_PatrAss and s.Cod_Ufficio = d.Cod_Ufficio and s.Num_Pratica = d.num_domanda where s.anno = @anno and s.Cod_Patronato = @Cod_Patronato and s.Cod_Ufficio = @Cod_Ufficio and s.Num_Pratica = @Num_Pratica  and s.tipologia_soggetto = 'R0' ", Cn_Domande)
            CmdDich.Parameters.Add("@anno", getValue(Glob_AnnoCorrente, Nothing))
            CmdDich.Parameters.Add("@Cod_Patronato", getValue(Glob_CodicePatronato, Nothing))
            CmdDich.Parameters.Add("@Cod_Ufficio", getValue(Glob_CodiceUfficio, Nothing))
            CmdDich.Parameters.Add("@Num_Pratica", getValue(Glob_NumeroDomanda, Nothing))
            RdrSogg = CmdDich.ExecuteReader()

            ' Set again after caricaTipoSoggetti(True) and the query, so the combo stays on R0.
            cboTipSog.SelectedValue = "R0"

            If RdrSogg.Read() AndAlso RdrSogg.HasRows Then

                If Not IsDBNull(RdrSogg("Flag_Cittadinanza")) Then
                    cboCittadinanza.SelectedValue = CInt(RdrSogg("Flag_Cittadinanza"))
                End If

                If Not IsDBNull(RdrSogg("Num_Permesso")) Then
                    txtpermsogg.Text = RdrSogg("Num_Permesso").ToString
                End If

                ' No IsDBNull guard is needed because DateToMsk maps DBNull to "" itself.
                mskdatpermesso.Text = DateToMsk(RdrSogg("Data_Val_Permesso"))

                If Not IsDBNull(RdrSogg("Num_Carta")) Then
                    txtcarsogg.Text = RdrSogg("Num_Carta").ToString
                End If

                mskdatcarta.Text = DateToMsk(RdrSogg("Data_Val_Carta"))

                If Not IsDBNull(RdrSogg("Professione")) Then
                    txtprofessione.Text = RdrSogg("Professione").ToString
                End If

                If Not IsDBNull(RdrSogg("email")) Then
                    txtMail.Text = RdrSogg("email").ToString
                End If

                If Not IsDBNull(RdrSogg("Num_Tel_Cell")) Then
                    txtCellulare.Text = RdrSogg("Num_Tel_Cell").ToString
                End If

                If Not IsDBNull(RdrSogg("Num_Tel_Fisso")) Then
                    txtTelefono.Text = RdrSogg("Num_Tel_Fisso").ToString
                End If

                mskIscAna.Text = DateToMsk(RdrSogg("Data_Iscr_Anagrafe"))

                If Not IsDBNull(RdrSogg("Des_Comune_Iscr_Anag")) Then
                    txtIscrizioneCom.Text = RdrSogg("Des_Comune_Iscr_Anag")
                End If
            End If

            RdrSogg.Close()

        Else

            ' With StrTipSogg empty (no subject found), the combo is left exactly as it was.
            If Not StrTipSogg = "" Then

                caricaTipoSoggetti(False)
                cboTipSog.SelectedValue = StrTipSogg
                cboTipSog.Enabled = True

            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns a database date into dd/MM/yyyy text for the masked boxes. DBNull and 01/01/1900 both
    ''' give "", so that date reads as empty. Example: 5 March 2021 becomes "05/03/2021". The
    ''' 01/01/1900 literal reads the same in day-first and month-first cultures. A non-date value
    ''' makes CDate throw.
    ''' </summary>
    Function DateToMsk(ByVal dataDB As Object) As String
        If IsDBNull(dataDB) Then
            DateToMsk = ""
        Else
            If CDate(dataDB) = CDate("01/01/1900") Then
                DateToMsk = ""
            Else
                Dim tmpdate As Date = CDate(dataDB)
                DateToMsk = tmpdate.ToString("dd/MM/yyyy")
            End If

        End If
    End Function

    ''' <summary>
    ''' Opens the address dialog only when a fiscal code is entered and both SoggettoEsistente and
    ''' DichiarazioneEsistente return True. Because And is used rather than AndAlso, both functions
    ''' always run. Outside Variazione mode a failed check shows no message.
    ''' </summary>
    Private Sub btnInsres_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsres.Click
        Dim Condizione As Boolean = True

        If txtCodfisc.Text.Trim = "" Then
            MsgBox("E' necessario compilare l'anagrafica del soggetto per accedere alla sezione degli indirizzi", MsgBoxStyle.Exclamation)
        Else
            Condizione = SoggettoEsistente(cboTipSog.SelectedValue) And DichiarazioneEsistente()
            If Condizione Then
                FrmIndirizzi.ShowDialog()
            Else
                If ModalitaFlusso = TipoModalitaFlusso.Variazione Then
                    MsgBox("E' necessario salvare i dati relativi all'anagrafica per inserire i dati di residenza e domicilio.", MsgBoxStyle.Information)
                End If
            End If
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        NavSoggetti()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        NavSoggetti()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Refuses to prepare a new subject when the application already has two or more. For example,
    ''' a count of 1 proceeds and a count of 2 shows the message. Nothing is written to the database
    ''' here; the form is only cleared for entry.
    ''' </summary>
    Private Sub btn_tsbAggiungi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_tsbAggiungi.Click
        Dim RdrSogg As OleDbDataReader

        ' Cleared before the count check, so it is empty even when the add is refused.
        TipoSoggetto_Ori = ""

        Dim CmdConta As New OleDbCommand("select count(*) from dati_soggetto  where anno = @anno and Cod_Patronato = @Cod_Patronato and Cod_Ufficio = @Cod_Ufficio and Num_Pratica = @Num_Pratica   ", Cn_Domande)
        CmdConta.Parameters.Add("@anno", getValue(Glob_AnnoCorrente, Nothing))
        CmdConta.Parameters.Add("@Cod_Patronato", getValue(Glob_CodicePatronato, Nothing))
        CmdConta.Parameters.Add("@Cod_Ufficio", getValue(Glob_CodiceUfficio, Nothing))
        CmdConta.Parameters.Add("@Num_Pratica", getValue(Glob_NumeroDomanda, Nothing))
        RdrSogg = CmdConta.ExecuteReader()

        ' The reader is closed on both paths before leaving, so the connection is free for later
        ' commands.
        If RdrSogg.Read() AndAlso CInt(RdrSogg(0)) > 1 Then
            RdrSogg.Close()
            MsgBox("Ogni domanda non può avere più di due soggetti", MsgBoxStyle.Information)
            Exit Sub
        End If
        RdrSogg.Close()

        txtMail.Text = ""
        txtCellulare.Text = ""
        txtTelefono.Text = ""
        txtprofessione.Text = ""
        ' SelectedIndex -1 leaves no citizenship selected, whereas NavSoggetti uses SelectedValue
        ' 0.
        cboCittadinanza.SelectedIndex = -1


        caricaTipoSoggetti(False)

        FormClear(gbxAnagrafica)


        cboTipSog.Enabled = True
    End Sub

    ''' <summary>
    ''' R0 can never be deleted. The delete removes every row of the application with the selected
    ''' type. NavSoggetti then excludes that same type, so it loads the remaining subject, for
    ''' example R0. Any error, including one raised inside NavSoggetti, ends in the message box.
    ''' </summary>
    Private Sub btn_tsbElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_tsbElimina.Click

        If cboTipSog.SelectedValue = "R0" Then
            MsgBox("Il soggetto R0 della domanda non può essere eliminato", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim conf As MsgBoxResult = MsgBox("Il soggetto verrà eliminato definitivamente, procedere?", MsgBoxStyle.YesNo)

        If conf = MsgBoxResult.No Then Exit Sub


        Try
            Dim objcmd As New OleDbCommand
            objcmd.Connection = Cn_Domande
            ' The asterisk after delete is Access/Jet SQL syntax.
            objcmd.CommandText = "delete * from dati_soggetto  where  anno = @anno and Cod_Patronato = @Cod_Patronato  and Cod_Ufficio = @Cod_Ufficio and Num_Pratica = @Num_Pratica and Tipologia_soggetto=@Tipologia_soggetto  "

            objcmd.Parameters.Clear()
            objcmd.Parameters.Add("@anno", getValue(Glob_AnnoCorrente, Nothing))
            objcmd.Parameters.Add("@Cod_Patronato", getValue(Glob_CodicePatronato, Nothing))
            objcmd.Parameters.Add("@Cod_Ufficio", getValue(Glob_CodiceUfficio, Nothing))
            objcmd.Parameters.Add("@Num_Pratica", getValue(Glob_NumeroDomanda, Nothing))
            objcmd.Parameters.Add("@Tipologia_soggetto", getValue(cboTipSog.SelectedValue, Nothing))


            objcmd.ExecuteNonQuery()
            MsgBox("Soggetto eliminato!", MsgBoxStyle.Information)
            TipoSoggetto_Ori = ""

            NavSoggetti()

        Catch ex As Exception
            MsgBox("ERRORE: " & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Prev and next both call NavSoggetti, so each shows the other subject; there is no ordering
    ''' between subjects.
    ''' </summary>
    Private Sub btn_tsbPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_tsbPrev.Click
        NavSoggetti()
    End Sub


    Private Sub btn_tsbNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_tsbNext.Click
        NavSoggetti()
    End Sub


    ''' <summary>
    ''' Setting e.Cancel keeps focus in the box until CheckStringa accepts the trimmed text. The
    ''' name fields pass False as the second argument.
    ''' </summary>
    Private Sub txtCognome_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCognome.Validating
        If Not CheckStringa(txtCognome.Text.Trim, False) Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
        End If

    End Sub

    Private Sub txtNome_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNome.Validating
        If Not CheckStringa(txtNome.Text.Trim, False) Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub txtSecCognome_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSecCognome.Validating
        If Not CheckStringa(txtSecCognome.Text.Trim, False) Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Profession, phones, permit, card and comune pass True to CheckStringa, unlike the name
    ''' fields.
    ''' </summary>
    Private Sub txtprofessione_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtprofessione.Validating
        If Not CheckStringa(txtprofessione.Text.Trim, True) Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub txtTelefono_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTelefono.Validating
        If Not CheckStringa(txtTelefono.Text.Trim, True) Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub txtCellulare_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCellulare.Validating
        If Not CheckStringa(txtCellulare.Text.Trim, True) Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub txtNominativo1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNominativo1.Validating
        If Not CheckStringa(txtNominativo1.Text.Trim, False) Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub txtNominativo2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNominativo2.Validating
        If Not CheckStringa(txtNominativo2.Text.Trim, False) Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub txtpermsogg_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtpermsogg.Validating
        If Not CheckStringa(txtpermsogg.Text.Trim, True) Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub txtcarsogg_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcarsogg.Validating
        If Not CheckStringa(txtcarsogg.Text.Trim, True) Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub txtIscrizioneCom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtIscrizioneCom.Validating
        If Not CheckStringa(txtIscrizioneCom.Text.Trim, True) Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
        End If
    End Sub

End Class
