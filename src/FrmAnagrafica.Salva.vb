' Validates and saves the personal data of one subject of an application, writing through OleDb
' commands on the shared connection Cn_Domande. CheckForm runs the field checks in a fixed order
' and stops at the first failure after showing a message box. The save click runs CheckForm, then
' ControllaCognomeNome, and then writes the data. For type "R0" it first creates the application
' row if it is missing, then updates or inserts the subject row, and for "R0" also updates or
' inserts the declaration row. All rows are keyed by the year, patronato, office and application
' number held in gLOBALI. TipoSoggetto_Ori is the subject type last saved and locates the row to
' update, and the outcome drives OkNextSog, btnNext and the residence entry.
Imports System.Data.OleDb

Partial Public Class FrmAnagrafica
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only if no check fails. The two length limits apply to every subject type,
    ''' while the email, citizenship and phone checks run only when the selected type is "R0".
    ''' Because the branches are an ElseIf chain, a too-long name or surname ends validation before
    ''' any "R0" check.
    ''' </summary>
    Public Function CheckForm() As Boolean

        ' Lengths are measured after Trim, so surrounding spaces do not count; a 20-character name
        ' fails and a 19-character one passes.
        If txtNome.Text.Trim.Length > 19 Then
            MsgBox("Il nome indicato non può essere superiore a 19 caratteri", MsgBoxStyle.Critical)
            Return False
        ElseIf txtCognome.Text.Trim.Length > 24 Then
            MsgBox("Il cognome indicato non può essere superiore a 24 caratteri", MsgBoxStyle.Critical)
            Return False

        ElseIf cboTipSog.SelectedValue = "R0" Then
            ' An empty email is allowed; a non-empty one only has to contain "@", so "a@" passes.
            Dim mailControl As String = txtMail.Text.Trim
            If mailControl <> "" Then
                If txtMail.Text.IndexOf("@") = -1 Then
                    MsgBox("Indirizzo Email non compilato correttamente.", MsgBoxStyle.Exclamation)
                    Return False
                End If
            End If

            ''******** Controlli campi dichiarante

            Select Case cboCittadinanza.SelectedValue
                ' Citizenship value 0 is rejected as no valid type; values not listed in any Case
                ' fall through with no citizenship check at all.
                Case 0
                    MsgBox("E' necessario indicare un tipo cittadinanza valido.", MsgBoxStyle.Exclamation)
                    Return False
                ' Types 1 and 5 need no document or registry data.
                Case 1, 5
                Case 2

                    ' IsDate is tested before CDate so that CDate is never reached with unparsable
                    ' text and cannot throw here.
                    If Not IsDate(Me.mskIscAna.Text) Then
                        MsgBox("La data di iscrizione all'anagrafe non risulta corretta.", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                    ' Compared with Date.Now, which includes the time, so today's date (midnight)
                    ' is accepted.
                    If CDate(mskIscAna.Text) > Date.Now Then
                        MsgBox("La data di iscrizione all'anagrafe non può essere successiva alla data odierna.", MsgBoxStyle.Exclamation)
                        Return False
                    End If

                    If txtIscrizioneCom.Text.Trim = "" Then
                        MsgBox("Il comune di iscrizione all'anagrafe non risulta compilato..", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                ' Types 3 and 4 need exactly one document, permit or card, with its number and
                ' expiry date both filled. A masked date counts as empty once slashes and spaces
                ' are removed. Only the first failing rule is reported. For example, a permit
                ' number with an empty permit date passes the first four rules and stops at the
                ' "Inserire la data scadenza del permesso" rule.
                Case 3, 4
                    ''CONTROLLI PER STRANIERI EXTRACOMUNITARI
                    If txtcarsogg.Text.Trim = "" And txtpermsogg.Text.Trim = "" And mskdatcarta.Text.Replace("/", "").Trim = "" And mskdatpermesso.Text.Replace("/", "").Trim = "" Then
                        MsgBox("E' necessario inserire o il permesso di soggiorno o la carta di soggiorno.", MsgBoxStyle.Exclamation)
                        Return False

                    ElseIf mskdatpermesso.Text.Replace("/", "").Trim <> "" And String.IsNullOrEmpty(txtpermsogg.Text.Trim) Then
                        MsgBox("E' necessario inserire il permesso di soggiorno.", MsgBoxStyle.Exclamation)
                        Return False

                    ElseIf mskdatcarta.Text.Replace("/", "").Trim <> "" And String.IsNullOrEmpty(txtcarsogg.Text.Trim) Then
                        MsgBox("E' necessario inserire la carta di soggiorno.", MsgBoxStyle.Exclamation)
                        Return False

                    ElseIf txtcarsogg.Text.Trim <> "" And txtpermsogg.Text.Trim <> "" Then
                        MsgBox("Permesso di soggiorno e carta non possono essere inseriti entrambi.", MsgBoxStyle.Exclamation)
                        Return False

                    ElseIf mskdatcarta.Text.Replace("/", "").Trim <> "" And mskdatpermesso.Text.Replace("/", "").Trim <> "" Then
                        MsgBox("La data scadenza del permesso soggiorno e la data scadenza della carta non possono essere inseriti entrambe.", MsgBoxStyle.Exclamation)
                        Return False

                    ElseIf txtpermsogg.Text.Trim <> "" And mskdatpermesso.Text.Replace("/", "").Trim = "" Then
                        MsgBox("Inserire la data scadenza del permesso soggiorno", MsgBoxStyle.Exclamation)
                        Return False

                    ElseIf txtcarsogg.Text.Trim <> "" And mskdatcarta.Text.Replace("/", "").Trim = "" Then
                        MsgBox("Inserire la data scadenza della carta di soggiorno", MsgBoxStyle.Exclamation)
                        Return False

                    ElseIf mskdatpermesso.Text.Replace("/", "").Trim <> "" AndAlso Not IsDate(mskdatpermesso.Text) Then
                        MsgBox("La data di scadenza del permesso di soggiorno non risulta corretta.", MsgBoxStyle.Exclamation)
                        Return False

                    ElseIf mskdatpermesso.Text.Replace("/", "").Trim <> "" AndAlso CDate(mskdatpermesso.Text) < Date.Today Then

                        ' The permit has expired (date before today), so a renewal request date
                        ' becomes mandatory, must parse, and must not be in the future. An
                        ' unexpired permit skips the renewal checks entirely.
                        If mskDatRicRinnovo.Text.Replace("/", "").Trim <> "" Then
                            If Not IsDate(mskDatRicRinnovo.Text) Then
                                MsgBox("La data di Rinnovo non risulta corretta.", MsgBoxStyle.Exclamation)
                                Return False
                            End If
                            If CDate(mskDatRicRinnovo.Text) > Date.Now Then
                                MsgBox("Permesso scaduto. La data di Rinnovo non può essere successiva alla data odierna.", MsgBoxStyle.Exclamation)
                                Return False
                            End If

                        Else
                            MsgBox("Permesso scaduto. E' necessario indicare una data di Rinnovo.", MsgBoxStyle.Exclamation)
                            Return False
                        End If

                    ElseIf mskdatcarta.Text.Replace("/", "").Trim <> "" AndAlso Not IsDate(mskdatcarta.Text) Then
                        MsgBox("La data di scadenza della carta di soggiorno non risulta corretta.", MsgBoxStyle.Exclamation)
                        Return False

                    ElseIf mskdatcarta.Text.Replace("/", "").Trim <> "" AndAlso CDate(mskdatcarta.Text) < Date.Today Then

                        ' Same expiry and renewal rule for the card. This branch is reached only
                        ' when no permit branch matched, and the earlier rules guarantee that the
                        ' permit date is empty by then.
                        If mskDatRicRinnovo.Text.Replace("/", "").Trim <> "" Then
                            If Not IsDate(mskDatRicRinnovo.Text) Then
                                MsgBox("La data di Rinnovo non risulta corretta.", MsgBoxStyle.Exclamation)
                                Return False
                            End If

                            If CDate(mskDatRicRinnovo.Text) > Date.Now Then
                                MsgBox("Carta di soggiorno scaduta. La data di Rinnovo non può essere successiva alla data odierna.", MsgBoxStyle.Exclamation)
                                Return False
                            End If
                        Else
                            MsgBox("Carta di soggiorno scaduta. E' necessario indicare una data di Rinnovo.", MsgBoxStyle.Exclamation)
                            Return False
                        End If
                    End If
                ' Types 6 and 7 always need a permit number and a parsable permit expiry date;
                ' card fields are not examined for these types.
                Case 6, 7
                    If String.IsNullOrEmpty(txtpermsogg.Text.Trim) Then
                        MsgBox("E' necessario inserire il permesso di soggiorno.", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                    ' An empty mask fails IsDate here, so by the next test the permit date is
                    ' known to be filled and valid.
                    If Not IsDate(mskdatpermesso.Text) Then
                        MsgBox("La data di scadenza del permesso di soggiorno non risulta corretta.", MsgBoxStyle.Exclamation)
                        Return False

                    End If
                    ' Expired permit: a valid renewal date that is not in the future is required,
                    ' as for types 3 and 4.
                    If mskdatpermesso.Text.Replace("/", "").Trim <> "" AndAlso CDate(mskdatpermesso.Text) < Date.Today Then

                        If mskDatRicRinnovo.Text.Replace("/", "").Trim <> "" Then
                            If Not IsDate(mskDatRicRinnovo.Text) Then
                                MsgBox("La data di Rinnovo non risulta corretta.", MsgBoxStyle.Exclamation)
                                Return False
                            End If
                            If CDate(mskDatRicRinnovo.Text) > Date.Now Then
                                MsgBox("Permesso scaduto. La data di Rinnovo non può essere successiva alla data odierna.", MsgBoxStyle.Exclamation)
                                Return False
                            End If

                        Else
                            MsgBox("Permesso scaduto. E' necessario indicare una data di Rinnovo.", MsgBoxStyle.Exclamation)
                            Return False
                        End If
                    End If


            End Select
            ' With chkConsenso unchecked, at least one of mobile or landline is required. With it
            ' checked, only an information box is shown and validation still succeeds.
            If chkConsenso.Checked = False Then

                If txtCellulare.Text.Trim = "" And txtTelefono.Text.Trim = "" Then
                    MsgBox("In caso di consenso a rilasciare numeri telefonici è necessario indicare almeno un recapito.", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Else
                ' Informational only; it does not stop the save.
                MsgBox("La mancanza di un recapito telefonico non agevola le comunicazioni relative alla domanda.", MsgBoxStyle.Information)
            End If


        End If
        ' Reached when every applicable check passed, which for a type other than "R0" means only
        ' the two length limits.
        Return True
    End Function
    ''' <summary>
    ''' Saves the subject in three stages: validation, the application and subject rows, and for
    ''' "R0" the declaration row. Any False result from an INSERISCI function ends the save with no
    ''' success message.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        ' The email is copied to the global before validation, so it changes even when the save is
        ' later rejected.
        gLOBALI.AnagraficaMail = txtMail.Text

        ' The birth date box is disabled on every click, whatever the validation outcome.
        Me.mskDatNas.Enabled = False

        ' Passed to ControllaCognomeNome and shown as the error text when that check fails.
        Dim msgErrore As String = Nothing

        ' Nothing to do here: CheckForm has already shown its own message.
        If CheckForm() = False Then

        ElseIf ControllaCognomeNome(txtCognome.Text.Trim, txtNome.Text.Trim, txtCodfisc.Text.Trim, msgErrore) = False Then
            MsgBox(msgErrore, MsgBoxStyle.Critical)
        Else
            ' The commands run one after another without a transaction, so rows written before an
            ' exception remain written.
            Try


                '********************
                ' Codice inserimento Soggetto
                ' Impostazione del sesso
                '*******************
                Dim sesso As String
                ' Codes "1" to "5" follow the order celibe, coniugato, vedovo, separato,
                ' divorziato. If no button is checked, StatoC stays Nothing and is passed on as
                ' such.
                Dim StatoC As String
                ' Any state other than rdbMaschio checked, including no selection, gives "F".
                If Me.rdbMaschio.Checked = True Then
                    sesso = "M"
                Else
                    sesso = "F"
                End If

                If Me.rdbcelibe.Checked = True Then
                    StatoC = "1"
                End If
                If Me.rdbconiugato.Checked = True Then
                    StatoC = "2"
                End If
                If Me.rdbvedovo.Checked = True Then
                    StatoC = "3"
                End If
                If Me.rdbseparato.Checked = True Then
                    StatoC = "4"
                End If
                If Me.rdbdivorziato.Checked = True Then
                    StatoC = "5"
                End If

                ' For "R0" the application row must exist before the subject rows. It is created
                ' with today's date formatted as dd/MM/yyyy.
                If cboTipSog.SelectedValue = "R0" And Not DomandaEsistente() Then
                    If Not INSERISCIDomanda(gLOBALI.Glob_AnnoCorrente, gLOBALI.Glob_CodicePatronato, gLOBALI.Glob_CodiceUfficio, gLOBALI.Glob_NumeroDomanda, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, txtCognome.Text.Trim, txtCodfisc.Text, Date.Now.ToString("dd/MM/yyyy")) Then Exit Sub
                End If

                ' The existence check and the WHERE clause use the original type, so changing the
                ' type in the combo rewrites the same row with the new Tipologia_soggetto.
                If SoggettoEsistente(TipoSoggetto_Ori) Then

                    Dim updSog As New OleDbCommand
                    updSog.Connection = Cn_Domande

                    updSog.CommandText = "update dati_soggetto " _
                                & " set " _
                                & "Codice_Fiscale=@Codice_Fiscale," _
                                & "Cognome=@Cognome," _
                                & "Nome=@Nome," _
                                & "Data_Nascita=@Data_Nascita," _
                                & "Secondo_Cognome=@Secondo_Cognome," _
                                & "Sesso=@Sesso," _
                                & "Cod_Prov_Nasc=@Cod_Prov_Nasc," _
                                & "Stato_Civile = @Stato_Civile, " _
                                & "Tipologia_soggetto=@Tipologia_soggetto " _
                                & " where  anno = @anno and Cod_Patronato = @Cod_Patronato " _
                                & " and Cod_Ufficio = @Cod_Ufficio and Num_Pratica = @Num_Pratica and Tipologia_soggetto=@Tipologia_soggetto_Ori  "

                    ' OleDb binds parameters by position, not by name, so the AddWithValue calls
                    ' must follow the placeholder order of the SQL text exactly.
                    updSog.Parameters.Clear()

                    updSog.Parameters.AddWithValue("@Codice_Fiscale", getValue(txtCodfisc.Text.Trim))
                    updSog.Parameters.AddWithValue("@Cognome", getValue(txtCognome.Text.Trim))
                    updSog.Parameters.AddWithValue("@Nome", getValue(txtNome.Text.Trim))
                    updSog.Parameters.AddWithValue("@Data_Nascita", getValue(mskDatNas.Text))
                    updSog.Parameters.AddWithValue("@Secondo_Cognome", getValue(txtSecCognome.Text.Trim))
                    updSog.Parameters.AddWithValue("@Sesso", getValue(sesso))
                    updSog.Parameters.AddWithValue("@Cod_Prov_Nasc", getValue(cboProvNas.SelectedValue))
                    updSog.Parameters.AddWithValue("@Stato_Civile", getValue(StatoC))
                    updSog.Parameters.AddWithValue("@Tipologia_soggetto", getValue(cboTipSog.SelectedValue.ToString))
                    updSog.Parameters.AddWithValue("@anno", getValue(gLOBALI.Glob_AnnoCorrente))
                    updSog.Parameters.AddWithValue("@Cod_Patronato", getValue(gLOBALI.Glob_CodicePatronato))
                    updSog.Parameters.AddWithValue("@Cod_Ufficio", getValue(gLOBALI.Glob_CodiceUfficio))
                    updSog.Parameters.AddWithValue("@Num_Pratica", getValue(gLOBALI.Glob_NumeroDomanda))
                    ' Not passed through getValue: an original type of Nothing becomes an empty
                    ' string for the match.
                    updSog.Parameters.AddWithValue("@Tipologia_soggetto_Ori", If(TipoSoggetto_Ori, ""))
                    updSog.ExecuteNonQuery()

                    ' Records the type just written so that the next save on this form finds this
                    ' row.
                    TipoSoggetto_Ori = cboTipSog.SelectedValue

                Else
                    ' Insert path. It passes txtDisplayDatAcq.Text, which the update path does not
                    ' write.
                    If Not INSERISCISoggetto(gLOBALI.Glob_AnnoCorrente, gLOBALI.Glob_CodicePatronato, gLOBALI.Glob_CodiceUfficio, gLOBALI.Glob_NumeroDomanda, Nothing, txtCodfisc.Text, cboTipSog.SelectedValue, txtCognome.Text, txtNome.Text, mskDatNas.Text, txtSecCognome.Text, sesso, cboProvNas.SelectedValue, Nothing, Nothing, Nothing, Nothing, Nothing, StatoC, txtDisplayDatAcq.Text) Then Exit Sub

                    ' Only on a first insert of the "R0" subject are the header boxes filled with
                    ' surname, tax code and application number.
                    If cboTipSog.SelectedValue = "R0" Then
                        txtDisplayCog.Text = txtCognome.Text
                        txtDisplaycodfisc.Text = txtCodfisc.Text
                        txtDisplayNumDom.Text = gLOBALI.Glob_NumeroDomanda
                    End If
                    TipoSoggetto_Ori = cboTipSog.SelectedValue
                End If
                Dim StrConsenso As String

                If cboTipSog.SelectedValue = "R0" Then

                    ' 01/01/1900 is written when a masked date is empty. For example, "  /  /"
                    ' with slashes and spaces removed is "", so the placeholder is kept.
                    Dim DatPerm As String = "01/01/1900"
                    Dim DatCart As String = "01/01/1900"
                    Dim datIscAna As String = "01/01/1900"
                    Dim DatRic As String = "01/01/1900"

                    ' Consenso is stored as "1" when checked and "0" otherwise.
                    StrConsenso = "0"
                    If chkConsenso.Checked = True Then StrConsenso = "1"
                    If mskdatcarta.Text.Replace("/", "").Trim <> "" Then DatCart = mskdatcarta.Text.Trim
                    If mskdatpermesso.Text.Replace("/", "").Trim <> "" Then DatPerm = mskdatpermesso.Text.Trim
                    If mskIscAna.Text.Replace("/", "").Trim <> "" Then datIscAna = mskIscAna.Text.Trim
                    If mskDatRicRinnovo.Text.Replace("/", "").Trim <> "" Then DatRic = mskDatRicRinnovo.Text.Trim


                    ' The declaration row uses the same global key values, but its columns are
                    ' named Cod_PatrAss and Num_Domanda.
                    If DichiarazioneEsistente() Then


                        Dim updDichiarazione As New OleDbCommand
                        updDichiarazione.Connection = Cn_Domande
                        updDichiarazione.CommandText = "update dati_dichiarazione " _
                            & " set " _
                            & "Flag_Cittadinanza=@Flag_Cittadinanza," _
                            & "Num_Permesso=@Num_Permesso," _
                            & "Data_Val_Permesso=@Data_Val_Permesso," _
                            & "Num_Carta=@Num_Carta," _
                            & "Data_Val_Carta=@Data_Val_Carta," _
                            & "Professione=@Professione," _
                            & "email = @email," _
                            & "Num_Tel_Fisso = @Num_Tel_Fisso," _
                            & "Num_Tel_Cell = @Num_Tel_Cell ," _
                            & "Data_Iscr_Anagrafe = @Data_Iscr_Anagrafe," _
                            & "Des_Comune_Iscr_Anag = @Des_Comune_Iscr_Anag, " _
                            & " Consenso = @Consenso, Nominativo1 = @Nominativo1, Nominativo2 = @Nominativo2, Data_Ric_Rinnovo = @Data_Ric_Rinnovo  " _
                            & " where  anno = @anno and Cod_PatrAss = @Cod_PatrAss " _
                            & " and Cod_Ufficio = @Cod_Ufficio and Num_Domanda = @Num_Domanda   "

                        ' Same positional binding rule: the parameter order must match the
                        ' placeholders in the UPDATE text.
                        updDichiarazione.Parameters.Clear()

                        updDichiarazione.Parameters.AddWithValue("@Flag_Cittadinanza", getValue(CStr(cboCittadinanza.SelectedValue)))
                        updDichiarazione.Parameters.AddWithValue("@Num_Permesso", getValue(txtpermsogg.Text.Trim))
                        updDichiarazione.Parameters.AddWithValue("@Data_Val_Permesso", getValue(DatPerm))
                        updDichiarazione.Parameters.AddWithValue("@Num_Carta", getValue(txtcarsogg.Text.Trim))
                        updDichiarazione.Parameters.AddWithValue("@Data_Val_Carta", getValue(DatCart))
                        updDichiarazione.Parameters.AddWithValue("@Professione", getValue(txtprofessione.Text.Trim))
                        updDichiarazione.Parameters.AddWithValue("@email", getValue(txtMail.Text.Trim))
                        updDichiarazione.Parameters.AddWithValue("@Num_Tel_Fisso", getValue(txtTelefono.Text.Trim))
                        updDichiarazione.Parameters.AddWithValue("@Num_Tel_Cell", getValue(txtCellulare.Text.Trim))
                        updDichiarazione.Parameters.AddWithValue("@Data_Iscr_Anagrafe", getValue(datIscAna))
                        updDichiarazione.Parameters.AddWithValue("@Des_Comune_Iscr_Anag", getValue(txtIscrizioneCom.Text.Trim))
                        updDichiarazione.Parameters.AddWithValue("@Consenso", getValue(StrConsenso))
                        updDichiarazione.Parameters.AddWithValue("@Nominativo1", getValue(txtNominativo1.Text.Trim))
                        updDichiarazione.Parameters.AddWithValue("@Nominativo2", getValue(txtNominativo2.Text.Trim))
                        updDichiarazione.Parameters.AddWithValue("@Data_Ric_Rinnovo", getValue(DatRic))
                        updDichiarazione.Parameters.AddWithValue("@anno", getValue(gLOBALI.Glob_AnnoCorrente))
                        updDichiarazione.Parameters.AddWithValue("@Cod_PatrAss", getValue(gLOBALI.Glob_CodicePatronato))
                        updDichiarazione.Parameters.AddWithValue("@Cod_Ufficio", getValue(gLOBALI.Glob_CodiceUfficio))
                        updDichiarazione.Parameters.AddWithValue("@Num_Domanda", getValue(gLOBALI.Glob_NumeroDomanda))
                        updDichiarazione.ExecuteNonQuery()

                        OkNextSog = True
                    Else
                        ' Insert path for the declaration. It also receives txtDisplayDatAcq.Text,
                        ' which the update path leaves untouched.
                        If Not INSERISCIDichiarazione(gLOBALI.Glob_AnnoCorrente, gLOBALI.Glob_CodicePatronato, gLOBALI.Glob_CodiceUfficio, gLOBALI.Glob_NumeroDomanda, cboCittadinanza.SelectedValue, txtpermsogg.Text.Trim, DatPerm, txtcarsogg.Text.Trim, DatCart, txtprofessione.Text.Trim, txtDisplayDatAcq.Text, txtMail.Text.Trim, txtTelefono.Text.Trim, txtCellulare.Text.Trim, datIscAna, txtIscrizioneCom.Text.Trim, StrConsenso, txtNominativo1.Text.Trim, txtNominativo2.Text.Trim, DatRic) Then Exit Sub

                    End If

                End If
                ' Reached for every subject type once its rows are written without an exception or
                ' a False insert result.
                MsgBox("Dati Soggetto correttamente salvati", MsgBoxStyle.Information)
                OkNextSog = True


                ' Without a residence record, Next stays disabled and the residence entry handler
                ' is invoked directly with Nothing arguments. Otherwise Next is enabled.
                If Not CheckResidenza() Then
                    btnNext.Enabled = False
                    Me.btnInsres_Click_1(Nothing, Nothing)
                Else
                    Me.btnNext.Enabled = True

                End If


            Catch ex As Exception
                ' Shows the exception text; OkNextSog and btnNext keep whatever state they had
                ' before the failing step.
                MsgBox("ERRORE: " & ex.Message, MsgBoxStyle.Critical)
            End Try


        End If

    End Sub

End Class
