Imports System.Data.OleDb

''' <summary>
''' First certificate screen: the patient (Cert_Soggetto) and the certifying doctor (Cert_Medico).
''' Salva writes both and, for a new certificate, the Cert_Certificato row whose id goes into
''' Glob_NumeroCertificato; Avanti then opens the certificate data.
''' </summary>
Public Class FrmCert_Anagrafica

    ' OleDb binds parameters by position, so the values follow the order of the ? placeholders.
    Private Function NuovoComando(ByVal sql As String, ByVal ParamArray valori() As Object) As OleDbCommand
        Dim cmd As New OleDbCommand(sql, Cn_Domande)
        For Each valore As Object In valori
            cmd.Parameters.AddWithValue("?", getValue(valore, Nothing))
        Next
        Return cmd
    End Function

    Private Sub FrmCert_Anagrafica_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitForm()
        ' A certificate already created (modify, view, or back from the next screen) is reloaded.
        If Glob_NumeroCertificato <> "" Then
            CaricaDati()
            btnNext.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Mode 1 is read-only: the data groups and Salva are disabled, only Avanti and Annulla work.
    ''' </summary>
    Sub InitForm()
        Select Case ModalitaFlusso
            Case TipoModalitaFlusso.Variazione
                txtCodiceFiscaleSog.BackColor = Obbligatorio
                txtCognomeSog.BackColor = Obbligatorio
                txtNomeSog.BackColor = Obbligatorio
                txtCodiceFiscaleMed.BackColor = Obbligatorio
                txtCognomeMed.BackColor = Obbligatorio
                txtNomeMed.BackColor = Obbligatorio
                gbxSoggetto.Enabled = True
                gbxMedico.Enabled = True
                btnSalva.Enabled = True
            Case TipoModalitaFlusso.Consultazione
                gbxSoggetto.Enabled = False
                gbxMedico.Enabled = False
                btnSalva.Enabled = False
        End Select
    End Sub

    Sub CaricaDati()
        Dim CFMedico As String = ""
        Dim CFSoggetto As String = ""
        ' Columns 1 and 2 of Cert_Certificato are the doctor's and the patient's tax codes, as
        ' CreaXML.GeneraXMLCertMed reads them.
        Dim Dr As OleDbDataReader = NuovoComando("select * from Cert_Certificato where IdCertificato = ?", CInt(Glob_NumeroCertificato)).ExecuteReader
        If Dr.Read Then
            CFMedico = Dr(1).ToString
            CFSoggetto = Dr(2).ToString
        End If
        Dr.Close()

        Dr = NuovoComando("select * from Cert_Soggetto where CodiceFiscale = ?", CFSoggetto).ExecuteReader
        If Dr.Read Then
            txtCodiceFiscaleSog.Text = Dr("CodiceFiscale").ToString
            txtNomeSog.Text = Dr("Nome").ToString
            txtCognomeSog.Text = Dr("Cognome").ToString
            txtSesso.Text = Dr("Sesso").ToString
            If Not IsDBNull(Dr("DataNascita")) Then txtDataNascita.Text = CDate(Dr("DataNascita")).ToString("dd/MM/yyyy")
            txtLuogoNascita.Text = Dr("LuogoNascita").ToString
            txtIndirizzoSog.Text = Dr("Indirizzo").ToString
        End If
        Dr.Close()

        Dr = NuovoComando("select * from Cert_Medico where CodiceFiscale = ?", CFMedico).ExecuteReader
        If Dr.Read Then
            txtCodiceFiscaleMed.Text = Dr("CodiceFiscale").ToString
            txtNomeMed.Text = Dr("Nome").ToString
            txtCognomeMed.Text = Dr("Cognome").ToString
            txtIndirizzoMed.Text = Dr("Indirizzo").ToString
            txtTelefonoMed.Text = Dr("Telefono").ToString
        End If
        Dr.Close()
    End Sub

    ''' <summary>
    ''' Each person needs a valid tax code that agrees with the surname and name, which take no
    ''' digits or accented letters. The first fault is shown and stops the save.
    ''' </summary>
    Public Function CheckForm() As Boolean
        If Not CheckPersona("del paziente", txtCodiceFiscaleSog.Text, txtCognomeSog.Text, txtNomeSog.Text) Then Return False
        If Not CheckPersona("del medico", txtCodiceFiscaleMed.Text, txtCognomeMed.Text, txtNomeMed.Text) Then Return False
        Return True
    End Function

    Private Function CheckPersona(ByVal Chi As String, ByVal CodiceFiscale As String, ByVal Cognome As String, ByVal Nome As String) As Boolean
        Dim Messaggio As String = ""
        If Not CodiceFiscaleUtil.checkCodiceFiscale(CodiceFiscale.Trim.ToUpper) Then
            MsgBox("Il codice fiscale " & Chi & " non risulta corretto.", MsgBoxStyle.Exclamation)
            Return False
        End If
        If Cognome.Trim = "" Or Nome.Trim = "" Or Not CheckStringa(Cognome) Or Not CheckStringa(Nome) Then
            MsgBox("Indicare correttamente cognome e nome " & Chi & ".", MsgBoxStyle.Exclamation)
            Return False
        End If
        If Not ControllaCognomeNome(Cognome, Nome, CodiceFiscale, Messaggio) Then
            MsgBox(Messaggio & " (" & Chi.Substring(4) & ")", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        If Not CheckForm() Then Exit Sub

        Dim CFSog As String = txtCodiceFiscaleSog.Text.Trim.ToUpper
        Dim CFMed As String = txtCodiceFiscaleMed.Text.Trim.ToUpper
        ' Birth date and place come from the patient's tax code; a code whose place is unknown is
        ' refused by getDatiNascita with its own message.
        Dim Nascita As DatiNascita = CodiceFiscaleUtil.getDatiNascita(CFSog)
        If Nascita Is Nothing Then Exit Sub
        ' getDatiNascita gives the year as 19YY. As in FrmAnagrafica, it is taken as 20YY when
        ' that does not pass this year.
        If Nascita.Data.Year + 100 <= Date.Now.Year Then Nascita.Data = Nascita.Data.AddYears(100)
        ' The day of birth is raised by 40 for women, as FrmAnagrafica reads it.
        txtSesso.Text = If(CInt(CodiceFiscaleUtil.DecodificaOmocodia(CFSog.Substring(9, 2))) > 31, "F", "M")
        txtDataNascita.Text = Nascita.Data.ToString("dd/MM/yyyy")
        txtLuogoNascita.Text = Nascita.Comune

        Try
            If NuovoComando("select count(*) from Cert_Soggetto where CodiceFiscale = ?", CFSog).ExecuteScalar = 0 Then
                NuovoComando("insert into Cert_Soggetto (Nome, Cognome, Sesso, DataNascita, LuogoNascita, Indirizzo, CodiceFiscale) values (?, ?, ?, ?, ?, ?, ?)", _
                             txtNomeSog.Text, txtCognomeSog.Text, txtSesso.Text, Nascita.Data, txtLuogoNascita.Text, txtIndirizzoSog.Text, CFSog).ExecuteNonQuery()
            Else
                NuovoComando("update Cert_Soggetto set Nome = ?, Cognome = ?, Sesso = ?, DataNascita = ?, LuogoNascita = ?, Indirizzo = ? where CodiceFiscale = ?", _
                             txtNomeSog.Text, txtCognomeSog.Text, txtSesso.Text, Nascita.Data, txtLuogoNascita.Text, txtIndirizzoSog.Text, CFSog).ExecuteNonQuery()
            End If

            If NuovoComando("select count(*) from Cert_Medico where CodiceFiscale = ?", CFMed).ExecuteScalar = 0 Then
                NuovoComando("insert into Cert_Medico (Nome, Cognome, Indirizzo, Telefono, CodiceFiscale) values (?, ?, ?, ?, ?)", _
                             txtNomeMed.Text, txtCognomeMed.Text, txtIndirizzoMed.Text, txtTelefonoMed.Text, CFMed).ExecuteNonQuery()
            Else
                NuovoComando("update Cert_Medico set Nome = ?, Cognome = ?, Indirizzo = ?, Telefono = ? where CodiceFiscale = ?", _
                             txtNomeMed.Text, txtCognomeMed.Text, txtIndirizzoMed.Text, txtTelefonoMed.Text, CFMed).ExecuteNonQuery()
            End If

            If Glob_NumeroCertificato = "" Then
                ' Ids are max + 1, as elsewhere in the program.
                Dim Massimo As Object = NuovoComando("select max(IdCertificato) from Cert_Certificato").ExecuteScalar
                Dim Id As Integer = If(IsDBNull(Massimo), 0, CInt(Massimo)) + 1
                NuovoComando("insert into Cert_Certificato (IdCertificato, CodiceFiscaleMed, CodiceFiscaleSog, CognomeMed, CognomeSog, IsIntrasportabilita) values (?, ?, ?, ?, ?, ?)", _
                             Id, CFMed, CFSog, txtCognomeMed.Text, txtCognomeSog.Text, Glob_Intrasportabilità).ExecuteNonQuery()
                Glob_NumeroCertificato = Id.ToString
            Else
                NuovoComando("update Cert_Certificato set CodiceFiscaleMed = ?, CodiceFiscaleSog = ?, CognomeMed = ?, CognomeSog = ? where IdCertificato = ?", _
                             CFMed, CFSog, txtCognomeMed.Text, txtCognomeSog.Text, CInt(Glob_NumeroCertificato)).ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox("ERRORE: " & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        MsgBox("Dati anagrafici correttamente salvati", MsgBoxStyle.Information)
        btnNext.Enabled = True
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        FrmCert_Certificato.Show()
        Me.Close()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()
        FrmCert_AcquisizioneMain.WindowState = FormWindowState.Normal
    End Sub

End Class
