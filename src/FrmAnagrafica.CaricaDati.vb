' Part of the registry form for a practice's subjects: it loads the main subject's data from the
' database, derives birth date and sex from the tax code, and enables or disables fields by
' subject type and citizenship. Every field change funnels into AbilitaConferma, which decides
' whether saving is allowed. CaricaDati and the add and delete handlers share one OleDb connection
' from gLOBALI. They also share its year, office, patronato and practice-number globals as the
' record key. InitForm sets editability by flow mode, and the Inibisci flag lets the combo
' handlers be skipped while it is set.
Imports System.Data.OleDb
Partial Public Class FrmAnagrafica
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills birth date and sex from the tax code when the box loses focus, and resets them when
    ''' the box is blank or the code cannot be decoded.
    ''' </summary>
    Private Sub txtCodfisc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCodfisc.Validating

        Dim _Codfisc As String

        Dim sDataNas As DateTime

        Dim n As Integer

        If txtCodfisc.Text.Trim = "" Then
            cboProvNas.SelectedIndex = -1
            mskDatNas.Text = ""
            rdbMaschio.Checked = True
        Else

            ' A Nothing result means the code could not be read, and it leads to the same reset as
            ' an empty box in the Else branch.
            If CodiceFiscaleUtil.getDatiNascita(txtCodfisc.Text) IsNot Nothing Then

                _Codfisc = CodiceFiscaleUtil.getDatiNascita(txtCodfisc.Text).CodiceBelfiore

                mskDatNas.Text = CodiceFiscaleUtil.getDatiNascita(txtCodfisc.Text).Data

                ' Characters 8-9 of the dd/MM/yyyy text are the two-digit birth year. If they are
                ' not above the current two-digit year, the person could belong to either century.
                ' For example, a birth year ending in 05 compared with a current year ending in 24
                ' gives 05 <= 24, so the date is moved forward 100 years.
                If CInt(mskDatNas.Text.Substring(8, 2)) <= CInt(Date.Now.Year.ToString.Substring(2, 2)) Then

                    sDataNas = CodiceFiscaleUtil.getDatiNascita(txtCodfisc.Text).Data

                    sDataNas = sDataNas.AddYears(100)

                    ' The date box is normally disabled by InitForm, so it is enabled here to let
                    ' the user correct the chosen century.
                    mskDatNas.Enabled = True

                    mskDatNas.Text = sDataNas

                    MsgBox("Codice fiscale ambiguo, controllare la data di nascita.", MsgBoxStyle.Information)

                End If

                ' Characters 10-11 of the tax code hold the birth day, and for women 40 is added
                ' to it. Any value above 31 therefore means female: 45 is a woman born on the 5th.
                ' Substitution letters in these two digits are read as their digits.
                If CInt(CodiceFiscaleUtil.DecodificaOmocodia(txtCodfisc.Text.Substring(9, 2))) > 31 Then
                    rdbFemmina.Checked = True
                Else
                    rdbMaschio.Checked = True
                End If


            Else
                cboProvNas.SelectedIndex = -1
                mskDatNas.Text = ""
                rdbMaschio.Checked = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Each of the required-field handlers below re-runs AbilitaConferma, so the save button tracks
    ''' the current input.
    ''' </summary>
    Private Sub txtCodfisc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodfisc.TextChanged
        AbilitaConferma()
    End Sub


    ''' <summary>
    ''' When the Inibisci flag is set, this handler exits without toggling fields or re-checking the
    ''' save button.
    ''' </summary>
    Private Sub cboTipSog_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTipSog.SelectedIndexChanged

        If Inibisci Then Exit Sub

        ' Only the R0 subject type uses citizenship, marital status, profession and contacts; for
        ' any other selected type those controls are disabled.
        If cboTipSog.SelectedValue <> "R0" Then
            gbxcittadinanza.Enabled = False
            gbxstaciv.Enabled = False
            txtprofessione.Enabled = False
            txtMail.Enabled = False
            txtTelefono.Enabled = False
            txtCellulare.Enabled = False
        Else
            gbxcittadinanza.Enabled = True
            gbxstaciv.Enabled = True
            txtprofessione.Enabled = True
            txtMail.Enabled = True
            txtTelefono.Enabled = True
            txtCellulare.Enabled = True

        End If
        AbilitaConferma()
    End Sub

    Private Sub txtCognome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCognome.TextChanged
        AbilitaConferma()
    End Sub

    Private Sub txtNome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNome.TextChanged
        AbilitaConferma()
    End Sub

    Private Sub mskDatNas_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskDatNas.MaskInputRejected
        AbilitaConferma()
    End Sub

    Private Sub cboProvNas_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProvNas.SelectedIndexChanged
        AbilitaConferma()
    End Sub

    ''' <summary>
    ''' Enables saving first, then turns it off at the first missing required field. The six checks
    ''' are the fields that InitForm paints with the Obbligatorio colour. Each failing check also
    ''' disables btnNext, but this method never re-enables btnNext.
    ''' </summary>
    Sub AbilitaConferma()
        btnSalva.Enabled = True
        If txtCodfisc.Text.Trim = "" Then
            btnSalva.Enabled = False
            btnNext.Enabled = False
            Exit Sub
        End If
        If cboTipSog.SelectedIndex = -1 Then
            btnSalva.Enabled = False
            btnNext.Enabled = False
            Exit Sub
        End If
        If txtCognome.Text.Trim = "" Then
            btnSalva.Enabled = False
            btnNext.Enabled = False
            Exit Sub
        End If

        If txtNome.Text.Trim = "" Then
            btnSalva.Enabled = False
            btnNext.Enabled = False
            Exit Sub
        End If

        If mskDatNas.Text.Trim = "" Then
            btnSalva.Enabled = False
            btnNext.Enabled = False
            Exit Sub
        End If

        If cboProvNas.SelectedIndex = -1 Then
            btnSalva.Enabled = False
            btnNext.Enabled = False
            Exit Sub
        End If

        ' The tax-code border is reset to the normal style only when all six required fields pass.
        txtCodfisc.BorderStyle = BorderStyle.Fixed3D

    End Sub

    ''' <summary>
    ''' Sex and birth date are always locked here because they are derived from the tax code in
    ''' txtCodfisc_Validating.
    ''' </summary>
    Sub InitForm()

        rdbMaschio.Enabled = False
        rdbFemmina.Enabled = False

        mskDatNas.Enabled = False

        ' Modes other than these two keep only the locks set above.
        Select Case gLOBALI.ModalitaFlusso
            ' Edit mode unlocks the registry group and colour-codes required against optional
            ' fields. It also defaults marital status to unmarried, which stays checked if a
            ' loaded record has no recognised code.
            Case TipoModalitaFlusso.Variazione ' - Acquisizione

                cboProvNas.Enabled = True
                rdbcelibe.Checked = True
                gbxAnagrafica.Enabled = True
                TSNaviga.Enabled = True
                btnNext.Enabled = False
                gbxstaciv.Enabled = True

                txtCodfisc.BackColor = gLOBALI.Obbligatorio
                cboTipSog.BackColor = gLOBALI.Obbligatorio
                txtCognome.BackColor = gLOBALI.Obbligatorio
                txtNome.BackColor = gLOBALI.Obbligatorio
                mskDatNas.BackColor = gLOBALI.Obbligatorio
                cboProvNas.BackColor = gLOBALI.Obbligatorio

                txtSecCognome.BackColor = gLOBALI.Facoltativo
                txtprofessione.BackColor = gLOBALI.Facoltativo
                txtMail.BackColor = gLOBALI.Facoltativo
                txtTelefono.BackColor = gLOBALI.Facoltativo
                txtCellulare.BackColor = gLOBALI.Facoltativo

                btn_tsbAggiungi.Enabled = True
                btn_tsbElimina.Enabled = True

                txtCodfisc.Focus()
                btnSalva.Visible = True
            ' Read-only mode disables the whole registry group and hides saving and the add and
            ' delete buttons.
            Case TipoModalitaFlusso.Consultazione ' - Consultazione

                gbxAnagrafica.Enabled = False
                btnSalva.Visible = False
                btn_tsbAggiungi.Enabled = False
                btn_tsbElimina.Enabled = False


        End Select
        Dim ret As Integer
    End Sub

    ''' <summary>
    ''' Loads the R0 subject of the current practice into the form and then locks the subject-type
    ''' choice.
    ''' </summary>
    Sub CaricaDati()

        Dim rdd As OleDbDataReader

        Dim sSQL As String

        Dim cmd As OleDbCommand

        sSQL = "select s.Codice_Fiscale, s.Cognome, s.Nome, "
        sSQL += "s.Data_Nascita, s.Secondo_Cognome, s.Sesso,"
        sSQL += "s.Cod_Prov_Nasc,d.email,s.Stato_Civile, s.Data_Acquisizione,"
        sSQL += " d.Flag_Cittadinanza, d.Num_Permesso, d.Data_Val_Permesso,"
        sSQL += " d.Num_Carta, d.Data_Val_Carta, d.Professione, d.Num_Tel_Fisso, "
        sSQL += "d.Num_Tel_Cell, d.Data_Iscr_Anagrafe, "
        sSQL += "d.Des_Comune_Iscr_Anag, d.Consenso, "
        sSQL += "d.Nominativo1, d.Nominativo2, d.Data_Ric_Rinnovo "
        ' The left join keeps the subject's own columns even when no declaration row matches on
        ' year, patronato, office and practice number. In that case the declaration columns come
        ' back null and their boxes are skipped.
        sSQL += " from dati_soggetto s left join dati_dichiarazione d on "
        sSQL += " d.anno = s.anno and s.Cod_Patronato = d.Cod_PatrAss and s.Cod_Ufficio = d.Cod_Ufficio and s.Num_Pratica = d.num_domanda"
        sSQL += " where s.anno = @anno and s.Cod_Patronato = @Cod_Patronato"
        sSQL += " and s.Cod_Ufficio = @Cod_Ufficio and s.Num_Pratica = @Num_Pratica "
        sSQL += " and s.tipologia_soggetto = 'R0' "

        ' OleDb binds parameters by position, so the four Add calls must stay in the order the
        ' names appear in the SQL.
        cmd = New OleDbCommand(sSQL, gLOBALI.Cn_Domande)
        cmd.Parameters.Add("@anno", getValue(gLOBALI.Glob_AnnoCorrente, Nothing))
        cmd.Parameters.Add("@Cod_Patronato", getValue(gLOBALI.Glob_CodicePatronato, Nothing))
        cmd.Parameters.Add("@Cod_Ufficio", getValue(gLOBALI.Glob_CodiceUfficio, Nothing))
        cmd.Parameters.Add("@Num_Pratica", getValue(gLOBALI.Glob_NumeroDomanda, Nothing))
        rdd = cmd.ExecuteReader

        ' The combo is set to R0 before reading because the query only returns that type.
        ' TipoSoggetto_Ori keeps the starting type.
        cboTipSog.SelectedValue = "R0"
        TipoSoggetto_Ori = "R0"

        ' Only the first returned row is used. With no row, the form keeps its previous contents
        ' apart from the subject type.
        If rdd.Read() AndAlso rdd.HasRows Then

            If Not IsDBNull(rdd.Item("Codice_Fiscale")) Then txtCodfisc.Text = rdd.Item("Codice_Fiscale").ToString()

            If Not IsDBNull(rdd.Item("Cognome")) Then txtCognome.Text = rdd.Item("Cognome").ToString()

            If Not IsDBNull(rdd.Item("nome")) Then txtNome.Text = rdd.Item("nome").ToString()

            If Not IsDBNull(rdd.Item("data_nascita")) Then mskDatNas.Text = rdd.Item("data_nascita")

            If Not IsDBNull(rdd.Item("Secondo_Cognome")) Then txtSecCognome.Text = rdd.Item("Secondo_Cognome").ToString()

            ' A null sex, or any value other than F in either case, selects male.
            If Not IsDBNull(rdd.Item("sesso")) AndAlso rdd.Item("sesso").ToString.ToUpper = "F" Then
                rdbFemmina.Checked = True
            Else
                rdbMaschio.Checked = True
            End If

            If Not IsDBNull(rdd.Item("Cod_Prov_Nasc")) Then cboProvNas.SelectedValue = rdd.Item("Cod_Prov_Nasc").ToString

            ' Codes 1 to 5 map to the five marital-status buttons. Any other code leaves the
            ' current selection unchanged.
            If Not IsDBNull(rdd.Item("stato_civile")) Then
                Select Case rdd.Item("stato_civile")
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

            If Not IsDBNull(rdd.Item("data_acquisizione")) Then txtDisplayDatAcq.Text = rdd.Item("data_acquisizione").ToString

            ' The value is converted to Integer so it can match the combo's values. Setting it may
            ' run cboCittadinanza_SelectedIndexChanged, which blanks the permit, card and registry
            ' fields. The fields are therefore filled only after this line.
            If Not IsDBNull(rdd.Item("Flag_Cittadinanza")) Then cboCittadinanza.SelectedValue = CInt(rdd.Item("Flag_Cittadinanza"))


            If Not IsDBNull(rdd.Item("Num_Permesso")) Then txtpermsogg.Text = rdd.Item("Num_Permesso").ToString

            If Not IsDBNull(rdd.Item("Data_Val_Permesso")) Then mskdatpermesso.Text = rdd.Item("Data_Val_Permesso")

            If Not IsDBNull(rdd.Item("Num_Carta")) Then txtcarsogg.Text = rdd.Item("Num_Carta").ToString

            If Not IsDBNull(rdd.Item("Data_Val_Carta")) Then mskdatcarta.Text = rdd.Item("Data_Val_Carta")

            If Not IsDBNull(rdd.Item("Professione")) Then txtprofessione.Text = rdd.Item("Professione").ToString

            If Not IsDBNull(rdd.Item("email")) Then txtMail.Text = rdd.Item("email").ToString

            If Not IsDBNull(rdd.Item("Num_Tel_Cell")) Then txtCellulare.Text = rdd.Item("Num_Tel_Cell").ToString

            If Not IsDBNull(rdd.Item("Num_Tel_Fisso")) Then txtTelefono.Text = rdd.Item("Num_Tel_Fisso").ToString

            If Not IsDBNull(rdd.Item("Data_Iscr_Anagrafe")) Then mskIscAna.Text = rdd.Item("Data_Iscr_Anagrafe")

            If Not IsDBNull(rdd.Item("Des_Comune_Iscr_Anag")) Then txtIscrizioneCom.Text = rdd.Item("Des_Comune_Iscr_Anag")

            If Not IsDBNull(rdd.Item("Data_Ric_Rinnovo")) Then mskDatRicRinnovo.Text = rdd.Item("Data_Ric_Rinnovo")

            If Not IsDBNull(rdd.Item("Nominativo1")) Then txtNominativo1.Text = rdd.Item("Nominativo1")

            If Not IsDBNull(rdd.Item("Nominativo2")) Then txtNominativo2.Text = rdd.Item("Nominativo2")

            ' Consent is checked only for a stored value of "1" after trimming; null or anything
            ' else clears it.
            If Not IsDBNull(rdd.Item("Consenso")) AndAlso rdd.Item("Consenso").ToString.Trim = "1" Then
                chkConsenso.Checked = True
            Else
                chkConsenso.Checked = False
            End If

        End If

        ' The reader is closed before the further UI work so the shared connection is free for the
        ' next command.
        rdd.Close()

        ' The value 01/01/1900 is treated as "no date" and shown as an empty field. The same
        ' applies to the three date fields below.
        If mskdatcarta.Text = "01/01/1900" Then
            mskdatcarta.Text = ""
        End If

        If mskdatpermesso.Text = "01/01/1900" Then
            mskdatpermesso.Text = ""
        End If

        If mskIscAna.Text = "01/01/1900" Then
            mskIscAna.Text = ""
        End If
        If mskDatRicRinnovo.Text = "01/01/1900" Then
            mskDatRicRinnovo.Text = ""
        End If


        '-- Inibisco cambi del tipo soggetto

        cboTipSog.Enabled = False


        '-- Aggiorno le Print position

        txtDisplayCog.Text = txtCognome.Text
        ' The display boxes mirror the loaded surname, tax code and practice number.
        txtDisplaycodfisc.Text = txtCodfisc.Text
        txtDisplayNumDom.Text = gLOBALI.Glob_NumeroDomanda
        txtDisplaycodfisc.Text = txtCodfisc.Text


    End Sub

    ''' <summary>
    ''' Switches which permit, card and registry fields apply for the chosen citizenship value,
    ''' clearing each field it touches. It does nothing while the Inibisci flag is set.
    ''' </summary>
    Private Sub cboCittadinanza_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCittadinanza.SelectedIndexChanged

        If Inibisci Then Exit Sub

        Select Case cboCittadinanza.SelectedValue

            ' Values 0, 1 and 5 need no documents, so all six document fields are cleared and
            ' locked.
            Case 0, 1, 5
                'Stato italiano
                'Carta soggiorno e permesso
                mskdatpermesso.Text = "__/__/____"
                mskdatpermesso.Enabled = False
                mskIscAna.Text = "__/__/____"
                mskIscAna.Enabled = False
                txtIscrizioneCom.Text = ""
                txtIscrizioneCom.Enabled = False

                mskdatcarta.Text = "__/__/____"
                mskdatcarta.Enabled = False
                txtpermsogg.Text = ""
                txtpermsogg.Enabled = False
                txtcarsogg.Text = ""
                txtcarsogg.Enabled = False

            ' Value 2 opens only the registry-registration date and municipality.
            Case 2

                mskdatpermesso.Text = "__/__/____"
                mskdatpermesso.Enabled = False
                mskIscAna.Text = "__/__/____"
                mskIscAna.Enabled = True
                txtIscrizioneCom.Text = ""
                txtIscrizioneCom.Enabled = True

                mskdatcarta.Text = "__/__/____"
                mskdatcarta.Enabled = False
                txtpermsogg.Text = ""
                txtpermsogg.Enabled = False
                txtcarsogg.Text = ""
                txtcarsogg.Enabled = False

            ' Values 3 and 4 open the permit and card numbers and dates, while keeping the
            ' registry fields locked.
            Case 3, 4

                mskdatpermesso.Text = "__/__/___"
                mskdatpermesso.Enabled = True
                mskIscAna.Text = "__/__/____"
                mskIscAna.Enabled = False
                txtIscrizioneCom.Text = ""
                txtIscrizioneCom.Enabled = False

                mskdatcarta.Text = "__/__/___"
                mskdatcarta.Enabled = True
                txtpermsogg.Text = ""
                txtpermsogg.Enabled = True
                txtcarsogg.Text = ""
                txtcarsogg.Enabled = True


            ' Values 6 and 7 open the permit number and date but keep the card fields locked.
            Case 6, 7
                'carta scad
                mskdatpermesso.Text = "__/__/___"
                mskdatpermesso.Enabled = True
                mskIscAna.Text = "__/__/____"
                mskIscAna.Enabled = False
                txtIscrizioneCom.Text = ""
                txtIscrizioneCom.Enabled = False

                mskdatcarta.Text = "__/__/____"
                mskdatcarta.Enabled = False
                txtpermsogg.Text = ""
                txtpermsogg.Enabled = True
                txtcarsogg.Text = ""
                txtcarsogg.Enabled = False


        End Select
    End Sub

    ''' <summary>
    ''' Prepares the form for a new subject only if the practice has at most one subject. For
    ''' example, a count of 1 proceeds, while a count of 2 shows the limit message.
    ''' </summary>
    Private Sub tsbAggiungi_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim rdd As OleDbDataReader
        Dim sSQL As String
        Dim cmd As OleDbCommand
        sSQL = "select count(*) from dati_soggetto " &
               " where anno = @anno and Cod_Patronato = @Cod_Patronato" &
               " and Cod_Ufficio = @Cod_Ufficio and Num_Pratica = @Num_Pratica   "
        ' The parameters are added in the same positional order as in CaricaDati.
        cmd = New OleDbCommand(sSQL, gLOBALI.Cn_Domande)
        cmd.Parameters.Add("@anno", getValue(gLOBALI.Glob_AnnoCorrente, Nothing))
        cmd.Parameters.Add("@Cod_Patronato", getValue(gLOBALI.Glob_CodicePatronato, Nothing))
        cmd.Parameters.Add("@Cod_Ufficio", getValue(gLOBALI.Glob_CodiceUfficio, Nothing))
        cmd.Parameters.Add("@Num_Pratica", getValue(gLOBALI.Glob_NumeroDomanda, Nothing))
        rdd = cmd.ExecuteReader
        If rdd.Read() AndAlso CInt(rdd.Item(0)) > 1 Then

            ' The reader is closed on both paths before the message or the next calls, so the
            ' connection is free again.
            rdd.Close()
            MsgBox("Ogni domanda non può avere più di due soggetti", MsgBoxStyle.Information)
            Exit Sub
        End If

        rdd.Close()
        ' After the subject types are reloaded, the registry group is cleared and the type combo
        ' is unlocked, because CaricaDati left it disabled.
        caricaTipoSoggetti(False)
        gLOBALI.FormClear(gbxAnagrafica)

        cboTipSog.Enabled = True

    End Sub

    ''' <summary>
    ''' Deletes the currently selected non-R0 subject of the practice after the user confirms, then
    ''' moves on through NavSoggetti.
    ''' </summary>
    Private Sub tsbElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' R0 is the practice's main subject, the one CaricaDati loads, so it is refused before any
        ' question is asked.
        If cboTipSog.SelectedValue = "R0" Then

            MsgBox("Il soggetto R0 della domanda non può essere eliminato", MsgBoxStyle.Information)
            Exit Sub

        End If

        If MsgBox("Il soggetto verrà eliminato definitivamente, procedere?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        Try

            Dim cmd As OleDbCommand

            cmd = New OleDbCommand
            cmd.Connection = gLOBALI.Cn_Domande

            ' The delete is limited to the practice key plus the selected subject type, so only
            ' rows of that type are removed.
            cmd.CommandText = "delete * from dati_soggetto " &
                                " where  anno = @anno and Cod_Patronato = @Cod_Patronato " &
                                " and Cod_Ufficio = @Cod_Ufficio and Num_Pratica = @Num_Pratica and Tipologia_soggetto=@Tipologia_soggetto  "
            cmd.Parameters.Clear()
            cmd.Parameters.Add("@anno", getValue(gLOBALI.Glob_AnnoCorrente, Nothing))
            cmd.Parameters.Add("@Cod_Patronato", getValue(gLOBALI.Glob_CodicePatronato, Nothing))
            cmd.Parameters.Add("@Cod_Ufficio", getValue(gLOBALI.Glob_CodiceUfficio, Nothing))
            cmd.Parameters.Add("@Num_Pratica", getValue(gLOBALI.Glob_NumeroDomanda, Nothing))
            cmd.Parameters.Add("@Tipologia_soggetto", getValue(cboTipSog.SelectedValue, Nothing))
            cmd.ExecuteNonQuery()

            MsgBox("Soggetto eliminato!", MsgBoxStyle.Information)
            NavSoggetti()

        Catch ex As Exception
            MsgBox("ERRORE: " & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Previous and next both call NavSoggetti with no direction, so both buttons run the same
    ''' navigation.
    ''' </summary>
    Private Sub tsbPrev_Click(ByVal sender As Object, ByVal e As EventArgs)

        NavSoggetti()

    End Sub

    Private Sub tsbNext_Click(ByVal sender As Object, ByVal e As EventArgs)

        NavSoggetti()

    End Sub


End Class
