' Turns database rows into two XML files: an application rooted at DomandePatrInv, built node by
' node in the shared XmlDomanda, and a medical certificate written from an XSD-shaped DataSet.
' CreaFileDomanda names the file from the R0 subject's surname, appends four empty sections and
' passes each to its Nodo_* builder in order, saving after every success and stopping at the first
' False. The builders query Cn_Domande by year, patronage code, office and application number, and
' decode codes through Cn_Decod. On an exception they show a message and return False.
' GeneraXMLCertMed writes the certificate, then three subs reopen that file through
' PathFileCertificato to append elements.
Imports System.IO
Imports System.Xml
Imports System.Data.OleDb
Public Module CreaXML

    ''' <summary>
    ''' Every builder creates its elements and attributes through XmlDomanda.CreateElement or
    ''' CreateAttribute, because System.Xml only lets a node be appended to the document that
    ''' created it. CreaFileDomanda clears it with RemoveAll at the start of each run, so nothing
    ''' from an earlier application carries over. Two builds interleaving on it would mix their
    ''' nodes, so one build must finish before the next starts.
    ''' </summary>
    Private XmlDomanda As New XmlDocument


    ' crea un comando con parametri posizionali (?) nell'ordine dato
    Private Function NuovoComando(ByVal sql As String, ByVal connessione As OleDbConnection, ByVal ParamArray valori() As Object) As OleDbCommand
        ' OLE DB ignores parameter names and binds by position, so values must be passed in the
        ' order of the ? marks in sql. For example, NuovoComando("... anno = ? and Cod_Ufficio =
        ' ?", cn, anno, ufficio) binds anno to the first mark and ufficio to the second. The
        ' command is only built here; callers run ExecuteReader on it and close the reader
        ' themselves.
        Dim cmd As New OleDbCommand(sql, connessione)
        For Each valore As Object In valori
            ' A Nothing argument is bound as an empty string, not as DBNull. The condition then
            ' compares the column with '', so rows whose column is NULL do not match.
            cmd.Parameters.AddWithValue("?", If(valore, ""))
        Next
        Return cmd
    End Function

    '**************************************************
    Public Function CreaFileDomanda(ByVal anno, ByVal Cod_PatrAss, ByVal Cod_Ufficio, ByVal Num_Domanda, ByVal DestinationFolder, ByRef PathFileCreato)
        '*************************************************

        Dim NomeFileXml As String
        Dim DatiDichiarazione As XmlNode
        Dim DomandeRoot As XmlNode
        Dim DomandaRoot As XmlNode
        Dim IdDomandaRoot As XmlNode
        Dim Istante As XmlNode
        Dim GiorniOreEsclusioneVisite As XmlNode

        ' RemoveAll empties the shared document, declaration included. After it, the declaration
        ' and root built below are the only top-level nodes, even when the module built an earlier
        ' application.
        XmlDomanda.RemoveAll()

        '   inserisco il nodo XmlDeclaration con codifica Windows-1252
        Dim newdecl As XmlDeclaration
        Dim attrDomande, AttrDomanda As XmlAttribute
        ' The declaration is only created here and is inserted later, after the file name check.
        ' XmlDocument.Save to a path writes in the encoding named by the document's
        ' XmlDeclaration, so this sets Windows-1252 for the output file.
        newdecl = XmlDomanda.CreateXmlDeclaration("1.0", "Windows-1252", Nothing)

        Dim reader As OleDb.OleDbDataReader

        'recupero il cognome del richiedente (R0) per comporre il nome del file
        reader = NuovoComando("select cognome from dati_soggetto where anno = ? and Cod_Patronato = ? " & _
                                    "and Cod_Ufficio = ? and Num_Pratica = ? and Tipologia_soggetto = 'R0' ", Cn_Domande, _
                                    CInt(anno), CStr(Cod_PatrAss), CStr(Cod_Ufficio), CStr(Num_Domanda)).ExecuteReader()
        ' Read returns False when the R0 subject has no row. NomeFileXml then stays unassigned,
        ' and the check after Close gives up before anything is built or saved. Inside this branch
        ' HasRows is necessarily True.
        If reader.Read Then
            If reader.HasRows Then
                ' The name is a backslash, the surname, an underscore, a timestamp to the minute
                ' and ".xml", for example "\<cognome>_yyyy-MM-dd-HH-mm.xml". It is concatenated
                ' directly to DestinationFolder, so that folder is expected without a trailing
                ' separator. Two runs for the same surname within one minute write to the same
                ' path.
                NomeFileXml = "\" & reader(0) & "_" & Date.Now.ToString("yyyy-MM-dd-HH-mm") & ".xml"
            End If
        End If

        reader.Close()
        ' No message is shown on this path. Apart from this False the function returns no explicit
        ' value. Callers learn that a complete file exists through PathFileCreato, which is
        ' assigned only after all four stages succeed.
        If String.IsNullOrEmpty(NomeFileXml) Then Return False


        ' The document is still empty here, so DocumentElement is Nothing, and InsertBefore with a
        ' Nothing reference appends the declaration as the first child. This must happen before
        ' the root element is appended, because a declaration has to be the document's first node.
        XmlDomanda.InsertBefore(newdecl, XmlDomanda.DocumentElement)

        'inserisco Nodo DomandePatrInv
        DomandeRoot = XmlDomanda.AppendChild(XmlDomanda.CreateElement("DomandePatrInv"))
        'inserisco attributo NumeroDomande al Nodo DomandePatrInv precedente
        attrDomande = DomandeRoot.Attributes.Append(XmlDomanda.CreateAttribute("NumeroDomande"))
        ' The count is fixed at "1" because exactly one DomandaPatrInv child is appended below,
        ' and it is numbered "1" as well.
        attrDomande.InnerText = "1"
        'inserisco nodo figlio DomandaPatrInv a DomandeRoot
        DomandaRoot = DomandeRoot.AppendChild(XmlDomanda.CreateElement("DomandaPatrInv"))
        'attributo NumDomandaInXml di DomandaRoot
        AttrDomanda = DomandaRoot.Attributes.Append(XmlDomanda.CreateAttribute("NumDomandaInXml"))
        AttrDomanda.InnerText = "1"


        'inserisco i Nodi childe MetadatiDomanda e Istante a DomandaRoot
        Istante = DomandaRoot.AppendChild(XmlDomanda.CreateElement("MetadatiDomanda"))
        IdDomandaRoot = DomandaRoot.AppendChild(XmlDomanda.CreateElement("Istante"))
        'inserisco Nodo childe DatiDichiarazione a DomandaRoot
        DatiDichiarazione = DomandaRoot.AppendChild(XmlDomanda.CreateElement("DatiDichiarazione"))
        'inserisco Nodo childe GiorniOreEsclusioneVisite a DomandaRoot 
        GiorniOreEsclusioneVisite = DomandaRoot.AppendChild(XmlDomanda.CreateElement("GiorniOreEsclusioneVisite"))

        '   valorizzo i tag dell'XML
        If Nodo_MetadatiDomanda(Istante, anno, Cod_PatrAss, Cod_Ufficio, Num_Domanda) = True Then
            'salvo il file xml
            XmlDomanda.Save(DestinationFolder + NomeFileXml)

            ' Each stage runs only if the previous one returned True, and a save follows every
            ' success. If a later stage fails, the file on disk keeps the sections filled so far
            ' and the later ones as empty elements, since a failing stage is never followed by a
            ' save. PathFileCreato then stays unassigned.
            If Nodo_Istante(IdDomandaRoot, anno, Cod_PatrAss, Cod_Ufficio, Num_Domanda) = True Then
                'salvo il file xml
                XmlDomanda.Save(DestinationFolder + NomeFileXml)

                ' DatiDichiarazione is filled from dati_dichiarazione. The interested-party
                ' details inside it come from Nodo_TipoDichiarazioneInteressato, whose own result
                ' is not checked.
                If Nodo_DatiDichiarazione(DatiDichiarazione, anno, Cod_PatrAss, Cod_Ufficio, Num_Domanda) = True Then
                    'salvo il file xml
                    XmlDomanda.Save(DestinationFolder + NomeFileXml)

                    ' Its result is used directly as the condition. Like the other stages, it
                    ' returns a Boolean held in an Object.
                    If Nodo_GiorniOreEsclusioneVisite(GiorniOreEsclusioneVisite, anno, Cod_PatrAss, Cod_Ufficio, Num_Domanda) Then
                        'salvo il file xml
                        XmlDomanda.Save(DestinationFolder + NomeFileXml)
                        XmlDomanda.Save(DestinationFolder + NomeFileXml)
                        ' MsgBox blocks until the user closes it, so this code expects an
                        ' interactive UI thread. The stages report their own failures with a
                        ' critical message; the missing-name path shows none.
                        MsgBox("File generato con successo", MsgBoxStyle.Information)
                        ' This ByRef output is set last, so a caller that finds it unassigned
                        ' knows the chain stopped earlier.
                        PathFileCreato = DestinationFolder + NomeFileXml
                    End If

                End If

            End If

        End If

    End Function

#Region "--- NODI DOMANDA"

    ''' <summary>
    ''' Fills MetadatiDomanda in two phases. First it appends a fixed skeleton of empty children and
    ''' attributes. Then it reads the dati_domanda row, fills the parts that apply and removes the
    ''' sections the category does not use. Output order is append order, so moving an AppendChild
    ''' changes the document layout. It returns True after the LuogoDomanda lookup, or False on an
    ''' exception or when the chosen Surroga builder fails.
    ''' </summary>
    Function Nodo_MetadatiDomanda(ByVal nodo As XmlNode, ByVal annoDomanda As String, ByVal Cod_PatrAss As String, ByVal Cod_Ufficio As String, ByVal Num_Domanda As String)

        Try

            'creo nodo figlio IdDomanda
            Dim IdDomandaRoot As XmlNode 'nodo-padre
            ' IdDomanda is appended first, so it is the first child of MetadatiDomanda. Its own
            ' children are appended further down, once the rest of the skeleton exists.
            IdDomandaRoot = nodo.AppendChild(XmlDomanda.CreateElement("IdDomanda"))

            Dim CatAccertamento As XmlNode
            CatAccertamento = nodo.AppendChild(XmlDomanda.CreateElement("CatAccertamento"))


            '* ***** Nodo Accertamenti ******
            'nodo-padre AccertamentiRicColloc appeso al nodo MetadatiDomanda
            Dim AccertamentiRicColloc As XmlNode
            ' All three assessment sections, AccertamentiRicColloc, Accertamenti and Revisioni,
            ' are created here. The Select Case on Flag_Ric_Agg later keeps one of them, or all
            ' three when the flag holds a value no case lists.
            AccertamentiRicColloc = nodo.AppendChild(XmlDomanda.CreateElement("AccertamentiRicColloc"))

            'nodo-padre Accertamenti appeso al nodo MetadatiDomanda
            Dim Accertamenti As XmlNode
            Accertamenti = nodo.AppendChild(XmlDomanda.CreateElement("Accertamenti"))


            '*  **** Revisioni **** */
            Dim revisioni As XmlNode
            revisioni = nodo.AppendChild(XmlDomanda.CreateElement("Revisioni"))

            '********* Responsabilita Terzi ************ */
            Dim ResponsabilitaTerzi As XmlNode
            ResponsabilitaTerzi = nodo.AppendChild(XmlDomanda.CreateElement("ResponsabilitaTerzi"))

            '********* Surroghe ************ */

            Dim Surroghe, QuadroA, QuadroB, NotizieGenerali As XmlNode
            ' Surroghe always starts with QuadroA, QuadroB and NotizieGenerali. The Indice_Surroga
            ' branch below keeps QuadroA or QuadroB, or drops Surroghe entirely.
            Surroghe = nodo.AppendChild(XmlDomanda.CreateElement("Surroghe"))
            QuadroA = Surroghe.AppendChild(XmlDomanda.CreateElement("QuadroA"))
            QuadroB = Surroghe.AppendChild(XmlDomanda.CreateElement("QuadroB"))
            NotizieGenerali = Surroghe.AppendChild(XmlDomanda.CreateElement("NotizieGenerali"))

            '* ***** Dati Comuni ******
            '******************************
            Dim reader As OleDb.OleDbDataReader
            Dim Art25 As XmlNode
            ' Unlike the other queries here, this one is keyed by Glob_AnnoCorrente,
            ' Glob_CodicePatronato, Glob_CodiceUfficio and Glob_NumeroDomanda rather than by the
            ' parameters. Art25 is therefore read from the application those values identify.
            reader = NuovoComando("select * from dati_dichiarazione where anno = ? and Cod_PatrAss = ? " & _
                                        "and Cod_Ufficio = ? and Num_Domanda = ? ", Cn_Domande, _
                                        CInt(Glob_AnnoCorrente), Glob_CodicePatronato, Glob_CodiceUfficio, Glob_NumeroDomanda).ExecuteReader()
            If reader.Read Then
                If reader.HasRows Then
                    'Inserisco Art25 subito dopo id domanda, solo se il campo di DB è popolato
                    If Not IsDBNull(reader("Art25")) Then
                        ' The skeleton above already exists, so Art25 lands after Surroghe and
                        ' before Certificati. When the column is NULL or the row is missing, no
                        ' Art25 element exists at all.
                        Art25 = nodo.AppendChild(XmlDomanda.CreateElement("Art25"))
                        Art25.InnerText = reader("Art25")
                    End If
                End If
            End If
            reader.Close()


            Dim Certificati As XmlNode
            ' Certificati, DataAcquisizione and LuogoDomanda are appended unconditionally.
            ' Certificati is filled only in the Accertamenti and Revisioni paths. DataAcquisizione
            ' is filled whenever Flag_Ric_Agg is not NULL, and LuogoDomanda at the end from a
            ' separate lookup.
            Certificati = nodo.AppendChild(XmlDomanda.CreateElement("Certificati"))

            Dim dataAcquisizione As XmlNode
            dataAcquisizione = nodo.AppendChild(XmlDomanda.CreateElement("DataAcquisizione"))

            Dim LuogoDomanda As XmlNode
            LuogoDomanda = nodo.AppendChild(XmlDomanda.CreateElement("LuogoDomanda"))


            'nodo/attributo DataVerbale
            Dim DataVerbale As XmlNode

            'nodo/attributo DataScadenza
            Dim DataScadenza As XmlNode

            'nodo/attributo DataSentenza
            Dim DataSentenza As XmlNode

            'nodo/attributo FlagSentenza
            Dim FlagSentenza As XmlNode

            '*  ***** Nodo AccertamentiRicColloc **********
            '* ********************************
            Dim CodiceAsl As XmlNode
            Dim CollMirRicColl As XmlNode
            Dim nodoColl As XmlNode
            Dim MinPsichico As XmlAttribute
            Dim CollCieco As XmlNode
            Dim CollSordo As XmlNode
            Dim InvPercentuale As XmlAttribute

            ' These children are created now but filled only when Flag_Ric_Agg is "0" or "1" and
            ' Flag_Ric_Colloc is "S". Otherwise the whole section is removed or, for an unlisted
            ' flag, kept with empty children.
            CodiceAsl = AccertamentiRicColloc.AppendChild(XmlDomanda.CreateElement("CodiceAsl"))
            CollMirRicColl = AccertamentiRicColloc.AppendChild(XmlDomanda.CreateElement("CollocamentoMirato"))

            ' The MinoratoPsichico and Percentuale attributes start empty. They are written as
            ' empty strings when the matching columns are NULL.
            nodoColl = AccertamentiRicColloc.AppendChild(XmlDomanda.CreateElement("InvalidoCivile"))
            MinPsichico = nodoColl.Attributes.Append(XmlDomanda.CreateAttribute("MinoratoPsichico"))
            InvPercentuale = nodoColl.Attributes.Append(XmlDomanda.CreateAttribute("Percentuale"))

            CollCieco = AccertamentiRicColloc.AppendChild(XmlDomanda.CreateElement("CiecoCivile"))
            CollSordo = AccertamentiRicColloc.AppendChild(XmlDomanda.CreateElement("SordoCivile"))

            '*  ***** Nodo Accertamenti **********/
            '* ********************************
            Dim CollInvCiv As XmlNode
            Dim MinPsichicoAcc As XmlAttribute
            Dim CollCiecoCiv As XmlNode
            Dim CollSordoCiv As XmlNode
            Dim CollHandic As XmlNode
            Dim CollInsSostegno As XmlAttribute
            Dim CollMir As XmlNode


            ' Accertamenti mirrors the collocamento section but reads its own columns. Its only
            ' attributes are MinoratoPsichico on InvalidoCivile and InsSostegno on Handicap.
            CollInvCiv = Accertamenti.AppendChild(XmlDomanda.CreateElement("InvalidoCivile"))
            MinPsichicoAcc = CollInvCiv.Attributes.Append(XmlDomanda.CreateAttribute("MinoratoPsichico"))
            CollCiecoCiv = Accertamenti.AppendChild(XmlDomanda.CreateElement("CiecoCivile"))
            CollSordoCiv = Accertamenti.AppendChild(XmlDomanda.CreateElement("SordoCivile"))

            CollHandic = Accertamenti.AppendChild(XmlDomanda.CreateElement("Handicap"))
            CollInsSostegno = CollHandic.Attributes.Append(XmlDomanda.CreateAttribute("InsSostegno"))
            CollMir = Accertamenti.AppendChild(XmlDomanda.CreateElement("CollocamentoMirato"))

            '*  ***** Nodo Revisioni 
            '* ********************************
            Dim rivInvCiv As XmlNode
            Dim rivMinPsichico As XmlAttribute
            Dim rivInvPercentuale As XmlAttribute
            Dim rivInvCieco As XmlNode
            Dim rivInvSordo As XmlNode
            Dim rivInvHandic As XmlNode
            Dim rivInsSostegno As XmlAttribute
            Dim rivInvDisabile As XmlNode

            ' Revisioni gets InvalidoCivile, CiecoCivile, SordoCivile, Handicap and Disabile
            ' children. Case "2" later adds date and sentence attributes to them as the data
            ' allows.
            rivInvCiv = revisioni.AppendChild(XmlDomanda.CreateElement("InvalidoCivile"))
            rivMinPsichico = rivInvCiv.Attributes.Append(XmlDomanda.CreateAttribute("MinoratoPsichico"))
            rivInvPercentuale = rivInvCiv.Attributes.Append(XmlDomanda.CreateAttribute("Percentuale"))
            rivInvCieco = revisioni.AppendChild(XmlDomanda.CreateElement("CiecoCivile"))
            rivInvSordo = revisioni.AppendChild(XmlDomanda.CreateElement("SordoCivile"))
            rivInvHandic = revisioni.AppendChild(XmlDomanda.CreateElement("Handicap"))
            rivInsSostegno = rivInvHandic.Attributes.Append(XmlDomanda.CreateAttribute("InsSostegno"))

            rivInvDisabile = revisioni.AppendChild(XmlDomanda.CreateElement("Disabile"))
            ' XmlAttributeCollection.Append replaces an attribute that already has the same name.
            ' These two calls therefore swap rivInvCiv's MinoratoPsichico and Percentuale for
            ' fresh empty ones, and the variables now point to the new attributes. Disabile itself
            ' receives no attributes here.
            rivMinPsichico = rivInvCiv.Attributes.Append(XmlDomanda.CreateAttribute("MinoratoPsichico"))
            rivInvPercentuale = rivInvCiv.Attributes.Append(XmlDomanda.CreateAttribute("Percentuale"))


            Dim CodIdentifPatronato, CodIdUfficio, NumeroDomanda, Anno, codSede As XmlNode


            'nodo figlio CodIdentifPatronato applicato al nodo nodo-padre IdDomandaRoot
            CodIdentifPatronato = IdDomandaRoot.AppendChild(XmlDomanda.CreateElement("CodIdentifPatronato"))
            CodIdUfficio = IdDomandaRoot.AppendChild(XmlDomanda.CreateElement("CodIdUfficio"))
            NumeroDomanda = IdDomandaRoot.AppendChild(XmlDomanda.CreateElement("NumeroDomanda"))
            Anno = IdDomandaRoot.AppendChild(XmlDomanda.CreateElement("Anno"))
            ' codSede is appended after Anno and stays empty unless the dati_domanda row supplies
            ' Cod_Sede_INPS.
            codSede = IdDomandaRoot.AppendChild(XmlDomanda.CreateElement("CodSedeInpsCompetenza"))

            'valorizzo il testo dei childe CodIdentifPatronato, CodIdUfficio, NumeroDomanda, Anno
            CodIdentifPatronato.InnerText = Cod_PatrAss
            CodIdUfficio.InnerText = Cod_Ufficio
            NumeroDomanda.InnerText = Num_Domanda
            Anno.InnerText = annoDomanda

            '****************************************
            'prendo la sede Inps di competenza del patronato
            reader = NuovoComando("select * from dati_domanda  where anno = ? and Cod_PatrAss = ? " & _
                                    "and Cod_Ufficio = ? and Num_Domanda = ? ", Cn_Domande, _
                                    CInt(annoDomanda), Cod_PatrAss, Cod_Ufficio, Num_Domanda).ExecuteReader()
            ' If dati_domanda has no matching row, none of the filling or pruning below happens.
            ' Every skeleton section stays, including all three assessment sections and Surroghe
            ' with both empty quadri.
            If reader.Read Then
                If reader.HasRows Then

                    If Not IsDBNull(reader("Cod_Sede_INPS")) Then
                        codSede.InnerText = reader("Cod_Sede_INPS")
                    End If

                    ' Nodo catAccertamento
                    If Not IsDBNull(reader("Flag_Ric_Agg")) Then
                        ' CatAccertamento carries the raw Flag_Ric_Agg value, the same value the
                        ' Select Case below uses to choose the surviving section.
                        CatAccertamento.InnerText = reader("Flag_Ric_Agg")
                    End If

                    If Not IsDBNull(reader("Indice_Surroga")) Then
                        ' The late-bound comparison treats any non-NULL value other than "0" as
                        ' the third-party case. "A" or "B" yields "true", "0" yields "false", and
                        ' NULL is handled by the Else below.
                        If Not reader("Indice_Surroga") = "0" Then
                            ResponsabilitaTerzi.InnerText = "true"
                        Else
                            ResponsabilitaTerzi.InnerText = "false"
                        End If
                    Else
                        ResponsabilitaTerzi.InnerText = "false"
                    End If

                    Dim valReader As Object

                    ' And evaluates both operands, but ToString on DBNull gives "", so a NULL
                    ' column fails the test without throwing. "A" builds QuadroA and drops
                    ' QuadroB, and "B" does the reverse. Any other non-empty code removes
                    ' Surroghe, and an empty or NULL code removes it through the outer Else.
                    If Not IsDBNull(reader("Indice_Surroga")) And Not reader("Indice_Surroga").ToString = "" Then
                        valReader = reader("Indice_Surroga")
                        If (valReader = "A") Then
                            ' The Surroga builder runs while this reader is still open and uses
                            ' its own readers. On failure the reader is closed here before
                            ' returning False, because the normal Close further down is skipped.
                            If Nodo_SurrogaA(QuadroA, NotizieGenerali, annoDomanda, Cod_PatrAss, Cod_Ufficio, Num_Domanda) = True Then
                                Surroghe.RemoveChild(QuadroB)
                            Else
                                reader.Close()
                                Return False
                            End If
                        ElseIf (valReader = "B") Then
                            If Nodo_SurrogaB(QuadroB, NotizieGenerali, annoDomanda, Cod_PatrAss, Cod_Ufficio, Num_Domanda) = True Then
                                Surroghe.RemoveChild(QuadroA)

                            Else
                                reader.Close()
                                Return False
                            End If
                        Else
                            nodo.RemoveChild(Surroghe)
                        End If

                    Else
                        nodo.RemoveChild(Surroghe)
                    End If

                    If Not IsDBNull(reader("Flag_Ric_Agg")) Then
                        ' Flag_Ric_Agg chooses the surviving assessment section. "0" or "1" keep
                        ' AccertamentiRicColloc when Flag_Ric_Colloc is "S", and Accertamenti
                        ' otherwise. "2" keeps Revisioni, and any other value matches no case and
                        ' keeps all three. CStr makes a numeric column compare as text, so a
                        ' stored 2 still matches "2".
                        Select Case CStr(reader("Flag_Ric_Agg"))

                            Case "0", "1"

                                ' ToUpper makes "s" count as "S". A NULL Flag_Ric_Colloc gives ""
                                ' through ToString and selects the Accertamenti branch.
                                If Not IsDBNull(reader("Flag_Ric_Colloc")) And reader("Flag_Ric_Colloc").ToString.ToUpper = "S" Then

                                    If Not IsDBNull(reader("CodiceAsl")) Then
                                        CodiceAsl.InnerText = reader("CodiceAsl")
                                    End If

                                    If Not IsDBNull(reader("Accertamento_CollocMirato")) Then
                                        CollMirRicColl.InnerText = reader("Accertamento_CollocMirato")
                                    End If

                                    If Not IsDBNull(reader("CollocMirato_InvCiv")) Then
                                        nodoColl.InnerText = reader("CollocMirato_InvCiv")
                                    End If

                                    If Not IsDBNull(reader("CollocMirato_MinPsi")) Then
                                        MinPsichico.InnerText = reader("CollocMirato_MinPsi")
                                    End If

                                    If Not IsDBNull(reader("Percentuale")) Then
                                        InvPercentuale.InnerText = reader("Percentuale")
                                    End If

                                    If Not IsDBNull(reader("CollocMirato_Cieco")) Then
                                        CollCieco.InnerText = reader("CollocMirato_Cieco")
                                    End If

                                    If Not IsDBNull(reader("CollocMirato_Sordo")) Then
                                        CollSordo.InnerText = reader("CollocMirato_Sordo")
                                    End If

                                    'nodo figlio DataVerbale NB: in caso di DataVerbale valorizzata 01/01/1900 o null si evita di creare il nodo
                                    If Not (IsDBNull(reader("Data_Verbale")) OrElse CDate(reader("Data_Verbale")) = CDate("01/01/1900")) Then
                                        ' The sentinel literal "01/01/1900" has the same day and
                                        ' month, so CDate reads it as the same date whichever
                                        ' day-month order the current culture uses. DataVerbale is
                                        ' appended after the prebuilt children, so it follows
                                        ' SordoCivile.
                                        DataVerbale = AccertamentiRicColloc.AppendChild(XmlDomanda.CreateElement("DataVerbale"))
                                        ' The text is day-month-year, with a two-digit day and
                                        ' month separated by hyphens, whatever type the column
                                        ' has.
                                        DataVerbale.InnerText = CDate(reader("Data_Verbale")).ToString("dd-MM-yyyy")
                                    End If

                                    'nodo figlio DataSentenza
                                    If Not (IsDBNull(reader("Data_Sentenza")) OrElse CDate(reader("Data_Sentenza")) = CDate("01/01/1900")) Then
                                        ' The same rule as DataVerbale applies: NULL or the 1900
                                        ' sentinel means no DataSentenza element.
                                        DataSentenza = AccertamentiRicColloc.AppendChild(XmlDomanda.CreateElement("DataSentenza"))
                                        DataSentenza.InnerText = CDate(reader("Data_Sentenza")).ToString("dd-MM-yyyy")
                                    End If

                                    'nodo figlio FlagSentenza
                                    FlagSentenza = AccertamentiRicColloc.AppendChild(XmlDomanda.CreateElement("FlagSentenza"))
                                    ' Unlike the two dates, FlagSentenza is appended in every
                                    ' collocamento case and stays empty when the column is NULL.
                                    If Not IsDBNull(reader("Flag_Sentenza")) Then
                                        FlagSentenza.InnerText = reader("Flag_Sentenza")
                                    End If

                                    '   elimino i nodi Accertamenti e Revisioni
                                    Accertamenti.RemoveAll()
                                    ' RemoveAll first clears the section's children and
                                    ' attributes, then RemoveChild detaches it.
                                    ' AccertamentiRicColloc is left as the only assessment
                                    ' section.
                                    nodo.RemoveChild(Accertamenti)
                                    revisioni.RemoveAll()
                                    nodo.RemoveChild(revisioni)

                                Else

                                    If Not IsDBNull(reader("Accertamento_InvCiv")) Then
                                        CollInvCiv.InnerText = reader("Accertamento_InvCiv")
                                    End If

                                    If Not IsDBNull(reader("Accertamento_MinPsi")) Then
                                        MinPsichicoAcc.InnerText = reader("Accertamento_MinPsi")
                                    End If

                                    If Not IsDBNull(reader("Accertamento_CiecoCiv")) Then
                                        CollCiecoCiv.InnerText = reader("Accertamento_CiecoCiv")
                                    End If

                                    If Not IsDBNull(reader("Accertamento_SordoCiv")) Then
                                        CollSordoCiv.InnerText = reader("Accertamento_SordoCiv")
                                    End If

                                    If Not IsDBNull(reader("Accertamento_Handicap")) Then
                                        CollHandic.InnerText = reader("Accertamento_Handicap")
                                    End If

                                    If Not IsDBNull(reader("Accertamento_Ins_Sostegno")) Then
                                        CollInsSostegno.InnerText = reader("Accertamento_Ins_Sostegno")
                                    End If

                                    If Not IsDBNull(reader("Accertamento_CollocMirato")) Then
                                        CollMir.InnerText = reader("Accertamento_CollocMirato")
                                    End If

                                    ' The columns Cod_Certif_Medico1 to Cod_Certif_Medico5 are
                                    ' checked in order, and each non-NULL one adds its own
                                    ' Certificato/CertificatoOnline pair. For example, with only
                                    ' columns 2 and 5 filled, Certificati gets two children, for 2
                                    ' then 5. This loop runs only here and in case "2", so the
                                    ' collocamento path leaves Certificati empty.
                                    For i As Integer = 1 To 5
                                        If Not IsDBNull(reader("Cod_Certif_Medico" & i)) Then

                                            Dim certificatiMedici As XmlNode
                                            certificatiMedici = Certificati.AppendChild(XmlDomanda.CreateElement("Certificato"))
                                            Dim certOnline As XmlNode
                                            certOnline = certificatiMedici.AppendChild(XmlDomanda.CreateElement("CertificatoOnline"))

                                            Dim CodUnivCert As XmlAttribute
                                            CodUnivCert = certOnline.Attributes.Append(XmlDomanda.CreateAttribute("CodiceUnivocoCertificato"))

                                            ' The code goes into the CodiceUnivocoCertificato
                                            ' attribute of CertificatoOnline, not into element
                                            ' text.
                                            CodUnivCert.InnerText = caratteriSpec(reader("Cod_Certif_Medico" & i))
                                        End If

                                    Next

                                    'cancello le sezioni AccertamentiRicColloc e Revisioni
                                    AccertamentiRicColloc.RemoveAll()
                                    ' In this branch Accertamenti is kept; AccertamentiRicColloc
                                    ' and Revisioni are cleared and detached.
                                    nodo.RemoveChild(AccertamentiRicColloc)
                                    revisioni.RemoveAll()
                                    nodo.RemoveChild(revisioni)
                                End If

                            ' The Revisioni branch fills the five revision children. It then gives
                            ' each category its own DataVerbale, DataScadenza, DataSentenza and
                            ' FlagSentenza attributes, skipping any date that is NULL or the 1900
                            ' sentinel.
                            Case "2"

                                If Not IsDBNull(reader("Rived_InvCiv")) Then
                                    rivInvCiv.InnerText = reader("Rived_InvCiv")
                                End If

                                If Not IsDBNull(reader("Rived_InvCivPerc")) Then
                                    rivInvPercentuale.InnerText = reader("Rived_InvCivPerc")
                                End If

                                If Not IsDBNull(reader("Rived_MinPsi")) Then
                                    ' rivMinPsichico is the replacement attribute created by the
                                    ' second Append above, which is the one now attached to
                                    ' InvalidoCivile.
                                    rivMinPsichico.InnerText = reader("Rived_MinPsi")
                                End If

                                If Not IsDBNull(reader("Rived_CiecoCiv")) Then
                                    rivInvCieco.InnerText = reader("Rived_CiecoCiv")
                                End If

                                If Not IsDBNull(reader("Rived_SordoCiv")) Then
                                    rivInvSordo.InnerText = reader("Rived_SordoCiv")
                                End If

                                If Not IsDBNull(reader("Rived_Handicap")) Then
                                    rivInvHandic.InnerText = reader("Rived_Handicap")
                                End If

                                If Not IsDBNull(reader("Rived_Ins_Sostegno")) Then
                                    rivInsSostegno.InnerText = reader("Rived_Ins_Sostegno")
                                End If

                                If Not IsDBNull(reader("Rived_Disab")) Then
                                    rivInvDisabile.InnerText = reader("Rived_Disab")
                                End If

                                'attributo DataVerbale NB: in caso di DataVerbale valorizzata 01/01/1900 o null si evita di creare l'attributo
                                If Not (IsDBNull(reader("Rived_InvCiv_DatVerb")) OrElse CDate(reader("Rived_InvCiv_DatVerb")) = CDate("01/01/1900")) Then
                                    ' DataVerbale is declared as XmlNode but holds an XmlAttribute
                                    ' here, which is allowed because XmlAttribute derives from
                                    ' XmlNode. The same variables are reused for the attributes of
                                    ' every category.
                                    DataVerbale = rivInvCiv.Attributes.Append(XmlDomanda.CreateAttribute("DataVerbale"))
                                    DataVerbale.InnerText = CDate(reader("Rived_InvCiv_DatVerb")).ToString("dd-MM-yyyy")
                                End If

                                'attributo DataScadenza
                                If Not (IsDBNull(reader("Rived_InvCiv_DatScad")) OrElse CDate(reader("Rived_InvCiv_DatScad")) = CDate("01/01/1900")) Then
                                    ' The DataVerbale variable is reused, but the attribute
                                    ' created is named DataScadenza.
                                    DataVerbale = rivInvCiv.Attributes.Append(XmlDomanda.CreateAttribute("DataScadenza"))
                                    DataVerbale.InnerText = CDate(reader("Rived_InvCiv_DatScad")).ToString("dd-MM-yyyy")
                                End If

                                If Not (IsDBNull(reader("Rived_InvCiv_DatSent")) OrElse CDate(reader("Rived_InvCiv_DatSent")) = CDate("01/01/1900")) Then
                                    DataSentenza = rivInvCiv.Attributes.Append(XmlDomanda.CreateAttribute("DataSentenza"))
                                    DataSentenza.InnerText = CDate(reader("Rived_InvCiv_DatSent")).ToString("dd-MM-yyyy")
                                End If

                                'attributo FlagSentenza
                                If Not IsDBNull(reader("Rived_InvCiv_FlagSent")) Then
                                    FlagSentenza = rivInvCiv.Attributes.Append(XmlDomanda.CreateAttribute("FlagSentenza"))
                                    ' The flag is copied with ToString, so a Boolean or numeric
                                    ' column is written as its text form.
                                    FlagSentenza.InnerText = reader("Rived_InvCiv_FlagSent").ToString
                                End If

                                If Not (IsDBNull(reader("Rived_Cieco_DatVerb")) OrElse CDate(reader("Rived_Cieco_DatVerb")) = CDate("01/01/1900")) Then
                                    DataVerbale = rivInvCieco.Attributes.Append(XmlDomanda.CreateAttribute("DataVerbale"))
                                    DataVerbale.InnerText = CDate(reader("Rived_Cieco_DatVerb")).ToString("dd-MM-yyyy")
                                End If

                                If Not (IsDBNull(reader("Rived_Cieco_DatScad")) OrElse CDate(reader("Rived_Cieco_DatScad")) = CDate("01/01/1900")) Then
                                    DataScadenza = rivInvCieco.Attributes.Append(XmlDomanda.CreateAttribute("DataScadenza"))
                                    DataScadenza.InnerText = CDate(reader("Rived_Cieco_DatScad")).ToString("dd-MM-yyyy")
                                End If

                                If Not (IsDBNull(reader("Rived_Cieco_DatSent")) OrElse CDate(reader("Rived_Cieco_DatSent")) = CDate("01/01/1900")) Then
                                    DataSentenza = rivInvCieco.Attributes.Append(XmlDomanda.CreateAttribute("DataSentenza"))
                                    DataSentenza.InnerText = CDate(reader("Rived_Cieco_DatSent")).ToString("dd-MM-yyyy")
                                End If

                                'attributo FlagSentenza
                                If Not IsDBNull(reader("Rived_Cieco_FlagSent")) Then
                                    FlagSentenza = rivInvCieco.Attributes.Append(XmlDomanda.CreateAttribute("FlagSentenza"))
                                    FlagSentenza.InnerText = reader("Rived_Cieco_FlagSent").ToString
                                End If

                                If Not (IsDBNull(reader("Rived_Sordo_DatVerb")) OrElse CDate(reader("Rived_Sordo_DatVerb")) = CDate("01/01/1900")) Then
                                    DataVerbale = rivInvSordo.Attributes.Append(XmlDomanda.CreateAttribute("DataVerbale"))
                                    DataVerbale.InnerText = CDate(reader("Rived_Sordo_DatVerb")).ToString("dd-MM-yyyy")
                                End If

                                If Not (IsDBNull(reader("Rived_Sordo_DatScad")) OrElse CDate(reader("Rived_Sordo_DatScad")) = CDate("01/01/1900")) Then
                                    DataScadenza = rivInvSordo.Attributes.Append(XmlDomanda.CreateAttribute("DataScadenza"))
                                    DataScadenza.InnerText = CDate(reader("Rived_Sordo_DatScad")).ToString("dd-MM-yyyy")
                                End If

                                If Not (IsDBNull(reader("Rived_Sordo_DatSent")) OrElse CDate(reader("Rived_Sordo_DatSent")) = CDate("01/01/1900")) Then
                                    DataSentenza = rivInvSordo.Attributes.Append(XmlDomanda.CreateAttribute("DataSentenza"))
                                    DataSentenza.InnerText = CDate(reader("Rived_Sordo_DatSent")).ToString("dd-MM-yyyy")
                                End If

                                'attributo FlagSentenza
                                If Not IsDBNull(reader("Rived_Sordo_FlagSent")) Then
                                    FlagSentenza = rivInvSordo.Attributes.Append(XmlDomanda.CreateAttribute("FlagSentenza"))
                                    FlagSentenza.InnerText = reader("Rived_Sordo_FlagSent").ToString
                                End If

                                If Not (IsDBNull(reader("Rived_Hand_DatVerb")) OrElse CDate(reader("Rived_Hand_DatVerb")) = CDate("01/01/1900")) Then
                                    DataVerbale = rivInvHandic.Attributes.Append(XmlDomanda.CreateAttribute("DataVerbale"))
                                    DataVerbale.InnerText = CDate(reader("Rived_Hand_DatVerb")).ToString("dd-MM-yyyy")
                                End If

                                If Not (IsDBNull(reader("Rived_Hand_DatScad")) OrElse CDate(reader("Rived_Hand_DatScad")) = CDate("01/01/1900")) Then
                                    DataScadenza = rivInvHandic.Attributes.Append(XmlDomanda.CreateAttribute("DataScadenza"))
                                    DataScadenza.InnerText = CDate(reader("Rived_Hand_DatScad")).ToString("dd-MM-yyyy")
                                End If

                                If Not (IsDBNull(reader("Rived_Hand_DatSent")) OrElse CDate(reader("Rived_Hand_DatSent")) = CDate("01/01/1900")) Then
                                    DataSentenza = rivInvHandic.Attributes.Append(XmlDomanda.CreateAttribute("DataSentenza"))
                                    DataSentenza.InnerText = CDate(reader("Rived_Hand_DatSent")).ToString("dd-MM-yyyy")
                                End If

                                'attributo FlagSentenza
                                If Not IsDBNull(reader("Rived_Hand_FlagSent")) Then
                                    FlagSentenza = rivInvHandic.Attributes.Append(XmlDomanda.CreateAttribute("FlagSentenza"))
                                    FlagSentenza.InnerText = reader("Rived_Hand_FlagSent").ToString
                                End If

                                If Not (IsDBNull(reader("Rived_Disab_DatVerb")) OrElse CDate(reader("Rived_Disab_DatVerb")) = CDate("01/01/1900")) Then
                                    DataVerbale = rivInvDisabile.Attributes.Append(XmlDomanda.CreateAttribute("DataVerbale"))
                                    DataVerbale.InnerText = CDate(reader("Rived_Disab_DatVerb")).ToString("dd-MM-yyyy")
                                End If

                                If Not (IsDBNull(reader("Rived_Disab_DatScad")) OrElse CDate(reader("Rived_Disab_DatScad")) = CDate("01/01/1900")) Then
                                    DataScadenza = rivInvDisabile.Attributes.Append(XmlDomanda.CreateAttribute("DataScadenza"))
                                    DataScadenza.InnerText = CDate(reader("Rived_Disab_DatScad")).ToString("dd-MM-yyyy")
                                End If

                                If Not (IsDBNull(reader("Rived_Disab_DatSent")) OrElse CDate(reader("Rived_Disab_DatSent")) = CDate("01/01/1900")) Then
                                    DataSentenza = rivInvDisabile.Attributes.Append(XmlDomanda.CreateAttribute("DataSentenza"))
                                    DataSentenza.InnerText = CDate(reader("Rived_Disab_DatSent")).ToString("dd-MM-yyyy")
                                End If

                                'attributo FlagSentenza
                                If Not IsDBNull(reader("Rived_Disab_FlagSent")) Then
                                    FlagSentenza = rivInvDisabile.Attributes.Append(XmlDomanda.CreateAttribute("FlagSentenza"))
                                    FlagSentenza.InnerText = reader("Rived_Disab_FlagSent").ToString
                                End If

                                ' This is the same certificate loop as in the Accertamenti branch,
                                ' here for the Revisioni case.
                                For i As Integer = 1 To 5
                                    If Not IsDBNull(reader("Cod_Certif_Medico" & i)) Then

                                        Dim certificatiMedici As XmlNode
                                        certificatiMedici = Certificati.AppendChild(XmlDomanda.CreateElement("Certificato"))
                                        Dim certOnline As XmlNode
                                        certOnline = certificatiMedici.AppendChild(XmlDomanda.CreateElement("CertificatoOnline"))

                                        Dim CodUnivCert As XmlAttribute
                                        CodUnivCert = certOnline.Attributes.Append(XmlDomanda.CreateAttribute("CodiceUnivocoCertificato"))

                                        CodUnivCert.InnerText = caratteriSpec(reader("Cod_Certif_Medico" & i))
                                    End If

                                Next

                                'elimino i blocchi AccertamentiRicColloc e Accertamenti
                                AccertamentiRicColloc.RemoveAll()
                                ' Case "2" keeps Revisioni and detaches the other two assessment
                                ' sections.
                                nodo.RemoveChild(AccertamentiRicColloc)
                                Accertamenti.RemoveAll()
                                nodo.RemoveChild(Accertamenti)

                        End Select

                        ' This runs after the Select for any non-NULL Flag_Ric_Agg, including
                        ' values that matched no case. With a NULL flag, DataAcquisizione stays
                        ' empty.
                        If Not IsDBNull(reader("Data_Acquisizione")) Then
                            dataAcquisizione.InnerText = CDate(reader("Data_Acquisizione")).ToString("dd-MM-yyyy")
                        End If

                    End If

                End If
            End If
            reader.Close()

            'Inserisco Nodo luogoDomanda
            reader = NuovoComando("select Cod_Fisco_Comune from dati_soggetto  where Anno = ? and Cod_Patronato = ? " & _
                                    "and Cod_Ufficio = ? and Num_Pratica = ? and Tipologia_soggetto = 'R0' ", Cn_Domande, _
                                    CInt(annoDomanda), Cod_PatrAss, Cod_Ufficio, Num_Domanda).ExecuteReader()
            Dim Cod_Fisco_Comune As String
            ' AndAlso stops at the first failing test. A missing R0 row or a NULL code leaves
            ' Cod_Fisco_Comune as "".
            If reader.Read AndAlso reader.HasRows AndAlso Not IsDBNull(reader("Cod_Fisco_Comune")) Then
                Cod_Fisco_Comune = reader("Cod_Fisco_Comune")
            Else : Cod_Fisco_Comune = ""
            End If

            reader.Close()

            ' The municipality name comes from the lookup table on Cn_Decod, keyed by the R0
            ' subject's Cod_Fisco_Comune.
            reader = NuovoComando("select Comune from Cod_Fisco_Comuni  where codice = ? ", Cn_Decod, Cod_Fisco_Comune).ExecuteReader()

            Dim Comune As String
            If reader.Read AndAlso reader.HasRows AndAlso Not IsDBNull(reader("Comune")) Then
                Comune = caratteriSpec(reader("Comune"))
            End If

            reader.Close()

            ' LuogoDomanda always stays in the output. When the lookup found nothing, Comune was
            ' never assigned and the element gets no name.
            LuogoDomanda.InnerText = Comune

            ' True is returned even when parts of the data were missing. Only exceptions and
            ' Surroga failures produce False.
            Return True

        Catch ex As Exception

            ' Elements appended before the exception stay in the shared document. CreaFileDomanda
            ' neither saves nor continues after a False from this stage.
            MsgBox("Creazione XML Err:" & ex.Message, MsgBoxStyle.Critical)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Chooses between two Istante layouts by counting dati_soggetto rows for the application,
    ''' without filtering on subject type. One row gives Maggiorenne with the R0 subject's details.
    ''' More than one gives MinorenneOInterdetto with those details plus a Responsabile, and zero
    ''' rows append nothing. The nested builders' results are ignored, so their failures show their
    ''' own message while this function still returns True.
    ''' </summary>
    Function Nodo_Istante(ByVal nodo As XmlNode, ByVal anno As String, ByVal Cod_PatrAss As String, ByVal Cod_Ufficio As String, ByVal Num_Domanda As String)

        Try

            ' conto i soggetti della domanda: con più di un soggetto c'è anche un responsabile
            '-----------------------------------------------------------------------------
            Dim reader As OleDb.OleDbDataReader
            reader = NuovoComando("select count(*) from dati_soggetto where anno = ? and Cod_Patronato = ? " & _
                                        "and Cod_Ufficio = ? and Num_Pratica = ? ", Cn_Domande, _
                                        CInt(anno), Cod_PatrAss, Cod_Ufficio, Num_Domanda).ExecuteReader()

            If reader.Read AndAlso reader.HasRows Then

                Dim NodoInteressato As XmlNode
                ' The count is converted with CInt. Case 1 and Case Is > 1 cover every count above
                ' zero, and a count of 0 matches no case.
                Select Case CInt(reader(0))
                    Case 1
                        ' The count reader is closed before the nested builders open their own
                        ' readers on the same connection.
                        reader.Close()
                        NodoInteressato = nodo.AppendChild(XmlDomanda.CreateElement("Maggiorenne"))
                        Nodo_AnagraficaInteressato(NodoInteressato, anno, Cod_PatrAss, Cod_Ufficio, Num_Domanda)

                    Case Is > 1
                        reader.Close()
                        NodoInteressato = nodo.AppendChild(XmlDomanda.CreateElement("MinorenneOInterdetto"))
                        Nodo_AnagraficaInteressato(NodoInteressato, anno, Cod_PatrAss, Cod_Ufficio, Num_Domanda)
                        ' Nodo_Responsabile appends Responsabile after AnagraficaInteressato,
                        ' inside the same MinorenneOInterdetto element.
                        Nodo_Responsabile(NodoInteressato, anno, Cod_PatrAss, Cod_Ufficio, Num_Domanda)

                End Select
            End If

            ' This Close covers the paths that did not close the reader above: a count of 0 and
            ' the no-row case.
            reader.Close()

            Return True
        Catch ex As Exception

            MsgBox("Creazione XML Err:" & ex.Message, MsgBoxStyle.Critical)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Reads the dati_dichiarazione row into local strings, sets the TipoCittadinanza attribute and
    ''' builds the declaration that Flag_Cittadinanza selects. "1", "2" and "5" give
    ''' DichiarazioneComunitario, and "3", "4", "6" and "7" give DichiarazioneExtracomunitario. Any
    ''' other value, including "" when the row is missing, leaves only the attribute.
    ''' </summary>
    Function Nodo_DatiDichiarazione(ByVal nodo As XmlNode, ByVal anno As String, ByVal Cod_PatrAss As String, ByVal Cod_Ufficio As String, ByVal Num_Domanda As String)

        Dim Flag_Cittadinanza, Num_Carta, Num_Permesso, Data_Val_Carta, Data_Iscr_Anagrafe, Data_Val_Permesso As String
        Dim Permesso_Carta, Des_Comune_Iscr_Anag, Data_Ric_Rinnovo As String
        Dim lastDate As Date
        Dim Comune As XmlNode
        Dim DataIscrAnagComunitario As XmlNode
        Dim DichiarazioneComunitario As XmlNode
        Dim DichiarazioneExtraComunitario As XmlNode
        Dim TipoCitt As XmlAttribute
        Dim DichiarazioneInteressato As XmlNode
        Dim PermessoCarta As XmlNode
        Dim PermSoggiorno As XmlNode
        Dim CartaSoggiorno As XmlNode
        Dim NumeroPermesso As XmlNode
        Dim dataValidita As XmlNode
        Dim DataRichiesta As XmlNode
        Dim reader As OleDb.OleDbDataReader

        Try

            ' Every string starts as "", so the later .Trim and CDate checks see an empty value
            ' rather than Nothing, on which .Trim would throw NullReferenceException.
            Permesso_Carta = ""
            Num_Permesso = ""
            Data_Val_Permesso = ""
            Num_Carta = ""
            Data_Val_Carta = ""
            Data_Iscr_Anagrafe = ""
            Data_Ric_Rinnovo = ""
            Flag_Cittadinanza = ""
            Des_Comune_Iscr_Anag = ""

            'popolo i dati relativi a Permesso e Carta di Soggiorno


            reader = NuovoComando("select * from dati_dichiarazione where anno = ? and Cod_PatrAss = ? " & _
                                      "and Cod_Ufficio = ? and Num_Domanda = ? ", Cn_Domande, _
                                      CInt(anno), Cod_PatrAss, Cod_Ufficio, Num_Domanda).ExecuteReader()
            ' With no row, every string keeps "" and the Select below matches no case.
            If reader.Read Then
                If reader.HasRows Then

                    ' Inserisco TipoCittadinanza
                    If Not IsDBNull(reader("Flag_Cittadinanza")) Then
                        ' Trim lets a padded code such as " 3" match the Select Case labels.
                        Flag_Cittadinanza = reader("Flag_Cittadinanza").ToString.Trim
                    End If

                    ' Inserisco Permesso
                    If Not IsDBNull(reader("Permesso_Carta")) Then
                        Permesso_Carta = caratteriSpec(reader("Permesso_Carta").ToString.Trim)
                    End If

                    ' Inserisco NumeroPermesso
                    If Not IsDBNull(reader("Num_Permesso")) Then
                        Num_Permesso = caratteriSpec(reader("Num_Permesso").ToString.Trim)
                    End If

                    ' Inserisco DataValidita
                    If Not IsDBNull(reader("Data_Val_Permesso")) Then
                        ' Dates are stored as dd-MM-yyyy text. The branches below parse them back
                        ' with CDate only to compare them with the 1900 sentinel. Their
                        ' Replace("/", "-") finds no slash in this format.
                        lastDate = CDate(reader("Data_Val_Permesso"))
                        Data_Val_Permesso = lastDate.ToString("dd-MM-yyyy")
                    End If

                    ' Inserisco Num carta
                    If Not IsDBNull(reader("Num_Carta")) Then
                        Num_Carta = caratteriSpec(reader("Num_Carta").ToString.Trim)
                    End If

                    ' Inserisco data validita carta
                    If Not IsDBNull(reader("Data_Val_Carta")) Then
                        lastDate = CDate(reader("Data_Val_Carta"))
                        Data_Val_Carta = lastDate.ToString("dd-MM-yyyy")
                    End If

                    ' Inserisco data iscrizione anagrafe
                    If Not IsDBNull(reader("Data_Iscr_Anagrafe")) Then
                        lastDate = CDate(reader("Data_Iscr_Anagrafe"))
                        Data_Iscr_Anagrafe = lastDate.ToString("dd-MM-yyyy")
                    End If

                    ' Des_Comune_Iscr_Anag
                    If Not IsDBNull(reader("Des_Comune_Iscr_Anag")) Then
                        ' The municipality text is stored as read, not decoded through Cn_Decod.
                        Des_Comune_Iscr_Anag = caratteriSpec(reader("Des_Comune_Iscr_Anag").ToString)
                    End If

                    ' Inserisco data_Ric_Rinnovo
                    If Not IsDBNull(reader("Data_Ric_Rinnovo")) Then
                        lastDate = CDate(reader("Data_Ric_Rinnovo"))
                        Data_Ric_Rinnovo = lastDate.ToString("dd-MM-yyyy")
                    End If

                End If

            End If

            reader.Close()

            ' The attribute is appended in every case, with "" when the row is missing or the
            ' column is NULL.
            TipoCitt = nodo.Attributes.Append(XmlDomanda.CreateAttribute("TipoCittadinanza"))
            TipoCitt.InnerText = Flag_Cittadinanza.ToString

            Select Case Flag_Cittadinanza
                Case "1", "2", "5"

                    '*  ********************** Creo il nodo DichiarazioneComunitario*****************
                    '* ***********************************************************
                    DichiarazioneComunitario = nodo.AppendChild(XmlDomanda.CreateElement("DichiarazioneComunitario"))
                    DichiarazioneInteressato = DichiarazioneComunitario.AppendChild(XmlDomanda.CreateElement("DichiarazioneInteressatoComunitario"))

                    ' The interested-party children built by Nodo_TipoDichiarazioneInteressato are
                    ' appended first, so ComuneIscrComunitario and DataIscrAnagComunitario follow
                    ' them.
                    Nodo_TipoDichiarazioneInteressato(DichiarazioneInteressato, anno, Cod_PatrAss, Cod_Ufficio, Num_Domanda)

                    '* *********** creo nodo ComuneIscrAnag Comunitario *********
                    'nodo padre DichiarazioneInteressato e figlio Comune
                    If Not (Des_Comune_Iscr_Anag = "") Then
                        Comune = DichiarazioneInteressato.AppendChild(XmlDomanda.CreateElement("ComuneIscrComunitario"))
                        Comune.InnerText = Des_Comune_Iscr_Anag
                    End If

                    '* *********** creo nodo DataIscrAnag Comunitario *********
                    'nodo padre DichiarazioneInteressato e figlio DataIscrAnag
                    If Not (Data_Iscr_Anagrafe.Trim = "" OrElse CDate(Data_Iscr_Anagrafe) = CDate("01/01/1900")) Then
                        ' OrElse ensures CDate runs only on non-blank text, and a 1900 sentinel
                        ' date suppresses the element.
                        DataIscrAnagComunitario = DichiarazioneInteressato.AppendChild(XmlDomanda.CreateElement("DataIscrAnagComunitario"))
                        DataIscrAnagComunitario.InnerText = Data_Iscr_Anagrafe.Replace("/", "-")
                    End If

                ' The labels are text, so Flag_Cittadinanza must match one exactly after Trim;
                ' their order has no effect.
                Case "3", "7", "6", "4"

                    '*  ********************** Creo il nodo DichiarazioneExtraComunitario*****************
                    '* ***********************************************************

                    DichiarazioneExtraComunitario = nodo.AppendChild(XmlDomanda.CreateElement("DichiarazioneExtracomunitario"))
                    DichiarazioneInteressato = DichiarazioneExtraComunitario.AppendChild(XmlDomanda.CreateElement("DichiarazioneInteressatoExtraComunitario"))

                    ' As in the community branch, the interested-party details come first.
                    ' PermessoCarta then follows as a sibling of
                    ' DichiarazioneInteressatoExtraComunitario.
                    Nodo_TipoDichiarazioneInteressato(DichiarazioneInteressato, anno, Cod_PatrAss, Cod_Ufficio, Num_Domanda)

                    '* *********** creo nodo PermessoCarta **********************
                    'nodo padre DichiarazioneExtracomunitario e figlio PermessoCarta 
                    PermessoCarta = DichiarazioneExtraComunitario.AppendChild(XmlDomanda.CreateElement("PermessoCarta"))

                    '* *********** creo nodo PermessoSoggiorno **********************
                    'nodo padre PermessoCarta e figlio PermessoSoggiorno
                    If Not (Num_Permesso.Trim = "") Then
                        ' PermessoCarta was appended unconditionally just above. It remains,
                        ' possibly empty, when neither a permit number nor a card number is
                        ' present.
                        PermSoggiorno = PermessoCarta.AppendChild(XmlDomanda.CreateElement("PermessoSoggiorno"))

                        NumeroPermesso = PermSoggiorno.AppendChild(XmlDomanda.CreateElement("NumeroPermesso"))
                        NumeroPermesso.InnerText = Num_Permesso
                        ' DataValidita and DataRichiesta are independent here, so either can
                        ' appear without the other.
                        If Not (Data_Val_Permesso.Trim = "" OrElse CDate(Data_Val_Permesso) = CDate("01/01/1900")) Then
                            dataValidita = PermSoggiorno.AppendChild(XmlDomanda.CreateElement("DataValidita"))
                            dataValidita.InnerText = Data_Val_Permesso.Replace("/", "-")
                        End If
                        If Not (Data_Ric_Rinnovo.Trim = "" OrElse CDate(Data_Ric_Rinnovo) = CDate("01/01/1900")) Then
                            DataRichiesta = PermSoggiorno.AppendChild(XmlDomanda.CreateElement("DataRichiesta"))
                            DataRichiesta.InnerText = Data_Ric_Rinnovo.Replace("/", "-")

                        End If

                    End If

                    '* *********** creo nodo CartaSoggiorno **********************
                    'nodo padre PermessoCarta e figlio CartaSoggiorno
                    If Not (Num_Carta.Trim = "") Then
                        CartaSoggiorno = PermessoCarta.AppendChild(XmlDomanda.CreateElement("CartaSoggiorno"))

                        ' The card number also goes into an element named NumeroPermesso, here
                        ' inside CartaSoggiorno.
                        NumeroPermesso = CartaSoggiorno.AppendChild(XmlDomanda.CreateElement("NumeroPermesso"))
                        NumeroPermesso.InnerText = Num_Carta
                        If Not (Data_Val_Carta.Trim = "" OrElse CDate(Data_Val_Carta) = CDate("01/01/1900")) Then
                            dataValidita = CartaSoggiorno.AppendChild(XmlDomanda.CreateElement("DataValidita"))
                            dataValidita.InnerText = Data_Val_Carta.Replace("/", "-")

                            ' For the card, DataRichiesta sits inside the validity check, so it is
                            ' written only when Data_Val_Carta is present and is not the sentinel.
                            ' The permit branch has no such dependency.
                            If Not (Data_Ric_Rinnovo.Trim = "" OrElse CDate(Data_Ric_Rinnovo) = CDate("01/01/1900")) Then

                                DataRichiesta = CartaSoggiorno.AppendChild(XmlDomanda.CreateElement("DataRichiesta"))
                                DataRichiesta.InnerText = Data_Ric_Rinnovo.Replace("/", "-")
                            End If
                        End If
                    End If


            End Select

            Return True

        Catch ex As Exception

            MsgBox("Creazione XML Err:" & ex.Message, MsgBoxStyle.Critical)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Writes twelve exclusion flags from the dati_Visita row, Monday to Saturday, morning then
    ''' afternoon. A stored "0" becomes "N" and any other value "S". With no row, the node stays
    ''' empty and the function still returns True.
    ''' </summary>
    Function Nodo_GiorniOreEsclusioneVisite(ByVal nodo As XmlNode, ByVal Anno As String, ByVal Cod_PatrAss As String, ByVal Cod_Ufficio As String, ByVal Num_Domanda As String)

        Dim EsclusioneLuMat, EsclusioneLuPom, EsclusioneMaMat, EsclusioneMaPom, EsclusioneMeMat, EsclusioneMePom, EsclusioneGiMat, EsclusioneGiPom As XmlNode
        Dim EsclusioneVeMat, EsclusioneVePom, EsclusioneSaMat, EsclusioneSaPom As XmlNode

        Try

            Dim reader As OleDb.OleDbDataReader
            reader = NuovoComando("select * from dati_Visita where anno = ? and Cod_PatrAss = ? " & _
                                    "and Cod_Ufficio = ? and Num_Domanda = ? ", Cn_Domande, _
                                    CInt(Anno), Cod_PatrAss, Cod_Ufficio, Num_Domanda).ExecuteReader

            ' The element order below is fixed by the append sequence, one day at a time.
            If reader.Read AndAlso reader.HasRows Then

                'giorni e ore di esclusione visita


                EsclusioneLuMat = nodo.AppendChild(XmlDomanda.CreateElement("EsclusioneLuMattina"))
                ' The comparison is late-bound on an Object, so a numeric 0 also matches "0". For
                ' example, LU_mattina = 0 gives EsclusioneLuMattina "N", and LU_mattina = 1 gives
                ' "S".
                If reader("LU_mattina") = "0" Then EsclusioneLuMat.InnerText = "N" Else EsclusioneLuMat.InnerText = "S"
                EsclusioneLuPom = nodo.AppendChild(XmlDomanda.CreateElement("EsclusioneLuPomeriggio"))
                If reader("LU_pomeriggio") = "0" Then EsclusioneLuPom.InnerText = "N" Else EsclusioneLuPom.InnerText = "S"

                EsclusioneMaMat = nodo.AppendChild(XmlDomanda.CreateElement("EsclusioneMaMattina"))
                If reader("MA_mattina") = "0" Then EsclusioneMaMat.InnerText = "N" Else EsclusioneMaMat.InnerText = "S"
                EsclusioneMaPom = nodo.AppendChild(XmlDomanda.CreateElement("EsclusioneMaPomeriggio"))
                If reader("MA_pomeriggio") = "0" Then EsclusioneMaPom.InnerText = "N" Else EsclusioneMaPom.InnerText = "S"

                EsclusioneMeMat = nodo.AppendChild(XmlDomanda.CreateElement("EsclusioneMeMattina"))
                If reader("ME_mattina") = "0" Then EsclusioneMeMat.InnerText = "N" Else EsclusioneMeMat.InnerText = "S"
                EsclusioneMePom = nodo.AppendChild(XmlDomanda.CreateElement("EsclusioneMePomeriggio"))
                If reader("ME_pomeriggio") = "0" Then EsclusioneMePom.InnerText = "N" Else EsclusioneMePom.InnerText = "S"

                EsclusioneGiMat = nodo.AppendChild(XmlDomanda.CreateElement("EsclusioneGiMattina"))
                If reader("GI_mattina") = "0" Then EsclusioneGiMat.InnerText = "N" Else EsclusioneGiMat.InnerText = "S"
                EsclusioneGiPom = nodo.AppendChild(XmlDomanda.CreateElement("EsclusioneGiPomeriggio"))
                If reader("GI_pomeriggio") = "0" Then EsclusioneGiPom.InnerText = "N" Else EsclusioneGiPom.InnerText = "S"

                EsclusioneVeMat = nodo.AppendChild(XmlDomanda.CreateElement("EsclusioneVeMattina"))
                If reader("VE_mattina") = "0" Then EsclusioneVeMat.InnerText = "N" Else EsclusioneVeMat.InnerText = "S"
                EsclusioneVePom = nodo.AppendChild(XmlDomanda.CreateElement("EsclusioneVePomeriggio"))
                If reader("VE_pomeriggio") = "0" Then EsclusioneVePom.InnerText = "N" Else EsclusioneVePom.InnerText = "S"


                EsclusioneSaMat = nodo.AppendChild(XmlDomanda.CreateElement("EsclusioneSaMattina"))
                If reader("SA_mattina") = "0" Then EsclusioneSaMat.InnerText = "N" Else EsclusioneSaMat.InnerText = "S"
                EsclusioneSaPom = nodo.AppendChild(XmlDomanda.CreateElement("EsclusioneSaPomeriggio"))
                If reader("SA_pomeriggio") = "0" Then EsclusioneSaPom.InnerText = "N" Else EsclusioneSaPom.InnerText = "S"

            End If

            reader.Close()

            Return True

        Catch ex As Exception

            MsgBox("Creazione XML Err:" & ex.Message, MsgBoxStyle.Critical)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Appends AnagraficaInteressato under the Maggiorenne or MinorenneOInterdetto node and fills
    ''' it from the R0 subject's dati_soggetto row. A field becomes an element only when its column
    ''' is not NULL, so missing data shortens the element instead of leaving empty tags. Residenza
    ''' is the exception.
    ''' </summary>
    Function Nodo_AnagraficaInteressato(ByVal nodo As XmlNode, ByVal annoDomanda As String, ByVal Cod_PatrAss As String, ByVal Cod_Ufficio As String, ByVal Num_Domanda As String)

        Try

            'creo nodo figlio DichiarazioneInteressatoRoot
            Dim DichiarazioneInteressatoRoot As XmlNode 'nodo-padre
            ' AnagraficaInteressato is appended before the query, so it exists, empty, even when
            ' the R0 row is missing.
            DichiarazioneInteressatoRoot = nodo.AppendChild(XmlDomanda.CreateElement("AnagraficaInteressato"))

            'inserisco nodi childs DichinterRoot
            Dim child_CF_Sogg As XmlNode
            Dim child_Nome As XmlNode
            Dim child_DataNascita As XmlNode
            Dim child_Prov_Nascita As XmlNode
            Dim ResCivico, ResPostCode, ResSanitaryCode, ResGeneric As XmlNode
            Dim StatoCivile As XmlNode
            Dim CognomeRappr As XmlNode
            Dim Sesso As XmlNode


            Dim reader As OleDb.OleDbDataReader
            reader = NuovoComando("select * from dati_soggetto where anno = ? and Cod_Patronato = ? " & _
                                      "and Cod_Ufficio = ? and Num_Pratica = ? and Tipologia_soggetto = 'R0' ", Cn_Domande, _
                                      CInt(annoDomanda), Cod_PatrAss, Cod_Ufficio, Num_Domanda).ExecuteReader()

            ' Only the R0 subject is read here; Nodo_Responsabile reads the other subject types.
            If reader.Read AndAlso reader.HasRows Then


                ' CodFisc Sogg da dati_Sogg
                If Not IsDBNull(reader("Codice_Fiscale")) Then 'Codice_Fiscale
                    child_CF_Sogg = DichiarazioneInteressatoRoot.AppendChild(XmlDomanda.CreateElement("CodiceFiscale"))
                    child_CF_Sogg.InnerText = reader("Codice_Fiscale")
                End If

                ' Cognome Sogg da dati_Sogg
                If Not IsDBNull(reader("Cognome")) Then 'Cognome
                    CognomeRappr = DichiarazioneInteressatoRoot.AppendChild(XmlDomanda.CreateElement("Cognome"))
                    CognomeRappr.InnerText = caratteriSpec(reader("Cognome"))
                End If


                'nome del sogg da dati_Sogg
                If Not IsDBNull(reader("Nome")) Then
                    child_Nome = DichiarazioneInteressatoRoot.AppendChild(XmlDomanda.CreateElement("Nome"))
                    child_Nome.InnerText = caratteriSpec(reader("Nome"))
                End If

                'data di nascita
                If Not IsDBNull(reader("Data_Nascita")) Then
                    child_DataNascita = DichiarazioneInteressatoRoot.AppendChild(XmlDomanda.CreateElement("DataNascita"))
                    ' When the column holds a date, CStr renders it in the current culture's short
                    ' date form, and Replace turns the slashes into hyphens. The resulting
                    ' day-month order therefore follows the culture.
                    child_DataNascita.InnerText = CStr(reader("Data_Nascita")).Replace("/", "-")
                End If

                If Not IsDBNull(reader("Secondo_Cognome")) Then
                    Dim secConis As XmlNode
                    secConis = DichiarazioneInteressatoRoot.AppendChild(XmlDomanda.CreateElement("SecondoCognome"))
                    secConis.InnerText = caratteriSpec(reader("Secondo_Cognome"))
                End If

                If Not IsDBNull(reader("Sesso")) Then
                    Sesso = DichiarazioneInteressatoRoot.AppendChild(XmlDomanda.CreateElement("Sesso"))
                    Sesso.InnerText = reader("Sesso")
                End If

                'provincia di nascita
                If Not IsDBNull(reader("Cod_Prov_Nasc")) Then
                    child_Prov_Nascita = DichiarazioneInteressatoRoot.AppendChild(XmlDomanda.CreateElement("CodiceProvinciaNascita"))
                    child_Prov_Nascita.InnerText = reader("Cod_Prov_Nasc")
                End If
                '*  **** Nodo Residenza ************/
                '* ************************************************
                Dim ResRoot, ResComune, ResProvCapoluogo As XmlNode

                'nodo padre Residenza 
                ResRoot = DichiarazioneInteressatoRoot.AppendChild(XmlDomanda.CreateElement("Residenza"))
                'nodo figlio Comune di ResRoot
                If Not IsDBNull(reader("Cod_Fisco_Comune")) Then
                    ' Residenza was appended unconditionally just above. It stays, empty, when all
                    ' of its source columns are NULL.
                    ResComune = ResRoot.AppendChild(XmlDomanda.CreateElement("CodiceFiscoComune"))
                    ResComune.InnerText = reader("Cod_Fisco_Comune")
                End If

                'nodo figlio CodiceProvincia di ResRoot
                If Not IsDBNull(reader("Cod_Prov_Residenza")) Then
                    ResProvCapoluogo = ResRoot.AppendChild(XmlDomanda.CreateElement("CodiceProvincia"))
                    ResProvCapoluogo.InnerText = reader("Cod_Prov_Residenza")
                End If

                'nodo figlio Via di ResRoot
                If Not IsDBNull(reader("Via")) Then
                    ResGeneric = ResRoot.AppendChild(XmlDomanda.CreateElement("Via"))
                    ResGeneric.InnerText = caratteriSpec(reader("Via"))
                End If

                'nodo figlio Civico di ResRoot
                If Not IsDBNull(reader("Civico")) Then
                    ResCivico = ResRoot.AppendChild(XmlDomanda.CreateElement("Civico"))
                    ResCivico.InnerText = caratteriSpec(reader("Civico"))
                End If

                'nodo figlio CAP di ResRoot
                If Not IsDBNull(reader("CAP")) Then
                    ResPostCode = ResRoot.AppendChild(XmlDomanda.CreateElement("CAP"))
                    ResPostCode.InnerText = caratteriSpec(reader("CAP"))
                End If

                ' CodiceAsl under Residenza comes from CodAslRes and is the last child of
                ' Residenza.
                If Not IsDBNull(reader("CodAslRes")) Then
                    ResSanitaryCode = ResRoot.AppendChild(XmlDomanda.CreateElement("CodiceAsl"))
                    ResSanitaryCode.InnerText = caratteriSpec(reader("CodAslRes"))
                End If

                ' StatoCivile is appended after Residenza, so it is the last child of
                ' AnagraficaInteressato.
                If Not IsDBNull(reader("Stato_Civile")) Then
                    StatoCivile = DichiarazioneInteressatoRoot.AppendChild(XmlDomanda.CreateElement("StatoCivile"))
                    StatoCivile.InnerText = reader("Stato_Civile")
                End If

            End If

            reader.Close()

            Return True

        Catch ex As Exception

            MsgBox("Creazione XML Err:" & ex.Message, MsgBoxStyle.Critical)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Unlike the interested-party builder, this one appends the full Responsabile skeleton first,
    ''' so every child element appears even when its column is NULL or no row is found. It fills
    ''' them from the first dati_soggetto row whose type is not R0. It then decodes that type into
    ''' the TipoResponsabile attribute through tipologia_soggetti on Cn_Decod.
    ''' </summary>
    Function Nodo_Responsabile(ByVal nodo As XmlNode, ByVal annoDomanda As String, ByVal Cod_PatrAss As String, ByVal Cod_Ufficio As String, ByVal Num_Domanda As String)

        Try

            '* ************ Responsabile ************
            '* ******************************
            Dim responsabile, Residenza As XmlNode
            Dim CodRespFisc, resProvNasc, resComNasc, resProvCapol, resPost As XmlNode
            Dim resCivico As XmlNode
            Dim Nome, Cognome As XmlNode
            Dim DataNasc As XmlNode
            Dim Sesso As XmlNode
            Dim attrorig As XmlAttribute
            Dim resPlace As XmlNode

            ' Responsabile is appended to the node received, after whatever that node already
            ' holds.
            responsabile = nodo.AppendChild(XmlDomanda.CreateElement("Responsabile"))

            CodRespFisc = responsabile.AppendChild(XmlDomanda.CreateElement("CodiceFiscale"))
            Cognome = responsabile.AppendChild(XmlDomanda.CreateElement("Cognome"))
            Nome = responsabile.AppendChild(XmlDomanda.CreateElement("Nome"))
            DataNasc = responsabile.AppendChild(XmlDomanda.CreateElement("DataNascita"))
            Sesso = responsabile.AppendChild(XmlDomanda.CreateElement("Sesso"))
            resProvNasc = responsabile.AppendChild(XmlDomanda.CreateElement("CodiceProvinciaNascita"))
            Residenza = responsabile.AppendChild(XmlDomanda.CreateElement("Residenza"))
            ' resComNasc sits under Residenza as CodiceFiscoComune and is filled from the
            ' subject's Cod_Fisco_Comune column.
            resComNasc = Residenza.AppendChild(XmlDomanda.CreateElement("CodiceFiscoComune"))
            resProvCapol = Residenza.AppendChild(XmlDomanda.CreateElement("CodiceProvincia"))

            resPlace = Residenza.AppendChild(XmlDomanda.CreateElement("Via"))

            resCivico = Residenza.AppendChild(XmlDomanda.CreateElement("Civico"))
            resPost = Residenza.AppendChild(XmlDomanda.CreateElement("CAP"))
            Dim tipoResponsabile As String = ""

            ' Query db x compilare nodi
            Dim reader As OleDb.OleDbDataReader
            reader = NuovoComando("select * from dati_soggetto where anno = ? and Cod_Patronato = ? " & _
                                      "and Cod_Ufficio = ? and Num_Pratica = ? and Tipologia_soggetto <> 'R0' ", Cn_Domande, _
                                      CInt(annoDomanda), Cod_PatrAss, Cod_Ufficio, Num_Domanda).ExecuteReader()
            ' Only the first returned row is read. The query has no ORDER BY, so with several
            ' non-R0 subjects the one used depends on the order the database returns.
            If reader.Read AndAlso reader.HasRows Then


                If Not IsDBNull(reader("Codice_Fiscale")) Then
                    CodRespFisc.InnerText = reader("Codice_Fiscale")
                End If

                If Not IsDBNull(reader("Cognome")) Then
                    Cognome.InnerText = caratteriSpec(reader("Cognome"))
                End If

                If Not IsDBNull(reader("Nome")) Then
                    Nome.InnerText = caratteriSpec(reader("Nome"))
                End If

                If Not IsDBNull(reader("Data_Nascita")) Then
                    DataNasc.InnerText = CStr(reader("Data_Nascita")).Replace("/", "-")
                End If


                If Not IsDBNull(reader("Sesso")) Then
                    Sesso.InnerText = reader("Sesso")
                End If

                If Not IsDBNull(reader("Cod_Prov_Nasc")) Then
                    resProvNasc.InnerText = reader("Cod_Prov_Nasc")
                End If


                If Not IsDBNull(reader("Cod_Fisco_Comune")) Then
                    resComNasc.InnerText = reader("Cod_Fisco_Comune")
                End If

                If Not IsDBNull(reader("Cod_Prov_Residenza")) Then
                    resProvCapol.InnerText = reader("Cod_Prov_Residenza")
                End If

                If Not IsDBNull(reader("Via")) Then
                    resPlace.InnerText = caratteriSpec(reader("Via"))
                End If


                If Not IsDBNull(reader("Civico")) Then
                    resCivico.InnerText = caratteriSpec(reader("Civico"))
                End If

                If Not IsDBNull(reader("CAP")) Then
                    resPost.InnerText = caratteriSpec(reader("CAP"))
                End If

                ' The raw Tipologia_soggetto is kept only for the TipoResponsabile lookup below;
                ' it is not written as element text.
                If Not IsDBNull(reader("Tipologia_soggetto")) Then 'per conoscere il tipo di sogg... interdetto tutore o amministratore di sostegno
                    tipoResponsabile = reader("Tipologia_soggetto")
                End If

            End If

            reader.Close()

            '  attributo per il TipoResposabile
            attrorig = responsabile.Attributes.Append(XmlDomanda.CreateAttribute("TipoResponsabile"))
            ' When no non-R0 row was read, tipoResponsabile is "" and the lookup runs with that
            ' value. When no codice_xml row matches, TipoResponsabile stays as an empty attribute.
            reader = NuovoComando("select codice_xml from tipologia_soggetti where codice = ?", Cn_Decod, tipoResponsabile).ExecuteReader()
            If reader.Read AndAlso reader.HasRows Then
                attrorig.InnerText = reader("codice_xml")
            End If
            reader.Close()
            Return True

        Catch ex As Exception

            MsgBox("Creazione XML Err:" & ex.Message, MsgBoxStyle.Critical)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Fills the interested-party declaration from dati_dichiarazione: profession, temporary
    ''' domicile, communications address, optional contacts, email, phones, the Consenso flag and
    ''' two nominatives. Each container element is appended first and removed afterwards if none of
    ''' its tracked columns was set, using one Boolean per container. Nothing is appended when the
    ''' row is missing.
    ''' </summary>
    Function Nodo_TipoDichiarazioneInteressato(ByVal nodo As XmlNode, ByVal annoDomanda As String, ByVal Cod_PatrAss As String, ByVal Cod_Ufficio As String, ByVal Num_Domanda As String)

        Try

            '* ***** child nodi Del nodoDichInteress Generico
            '* *******************************************

            Dim childProfessione As XmlNode
            Dim CodiceFiscoComune, CodiceProvincia, ViaDimora, CivicoDimora, CapDimora As XmlNode
            Dim CodAslDim, DomicilioTemp, nomeDimora, cognomeDimora As XmlNode
            Dim DescrStrutturResidenziale, DecrIstitRicovero As XmlNode
            Dim EventualiComunicazioni As XmlNode
            Dim IndirizzoComunicazioniComun As XmlNode
            Dim Cod_fisco_com_com, Cod_prov_res_com, Nome_via_res_com, civico_res_com, CAP_res_com, ASL_prop_Sanit_res_com As XmlNode
            Dim email As XmlNode
            Dim nomiAc As XmlNode
            Dim flagConsenso As XmlNode
            Dim inserisci, inserisciCommComunic, inserisciEventualiComunic As Boolean
            Dim reader As OleDb.OleDbDataReader


            ' Each flag starts True, meaning the container is still empty and must be removed;
            ' setting a tracked child clears it.
            inserisci = True
            inserisciCommComunic = True
            inserisciEventualiComunic = True

            reader = NuovoComando("select * from dati_dichiarazione  where anno = ? and Cod_PatrAss = ? " & _
                                        "and Cod_Ufficio = ? and Num_Domanda = ? ", Cn_Domande, _
                                        CInt(annoDomanda), Cod_PatrAss, Cod_Ufficio, Num_Domanda).ExecuteReader()

            ' Every element below is built only inside this branch, so a missing row leaves the
            ' declaration node without them.
            If reader.Read AndAlso reader.HasRows Then

                'creo il nodo ProfessioneOCondizione e ne valorizzo il testo
                If Not IsDBNull(reader("Professione")) Then
                    childProfessione = nodo.AppendChild(XmlDomanda.CreateElement("ProfessioneOCondizione"))
                    childProfessione.InnerText = caratteriSpec(reader("Professione"))
                End If

                'Creo e valorizzo il Domicilio Temporaneo (dimora)
                ' il nodo resta solo se ho almeno una delle indicazioni sulla dimora.
                DomicilioTemp = nodo.AppendChild(XmlDomanda.CreateElement("DomicilioTemporaneo"))

                ' The same pattern repeats for each dimora column: a child is appended only for a
                ' non-NULL value, and inserisci is cleared.
                If Not IsDBNull(reader("Cod_Fisco_Comune_Dimora")) Then
                    CodiceFiscoComune = DomicilioTemp.AppendChild(XmlDomanda.CreateElement("CodiceFiscoComune"))
                    CodiceFiscoComune.InnerText = reader("Cod_Fisco_Comune_Dimora")
                    inserisci = False
                End If

                If Not IsDBNull(reader("Cod_Prov_Dimora")) Then
                    CodiceProvincia = DomicilioTemp.AppendChild(XmlDomanda.CreateElement("CodiceProvincia"))
                    CodiceProvincia.InnerText = reader("Cod_Prov_Dimora")
                    inserisci = False
                End If


                If Not IsDBNull(reader("Via_Dimora")) Then
                    ViaDimora = DomicilioTemp.AppendChild(XmlDomanda.CreateElement("Via"))
                    ViaDimora.InnerText = caratteriSpec(reader("Via_Dimora"))
                    inserisci = False
                End If


                If Not IsDBNull(reader("Civico_Dimora")) Then
                    CivicoDimora = DomicilioTemp.AppendChild(XmlDomanda.CreateElement("Civico"))
                    CivicoDimora.InnerText = caratteriSpec(reader("Civico_Dimora"))
                    inserisci = False
                End If


                If Not IsDBNull(reader("CAP_Dimora")) Then
                    CapDimora = DomicilioTemp.AppendChild(XmlDomanda.CreateElement("CAP"))
                    CapDimora.InnerText = caratteriSpec(reader("CAP_Dimora"))
                    inserisci = False
                End If

                ' CodAslDim is the only child that leaves inserisci untouched. A domicile whose
                ' only data is CodAslDim is therefore removed along with that child.
                If Not IsDBNull(reader("CodAslDim")) Then
                    CodAslDim = DomicilioTemp.AppendChild(XmlDomanda.CreateElement("CodiceAsl"))
                    CodAslDim.InnerText = caratteriSpec(reader("CodAslDim"))
                End If


                If Not IsDBNull(reader("Nome_Dimora")) Then
                    nomeDimora = DomicilioTemp.AppendChild(XmlDomanda.CreateElement("Nome"))
                    nomeDimora.InnerText = caratteriSpec(reader("Nome_Dimora"))
                    inserisci = False
                End If

                If Not IsDBNull(reader("Cognome_Dimora")) Then
                    cognomeDimora = DomicilioTemp.AppendChild(XmlDomanda.CreateElement("Cognome"))
                    cognomeDimora.InnerText = caratteriSpec(reader("Cognome_Dimora"))
                    inserisci = False
                End If

                If Not IsDBNull(reader("Denom_Residenziale")) Then
                    DescrStrutturResidenziale = DomicilioTemp.AppendChild(XmlDomanda.CreateElement("DescrizioneStrutturaResidenziale"))
                    DescrStrutturResidenziale.InnerText = caratteriSpec(reader("Denom_Residenziale"))
                    inserisci = False
                End If

                If Not IsDBNull(reader("Denom_Ist_Ricovero")) Then
                    DecrIstitRicovero = DomicilioTemp.AppendChild(XmlDomanda.CreateElement("DescrizioneIstitutoRicovero"))
                    DecrIstitRicovero.InnerText = caratteriSpec(reader("Denom_Ist_Ricovero"))
                    inserisci = False
                End If


                ' RemoveAll drops any children first, then RemoveChild detaches
                ' DomicilioTemporaneo from the declaration node.
                If inserisci Then
                    DomicilioTemp.RemoveAll()
                    nodo.RemoveChild(DomicilioTemp)
                End If

                '*  *********************************************************************
                '*   NODO COMUNICAZIONI
                '* ************************************************
                ' Indirizzo per le comunicazioni
                ' il nodo resta solo se ho almeno una delle indicazioni sulle comunicazioni.

                IndirizzoComunicazioniComun = nodo.AppendChild(XmlDomanda.CreateElement("IndirizzoComunicazioni"))
                ' The communications address follows the same pattern with inserisciCommComunic,
                ' and each of its seven children clears the flag.
                If Not IsDBNull(reader("Cod_Fisco_Comune_Com")) Then
                    Cod_fisco_com_com = IndirizzoComunicazioniComun.AppendChild(XmlDomanda.CreateElement("CodiceFiscoComune"))
                    Cod_fisco_com_com.InnerText = caratteriSpec(reader("Cod_Fisco_Comune_Com"))
                    inserisciCommComunic = False

                End If

                If Not IsDBNull(reader("Cod_Prov_Com")) Then
                    Cod_prov_res_com = IndirizzoComunicazioniComun.AppendChild(XmlDomanda.CreateElement("CodiceProvincia"))
                    Cod_prov_res_com.InnerText = caratteriSpec(reader("Cod_Prov_Com"))
                    inserisciCommComunic = False
                End If

                If Not IsDBNull(reader("Via_Com")) Then
                    Nome_via_res_com = IndirizzoComunicazioniComun.AppendChild(XmlDomanda.CreateElement("Via"))
                    Nome_via_res_com.InnerText = caratteriSpec(reader("Via_Com"))
                    inserisciCommComunic = False
                End If

                If Not IsDBNull(reader("Civico_Com")) Then
                    civico_res_com = IndirizzoComunicazioniComun.AppendChild(XmlDomanda.CreateElement("Civico"))
                    civico_res_com.InnerText = caratteriSpec(reader("Civico_Com"))
                    inserisciCommComunic = False
                End If

                If Not IsDBNull(reader("CAP_Com")) Then
                    CAP_res_com = IndirizzoComunicazioniComun.AppendChild(XmlDomanda.CreateElement("CAP"))
                    CAP_res_com.InnerText = caratteriSpec(reader("CAP_Com"))
                    inserisciCommComunic = False
                End If

                ' nomeDimora and, just below, cognomeDimora are reused for the communications Nome
                ' and Cognome. Each assignment creates a new element under IndirizzoComunicazioni.
                If Not IsDBNull(reader("Nome_Com")) Then
                    nomeDimora = IndirizzoComunicazioniComun.AppendChild(XmlDomanda.CreateElement("Nome"))
                    nomeDimora.InnerText = caratteriSpec(reader("Nome_Com"))
                    inserisciCommComunic = False
                End If

                If Not IsDBNull(reader("Cognome_Com")) Then
                    cognomeDimora = IndirizzoComunicazioniComun.AppendChild(XmlDomanda.CreateElement("Cognome"))
                    cognomeDimora.InnerText = caratteriSpec(reader("Cognome_Com"))
                    inserisciCommComunic = False
                End If
                If inserisciCommComunic = True Then
                    IndirizzoComunicazioniComun.RemoveAll()
                    nodo.RemoveChild(IndirizzoComunicazioniComun)
                End If

                '*  *********************************************************************
                '*   NODO EVENTUALI COMUNICAZIONI
                '* ************************************************
                ' Eventuali Comunicazioni.
                ' il nodo resta solo se ho almeno una delle indicazioni sulle comunicazioni.
                EventualiComunicazioni = nodo.AppendChild(XmlDomanda.CreateElement("EventualiComunicazioni"))
                ' The four EventualiComunicazioni children reuse one variable, and each assignment
                ' creates a separate element. Any one of them keeps the container.
                If Not IsDBNull(reader("EveCom_Nom")) Then
                    ASL_prop_Sanit_res_com = EventualiComunicazioni.AppendChild(XmlDomanda.CreateElement("Nome"))
                    ASL_prop_Sanit_res_com.InnerText = caratteriSpec(reader("EveCom_Nom"))
                    inserisciEventualiComunic = False
                End If
                If Not IsDBNull(reader("EveCom_Cog")) Then
                    ASL_prop_Sanit_res_com = EventualiComunicazioni.AppendChild(XmlDomanda.CreateElement("Cognome"))
                    ASL_prop_Sanit_res_com.InnerText = caratteriSpec(reader("EveCom_Cog"))
                    inserisciEventualiComunic = False
                End If
                If Not IsDBNull(reader("EveCom_Tel")) Then
                    ASL_prop_Sanit_res_com = EventualiComunicazioni.AppendChild(XmlDomanda.CreateElement("Telefono"))
                    ASL_prop_Sanit_res_com.InnerText = caratteriSpec(reader("EveCom_Tel"))
                    inserisciEventualiComunic = False
                End If
                If Not IsDBNull(reader("EveCom_Mail")) Then
                    ASL_prop_Sanit_res_com = EventualiComunicazioni.AppendChild(XmlDomanda.CreateElement("Email"))
                    ASL_prop_Sanit_res_com.InnerText = caratteriSpec(reader("EveCom_Mail"))
                    inserisciEventualiComunic = False
                End If

                If inserisciEventualiComunic = True Then
                    EventualiComunicazioni.RemoveAll()
                    nodo.RemoveChild(EventualiComunicazioni)
                End If

                'Creo e valorizzo il nodo eMail fuori dal nodo EventualiComunicazioni
                If Not IsDBNull(reader("email")) Then
                    ' eMail is a direct child of the declaration node, separate from the Email
                    ' child inside EventualiComunicazioni.
                    email = nodo.AppendChild(XmlDomanda.CreateElement("eMail"))
                    email.InnerText = caratteriSpec(reader("email"))
                End If

                'Creo il nodo relativo al Num_Tel_Fisso  e valorizzo la proprietà relativa 
                If Not IsDBNull(reader("Num_Tel_Fisso")) Then
                    ' Inserisco Num_Tel_Fisso
                    Dim Num_Tel_Fisso As XmlNode
                    Num_Tel_Fisso = nodo.AppendChild(XmlDomanda.CreateElement("NumeroTelefonoFisso"))
                    Num_Tel_Fisso.InnerText = caratteriSpec(reader("Num_Tel_Fisso"))
                End If

                'Creo il nodo relativo al Num_Tel_Cell  e valorizzo la proprietà relativa 
                If Not IsDBNull(reader("Num_Tel_Cell")) Then
                    Dim Num_Tel_Cell As XmlNode
                    Num_Tel_Cell = nodo.AppendChild(XmlDomanda.CreateElement("NumeroTelefonoMobile"))
                    Num_Tel_Cell.InnerText = caratteriSpec(reader("Num_Tel_Cell"))
                End If


                ' Consenso is always written, and its value is the inverse of the stored flag. A
                ' trimmed "1" gives "N", while "0", any other value or NULL give "S".
                If Not IsDBNull(reader("Consenso")) AndAlso reader("Consenso").ToString.Trim = "1" Then
                    flagConsenso = nodo.AppendChild(XmlDomanda.CreateElement("Consenso"))
                    flagConsenso.InnerText = "N"
                Else
                    flagConsenso = nodo.AppendChild(XmlDomanda.CreateElement("Consenso"))
                    flagConsenso.InnerText = "S"
                End If

                'Creo il nodo relativo a Nominativo1 e valorizzo la proprietà relativa 
                If Not IsDBNull(reader("Nominativo1")) Then
                    ' Nominativo1 and Nominativo2 are independent, so either can appear alone.
                    nomiAc = nodo.AppendChild(XmlDomanda.CreateElement("Nominativo1"))
                    nomiAc.InnerText = caratteriSpec(reader("Nominativo1"))
                End If
                'Creo il nodo relativo a Nominativo2 e valorizzo la proprietà relativa 
                If Not IsDBNull(reader("Nominativo2")) Then
                    nomiAc = nodo.AppendChild(XmlDomanda.CreateElement("Nominativo2"))
                    nomiAc.InnerText = caratteriSpec(reader("Nominativo2"))
                End If
            End If

            reader.Close()

            Return True

        Catch ex As Exception
            MsgBox("Creazione XML Err:" & ex.Message, MsgBoxStyle.Critical)
            Return False

        End Try

    End Function


    ' *****************************************************
    '   controllo correttezza caratteri speciali
    ' *****************************************************
    Function caratteriSpec(ByVal stringa As String) As String

        ' Returns its argument unchanged, so every text passed through it reaches the XML as read.
        ' XmlDocument itself escapes markup characters such as & and < when saving. Callers pass
        ' Object values, which VB converts to String on the way in.
        Return stringa
    End Function

#End Region


#Region "Certificato medico"

    ' Path of the certificate file written by GeneraXMLCertMed, reused by the helper subs below.
    Private PathFileCertificato As String

    'crea l'XML del certificato medico
    Public Function GeneraXMLCertMed(ByVal idCertMed As String)

        ' Cod_Fisco_Comune is assigned only when the patient row's column 5 is non-empty.
        Dim Cod_Fisco_Comune, CodFiscPaziente, codFiscMedico As String
        Dim dataSet1 As New DataSet()
        ' The XSD is read from the executable's folder. Without CertificatoMedico.xsd there,
        ' ReadXmlSchema throws and the function returns False through the Catch.
        Dim directory As String = Application.StartupPath
        Dim reader As OleDb.OleDbDataReader
        ' The path is reset first, so after the Try block an empty path means no certificate row
        ' was found and no file was written.
        PathFileCertificato = ""

        Try

            ' Carica XSD
            dataSet1.ReadXmlSchema(directory & "\CertificatoMedico.xsd")


            ' The row is selected by Glob_NumeroCertificato. The same select runs again further
            ' down, because this reader is closed before the patient and doctor queries.
            reader = New OleDbCommand("select * from Cert_Certificato where IdCertificato = " & getValue(Glob_NumeroCertificato.Trim, Nothing), Cn_Domande).ExecuteReader
            If reader.Read AndAlso reader.HasRows Then

                ' Columns are read by position, so Cert_Certificato must keep the doctor's fiscal
                ' code at index 1 and the patient's at index 2.
                codFiscMedico = reader(1).ToString
                CodFiscPaziente = reader(2).ToString
                ' The certificate's own type, as its screen reads it, chooses tipoCertif below.
                If Not IsDBNull(reader("IsIntrasportabilita")) Then Glob_Intrasportabilità = CBool(reader("IsIntrasportabilita"))

                ' rimuove i vincoli di chiave primaria sulle tabelle del dataset
                dataSet1.EnforceConstraints = False

                ' The file goes to path_ArchivioCertificati, named from the patient's fiscal code
                ' and a minute timestamp, for example "<codice fiscale>_yyyy-MM-dd-HH-mm.xml". A
                ' second run for the same patient within the same minute overwrites it.
                Dim pathfile As String = path_ArchivioCertificati & "\" & CodFiscPaziente & "_" & Date.Now.ToString("yyyy-MM-dd-HH-mm") & ".xml"
                PathFileCertificato = pathfile

                ' The reader variable is reused for each query, so the previous reader is closed
                ' before the next ExecuteReader.
                reader.Close()
                reader = NuovoComando("select * from Cert_Soggetto where CodiceFiscale = ?", Cn_Domande, CodFiscPaziente.Trim).ExecuteReader
                If reader.Read AndAlso reader.HasRows Then

                    ' Each table gets exactly one row, addressed as Rows(0). Table indices 0, 1, 2
                    ' and 7 refer to tables defined by the loaded schema, so changing the XSD can
                    ' shift what each index means.
                    dataSet1.Tables(0).Rows.Add()

                    dataSet1.Tables(0).Rows(0).Item(0) = reader(1).ToString 'NomePaziente
                    dataSet1.Tables(0).Rows(0).Item(1) = reader(2).ToString 'CognomePaziente
                    dataSet1.Tables(0).Rows(0).Item(2) = reader(0).ToString 'codFiscPaziente
                    dataSet1.Tables(0).Rows(0).Item(3) = reader(3).ToString ' sesso

                    ' DataNascita is given as yyyy-MM-dd text. After the file is written, the
                    ' element is cut back to its first ten characters, which removes any time part
                    ' WriteXml added.
                    dataSet1.Tables(0).Rows(0).Item(4) = CDate(reader(4)).ToString("yyyy-MM-dd")  'DataNasc

                    ' The column's value only triggers the lookup. The code written to
                    ' ComuneNascita is CodiceBelfiore from CodiceFiscaleUtil.getDatiNascita on the
                    ' patient's fiscal code, not the column itself.
                    If Not reader(5).ToString = "" Then Cod_Fisco_Comune = CodiceFiscaleUtil.getDatiNascita(CodFiscPaziente.Trim).CodiceBelfiore
                    dataSet1.Tables(0).Rows(0).Item(5) = Cod_Fisco_Comune  ' ComuneNascita

                    If Not reader(6).ToString = "" Then dataSet1.Tables(0).Rows(0).Item(6) = reader(6).ToString ' indirizzoPaz
                End If

                reader.Close()
                ' The doctor row is keyed by the doctor's fiscal code read from the certificate,
                ' bound through NuovoComando.
                reader = NuovoComando("select * from Cert_Medico where CodiceFiscale = ?", Cn_Domande, codFiscMedico).ExecuteReader
                If reader.Read AndAlso reader.HasRows Then

                    ' compilo in memoria la tabella Medico definita nell'XSD
                    dataSet1.Tables(1).Rows.Add()
                    dataSet1.Tables(1).Rows(0).Item(0) = reader(1).ToString ' nomeMedico
                    dataSet1.Tables(1).Rows(0).Item(1) = reader(2).ToString ' cognomeMedico
                    If Not reader(0).ToString.Trim = "" Then dataSet1.Tables(1).Rows(0).Item(2) = reader(0).ToString ' codFiscMedico
                    dataSet1.Tables(1).Rows(0).Item(3) = reader(3).ToString ' Via
                    dataSet1.Tables(1).Rows(0).Item(4) = reader(4).ToString ' TelAbitazMedico
                End If
                reader.Close()

                ' The certificate query runs a second time to read the clinical fields into
                ' Tables(2).
                reader = New OleDbCommand("select * from Cert_Certificato where IdCertificato = " & getValue(Glob_NumeroCertificato.Trim, Nothing), Cn_Domande).ExecuteReader
                If reader.Read AndAlso reader.HasRows Then
                    dataSet1.Tables(2).Rows.Add()

                    ' tipoCertif is "0" for an ordinary certificate and "2" when
                    ' Glob_Intrasportabilità is True. That global was updated from the row only
                    ' when IsIntrasportabilita was non-NULL; otherwise it keeps its earlier value.
                    If Glob_Intrasportabilità = False Then
                        dataSet1.Tables(2).Rows(0).Item(0) = "0" ' tipoCertif 
                    Else : dataSet1.Tables(2).Rows(0).Item(0) = "2"
                    End If

                    dataSet1.Tables(2).Rows(0).Item(1) = reader(5).ToString ' MotivazPrinc


                    ' The five pathology codes come from columns 6 to 10 into items 2 to 6, and a
                    ' blank column leaves its item unset.
                    If Not reader(6).ToString.Trim = "" Then dataSet1.Tables(2).Rows(0).Item(2) = reader(6).ToString ' coddPatol1
                    If Not reader(7).ToString.Trim = "" Then dataSet1.Tables(2).Rows(0).Item(3) = reader(7).ToString ' coddPatol2
                    If Not reader(8).ToString.Trim = "" Then dataSet1.Tables(2).Rows(0).Item(4) = reader(8).ToString ' coddPatol3
                    If Not reader(9).ToString.Trim = "" Then dataSet1.Tables(2).Rows(0).Item(5) = reader(9).ToString ' coddPatol4
                    If Not reader(10).ToString.Trim = "" Then dataSet1.Tables(2).Rows(0).Item(6) = reader(10).ToString ' coddPatol5

                    ' Item(7) is written only when its source column, 29 or 12, is non-empty.
                    If Not reader(If(Glob_Intrasportabilità = True, 29, 12)).ToString.Trim = "" Then
                        ' For example, an intrasportabilità certificate with column 29 non-blank
                        ' puts column 29 into Item(7); an ordinary one uses column 12.
                        If Glob_Intrasportabilità = True Then dataSet1.Tables(2).Rows(0).Item(7) = reader(29) Else dataSet1.Tables(2).Rows(0).Item(7) = reader(12)  ' patolConcDomanda
                    End If

                    ' CausaPrev, from column 31, is written only for ordinary certificates.
                    If Glob_Intrasportabilità = False Then

                        If Not reader(31).ToString.Trim = "" Then dataSet1.Tables(2).Rows(0).Item(8) = reader(31) ' CausaPrev
                    End If


                    ' For an ordinary certificate, column 13 is copied as stored. For
                    ' intrasportabilità it becomes a Boolean, written only when Glob_Deambulazione
                    ' is True: "0" gives False and any other value True.
                    If Not reader(13).ToString.Trim = "" Then
                        If Glob_Intrasportabilità = False Then
                            dataSet1.Tables(2).Rows(0).Item(9) = reader(13)  ' PossDeamb_CertifCSS
                        Else
                            If Glob_Deambulazione = True Then
                                If reader(13).ToString = "0" Then dataSet1.Tables(2).Rows(0).Item(9) = False Else dataSet1.Tables(2).Rows(0).Item(9) = True
                            End If
                        End If
                    End If

                    ' Capac_Attend_Assist follows the same scheme, with column 30 and
                    ' Glob_Assistenza deciding whether the Boolean is written.
                    If Not reader(30).ToString.Trim = "" Then
                        If Glob_Intrasportabilità = False Then
                            dataSet1.Tables(2).Rows(0).Item(10) = reader(30) ' Capac_Attend_Assist
                        Else
                            If Glob_Assistenza = True Then
                                If reader(30).ToString = "0" Then dataSet1.Tables(2).Rows(0).Item(10) = False Else dataSet1.Tables(2).Rows(0).Item(10) = True
                            End If
                        End If
                    End If

                    ' Items 11 and 12, from columns 14 and 15, are written only for ordinary
                    ' certificates.
                    If Glob_Intrasportabilità = False Then
                        If Not reader(14).ToString.Trim = "" Then '
                            dataSet1.Tables(2).Rows(0).Item(11) = reader(14) ' DeambDescr_TempoCamm_Perc

                        End If


                        If Not reader(15).ToString.Trim = "" Then '
                            dataSet1.Tables(2).Rows(0).Item(12) = reader(15) ' PatolConc_TempoCamm_Perc
                        End If
                    End If

                    ' Item(16) gets the date as yyyy-MM-dd when column 26 is not NULL. Item(17) is
                    ' written unconditionally, as "" when column 27 is NULL, since ToString on
                    ' DBNull returns "".
                    If Not IsDBNull(reader(26)) Then dataSet1.Tables(2).Rows(0).Item(16) = CDate(reader(26)).ToString("yyyy-MM-dd") ' DataTerapieSvolt_dataIntervReal
                    dataSet1.Tables(2).Rows(0).Item(17) = reader(27).ToString ' DescrizTerapieSvolt_Interventi
                    ' Items 13 to 15 and the Tables(7) row belong only to ordinary certificates.
                    ' The mapping is column 32 to item 15, 33 to 13 and 35 to 14.
                    If Glob_Intrasportabilità = False Then

                        ' --------------------------- CampiTerapieEseguite----------------------------------------------------------
                        If Not reader(32).ToString.Trim = "" Then dataSet1.Tables(2).Rows(0).Item(15) = reader(32)
                        If Not reader(33).ToString.Trim = "" Then dataSet1.Tables(2).Rows(0).Item(13) = reader(33)
                        If Not reader(35).ToString.Trim = "" Then dataSet1.Tables(2).Rows(0).Item(14) = reader(35)


                        ' The Tables(7) row is added even when column 28 is blank, so WriteXml
                        ' always has a row for that table in an ordinary certificate.
                        dataSet1.Tables(7).Rows.Add()
                        If Not reader(28).ToString.Trim = "" Then dataSet1.Tables(7).Rows(0).Item(0) = reader(28) '  InterventChirugicoTerapiaConserv_datiInterv
                    End If


                End If
                reader.Close()
                ' IgnoreSchema writes only the data, without the inline schema.
                dataSet1.WriteXml(pathfile, XmlWriteMode.IgnoreSchema)

                Dim xmlDoc As XmlDocument = New Xml.XmlDocument()

                xmlDoc.Load(pathfile)

                Dim ele As XmlElement

                ' The XPath expects a root InvCiv2010 with Anagrafica/DataNascita. If the schema
                ' names differ, SelectSingleNode returns Nothing and the next line throws into the
                ' Catch.
                ele = xmlDoc.SelectSingleNode("InvCiv2010/Anagrafica/DataNascita")
                Dim datanas As String = ele.InnerText
                ' Keeping the first ten characters leaves only the date part, so a value shaped
                ' "yyyy-MM-ddThh:mm:ss" becomes "yyyy-MM-dd". The T replacement affects only
                ' characters beyond that cut.
                datanas = datanas.Replace("T", "  ")
                ele.InnerText = datanas.Substring(0, 10)


                ' The file is saved and reloaded before the second edit, so that edit works on
                ' exactly what is on disk.
                xmlDoc.Save(pathfile)
                xmlDoc.Load(pathfile)
                ele = xmlDoc.SelectSingleNode("InvCiv2010/CertificatoMedico/DataAcquisizione")
                Dim dataacqui As String = ele.InnerText
                ' Again only the first ten characters survive, so the "+" replacement never
                ' reaches the result: "yyyy-MM-ddT..." becomes "yyyy-MM-dd".
                dataacqui = dataacqui.Replace("T", "+")
                ele.InnerText = dataacqui.Substring(0, 10)
                xmlDoc.Save(pathfile)

                ele = Nothing
                xmlDoc = Nothing

            End If

        Catch ex As Exception

            ' A failure here returns False before the helper subs run, whether or not the file was
            ' already written.
            MsgBox("Creazione XML Err:" & ex.Message, MsgBoxStyle.Critical)
            Return False

        End Try

        ' With no certificate row no file was written, so the three subs are skipped.
        If PathFileCertificato = "" Then Return False

        ' These three subs each reopen the file written above, at the path kept in
        ' PathFileCertificato. They append ICD9, TipoDomanda and Provenienza to
        ' the root element in this order.
        CreaNodiICD9(CodFiscPaziente)
        ' These calls lie outside the Try. The first two catch their own errors, but an exception
        ' from CreaProvenienza propagates to the caller of GeneraXMLCertMed.
        CreaNodiTipoDomanda(CodFiscPaziente)
        CreaProvenienza(CodFiscPaziente)

        ' The message is shown once the three subs return, even if ICD9 or TipoDomanda could not
        ' be added, since those subs report their own errors and return nothing.
        MsgBox("File creato correttamente.", MsgBoxStyle.Information)

    End Function

    ''' <summary>
    ''' Adds the ICD9 list only when at least one of the five ICD9 columns is non-NULL; otherwise
    ''' the file is not reopened. The certificate row is selected again through
    ''' Glob_NumeroCertificato.
    ''' </summary>
    Private Sub CreaNodiICD9(ByVal CodFiscPaziente As String)
        Dim reader As OleDb.OleDbDataReader
        Try
            reader = New OleDbCommand("select ICD9_1,ICD9_2,ICD9_3,ICD9_4,ICD9_5 from Cert_Certificato where IdCertificato = " & getValue(Glob_NumeroCertificato.Trim, Nothing), Cn_Domande).ExecuteReader

            If reader.Read AndAlso reader.HasRows Then
                ' Or evaluates all five IsDBNull tests, and the condition holds as soon as any
                ' column has a value.
                If (Not IsDBNull(reader("ICD9_1")) Or (Not IsDBNull(reader("ICD9_2"))) Or (Not IsDBNull(reader("ICD9_3"))) Or (Not IsDBNull(reader("ICD9_4"))) Or (Not IsDBNull(reader("ICD9_5")))) Then

                    Dim nomefile As String
                    Dim xmlDoc1 As XmlDocument
                    Dim xmlelementRadice As Object
                    Dim xmlelementRadiceRet As Object
                    Dim child1, child2, child3, child4, child5 As XmlElement

                    nomefile = PathFileCertificato

                    xmlDoc1 = New XmlDocument()
                    xmlDoc1.Load(nomefile)


                    xmlelementRadice = xmlDoc1.CreateElement("ICD9")
                    ' xmlelementRadiceRet is typed Object, so the lower-case appendChild calls on
                    ' it are resolved by late binding, which in VB matches member names
                    ' case-insensitively.
                    xmlelementRadiceRet = xmlDoc1.DocumentElement.AppendChild(xmlelementRadice)

                    If Not IsDBNull(reader("ICD9_1")) Then
                        ' Each non-NULL column adds one Item/Codice pair, in column order. For
                        ' example, with ICD9_1 and ICD9_4 filled, ICD9 gets two Items, the first
                        ' holding ICD9_1. The child variables are reused across blocks without
                        ' effect on the output.
                        child1 = xmlelementRadiceRet.appendChild(xmlDoc1.CreateElement("Item"))
                        child2 = child1.AppendChild(xmlDoc1.CreateElement("Codice"))
                        child2.InnerText = reader("ICD9_1")
                    End If

                    If Not IsDBNull(reader("ICD9_2")) Then
                        child3 = xmlelementRadiceRet.appendChild(xmlDoc1.CreateElement("Item"))
                        child4 = child3.AppendChild(xmlDoc1.CreateElement("Codice"))
                        child4.InnerText = reader("ICD9_2")
                    End If

                    If Not IsDBNull(reader("ICD9_3")) Then
                        child5 = xmlelementRadiceRet.appendChild(xmlDoc1.CreateElement("Item"))
                        child1 = child5.AppendChild(xmlDoc1.CreateElement("Codice"))
                        child1.InnerText = reader("ICD9_3")
                    End If

                    If Not IsDBNull(reader("ICD9_4")) Then
                        child3 = xmlelementRadiceRet.appendChild(xmlDoc1.CreateElement("Item"))
                        child2 = child3.AppendChild(xmlDoc1.CreateElement("Codice"))
                        child2.InnerText = reader("ICD9_4")
                    End If

                    If Not IsDBNull(reader("ICD9_5")) Then
                        child4 = xmlelementRadiceRet.appendChild(xmlDoc1.CreateElement("Item"))
                        child5 = child4.AppendChild(xmlDoc1.CreateElement("Codice"))
                        child5.InnerText = reader("ICD9_5")
                    End If

                    ' The file is saved only after the ICD9 element was added, so a certificate
                    ' with no ICD9 codes keeps the file as GeneraXMLCertMed wrote it.
                    xmlDoc1.Save(nomefile)
                End If
            End If
            reader.Close()
        Catch ex As Exception
            MsgBox("Creazione XML Err:" & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Adds a TipoDomanda list with one Item/Sigla for each Boolean flag that is True. The order is
    ''' fixed: InvCiv, Cieco, Sordo, Handicap, Disabile, SordoCieco. With no flag set, the file is
    ''' left untouched.
    ''' </summary>
    Private Sub CreaNodiTipoDomanda(ByVal CodFiscPaziente As String)
        Dim reader As OleDb.OleDbDataReader
        Try
            reader = New OleDbCommand("select IsInvCiv,IsCieco,IsSordo,IsHandicap,IsDisabile, IsSordoCieco from Cert_Certificato where IdCertificato = " & getValue(Glob_NumeroCertificato.Trim, Nothing), Cn_Domande).ExecuteReader

            If reader.Read AndAlso reader.HasRows Then

                ' Or evaluates all six tests, and if any flag is True the file is loaded and the
                ' list built.
                If (reader("IsInvCiv") = True Or reader("IsCieco") = True Or reader("IsSordo") = True Or reader("IsHandicap") = True _
                 Or reader("IsDisabile") = True Or reader("IsSordoCieco") = True) Then


                    Dim nomefile As String
                    Dim xmlDoc1 As XmlDocument
                    Dim xmlelementRadice As Object
                    Dim xmlelementRadiceRet As Object
                    Dim child1, child2, child3, child4, child5, child6 As XmlElement
                    nomefile = PathFileCertificato

                    xmlDoc1 = New XmlDocument()
                    xmlDoc1.Load(nomefile)
                    xmlelementRadice = xmlDoc1.CreateElement("TipoDomanda")
                    xmlelementRadiceRet = xmlDoc1.DocumentElement.AppendChild(xmlelementRadice)

                    ' Each flag maps to a fixed Sigla string written verbatim, so two flags set
                    ' give two Items in the order of these blocks.
                    If reader("IsInvCiv") = True Then
                        child1 = xmlelementRadiceRet.appendChild(xmlDoc1.CreateElement("Item"))
                        child2 = child1.AppendChild(xmlDoc1.CreateElement("Sigla"))
                        child2.InnerText = "044.6"
                    End If
                    If reader("IsCieco") = True Then
                        child3 = xmlelementRadiceRet.appendChild(xmlDoc1.CreateElement("Item"))
                        child4 = child3.AppendChild(xmlDoc1.CreateElement("Sigla"))
                        child4.InnerText = "044.4"
                    End If
                    If reader("IsSordo") = True Then
                        child5 = xmlelementRadiceRet.appendChild(xmlDoc1.CreateElement("Item"))
                        child1 = child5.AppendChild(xmlDoc1.CreateElement("Sigla"))
                        child1.InnerText = "044.5"
                    End If
                    If reader("IsHandicap") = True Then
                        child3 = xmlelementRadiceRet.appendChild(xmlDoc1.CreateElement("Item"))
                        child2 = child3.AppendChild(xmlDoc1.CreateElement("Sigla"))
                        child2.InnerText = "104"
                    End If
                    If reader("IsDisabile") = True Then
                        child4 = xmlelementRadiceRet.appendChild(xmlDoc1.CreateElement("Item"))
                        child5 = child4.AppendChild(xmlDoc1.CreateElement("Sigla"))
                        child5.InnerText = "068"
                    End If

                    If reader("IsSordoCieco") = True Then
                        child6 = xmlelementRadiceRet.appendChild(xmlDoc1.CreateElement("Item"))
                        child1 = child6.AppendChild(xmlDoc1.CreateElement("Sigla"))
                        child1.InnerText = "044.A"
                    End If

                    xmlDoc1.Save(nomefile)

                End If
            End If
            reader.Close()
        Catch ex As Exception
            MsgBox("Creazione XML Err:" & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Always appends Provenienza with a CodiceOperatore child to the root, with no condition and
    ''' no Try. PathFileCertificato must name an existing, loadable file.
    ''' </summary>
    Private Sub CreaProvenienza(ByVal CodFiscPaziente As String)
        Dim nomefile As String
        Dim xmlDoc1 As XmlDocument
        Dim xmlelementRadice As Object
        Dim xmlelementRadiceRet As Object
        Dim child1 As XmlElement
        nomefile = PathFileCertificato
        xmlDoc1 = New XmlDocument()
        xmlDoc1.Load(nomefile)
        xmlelementRadice = xmlDoc1.CreateElement("Provenienza")
        xmlelementRadiceRet = xmlDoc1.DocumentElement.AppendChild(xmlelementRadice)
        child1 = xmlelementRadiceRet.appendChild(xmlDoc1.CreateElement("CodiceOperatore"))
        ' The Integer 4 is converted to the text "4" by the InnerText assignment.
        child1.InnerText = 4
        xmlDoc1.Save(nomefile)
    End Sub
#End Region

#Region "Surroghe: Quadro A - B - Note Generali"

    ''' <summary>
    ''' Fills QuadroA in two phases. It first appends Luogo, Data, Ora, Causato, Mezzo, Infortunato,
    ''' TipoMezzo and Targa, with "N" flag defaults. It then overwrites them from the Surroga_A row
    ''' and conditionally appends Assicurazione, Responsabile and Trasportato. NotizieGenerali is
    ''' filled afterwards whether or not the row existed. The helper subs report their own errors,
    ''' so True is returned unless an exception escapes here.
    ''' </summary>
    Public Function Nodo_SurrogaA(ByVal QuadroA As XmlNode, ByVal NotizieGenerali As XmlNode, ByVal annoDomanda As String, ByVal Cod_PatrAss As String, ByVal Cod_Ufficio As String, ByVal Num_Domanda As String)

        Dim resDateInc, resPlaceInc, resDateHour As XmlNode

        Try

            'Creo i nodi relativi a Luogo, Data e Ora
            resPlaceInc = QuadroA.AppendChild(XmlDomanda.CreateElement("Luogo"))
            resDateInc = QuadroA.AppendChild(XmlDomanda.CreateElement("Data"))
            resDateHour = QuadroA.AppendChild(XmlDomanda.CreateElement("Ora"))


            Dim ConTratto As XmlNode
            Dim attrMezzoIdentificato As XmlAttribute
            Dim AttrMezzoAssicurato As XmlAttribute
            Dim infSog As String

            Dim tipoMezzo As XmlNode
            Dim reader As OleDb.OleDbDataReader
            Dim reader2 As OleDb.OleDbDataReader
            Dim attrConduc As XmlAttribute
            Dim attrTrasp As XmlAttribute
            Dim AttrPedon As XmlAttribute
            Dim AttrAltro As XmlAttribute
            Dim attrDaVeicolo As XmlAttribute
            Dim AttrNatanteMotore As XmlAttribute

            'Creo il nodo relativo al Causato con i suoi attributi
            Dim Causato As XmlNode
            Causato = QuadroA.AppendChild(XmlDomanda.CreateElement("Causato"))
            attrDaVeicolo = Causato.Attributes.Append(XmlDomanda.CreateAttribute("DaVeicolo"))
            AttrNatanteMotore = Causato.Attributes.Append(XmlDomanda.CreateAttribute("DaNatanteMotore"))
            ' The "N" defaults give every flag attribute a value even when the row is missing or a
            ' column is NULL.
            attrDaVeicolo.InnerText = "N"
            AttrNatanteMotore.InnerText = "N"

            'Creo il nodo relativo al Mezzo
            '1- creo il nodo
            Dim mezzoCausante As XmlNode
            mezzoCausante = QuadroA.AppendChild(XmlDomanda.CreateElement("Mezzo"))

            '2- creo gli attributi
            attrMezzoIdentificato = mezzoCausante.Attributes.Append(XmlDomanda.CreateAttribute("Identificato"))
            AttrMezzoAssicurato = mezzoCausante.Attributes.Append(XmlDomanda.CreateAttribute("Assicurato"))
            attrMezzoIdentificato.InnerText = "N"
            AttrMezzoAssicurato.InnerText = "N"

            'creo il nodo padre Infortunato
            'creo gli attributi del nodo Infortunato
            ConTratto = QuadroA.AppendChild(XmlDomanda.CreateElement("Infortunato"))
            attrConduc = ConTratto.Attributes.Append(XmlDomanda.CreateAttribute("Conducente"))
            attrTrasp = ConTratto.Attributes.Append(XmlDomanda.CreateAttribute("Trasportato"))
            AttrPedon = ConTratto.Attributes.Append(XmlDomanda.CreateAttribute("Pedone"))
            AttrAltro = ConTratto.Attributes.Append(XmlDomanda.CreateAttribute("AltroMezzo"))
            attrConduc.InnerText = "N"
            attrTrasp.InnerText = "N"
            AttrPedon.InnerText = "N"
            AttrAltro.InnerText = "N"

            ' Creo Nodo tipoMezzo
            tipoMezzo = QuadroA.AppendChild(XmlDomanda.CreateElement("TipoMezzo"))
            ' Creo Nodo targa
            Dim targa As XmlNode
            targa = QuadroA.AppendChild(XmlDomanda.CreateElement("Targa"))

            ' Inserisco dati al  nodo Surroga A
            reader = NuovoComando("select * from Surroga_A  where anno = ? and Cod_Patronato = ? " & _
                                        "and Cod_Ufficio = ? and Numero_Domanda = ? ", Cn_Domande, _
                                        CInt(annoDomanda), Cod_PatrAss, Cod_Ufficio, Num_Domanda).ExecuteReader()
            ' With no Surroga_A row, every element keeps its empty text or "N" default.
            If reader.Read AndAlso reader.HasRows Then
                If Not IsDBNull(reader("Cod_Fisco_Comune")) Then
                    Dim Cod_Fisco_Comune As String = reader("Cod_Fisco_Comune")
                    ' The place is decoded through Cn_Decod while reader is still open, and
                    ' without a match Luogo stays empty.
                    reader2 = NuovoComando(" SELECT Comune FROM Cod_Fisco_Comuni where Codice = ? ", Cn_Decod, Cod_Fisco_Comune).ExecuteReader()
                    If reader2.Read AndAlso reader2.HasRows Then
                        If Not IsDBNull(reader2("Comune")) Then
                            resPlaceInc.InnerText = reader2("Comune")
                        End If
                    End If
                    reader2.Close()
                End If

                If Not IsDBNull(reader("Data")) Then
                    ' The inner test repeats the NULL check and adds the 1900 sentinel, so a
                    ' stored sentinel date leaves Data empty.
                    If Not (IsDBNull(reader("Data")) OrElse CDate(reader("Data")) = CDate("01/01/1900")) Then
                        resDateInc.InnerText = CDate(reader("Data")).ToString("dd-MM-yyyy")
                    End If
                End If

                If Not IsDBNull(reader("Ora")) Then
                    resDateHour.InnerText = reader("Ora")
                End If

                ' inserisco gli attributi DaVeicolo / DaNatanteMotore del nodo Causato 
                If Not IsDBNull(reader("Mezzo_Causante")) Then
                    Dim mezzoInfo As String = reader("Mezzo_Causante").ToString
                    ' "V" marks DaVeicolo and "N" marks DaNatanteMotore. Any other value leaves
                    ' both at "N".
                    If mezzoInfo = "V" Then
                        attrDaVeicolo.InnerText = "S"
                    ElseIf mezzoInfo = "N" Then
                        AttrNatanteMotore.InnerText = "S"
                    End If

                End If

                'Mezzo
                If Not IsDBNull(reader("Is_Identificato")) AndAlso CStr(reader("Is_Identificato")) = "True" Then
                    ' CStr on a Boolean column gives "True" or "False", so only a stored True sets
                    ' "S".
                    attrMezzoIdentificato.InnerText = "S"
                Else : attrMezzoIdentificato.InnerText = "N"
                End If
                If Not IsDBNull(reader("Is_Assicurato")) AndAlso CStr(reader("Is_Assicurato")) = "True" Then
                    AttrMezzoAssicurato.InnerText = "S"
                Else : AttrMezzoAssicurato.InnerText = "N"
                End If

                'tipoInfortunato
                If Not IsDBNull(reader("TipoInfortunato")) Then
                    ' TipoInfortunato "C", "T", "P" or "A" sets exactly one of Conducente,
                    ' Trasportato, Pedone or AltroMezzo to "S". Other values leave all four at
                    ' "N".
                    infSog = reader("TipoInfortunato").ToString
                    If infSog = "C" Then
                        attrConduc.InnerText = "S"
                    ElseIf infSog = "T" Then
                        attrTrasp.InnerText = "S"
                    ElseIf infSog = "P" Then
                        AttrPedon.InnerText = "S"
                    ElseIf infSog = "A" Then
                        AttrAltro.InnerText = "S"
                    End If
                End If

                ' Mezzo tipo e Targa
                If Not IsDBNull(reader("TipoMezzo")) Then
                    tipoMezzo.InnerText = reader("TipoMezzo")
                End If
                If Not IsDBNull(reader("TargaMezzo")) Then
                    targa.InnerText = reader("TargaMezzo")
                End If

                Dim Auto As XmlNode

                'assicurazione del mezzo, solo se l'infortunato è il conducente
                If Not IsDBNull(reader("IdAssicurazione")) AndAlso reader("IdAssicurazione") <> 0 AndAlso attrConduc.InnerText = "S" Then
                    ' This block depends on Conducente having been set from TipoInfortunato just
                    ' above, so that step must stay before it. CreaNodoAssicurazione writes the
                    ' policy as attributes on the Assicurazione element.
                    Dim IdAssicurazione As Integer = reader("IdAssicurazione") 'Visualizzazione dei dati relativi a una determinata assicurazione
                    'inserisco il nodo
                    Auto = QuadroA.AppendChild(XmlDomanda.CreateElement("Assicurazione"))
                    CreaNodoAssicurazione(Auto, IdAssicurazione)
                End If

                '--- cancello i nodi TipoMezzo e Targa se l'infortunato è trasportato o pedone
                If attrTrasp.InnerText = "S" Or AttrPedon.InnerText = "S" Then
                    ' For a passenger or a pedestrian, TipoMezzo and Targa are removed from
                    ' QuadroA even if they were filled.
                    QuadroA.RemoveChild(tipoMezzo)
                    QuadroA.RemoveChild(targa)
                End If

                Dim Responsabile As XmlNode


                If Not IsDBNull(reader("IdConducente_Responsabile")) Then
                    ' mi prendo l'id del conducente resp. e lo passo alla funzione
                    If reader("IdConducente_Responsabile") <> 0 Then

                        Dim IdConducResp As Integer = reader("IdConducente_Responsabile")

                        'inserisco il nodo
                        Responsabile = QuadroA.AppendChild(XmlDomanda.CreateElement("Responsabile"))
                        ' CreaNodoConducente adds name, street and city attributes to
                        ' Responsabile. This code then adds DatiProprietario, TipoMezzo and Targa,
                        ' and CreaNodoAssicurazione adds the policy attributes to the same
                        ' element. Everything about the responsible driver is therefore carried as
                        ' attributes, not children.
                        CreaNodoConducente(Responsabile, IdConducResp)

                        If Not IsDBNull(reader("Proprietario")) AndAlso CStr(reader("Proprietario")) <> "" Then
                            Dim attrProprietario As XmlAttribute
                            attrProprietario = Responsabile.Attributes.Append(XmlDomanda.CreateAttribute("DatiProprietario"))
                            attrProprietario.InnerText = reader("Proprietario")
                        End If

                        ' tipo e targa del responsabile
                        If Not IsDBNull(reader("TipoMezzo_Responsabile")) Then
                            Dim tipMez As XmlAttribute
                            tipMez = Responsabile.Attributes.Append(XmlDomanda.CreateAttribute("TipoMezzo"))
                            tipMez.InnerText = reader("TipoMezzo_Responsabile")
                        End If
                        If Not IsDBNull(reader("TargaMezzo_Responsabile")) Then
                            Dim targaResp As XmlAttribute
                            targaResp = Responsabile.Attributes.Append(XmlDomanda.CreateAttribute("Targa"))
                            targaResp.InnerText = reader("TargaMezzo_Responsabile")
                        End If

                        If Not IsDBNull(reader("IdKeyAssicurazione_Responsabile")) AndAlso reader("IdKeyAssicurazione_Responsabile") <> 0 Then
                            Dim IdKeyAssUfficio As Integer = reader("IdKeyAssicurazione_Responsabile")
                            ' The policy here comes from IdKeyAssicurazione_Responsabile and is
                            ' attached to the Responsabile element itself.
                            CreaNodoAssicurazione(Responsabile, IdKeyAssUfficio)
                        End If

                    End If
                End If

                Dim trasportato As XmlNode

                ' Trasportato is built only in the passenger case. It uses the injured person's
                ' driver id and the _CondInfortunato columns, with the same attribute layout as
                ' Responsabile.
                If Not IsDBNull(reader("IdConducente_Infortunato")) AndAlso reader("IdConducente_Infortunato") <> 0 AndAlso attrTrasp.InnerText = "S" Then
                    Dim IdConducTrasp As Integer = reader("IdConducente_Infortunato")
                    'inserisco il nodo
                    trasportato = QuadroA.AppendChild(XmlDomanda.CreateElement("Trasportato"))
                    CreaNodoConducente(trasportato, IdConducTrasp)

                    If Not IsDBNull(reader("Proprietario_CondInfortunato")) AndAlso CStr(reader("Proprietario_CondInfortunato")) <> "" Then
                        Dim attrProprietario As XmlAttribute
                        attrProprietario = trasportato.Attributes.Append(XmlDomanda.CreateAttribute("DatiProprietario"))
                        attrProprietario.InnerText = reader("Proprietario_CondInfortunato")
                    End If

                    ' tipo e targa del mezzo del conducente
                    If Not IsDBNull(reader("TipoMezzo_CondInfortunato")) Then
                        Dim tipMez As XmlAttribute
                        tipMez = trasportato.Attributes.Append(XmlDomanda.CreateAttribute("TipoMezzo"))
                        tipMez.InnerText = reader("TipoMezzo_CondInfortunato")
                    End If
                    If Not IsDBNull(reader("TargaMezzo_CondInfortunato")) Then
                        Dim targaResp As XmlAttribute
                        targaResp = trasportato.Attributes.Append(XmlDomanda.CreateAttribute("Targa"))
                        targaResp.InnerText = reader("TargaMezzo_CondInfortunato")
                    End If

                    If Not IsDBNull(reader("IdAssicurazione_CondInfortunato")) AndAlso reader("IdAssicurazione_CondInfortunato") <> 0 Then
                        Dim IdKeyAssUfficio As Integer = reader("IdAssicurazione_CondInfortunato")
                        CreaNodoAssicurazione(trasportato, IdKeyAssUfficio)
                    End If
                End If

                reader.Close()
            End If
            ' The row branch already closed the reader; this Close covers the no-row path.
            reader.Close()

            ' Passing "A" makes it read Surroga_A. It runs even when no Surroga_A row was found,
            ' which leaves NotizieGenerali as an empty skeleton.
            CreaNodoNotizieGenerali(NotizieGenerali, "A", annoDomanda, Cod_PatrAss, Cod_Ufficio, Num_Domanda)

            Return True

        Catch ex As Exception
            MsgBox("Creazione XML Err:" & ex.Message, MsgBoxStyle.Critical)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Fills QuadroB with Luogo, Data and Ora from Surroga_B. When IdSoggettoSurroga is non-zero,
    ''' it adds a ResponsabileIllecitoProfessionale element whose attributes describe that subject.
    ''' NotizieGenerali is filled only when the Surroga_B row exists. Surroga_B is keyed by
    ''' Numero_Pratica, and annoDomanda is bound as the string received, without the CInt used for
    ''' Surroga_A.
    ''' </summary>
    Public Function Nodo_SurrogaB(ByVal QuadroB As XmlNode, ByVal NotizieGenerali As XmlNode, ByVal annoDomanda As String, ByVal Cod_PatrAss As String, ByVal Cod_Ufficio As String, ByVal Num_Domanda As String)

        Dim resDateInc, resPlaceInc, resDateHour As XmlNode
        Dim reader, reader2, readerSogg As OleDb.OleDbDataReader
        Dim Cod_Fisco_Comune As String

        Try

            'Creo i nodi relativi a Luogo, Data e Ora
            resPlaceInc = QuadroB.AppendChild(XmlDomanda.CreateElement("Luogo"))
            resDateInc = QuadroB.AppendChild(XmlDomanda.CreateElement("Data"))
            resDateHour = QuadroB.AppendChild(XmlDomanda.CreateElement("Ora"))


            ' Inserisco dati al Quadro B
            reader = NuovoComando(" select * from Surroga_B  where anno = ? and Cod_Patronato = ? " & _
                                        "and Cod_Ufficio = ? and Numero_Pratica = ? ", Cn_Domande, _
                                        annoDomanda, Cod_PatrAss, Cod_Ufficio, Num_Domanda).ExecuteReader()


            ' With no Surroga_B row, Luogo, Data and Ora stay empty and nothing else is added.
            If reader.Read AndAlso reader.HasRows Then
                If Not IsDBNull(reader("Cod_Fisco_Comune")) Then
                    Cod_Fisco_Comune = reader("Cod_Fisco_Comune")
                    reader2 = NuovoComando(" SELECT Comune FROM Cod_Fisco_Comuni where Codice = ? ", Cn_Decod, Cod_Fisco_Comune).ExecuteReader()
                    If reader2.Read AndAlso reader2.HasRows Then
                        If Not IsDBNull(reader2("Comune")) Then
                            resPlaceInc.InnerText = reader2("Comune")
                        End If
                    End If
                    reader2.Close()
                End If

                If Not IsDBNull(reader("Data")) Then
                    If Not (IsDBNull(reader("Data")) OrElse CDate(reader("Data")) = CDate("01/01/1900")) Then
                        resDateInc.InnerText = CDate(reader("Data")).ToString("dd-MM-yyyy")
                    End If
                End If


                If Not IsDBNull(reader("Ora")) Then
                    resDateHour.InnerText = reader("Ora")
                End If

                ' A zero or NULL IdSoggettoSurroga skips the professional element entirely.
                If Not IsDBNull(reader("IdSoggettoSurroga")) AndAlso reader("IdSoggettoSurroga") <> 0 Then
                    ' prendo l'id per identificare il soggetto surroga 
                    Dim IdSogg As Integer = reader("IdSoggettoSurroga")

                    ' The id is an Integer, so it is concatenated into the query text as digits.
                    readerSogg = New OleDbCommand(" select * from Dati_SoggettoSurroga  where ID_SoggettoSurroga = " & IdSogg, Cn_Domande).ExecuteReader()

                    If readerSogg.Read AndAlso readerSogg.HasRows Then


                        '----- resp Illecito Prof (Soggetto Surroga )
                        Dim respIlleProf As XmlNode
                        ' Citta, ViaOPiazza and RagioneSociale are created only for non-NULL
                        ' columns. Nome and Cognome are always created and removed afterwards if
                        ' they stayed empty.
                        respIlleProf = QuadroB.AppendChild(XmlDomanda.CreateElement("ResponsabileIllecitoProfessionale"))

                        ' Crea attributi di resp Illec prof.
                        Dim cittResp As XmlAttribute
                        If Not IsDBNull(readerSogg("Cod_Fisco_Comune")) Then
                            cittResp = respIlleProf.Attributes.Append(XmlDomanda.CreateAttribute("Citta"))
                        End If

                        Dim viaPiazza As XmlAttribute
                        If Not IsDBNull(readerSogg("Via")) Then
                            viaPiazza = respIlleProf.Attributes.Append(XmlDomanda.CreateAttribute("ViaOPiazza"))
                        End If

                        Dim nomeResp As XmlAttribute
                        Dim cognResp As XmlAttribute
                        Dim RagSocResp As XmlAttribute

                        nomeResp = respIlleProf.Attributes.Append(XmlDomanda.CreateAttribute("Nome"))
                        cognResp = respIlleProf.Attributes.Append(XmlDomanda.CreateAttribute("Cognome"))

                        If Not IsDBNull(readerSogg("Ragione_Sociale")) Then
                            RagSocResp = respIlleProf.Attributes.Append(XmlDomanda.CreateAttribute("RagioneSociale"))
                        End If

                        ' Valorizzo parte generica Attributi
                        If Not IsDBNull(readerSogg("Ragione_Sociale")) Then RagSocResp.InnerText = readerSogg("Ragione_Sociale")
                        If Not IsDBNull(readerSogg("Cognome")) Then cognResp.InnerText = readerSogg("Cognome")
                        If Not IsDBNull(readerSogg("Nome")) Then nomeResp.InnerText = readerSogg("Nome")
                        If Not IsDBNull(readerSogg("Via")) Then viaPiazza.InnerText = readerSogg("Via")

                        If Not IsDBNull(readerSogg("Cod_Fisco_Comune")) Then
                            ' Citta first gets the raw municipality code, then is overwritten by
                            ' the decoded name when the lookup finds one. Without a match, the
                            ' code itself remains.
                            cittResp.InnerText = readerSogg("Cod_Fisco_Comune")

                            ' inserisco il nome del comune della sede
                            Cod_Fisco_Comune = readerSogg("Cod_Fisco_Comune")
                            reader2 = NuovoComando(" SELECT Comune FROM Cod_Fisco_Comuni where Codice = ? ", Cn_Decod, Cod_Fisco_Comune).ExecuteReader()
                            If reader2.Read AndAlso reader2.HasRows Then
                                If Not IsDBNull(reader2("Comune")) Then
                                    cittResp.InnerText = reader2("Comune")
                                End If
                            End If
                            reader2.Close()
                        End If

                        readerSogg.Close()
                        ' rimuove attributi vuoti
                        If RagSocResp IsNot Nothing AndAlso RagSocResp.InnerText = "" Then respIlleProf.Attributes.Remove(RagSocResp)
                        ' RagSocResp exists only when Ragione_Sociale was non-NULL, hence the
                        ' IsNot Nothing check on it. Nome and Cognome always exist, so they are
                        ' tested directly.
                        If nomeResp.InnerText = "" Then respIlleProf.Attributes.Remove(nomeResp)
                        If cognResp.InnerText = "" Then respIlleProf.Attributes.Remove(cognResp)

                    End If

                End If

                ' This runs only inside the row branch. With no Surroga_B row, NotizieGenerali
                ' stays as the empty element created by Nodo_MetadatiDomanda.
                CreaNodoNotizieGenerali(NotizieGenerali, "B", annoDomanda, Cod_PatrAss, Cod_Ufficio, Num_Domanda)

            End If

            reader.Close()

            Return True

        Catch ex As Exception
            MsgBox("Creazione XML Err SurrogaB:" & ex.Message, MsgBoxStyle.Critical)
            Return False

        End Try


    End Function

    ''' <summary>
    ''' Appends the full NotizieGenerali skeleton, then fills it from the Surroga_A or Surroga_B
    ''' row. Most flags become "S" only for a stored "S" and "N" otherwise; ProcedimentoCivile is
    ''' inverted and is "N" only for a stored "N". Testimoni, AutoritaIntervenute and an all-empty
    ''' Legale are removed, but only when a row was found. Errors are shown and swallowed.
    ''' </summary>
    Private Sub CreaNodoNotizieGenerali(ByVal NotizieGenerali As XmlNode, ByVal tipoSurroga As String, ByVal annoDomanda As String, ByVal Cod_PatrAss As String, ByVal Cod_Ufficio As String, ByVal Num_Domanda As String)

        Dim nodoAvvocato, FlagDenuncia As XmlNode
        Dim reader, reader2 As OleDb.OleDbDataReader
        Dim Cod_Fisco_Comune As String
        Try
            Dim attrNomeProf, attrCognProf, attrCittadProf, attrViaProf As XmlAttribute
            Dim descrEvento As XmlNode
            Dim testimoniInc As XmlNode
            Dim autoInc As XmlNode
            Dim proceduraCivile As XmlNode
            Dim queryStr As String
            Dim queryStr1 As String

            ' Both tables are read through the same column names below; they differ in the name of
            ' the application-number column.
            queryStr = " select * from Surroga_A    where anno = ? and Cod_Patronato = ? " & _
                        "and Cod_Ufficio = ? and Numero_Domanda = ?"

            queryStr1 = " select * from Surroga_B    where anno = ? and Cod_Patronato = ? " & _
                        "and Cod_Ufficio = ? and Numero_Pratica = ?"
            '---------------------------------------------------

            ' Creo nodo Descrizione evento in Notizie Generali
            descrEvento = NotizieGenerali.AppendChild(XmlDomanda.CreateElement("DescrizioneEvento"))

            ' creo nodo Testimoni
            testimoniInc = NotizieGenerali.AppendChild(XmlDomanda.CreateElement("Testimoni"))

            ' creo nodo Autorita
            autoInc = NotizieGenerali.AppendChild(XmlDomanda.CreateElement("AutoritaIntervenute"))

            ' creo nodo Denuncia
            FlagDenuncia = NotizieGenerali.AppendChild(XmlDomanda.CreateElement("DenunciaAssicurazione"))

            ' creo nodo Procedimento Civile
            proceduraCivile = NotizieGenerali.AppendChild(XmlDomanda.CreateElement("ProcedimentoCivile"))
            'creo il nodo Legale (avvocato di parte civile)
            nodoAvvocato = NotizieGenerali.AppendChild(XmlDomanda.CreateElement("Legale"))

            ' Creo attributi nodo legale


            attrCittadProf = nodoAvvocato.Attributes.Append(XmlDomanda.CreateAttribute("Citta"))
            attrViaProf = nodoAvvocato.Attributes.Append(XmlDomanda.CreateAttribute("ViaOPiazza"))
            attrNomeProf = nodoAvvocato.Attributes.Append(XmlDomanda.CreateAttribute("Nome"))
            attrCognProf = nodoAvvocato.Attributes.Append(XmlDomanda.CreateAttribute("Cognome"))

            ' creo nodo Risarcito
            Dim risarcito As XmlNode
            risarcito = NotizieGenerali.AppendChild(XmlDomanda.CreateElement("RisarcimentoDanno"))


            ' creo nodo reato
            Dim reato As XmlNode
            reato = NotizieGenerali.AppendChild(XmlDomanda.CreateElement("Reato"))

            ' creo nodo Penale in corso
            Dim procedimPenIncorso As XmlNode
            procedimPenIncorso = NotizieGenerali.AppendChild(XmlDomanda.CreateElement("ProcedimentoPenaleInCorso"))

            ' creo nodo Querela
            Dim Querela As XmlNode
            Querela = NotizieGenerali.AppendChild(XmlDomanda.CreateElement("Querela"))

            ' creo nodo Parte Civile
            Dim ParteCivile As XmlNode
            ParteCivile = NotizieGenerali.AppendChild(XmlDomanda.CreateElement("CostituitoOParteCivile"))


            ' Any tipoSurroga other than "A" selects Surroga_B, and only the Surroga_A branch
            ' converts the year with CInt.
            If tipoSurroga = "A" Then

                reader = NuovoComando(queryStr, Cn_Domande, CInt(annoDomanda), Cod_PatrAss, Cod_Ufficio, Num_Domanda).ExecuteReader()

            Else
                reader = NuovoComando(queryStr1, Cn_Domande, annoDomanda, Cod_PatrAss, Cod_Ufficio, Num_Domanda).ExecuteReader()
            End If

            ' Without a row, every child stays, empty, including Legale with its four empty
            ' attributes.
            If reader.Read AndAlso reader.HasRows Then

                ' Inserisco dati al nodo Notizie Generali ----------------
                ' Descrizione Evento, testimoni, Autorita, denuncia e Proc. Civili
                '--------------------------------------------------------------------
                If Not IsDBNull(reader("DescrizioneEvento")) Then
                    descrEvento.InnerText = reader("DescrizioneEvento")
                End If

                If Not IsDBNull(reader("Testimoni")) Then
                    testimoniInc.InnerText = reader("Testimoni")
                End If
                If Not IsDBNull(reader("Autorità")) Then
                    autoInc.InnerText = reader("Autorità")
                End If

                ' For example, Denuncia "S" gives "S", while "N", "s" or NULL give "N". The same
                ' exact-match rule applies to risarcito, reato, penale, querela and parteCivile.
                If Not IsDBNull(reader("Denuncia")) AndAlso CStr(reader("Denuncia")) = "S" Then
                    FlagDenuncia.InnerText = "S"
                Else : FlagDenuncia.InnerText = "N"
                End If
                'Inserisco dati al nodo Risarcito
                If Not IsDBNull(reader("risarcito")) AndAlso CStr(reader("risarcito")) = "S" Then
                    risarcito.InnerText = "S"
                    ' riporto l'eventuale somma risarcita
                    If Not IsDBNull(reader("misura")) AndAlso CStr(reader("misura")) <> "" Then
                        Dim Misura As XmlAttribute
                        Misura = risarcito.Attributes.Append(XmlDomanda.CreateAttribute("SaldoDi"))
                        Misura.InnerText = reader("misura")
                    End If
                Else : risarcito.InnerText = "N"
                End If
                'Inserisco dati al nodo Reato
                If Not IsDBNull(reader("reato")) AndAlso CStr(reader("reato")) = "S" Then
                    reato.InnerText = "S"
                Else : reato.InnerText = "N"
                End If
                'Inserisco dati al nodo Proc. Penale
                If Not IsDBNull(reader("penale")) AndAlso CStr(reader("penale")) = "S" Then
                    procedimPenIncorso.InnerText = "S"
                Else : procedimPenIncorso.InnerText = "N"
                End If
                'Inserisco dati al nodo Querela
                If Not IsDBNull(reader("querela")) AndAlso CStr(reader("querela")) = "S" Then
                    Querela.InnerText = "S"
                Else : Querela.InnerText = "N"
                End If
                'Inserisco dati al nodo Parte Civile
                If Not IsDBNull(reader("parteCivile")) AndAlso CStr(reader("parteCivile")) = "S" Then
                    ParteCivile.InnerText = "S"
                Else : ParteCivile.InnerText = "N"
                End If

                'Inserisco dati al nodo Procedimento Civile
                If Not IsDBNull(reader("ProcCivile")) AndAlso CStr(reader("ProcCivile")) = "N" Then
                    ' The rule is inverted here: only a stored "N" gives "N", while NULL or any
                    ' other value gives "S".
                    proceduraCivile.InnerText = "N"
                Else : proceduraCivile.InnerText = "S"

                    Dim nomePresso As XmlAttribute

                    ' PressoUfficioDi is added only when ProcCivile is exactly "S" and
                    ' ufficioGiudiziario is non-empty.
                    If Not IsDBNull(reader("ufficioGiudiziario")) AndAlso CStr(reader("ProcCivile")) = "S" AndAlso CStr(reader("ufficioGiudiziario")) <> "" Then
                        nomePresso = proceduraCivile.Attributes.Append(XmlDomanda.CreateAttribute("PressoUfficioDi"))
                        nomePresso.InnerText = reader("ufficioGiudiziario")
                    End If

                End If

                ' rimozione dei nodi con valore vuoto
                If testimoniInc.InnerText = "" Then NotizieGenerali.RemoveChild(testimoniInc)
                ' AutoritaIntervenute is removed when empty, like Testimoni above, while
                ' DescrizioneEvento always stays.
                If autoInc.InnerText = "" Then NotizieGenerali.RemoveChild(autoInc)

                ' inserisco dati Avvocato Parte Civile
                If Not IsDBNull(reader("CognProf")) Then
                    attrCognProf.InnerText = reader("CognProf")
                End If
                If Not IsDBNull(reader("NomeProf")) Then attrNomeProf.InnerText = reader("NomeProf")

                'Inserisco il comune del Legale (avvocato PC) --------------------------------------------------

                If Not IsDBNull(reader("Cod_Fisco_ComProf")) Then
                    Cod_Fisco_Comune = reader("Cod_Fisco_ComProf")
                    reader2 = NuovoComando(" SELECT Comune FROM Cod_Fisco_Comuni where Codice = ? ", Cn_Decod, Cod_Fisco_Comune).ExecuteReader()
                    If reader2.Read AndAlso reader2.HasRows Then
                        If Not IsDBNull(reader2("Comune")) Then
                            attrCittadProf.InnerText = reader2("Comune")
                        End If
                    End If
                    reader2.Close()
                End If

                ' ViaProf is the last Legale attribute filled. Legale is removed afterwards only
                ' if all four attributes stayed empty, which also requires the municipality to be
                ' NULL or unmatched.
                If Not IsDBNull(reader("ViaProf")) Then attrViaProf.InnerText = reader("ViaProf")
                reader.Close()
                'rimuovo nodo legale se vuoto
                If attrCognProf.InnerText = "" AndAlso attrNomeProf.InnerText = "" AndAlso attrCittadProf.InnerText = "" AndAlso attrViaProf.InnerText = "" Then _
                NotizieGenerali.RemoveChild(nodoAvvocato)

            End If

        Catch ex As Exception
            MsgBox("Creazione XML Err NotizieGenerali:" & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Adds policy attributes to the node it receives: an Assicurazione, Responsabile or
    ''' Trasportato element. Each attribute is created only when its column is non-NULL and filled
    ''' in a second pass using the same tests, so the two passes must stay in step. Errors are shown
    ''' and swallowed.
    ''' </summary>
    Private Sub CreaNodoAssicurazione(ByVal Assicurazione As XmlNode, ByVal idAssicurazione As Integer)

        Try
            Dim agenziaPolAss As XmlAttribute
            Dim viaPoliz As XmlAttribute
            Dim numPolAss As XmlAttribute
            Dim scadPoliz As XmlAttribute
            Dim nCompagn As XmlAttribute
            Dim reader As OleDb.OleDbDataReader

            ' The id is an Integer concatenated as digits, and a missing row leaves the node
            ' unchanged.
            reader = New OleDbCommand(" select * from Assicurazione  where IDAssicurazione = " & idAssicurazione, Cn_Domande).ExecuteReader()
            If reader.Read AndAlso reader.HasRows Then
                ' Creo attributi del  nodo Assicurazione
                If Not IsDBNull(reader("Compagnia")) Then
                    nCompagn = Assicurazione.Attributes.Append(XmlDomanda.CreateAttribute("NomeCompagnia"))
                End If

                If Not IsDBNull(reader("Agenzia")) Then
                    agenziaPolAss = Assicurazione.Attributes.Append(XmlDomanda.CreateAttribute("AgenziaDi"))
                End If
                If Not IsDBNull(reader("Via")) Then
                    viaPoliz = Assicurazione.Attributes.Append(XmlDomanda.CreateAttribute("ViaAgenzia"))
                End If

                If Not IsDBNull(reader("Numero_Polizza")) Then
                    numPolAss = Assicurazione.Attributes.Append(XmlDomanda.CreateAttribute("NumeroPolizza"))
                End If

                ' A Scadenza equal to "/  /", a date mask with no digits, counts as absent. Any
                ' other non-NULL value is reformatted below as dd-MM-yyyy.
                If Not IsDBNull(reader("Scadenza")) AndAlso reader("Scadenza") <> "/  /" Then
                    scadPoliz = Assicurazione.Attributes.Append(XmlDomanda.CreateAttribute("DataScadenzaPolizza"))
                End If

                ' Associo valori agli attributi del nodo Assicurazione relativi ai dati dell'assicurazione attinente all'avvenimento
                If Not IsDBNull(reader("Compagnia")) Then
                    nCompagn.InnerText = reader("Compagnia")
                End If
                If Not IsDBNull(reader("Agenzia")) Then
                    agenziaPolAss.InnerText = reader("Agenzia")
                End If

                ' When Civico is present, ViaAgenzia becomes the street, a space and the number;
                ' for example, "Via X" and "12" give "Via X 12".
                If Not IsDBNull(reader("Via")) Then
                    viaPoliz.InnerText = reader("Via")
                End If
                ' il civico viene concatenato alla via nella stessa stringa xml
                If Not IsDBNull(reader("Civico")) Then viaPoliz.InnerText = viaPoliz.InnerText & " " & reader("Civico")

                If Not IsDBNull(reader("Numero_Polizza")) Then
                    numPolAss.InnerText = reader("Numero_Polizza")
                End If

                If Not IsDBNull(reader("Scadenza")) AndAlso reader("Scadenza") <> "/  /" Then
                    scadPoliz.InnerText = CDate(reader("Scadenza")).ToString("dd-MM-yyyy")
                End If

                reader.Close()
            End If

        Catch ex As Exception
            MsgBox("Creazione XML Err Assicurazione:" & ex.Message, MsgBoxStyle.Critical)

        End Try
    End Sub

    ''' <summary>
    ''' Adds Cognome, Nome and, when present, ViaOPiazza and Citta attributes to the node it
    ''' receives, from the Dati_SoggettoSurroga row with that id. Citta receives only the decoded
    ''' municipality name and stays empty when the lookup finds nothing. The professional's Citta in
    ''' Nodo_SurrogaB instead keeps the raw code.
    ''' </summary>
    Private Sub CreaNodoConducente(ByVal ConducenteResponsabile As XmlNode, ByVal idConducenteResp As Integer)

        Try
            Dim attrCognRespons As XmlAttribute
            Dim attrNomeRespons As XmlAttribute
            Dim attrViaPiazza As XmlAttribute
            Dim attrCittadResp As XmlAttribute
            Dim reader, reader2 As OleDb.OleDbDataReader
            Dim Cod_Fisco_Comune As String

            ' Creo attributi nodo conducente responsabile
            reader = New OleDbCommand(" select * from Dati_SoggettoSurroga  where ID_SoggettoSurroga = " & idConducenteResp, Cn_Domande).ExecuteReader()

            If reader.Read AndAlso reader.HasRows Then
                ' Cognome and Nome are always created when the row exists, even if they stay
                ' empty.
                attrCognRespons = ConducenteResponsabile.Attributes.Append(XmlDomanda.CreateAttribute("Cognome"))
                attrNomeRespons = ConducenteResponsabile.Attributes.Append(XmlDomanda.CreateAttribute("Nome"))
                If Not IsDBNull(reader("Via")) Then
                    attrViaPiazza = ConducenteResponsabile.Attributes.Append(XmlDomanda.CreateAttribute("ViaOPiazza"))
                End If
                If Not IsDBNull(reader("Cod_Fisco_Comune")) Then
                    attrCittadResp = ConducenteResponsabile.Attributes.Append(XmlDomanda.CreateAttribute("Citta"))
                End If

                ' popolo
                If Not IsDBNull(reader("Cognome")) Then
                    attrCognRespons.InnerText = reader("Cognome")
                End If
                If Not IsDBNull(reader("Nome")) Then
                    attrNomeRespons.InnerText = reader("Nome")
                End If
                If Not IsDBNull(reader("Via")) Then
                    attrViaPiazza.InnerText = reader("Via")
                End If

                ' The extra empty-string test skips the lookup for a blank code, which leaves
                ' Citta empty.
                If Not IsDBNull(reader("Cod_Fisco_Comune")) AndAlso CStr(reader("Cod_Fisco_Comune")) <> "" Then
                    Cod_Fisco_Comune = reader("Cod_Fisco_Comune")
                    reader2 = NuovoComando(" SELECT Comune FROM Cod_Fisco_Comuni where Codice = ? ", Cn_Decod, Cod_Fisco_Comune).ExecuteReader()
                    If reader2.Read AndAlso reader2.HasRows Then
                        If Not IsDBNull(reader2("Comune")) Then
                            attrCittadResp.InnerText = reader2("Comune")
                        End If

                    End If
                    reader2.Close()
                End If
                reader.Close()

            End If

        Catch ex As Exception
            MsgBox("Creazione XML Err Conducente Responsabile:" & ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

#End Region


End Module
