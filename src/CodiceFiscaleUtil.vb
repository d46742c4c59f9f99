' Validates a 16-character Italian fiscal code by its check letter and reads the birth date and
' birthplace out of it. getDatiNascita drives the flow: it checks the code with
' checkCodiceFiscale, reloads the shared listaComuni table through loadComuni, looks up the
' four-character place code, and turns the five date characters into a date with getDataNascita.
' DecodificaOmocodia and GestisciOmocod map substitution letters back to digits wherever a digit
' is expected. Input errors reach the user as message boxes, while database and date-building
' failures propagate as exceptions. Comune holds one place row as loaded from the database.
Imports RichiestaInvalidita.gLOBALI

Public Class CodiceFiscaleUtil

    ''' <summary>
    ''' Keyed by place code as read from the database, with Comune values; each loadComuni call
    ''' replaces it wholesale, so it holds only the table chosen for the most recent code.
    ''' </summary>
    Private Shared listaComuni As Hashtable

    ''' <summary>
    ''' Needs a code of at least 12 characters and relies on the query's column order, with column 4
    ''' serving as the key.
    ''' </summary>
    Private Shared Sub loadComuni(ByVal codicefiscale As String)
        listaComuni = New Hashtable()
        Dim dataReader As OleDb.OleDbDataReader = Nothing
        Dim Command As New OleDb.OleDbCommand
        Dim Cn As New SqlClient.SqlConnection
        Command.Connection = Cn_Decod
        ' Character 11, the first of the place code, picks the table: Z selects the
        ' foreign-country table, any other character the Italian one; both queries alias their
        ' columns the same way so one reader loop fits either.
        If codicefiscale.Substring(11, 1).ToUpper <> "Z" Then
            Command.CommandText = " SELECT Comune, siglaprovincia as Provincia, '' as Cap, '' as CodiceIstat, codice as CodiceCatastale FROM cod_fisco_comuni where codice is not null Order by codice"
        ElseIf codicefiscale.Substring(11, 1).ToUpper = "Z" Then
            Command.CommandText = " SELECT descrizione, provincia as Provincia, '' as Cap, '' as CodiceIstat, codice as CodiceCatastale FROM Cod_Fisco_Esteri where codice is not null Order by codice"
        End If
        Try
            dataReader = Command.ExecuteReader
            While dataReader.Read
                Dim comune As String
                Dim cap As String
                Dim CodiceCatastale As String
                Dim CodiceIstat As String
                Dim Provincia As String
                ' Each nullable column maps to Nothing; Cap and CodiceIstat come from empty
                ' literals in both queries.
                If Not dataReader.IsDBNull(0) Then
                    comune = dataReader.GetString(0)
                Else
                    comune = Nothing
                End If
                If Not dataReader.IsDBNull(1) Then
                    Provincia = dataReader.GetString(1)
                Else
                    Provincia = Nothing
                End If
                If Not dataReader.IsDBNull(2) Then
                    cap = dataReader.GetString(2)
                Else
                    cap = Nothing
                End If
                If Not dataReader.IsDBNull(3) Then
                    CodiceIstat = dataReader.GetString(3)
                Else
                    CodiceIstat = Nothing
                End If
                If Not dataReader.IsDBNull(4) Then
                    CodiceCatastale = dataReader.GetString(4)
                Else
                    CodiceCatastale = Nothing
                End If

                ' The code in column 4 is passed both as the catastal code, which the constructor
                ' uppercases, and as the Belfiore code; GetString(4) meets no null here because
                ' the queries filter null codes out.
                Dim comu As Comune = New Comune(comune, Provincia, cap, CodiceIstat, dataReader.GetString(4), CodiceCatastale)
                ' With duplicate codes the first row in code order is kept; keys are stored as
                ' read, while getDatiNascita looks up uppercased codes.
                If Not listaComuni.ContainsKey(dataReader.GetString(4)) Then
                    listaComuni.Add(dataReader.GetString(4), comu)
                End If
            End While
        Catch ex As Exception
            Throw ex
        Finally
            dataReader.Close()
            Cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' On null, wrong-length or bad-check-letter input, or a place code found in no table, a message
    ''' box is shown and Nothing is returned.
    ''' </summary>
    Public Shared Function getDatiNascita(ByVal cf As String) As DatiNascita
        If cf Is Nothing Then
            MsgBox("Il codice Codice Fiscale non può essere nullo")
            Return Nothing
        End If
        If cf.Length <> 16 Then
            MsgBox("Il codice Codice Fiscale deve essere di 16 caratteri")
            Return Nothing
        End If
        If (Not checkCodiceFiscale(cf)) Then
            MsgBox("Codice Fiscale non valido")
            Return Nothing
        End If
        ' Positions 11-14 hold the place code and 6-10 the year, month letter and day; for example
        ' "80A01" at 6-10 means year 80, month A, day 01.
        Dim codBelfiore As String = cf.Substring(11, 4)
        Dim dataCF As String = cf.Substring(6, 5)
        ' The table is reloaded on every call because loadComuni chooses its source from this
        ' code's character 11.
        listaComuni = Nothing
        loadComuni(cf)
        Dim cNascita As Comune
        Dim datiNascita As DatiNascita
        If listaComuni.ContainsKey(codBelfiore.ToUpper) Then
            cNascita = (CType(listaComuni.Item(codBelfiore.ToUpper), Comune))
            ' CDate parses back the culture-formatted string that getDataNascita returns.
            datiNascita = New DatiNascita(CDate(getDataNascita(dataCF)), cNascita)
        Else
            ' If there is no exact match, the place code is retried with its substitution letters
            ' turned back into digits.
            Dim BelfioreOmocodico As String = GestisciOmocod(codBelfiore.ToUpper)
            If Not listaComuni.ContainsKey(BelfioreOmocodico) Then
                MsgBox("Comune di nascita del Codice Fiscale non trovato")
                Return Nothing
            End If
            cNascita = (CType(listaComuni.Item(BelfioreOmocodico), Comune))
            datiNascita = New DatiNascita(CDate(getDataNascita(dataCF)), cNascita)
        End If
        Return datiNascita
    End Function


    ''' <summary>
    ''' In L,M,N,P,Q,R,S,T,U,V, each letter stands for the digit 0 to 9 in that order. Every such
    ''' letter in positions 1 to 3 is mapped, and the first character is kept. For example, "L2MQ"
    ''' becomes "L214".
    ''' </summary>
    Public Shared Function GestisciOmocod(ByVal Belfiore) As String
        ' Belfiore is untyped, so Substring is bound at run time; input shorter than four
        ' characters throws.
        Return Belfiore.Substring(0, 1) & DecodificaOmocodia(Belfiore.Substring(1, 3))
    End Function

    Public Shared Function getComuneNascita(ByVal cf As String) As String
        Dim datiNascita As DatiNascita = CodiceFiscaleUtil.getDatiNascita(cf)
        ' getDatiNascita has already shown its message box, so this only passes the failure on as
        ' Nothing.
        If datiNascita Is Nothing Then Return Nothing
        Dim comune As String = datiNascita.Comune
        Return comune
    End Function

    Public Shared Function checkCodiceFiscale(ByVal CodiceFiscale As String) As Boolean
        Dim check As Boolean = False
        If CodiceFiscale Is Nothing Then
            Return check
        End If
        If CodiceFiscale.Length <> 16 Then
            Return check
        End If
        Dim dispari As Integer()
        Dim pari As Integer() = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25}
        dispari = New Integer() {1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, 20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23}
        ' Uppercasing makes both the letter lookups and the final comparison case-insensitive.
        CodiceFiscale = CodiceFiscale.ToUpper
        Dim ch() As Char = CodiceFiscale.ToCharArray()
        Dim i As Integer = 0
        For i = 6 To 14
            If (i <> 8 AndAlso i <> 11) Then
                Dim c As Integer = "LMNPQRSTUV".IndexOf(ch(i))
                If c <> -1 Then
                    ch(i) = c.ToString.ToCharArray()(0)
                End If
            End If
        Next
        check = True
        If check Then
            Dim sommatoria As Integer = 0
            ch = CodiceFiscale.ToCharArray
            Dim k As Integer = 0
            ' Each of the first 15 characters adds a value: even k (1st, 3rd, ... character)
            ' through dispari, odd k through pari, which keeps the letter's alphabet index.
            For k = 0 To 14
                Dim myChar As Char = ch(k)
                ' A digit d is first replaced by the d-th letter, so "3" and "D" score alike: at
                ' k=0 both give dispari(3)=7, at k=1 both give 3.
                Dim p As Integer = "0123456789".IndexOf(myChar)
                If p <> -1 Then
                    myChar = "ABCDEFGHIJKLMNOPQRSTUVWXYZ".Substring(p, 1).ToCharArray.GetValue(0)
                End If
                p = "ABCDEFGHIJKLMNOPQRSTUVWXYZ".IndexOf(myChar)
                ' Any character that is neither a digit nor a letter fails the check at once.
                If p = -1 Then Return False
                If (k Mod 2 = 0) Then
                    p = dispari(p)
                Else
                    p = pari(p)
                End If
                sommatoria = sommatoria + p
            Next
            ' The sum mod 26 indexes the alphabet; a sum of 53 gives 53 mod 26 = 1, letter B,
            ' which must equal character 15.
            check = "ABCDEFGHIJKLMNOPQRSTUVWXYZ".Substring(sommatoria Mod 26, 1) = CodiceFiscale.Substring(15, 1)
        End If
        Return check
    End Function


    ''' <summary>
    ''' Takes the five date characters and returns the date as a string in the current culture's
    ''' format, decoding substitution letters in year and day first.
    ''' </summary>
    Private Shared Function getDataNascita(ByVal dataCF As String) As String
        Dim data As String
        ' Years are read in the 1900s first; the 2000s are used only when the 1900s date fails
        ' IsDate.
        Dim anno As Integer = 1900 + CInt(DecodificaOmocodia(dataCF.Substring(0, 2)))
        Dim mese As Integer
        Dim giorno As Integer
        Dim lettera As String = dataCF.Substring(2, 1)
        ' Only these twelve letters set a month; any other leaves mese at 0, and New Date below
        ' then throws.
        Select Case lettera.ToUpper
            Case "A"
                mese = 1
            Case "B"
                mese = 2
            Case "C"
                mese = 3
            Case "D"
                mese = 4
            Case "E"
                mese = 5
            Case "H"
                mese = 6
            Case "L"
                mese = 7
            Case "M"
                mese = 8
            Case "P"
                mese = 9
            Case "R"
                mese = 10
            Case "S"
                mese = 11
            Case "T"
                mese = 12
        End Select
        giorno = CInt(DecodificaOmocodia(dataCF.Substring(3, 2)))
        ' Days above 40 are reduced by 40, so "45" and "05" both give day 5.
        If giorno > 40 Then
            giorno = giorno - 40
        End If

        data = CStr(giorno) & "/" & CStr(mese) & "/" & CStr(anno)
        ' IsDate reads the string by the current culture's date order; "00B69" gives 29/2/1900,
        ' which is no date, so the year becomes 2000, a leap year.
        If IsDate(data) = False Then
            anno = 2000 + CInt(DecodificaOmocodia(dataCF.Substring(0, 2)))

        End If
        ' New Date throws ArgumentOutOfRangeException if the parts are still invalid, for example
        ' day 32 or month 0.
        Dim tmpDataNascita As Date = New Date(anno, mese, giorno)
        data = CStr(tmpDataNascita)
        Return data
    End Function

    ''' <summary>
    ''' Turns the substitution letters L,M,N,P,Q,R,S,T,U,V of a code's digits back into the digits
    ''' 0 to 9. For example, "6L" becomes "60".
    ''' </summary>
    Public Shared Function DecodificaOmocodia(ByVal Cifre As String) As String
        ' Other characters are kept but uppercased, so "6l" also gives "60"; an empty input gives
        ' an empty string.
        Dim Risultato As String = ""
        For Each c As Char In Cifre.ToUpper
            Dim p As Integer = "LMNPQRSTUV".IndexOf(c)
            Risultato &= If(p <> -1, CStr(p), CStr(c))
        Next
        Return Risultato
    End Function

End Class

''' <summary>
''' Holds one place row; loadComuni puts the same database code in both CodiceCatasto and
''' CodiceBelfiore.
''' </summary>
Public Class Comune


    Private comu As String
    Private prov As String
    Private cp As String
    Private codiIsta As String
    Private codiCata As String
    Private codiBelfiore As String
    ''' <summary>
    ''' Leaves every field Nothing.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal comu As String, ByVal prov As String, ByVal cp As String, ByVal codiIsta As String, ByVal codiCata As String, ByVal codiBelfiore As String)
        Me.comu = comu
        Me.prov = prov
        Me.cp = cp
        Me.codiIsta = codiIsta
        ' Only the constructor uppercases the catastal code, and it throws when given Nothing; the
        ' CodiceCatasto setter stores values as given.
        Me.codiCata = codiCata.ToUpper
        Me.codiBelfiore = codiBelfiore
    End Sub

    ' Property setter and getter for comu 
    Property Comune() As String
        Get
            Comune = comu
        End Get
        Set(ByVal value As String)
            comu = value
        End Set
    End Property ' comu

    ' Property setter and getter for prov 
    Property Provincia() As String
        Get
            Provincia = prov
        End Get
        Set(ByVal value As String)
            prov = value
        End Set
    End Property ' prov

    ' Property setter and getter for cp 
    Property Cap() As String
        Get
            Cap = cp
        End Get
        Set(ByVal value As String)
            cp = value
        End Set
    End Property ' cp

    ' Property setter and getter for codiIsta 
    Property CodiceIstat() As String
        Get
            CodiceIstat = codiIsta
        End Get
        Set(ByVal value As String)
            codiIsta = value
        End Set
    End Property ' codiIsta

    ' Property setter and getter for codiCata 
    Property CodiceCatasto() As String
        Get
            CodiceCatasto = codiCata
        End Get
        Set(ByVal value As String)
            codiCata = value
        End Set
    End Property ' codiCata

    ' Property setter and getter for codiBelfiore 
    Property CodiceBelfiore() As String
        Get
            CodiceBelfiore = codiBelfiore
        End Get
        Set(ByVal value As String)
            codiBelfiore = value
        End Set
    End Property ' codiBelfiore


End Class
