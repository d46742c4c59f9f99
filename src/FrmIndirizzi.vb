' Edits the residence, temporary-domicile and correspondence addresses of the current subject,
' reading and writing rows keyed by the global year, patronage, office and request codes. Loading
' binds three province lists, then CaricaDati pushes the stored codes into the combos so that
' their SelectedIndexChanged handlers cascade from province to localities to CAPs to ASLs. The
' Inibisci flag switches that cascade off while a list is being rebound. AbilitaConferma ties the
' save button to the mandatory residence fields, and checkForm applies the cross-field rules.
' btnsalva_Click writes the residence to dati_soggetto and, for subject type "R0", the other two
' addresses to dati_dichiarazione.
Imports System.Data.OleDb
Public Class FrmIndirizzi

    ''' <summary>
    ''' Set after a successful save; btnannulla_Click closes without asking when it is True.
    ''' </summary>
    Dim salvato As Boolean = False
    ''' <summary>
    ''' While True, the province handlers and the CAP loaders skip their work, so rebinding a
    ''' combo's DataSource (which raises SelectedIndexChanged) does not start the next step of the
    ''' cascade from a half-built list.
    ''' </summary>
    Dim Inibisci As Boolean = False
    ''' <summary>
    ''' Becomes True the first time the residence CAP list is loaded and is never reset in this
    ''' class, so from then on every residence CAP selection change runs the ASL lookup in
    ''' cboCapRes_SelectedIndexChanged, including the changes raised by rebinding the CAP list.
    ''' </summary>
    Dim AslCap As Boolean = False
    ''' <summary>
    ''' Same role as AslCap, but for the domicile CAP list and cboAslDim.
    ''' </summary>
    Dim AslCapDimora As Boolean = False
    Dim AslCapComunicazioni As Boolean = False
    Dim FlagInserimento As Boolean = False

    ''' <summary>
    ''' Turns a global or combo value into parameter text; Nothing becomes an empty string, so
    ''' AddWithValue never receives Nothing through this helper.
    ''' </summary>
    Private Function TestoParametro(ByVal valore As Object) As String
        If valore Is Nothing Then Return ""
        Return valore.ToString
    End Function

    ''' <summary>
    ''' Enables save only when all six residence inputs are filled: province, locality, CAP and ASL
    ''' must have a selection, and street and civic number must have non-blank text. It starts from
    ''' enabled, and the first missing item disables the button and exits. For example, with
    ''' province and locality chosen but the street blank, the third test disables it and CAP and
    ''' ASL are never checked. Domicile and correspondence fields are not read here.
    ''' </summary>
    Public Sub AbilitaConferma()
        btnsalva.Enabled = True
        If cboprores.SelectedIndex = -1 Then
            btnsalva.Enabled = False
            Exit Sub
        Else
            If cbolocres.SelectedIndex = -1 Then
                btnsalva.Enabled = False
                Exit Sub
            Else
                If txtindres.Text.Trim = "" Then
                    btnsalva.Enabled = False
                    Exit Sub
                Else
                    If cboCapRes.SelectedIndex = -1 Then
                        btnsalva.Enabled = False
                        Exit Sub
                    Else
                        If txtcivres.Text.Trim = "" Then
                            btnsalva.Enabled = False
                            Exit Sub
                        Else
                            If CboASLRes.SelectedIndex = -1 Then
                                btnsalva.Enabled = False
                                Exit Sub
                            Else

                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub FrmIndirizzi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FlagInserimento = True
        ' Inibisci stays True while the three province lists are bound, so the binding does not
        ' start locality loading through the province handlers.
        Inibisci = True
        'LOCALITA' RESIDENZA
        Dim loc1 As New OleDbDataAdapter("select * from province order by descrizione", Cn_Decod)
        Dim tab1 As New DataTable
        loc1.Fill(tab1)
        cboprores.DataSource = tab1
        cboprores.ValueMember = "Codice"
        cboprores.DisplayMember = "Descrizione"
        loc1.Dispose()
        ' SelectedIndex -1 leaves the province empty, so nothing is preselected and
        ' AbilitaConferma treats it as missing.
        cboprores.SelectedIndex = -1
        'DOMICILIATO A
        Dim loc2 As New OleDbDataAdapter("select * from province order by descrizione", Cn_Decod)
        Dim tab2 As New DataTable
        loc2.Fill(tab2)
        cboprodim.DataSource = tab2
        cboprodim.ValueMember = "Codice"
        cboprodim.DisplayMember = "Descrizione"
        loc2.Dispose()
        cboprodim.SelectedIndex = -1
        'PER LE COMUNICAZIONI VA INVIATO A
        Dim loc As New OleDbDataAdapter("select * from province order by descrizione", Cn_Decod)
        Dim tab As New DataTable
        loc.Fill(tab)
        cboprocom.DataSource = tab
        cboprocom.ValueMember = "Codice"
        cboprocom.DisplayMember = "Descrizione"
        loc.Dispose()
        cboprocom.SelectedIndex = -1
        ' Cleared here rather than at the end, so that the codes set in CaricaDati fire the
        ' province and locality handlers and load the lists those codes need.
        Inibisci = False
        ' Order matters: CaricaDati fills the fields, InitForm then enables or locks the groups
        ' for the mode, and AbilitaConferma sets the save button from the loaded residence.
        CaricaDati()
        InitForm()
        AbilitaConferma()


    End Sub
    ''' <summary>
    ''' In Variazione mode the residence group is editable, and the domicile and correspondence
    ''' groups are editable only for subject type "R0" on the parent form; the seven residence
    ''' inputs get the Obbligatorio colour. In Consultazione mode the save button is hidden and all
    ''' three groups are disabled. Any other mode leaves the designer state untouched.
    ''' </summary>
    Public Sub InitForm()
        Select Case ModalitaFlusso
            Case TipoModalitaFlusso.Variazione
                gbxres.Enabled = True
                If FrmAnagrafica.cboTipSog.SelectedValue = "R0" Then
                    gbxdim.Enabled = True
                    gbxcom.Enabled = True
                Else
                    gbxdim.Enabled = False
                    gbxcom.Enabled = False
                End If
                cbolocres.BackColor = Obbligatorio
                cboprores.BackColor = Obbligatorio
                txtprores.BackColor = Obbligatorio
                txtindres.BackColor = Obbligatorio
                cboCapRes.BackColor = Obbligatorio
                txtcivres.BackColor = Obbligatorio
                CboASLRes.BackColor = Obbligatorio
                btnsalva.Visible = True
            Case TipoModalitaFlusso.Consultazione
                btnsalva.Visible = False
                gbxres.Enabled = False
                gbxdim.Enabled = False
                gbxcom.Enabled = False
        End Select
    End Sub
    ''' <summary>
    ''' Loads the stored addresses into the controls. The residence row of dati_soggetto is found by
    ''' year, patronage, office, request number and the upper-cased subject type, and only its first
    ''' row is read. The assignment order follows the cascade: setting the province fires its
    ''' handler, which loads that province's localities so the locality code can be matched. That in
    ''' turn loads the CAPs, whose selection loads the ASLs before CodAslRes is set.
    ''' </summary>
    Public Sub CaricaDati()
        txtcodfis.Text = FrmAnagrafica.txtCodfisc.Text
        txttipsog.Text = FrmAnagrafica.cboTipSog.SelectedValue
        'caricamento residente in
        Dim cmdSoggetto As New OleDbCommand("select Cod_Fisco_Comune, Cod_Prov_Residenza, Via, Civico, CAP, CodAslRes from dati_soggetto  where anno = ? and Cod_Patronato = ? and Cod_Ufficio = ? and Num_Pratica = ?  and tipologia_soggetto = ? ", Cn_Domande)
        cmdSoggetto.Parameters.AddWithValue("@anno", TestoParametro(Glob_AnnoCorrente))
        cmdSoggetto.Parameters.AddWithValue("@Cod_Patronato", TestoParametro(Glob_CodicePatronato))
        cmdSoggetto.Parameters.AddWithValue("@Cod_Ufficio", TestoParametro(Glob_CodiceUfficio))
        cmdSoggetto.Parameters.AddWithValue("@Num_Pratica", TestoParametro(Glob_NumeroDomanda))
        cmdSoggetto.Parameters.AddWithValue("@tipologia_soggetto", txttipsog.Text.Trim.ToUpper)
        Dim cmd As OleDbDataReader = cmdSoggetto.ExecuteReader
        ' Read returns False when no row matches, leaving the residence controls empty; AndAlso
        ' then skips HasRows.
        If cmd.Read AndAlso cmd.HasRows Then
            FlagInserimento = False
            ' Each column is copied only when it is not null, so an empty column leaves its
            ' control blank.
            If Not IsDBNull(cmd.Item("Cod_Prov_Residenza")) Then cboprores.SelectedValue = cmd.Item("Cod_Prov_Residenza").ToString
            If Not IsDBNull(cmd.Item("cod_fisco_comune")) Then cbolocres.SelectedValue = cmd.Item("cod_fisco_comune").ToString
            If Not IsDBNull(cmd.Item("via")) Then txtindres.Text = cmd.Item("Via").ToString
            If Not IsDBNull(cmd.Item("civico")) Then txtcivres.Text = cmd.Item("civico").ToString
            ' cap and CodAslRes are assigned without a DBNull test; DBNull.Value.ToString yields
            ' an empty string.
            cboCapRes.SelectedValue = cmd.Item("cap").ToString
            CboASLRes.SelectedValue = cmd.Item("CodAslRes").ToString
        End If
        ' The reader is closed before the next command runs on Cn_Domande, because an OleDb
        ' connection serves one open reader at a time.
        cmd.Close()
        'caricamento domiciliato a
        If FrmAnagrafica.cboTipSog.SelectedValue = "R0" Then
            ' dati_dichiarazione is keyed by the same global codes under different column names
            ' and without the subject type.
            Dim cmdDichiarazione As New OleDbCommand("select * from dati_dichiarazione  where anno = ? and cod_patrass = ? and cod_ufficio = ? and num_domanda = ?  ", Cn_Domande)
            cmdDichiarazione.Parameters.AddWithValue("@anno", TestoParametro(Glob_AnnoCorrente))
            cmdDichiarazione.Parameters.AddWithValue("@cod_patrass", TestoParametro(Glob_CodicePatronato))
            cmdDichiarazione.Parameters.AddWithValue("@cod_ufficio", TestoParametro(Glob_CodiceUfficio))
            cmdDichiarazione.Parameters.AddWithValue("@num_domanda", TestoParametro(Glob_NumeroDomanda))
            Dim cmd1 As OleDbDataReader = cmdDichiarazione.ExecuteReader
            If cmd1.Read AndAlso cmd1.HasRows Then
                FlagInserimento = False
                ' The correspondence province is set before its locality, so the locality list is
                ' already loaded when Cod_Fisco_Comune_Com is matched.
                If Not IsDBNull(cmd1.Item("Cod_Prov_Com")) Then cboprocom.SelectedValue = cmd1.Item("Cod_Prov_Com").ToString
                If Not IsDBNull(cmd1.Item("Cod_Prov_Dimora")) Then cboprodim.SelectedValue = cmd1.Item("Cod_Prov_Dimora").ToString
                If Not IsDBNull(cmd1.Item("Via_Dimora")) Then txtinddim.Text = cmd1.Item("Via_Dimora").ToString
                If Not IsDBNull(cmd1.Item("Cod_Fisco_Comune_Dimora")) Then cbolocdim.SelectedValue = cmd1.Item("Cod_Fisco_Comune_Dimora").ToString
                If Not IsDBNull(cmd1.Item("Civico_Dimora")) Then TXTcivdim.Text = cmd1.Item("Civico_Dimora").ToString
                ' The domicile CAP is put into the combo's Text, matching btnsalva_Click, which
                ' saves CboCAPdim.Text rather than a selected value.
                If Not IsDBNull(cmd1.Item("Cap_Dimora")) Then CboCAPdim.Text = cmd1.Item("Cap_Dimora").ToString
                If Not IsDBNull(cmd1.Item("Denom_Residenziale")) Then txtresidenziale.Text = cmd1.Item("Denom_Residenziale").ToString
                If Not IsDBNull(cmd1.Item("Denom_Ist_Ricovero")) Then txtricovero.Text = cmd1.Item("Denom_Ist_Ricovero").ToString
                If Not IsDBNull(cmd1.Item("Nome_Dimora")) Then txtnomdim.Text = cmd1.Item("Nome_Dimora").ToString
                If Not IsDBNull(cmd1.Item("Cognome_Dimora")) Then txtcogdim.Text = cmd1.Item("Cognome_Dimora").ToString
                If Not IsDBNull(cmd1.Item("Cod_Prov_Com")) Then cboprocom.SelectedValue = cmd1.Item("Cod_Prov_Com").ToString
                If Not IsDBNull(cmd1.Item("Cod_Fisco_Comune_Com")) Then cboloccom.SelectedValue = cmd1.Item("Cod_Fisco_Comune_Com").ToString
                If Not IsDBNull(cmd1.Item("Via_Com")) Then txtindcom.Text = cmd1.Item("Via_Com").ToString
                If Not IsDBNull(cmd1.Item("Civico_Com")) Then txtcivcom.Text = cmd1.Item("Civico_Com").ToString
                If Not IsDBNull(cmd1.Item("CAP_Com")) Then Cbocapcom.Text = cmd1.Item("CAP_Com").ToString
                If Not IsDBNull(cmd1.Item("Nome_Com")) Then txtnomcom.Text = cmd1.Item("Nome_Com").ToString
                If Not IsDBNull(cmd1.Item("Cognome_Com")) Then txtcogcom.Text = cmd1.Item("Cognome_Com").ToString
                If Not IsDBNull(cmd1.Item("EveCom_Cog")) Then txtcogEvCom.Text = cmd1.Item("EveCom_Cog").ToString
                If Not IsDBNull(cmd1.Item("EveCom_Nom")) Then txtnomEvCom.Text = cmd1.Item("EveCom_Nom").ToString
                If Not IsDBNull(cmd1.Item("EveCom_Mail")) Then txtMailEvCom.Text = cmd1.Item("EveCom_Mail").ToString
                If Not IsDBNull(cmd1.Item("EveCom_Tel")) Then txttelEvCom.Text = cmd1.Item("EveCom_Tel").ToString
                ' The domicile ASL is assigned last, after the domicile province, locality and CAP
                ' fields that precede it.
                If Not IsDBNull(cmd1.Item("CodASLDim")) Then cboAslDim.SelectedValue = cmd1.Item("CodASLDim").ToString
            End If
            cmd1.Close()
        End If

    End Sub
    ''' <summary>
    ''' Reloads the locality combo for one address block ("res", "dim" or "com"); any other value
    ''' does nothing. Localities are filtered by the province code in the matching hidden text box
    ''' (txtprores, txtprodim or txtprocom), which the province handler fills before calling, and by
    ''' situazione = '1'. Inibisci is held True during binding so the locality's
    ''' SelectedIndexChanged does not load CAPs for the first row of the new list. The selection is
    ''' then cleared to -1.
    ''' </summary>
    Public Sub CARICACOMUNI(ByVal TipInd As String)
        Select Case TipInd
            Case "res"
                Inibisci = True
                'CARICAMENTO COMUNI per PROVINCIA di RESIDENZA
                Dim loc As New OleDbDataAdapter("select * from cod_fisco_comuni where siglaprovincia = ? and situazione = '1' order by comune", Cn_Decod)
                loc.SelectCommand.Parameters.AddWithValue("@siglaprovincia", txtprores.Text.Trim)
                Dim tab As New DataTable
                loc.Fill(tab)
                cbolocres.DataSource = tab
                cbolocres.ValueMember = "codice"
                cbolocres.DisplayMember = "comune"
                loc.Dispose()
                cbolocres.SelectedIndex = -1
                Inibisci = False
                'FINE RESIDENZA
            Case "dim"
                'DOMICILIATO A
                Inibisci = True
                Dim loc As New OleDbDataAdapter("select * from cod_fisco_comuni where siglaprovincia = ? and situazione = '1' order by comune", Cn_Decod)
                loc.SelectCommand.Parameters.AddWithValue("@siglaprovincia", txtprodim.Text.Trim)
                Dim tab As New DataTable
                loc.Fill(tab)
                cbolocdim.DataSource = tab
                cbolocdim.ValueMember = "codice"
                cbolocdim.DisplayMember = "comune"
                loc.Dispose()
                cbolocdim.SelectedIndex = -1
                Inibisci = False
            Case "com"
                'CARICAMENTO COMUNI per PROVINCIA per LE COMUNICAZIONI
                Inibisci = True
                Dim loc As New OleDbDataAdapter("select * from cod_fisco_comuni where siglaprovincia = ? and situazione = '1'  order by comune", Cn_Decod)
                loc.SelectCommand.Parameters.AddWithValue("@siglaprovincia", txtprocom.Text.Trim)
                Dim tab As New DataTable
                loc.Fill(tab)
                cboloccom.DataSource = tab
                cboloccom.ValueMember = "codice"
                cboloccom.DisplayMember = "comune"
                loc.Dispose()
                cboloccom.SelectedIndex = -1
                Inibisci = False
        End Select

    End Sub
    ''' <summary>
    ''' Returns False at the first broken rule after showing its message, so the user sees one
    ''' problem at a time. The rules are checked in a fixed order: text lengths, the single domicile
    ''' reference, typed combo text, name pairs, the extra contact, and then the completeness of the
    ''' domicile and correspondence blocks.
    ''' </summary>
    Public Function checkForm() As Boolean
        ' Street and civic number share a 42-character limit after trimming. For example, a
        ' 36-character street with a 7-character number totals 43 and is rejected, while 35 + 7 =
        ' 42 passes.
        If txtindres.Text.Trim.Length + txtcivres.Text.Trim.Length > 42 Then
            MsgBox("Il campo indirizzo e civico del pannello Indirizzi della sezione 'Residente in:', non possono superare la lunghezza complessiva di 42 caratteri", MsgBoxStyle.Critical)
            Return False
        End If
        If txtinddim.Text.Trim.Length + TXTcivdim.Text.Trim.Length > 42 Then
            MsgBox("Il campo indirizzo e civico del pannello Indirizzi della sezione 'Temporaneamente domiciliato a', non possono superare la lunghezza complessiva di 42 caratteri", MsgBoxStyle.Critical)
            Return False
        End If
        If txtindcom.Text.Trim.Length + txtcivcom.Text.Trim.Length > 42 Then
            MsgBox("Il campo indirizzo e civico del pannello Indirizzi della sezione 'Le Comunicazioni verranno inviate a:', non possono superare la lunghezza complessiva di 42 caratteri", MsgBoxStyle.Critical)
            Return False
        End If
        ' Name plus surname is limited to 39 characters in each of the three name pairs checked
        ' below.
        If txtnomdim.Text.Trim.Length + txtcogdim.Text.Trim.Length > 39 Then
            MsgBox("Il campo nome e cognome del pannello Indirizzi della sezione 'Temporaneamente domiciliato a', non possono superare la lunghezza complessiva di 39 caratteri", MsgBoxStyle.Critical)
            Return False
        End If
        If txtnomcom.Text.Trim.Length + txtcogcom.Text.Trim.Length > 39 Then
            MsgBox("Il campo nome e cognome del pannello Indirizzi della sezione 'Le Comunicazioni verranno inviate a:', non possono superare la lunghezza complessiva di 39 caratteri", MsgBoxStyle.Critical)
            Return False
        End If
        If txtcogEvCom.Text.Trim.Length + txtnomEvCom.Text.Trim.Length > 39 Then
            MsgBox("Il campo nome e cognome del pannello Indirizzi della sezione 'Eventuali comunicazioni..', non possono superare la lunghezza complessiva di 39 caratteri", MsgBoxStyle.Critical)
            Return False
        End If
        ' The residential-structure and institution names are each limited to 40 trimmed
        ' characters.
        If txtresidenziale.Text.Trim.Length > 40 Then
            MsgBox("Il campo Struttura residenziale del pannello Indirizzi della sezione 'Temporaneamente domiciliato a', non può superare la lunghezza complessiva di 40 caratteri", MsgBoxStyle.Critical)
            Return False
        End If
        If txtricovero.Text.Trim.Length > 40 Then
            MsgBox("Il campo Ricoverato presso del pannello Indirizzi della sezione 'Temporaneamente domiciliato a', non può superare la lunghezza complessiva di 40 caratteri", MsgBoxStyle.Critical)
            Return False
        End If
        ' Counts how many of the three domicile references are used: the name/surname pair counts
        ' once, then the institution and the residential structure. For example, a surname plus a
        ' residential structure gives 2 and is rejected. The two structure fields are tested
        ' untrimmed, so text made only of spaces still counts.
        Dim contaricovero As Integer = 0
        If txtcogdim.Text.Trim & txtnomdim.Text.Trim <> "" Then
            contaricovero += 1
        End If
        If txtricovero.Text <> "" Then
            contaricovero += 1
        End If
        If txtresidenziale.Text <> "" Then
            contaricovero += 1
        End If
        If contaricovero > 1 Then
            MsgBox("Per il domicilio è possibile indicare un solo riferimento tra quelli possibili.", MsgBoxStyle.Exclamation)
            Return False
        End If

        'verifica solo se la provincia è filtrata
        If cboloccom.Text.Trim <> "" And cboloccom.SelectedValue Is Nothing Then
            MsgBox("La località per le comunicazioni non è stata indicata correttamente.", MsgBoxStyle.Exclamation)
            Return False
        End If
        'verifica solo se la provincia è filtrata
        If cboprocom.Text.Trim <> "" And cboprocom.SelectedValue Is Nothing Then
            MsgBox("La provincia per le comunicazioni non è stata indicata correttamente.", MsgBoxStyle.Exclamation)
            Return False
        End If
        'verifica solo se la provincia è filtrata
        If cbolocres.Text.Trim <> "" And cbolocres.SelectedValue Is Nothing Then
            MsgBox("La località di residenza non è stata indicata correttamente.", MsgBoxStyle.Exclamation)
            Return False
        End If
        'verifica solo se la provincia è filtrata
        If cboprores.Text.Trim <> "" And cboprores.SelectedValue Is Nothing Then
            MsgBox("La provincia di residenza non è stata indicata correttamente.", MsgBoxStyle.Exclamation)
            Return False
        End If
        'verifica solo se la provincia è filtrata
        If cbolocdim.Text.Trim <> "" And cbolocdim.SelectedValue Is Nothing Then
            MsgBox("La località del domicilio non è stata indicata correttamente.", MsgBoxStyle.Exclamation)
            Return False
        End If
        'verifica solo se la provincia è filtrata
        If cboprodim.Text.Trim <> "" And cboprodim.SelectedValue Is Nothing Then
            MsgBox("La provincia del domicilio non è stata indicata correttamente.", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' And binds tighter than Or, so this is true exactly when one of name and surname is
        ' filled and the other is blank.
        If txtnomdim.Text.Trim = "" And txtcogdim.Text.Trim <> "" Or txtnomdim.Text.Trim <> "" And txtcogdim.Text.Trim = "" Then
            MsgBox("In caso di domicilio temporaneo vanno specificati sia il nome che il cognome", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' An e-mail or phone for the extra contact requires both a name and a surname; the e-mail
        ' test only looks for an "@".
        If txtMailEvCom.Text.Trim <> "" Or txttelEvCom.Text.Trim <> "" Then
            If txtnomEvCom.Text.Trim = "" Or txtcogEvCom.Text.Trim = "" Then
                MsgBox("Nel caso si indichi un eventuale recapito aggiuntivo è necessario specificare anche il nominativo.", MsgBoxStyle.Exclamation)
                Return False
            End If
            If txtMailEvCom.Text.Trim <> "" Then
                If txtMailEvCom.Text.IndexOf("@") = -1 Then
                    MsgBox("Indirizzo Email non compilato correttamente.", MsgBoxStyle.Exclamation)
                    Return False
                End If
            End If
        End If
        ' Independently of e-mail and phone, a name without a surname (or the reverse) is rejected
        ' for the extra contact.
        If txtcogEvCom.Text.Trim <> "" Or txtnomEvCom.Text.Trim <> "" Then
            If txtcogEvCom.Text.Trim = "" Or txtnomEvCom.Text.Trim = "" Then
                MsgBox("Non è possibile indicare una sola informazione tra Nome e Cognome per un eventuale recapito aggiuntivo.", MsgBoxStyle.Exclamation)
                Return False
            End If
        End If

        ' When province, locality, CAP and civic number of the domicile are filled, the ASL is
        ' required. The next check then demands one of the person or structure references, tested
        ' on untrimmed text.
        If cboprodim.SelectedIndex <> -1 And cbolocdim.SelectedIndex <> -1 And CboCAPdim.Text.Trim <> "" And TXTcivdim.Text.Trim <> "" And cboAslDim.SelectedIndex = -1 Then
            MsgBox("Nel caso venga indicato il domicilio è obbligatorio selezionare la ASL di competenza.", MsgBoxStyle.Exclamation)
            Return False
        End If

        If cboprodim.SelectedIndex <> -1 And cbolocdim.SelectedIndex <> -1 And CboCAPdim.Text.Trim <> "" And TXTcivdim.Text.Trim <> "" And cboAslDim.SelectedIndex <> -1 And txtnomdim.Text = "" And txtcogdim.Text = "" And txtresidenziale.Text = "" And txtricovero.Text = "" Then
            MsgBox("Nel caso venga indicato il domicilio è obbligatorio inserire il nome oppure il cognome o la Struttura resid. o ricoverato presso.", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' All-or-nothing rule for the domicile: if any of province, locality, CAP, civic number or
        ' ASL is given, all five must be. For example, a CAP typed on its own fails here.
        If cboprodim.SelectedIndex <> -1 Or cbolocdim.SelectedIndex <> -1 Or CboCAPdim.Text.Trim <> "" Or TXTcivdim.Text.Trim <> "" Or cboAslDim.SelectedIndex <> -1 Then
            If cboprodim.SelectedIndex = -1 Or cbolocdim.SelectedIndex = -1 Or CboCAPdim.Text.Trim = "" Or TXTcivdim.Text.Trim = "" Or cboAslDim.SelectedIndex = -1 Then
                MsgBox("Nel caso venga indicato il domicilio è obbligatorio compilare tutti i campi dell'indirizzo.", MsgBoxStyle.Exclamation)
                Return False
            End If

        End If
        ' Same all-or-nothing rule for the correspondence block, over province, locality, CAP,
        ' civic number, name and surname.
        If cboprocom.SelectedIndex <> -1 Or cboloccom.SelectedIndex <> -1 Or Cbocapcom.Text.Trim <> "" Or txtcivcom.Text.Trim <> "" Or txtnomcom.Text <> "" Or txtcogcom.Text <> "" Then
            If cboprocom.SelectedIndex = -1 Or cboloccom.SelectedIndex = -1 Or Cbocapcom.Text.Trim = "" Or txtcivcom.Text.Trim = "" Or txtnomcom.Text = "" Or txtcogcom.Text = "" Then
                MsgBox("Nel caso venga indicato l'indrizzo per le comunicazioni è obbligatorio compilare tutti i campi.", MsgBoxStyle.Exclamation)
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Loads the distinct CAPs for the selected residence locality, matched by its code in
    ''' CAP_Sedi_NEW; Convert.ToString turns a missing selection into an empty string instead of
    ''' failing. The list is bound before AslCap is set, so the very first binding does not run the
    ''' ASL lookup. The selection is then cleared so the user picks a CAP.
    ''' </summary>
    Private Sub CaricaCAP()
        If Inibisci = False Then
            Dim cmd As New OleDbDataAdapter("select distinct(CAP) from CAP_Sedi_NEW where CODICECATASTALE = ? order by cap", Cn_Decod)
            cmd.SelectCommand.Parameters.AddWithValue("@CODICECATASTALE", Convert.ToString(cbolocres.SelectedValue))
            Dim tabC As New DataTable
            cmd.Fill(tabC)
            cboCapRes.DataSource = tabC
            cboCapRes.ValueMember = "cap"
            cboCapRes.DisplayMember = "cap"
            cmd.Dispose()
            cboCapRes.SelectedIndex = -1
            AslCap = True
        End If
    End Sub
    ''' <summary>
    ''' Domicile counterpart of CaricaCAP, filling CboCAPdim and setting AslCapDimora.
    ''' </summary>
    Private Sub CaricaCAPDomicilio()
        'carica la combo dei cap per DOMICILIATO A:
        If Inibisci = False Then
            Dim cmd As New OleDbDataAdapter("select distinct(CAP) from CAP_Sedi_NEW where CODICECATASTALE = ? order by cap", Cn_Decod)
            cmd.SelectCommand.Parameters.AddWithValue("@CODICECATASTALE", Convert.ToString(cbolocdim.SelectedValue))
            Dim tabC As New DataTable
            cmd.Fill(tabC)
            CboCAPdim.DataSource = tabC
            CboCAPdim.ValueMember = "cap"
            CboCAPdim.DisplayMember = "cap"
            cmd.Dispose()
            CboCAPdim.SelectedIndex = -1
            AslCapDimora = True
        End If
    End Sub
    ''' <summary>
    ''' Correspondence counterpart of CaricaCAP, filling Cbocapcom from the selected correspondence
    ''' locality.
    ''' </summary>
    Private Sub CaricaCAPComunicazioni()
        'carica la combo dei cap Per le Comunicazioni:
        If Inibisci = False Then
            Dim cmd As New OleDbDataAdapter("select distinct(CAP) from CAP_Sedi_NEW where CODICECATASTALE = ? order by cap", Cn_Decod)
            cmd.SelectCommand.Parameters.AddWithValue("@CODICECATASTALE", Convert.ToString(cboloccom.SelectedValue))
            Dim tabC As New DataTable
            cmd.Fill(tabC)
            Cbocapcom.DataSource = tabC
            Cbocapcom.ValueMember = "cap"
            Cbocapcom.DisplayMember = "cap"
            cmd.Dispose()
            Cbocapcom.SelectedIndex = -1
            AslCapComunicazioni = True
        End If
    End Sub
    ''' <summary>
    ''' On a new residence province, the hidden txtprores receives its code, the localities are
    ''' reloaded for it, and the CAP and ASL selections are cleared. AbilitaConferma runs even while
    ''' Inibisci is set, so the save button also follows the province bindings made during Load.
    ''' </summary>
    Private Sub cboprores_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboprores.SelectedIndexChanged
        If Inibisci = False Then
            'carica Comuni per provincia
            txtprores.Text = cboprores.SelectedValue
            CARICACOMUNI("res")
            'ripulisce combo cap
            cboCapRes.SelectedIndex = -1
            CboASLRes.SelectedIndex = -1
            CboASLRes.Text = ""
        End If
        AbilitaConferma()
    End Sub
    ''' <summary>
    ''' Domicile counterpart of the residence province handler: it copies the code, reloads the
    ''' localities and clears the CAP and ASL.
    ''' </summary>
    Private Sub cboprodim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboprodim.SelectedIndexChanged
        'DOMICILIATO A
        If Inibisci = False Then
            txtprodim.Text = cboprodim.SelectedValue
            CARICACOMUNI("dim")
            'ripulisce combo cap
            CboCAPdim.SelectedIndex = -1
            cboAslDim.SelectedIndex = -1
            cboAslDim.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Copies the new correspondence province code and reloads the correspondence localities for
    ''' it.
    ''' </summary>
    Private Sub cboprocom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboprocom.SelectedIndexChanged
        'PER LE COMUNICAZIONI VA INVIATO A
        If Inibisci = False Then
            txtprocom.Text = cboprocom.SelectedValue
            CARICACOMUNI("com")

        End If
    End Sub
    ''' <summary>
    ''' A locality change loads its CAP list (skipped while Inibisci is True) and re-evaluates the
    ''' save button.
    ''' </summary>
    Private Sub cbolocres_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbolocres.SelectedIndexChanged
        CaricaCAP()
        AbilitaConferma()
    End Sub
    Private Sub cbolocdim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbolocdim.SelectedIndexChanged
        CaricaCAPDomicilio()
        AbilitaConferma()

    End Sub
    Private Sub cboloccom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboloccom.SelectedIndexChanged
        CaricaCAPComunicazioni()
        AbilitaConferma()
    End Sub
    Private Sub CboASLRes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboASLRes.SelectedIndexChanged
        AbilitaConferma()
    End Sub
    Private Sub cboAslDim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAslDim.SelectedIndexChanged
        AbilitaConferma()
    End Sub

    ''' <summary>
    ''' Fills the residence ASL list once AslCap is set. It first uses the ASL_CAP rows that match
    ''' both the chosen CAP and the locality code. If none match while a CAP is shown, it falls back
    ''' to every Cert_ASL entry of the residence province; for example, a CAP without ASL_CAP rows
    ''' lists all ASLs of that province.
    ''' </summary>
    Private Sub cboCapRes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCapRes.SelectedIndexChanged

        If AslCap = True Then
            ' loc is typed Object, so its SelectCommand, Fill and Dispose calls are late bound at
            ' run time.
            Dim loc As Object = New OleDbDataAdapter("select Asl_Codice, Asl_Descrizione from ASL_CAP where cap = ? and Cod_Belfiore = ? order by Asl_Descrizione", gLOBALI.Cn_Decod)
            loc.SelectCommand.Parameters.AddWithValue("@cap", TestoParametro(cboCapRes.SelectedValue))
            loc.SelectCommand.Parameters.AddWithValue("@Cod_Belfiore", TestoParametro(cbolocres.SelectedValue))
            Dim tab As New DataTable
            loc.Fill(tab)
            CboASLRes.DataSource = tab
            CboASLRes.ValueMember = "Asl_Codice"
            CboASLRes.DisplayMember = "Asl_Descrizione"
            loc.Dispose()
            CboASLRes.SelectedIndex = -1

            ' Items.Count is the row count of the table just bound. The CAP Text test stops the
            ' fallback when this change came from clearing the CAP selection.
            If CboASLRes.Items.Count = 0 And cboCapRes.Text <> "" Then
                loc = New OleDbDataAdapter("select Codice, Descrizione from Cert_ASL where provincia = ? order by Descrizione", gLOBALI.Cn_Decod)
                loc.SelectCommand.Parameters.AddWithValue("@provincia", TestoParametro(cboprores.SelectedValue))
                ' The fallback fills the same, still empty, DataTable; Fill adds the Codice and
                ' Descrizione columns beside the ASL_CAP ones, and the member names switch to
                ' match.
                loc.Fill(tab)
                CboASLRes.DataSource = tab
                CboASLRes.ValueMember = "Codice"
                CboASLRes.DisplayMember = "Descrizione"
                loc.Dispose()
                CboASLRes.SelectedIndex = -1
            End If
        End If

        AbilitaConferma()

    End Sub

    ''' <summary>
    ''' Domicile counterpart of the residence CAP handler: the same two-step ASL lookup using
    ''' CboCAPdim, cbolocdim and the domicile province.
    ''' </summary>
    Private Sub CboCAPdim_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCAPdim.SelectedIndexChanged

        If AslCapDimora = True Then
            Dim loc As Object = New OleDbDataAdapter("select Asl_Codice, Asl_Descrizione from ASL_CAP where cap = ? and Cod_Belfiore = ? order by Asl_Descrizione", gLOBALI.Cn_Decod)
            loc.SelectCommand.Parameters.AddWithValue("@cap", TestoParametro(CboCAPdim.SelectedValue))
            loc.SelectCommand.Parameters.AddWithValue("@Cod_Belfiore", TestoParametro(cbolocdim.SelectedValue))
            Dim tab As New DataTable
            loc.Fill(tab)
            cboAslDim.DataSource = tab
            cboAslDim.ValueMember = "Asl_Codice"
            cboAslDim.DisplayMember = "Asl_Descrizione"
            loc.Dispose()
            cboAslDim.SelectedIndex = -1

            If cboAslDim.Items.Count = 0 And CboCAPdim.Text <> "" Then
                loc = New OleDbDataAdapter("select Codice, Descrizione from Cert_ASL where provincia = ? order by Descrizione", gLOBALI.Cn_Decod)
                loc.SelectCommand.Parameters.AddWithValue("@provincia", TestoParametro(cboprodim.SelectedValue))
                loc.Fill(tab)
                cboAslDim.DataSource = tab
                cboAslDim.ValueMember = "Codice"
                cboAslDim.DisplayMember = "Descrizione"
                loc.Dispose()
                cboAslDim.SelectedIndex = -1
            End If

        End If

        AbilitaConferma()

    End Sub

    ''' <summary>
    ''' Saves only after checkForm passes. The residence update runs first, and the declaration
    ''' update runs only for subject type "R0". Both are UPDATE statements, so a key that matches no
    ''' row changes nothing and raises no error. Any exception shows its message and leaves the form
    ''' open.
    ''' </summary>
    Private Sub btnsalva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsalva.Click
        If checkForm() = False Then
            Exit Sub
        End If

        Try

            Dim w As OleDbCommand = New OleDbCommand
            w.Connection = Cn_Domande

            ' The @names are placeholders, but OleDb binds the parameters by position, so the Add
            ' calls below must follow the order of the text: the SET columns first, then the WHERE
            ' keys.
            w.CommandText = "update dati_soggetto set Cod_Fisco_Comune=@Cod_Fisco_Comune,Cod_Prov_Residenza=@Cod_Prov_Residenza,Via=@Via,Civico=@Civico,CAP=@CAP,  CodAslRes= @CodAslRes  where  anno = @anno and Cod_Patronato = @Cod_Patronato  and Cod_Ufficio = @Cod_Ufficio and Num_Pratica = @Num_Pratica and Tipologia_soggetto=@Tipologia_soggetto  "

            w.Parameters.Clear()

            w.Parameters.Add("@Cod_Fisco_Comune", getValue(cbolocres.SelectedValue, Nothing))
            w.Parameters.Add("@Cod_Prov_Residenza", getValue(cboprores.SelectedValue, Nothing))
            w.Parameters.Add("@Via", getValue(txtindres.Text.Trim, Nothing))
            w.Parameters.Add("@Civico", getValue(txtcivres.Text.Trim, Nothing))
            w.Parameters.Add("@CAP", getValue(cboCapRes.SelectedValue, Nothing))
            w.Parameters.Add("@CodAslRes", getValue(CboASLRes.SelectedValue, Nothing))

            w.Parameters.Add("@anno", getValue(Glob_AnnoCorrente, Nothing))
            w.Parameters.Add("@Cod_Patronato", getValue(Glob_CodicePatronato, Nothing))
            w.Parameters.Add("@Cod_Ufficio", getValue(Glob_CodiceUfficio, Nothing))
            w.Parameters.Add("@Num_Pratica ", getValue(Glob_NumeroDomanda, Nothing))
            w.Parameters.Add("@Tipologia_soggetto", getValue(txttipsog.Text.Trim.ToUpper, Nothing))

            w.ExecuteNonQuery()

            ' Recorded on the parent form right after the residence update, before the optional
            ' declaration update.
            FrmAnagrafica.OkNextInd = True

            If FrmAnagrafica.cboTipSog.SelectedValue = "R0" Then

                Dim w1 As OleDbCommand = New OleDbCommand
                w1.Connection = Cn_Domande

                ' Writes the domicile, correspondence and extra-contact fields in one statement.
                ' As above, the Add order must mirror the placeholders, ending with the four key
                ' values. The CAPs of these two blocks are taken from the combos' Text, not from
                ' SelectedValue.
                w1.CommandText = "update dati_dichiarazione  set Cod_Fisco_Comune_Dimora=@Cod_Fisco_Comune_Dimora,Cod_Prov_Dimora=@Cod_Prov_Dimora,Via_Dimora=@Via_Dimora,Civico_Dimora=@Civico_Dimora,CAP_Dimora=@CAP_Dimora,Nome_Dimora=@Nome_Dimora,Cognome_Dimora=@Cognome_Dimora,Denom_Residenziale=@Denom_Residenziale,Denom_Ist_Ricovero=@Denom_Ist_Ricovero,Cod_Fisco_Comune_Com=@Cod_Fisco_Comune_Com,Cod_Prov_Com=@Cod_Prov_Com,Via_Com=@Via_Com,Civico_Com=@Civico_Com,CAP_Com=@CAP_Com,Nome_Com=@Nome_Com,Cognome_Com=@Cognome_Com,  EveCom_Cog=@EveCom_Cog,  EveCom_Nom=@EveCom_Nom,  EveCom_Mail=@EveCom_Mail,  EveCom_Tel=@EveCom_Tel,  codasldim=@codasldim  where  anno = @anno and Cod_PatrAss = @Cod_PatrAss  and Cod_Ufficio = @Cod_Ufficio and Num_Domanda = @Num_Domanda   "

                w1.Parameters.Clear()

                w1.Parameters.Add("@Cod_Fisco_Comune_Dimora", getValue(cbolocdim.SelectedValue, Nothing))
                w1.Parameters.Add("@Cod_Prov_Dimora", getValue(cboprodim.SelectedValue, Nothing))
                w1.Parameters.Add("@Via_Dimora", getValue(txtinddim.Text.Trim, Nothing))
                w1.Parameters.Add("@Civico_Dimora", getValue(TXTcivdim.Text.Trim, Nothing))
                w1.Parameters.Add("@CAP_Dimora", getValue(CboCAPdim.Text.Trim, Nothing))
                w1.Parameters.Add("@Nome_Dimora", getValue(txtnomdim.Text.Trim, Nothing))
                w1.Parameters.Add("@Cognome_Dimora", getValue(txtcogdim.Text.Trim, Nothing))
                w1.Parameters.Add("@Denom_Residenziale", getValue(txtresidenziale.Text.Trim, Nothing))
                w1.Parameters.Add("@Denom_Ist_Ricovero", getValue(txtricovero.Text.Trim, Nothing))

                w1.Parameters.Add("@Cod_Fisco_Comune_Com", getValue(cboloccom.SelectedValue, Nothing))
                w1.Parameters.Add("@Cod_Prov_Com", getValue(cboprocom.SelectedValue, Nothing))

                w1.Parameters.Add("@Via_Com", getValue(txtindcom.Text.Trim, Nothing))
                w1.Parameters.Add("@Civico_Com", getValue(txtcivcom.Text.Trim, Nothing))
                w1.Parameters.Add("@CAP_Com", getValue(Cbocapcom.Text.Trim, Nothing))
                w1.Parameters.Add("@Nome_Com", getValue(txtnomcom.Text.Trim, Nothing))
                w1.Parameters.Add("@Cognome_Com", getValue(txtcogcom.Text.Trim, Nothing))

                w1.Parameters.Add("@EveCom_Cog", getValue(txtcogEvCom.Text.Trim, Nothing))
                w1.Parameters.Add("@EveCom_Nom", getValue(txtnomEvCom.Text.Trim, Nothing))
                w1.Parameters.Add("@EveCom_Mail", getValue(txtMailEvCom.Text.Trim, Nothing))
                w1.Parameters.Add("@EveCom_Tel", getValue(txttelEvCom.Text.Trim, Nothing))
                w1.Parameters.Add("@codasldim", getValue(cboAslDim.SelectedValue, Nothing))

                w1.Parameters.Add("@anno", getValue(Glob_AnnoCorrente, Nothing))
                w1.Parameters.Add("@Cod_PatrAss", getValue(Glob_CodicePatronato, Nothing))
                w1.Parameters.Add("@Cod_Ufficio", getValue(Glob_CodiceUfficio, Nothing))
                w1.Parameters.Add("@Num_Domanda ", getValue(Glob_NumeroDomanda, Nothing))

                w1.ExecuteNonQuery()

            End If

            salvato = True
            MsgBox("Dati correttamente salvati", MsgBoxStyle.Information)

            ' The parent's Next button is enabled only when both the address step (OkNextInd) and
            ' OkNextSog are marked done.
            If FrmAnagrafica.OkNextInd = True And FrmAnagrafica.OkNextSog = True Then
                FrmAnagrafica.btnNext.Enabled = True
            Else
                FrmAnagrafica.btnNext.Enabled = False
            End If
            Me.Close() : Me.Dispose()
        Catch ex As Exception
            MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' In Variazione mode, an unsaved form asks before discarding its changes. In Consultazione
    ''' mode, where InitForm has disabled editing, the form closes directly. Any other mode leaves
    ''' the form open.
    ''' </summary>
    Private Sub btnannulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnannulla.Click
        Select Case ModalitaFlusso
            Case TipoModalitaFlusso.Variazione
                If salvato = True Then
                    Me.Close()
                Else
                    If MsgBox("I dati non salvati andranno persi. Proseguire?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Me.Close() : Me.Dispose()
                    End If
                End If
            Case TipoModalitaFlusso.Consultazione
                Me.Close() : Me.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' Residence text edits re-evaluate the save button as the user types.
    ''' </summary>
    Private Sub txtindres_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtindres.TextChanged
        AbilitaConferma()
    End Sub

    Private Sub txtcivres_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcivres.TextChanged
        AbilitaConferma()
    End Sub

    Private Sub txtcapres_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AbilitaConferma()
    End Sub

    ''' <summary>
    ''' CheckStringa decides whether the text is acceptable; setting e.Cancel keeps focus in the box
    ''' until the text passes. The same pattern guards the other name and surname fields below.
    ''' </summary>
    Private Sub txtnomdim_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtnomdim.Validating
        If CheckStringa(txtnomdim.Text.Trim, False) = False Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
    End Sub

    Private Sub txtcogdim_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcogdim.Validating
        If CheckStringa(txtcogdim.Text.Trim, False) = False Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
    End Sub

    Private Sub txtnomcom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtnomcom.Validating
        If CheckStringa(txtnomcom.Text.Trim, False) = False Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
    End Sub

    Private Sub txtcogcom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcogcom.Validating
        If CheckStringa(txtcogcom.Text.Trim, False) = False Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
    End Sub

    Private Sub txtcogEvCom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcogEvCom.Validating
        If CheckStringa(txtcogEvCom.Text.Trim, False) = False Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
    End Sub

    Private Sub txtnomEvCom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtnomEvCom.Validating
        If CheckStringa(txtnomEvCom.Text.Trim, False) = False Then
            e.Cancel = True
            MsgBox("Campo non compilato correttamente", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' AbilitaConferma reads only residence fields, so these domicile edits leave the button state
    ''' as it was.
    ''' </summary>
    Private Sub txtinddim_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtinddim.TextChanged
        AbilitaConferma()
    End Sub

    Private Sub TXTcivdim_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTcivdim.TextChanged
        AbilitaConferma()
    End Sub
End Class
