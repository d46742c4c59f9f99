''' <summary>
''' Holds shared application state: two Jet OLE DB connections, file paths, identifier strings,
''' flags and background colours, plus a few helpers used by the forms. CheckConnessione opens the
''' two connections from path_MdbDecodifica and path_MdbDomande, so those paths must be assigned
''' before it is first called. CheckStringa and ControllaCognomeNome validate typed input: the first
''' filters characters with a regular expression, the second checks that surname and name yield the
''' first six characters of an Italian codice fiscale. FormClear empties the direct text, masked and
''' combo boxes of a container.
''' </summary>
Module gLOBALI

    Public Enum TipoModalitaFlusso
        Variazione = 0
        Consultazione = 1
        ProgDB1 = 1
    End Enum

    Public ModalitaFlusso As TipoModalitaFlusso = TipoModalitaFlusso.Variazione

    ''' <summary>
    ''' Both connections start without a connection string; CheckConnessione fills it in, opens them
    ''' and leaves them open.
    ''' </summary>
    Public Cn_Domande As New OleDb.OleDbConnection
    Public Cn_Decod As New OleDb.OleDbConnection
    Public Parametri() As String

    Public path_ControlloFile As String = ""
    Public path_ArchivioFile As String = ""
    Public path_Riallineamento As String = ""
    Public path_MdbDomande As String = ""
    Public path_MdbDecodifica As String = ""
    Public path_ArchivioCertificati As String = ""

    Public Glob_CodiceUfficio As String = ""
    Public Glob_CodiceSede As String = ""
    Public Glob_CodicePatronato As String = ""
    Public Glob_NumeroDomanda As String = ""
    Public Glob_NumeroCertificato As String = ""
    ''' <summary>
    ''' Evaluated once, when the module is first initialized, so it keeps the start-up year if the
    ''' program runs past year end.
    ''' </summary>
    Public Glob_AnnoCorrente As String = Date.Now.Year.ToString
    Public Glob_Modifica As Boolean = False
    Public Glob_CertPatronato As Integer = 4
    Public Glob_Intrasportabilità As Boolean = False
    Public Glob_CodiceAslRomaA As String = "120101"
    Public Glob_Deambulazione As Boolean = False
    Public Glob_Assistenza As Boolean = False

    Public Disabilitato As System.Drawing.Color = Drawing.Color.LightGray
    Public Obbligatorio As System.Drawing.Color = Drawing.Color.Khaki
    Public Facoltativo As System.Drawing.Color = Drawing.Color.White

    Public AnagraficaMail As String = ""
    Public PrestazioneBraille As String = ""

    Public Accertamento_MailBraille As String = ""
    Public Accertamento_CheckBraille As Boolean = False
    Public CollocMirato_MailBraille As String = ""
    Public CollocMirato_CheckBraille As Boolean = False
    Public Rived_MailBraille As String = ""
    Public Rived_CheckBraille As Boolean = False


    Public Glob_idSurr As Integer
    Public Glob_TipoCertificato As Integer
    Public Glob_CodiceFiscaleSoggetto As String
    Public Glob_CognomeSoggetto As String
    Public Glob_NumDom As String
    Public Glob_DataAcquisizione As Date
    Public DataNascita As Date

    ''' <summary>
    ''' Returns True when the string holds only word characters, whitespace and apostrophes, minus
    ''' the listed accented vowels, digits unless AmmettiNumero is True, and the pipe sign. For
    ''' example, "D'Amico" passes, "Niccolò" fails, and "Rossi2" fails unless AmmettiNumero is True.
    ''' </summary>
    Function CheckStringa(ByVal Stringa As String, Optional ByVal AmmettiNumero As Boolean = False) As Boolean

        Select Case AmmettiNumero
            Case False
                Dim RgxCheck As New System.Text.RegularExpressions.Regex("[à|è|é|ò|ù|ì|0-9]|[^\w|\s|\']")
                CheckStringa = Not RgxCheck.Match(Stringa).Success
            Case True
                Dim RgxCheck As New System.Text.RegularExpressions.Regex("[à|è|é|ò|ù|ì]|[^\w|\s|\']")
                CheckStringa = Not RgxCheck.Match(Stringa).Success
        End Select

    End Function

    Public Sub FormClear(ByVal Contenitore As Windows.Forms.Control)
        ' Only direct children are visited, so controls inside nested panels or group boxes keep
        ' their values.
        For Each Controllo As Windows.Forms.Control In Contenitore.Controls
            If (TypeOf Controllo Is Windows.Forms.TextBox) Then
                Controllo.Text = ""
            End If
            If (TypeOf Controllo Is Windows.Forms.ComboBox) Then
                DirectCast(Controllo, Windows.Forms.ComboBox).SelectedIndex = -1
            End If
            ' MaskedTextBox does not derive from TextBox, so it needs its own check.
            If (TypeOf Controllo Is Windows.Forms.MaskedTextBox) Then
                Controllo.Text = ""
            End If
        Next
    End Sub

    Public Function CheckConnessione() As Boolean
        Try
            ' ConnectionString can only be changed while the connection is closed, so it is set
            ' inside this check; an already open connection is reused as is.
            If Cn_Decod.State = ConnectionState.Closed Then
                Cn_Decod.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + path_MdbDecodifica
                Cn_Decod.Open()
            End If
            If Cn_Domande.State = ConnectionState.Closed Then
                Cn_Domande.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + path_MdbDomande
                Cn_Domande.Open()
            End If
            Return True
        Catch ex As Exception
            ' Any failure returns False; if only the second open fails, Cn_Decod stays open.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when both three-letter groups match; otherwise it returns False with
    ''' Messaggio set. Only the first six characters of the fiscal code are compared.
    ''' </summary>
    Public Function ControllaCognomeNome(ByVal Cognome As String, ByVal Nome As String, ByVal CodiceFisc As String, ByRef Messaggio As String) As Boolean
        Dim C As String
        Dim V As String
        Dim Lettera As String
        Dim i As Integer

        Cognome = UCase(Trim(Cognome))
        Nome = UCase(Trim(Nome))
        CodiceFisc = UCase(Trim(CodiceFisc))

        ' Exit Function leaves the default result False.
        If Len(Cognome) = 0 Or Len(Nome) = 0 Or Len(CodiceFisc) < 6 Then
            Messaggio = "Dati incompleti."
            Exit Function
        End If

        ' CONTROLLO COGNOME E CODICE FISCALE
        For i = 1 To Len(Cognome)
            ' Letters outside the two lists, such as spaces, apostrophes or accented vowels, are
            ' skipped.
            Lettera = Mid$(Cognome, i, 1)
            If InStr(1, "AEIOU", Lettera, vbTextCompare) > 0 Then
                V = V & Lettera
            ElseIf InStr(1, "BCDFGHJKLMNPQRSTVWXYZ", Lettera, vbTextCompare) > 0 Then
                C = C & Lettera
            End If
            If Len(C) = 3 Then
                Exit For
            End If
        Next
        If Len(C) < 3 Then
            ' Vowels fill the gap after the consonants. For "FO" this gives "F" plus "O", and the
            ' padding below turns it into "FOX".
            C = C & Left(V, 3 - Len(C))
        End If
        If Len(C) < 3 Then
            C = (C & "XXX").Substring(0, 3)
        End If

        If C <> Left$(CodiceFisc, 3) Then
            Messaggio = "Incongruenza tra il cognome ed il codice fiscale."
            Exit Function
        End If

        ' CONTROLLO NOME E CODICE FISCALE
        V = ""
        C = ""
        For i = 1 To Len(Nome)
            Lettera = Mid$(Nome, i, 1)
            If InStr(1, "AEIOU", Lettera, vbTextCompare) > 0 Then
                V = V & Lettera
            ElseIf InStr(1, "BCDFGHJKLMNPQRSTVWXYZ", Lettera, vbTextCompare) > 0 Then
                C = C & Lettera
            End If
            If Len(C) = 4 Then
                Exit For
            End If
        Next
        If Len(C) = 4 Then
            ' With four or more consonants the first, third and fourth are used. For "GIANFRANCO"
            ' the loop stops at G, N, F, R, giving "GFR".
            C = Left$(C, 1) & Mid$(C, 3, 2)
        ElseIf Len(C) <> 3 Then
            ' Fewer than three consonants: they are followed by vowels and then X. For "LUCA" this
            ' gives "LCU".
            C = Left$(C & V, 3)
            If Len(C) < 3 Then
                C = Left$(C & "XXX", 3)
            End If
        End If

        'controllo il codice fiscale
        If C <> Mid$(CodiceFisc, 4, 3) Then
            'codice fiscale non corrispondente
            Messaggio = "Incongruenza tra il nome ed il codice fiscale."
            Exit Function
        End If
        Return True

    End Function


End Module
