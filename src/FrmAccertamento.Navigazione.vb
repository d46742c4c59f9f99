' Handles the last step of a domanda acquisition form. It loads the sede and province lists, sets
' which controls show for the current flow mode and enables saving only when the required choices
' are made. On "Fine" it writes the domanda file, can run an external checker on it, and then
' marks the domanda as checked. Going back opens one of two earlier forms, chosen from the birth
' date. The database checks all read the current domanda through the gLOBALI year, patronato,
' office and number, and the age limits come from the decoding connection. Shared state is gLOBALI
' (connections, keys, flow mode, Parametri), plus the inibisci flag that silences the sede combo's
' handler while it is being bound.
Option Explicit On

Imports System.Data.OleDb
Imports System.IO

Partial Public Class FrmAccertamento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ends in one of four ways: End stops the application, FrmAcquisizioneMain opens, the menu
    ''' form is restored, or this form stays open after an error or a missing checker.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        Dim bPrimoSi As Boolean = rdbSi.Checked
        Dim filePath As String

        ' In Consultazione mode nothing is validated or written; the form just hands control back
        ' to the menu.
        If gLOBALI.ModalitaFlusso = TipoModalitaFlusso.Consultazione Then
            FrmMenu.WindowState = FormWindowState.Normal
            Close()
            Exit Sub
        End If

        ' When CheckForm fails, the form stays open so the user can correct it.
        If Not CheckForm() Then
            Exit Sub
        End If

        Dim sceltaCrea As DialogResult = MsgBox("Acquisizione Domanda terminata. Si vuole procedere alla creazione del file?", MsgBoxStyle.YesNo)
        If sceltaCrea = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            ' filePath is passed to CreaFileDomanda and then given, quoted, to the checker as its
            ' argument.
            CreaXML.CreaFileDomanda(gLOBALI.Glob_AnnoCorrente, gLOBALI.Glob_CodicePatronato, gLOBALI.Glob_CodiceUfficio, gLOBALI.Glob_NumeroDomanda, gLOBALI.path_ArchivioFile, filePath)

            Dim sceltaCtrl As DialogResult
            sceltaCtrl = MsgBox("Si vuole procedere al controllo del file appena generato?", MsgBoxStyle.YesNo)
            If sceltaCtrl = MsgBoxResult.Yes Then
                ' If the checker path does not exist, the domanda file has already been written by
                ' this point; only the check and the flag update are skipped, and the form stays
                ' open.
                If File.Exists(gLOBALI.path_ControlloFile) Then
                    ' With Wait set to True, Shell blocks until the checker process exits, so the
                    ' flag update below runs only after the user closes the checker.
                    Shell(gLOBALI.path_ControlloFile & " " & Chr(34) & filePath & Chr(34), AppWinStyle.NormalFocus, True)
                    Try
                        Dim cmdSoggettoDF As New OleDbCommand
                        cmdSoggettoDF.Connection = gLOBALI.Cn_Domande
                        ' OleDb binds "?" placeholders by position and ignores the parameter
                        ' names, so the AddWithValue calls must stay in the order anno, patronato,
                        ' ufficio, domanda. A Nothing code is sent as an empty string.
                        cmdSoggettoDF.CommandText = "update dati_domanda " & _
                                                    " set Flag_Controllata= '1' " & _
                                                    " where " & _
                                                    " anno = ? " & _
                                                    " and Cod_PatrAss = ? " & _
                                                    " and Cod_Ufficio = ? " & _
                                                    " and  Num_Domanda = ? "
                        cmdSoggettoDF.Parameters.AddWithValue("@anno", gLOBALI.Glob_AnnoCorrente.ToString)
                        cmdSoggettoDF.Parameters.AddWithValue("@patronato", If(gLOBALI.Glob_CodicePatronato, ""))
                        cmdSoggettoDF.Parameters.AddWithValue("@ufficio", If(gLOBALI.Glob_CodiceUfficio, ""))
                        cmdSoggettoDF.Parameters.AddWithValue("@domanda", If(gLOBALI.Glob_NumeroDomanda, ""))
                        cmdSoggettoDF.ExecuteNonQuery()
                    Catch ex As Exception
                        Me.Cursor = Cursors.Arrow
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                        Exit Sub
                    End Try
                    If Not gLOBALI.Parametri Is Nothing Then
                        ' UBound > 2 requires at least four entries: four elements give UBound 3
                        ' and pass, three give UBound 2 and fail. When the first three are
                        ' non-blank the session counts as complete, both connections are closed
                        ' and End terminates the application.
                        If UBound(gLOBALI.Parametri) > 2 Then
                            If Not gLOBALI.Parametri(0).Trim = "" And Not gLOBALI.Parametri(1).Trim = "" And Not gLOBALI.Parametri(2).Trim = "" Then
                                MsgBox("Sessione terminata con successo.")
                                Me.Cursor = Cursors.Arrow

                                gLOBALI.Cn_Decod.Close()
                                gLOBALI.Cn_Domande.Close()
                                End

                            End If
                        End If
                    End If

                    ' Reached when the session did not end above. A non-Nothing Parametri returns
                    ' to FrmAcquisizioneMain; Nothing restores the menu form.
                    If Not gLOBALI.Parametri Is Nothing Then
                        Me.Cursor = Cursors.Arrow
                        FrmAcquisizioneMain.Show()
                        Me.Close()

                    Else
                        FrmMenu.WindowState = FormWindowState.Normal
                        Me.Close()
                    End If

                Else
                    Me.Cursor = Cursors.Arrow
                    MsgBox("Inpossibile trovare il file. Verificare nel pannello di configurazione che il percorso del programma di controllo sia corretto.", MsgBoxStyle.Critical)
                End If
            Else
                ' The user declined the check, so no flag is written. The same Parametri rule
                ' decides the exit, but this End runs without closing the connections first.
                Me.Cursor = Cursors.Arrow
                If Not gLOBALI.Parametri Is Nothing Then
                    If UBound(gLOBALI.Parametri) > 2 Then
                        If Not gLOBALI.Parametri(0).Trim = "" And Not gLOBALI.Parametri(1).Trim = "" And Not gLOBALI.Parametri(2).Trim = "" Then
                            MsgBox("Sessione terminata con successo.")
                            End

                        End If
                    End If
                End If

                If Not gLOBALI.Parametri Is Nothing Then
                    FrmAcquisizioneMain.Show()
                    Me.Close()
                Else
                End If
            End If
        Else
            ' The user declined file creation, so nothing is written. The same exit rules apply,
            ' and without Parametri the success message still shows before the menu returns.
            Me.Cursor = Cursors.Arrow
            If Not gLOBALI.Parametri Is Nothing Then
                If UBound(gLOBALI.Parametri) > 2 Then
                    If Not gLOBALI.Parametri(0).Trim = "" And Not gLOBALI.Parametri(1).Trim = "" And Not gLOBALI.Parametri(2).Trim = "" Then
                        MsgBox("Sessione terminata con successo.")
                        Me.Cursor = Cursors.Arrow

                        gLOBALI.Cn_Decod.Close()
                        gLOBALI.Cn_Domande.Close()

                        End

                    End If
                End If
            End If

            If Not gLOBALI.Parametri Is Nothing Then
                FrmAcquisizioneMain.Show()
                Me.Close()
            Else
                MsgBox("Sessione terminata con successo.")
                Me.Cursor = Cursors.Arrow
                FrmMenu.WindowState = FormWindowState.Normal
                Me.Close()
            End If
        End If

    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ' A birth date of today minus 18 years plus one day (18 tomorrow) falls inside the range;
        ' today minus exactly 18 years (18 today) does not. annoMax includes someone who is
        ' exactly 17 and a half.
        Dim annoMin As Date = Date.Today.AddYears(-18).AddDays(+1)
        Dim annoMax As Date = Date.Today.AddYears(-17).AddMonths(-6)
        ' A birth date from annoMin to annoMax (aged 17 1/2 to 18) goes back to Frm_Art25;
        ' everyone else goes back to FrmAnagrafica.
        If DateDiff(DateInterval.Day, annoMin, gLOBALI.DataNascita) > -1 And DateDiff(DateInterval.Day, gLOBALI.DataNascita, annoMax) > -1 Then
            Frm_Art25.Show()
            Me.Close()
        Else
            FrmAnagrafica.Show()
            Me.Close()
        End If

    End Sub

    Private Sub btmAgenda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FrmAgenda.ShowDialog()

    End Sub

    ''' <summary>
    ''' The dates come from DateDiff in days, so the time of day is ignored at both ends.
    ''' </summary>
    Private Sub FrmAccertamento_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        txtpercRiv.Text = "0"
        txtInvCivPerc.Text = "0"
        txtNumCer.Text = ""
        txtNumCer.Enabled = True
        btnNext.Text = "Fine"

        CollocMir = False
        gbxMirato.Visible = False
        gbxAccertamento.Visible = True

        'dataAdapter per la combo delle SEDI
        inibisci = True
        ' Binding DataSource fires SelectedIndexChanged; inibisci, set just above, keeps that
        ' handler from copying a value into txtSedGes and Glob_CodiceSede while the list loads.
        Dim da As New OleDbDataAdapter("select distinct sede,sede_prov from cap_sedi_new order by sede", gLOBALI.Cn_Decod)
        Dim dt As New DataTable
        da.Fill(dt)
        cboSedGes.DataSource = dt
        cboSedGes.ValueMember = "sede_prov"
        cboSedGes.DisplayMember = "sede"
        da.Dispose()
        ' With no selection, AbilitaConferma keeps btnSalva disabled until the user picks a sede.
        cboSedGes.SelectedIndex = -1

        Dim dac As New OleDbDataAdapter("select * from province order by descrizione", gLOBALI.Cn_Decod)
        Dim dtc As New DataTable
        dac.Fill(dtc)
        cboProvASL.DataSource = dtc
        cboProvASL.ValueMember = "Codice"
        cboProvASL.DisplayMember = "Descrizione"
        dac.Dispose()
        cboProvASL.SelectedIndex = -1
        ' Cleared only after both combos are bound and reset, so only later user selections reach
        ' the handler.
        inibisci = False

        chkMinPsi.Enabled = False
        chkMinPsiColloc.Enabled = False

        ' InitForm runs first so the mode's visibility settings are in place, and AbilitaConferma
        ' runs after CaricaDati so the save button matches the loaded state.
        btnNext.Enabled = False
        InitForm()
        CaricaDati()
        AbilitaConferma()
        ControllaAsl()
    End Sub

    ''' <summary>
    ''' Only Variazione and Consultazione change anything; in any other mode the controls keep the
    ''' state Load gave them.
    ''' </summary>
    Public Sub InitForm()
        Select Case gLOBALI.ModalitaFlusso
            Case TipoModalitaFlusso.Variazione
                gbxTipAcc.Visible = True
                gbxCertificati.Visible = True
                gbxMirato.Visible = False
                gbxRived.Visible = False
                btnSalva.Visible = True
                gbxAccertamento.Enabled = True
                txtSedGes.BackColor = gLOBALI.Obbligatorio
                Chk_Surroghe.Visible = False
                PnlSurroghe.Visible = False
                Btn_SurrogheQuadroA.Visible = False
                Btn_SurrogheQuadroB.Visible = False
                ' Clearing rdbRiv means that in Variazione only rdbAggr or rdbRic can satisfy
                ' AbilitaConferma.
                rdbRiv.Checked = False
                rdbRiv.Visible = False

            Case TipoModalitaFlusso.Consultazione
                btnSalva.Visible = False
                gbxAccertamento.Enabled = False
                cboASL.BackColor = gLOBALI.Disabilitato
                txtSedGes.BackColor = gLOBALI.Disabilitato
                cboProvASL.BackColor = gLOBALI.Disabilitato
                PnlSurroghe.Visible = False
                Btn_SurrogheQuadroA.Visible = False
                Btn_SurrogheQuadroB.Visible = False

        End Select

    End Sub

    ''' <summary>
    ''' SelectedValue is the sede_prov column, not the displayed sede name, so that code is what
    ''' goes into txtSedGes and Glob_CodiceSede.
    ''' </summary>
    Private Sub cboSedGes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSedGes.SelectedIndexChanged
        If Not inibisci Then
            txtSedGes.Text = cboSedGes.SelectedValue
            Glob_CodiceSede = txtSedGes.Text
            AbilitaConferma()
        End If
    End Sub

    ''' <summary>
    ''' Save is enabled only when a sede is selected and at least one of rdbAggr, rdbRic or rdbRiv
    ''' is checked; each failed test disables it and returns.
    ''' </summary>
    Public Sub AbilitaConferma()
        btnSalva.Enabled = True
        If cboSedGes.SelectedIndex = -1 Then
            btnSalva.Enabled = False
            Exit Sub
        End If

        If rdbAggr.Checked = False And rdbRic.Checked = False And rdbRiv.Checked = False Then
            btnSalva.Enabled = False
            Exit Sub
        End If
    End Sub

    'Legge 68/1999 Controlli: 
    Public Function CheckLegge68Anni() As Boolean
        ' The age limits apply only when chkDisabRiv or chkColloc is checked; otherwise the check
        ' passes.
        If chkDisabRiv.Checked = False And chkColloc.Checked = False Then Return True

        Dim cmdSogg As New OleDbCommand("select Data_Nascita from Dati_Soggetto where anno = ? and Cod_Patronato = ? " & _
                                        " and Cod_Ufficio = ? and Num_Pratica = ? and Tipologia_soggetto ='R0' ", gLOBALI.Cn_Domande)
        cmdSogg.Parameters.AddWithValue("@anno", gLOBALI.Glob_AnnoCorrente)
        cmdSogg.Parameters.AddWithValue("@patronato", If(gLOBALI.Glob_CodicePatronato, ""))
        cmdSogg.Parameters.AddWithValue("@ufficio", If(gLOBALI.Glob_CodiceUfficio, ""))
        cmdSogg.Parameters.AddWithValue("@pratica", If(gLOBALI.Glob_NumeroDomanda, ""))
        Dim rdrSogg As OleDbDataReader = cmdSogg.ExecuteReader
        ' Picks the limits for prestazione '068' that are valid on the acquisition date. The two
        ' readers run at the same time on two different connections, Cn_Domande and Cn_Decod.
        Dim cmdAge As New OleDbCommand("select AnnoMin, MeseMin, GiornoMin, AnnoMax, MeseMax, GiornoMax From LimitiEtaPerPrestazione where TipologiaPrestazione = '068' and DataValiditaDal <= ? and DataValiditaAl  >= ?", gLOBALI.Cn_Decod)
        cmdAge.Parameters.AddWithValue("@dal", CDate(txtDisplayDatAcq.Text))
        cmdAge.Parameters.AddWithValue("@al", CDate(txtDisplayDatAcq.Text))
        Dim rdrAge As OleDbDataReader = cmdAge.ExecuteReader

        Dim DataMin As Date
        Dim DataMax As Date
        Dim AnnoMax As Integer
        Dim AnnoMin As Integer
        Dim GiornoMax As Integer
        Dim GiornoMin As Integer
        Dim MeseMax As Integer
        Dim MeseMin As Integer
        Dim msg As String
        ' Only the first row of each reader is used. Limit columns that are null stay 0.
        If rdrSogg.Read AndAlso rdrSogg.HasRows AndAlso Not IsDBNull(rdrSogg(0)) Then
            If rdrAge.Read AndAlso rdrAge.HasRows Then
                If Not IsDBNull(rdrAge("AnnoMin")) Then AnnoMin = rdrAge("AnnoMin")
                If Not IsDBNull(rdrAge("AnnoMax")) Then AnnoMax = rdrAge("AnnoMax")
                If Not IsDBNull(rdrAge("MeseMin")) Then MeseMin = rdrAge("MeseMin")
                If Not IsDBNull(rdrAge("MeseMax")) Then MeseMax = rdrAge("MeseMax")
                If Not IsDBNull(rdrAge("GiornoMin")) Then GiornoMin = rdrAge("GiornoMin")
                If Not IsDBNull(rdrAge("GiornoMax")) Then GiornoMax = rdrAge("GiornoMax")

                ' Years are added here and months and days at the comparison. Example: AnnoMin 15
                ' with MeseMin and GiornoMin 0 gives the 15th birthday, and an acquisition date
                ' before it raises the warning.
                DataMin = DateAdd(DateInterval.Year, AnnoMin, CDate(rdrSogg(0)))
                DataMax = DateAdd(DateInterval.Year, AnnoMax, CDate(rdrSogg(0)))

            End If
        End If
        rdrSogg.Close()
        rdrAge.Close()

        ' With no birth date or no limits row, DataMin stays Date.MinValue, which never exceeds
        ' the acquisition date, so the minimum test passes. txtDisplayDatAcq must hold a date
        ' CDate can parse.
        If DataMin.AddMonths(MeseMin).AddDays(GiornoMin) > CDate(txtDisplayDatAcq.Text) Then
            msg = "Legge N. 68/1999: Per questa prestazione il limite minimo di età è di " & AnnoMin & " anni "
            If Not MeseMin = 0 Then msg = msg & "e " & MeseMin & " mesi "
            If Not GiornoMin = 0 Then msg = msg & "e " & GiornoMin & " giorni "
            If MsgBox(msg & "sei sicuro di voler proseguire ? L' acquisizione non verrà sospesa.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Return True
            Else
                Return False
            End If
        ElseIf DataMax <> Date.MinValue AndAlso DataMax.AddMonths(MeseMax).AddDays(GiornoMax) < CDate(txtDisplayDatAcq.Text) Then
            msg = "Legge N. 68/1999: Per questa prestazione il limite massimo di età è di " & AnnoMax & " anni "
            If Not MeseMax = 0 Then msg = msg & "e " & MeseMax & " mesi "
            If Not GiornoMax = 0 Then msg = msg & "e " & GiornoMax & " giorni "
            If MsgBox(msg & " sei sicuro di voler proseguire? L' acquisizione non verrà sospesa.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Return True
            Else
                Return False
            End If

        Else
            Return True
        End If


    End Function
    ''' <summary>
    ''' Returns True when the R0 subject is already 18 or has no birth date (the limit stays
    ''' Date.MinValue). A minor passes only if the pratica holds more than one subject.
    ''' </summary>
    Public Function CheckMaggiorenne() As Boolean
        Dim DataLimiteMaggiorenne As Date
        Dim cmdSogg As New OleDbCommand("select Data_Nascita from Dati_Soggetto where anno = ? and Cod_Patronato = ? " & _
                                        " and Cod_Ufficio = ? and Num_Pratica = ? and Tipologia_soggetto ='R0' ", gLOBALI.Cn_Domande)
        cmdSogg.Parameters.AddWithValue("@anno", gLOBALI.Glob_AnnoCorrente)
        cmdSogg.Parameters.AddWithValue("@patronato", If(gLOBALI.Glob_CodicePatronato, ""))
        cmdSogg.Parameters.AddWithValue("@ufficio", If(gLOBALI.Glob_CodiceUfficio, ""))
        cmdSogg.Parameters.AddWithValue("@pratica", If(gLOBALI.Glob_NumeroDomanda, ""))
        Dim rdrSogg As OleDbDataReader = cmdSogg.ExecuteReader
        If rdrSogg.Read AndAlso rdrSogg.HasRows AndAlso Not IsDBNull(rdrSogg(0)) Then
            DataLimiteMaggiorenne = DateAdd(DateInterval.Year, 18, CDate(rdrSogg(0)))
        End If
        rdrSogg.Close()
        ' Compared with the current date, not the acquisition date. Example: someone born 10 years
        ' ago reaches the limit 8 years from now, so the subject count decides.
        If DataLimiteMaggiorenne > Date.Now Then
            Dim cmdCount As New OleDbCommand("select count (*) from Dati_Soggetto where anno = ? and Cod_Patronato = ? " & _
                                             " and Cod_Ufficio = ? and Num_Pratica = ? ", gLOBALI.Cn_Domande)
            cmdCount.Parameters.AddWithValue("@anno", gLOBALI.Glob_AnnoCorrente)
            cmdCount.Parameters.AddWithValue("@patronato", If(gLOBALI.Glob_CodicePatronato, ""))
            cmdCount.Parameters.AddWithValue("@ufficio", If(gLOBALI.Glob_CodiceUfficio, ""))
            cmdCount.Parameters.AddWithValue("@pratica", If(gLOBALI.Glob_NumeroDomanda, ""))
            Dim rdr As OleDbDataReader = cmdCount.ExecuteReader
            ' The count covers every Dati_Soggetto row of the pratica, the R0 subject included, so
            ' "> 1" means at least one other subject.
            If rdr.Read AndAlso rdr(0) > 1 Then
                rdr.Close()
                Return True
            Else
                rdr.Close()
                Return False
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns True only when the first dati_dichiarazione row of the domanda has a non-null Art25.
    ''' No row, or a null value, gives False.
    ''' </summary>
    Public Function checkArt25() As Boolean
        Dim cmd As New OleDbCommand("select * from dati_dichiarazione where anno = ? and Cod_PatrAss = ? and Cod_Ufficio = ? and Num_Domanda = ? ", gLOBALI.Cn_Domande)
        cmd.Parameters.AddWithValue("@anno", gLOBALI.Glob_AnnoCorrente)
        cmd.Parameters.AddWithValue("@patronato", If(gLOBALI.Glob_CodicePatronato, ""))
        cmd.Parameters.AddWithValue("@ufficio", If(gLOBALI.Glob_CodiceUfficio, ""))
        cmd.Parameters.AddWithValue("@domanda", If(gLOBALI.Glob_NumeroDomanda, ""))
        Dim rdr As OleDbDataReader = cmd.ExecuteReader
        If rdr.Read AndAlso rdr.HasRows Then
            If Not IsDBNull(rdr("Art25")) Then
                rdr.Close()
                Return True

            Else
                rdr.Close()
                Return False
            End If
        End If
        rdr.Close()
        Return False
    End Function

    End Class
