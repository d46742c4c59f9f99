' Edits or displays one medical certificate record, identified by gLOBALI.Glob_NumeroCertificato
' and stored in Cert_Certificato on the Cn_Domande connection. Province, ASL, specialisation and
' ICD9 lookups are read from Cn_Decod. On load, the lookup combos are bound first, InitForm sets
' the enabled state and mandatory colours from gLOBALI.ModalitaFlusso, and CaricaDati copies the
' stored row into the controls and reselects the province and ASL. On the end button, CheckForm
' and CheckICD9 validate the input, one parameterised UPDATE writes every field back, and the user
' may then generate a file for the record. The Inibisci flag is shared by Load, CaricaDati and the
' province handler, and the ASL list is rebuilt only while Inibisci is False.
Option Explicit On

Public Class FrmCert_Certificato
    ''' <summary>
    ''' While True, cboProv_SelectedIndexChanged does nothing, so binding the province combo or
    ''' selecting in it from code does not reload cboAsl. Load holds it True throughout and clears
    ''' it at the end. CaricaDati clears it briefly so that a stored province can fill the ASL list.
    ''' </summary>
    Private Inibisci As Boolean

    Private Sub btnICD9_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnICD9_1.Click
        ' Each ICD9 button passes its slot number, 1 to 5, through FrmCert_ICD9.NumeroCodice
        ' before opening that form modally. The psychiatric-code button further down uses 6.
        FrmCert_ICD9.NumeroCodice = 1
        FrmCert_ICD9.ShowDialog()
    End Sub

    Private Sub btnICD9_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnICD9_2.Click
        FrmCert_ICD9.NumeroCodice = 2
        FrmCert_ICD9.ShowDialog()
    End Sub

    Private Sub btnICD9_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnICD9_3.Click
        FrmCert_ICD9.NumeroCodice = 3
        FrmCert_ICD9.ShowDialog()
    End Sub

    Private Sub btnICD9_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnICD9_4.Click
        FrmCert_ICD9.NumeroCodice = 4
        FrmCert_ICD9.ShowDialog()
    End Sub

    Private Sub btnICD9_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnICD9_5.Click
        FrmCert_ICD9.NumeroCodice = 5
        FrmCert_ICD9.ShowDialog()
    End Sub

    Private Sub FrmCert_Certificato_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set before cboProv is bound, because assigning DataSource and SelectedIndex raises
        ' SelectedIndexChanged, which must not query ASLs yet.
        Inibisci = True

        ' DISTINCT over province code and description gives one row per province from the ASL
        ' table. The list then starts with no selection.
        Dim dtAdapt As New OleDb.OleDbDataAdapter("select distinct(provincia), provinciadescrizione from cert_asl order by provinciadescrizione", gLOBALI.Cn_Decod)

        Dim dtTable As New DataTable
        dtAdapt.Fill(dtTable)
        cboProv.DataSource = dtTable
        cboProv.ValueMember = "provincia"
        cboProv.DisplayMember = "provinciadescrizione"
        dtAdapt.Dispose()
        cboProv.SelectedIndex = -1

        ' Specialisations are bound with Codice as the value, which is the value CaricaDati
        ' selects and the UPDATE stores.
        Dim Ad As New OleDb.OleDbDataAdapter("select * from Specializzazioni order by codice", gLOBALI.Cn_Decod)

        Dim Tbl As New DataTable
        Ad.Fill(Tbl)

        cboSpec.DataSource = Tbl
        cboSpec.ValueMember = "Codice"
        cboSpec.DisplayMember = "Descrizione"

        Ad.Dispose()

        ' Order matters here. The combos must hold their lists before CaricaDati sets
        ' SelectedValue on cboSpec, cboProv and cboAsl. InitForm must run before CaricaDati so
        ' that CheckBox1's change handler, fired when the stored flag is loaded, finds the mode
        ' already set and can enable gbxPatologia.
        InitForm()
        CaricaDati()

        Select Case gLOBALI.ModalitaFlusso
            Case TipoModalitaFlusso.Variazione
                ' For a new entry (Glob_Modifica False), the three radio pairs are cleared, so the
                ' user must answer them explicitly instead of inheriting values set by CaricaDati.
                If Not gLOBALI.Glob_Modifica Then
                    RdbDeambulazioneImpossibilita.Checked = False
                    RdbDeambulazionePossibilitata.Checked = False
                    RdbAssistenzaNo.Checked = False
                    RdbAssistenzaSi.Checked = False
                    rbAnffasNO.Checked = False
                    rbAnffasSI.Checked = False

                Else
                    ' When modifying, an empty province means no stored ASL was matched, and the
                    ' radio pairs are cleared in the same way.
                    If cboProv.Text = "" Then
                        RdbDeambulazioneImpossibilita.Checked = False
                        RdbDeambulazionePossibilitata.Checked = False
                        RdbAssistenzaNo.Checked = False
                        RdbAssistenzaSi.Checked = False
                        rbAnffasNO.Checked = False
                        rbAnffasSI.Checked = False
                    End If
                End If

            Case TipoModalitaFlusso.Consultazione
                ' Disables the diagnosis, place and date fields again after loading. InitForm
                ' already disabled them in this mode.
                If Not chkGiustificativo.Enabled Then
                    txtDiagnosi.Enabled = False
                    txtLuogo.Enabled = False
                    mskData.Enabled = False
                End If
        End Select
        ' From here on, a province chosen by the user reloads the ASL list.
        Inibisci = False

    End Sub

    ''' <summary>
    ''' Sets control state for the current flow mode. Variazione enables the editing groups and
    ''' paints the five required inputs with gLOBALI.Obbligatorio. Consultazione disables the groups
    ''' and inputs for viewing. Any other mode leaves the designer state as it is.
    ''' </summary>
    Sub InitForm()
        Select Case gLOBALI.ModalitaFlusso
            Case TipoModalitaFlusso.Variazione
                cboAsl.BackColor = gLOBALI.Obbligatorio
                cboProv.BackColor = gLOBALI.Obbligatorio
                txtLuogo.BackColor = gLOBALI.Obbligatorio
                mskData.BackColor = gLOBALI.Obbligatorio
                txtDiagnosi.BackColor = gLOBALI.Obbligatorio

                gbxASL.Enabled = True
                gbxICD9.Enabled = True
                gbxTipodom.Enabled = True

                gbxCertifica.Enabled = True
                gbxText.Enabled = True

                gbxGiustificativo.Enabled = True

                ' gbxPatologia stays disabled until CheckBox1 is checked; CheckBox1_CheckedChanged
                ' toggles it.
                gbxPatologia.Enabled = False


            Case TipoModalitaFlusso.Consultazione
                gbxASL.Enabled = False
                gbxICD9.Enabled = False
                gbxTipodom.Enabled = False
                gbxCertifica.Enabled = False
                gbxGiustificativo.Enabled = False
                gbxText.Enabled = False
                txtLuogo.Enabled = False
                mskData.Enabled = False
                txtAnamnesi.Enabled = False
                txtObiettivita.Enabled = False
                txtDiagnosi.Enabled = False
                txtAltro.Enabled = False
                txtTerapia.Enabled = False
                cboSpec.Enabled = False
                chkIllecito.Enabled = False
                CheckBox1.Enabled = False

                gbxPatologia.Enabled = False

        End Select
    End Sub

    Private Sub cboProv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProv.SelectedIndexChanged
        ' Skipped while Inibisci is True and when the selection is cleared to -1, as happens
        ' during binding.
        If Not Inibisci And cboProv.SelectedIndex <> -1 Then
            ' The OleDb provider binds the ? placeholder by position, so the parameter name does
            ' not matter. After rebinding, the ASL selection is cleared, so the user must pick an
            ' ASL, which CheckForm requires.
            Dim dtAdapt As New OleDb.OleDbDataAdapter("select codice, descrizione from cert_asl where provincia = ? order by descrizione", gLOBALI.Cn_Decod)
            dtAdapt.SelectCommand.Parameters.AddWithValue("@provincia", cboProv.SelectedValue)

            Dim dtTable As New DataTable
            dtAdapt.Fill(dtTable)
            cboAsl.DataSource = dtTable
            cboAsl.ValueMember = "codice"
            cboAsl.DisplayMember = "descrizione"
            dtAdapt.Dispose()
            cboAsl.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Validates the form in a fixed order and stops at the first failure, showing one message and
    ''' returning False; True means every rule passed. As a side effect, it sets
    ''' gLOBALI.Glob_Deambulazione and Glob_Assistenza to whether each radio pair has an answer.
    ''' That happens only after the date, ASL, diagnosis and place checks have passed.
    ''' </summary>
    Public Function CheckForm() As Boolean

        Dim m_Verifica As String

        ' IsDate comes before CDate, so the conversion below cannot throw on an incomplete or
        ' invalid date.
        If Not IsDate(mskData.Text) Then
            MsgBox("La data di acquisizione Certificato non risulta corretta.", MsgBoxStyle.Exclamation)
            Return False
        End If

        If CDate(mskData.Text) > Date.Now Then
            MsgBox("La data di acquisizione non può essere successiva alla data odierna.", MsgBoxStyle.Exclamation)
            Return False
        End If

        If cboAsl.SelectedIndex = -1 Then
            MsgBox("E’ necessario indicare la ASL di appartenenza.", MsgBoxStyle.Exclamation)
            Return False
        End If

        If txtDiagnosi.Text.Trim = "" Then
            MsgBox("E' necessario indicare la Diagnosi.", MsgBoxStyle.Exclamation)
            Return False
        End If

        If txtLuogo.Text.Trim = "" Then
            MsgBox("E’ necessario indicare il luogo di redazione del certificato medico", MsgBoxStyle.Exclamation)
            Return False
        End If

        If CheckSpecializzazione() AndAlso cboSpec.SelectedValue = "0000" Then
        End If

        If chkHandicap.Checked And CStr(cboAsl.SelectedValue).Substring(0, 2) = "18" And cboSpec.SelectedValue = "0000" Then
        End If

        If Not RdbDeambulazioneImpossibilita.Checked AndAlso Not RdbDeambulazionePossibilitata.Checked Then
            gLOBALI.Glob_Deambulazione = False
        Else
            gLOBALI.Glob_Deambulazione = True
        End If

        If Not RdbAssistenzaSi.Checked AndAlso Not RdbAssistenzaNo.Checked Then
            gLOBALI.Glob_Assistenza = False
        Else
            gLOBALI.Glob_Assistenza = True
        End If

        ' Together with the next two checks: at least one of deambulation, assistance or
        ' giustificativo must be answered, and the deambulation and assistance pairs must be both
        ' answered or both empty. Example: only chkGiustificativo checked passes. Possibilitata
        ' checked with no assistance answer fails at the second check.
        If Not RdbDeambulazioneImpossibilita.Checked AndAlso Not RdbDeambulazionePossibilitata.Checked AndAlso Not chkGiustificativo.Checked AndAlso Not RdbAssistenzaNo.Checked AndAlso Not RdbAssistenzaSi.Checked Then
            MsgBox("Compilare almeno una delle sezioni: 'Si certifica che la persona è:' - 'Richiesta visita domiciliare:", MsgBoxStyle.Exclamation)
            Return False
        End If

        If (RdbDeambulazioneImpossibilita.Checked Or RdbDeambulazionePossibilitata.Checked) AndAlso Not RdbAssistenzaNo.Checked AndAlso Not RdbAssistenzaSi.Checked Then
            MsgBox("Compilare il campo: Non in grado di compiere gli atti quotidiani della vita senza assistenza continua", MsgBoxStyle.Exclamation)
            Return False
        End If

        If Not RdbDeambulazioneImpossibilita.Checked AndAlso Not RdbDeambulazionePossibilitata.Checked AndAlso (RdbAssistenzaNo.Checked Or RdbAssistenzaSi.Checked) Then
            MsgBox("Compilare il campo: Impossibilitata a deambulare senza l'aiuto permanente di un accompagnatore", MsgBoxStyle.Exclamation)
            Return False
        Else
            ' Possibilitata combined with Assistenza No is accepted, but an informative notice is
            ' shown before validation continues.
            If RdbDeambulazionePossibilitata.Checked AndAlso RdbAssistenzaNo.Checked Then
                m_Verifica = "Il presente certificato non reca la dizione ""Persona impossibilitata a deambulare senza l'aiuto permanente di un accompagnatore"" oppure ""Persona che necessita di assistenza continua non essendo in grado di compiere gli atti quotidiani della vita"" e pertanto non consente alle commissioni mediche preposte di procedere all’accertamento autonomo di tali condizioni ai fini della concessione della indennità di accompagnamento (art. 3 del DL 30 maggio 1988, n. 173, convertito in Legge 26 luglio 1988, n. 291 e art. 1 del D.M. 20 luglio 1989, n. 292)."
                MsgBox(m_Verifica, MsgBoxStyle.Exclamation, "INFORMATIVA")

            End If
        End If

        ' Sordocecità excludes both the separate deaf and blind options; either one alongside it
        ' fails.
        If chkSordoCecita.Checked And (chkSordo.Checked Or chkCieco.Checked) Then

            MsgBox("In corrispondenza dell'opzione ""Sordocecità"" non è possibile selezionare le opzioni ""Cecità"" e\o ""Sordità"".", MsgBoxStyle.Exclamation)
            Return False
        End If


        ' A checked psychiatric-pathology box needs a code. Unchecking the box in Variazione mode
        ' empties the code through CheckBox1_CheckedChanged.
        If CheckBox1.Checked Then
            If txtCodicePatologiaPsichiatrica.Text = String.Empty Then
                MsgBox("In presenza di patologia psichiatrica è necessario specificare il codice", MsgBoxStyle.Exclamation)
                Return False
            End If

        End If

        Return True
    End Function

    ''' <summary>
    ''' Checks the five ICD9 slots in order through caricaPatologie and stops at the first rejected
    ''' code; blank slots pass. The Boolean result is returned as Object, and btnFine_Click converts
    ''' it with CBool.
    ''' </summary>
    Private Function CheckICD9() As Object
        'CONTROLLO ICD9
        If caricaPatologie(txtICD9_1.Text.Trim) = False Then
            MsgBox("Il codice ICD9 '" & txtICD9_1.Text.Trim & "' non risulta censito, indicare correttamente il codice oppure selezionarlo dalle combo", MsgBoxStyle.Exclamation)
            Return False
        End If
        If caricaPatologie(txtICD9_2.Text.Trim) = False Then
            MsgBox("Il codice ICD9 '" & txtICD9_2.Text.Trim & "' non risulta censito, indicare correttamente il codice oppure selezionarlo dalle combo", MsgBoxStyle.Exclamation)
            Return False
        End If
        If caricaPatologie(txtICD9_3.Text.Trim) = False Then
            MsgBox("Il codice ICD9 '" & txtICD9_3.Text.Trim & "' non risulta censito, indicare correttamente il codice oppure selezionarlo dalle combo", MsgBoxStyle.Exclamation)
            Return False
        End If
        If caricaPatologie(txtICD9_4.Text.Trim) = False Then
            MsgBox("Il codice ICD9 '" & txtICD9_4.Text.Trim & "' non risulta censito, indicare correttamente il codice oppure selezionarlo dalle combo", MsgBoxStyle.Exclamation)
            Return False
        End If
        If caricaPatologie(txtICD9_5.Text.Trim) = False Then
            MsgBox("Il codice ICD9 '" & txtICD9_5.Text.Trim & "' non risulta censito, indicare correttamente il codice oppure selezionarlo dalle combo", MsgBoxStyle.Exclamation)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Saves the certificate, offers file generation, and ends this step of the flow.
    ''' </summary>
    Private Sub btnFine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFine.Click

        Dim DataAcq As String

        ' Viewing mode has nothing to save, so the form closes and the main acquisition window is
        ' restored.
        If gLOBALI.ModalitaFlusso = TipoModalitaFlusso.Consultazione Then
            Me.Close()
            FrmCert_AcquisizioneMain.WindowState = FormWindowState.Normal
            Exit Sub
        End If

        ' And does not short-circuit, so CheckICD9 runs, and can show its own message, even when
        ' CheckForm has already failed. Saving goes ahead only when both return True.
        If Not CBool(CheckForm() And CheckICD9()) Then Exit Sub

        Dim cmd As OleDb.OleDbCommand
        Try

            ' The stored date falls back to 01/01/1900 when the mask has no digits. CaricaDati
            ' turns that value back into an empty mask on reload.
            DataAcq = "01/01/1900"

            If Not mskData.Text.Replace("/", "").Trim = "" Then
                DataAcq = mskData.Text.Trim
            End If

            cmd = New OleDb.OleDbCommand
            cmd.Connection = gLOBALI.Cn_Domande

            ' The row is chosen by gLOBALI.Glob_NumeroCertificato, and every listed column is
            ' rewritten from the current control values.
            cmd.CommandText = "update Cert_Certificato  set CodiceASL=@CodiceASL," & _
                              "Anamnesi=@Anamnesi,Obiettivita=@Obiettivita,Diagnosi=@Diagnosi,Terapia=@Terapia,Altro=@Altro," & _
                              "IsControindicazioni=@IsControindicazioni,IsNonDeabulante=@IsNonDeabulante,IsNeoplastica=@IsNeoplastica,IsGravita=@IsGravita," & _
                              "ICD9_1=@ICD9_1,ICD9_2=@ICD9_2,ICD9_3=@ICD9_3,ICD9_4=@ICD9_4,ICD9_5=@ICD9_5," & _
                              "IsInvCiv=@IsInvCiv,IsCieco=@IsCieco,IsSordo=@IsSordo,IsHandicap=@IsHandicap,IsDisabile=@IsDisabile," & _
                              "DataAcquisizione=@DataAcquisizione,Luogo=@Luogo, " & _
                              "Specializzazione=@Specializzazione, " & _
                              "IsAssistenza=@IsAssistenza, " & _
                              "IsGiustificativo=@IsGiustificativo, " & _
                              "IsIllecitoTerzi=@IsIllecitoTerzi, " & _
                              "IsPatologiaANFFAS=@IsPatologiaANFFAS, " & _
                              "IsPatologiaPsichiatrica=@IsPatologiaPsichiatrica, " & _
                              "IsSordoCieco=@IsSordoCieco, " & _
                              "CodicePatologiaPsichiatrica=@CodicePatologiaPsichiatrica " & _
                              " where  IdCertificato=" & gLOBALI.Glob_NumeroCertificato & "  "

            ' OleDb binds parameters by position, not by name, so the AddWithValue calls below
            ' must stay in the same order as the placeholders in the SET clause.
            cmd.Parameters.Clear()

            cmd.Parameters.AddWithValue("@CodiceASL", getValue(cboAsl.SelectedValue, Nothing))
            cmd.Parameters.AddWithValue("@Anamnesi", getValue(txtAnamnesi.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@Obiettivita", getValue(txtObiettivita.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@Diagnosi", getValue(txtDiagnosi.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@Terapia", getValue(txtTerapia.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@Altro", getValue(txtAltro.Text.Trim, Nothing))

            cmd.Parameters.AddWithValue("@IsControindicazioni", getValue(chkControindicazioni.Checked, Nothing))
            ' IsNonDeabulante is stored as "1" only for Impossibilita. With Possibilitata or
            ' neither button checked it is "0", which CaricaDati reads back as Possibilitata
            ' checked.
            If getValue(RdbDeambulazioneImpossibilita.Checked, Nothing) = True Then
                cmd.Parameters.AddWithValue("@IsNonDeabulante", "1")
            Else
                cmd.Parameters.AddWithValue("@IsNonDeabulante", "0")
            End If
            cmd.Parameters.AddWithValue("@IsNeoplastica", getValue(chkNeoplastica.Checked, Nothing))
            cmd.Parameters.AddWithValue("@IsGravita", getValue(chkGravita.Checked, Nothing))

            cmd.Parameters.AddWithValue("@ICD9_1", getValue(txtICD9_1.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@ICD9_2", getValue(txtICD9_2.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@ICD9_3", getValue(txtICD9_3.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@ICD9_4", getValue(txtICD9_4.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@ICD9_5", getValue(txtICD9_5.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@IsInvCiv", getValue(chkInvCiv.Checked, Nothing))
            cmd.Parameters.AddWithValue("@IsCieco", getValue(chkCieco.Checked, Nothing))
            cmd.Parameters.AddWithValue("@IsSordo", getValue(chkSordo.Checked, Nothing))
            cmd.Parameters.AddWithValue("@IsHandicap", getValue(chkHandicap.Checked, Nothing))
            cmd.Parameters.AddWithValue("@IsDisabile", getValue(ChkDisabile.Checked, Nothing))

            cmd.Parameters.AddWithValue("@DataAcquisizione", getValue(DataAcq, Nothing))
            cmd.Parameters.AddWithValue("@Luogo", getValue(txtLuogo.Text.Trim, Nothing))
            cmd.Parameters.AddWithValue("@Specializzazione", getValue(cboSpec.SelectedValue, Nothing))
            ' Assistance and the rbAnffas pair are stored as the state of their Si button alone,
            ' so an unanswered pair saves the same value as an explicit No.
            cmd.Parameters.AddWithValue("@IsAssistenza", getValue(RdbAssistenzaSi.Checked, Nothing))
            cmd.Parameters.AddWithValue("@IsGiustificativo", getValue(chkGiustificativo.Checked, Nothing))
            cmd.Parameters.AddWithValue("@IsIllecitoTerzi", getValue(chkIllecito.Checked, Nothing))
            cmd.Parameters.AddWithValue("@IsPatologiaANFFAS", getValue(rbAnffasSI.Checked, Nothing))
            cmd.Parameters.AddWithValue("@IsPatologiaPsichiatrica", getValue(CheckBox1.Checked, Nothing))
            cmd.Parameters.AddWithValue("@IsSordoCieco", getValue(chkSordoCecita.Checked, Nothing))
            cmd.Parameters.AddWithValue("@CodicePatologiaPsichiatrica", getValue(txtCodicePatologiaPsichiatrica.Text.Trim, Nothing))

            ' Any exception while building or executing the update is reported and ends the
            ' handler. The form stays open and the file prompt is skipped.
            cmd.ExecuteNonQuery()

            MsgBox("Dati del certificato correttamente salvati", MsgBoxStyle.Information)


        Catch ex As Exception
            MsgBox("ERRORE: " & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        ' Either answer closes the form and restores the main window; Yes first generates the file
        ' for the saved certificate number.
        If MsgBox("Acquisizione Certificato terminata. Si vuole procedere alla creazione del file?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            CreaXML.GeneraXMLCertMed(gLOBALI.Glob_NumeroCertificato)
            Me.Close()
            FrmCert_AcquisizioneMain.WindowState = FormWindowState.Normal

        Else
            Me.Close()
            FrmCert_AcquisizioneMain.WindowState = FormWindowState.Normal

        End If

        ' When the first entry of gLOBALI.Parametri is CERT, both shared connections are closed
        ' and End terminates the process instead of returning to the main window.
        If Not gLOBALI.Parametri Is Nothing AndAlso gLOBALI.Parametri(0).Trim = "CERT" Then
            'CHIUDI e CHIUDI APP
            Me.Cursor = Windows.Forms.Cursors.Arrow
            gLOBALI.Cn_Decod.Close()
            gLOBALI.Cn_Domande.Close()

            End

        End If

    End Sub

    ''' <summary>
    ''' Loads the certificate row for gLOBALI.Glob_NumeroCertificato into the controls, adapts the
    ''' layout to gLOBALI.Glob_Intrasportabilità, then reselects province and ASL from the lookup
    ''' database. A NULL column leaves its control as it was. A missing row leaves the controls
    ''' unchanged and CodiceASL unset.
    ''' </summary>
    Public Sub CaricaDati()

        ' IsVisitaDomiciliare is never reassigned, so the second layout branch below runs whenever
        ' Glob_Intrasportabilità is True.
        Dim IsVisitaDomiciliare As Boolean = True
        Dim CodiceASL As String

        With New OleDb.OleDbCommand("select * from cert_certificato   " & _
        " where idCertificato = " & gLOBALI.Glob_NumeroCertificato & " ", gLOBALI.Cn_Domande)

            Using Dr As OleDb.OleDbDataReader = .ExecuteReader

            If Dr.Read AndAlso Dr.HasRows Then

                If Not IsDBNull(Dr("CodiceASL")) Then
                    ' CodiceASL is kept for the province lookup that runs after the reader is
                    ' closed.
                    CodiceASL = Dr("CodiceASL")
                End If

                If Not IsDBNull(Dr("IsControindicazioni")) Then
                    chkControindicazioni.Checked = CBool(Dr("IsControindicazioni"))
                End If
                ' Any stored value other than 1 selects Possibilitata, so a saved "0" reloads as
                ' an answered question.
                If Not IsDBNull(Dr("IsNonDeabulante")) Then
                    If Dr("IsNonDeabulante") = 1 Then
                        RdbDeambulazioneImpossibilita.Checked = True
                        RdbDeambulazionePossibilitata.Checked = False
                    Else
                        RdbDeambulazioneImpossibilita.Checked = False
                        RdbDeambulazionePossibilitata.Checked = True
                    End If
                End If

                If Not IsDBNull(Dr("IsAssistenza")) Then
                    RdbAssistenzaSi.Checked = CBool(Dr("IsAssistenza"))
                    RdbAssistenzaNo.Checked = CBool(Not Dr("IsAssistenza"))
                End If

                If Not IsDBNull(Dr("IsNeoplastica")) Then
                    chkNeoplastica.Checked = CBool(Dr("IsNeoplastica"))
                End If

                If Not IsDBNull(Dr("IsGravita")) Then
                    chkGravita.Checked = CBool(Dr("IsGravita"))
                End If

                If Not IsDBNull(Dr("IsInvCiv")) Then
                    chkInvCiv.Checked = CBool(Dr("IsInvCiv"))
                End If
                If Not IsDBNull(Dr("IsCieco")) Then
                    chkCieco.Checked = CBool(Dr("IsCieco"))
                End If
                If Not IsDBNull(Dr("IsSordo")) Then
                    chkSordo.Checked = CBool(Dr("IsSordo"))
                End If
                If Not IsDBNull(Dr("IsHandicap")) Then
                    chkHandicap.Checked = CBool(Dr("IsHandicap"))
                End If
                If Not IsDBNull(Dr("IsDisabile")) Then
                    ChkDisabile.Checked = CBool(Dr("IsDisabile"))
                End If

                If Not IsDBNull(Dr("ICD9_1")) Then
                    txtICD9_1.Text = Dr("ICD9_1").ToString
                End If
                If Not IsDBNull(Dr("ICD9_2")) Then
                    txtICD9_2.Text = Dr("ICD9_2").ToString
                End If
                If Not IsDBNull(Dr("ICD9_3")) Then
                    txtICD9_3.Text = Dr("ICD9_3").ToString
                End If
                If Not IsDBNull(Dr("ICD9_4")) Then
                    txtICD9_4.Text = Dr("ICD9_4").ToString
                End If
                If Not IsDBNull(Dr("ICD9_5")) Then
                    txtICD9_5.Text = Dr("ICD9_5").ToString
                End If

                If Not IsDBNull(Dr("Anamnesi")) Then
                    txtAnamnesi.Text = Dr("Anamnesi").ToString
                End If

                If Not IsDBNull(Dr("Obiettivita")) Then
                    txtObiettivita.Text = Dr("Obiettivita").ToString
                End If
                If Not IsDBNull(Dr("Diagnosi")) Then
                    txtDiagnosi.Text = Dr("Diagnosi").ToString
                End If
                If Not IsDBNull(Dr("Terapia")) Then
                    txtTerapia.Text = Dr("Terapia").ToString
                End If
                If Not IsDBNull(Dr("Altro")) Then
                    txtAltro.Text = Dr("Altro").ToString
                End If
                If Not IsDBNull(Dr("Luogo")) Then
                    txtLuogo.Text = Dr("Luogo").ToString
                End If

                If Not IsDBNull(Dr("DataAcquisizione")) Then
                    mskData.Text = Dr("DataAcquisizione")
                End If

                If Not IsDBNull(Dr("specializzazione")) Then
                    cboSpec.SelectedValue = Dr("specializzazione")
                End If

                If Not IsDBNull(Dr("IsGiustificativo")) Then
                    chkGiustificativo.Checked = CBool(Dr("IsGiustificativo"))
                End If
                If Not IsDBNull(Dr("IsIntrasportabilita")) Then
                    ' Glob_Intrasportabilità is global and is updated here only when the column is
                    ' not NULL. Otherwise the value left by earlier code decides the layout below.
                    gLOBALI.Glob_Intrasportabilità = CBool(Dr("IsIntrasportabilita"))
                End If
                If Not IsDBNull(Dr("IsIllecitoTerzi")) Then
                    chkIllecito.Checked = CBool(Dr("IsIllecitoTerzi"))
                End If
                'IsPatologiaANFFAS
                If Not IsDBNull(Dr("IsPatologiaANFFAS")) Then
                    rbAnffasSI.Checked = CBool(Dr("IsPatologiaANFFAS"))
                    rbAnffasNO.Checked = CBool(Not Dr("IsPatologiaANFFAS"))
                End If


                'IsPatologiaPsichiatrica
                If Not IsDBNull(Dr("IsPatologiaPsichiatrica")) Then
                    CheckBox1.Checked = CBool(Dr("IsPatologiaPsichiatrica"))

                End If

                If Not IsDBNull(Dr("IsSordoCieco")) Then
                    chkSordoCecita.Checked = CBool(Dr("IsSordoCieco"))


                End If

                If Not IsDBNull(Dr("CodicePatologiaPsichiatrica")) Then
                    txtCodicePatologiaPsichiatrica.Text = Dr("CodicePatologiaPsichiatrica").ToString

                End If


                ' Closed before the layout work; the Using block disposes it again when it ends.
                Dr.Close()

                ' False shows the full certificate group and hides the giustificativo group. True
                ' shows the giustificativo group and hides the ICD9, home-visit type,
                ' specialisation and pathology sections. It also hides the anamnesis, objectivity,
                ' other and therapy fields and the listed certificate options, while keeping the
                ' deambulation and assistance panels visible.
                If gLOBALI.Glob_Intrasportabilità = False Then
                    gbxGiustificativo.Visible = False
                    gbxCertifica.Visible = True
                ElseIf gLOBALI.Glob_Intrasportabilità = IsVisitaDomiciliare Then
                    gbxGiustificativo.Visible = True
                    gbxCertifica.Visible = False

                    gbxICD9.Visible = False
                    gbxTipodom.Visible = False
                    gbxSpec.Visible = False

                    gbxText.Visible = True
                    Label4.Visible = False
                    txtAnamnesi.Visible = False
                    Label2.Visible = False
                    txtObiettivita.Visible = False
                    Label5.Visible = False
                    txtAltro.Visible = False
                    Label10.Visible = False
                    txtTerapia.Visible = False

                    CheckBox1.Visible = False
                    RichTextBox8.Visible = False
                    gbxPatologia.Visible = False

                    chkIllecito.Visible = False
                    RichTextBox6.Visible = False


                    gbxCertifica.Visible = True
                    PanelDeambulazione.Visible = True
                    PanelAssistenza.Visible = True
                    chkNeoplastica.Visible = False
                    txt.Visible = False
                    chkGravita.Visible = False
                    RichTextBox3.Visible = False
                    chkControindicazioni.Visible = False
                    RichTextBox4.Visible = False
                    RichTextBox7.Visible = False
                    gbxCertifica.Height = 133

                End If


            End If

            End Using
        End With


        'Provincia
        Dim cmd2 As OleDb.OleDbCommand = New OleDb.OleDbCommand("select provincia from cert_ASL where codice = ? ", gLOBALI.Cn_Decod)
        ' Looks up the province of the stored ASL. With no stored code, an empty string is passed;
        ' if no row is found, the block below is skipped and the province and ASL combos keep
        ' their current selection.
        cmd2.Parameters.AddWithValue("@codice", If(CodiceASL, ""))
        Dim dr2 As OleDb.OleDbDataReader = cmd2.ExecuteReader

        If dr2.Read AndAlso dr2.HasRows Then
            ' Inibisci is cleared so that setting cboProv.SelectedValue runs
            ' cboProv_SelectedIndexChanged and fills cboAsl with that province's ASLs. It is set
            ' again before the ASL is chosen, and Load clears it at its end. Called on its own,
            ' this method leaves Inibisci True when a province row is found.
            Inibisci = False

            If Not IsDBNull(dr2("provincia")) Then
                cboProv.SelectedValue = dr2("provincia")
            End If
            Inibisci = True
            cboAsl.SelectedValue = CodiceASL
        End If

        dr2.Close()


        ' Maps the 01/01/1900 fallback written by btnFine_Click back to an empty mask.
        If mskData.Text = "01/01/1900" Then mskData.Text = "__/__/____"

    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ' Glob_CertPatronato selects which registry form the Back button returns to, as
        ' FrmCert_AcquisizioneMain chose it.
        Select Case gLOBALI.Glob_CertPatronato
            Case 4, 5
                FrmCert_Anagrafica.Show()
                Exit Select
            Case 2
                FrmCert_Anagrafica_Med.Show()
                Exit Select
        End Select
        ' btnNext on FrmCert_Anagrafica is re-enabled whichever previous form was opened.
        Me.Close()
        FrmCert_Anagrafica.btnNext.Enabled = True
        Me.WindowState = FormWindowState.Minimized
    End Sub


    Private Sub txtDiagnosi_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiagnosi.DoubleClick
        ' Each text field opens the shared FrmText dialog modally, after setting FrmText.Categoria
        ' to a three-letter code that differs for each field.
        FrmText.Categoria = "DIA"
        FrmText.ShowDialog()
    End Sub

    Private Sub txtAnamnesi_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnamnesi.DoubleClick
        FrmText.Categoria = "ANA"
        FrmText.ShowDialog()
    End Sub

    Private Sub txtAltro_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAltro.DoubleClick
        FrmText.Categoria = "ALT"
        FrmText.ShowDialog()
    End Sub

    Private Sub txtObiettivita_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObiettivita.DoubleClick
        FrmText.Categoria = "OBI"
        FrmText.ShowDialog()
    End Sub

    Private Sub txtTerapia_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTerapia.DoubleClick
        FrmText.Categoria = "TER"
        FrmText.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads richiestaspecializzazione for the selected ASL from Cn_Decod, passing an empty code
    ''' when nothing is selected. A missing row gives False, and the reader is closed on both paths.
    ''' </summary>
    Public Function CheckSpecializzazione() As Boolean

        Dim Cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(" select richiestaspecializzazione from cert_asl where codice = ? ", gLOBALI.Cn_Decod)
        Cmd.Parameters.AddWithValue("@codice", If(getValue(cboAsl.SelectedValue, Nothing), ""))
        Dim DR As OleDb.OleDbDataReader = Cmd.ExecuteReader

        If DR.Read AndAlso DR.HasRows Then

            CheckSpecializzazione = CBool(getValue(DR("richiestaspecializzazione"), Nothing))

            DR.Close()
        Else
            CheckSpecializzazione = False
            DR.Close()
        End If

    End Function
    ''' <summary>
    ''' Accepts a blank code. Otherwise the code is rejected when a matching row has Disabilitato =
    ''' '1', and also when no row matches at all. Example: a code present once with Disabilitato '0'
    ''' returns no row from the first query and one row from the second, so it passes.
    ''' </summary>
    Private Function caricaPatologie(ByVal TxtICD9 As Object) As Object

        If TxtICD9.ToString.Trim <> "" Then

            Dim AD As New OleDb.OleDbDataAdapter("select * from ICD9_Codici where idCodice = ? AND Disabilitato = '1'", gLOBALI.Cn_Decod)
            AD.SelectCommand.Parameters.AddWithValue("@idCodice", TxtICD9.ToString)
            Dim Tbl As New DataTable
            AD.Fill(Tbl)
            If Tbl.Rows.Count > 0 Then
                Return False
            End If

            AD = New OleDb.OleDbDataAdapter("select * from ICD9_Codici where idCodice = ?", gLOBALI.Cn_Decod)
            AD.SelectCommand.Parameters.AddWithValue("@idCodice", TxtICD9.ToString)
            Tbl = New DataTable
            AD.Fill(Tbl)
            If Tbl.Rows.Count = 0 Then
                Return False
            End If
        Else
            Return True
        End If
        Return True
    End Function

    Private Sub lnkElencoANFFAS_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkElencoANFFAS.LinkClicked
        Dim pdffile As Object
        ' Shell.Application is late-bound, so open is resolved at run time. The PDF path is built
        ' from Application.StartupPath.
        pdffile = CreateObject("shell.application")
        pdffile.open(Application.StartupPath + "\ElencoPatologieANFFAS.pdf")
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Acts only in Variazione mode. There, unchecking also empties the code, so CheckForm and
        ' the update see no psychiatric code.
        If gLOBALI.ModalitaFlusso = TipoModalitaFlusso.Variazione Then
            gbxPatologia.Enabled = CheckBox1.Checked
            If Not CheckBox1.Checked Then
                txtCodicePatologiaPsichiatrica.Text = ""
            End If
        End If


    End Sub

    Private Sub btnCodicePatologiaPsichiatrica_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCodicePatologiaPsichiatrica.Click
        ' Uses slot 6 and sets flgCodicePatologiaPsichiatrica before opening the ICD9 dialog,
        ' unlike the five ICD9 buttons, which set only the slot.
        FrmCert_ICD9.NumeroCodice = 6
        FrmCert_ICD9.flgCodicePatologiaPsichiatrica = True
        FrmCert_ICD9.ShowDialog()
    End Sub

    Private Sub RichTextBox10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox10.TextChanged

    End Sub
End Class
