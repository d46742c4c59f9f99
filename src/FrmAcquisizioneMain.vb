' Main search form for requests (domande) stored in an OleDb database: it lists, opens, deletes
' and exports requests for one patronato and office. No other form is passed anything directly;
' before showing FrmAnagrafica each action writes year, patronato, office, request number and
' ModalitaFlusso into the shared gLOBALI fields and then closes this form. DomandaEsistente reads
' those same globals, so callers set them first. At load, gLOBALI.Parametri (slot 0 patronato, 1
' office, 2 request number, 3 onward extra offices) decides whether the form jumps straight to a
' request, is locked to one patronato, or falls back to the last saved patronato data.
Option Explicit On
Imports System.Data.OleDb
Imports System.IO

Public Class FrmAcquisizioneMain

    ''' <summary>
    ''' Number of the most recent request of the current year, filled only by the double-click on
    ''' txtNumDomanda; empty when none was found.
    ''' </summary>
    Private UltimaDomanda As String = ""

    ''' <summary>
    ''' Opens the patronato dialog as a normal edit; the load path sets PrimoInserimento to True
    ''' instead when no patronato data exists yet.
    ''' </summary>
    Private Sub mnuInsPatronato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInsPatronato.Click
        FrmPatronato.PrimoInserimento = False
        FrmPatronato.ShowDialog()
    End Sub
    ''' <summary>
    ''' Only the group boxes follow the checkboxes; btnCerca decides which filters to apply from the
    ''' checkboxes themselves.
    ''' </summary>
    Private Sub chknumero_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chknumero.CheckedChanged
        gbxNumero.Enabled = chknumero.Checked
    End Sub
    Private Sub chkdata_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdata.CheckedChanged
        gbxData.Enabled = chkdata.Checked
    End Sub
    Private Sub chkcognome_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcognome.CheckedChanged
        gbxCognome.Enabled = chkcognome.Checked
    End Sub
    ''' <summary>
    ''' True when a row matches the year, patronato, office and number currently held in gLOBALI, so
    ''' callers must assign those globals before calling.
    ''' </summary>
    Function DomandaEsistente() As Boolean
        Dim sqlQuery As String
        Dim sqlCommand As OleDbCommand
        Dim sqlReader As OleDbDataReader

        ' The year is written into the SQL text, while the other three values are bound
        ' positionally; OleDb ignores the "?" names, so the three AddWithValue calls must stay in
        ' the same order as the placeholders.
        sqlQuery = "select * from dati_domanda where anno = " & gLOBALI.Glob_AnnoCorrente & " and cod_patrass = ?  "
        sqlQuery = sqlQuery & " and cod_ufficio = ? and num_domanda = ?  "

        sqlCommand = New OleDbCommand(sqlQuery, gLOBALI.Cn_Domande)
        sqlCommand.Parameters.AddWithValue("?", gLOBALI.Glob_CodicePatronato)
        sqlCommand.Parameters.AddWithValue("?", gLOBALI.Glob_CodiceUfficio)
        sqlCommand.Parameters.AddWithValue("?", gLOBALI.Glob_NumeroDomanda)
        sqlReader = sqlCommand.ExecuteReader

        If sqlReader.Read AndAlso sqlReader.HasRows Then
            sqlReader.Close()
            Return True
        Else
            sqlReader.Close()
            Return False
        End If

    End Function
    ''' <summary>
    ''' Asks for confirmation, then deletes every row tied to the typed number from seven tables,
    ''' matching on the current calendar year rather than gLOBALI.Glob_AnnoCorrente.
    ''' </summary>
    Sub EliminaDomanda()
        If MsgBox("La domanda N° " & txtNumDomanda.Text.Trim & " verrà eliminata definitivamente. Proseguire con l'operazione?", _
                  MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Try
                Dim cmdCancella As OleDbCommand
                cmdCancella = New OleDbCommand
                cmdCancella.Connection = gLOBALI.Cn_Domande
                ' One parameter collection serves all seven statements: each CommandText has
                ' exactly three placeholders in patronato, office, number order, even though the
                ' column names differ from table to table.
                cmdCancella.Parameters.AddWithValue("?", gLOBALI.Glob_CodicePatronato)
                cmdCancella.Parameters.AddWithValue("?", gLOBALI.Glob_CodiceUfficio)
                cmdCancella.Parameters.AddWithValue("?", txtNumDomanda.Text.Trim)

                ' The statements run one by one; if one throws, the earlier deletions have already
                ' been executed and are not undone here, the later ones are skipped, and the error
                ' message is shown.
                cmdCancella.CommandText = "delete * from  dati_visita  where  Anno = " & DateTime.Now.Year.ToString & _
                    " and Cod_PatrAss = ?" & _
                    " and Cod_Ufficio = ?" & _
                    " and Num_Domanda = ? "
                cmdCancella.ExecuteNonQuery()

                cmdCancella.CommandText = "delete  * from  dati_dichiarazione  where  Anno = " & DateTime.Now.Year.ToString & _
                    " and Cod_PatrAss = ?" & _
                    " and Cod_Ufficio = ?" & _
                    " and Num_Domanda = ? "
                cmdCancella.ExecuteNonQuery()

                cmdCancella.CommandText = "delete  * from  dati_soggetto  where  Anno = " & DateTime.Now.Year.ToString & _
                    " and Cod_Patronato = ?" & _
                    " and Cod_Ufficio = ?" & _
                    " and Num_Pratica = ? "
                cmdCancella.ExecuteNonQuery()

                cmdCancella.CommandText = "delete  * from  dati_domanda  where  Anno = " & DateTime.Now.Year.ToString & _
                    " and Cod_PatrAss = ?" & _
                    " and Cod_Ufficio = ?" & _
                    " and Num_Domanda = ? "
                cmdCancella.ExecuteNonQuery()

                cmdCancella.CommandText = "delete  * from  Surroga_A  where  Anno = " & DateTime.Now.Year.ToString & _
                    " and Cod_Patronato = ?" & _
                    " and Cod_Ufficio = ?" & _
                    " and Numero_Domanda = ? "
                cmdCancella.ExecuteNonQuery()

                ' In Surroga_B and Dati_SoggettoSurroga the year is compared as a quoted text
                ' literal, unlike the unquoted number in the other tables.
                cmdCancella.CommandText = "delete  * from  Surroga_B  where  Anno = '" & DateTime.Now.Year.ToString & _
                    "' and Cod_Patronato = ?" & _
                    " and Cod_Ufficio = ?" & _
                    " and Numero_Pratica = ? "
                cmdCancella.ExecuteNonQuery()

                cmdCancella.CommandText = "delete  * from  Dati_SoggettoSurroga  where  Anno = '" & DateTime.Now.Year.ToString & _
                    "' and Cod_Patronato = ?" & _
                    " and Cod_Ufficio = ?" & _
                    " and Num_Domanda = ? "
                cmdCancella.ExecuteNonQuery()

                MsgBox("La domanda N° " & txtNumDomanda.Text.Trim & " è stata eliminata definitivamente.", MsgBoxStyle.Information)
            Catch ex As Exception
                MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Builds the request list from optional filters on number range, acquisition date and surname,
    ''' always restricted to the office in txtUfficio.
    ''' </summary>
    Private Sub btnCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerca.Click

        Dim cboCmd As OleDbDataAdapter
        Dim cboTable As DataTable
        Dim condiz As String
        Dim condiz_data As String
        Dim condiz_cogn As String
        ' Wide default bounds so that a date range with only one end filled still works, e.g. only
        ' "from 01/03/2024" gives 01/03/2024 to 31/12/2049.
        Dim aData As String = "31/12/2049"
        Dim daData As String = "01/01/1900"

        ' Removing the slashes detects a masked box that holds only separators; IsDate then
        ' rejects partial input, which keeps the default bound.
        If mskDataDa.Text.Trim.Replace("/", "") <> "" AndAlso IsDate(mskDataDa.Text.Trim) Then daData = mskDataDa.Text.Trim
        If mskDataA.Text.Trim.Replace("/", "") <> "" AndAlso IsDate(mskDataA.Text.Trim) Then aData = mskDataA.Text.Trim

        If chknumero.Checked Then
            condiz = " and ( d.Num_Domanda between  ? and ? ) "
        Else
            condiz = ""
        End If

        ' Dates are inlined as Jet #MM/dd/yyyy# literals; the escaped slash keeps "/" whatever the
        ' culture separator, e.g. 05/03/2024 read day-first becomes #03/05/2024#.
        If chkdata.Checked Then
            condiz_data = " and ( d.Data_Acquisizione between  #" & CDate(daData).ToString("MM\/dd\/yyyy") & "# and #" & CDate(aData).ToString("MM\/dd\/yyyy") & "# ) "
        Else
            condiz_data = ""
        End If

        If chkcognome.Checked Then
            condiz_cogn = " and ( cognome like ? )"
        Else
            condiz_cogn = ""
        End If

        ' The left join is filtered on s.Tipologia_soggetto = 'R0', so only requests with a
        ' matching R0 subject appear, one row per such subject.
        cboCmd = New OleDbDataAdapter("select d.Num_Domanda, s.cognome, s.Codice_Fiscale,d.Data_Acquisizione " & _
                                      " from dati_domanda d left join dati_soggetto s on d.anno = s.anno and d.cod_patrass = s.cod_patronato " & _
                                      "and s.cod_ufficio = d.cod_ufficio and s.num_pratica = d.num_domanda where s.Tipologia_soggetto = 'R0' " & _
                                      " and d.cod_ufficio = ?" & condiz & condiz_data & condiz_cogn, gLOBALI.Cn_Domande)

        ' Parameters are added in the order their placeholders appear: office, then number bounds,
        ' then surname; the date clause has none.
        cboCmd.SelectCommand.Parameters.AddWithValue("?", txtUfficio.Text.Trim)
        If chknumero.Checked Then
            cboCmd.SelectCommand.Parameters.AddWithValue("?", txtNumDa.Text.Trim)
            cboCmd.SelectCommand.Parameters.AddWithValue("?", txtNumA.Text.Trim)
        End If
        If chkcognome.Checked Then
            ' Surrounding "%" makes the surname filter a contains-match, e.g. "ross" matches
            ' "ROSSI" where the database compares case-insensitively.
            cboCmd.SelectCommand.Parameters.AddWithValue("?", "%" & txtcognome.Text.Trim & "%")
        End If

        cboTable = New DataTable

        cboCmd.Fill(cboTable)
        dgwDomande.DataSource = cboTable
        dgwDomande.Columns.Item(0).HeaderText = "Numero Domanda"
        dgwDomande.Columns.Item(1).HeaderText = "Cognome"
        dgwDomande.Columns.Item(2).HeaderText = "Codice Fiscale"
        dgwDomande.Columns.Item(3).HeaderText = "Data Acquisizione"

        cboCmd.Dispose()

    End Sub
    Private Sub FrmAcquisizioneMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim cboCmd As OleDbDataAdapter
        Dim cboTable As DataTable
        Dim sqlStr As String
        Dim str_Uffici As String
        Dim lstUffici As New List(Of String)
        Dim sqlReader As OleDbDataReader
        Dim sqlReader_Patronato As OleDbDataReader
        Dim cmdPatronato As OleDbCommand

        Dim i As Integer
        ' Stops if the connection check fails; an empty first command-line parameter ends the
        ' whole process through End.
        Try

            'Controllo la connessione prima di proseguire
            If CheckConnessione() = False Then
                MsgBox("Impossibile connettersi al DataBase!", MsgBoxStyle.Critical)
                Me.Close()
                Exit Sub
            End If

            'Se il primo parametro è vuoto, blocco
            If gLOBALI.Parametri IsNot Nothing AndAlso gLOBALI.Parametri(0).Trim = "" Then
                MsgBox("Il codice patronato non risulta impostato correttamente da riga di comando. La sessione di lavoro verrà terminata.", MsgBoxStyle.Critical)
                End
            End If

            'Elaboro in base alla riga di comando
            If gLOBALI.Parametri IsNot Nothing AndAlso UBound(gLOBALI.Parametri) >= 2 AndAlso gLOBALI.Parametri(2).Trim <> "" Then

                'Ho passato anche il numero domanda, verifico che esista e apro direttamente in modalità modifica
                gLOBALI.Glob_CodicePatronato = gLOBALI.Parametri(0)
                ' A request number in slot 2 means the caller wants that request directly, so the
                ' globals are filled from the command line and the current year.
                gLOBALI.Glob_CodiceUfficio = gLOBALI.Parametri(1)
                gLOBALI.Glob_NumeroDomanda = gLOBALI.Parametri(2)
                gLOBALI.Glob_AnnoCorrente = DateTime.Now.Year.ToString

                'Verifico che la domanda sia presente in archivio
                If Not DomandaEsistente() Then
                    MsgBox("I dati della domanda impostati da riga di comando non risultano essere presenti in archivio. La sessione di lavoro verrà terminata.", MsgBoxStyle.Critical)
                    End
                End If

                ' Opens the request for editing and closes this form without running the rest of
                ' the setup.
                gLOBALI.ModalitaFlusso = TipoModalitaFlusso.Variazione
                FrmAnagrafica.Show()
                Me.Close()

                Exit Sub

            Else
                'Disabilito le possibilità di inserimento, modifica, cancellazione
                btnIns.Enabled = False
                ' These buttons stay disabled until txtNumDomanda_TextChanged sees a non-blank
                ' number.
                btnVis.Enabled = False
                btnDel.Enabled = False

            End If

            'Se sono qui, devo inizializzare il form dal database o da linea di comando
            If gLOBALI.Parametri Is Nothing Then
                'Questo caso si verifica se non utilizzo la riga di comando. In tal caso recupero i dati dell'ultimo inserimento
                sqlReader = (New OleDbCommand("select top 1 * from dati_patronato order by data_acquisizione desc ", gLOBALI.Cn_Domande)).ExecuteReader
                ' Without command-line parameters, the office and patronato come from the most
                ' recently acquired dati_patronato row.
                If sqlReader.Read() AndAlso sqlReader.HasRows Then
                    txtUfficio.Text = CStr(sqlReader.Item("cod_ufficio"))
                    txtPatronato.Text = CStr(sqlReader.Item("cod_patronato"))
                    sqlReader.Close()
                Else
                    sqlReader.Close()
                    MsgBox("E' necessario impostare i dati dell'ufficio del Patronato per poter proseguire.", MsgBoxStyle.Information)
                    ' With no patronato data at all, the dialog is opened in first-entry mode
                    ' before the form continues.
                    FrmPatronato.PrimoInserimento = True
                    FrmPatronato.ShowDialog()
                End If
            End If

            'Se il primo parametro NON è vuoto, devo inizializzare il form su quel patronato.
            If gLOBALI.Parametri IsNot Nothing AndAlso UBound(gLOBALI.Parametri) > -1 AndAlso gLOBALI.Parametri(0) <> Nothing AndAlso gLOBALI.Parametri(0).ToString.Trim <> "" Then
                ' The patronato code passed on the command line is checked against the decoding
                ' database; if found, the field and the patronato menu are locked, otherwise the
                ' process ends.
                cmdPatronato = New OleDbCommand("select top 1 * from cod_patronato where codice = ? ", gLOBALI.Cn_Decod)
                cmdPatronato.Parameters.AddWithValue("?", gLOBALI.Parametri(0))
                sqlReader_Patronato = cmdPatronato.ExecuteReader
                If sqlReader_Patronato.Read() AndAlso sqlReader_Patronato.HasRows Then
                    txtPatronato.Text = CStr(sqlReader_Patronato.Item("codice"))
                    sqlReader_Patronato.Close()
                    'Disabilito la modifica del campo
                    txtPatronato.Enabled = False
                    mnuInsPatronato.Enabled = False
                Else
                    sqlReader_Patronato.Close()
                    txtPatronato.Enabled = True
                    MsgBox("Il codice patronato impostato da riga di comando non risulta essere presente in archivio. La sessione di lavoro verrà terminata.", MsgBoxStyle.Information)
                    End
                End If
            End If

            'A questo punto il pattronato è stato sicuramente individuato. Provo ora a verificare se è stato selezionato un ufficio
            'e, di conseguenza, creo i filtri per la select.

            str_Uffici = ""

            'In 0 e 1 ho patronato e ufficio
            If gLOBALI.Parametri IsNot Nothing AndAlso UBound(gLOBALI.Parametri) > 2 Then
                ' Extra offices start at slot 3; slot 2 is known to be blank here because a filled
                ' slot 2 already returned above.
                For i = 3 To UBound(gLOBALI.Parametri)
                    If gLOBALI.Parametri(i).Trim <> "" Then
                        str_Uffici = str_Uffici & "?,"
                        lstUffici.Add(gLOBALI.Parametri(i))
                    End If
                Next
            End If

            ' The office in slot 1 goes last, so lstUffici and the placeholders stay in the same
            ' order, e.g. {"P","U1","","U2","U3"} gives "?,?,?" bound to U2, U3, U1.
            If gLOBALI.Parametri IsNot Nothing AndAlso UBound(gLOBALI.Parametri) >= 1 Then
                If gLOBALI.Parametri(1) <> Nothing AndAlso gLOBALI.Parametri(1).ToString.Trim <> "" Then
                    str_Uffici = str_Uffici & "?"
                    lstUffici.Add(gLOBALI.Parametri(1))
                End If
            End If

            sqlStr = ""

            If str_Uffici = "" Then
                sqlStr = "select * from dati_patronato "
            Else
                ' When slot 1 is blank the list ends with a comma, e.g. "?,?," becomes "?,?"
                ' before it goes into the IN clause.
                If str_Uffici.Substring(str_Uffici.Length - 1, 1) = "," Then str_Uffici = str_Uffici.Remove(str_Uffici.Length - 1, 1)
                sqlStr = "select * from dati_patronato where cod_ufficio in (" & str_Uffici & ")"
            End If

            cboCmd = New OleDbDataAdapter(sqlStr, gLOBALI.Cn_Domande)
            For Each valoreUfficio As String In lstUffici
                cboCmd.SelectCommand.Parameters.AddWithValue("?", valoreUfficio)
            Next

            cboTable = New DataTable
            cboCmd.Fill(cboTable)

            cboUfficio.DataSource = cboTable
            cboUfficio.ValueMember = "cod_ufficio"
            cboUfficio.DisplayMember = "cod_ufficio"

            cboCmd.Dispose()

            ' Clearing the selection makes InitForm's selection of the last row a real change, so
            ' SelectedIndexChanged fires and copies the office into txtUfficio even with a single
            ' row.
            cboUfficio.SelectedIndex = -1

            Call InitForm()

            If gLOBALI.Parametri IsNot Nothing Then
                ' A command-line session gets a shorter grid and no control box, so the form can
                ' only be left through its own buttons.
                dgwDomande.Height = 102
                Me.ControlBox = False
            Else
                dgwDomande.Height = 140
                Me.ControlBox = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' Shows the office combo when offices were loaded, otherwise the plain text box, resets all
    ''' search filters and marks the mandatory fields.
    ''' </summary>
    Sub InitForm()

        If cboUfficio.Items.Count > 0 Then
            cboUfficio.Visible = True
            txtUfficio.Visible = False
            ' Selecting the last row raises cboUfficio_SelectedIndexChanged, which is how
            ' txtUfficio gets its value.
            cboUfficio.SelectedIndex = cboUfficio.Items.Count - 1
        Else
            cboUfficio.Visible = False
            txtUfficio.Visible = True
        End If


        chkdata.Checked = False
        gbxData.Enabled = False
        chknumero.Checked = False
        gbxNumero.Enabled = False
        chkcognome.Checked = False
        gbxCognome.Enabled = False

        txtPatronato.Enabled = False
        txtUfficio.Enabled = False

        txtNumDomanda.BackColor = gLOBALI.Obbligatorio
        cboUfficio.BackColor = gLOBALI.Obbligatorio

    End Sub
    ''' <summary>
    ''' Double-clicking the number box opens the newest request of the current year for the shown
    ''' patronato and office, ordered by Data_Acquisizione; if none exists, nothing happens.
    ''' </summary>
    Private Sub txtNumDomanda_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumDomanda.DoubleClick
        Dim cboReader As OleDbDataReader
        Dim cmdUltima As OleDbCommand

        cmdUltima = New OleDbCommand("select top 1 Num_Domanda from dati_domanda where anno = " & _
                                      DateTime.Now.Year.ToString & " and cod_patrass = ? " & _
                                      "  and cod_ufficio = ? order by Data_Acquisizione desc ", gLOBALI.Cn_Domande)
        cmdUltima.Parameters.AddWithValue("?", txtPatronato.Text)
        cmdUltima.Parameters.AddWithValue("?", txtUfficio.Text)
        cboReader = cmdUltima.ExecuteReader

        If cboReader.Read() AndAlso cboReader.HasRows Then
            UltimaDomanda = CStr(cboReader.Item(0))
        Else
            UltimaDomanda = ""
        End If

        cboReader.Close()

        If UltimaDomanda <> "" Then
            gLOBALI.Glob_AnnoCorrente = DateTime.Now.Year.ToString
            gLOBALI.Glob_CodicePatronato = txtPatronato.Text
            gLOBALI.Glob_CodiceUfficio = txtUfficio.Text
            gLOBALI.Glob_NumeroDomanda = UltimaDomanda
            gLOBALI.ModalitaFlusso = TipoModalitaFlusso.Variazione
            FrmAnagrafica.Show()
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Enter on a non-blank number behaves like the insert/modify button.
    ''' </summary>
    Private Sub txtNumDomanda_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNumDomanda.KeyDown
        If txtNumDomanda.Text.Trim <> "" And (e.KeyCode = Keys.Enter) Then
            btnIns_Click(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' The three action buttons are usable only while the number box holds non-blank text.
    ''' </summary>
    Private Sub txtNumDomanda_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumDomanda.TextChanged
        If txtNumDomanda.Text.Trim <> "" Then
            btnIns.Enabled = True
            btnDel.Enabled = True
            btnVis.Enabled = True
        Else
            btnIns.Enabled = False
            btnDel.Enabled = False
            btnVis.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Exports the request whose number is in txtFile after checking that it exists, then
    ''' optionally runs the external checking program on the produced file.
    ''' </summary>
    Private Sub btnOkFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkFile.Click

        Dim filePath As String

        gLOBALI.Glob_AnnoCorrente = System.DateTime.Now.Year.ToString
        gLOBALI.Glob_CodicePatronato = txtPatronato.Text
        gLOBALI.Glob_CodiceUfficio = txtUfficio.Text
        gLOBALI.Glob_NumeroDomanda = txtFile.Text.Trim()

        If Not DomandaEsistente() Then
            MsgBox("Domanda inesistente", MsgBoxStyle.Information)
        Else
            Call CreaXML.CreaFileDomanda(gLOBALI.Glob_AnnoCorrente, gLOBALI.Glob_CodicePatronato, gLOBALI.Glob_CodiceUfficio, _
                                   gLOBALI.Glob_NumeroDomanda, gLOBALI.path_ArchivioFile, filePath)
            If MsgBox("Si vuole procedere al controllo del file appena generato?", vbYesNo) = vbYes Then
                If File.Exists(gLOBALI.path_ControlloFile) Then
                    ' The file path is wrapped in Chr(34) quotes so paths with spaces stay one
                    ' argument; the final True makes Shell wait until the checker exits.
                    Shell(gLOBALI.path_ControlloFile & " " & Chr(34) & filePath & Chr(34), AppWinStyle.NormalFocus, True)
                Else
                    MsgBox("Inpossibile trovare il file. Verificare nel pannello di configurazione che il percorso del programma di controllo sia corretto.", MsgBoxStyle.Critical)
                End If
            Else
                MsgBox("Sessione terminata con successo.")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same grid query as btnCerca without filters, limited to requests whose flag_controllata is
    ''' '1'.
    ''' </summary>
    Private Sub btnVisualizzaFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizzaFile.Click


        Dim cboCmd As OleDbDataAdapter
        Dim cboTable As DataTable


        cboCmd = New OleDbDataAdapter("select d.Num_Domanda, s.cognome, s.Codice_Fiscale,d.Data_Acquisizione " & _
                                      " from dati_domanda d left join dati_soggetto s on d.anno = s.anno and d.cod_patrass = s.cod_patronato " & _
                                      "and s.cod_ufficio = d.cod_ufficio and s.num_pratica = d.num_domanda where d.flag_controllata = '1' and s.Tipologia_soggetto = 'R0' " & _
                                      " and d.cod_ufficio = ?", gLOBALI.Cn_Domande)
        cboCmd.SelectCommand.Parameters.AddWithValue("?", txtUfficio.Text.Trim)

        cboTable = New DataTable

        cboCmd.Fill(cboTable)
        dgwDomande.DataSource = cboTable
        dgwDomande.Columns.Item(0).HeaderText = "Numero Domanda"
        dgwDomande.Columns.Item(1).HeaderText = "Cognome"
        dgwDomande.Columns.Item(2).HeaderText = "Codice Fiscale"
        dgwDomande.Columns.Item(3).HeaderText = "Data Acquisizione"

        cboCmd.Dispose()

    End Sub
    Private Sub dgwDomande_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgwDomande.CellContentClick

    End Sub
    Private Sub VersioneToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersioneToolStripMenuItem1.Click
        FrmAbout.ShowDialog()
    End Sub
    ''' <summary>
    ''' A cleared selection (-1) leaves txtUfficio unchanged, so the queries keep using the last
    ''' chosen office.
    ''' </summary>
    Private Sub cboUfficio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUfficio.SelectedIndexChanged
        If cboUfficio.SelectedIndex <> -1 Then
            txtUfficio.Text = cboUfficio.Text
        End If
    End Sub
    ''' <summary>
    ''' Opens the typed number in edit mode without calling DomandaEsistente, unlike btnVis and
    ''' btnDel.
    ''' </summary>
    Private Sub btnIns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIns.Click
        gLOBALI.Glob_AnnoCorrente = System.DateTime.Now.Year.ToString
        gLOBALI.Glob_CodicePatronato = txtPatronato.Text
        gLOBALI.Glob_CodiceUfficio = txtUfficio.Text
        gLOBALI.Glob_NumeroDomanda = txtNumDomanda.Text.Trim
        gLOBALI.ModalitaFlusso = TipoModalitaFlusso.Variazione
        FrmAnagrafica.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the request read-only, but only after confirming it exists for the current year.
    ''' </summary>
    Private Sub btnVis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVis.Click
        gLOBALI.Glob_AnnoCorrente = System.DateTime.Now.Year.ToString
        gLOBALI.Glob_CodicePatronato = txtPatronato.Text
        gLOBALI.Glob_CodiceUfficio = txtUfficio.Text
        gLOBALI.Glob_NumeroDomanda = txtNumDomanda.Text.Trim

        If Not DomandaEsistente() Then
            MsgBox("Domanda inesistente", MsgBoxStyle.Information)
        Else
            gLOBALI.ModalitaFlusso = TipoModalitaFlusso.Consultazione
            FrmAnagrafica.Show()
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Deletion runs only for a request that exists for the current year; EliminaDomanda then asks
    ''' for confirmation.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        gLOBALI.Glob_AnnoCorrente = System.DateTime.Now.Year.ToString
        gLOBALI.Glob_CodicePatronato = txtPatronato.Text
        gLOBALI.Glob_CodiceUfficio = txtUfficio.Text
        gLOBALI.Glob_NumeroDomanda = txtNumDomanda.Text.Trim

        If Not DomandaEsistente() Then
            MsgBox("Domanda inesistente", MsgBoxStyle.Information)
        Else
            Call EliminaDomanda()
        End If

    End Sub
    ''' <summary>
    ''' Closes both shared connections and ends the process, not just this form.
    ''' </summary>
    Private Sub btEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEsci.Click

        gLOBALI.Cn_Decod.Close()
        gLOBALI.Cn_Domande.Close()
        End

    End Sub

    ''' <summary>
    ''' Opens the selected grid row for editing, taking the year from the row instead of the current
    ''' year, so requests from earlier years can be reached.
    ''' </summary>
    Private Sub mnuModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModifica.Click

        Dim riga As DataGridViewRow


        ' MultiSelect is off, so this loop runs at most once. With no row selected, nothing is
        ' opened.
        If dgwDomande.SelectedRows.Count = 0 Then Exit Sub
        For Each riga In dgwDomande.SelectedRows
            ' Cells(3) is the acquisition date as text and characters 6 to 9 give the year, e.g.
            ' "15/03/2024 10:20:00" yields "2024"; this relies on a day/month/year text form.
            gLOBALI.Glob_AnnoCorrente = riga.Cells(3).Value.ToString.Substring(6, 4)
            gLOBALI.Glob_NumeroDomanda = riga.Cells(0).Value.ToString
            Me.WindowState = FormWindowState.Minimized
        Next

        gLOBALI.Glob_CodicePatronato = txtPatronato.Text
        gLOBALI.Glob_CodiceUfficio = txtUfficio.Text
        gLOBALI.ModalitaFlusso = TipoModalitaFlusso.Variazione
        FrmAnagrafica.Show()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Same as mnuModifica_Click, but opens the selected row read-only.
    ''' </summary>
    Private Sub MnuVisualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuVisualizza.Click

        Dim Riga As DataGridViewRow

        If dgwDomande.SelectedRows.Count = 0 Then Exit Sub
        For Each Riga In dgwDomande.SelectedRows
            gLOBALI.Glob_AnnoCorrente = Riga.Cells(3).Value.ToString.Substring(6, 4)
            gLOBALI.Glob_NumeroDomanda = Riga.Cells(0).Value.ToString
            Me.WindowState = FormWindowState.Minimized
        Next

        gLOBALI.Glob_CodicePatronato = txtPatronato.Text
        gLOBALI.Glob_CodiceUfficio = txtUfficio.Text
        gLOBALI.ModalitaFlusso = TipoModalitaFlusso.Consultazione
        FrmAnagrafica.Show()
        Me.Close()

    End Sub
    ''' <summary>
    ''' Double-click opens the selected row for editing, like mnuModifica_Click.
    ''' </summary>
    Private Sub dgwDomande_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgwDomande.DoubleClick
        Dim riga As DataGridViewRow

        If dgwDomande.SelectedRows.Count = 0 Then Exit Sub
        For Each riga In dgwDomande.SelectedRows
            gLOBALI.Glob_AnnoCorrente = riga.Cells(3).Value.ToString.Substring(6, 4)
            gLOBALI.Glob_NumeroDomanda = riga.Cells(0).Value.ToString
            Me.WindowState = FormWindowState.Minimized
        Next
        gLOBALI.Glob_CodicePatronato = txtPatronato.Text
        gLOBALI.Glob_CodiceUfficio = txtUfficio.Text
        gLOBALI.ModalitaFlusso = TipoModalitaFlusso.Variazione
        FrmAnagrafica.Show()
        ' Close is posted through BeginInvoke, so it runs after this grid mouse handler has
        ' returned instead of disposing the form while the handler is still running.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
    End Sub
End Class
