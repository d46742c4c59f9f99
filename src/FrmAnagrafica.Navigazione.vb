' Handles loading and navigation for a subject-registry form. On load it binds lookup combos from
' Cn_Decod and uses DomandaEsistente to choose between editing an existing application and
' starting a new one. Next reads the R0 subject's birth date and opens either Frm_Art25 or
' FrmAccertamento. Prev either ends the process or returns to FrmAcquisizioneMain. Every query
' goes through NuovoComando and filters on the same four globals: Glob_AnnoCorrente,
' Glob_CodicePatronato, Glob_CodiceUfficio and Glob_NumeroDomanda.
Partial Public Class FrmAnagrafica
    Inherits System.Windows.Forms.Form

    Private Sub btnInsres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        FrmIndirizzi.ShowDialog()

    End Sub
    ''' <summary>
    ''' OLE DB placeholders are positional, so values bind in the order given and the "?" name is
    ''' ignored; a Nothing value is sent as an empty string. The command runs on Cn_Domande, which
    ''' must already be open when ExecuteReader is called.
    ''' </summary>
    Private Function NuovoComando(ByVal sql As String, ByVal ParamArray valori() As Object) As OleDb.OleDbCommand
        Dim cmd As New OleDb.OleDbCommand(sql, Cn_Domande)
        For Each valore As Object In valori
            cmd.Parameters.AddWithValue("?", If(valore, ""))
        Next
        Return cmd
    End Function
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        AnagraficaMail = txtMail.Text
        'Se il minore 

        Dim DataDa As Date
        Dim DataA As Date

        Dim ReadDataNasc As OleDb.OleDbDataReader
        Dim EsisteDataNasc As Boolean

        ' Loads the R0 subject of the current application; if no row is found, DataNascita is left
        ' with whatever value it already held.
        ReadDataNasc = NuovoComando("select * from dati_soggetto " & _
                                               "where anno = ? " & _
                                               " and cod_patronato = ? " & _
                                               "  and Cod_Ufficio = ? " & _
                                               "and Num_Pratica = ? " & _
                                               " and Tipologia_soggetto = 'R0'", _
                                               Glob_AnnoCorrente, Glob_CodicePatronato, Glob_CodiceUfficio, Glob_NumeroDomanda).ExecuteReader

        ' Read moves the reader onto the first row, so Data_Nascita can be read from it at the
        ' next step.
        If ReadDataNasc.Read AndAlso ReadDataNasc.HasRows Then
            EsisteDataNasc = True
        Else
            EsisteDataNasc = False
        End If

        If EsisteDataNasc = True Then
            DataNascita = CDate(ReadDataNasc("Data_Nascita"))
        End If
        ReadDataNasc.Close()

        ' Someone who turns 18 tomorrow has a birth date equal to DataDa and passes; someone who
        ' turns 18 today is one day before DataDa and fails.
        DataDa = System.DateTime.Today.AddYears(-18).AddDays(1)

        ' Someone exactly 17 and a half today has a birth date equal to DataA and passes; someone
        ' one day younger fails.
        DataA = System.DateTime.Today.AddYears(-17).AddMonths(-6)


        ' With today as T, DataDa is T minus 18 years plus one day, and DataA is T minus 17
        ' years and 6 months. This test is true when DataNascita is on or after DataDa and
        ' on or before DataA.
        If DateDiff(DateInterval.Day, DataDa, DataNascita) > -1 And DateDiff(DateInterval.Day, DataNascita, DataA) > -1 Then
            Frm_Art25.Show()
            '-- se è minorenne 

            'aggiorno la variabile globale così posso 
            'recuperare da db le variabili di sistema
            Glob_CodiceFiscaleSoggetto = txtDisplaycodfisc.Text
            Glob_CognomeSoggetto = txtDisplayCog.Text
            ' CDate parses the text with the current culture; on a new application the text was
            ' written as dd/MM/yyyy during Load, and text that cannot be parsed makes this throw.
            Glob_DataAcquisizione = CDate(txtDisplayDatAcq.Text)
            Glob_NumDom = txtDisplayNumDom.Text

            Me.Close()

            ' Leaving here keeps the FrmAccertamento path below from also running for a minor.
            Exit Sub
        End If

        ' The form is shown before its text boxes are filled, so it is already visible when
        ' txtSedGes.Focus is called.
        FrmAccertamento.Show()
        FrmAccertamento.txtDisplaycodfisc.Text = txtDisplaycodfisc.Text
        FrmAccertamento.txtDisplayCog.Text = txtDisplayCog.Text
        FrmAccertamento.txtDisplayDatAcq.Text = txtDisplayDatAcq.Text
        FrmAccertamento.txtDisplayNumDom.Text = txtDisplayNumDom.Text
        FrmAccertamento.txtSedGes.Focus()
        Me.Close()

    End Sub
    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click

        ' A Parametri array with more than three elements selects the branch that closes both
        ' connections and calls End. End stops the process at once, so the lines after this If run
        ' only in the stand-alone case.
        If Not Parametri Is Nothing AndAlso UBound(Parametri) > 2 Then
            'Il form viene aperto dall'interno del sistema, tramite il pulsante TORNA A... poichè non deve chiudere tutta l'applicazione

            Cn_Decod.Close()
            Cn_Domande.Close()

            End
        Else
            'Il form è aperto in modalità stand-alone

        End If

        FrmAcquisizioneMain.Show()

        Me.Dispose()


    End Sub
    ''' <summary>
    ''' When all is True every subject type is listed; when it is False the R0 row is filtered out.
    ''' Binding with ValueMember "codice" is what lets Load select the declarant with SelectedValue
    ''' = "R0".
    ''' </summary>
    Public Sub caricaTipoSoggetti(ByVal all As Boolean)
        Dim daTipoSog
        Select Case all
            Case True
                daTipoSog = New OleDb.OleDbDataAdapter("select * from tipologia_soggetti order by descrizione", Cn_Decod)
            Case False
                daTipoSog = New OleDb.OleDbDataAdapter("select * from tipologia_soggetti where codice <> 'R0' order by descrizione", Cn_Decod)
        End Select
        Dim dtTipoSog As New DataTable
        daTipoSog.Fill(dtTipoSog)

        cboTipSog.DataSource = dtTipoSog
        cboTipSog.ValueMember = "codice"
        cboTipSog.DisplayMember = "descrizione"

        daTipoSog.Dispose()

    End Sub
    Private Sub FrmAnagrafica_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Inibisci is True while the combo data sources are bound, which raises selection events,
        ' and goes back to False before InitForm runs.
        Inibisci = True

        Dim dataProvNas As New OleDb.OleDbDataAdapter("select * from province order by descrizione", Cn_Decod)
        Dim dtProvNas As New DataTable
        dataProvNas.Fill(dtProvNas)

        cboProvNas.DataSource = dtProvNas
        cboProvNas.ValueMember = "Codice"
        cboProvNas.DisplayMember = "Descrizione"

        dataProvNas.Dispose()

        ' Binding selects the first province automatically; -1 clears that selection so the birth
        ' province starts empty.
        cboProvNas.SelectedIndex = -1

        caricaTipoSoggetti(True)


        Dim dataCittadinanza As New OleDb.OleDbDataAdapter("select * from tipo_cittadinanza order by id", Cn_Decod)
        Dim dtCittadinanza As New DataTable
        dataCittadinanza.Fill(dtCittadinanza)

        cboCittadinanza.DataSource = dtCittadinanza
        cboCittadinanza.ValueMember = "id"
        cboCittadinanza.DisplayMember = "Descrizione"

        dataCittadinanza.Dispose()


        Inibisci = False

        InitForm()

        ' An existing application is loaded through CaricaDati and Next is enabled. A new
        ' application defaults to citizenship id 0 and marital status celibe, locks the subject
        ' type to R0, stamps today as the acquisition date and keeps Next disabled.
        If DomandaEsistente() Then
            FlagInserimento = False
            CaricaDati()
            btnNext.Enabled = True
        Else
            FlagInserimento = True
            cboCittadinanza.SelectedValue = 0
            rdbcelibe.Checked = True
            cboTipSog.SelectedValue = "R0"
            cboTipSog.Enabled = False
            txtDisplayNumDom.Text = Glob_NumeroDomanda
            txtDisplayDatAcq.Text = Now.ToString("dd/MM/yyyy")
            btnNext.Enabled = False
        End If

        'ABILITO LA BARRA SOLO SE è DICHIARANTE

        If cboTipSog.SelectedValue = "R0" Then
            TSNaviga.Enabled = True
        Else
            TSNaviga.Enabled = False
        End If

        AbilitaConferma()

    End Sub

    ''' <summary>
    ''' dati_domanda names its columns cod_patrass and num_domanda, while dati_soggetto uses
    ''' cod_patronato and Num_Pratica; both are filtered on the same global values.
    ''' </summary>
    Function DomandaEsistente() As Boolean
        Dim esiste As OleDb.OleDbDataReader
        esiste = NuovoComando("select * from dati_domanda " & _
                                               "where anno = ? " & _
                                               " and cod_patrass = ? " & _
                                               "  and cod_ufficio = ? " & _
                                               "and num_domanda = ? " & _
                                               " ", Glob_AnnoCorrente, Glob_CodicePatronato, Glob_CodiceUfficio, Glob_NumeroDomanda).ExecuteReader

        If esiste.Read AndAlso esiste.HasRows Then
            esiste.Close()
            Return True
        Else
            esiste.Close()
            Return False
        End If

    End Function
    ''' <summary>
    ''' TipoSoggetto is bound fifth, matching the position of the Tipologia_soggetto placeholder.
    ''' </summary>
    Function SoggettoEsistente(ByVal TipoSoggetto As String) As Boolean
        Dim esiste As OleDb.OleDbDataReader
        esiste = NuovoComando("select * from dati_soggetto " & _
                                               "where anno = ? " & _
                                               " and cod_patronato = ? " & _
                                               "  and Cod_Ufficio = ? " & _
                                               "and Num_Pratica = ? " & _
                                               " and Tipologia_soggetto = ?", _
                                               Glob_AnnoCorrente, Glob_CodicePatronato, Glob_CodiceUfficio, Glob_NumeroDomanda, TipoSoggetto).ExecuteReader

        If esiste.Read AndAlso esiste.HasRows Then
            esiste.Close()
            Return True
        Else
            esiste.Close()
            Return False
        End If


    End Function
    ''' <summary>
    ''' The filter uses the same four globals as DomandaEsistente, with the same cod_patrass naming.
    ''' </summary>
    Function DichiarazioneEsistente() As Boolean
        Dim esiste As OleDb.OleDbDataReader
        esiste = NuovoComando("select * from Dati_Dichiarazione " & _
                                               "where anno = ? " & _
                                               " and cod_patrass = ? " & _
                                               "  and Cod_Ufficio = ? " & _
                                               "and Num_Domanda = ?", _
                                               Glob_AnnoCorrente, Glob_CodicePatronato, Glob_CodiceUfficio, Glob_NumeroDomanda).ExecuteReader

        If esiste.Read AndAlso esiste.HasRows Then
            esiste.Close()
            Return True
        Else
            esiste.Close()
            Return False
        End If

    End Function
    ''' <summary>
    ''' Returns False only when a row exists and at least one of the five address fields is null.
    ''' When no row is found it returns True. A Nothing SelectedValue is sent as an empty string by
    ''' NuovoComando.
    ''' </summary>
    Function CheckResidenza() As Boolean
        Dim Residenza As OleDb.OleDbDataReader
        Residenza = NuovoComando("select Cod_Fisco_Comune, Cod_Prov_Residenza, Via, Civico, CAP " & _
            " from dati_soggetto " & _
            " where anno = ? and Cod_Patronato = ? " & _
            "and Cod_Ufficio = ? and Num_Pratica = ? " & _
             " and tipologia_soggetto = ? ", _
             Glob_AnnoCorrente, Glob_CodicePatronato, Glob_CodiceUfficio, Glob_NumeroDomanda, cboTipSog.SelectedValue).ExecuteReader
        If Residenza.Read AndAlso Residenza.HasRows Then

            If IsDBNull(Residenza("Cod_Fisco_Comune")) _
                Or IsDBNull(Residenza("Cod_Prov_Residenza")) _
                Or IsDBNull(Residenza("Via")) _
                Or IsDBNull(Residenza("Civico")) _
                Or IsDBNull(Residenza("CAP")) Then

                Residenza.Close()
                Return False
            End If
        End If
        Residenza.Close()
        Return True
    End Function
End Class
