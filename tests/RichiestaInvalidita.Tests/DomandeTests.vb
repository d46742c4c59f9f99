Imports System.ComponentModel

' The applications' jobs (A1-A8) through the program's forms, as FrmMenu's "Nuova domanda" opens
' them, and the rules they rest on.
Public Class DomandeTests
    Inherits UiTest

    ' A tax code with its check letter, for the surname/name/birth part given.
    Private Shared Function Cf(ByVal first15 As String) As String
        ' Drives the application forms opened from FrmMenu's Nuova domanda: the list
        ' FrmAcquisizioneMain, FrmAnagrafica with FrmIndirizzi, and FrmAccertamento with
        ' FrmCertificati and FrmBraille, then checks dati_domanda, dati_dichiarazione,
        ' dati_visita, dati_soggetto and the XML in Archivio. OpenList starts each form test, and
        ' only its first call in a test runs the patronato setup. Anagrafica, Accertamento and
        ' Nuova build an application screen by screen, and Domande makes whole ones for the
        ' search, modify, view and delete tests. Cf builds tax codes with a valid check letter,
        ' and the last tests call gLOBALI, CodiceFiscaleUtil and ModQuery directly.
        Dim odd As Integer() = {1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, 20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23}
        Dim sum As Integer = 0
        ' Characters at even index k (the first, third and so on up to the fifteenth) are mapped
        ' through odd; the others add their plain value.
        For k As Integer = 0 To 14
            Dim c As Char = first15(k)
            ' Digits count 0 to 9 and letters A to Z count 0 to 25, so p always indexes one of
            ' odd's 26 entries.
            Dim p As Integer = If(Char.IsDigit(c), AscW(c) - 48, AscW(c) - 65)
            sum += If(k Mod 2 = 0, odd(p), p)
        Next
        ' The check letter is A plus the sum modulo 26: a sum of 27 gives 1, the letter B.
        Return first15 & ChrW(65 + sum Mod 26)
    End Function

    ''' <summary>
    ''' Friend so other test classes can reuse the applicant's code; being shared and read-only, its
    ''' check letter is computed once.
    ''' </summary>
    Friend Shared ReadOnly Rossi As String = Cf("RSSMRA60C15H501")
    Private Shared ReadOnly Bianchi As String = Cf("BNCNNA65L60H501")
    ' The same code with its last four digits turned into substitution letters.
    Private Shared ReadOnly BianchiOmocodia As String = Cf("BNCNNA65L6LHRLM")
    ''' <summary>
    ''' Used for the second application; BirthDataFromTheTaxCode expects its birth town to come back
    ''' as POMEZIA.
    ''' </summary>
    Private Shared ReadOnly Verdi As String = Cf("VRDLCU75E10G811")

    Private Shared Sub Validate(ByVal c As Control)
        ' OnValidating is raised as leaving the box would, with a fresh CancelEventArgs, and
        ' Finish waits for the handler with a limit of 60.
        Ui.Finish(Ui.Raise(c, "OnValidating", New CancelEventArgs()), 60)
    End Sub


    ' Nuova domanda from the menu: the first time the patronato and office are set in FrmPatronato.
    Friend Shared Function OpenList(Optional ByVal first As Boolean = True) As FrmAcquisizioneMain
        ' The menu click is only begun because on the first call it shows a message before
        ' FrmPatronato; Finish waits for it after the setup.
        Dim h As IAsyncResult = Ui.BeginClick(Ui.Run(Function() Forms.FrmMenu.btnNewDomanda))
        If first Then
            Assert.Contains("impostare i dati dell'ufficio del Patronato", Ui.Answer())
            Dim p As FrmPatronato = Ui.WaitFor(Of FrmPatronato)()
            Ui.Run(Sub()
                       ' Patronato 001 with a lower-case office; A1 finds the office stored and
                       ' shown in upper case.
                       p.cbopatronato.SelectedValue = "001"
                       p.txtufficio.Text = "uff1"
                   End Sub)
            Ui.Click(p.txtsalva)
        End If
        Ui.Finish(h)
        ' The list is awaited only after the menu click has returned.
        Return Ui.WaitFor(Of FrmAcquisizioneMain)()
    End Function

    ' The residence in FrmIndirizzi, opened by the save of a subject; for R0 also a domicile and
    ' a communications address.
    Private Shared Sub Indirizzi(ByVal via As String, ByVal full As Boolean)
        ' The address screen opens from within the subject save, whose handle the caller still
        ' holds.
        Dim f As FrmIndirizzi = Ui.WaitFor(Of FrmIndirizzi)()
        Ui.Run(Sub()
                   f.cboprores.SelectedValue = "RM"
                   f.cbolocres.SelectedValue = "H501"
                   f.cboCapRes.SelectedValue = "00185"
                   f.CboASLRes.SelectedValue = "120101"
                   f.txtindres.Text = via
                   f.txtcivres.Text = "10"
                   ' Only the applicant gets a domicile, a care home and a communications address;
                   ' A3 finds them in dati_dichiarazione and in the file.
                   If full Then
                       f.cboprodim.SelectedValue = "RM"
                       f.cbolocdim.SelectedValue = "G811"
                       f.CboCAPdim.SelectedValue = "00040"
                       f.cboAslDim.SelectedValue = "120106"
                       f.txtinddim.Text = "VIA DEL MARE"
                       f.TXTcivdim.Text = "3"
                       f.txtricovero.Text = "CLINICA SOLE"
                       f.cboprocom.SelectedValue = "RM"
                       f.cboloccom.SelectedValue = "H501"
                       f.Cbocapcom.SelectedValue = "00118"
                       f.txtindcom.Text = "VIALE EUROPA"
                       f.txtcivcom.Text = "7"
                       f.txtnomcom.Text = "CARLO"
                       f.txtcogcom.Text = "NERI"
                   End If
               End Sub)
        ' The handle is not kept: the caller's Finish on the subject save covers this click too,
        ' once the message is read.
        Ui.BeginClick(f.btnsalva)
        Assert.Equal("Dati correttamente salvati", Ui.Answer())
    End Sub

    ' The applicant (R0) of a new application, saved, then the addresses.
    Friend Shared Function Anagrafica(ByVal list As FrmAcquisizioneMain, ByVal num As String, ByVal cf As String, ByVal cognome As String, ByVal nome As String, Optional ByVal nato As String = Nothing) As FrmAnagrafica
        ' The application number is typed in the list before btnIns, which opens the subject
        ' screen for it.
        Ui.Run(Sub() list.txtNumDomanda.Text = num)
        Ui.Click(list.btnIns)
        Dim a As FrmAnagrafica = Ui.WaitFor(Of FrmAnagrafica)()
        Ui.Run(Sub() a.txtCodfisc.Text = cf)
        If nato Is Nothing Then
            ' With no date given the code's year stands as it is, and Validate waits for the
            ' handler that fills the birth data.
            Validate(a.txtCodfisc)
        Else
            ' Born in this century: the two year digits are ambiguous and the date is typed.
            Ui.Raise(a.txtCodfisc, "OnValidating", New CancelEventArgs())
            ' The ambiguous year is reported while the handler is still running, so the raise's
            ' handle is not kept.
            Assert.Equal("Codice fiscale ambiguo, controllare la data di nascita.", Ui.Answer())
            ' The birth date is typed day first after the message.
            Ui.Run(Sub() a.mskDatNas.Text = nato)
        End If
        Ui.Run(Sub()
                   a.txtCognome.Text = cognome
                   a.txtNome.Text = nome
                   a.cboProvNas.SelectedValue = "RM"
                   ' Citizenship 1 is accepted, where CheckFormsRefuseAMistakeAndWriteNothing
                   ' shows 0 refused.
                   a.cboCittadinanza.SelectedValue = 1
                   a.txtTelefono.Text = "061234567"
                   a.txtMail.Text = "mario@example.it"
                   ' A3 finds the ticked consent stored as "1" in dati_dichiarazione.
                   a.chkConsenso.Checked = True
                   a.txtNominativo1.Text = "LUIGI"
               End Sub)
        ' Saving gives two messages in order, a warning about the phone number and then the save;
        ' the address screen follows, and Finish waits for all of it.
        Dim h As IAsyncResult = Ui.BeginClick(a.btnSalva)
        Assert.Contains("recapito telefonico non agevola", Ui.Answer())
        Assert.Equal("Dati Soggetto correttamente salvati", Ui.Answer())
        Indirizzi("VIA ROMA", True)
        Ui.Finish(h)
        ' Once every dialog is closed the subject screen must take input again.
        Assert.True(Ui.Run(Function() a.Enabled))
        Return a
    End Function

    ' FrmAccertamento from Avanti: first assessment of civil invalidity and blindness, two
    ' certificates through FrmCertificati, Braille through FrmBraille, two excluded half-days.
    Private Shared Function Accertamento(ByVal a As FrmAnagrafica) As FrmAccertamento
        ' Avanti from the subject screen opens the assessment.
        Ui.Click(a.btnNext)
        Dim f As FrmAccertamento = Ui.WaitFor(Of FrmAccertamento)()
        Ui.Run(Sub()
                   f.cboSedGes.SelectedValue = "7000"
                   ' Two half-days are marked as excluded: A3 reads LU_mattina 1, LU_pomeriggio 0
                   ' and VE_pomeriggio 1.
                   f.rdbRic.Checked = True
                   f.chkInvCiv.Checked = True
                   f.chkCieco.Checked = True
                   f.rdbNo.Checked = True
                   f.Lunedi_Mattina.Checked = True
                   f.Venerdi_Pomeriggio.Checked = True
               End Sub)
        ' btnCertificati opens FrmCertificati as a dialog; the two numbers typed come back in the
        ' file as CodiceUnivocoCertificato.
        Dim h As IAsyncResult = Ui.BeginClick(f.btnCertificati)
        Dim c As FrmCertificati = Ui.WaitFor(Of FrmCertificati)()
        Ui.Run(Sub()
                   c.txtNumCer.Text = "12345678901"
                   c.txtnumcer2.Text = "10987654321"
               End Sub)
        Ui.Click(c.btnSalva)
        Ui.Finish(h)
        ' The assessment save opens FrmBraille before its own message; the Braille choice and mail
        ' end up in dati_domanda.
        h = Ui.BeginClick(f.btnSalva)
        Dim b As FrmBraille = Ui.WaitFor(Of FrmBraille)()
        Ui.Run(Sub()
                   b.chkBraille.Checked = True
                   b.TxtMailBraille.Text = "braille@example.it"
               End Sub)
        Ui.BeginClick(b.btnSalva)
        ' Only part of the save message is matched.
        Assert.Contains("salvat", Ui.Answer())
        Ui.Finish(h)
        Return f
    End Function

    ' A whole new application, ended by Fine without the file.
    Private Shared Sub Nuova(ByVal list As FrmAcquisizioneMain, ByVal num As String, ByVal cf As String, ByVal cognome As String, ByVal nome As String)
        Dim f As FrmAccertamento = Accertamento(Anagrafica(list, num, cf, cognome, nome))
        ' Avanti on the assessment ends the application: it asks about the file, answered No, and
        ' then ends the session.
        Ui.BeginClick(f.btnNext)
        Assert.Contains("creazione del file", Ui.Answer("No"))
        Assert.Equal("Sessione terminata con successo.", Ui.Answer())
    End Sub

    Private Shared Function Count(ByVal num As String) As Integer
        ' Sums the rows over the four tables, the subject table keyed by Num_Pratica and the
        ' others by Num_Domanda; a whole application from Nuova counts 4, as A6 expects.
        Return {"dati_domanda where Num_Domanda", "dati_dichiarazione where Num_Domanda", "dati_visita where Num_Domanda", "dati_soggetto where Num_Pratica"}.Sum(Function(t) Ui.Rows("select * from " & t & " = ?", num).Rows.Count)
    End Function

    <Fact>
    Public Sub A1_PatronatoFirstSetupThenANewOffice()
        Dim list As FrmAcquisizioneMain = OpenList()
        ' The office is stored in upper case, with the patronato's name beside its code.
        Assert.Equal({"001", "UFF1", "PATRONATO INCA"}, Ui.Rows("select cod_patronato, cod_ufficio, nome_patrass from dati_patronato").Rows(0).ItemArray.Select(Function(o) CStr(o)).ToArray())
        Assert.Equal({"001", "UFF1"}, Ui.Run(Function() {list.txtPatronato.Text, list.txtUfficio.Text}))
        ' mnuInsPatronato reopens FrmPatronato with the code shown and the patronato combo
        ' disabled, so only a new office can be given.
        Dim h As IAsyncResult = Ui.BeginClick(list.mnuInsPatronato)
        Dim p As FrmPatronato = Ui.WaitFor(Of FrmPatronato)()
        Assert.Equal({"001", "False"}, Ui.Run(Function() {p.txtcodpatr.Text, p.cbopatronato.Enabled.ToString}))
        Ui.Run(Sub() p.txtufficio.Text = "UFF2")
        Ui.Click(p.txtsalva)
        Ui.Finish(h)
        ' A new office adds a second row for the same patronato instead of replacing the first,
        ' and the list shows the new office.
        Assert.Equal(2, Ui.Rows("select * from dati_patronato where cod_patronato = ?", "001").Rows.Count)
        Assert.Equal("UFF2", Ui.Run(Function() list.txtUfficio.Text))
    End Sub

    ' The first application, 201 of Rossi (and with the second, 202 of Verdi); returns the list.
    Private Shared Function Domande(ByVal ParamArray numeri As String()) As FrmAcquisizioneMain
        Dim list As FrmAcquisizioneMain = OpenList()
        For Each num As String In numeri
            ' Number 201 always gets the Rossi code and any other number the Verdi code, which the
            ' search and delete tests rely on.
            If num = "201" Then Nuova(list, num, Rossi, "Rossi", "Mario") Else Nuova(list, num, Verdi, "Verdi", "Luca")
            ' Nuova ends the session, so the list is opened again; the patronato is stored by now,
            ' so OpenList(False) skips the setup.
            list = OpenList(False)
        Next
        Return list
    End Function

    Private Shared Function Valore(ByVal sql As String, ByVal ParamArray values As Object()) As String
        ' Returns the first column of the first row as text; with no row the lookup throws.
        Return CStr(Ui.Rows(sql, values).Rows(0)(0))
    End Function

    <Fact>
    Public Sub A2_SearchByNumberDateAndSurname()
        Dim list As FrmAcquisizioneMain = Domande("201", "202")
        ' found clears all three filters, applies the one setup sets, searches, and returns
        ' "number surname" for each row, excluding the grid's new-row placeholder.
        Dim found = Function(setup As Action) As String()
                        Ui.Run(Sub()
                                   list.chknumero.Checked = False : list.chkdata.Checked = False : list.chkcognome.Checked = False
                                   setup()
                               End Sub)
                        Ui.Click(list.btnCerca)
                        Return Ui.Run(Function() list.dgwDomande.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value) & " " & CStr(r.Cells(1).Value)).ToArray())
                    End Function
        Assert.Equal({"202 Verdi"}, found(Sub()
                                              ' The range 202 to 299 holds 202 only.
                                              list.chknumero.Checked = True : list.txtNumDa.Text = "202" : list.txtNumA.Text = "299"
                                          End Sub))
        Assert.Equal({"201 Rossi", "202 Verdi"}, found(Sub()
                                                           ' Both applications were saved today.
                                                           list.chkdata.Checked = True : list.mskDataDa.Text = Date.Today.ToString("dd/MM/yyyy") : list.mskDataA.Text = Date.Today.ToString("dd/MM/yyyy")
                                                       End Sub))
        Assert.Empty(found(Sub()
                               ' A range ending yesterday finds neither.
                               list.chkdata.Checked = True : list.mskDataDa.Text = "01/01/2000" : list.mskDataA.Text = Date.Today.AddDays(-1).ToString("dd/MM/yyyy")
                           End Sub))
        Assert.Equal({"201 Rossi"}, found(Sub()
                                              ' "oss" matches only Rossi, whatever the case.
                                              list.chkcognome.Checked = True : list.txtcognome.Text = "oss"
                                          End Sub))
        ' A day of 12 or less must still be read day first: 5 March, not 3 May.
        Ui.Rows("update dati_domanda set Data_Acquisizione = ? where Num_Domanda = ?", "2021-03-05 00:00:00", "201")
        ' Read day first, the range holds the day set above; read month first its bounds would
        ' fall in April and June and miss it.
        Assert.Equal({"201 Rossi"}, found(Sub()
                                              list.chkdata.Checked = True : list.mskDataDa.Text = "04/03/2021" : list.mskDataA.Text = "06/03/2021"
                                          End Sub))
    End Sub

    <Fact>
    Public Sub A4_ModifyByDoubleClickOnTheGrid()
        Dim list As FrmAcquisizioneMain = Domande("201")
        ' The list is searched and row 0 selected before the grid's double click opens that
        ' application.
        Ui.Click(list.btnCerca)
        Ui.Run(Sub() list.dgwDomande.Rows(0).Selected = True)
        ' Opening the application closes the list, which the next assert finds disposed.
        Ui.Finish(Ui.Raise(list.dgwDomande, "OnDoubleClick", EventArgs.Empty), 60)
        Dim a As FrmAnagrafica = Ui.WaitFor(Of FrmAnagrafica)()
        Assert.True(Ui.Run(Function() list.IsDisposed))
        ' The subject screen is loaded from the saved application, birth date included, with
        ' btnSalva shown for editing.
        Assert.Equal({"Rossi", "15/03/1960", "061234567", "True", "LUIGI", "True"}, Ui.Run(Function() {a.txtCognome.Text, a.mskDatNas.Text, a.txtTelefono.Text, a.chkConsenso.Checked.ToString, a.txtNominativo1.Text, a.btnSalva.Visible.ToString}))
        Ui.Run(Sub()
                   a.txtSecCognome.Text = "Neri"
                   a.rdbconiugato.Checked = True
                   a.txtCellulare.Text = "3331234567"
               End Sub)
        Ui.BeginClick(a.btnSalva)
        Assert.Contains("recapito telefonico non agevola", Ui.Answer())
        Assert.Equal("Dati Soggetto correttamente salvati", Ui.Answer())
        Ui.Click(a.btnNext)
        Dim f As FrmAccertamento = Ui.WaitFor(Of FrmAccertamento)()
        Assert.Equal({"True", "True", "12345678901", "True"}, Ui.Run(Function() {f.chkInvCiv.Checked.ToString, f.chkCieco.Checked.ToString, f.txtNumCer.Text, f.Lunedi_Mattina.Checked.ToString}))
        ' Ticking the deaf box shows a message at once, so the change runs through Begin and the
        ' message is only read.
        Ui.Begin(Sub() f.chkSordo.Checked = True)
        Assert.Contains("casella 'Sordo Civile'", Ui.Answer())
        Ui.Run(Sub() f.Sabato_Mattina.Checked = True)
        ' The save goes through FrmBraille again and then confirms the assessment.
        Dim h As IAsyncResult = Ui.BeginClick(f.btnSalva)
        Ui.Click(Ui.WaitFor(Of FrmBraille)().btnSalva)
        Assert.Equal("Dati Accertamento correttamente salvati", Ui.Answer())
        Ui.Finish(h)
        ' The changes land in three tables: the married choice stored as "2", the deaf assessment
        ' as "S" and the Saturday morning as "1".
        Assert.Equal({"Neri", "2", "3331234567", "S", "1"}, {Valore("select Secondo_Cognome from dati_soggetto where Num_Pratica = ?", "201"),
                                                             Valore("select Stato_Civile from dati_soggetto where Num_Pratica = ?", "201"),
                                                             Valore("select Num_Tel_Cell from dati_dichiarazione where Num_Domanda = ?", "201"),
                                                             Valore("select Accertamento_SordoCiv from dati_domanda where Num_Domanda = ?", "201"),
                                                             Valore("select SA_mattina from dati_visita where Num_Domanda = ?", "201")})
    End Sub

    <Fact>
    Public Sub A5_ViewReadOnlySavesNothing()
        Dim list As FrmAcquisizioneMain = Domande("202")
        Ui.Run(Sub() list.txtNumDomanda.Text = "202")
        ' btnVis opens the application given by number in read-only mode.
        Ui.Click(list.btnVis)
        Dim a As FrmAnagrafica = Ui.WaitFor(Of FrmAnagrafica)()
        Assert.Equal({"Verdi", "False", "False"}, Ui.Run(Function() {a.txtCognome.Text, a.btnSalva.Visible.ToString, a.gbxAnagrafica.Enabled.ToString}))
        Ui.Click(a.btnNext)
        Dim f As FrmAccertamento = Ui.WaitFor(Of FrmAccertamento)()
        ' Save must be unusable: being either disabled or hidden is enough.
        Assert.Equal({"True", "False"}, Ui.Run(Function() {f.chkInvCiv.Checked.ToString, (f.btnSalva.Enabled And f.btnSalva.Visible).ToString}))
        Ui.Click(f.btnNext)
        ' Fine in view mode writes no file to Archivio.
        Assert.Empty(IO.Directory.GetFiles(IO.Path.Combine(Ui.Folder, "Archivio")))
    End Sub

    <Fact>
    Public Sub A6_DeleteRemovesEveryRowOfThatApplicationOnly()
        Dim list As FrmAcquisizioneMain = Domande("201", "202")
        Ui.Run(Sub() list.txtNumDomanda.Text = "202")
        ' Deletion asks for confirmation, answered Yes, and then reports it done.
        Ui.BeginClick(list.btnDel)
        Assert.Contains("La domanda N° 202 verrà eliminata", Ui.Answer("Yes"))
        Assert.Contains("La domanda N° 202 è stata eliminata", Ui.Answer())
        Assert.Equal(0, Count("202"))
        ' The other application keeps all four of its rows.
        Assert.Equal(4, Count("201"))
    End Sub

    <Fact>
    Public Sub A7_ListButtonWritesTheApplicationFile()
        Dim list As FrmAcquisizioneMain = Domande("201")
        ' The number typed in txtFile picks the application that btnOkFile writes.
        Ui.Run(Sub() list.txtFile.Text = "201")
        Ui.BeginClick(list.btnOkFile)
        Assert.Equal("File generato con successo", Ui.Answer())
        ' No to the file check, then the session ends.
        Assert.Contains("controllo del file", Ui.Answer("No"))
        Assert.Equal("Sessione terminata con successo.", Ui.Answer())
        ' The file name starts with the applicant's surname, and exactly one such file may exist.
        Dim xml As String = IO.File.ReadAllText(IO.Directory.GetFiles(IO.Path.Combine(Ui.Folder, "Archivio"), "Rossi_*.xml").Single())
        For Each part As String In {"<NumeroDomanda>201</NumeroDomanda>", "<CodiceFiscale>" & Rossi & "</CodiceFiscale>", "<CiecoCivile>S</CiecoCivile>", "<EsclusioneLuMattina>S</EsclusioneLuMattina>"}
            Assert.Contains(part, xml)
        Next
    End Sub

    <Fact>
    Public Sub A8_AboutBoxFromTheList()
        Dim list As FrmAcquisizioneMain = OpenList()
        Dim h As IAsyncResult = Ui.BeginClick(list.VersioneToolStripMenuItem1)
        Dim about As FrmAbout = Ui.WaitFor(Of FrmAbout)()
        ' The version label starts with the program assembly's version.
        Assert.StartsWith("Versione " & GetType(FrmAbout).Assembly.GetName().Version.ToString, Ui.Run(Function() about.LabelVersion.Text))
        Assert.StartsWith("Informazioni su", Ui.Run(Function() about.Text))
        Ui.Click(about.OKButton)
        Ui.Finish(h)
    End Sub

    <Fact>
    Public Sub A3_NewApplicationWithTwoPersonsAddressesAndAssessment()
        Dim list As FrmAcquisizioneMain = OpenList()
        Dim a As FrmAnagrafica = Anagrafica(list, "101", Rossi, "Rossi", "Mario")
        ' The second person: a guardian, with her residence.
        Ui.Click(a.btn_tsbAggiungi)
        Ui.Run(Sub()
                   a.cboTipSog.SelectedValue = "T0"
                   ' A tax code with letters in place of digits must pass Validate like a plain
                   ' one.
                   a.txtCodfisc.Text = BianchiOmocodia
               End Sub)
        Validate(a.txtCodfisc)
        Ui.Run(Sub()
                   a.txtCognome.Text = "Bianchi"
                   a.txtNome.Text = "Anna"
                   a.cboProvNas.SelectedValue = "RM"
               End Sub)
        Dim h As IAsyncResult = Ui.BeginClick(a.btnSalva)
        ' Only the save message comes here; for the applicant a phone warning came first.
        Assert.Equal("Dati Soggetto correttamente salvati", Ui.Answer())
        ' The second person gets a residence only.
        Indirizzi("VIA MILANO", False)
        Ui.Finish(h)
        ' btn_tsbPrev goes back to the applicant, whose record Accertamento then moves on from.
        Ui.Click(a.btn_tsbPrev)
        Assert.Equal("R0", Ui.Run(Function() CStr(a.cboTipSog.SelectedValue)))
        Dim f As FrmAccertamento = Accertamento(a)

        ' Ordered by type, so the applicant's R0 row comes before the T0 row.
        Dim s As DataTable = Ui.Rows("select Tipologia_soggetto, Cognome, Nome, Sesso, Data_Nascita, Via, CAP, CodAslRes from dati_soggetto where Num_Pratica = ? order by Tipologia_soggetto", "101")
        Assert.Equal(2, s.Rows.Count)
        ' Surname and name are compared in upper case, so the stored case does not matter.
        Assert.Equal({"R0", "ROSSI", "MARIO", "M"}, {s.Rows(0)(0), CStr(s.Rows(0)(1)).ToUpper, CStr(s.Rows(0)(2)).ToUpper, s.Rows(0)(3)})
        ' The second person's sex is F, taken from her code.
        Assert.Equal({"T0", "F", "VIA MILANO"}, {s.Rows(1)(0), s.Rows(1)(3), s.Rows(1)(5)})
        Dim d As DataTable = Ui.Rows("select Consenso, Nominativo1, Via_Dimora, Denom_Ist_Ricovero, Via_Com, Cognome_Com, CodASLDim from dati_dichiarazione where Num_Domanda = ?", "101")
        ' Consent is stored as "1", and the domicile's ASL code is kept apart from the
        ' residence's.
        Assert.Equal({"1", "LUIGI", "VIA DEL MARE", "CLINICA SOLE", "VIALE EUROPA", "NERI", "120106"}, d.Rows(0).ItemArray.Select(Function(o) CStr(o)).ToArray())
        Dim m As DataTable = Ui.Rows("select Accertamento_InvCiv, Accertamento_CiecoCiv, Accertamento_CheckBraille, Accertamento_MailBraille from dati_domanda where Num_Domanda = ?", "101")
        ' Ticked flags in dati_domanda are stored as "S".
        Assert.Equal({"S", "S", "S", "braille@example.it"}, m.Rows(0).ItemArray.Select(Function(o) CStr(o)).ToArray())
        Dim v As DataTable = Ui.Rows("select LU_mattina, LU_pomeriggio, VE_pomeriggio from dati_visita where Num_Domanda = ?", "101")
        Assert.Equal({"1", "0", "1"}, v.Rows(0).ItemArray.Select(Function(o) CStr(o)).ToArray())

        ' A7 from Fine: the file, then the check program on it.
        IO.File.Delete(IO.Path.Combine(Ui.Folder, "ControlloFile.log"))
        ' ControlloFile.log was deleted just before, so the "ben formato" read below can only come
        ' from the check this Yes starts; Finish waits for it with a limit of 60.
        Dim h2 As IAsyncResult = Ui.BeginClick(f.btnNext)
        Assert.Contains("creazione del file", Ui.Answer("Yes"))
        Assert.Equal("File generato con successo", Ui.Answer())
        Assert.Contains("controllo del file", Ui.Answer("Yes"))
        Ui.Finish(h2, 60)
        Dim xml As String = IO.File.ReadAllText(IO.Directory.GetFiles(IO.Path.Combine(Ui.Folder, "Archivio"), "Rossi_*.xml").Single())
        ' Both persons and all three addresses must reach the file, with the guardian as
        ' Responsabile "T".
        For Each part As String In {"<NumeroDomanda>101</NumeroDomanda>", "<CodiceFiscale>" & Rossi & "</CodiceFiscale>", "<Responsabile TipoResponsabile=""T"">",
                                    "<CodiceFiscale>" & BianchiOmocodia & "</CodiceFiscale>", "<Via>VIA MILANO</Via>", "<CodiceAsl>120101</CodiceAsl>",
                                    "<DescrizioneIstitutoRicovero>CLINICA SOLE</DescrizioneIstitutoRicovero>", "<Via>VIALE EUROPA</Via>",
                                    "<InvalidoCivile MinoratoPsichico=""N"">S</InvalidoCivile>", "<CiecoCivile>S</CiecoCivile>", "<SordoCivile>N</SordoCivile>",
                                    "CodiceUnivocoCertificato=""12345678901""", "CodiceUnivocoCertificato=""10987654321""", "<Consenso>N</Consenso>",
                                    "<Nominativo1>LUIGI</Nominativo1>", "<EsclusioneLuMattina>S</EsclusioneLuMattina>", "<EsclusioneVePomeriggio>S</EsclusioneVePomeriggio>",
                                    "<EsclusioneSaMattina>N</EsclusioneSaMattina>"}
            Assert.Contains(part, xml)
        Next
        Assert.Contains("ben formato", IO.File.ReadAllText(IO.Path.Combine(Ui.Folder, "ControlloFile.log")))
    End Sub

    ' A tax code of MARIO ROSSI born in Rome on the day given.
    Private Shared Function NatoIl(ByVal d As Date) As String
        ' The month letter is taken from the string at index Month - 1, so March gives "C"; day
        ' and year are written as two digits each, in a male code.
        Return Cf("RSSMRA" & d.ToString("yy") & "ABCDEHLMPRST"(d.Month - 1) & d.ToString("dd") & "H501")
    End Function

    <Fact>
    Public Sub Art25ComesOnlyFrom17AndAHalfTo18()
        Dim list As FrmAcquisizioneMain = OpenList()
        ' Today minus 17 years and 9 months lies between 17 and a half and 18, where Frm_Art25
        ' must come up.
        Dim nato As Date = Date.Today.AddYears(-17).AddMonths(-9)
        ' Born in this century, so Avanti first reports the ambiguous code.
        Ui.BeginClick(Anagrafica(list, "301", NatoIl(nato), "Rossi", "Mario", nato.ToString("dd/MM/yyyy")).btnNext)
        Assert.Equal("Codice fiscale ambiguo, controllare la data di nascita.", Ui.Answer())
        Dim art25 As Frm_Art25 = Ui.WaitFor(Of Frm_Art25)()
        ' While another user's write holds the database, Avanti says the choice is not saved.
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(Ui.Folder, "Database", "Domande.mdb"))
            cn.Open()
            Using tx As Mono.Data.Sqlite.SqliteTransaction = cn.BeginTransaction()
                ' An update that changes nothing is enough to take the write lock.
                Call New Mono.Data.Sqlite.SqliteCommand("update dati_patronato set nome_patrass = nome_patrass", cn, tx).ExecuteNonQuery()
                Dim h As IAsyncResult = Ui.BeginClick(art25.btnNext)
                ' The message may come only after the program has waited on the lock, hence the
                ' longer limit.
                Assert.StartsWith("ERRORE: ", Ui.Answer(seconds:=60))
                Ui.Finish(h)
            End Using
        End Using
        ' After the failed save the assessment screen is not opened.
        Assert.False(Ui.Run(Function() Application.OpenForms.OfType(Of FrmAccertamento)().Any()))
        ' Frm_Art25 is disposed before the list is opened again.
        Ui.Run(Sub() art25.Dispose())
        list = OpenList(False)
        ' Ten years old lies outside the window: Avanti goes straight to the assessment, with no
        ' Frm_Art25.
        nato = Date.Today.AddYears(-10)
        Ui.BeginClick(Anagrafica(list, "302", NatoIl(nato), "Rossi", "Mario", nato.ToString("dd/MM/yyyy")).btnNext)
        Assert.Equal("Codice fiscale ambiguo, controllare la data di nascita.", Ui.Answer())
        Assert.NotNull(Ui.WaitFor(Of FrmAccertamento)())
        Assert.False(Ui.Run(Function() Application.OpenForms.OfType(Of Frm_Art25)().Any()))
    End Sub

    <Fact>
    Public Sub TaxCodeAgainstSurnameAndName()
        Dim msg As String = ""
        Assert.True(gLOBALI.ControllaCognomeNome("Rossi", "Mario", Rossi, msg))
        ' A name with four or more consonants takes the first, third and fourth: G, N, F, R gives
        ' GFR.
        Assert.True(gLOBALI.ControllaCognomeNome("Rossi", "Gianfranco", Cf("RSSGFR60C15H501"), msg))
        ' A short surname is padded with X: Fo gives FOX.
        Assert.True(gLOBALI.ControllaCognomeNome("Fo", "Ugo", Cf("FOXGUO60C15H501"), msg))
        ' On a mismatch the message names the part that failed.
        Assert.False(gLOBALI.ControllaCognomeNome("Bassi", "Mario", Rossi, msg))
        Assert.Equal("Incongruenza tra il cognome ed il codice fiscale.", msg)
        Assert.False(gLOBALI.ControllaCognomeNome("Rossi", "Marco", Rossi, msg))
        Assert.Equal("Incongruenza tra il nome ed il codice fiscale.", msg)
        ' An empty surname gives the incomplete-data message.
        Assert.False(gLOBALI.ControllaCognomeNome("", "Mario", Rossi, msg))
        Assert.Equal("Dati incompleti.", msg)
    End Sub

    <Fact>
    Public Sub BirthDataFromTheTaxCode()
        Ui.Run(Sub()
                   ' The settings are read and the connection set up first, as getDatiNascita
                   ' looks the birth town up.
                   Forms.FrmMenu.ReadINI()
                   gLOBALI.CheckConnessione()
               End Sub)
        Dim d As DatiNascita = Ui.Run(Function() CodiceFiscaleUtil.getDatiNascita(Bianchi))
        ' Day 60 is 20 plus 40, the form of a woman's code, so the date comes back as the 20th.
        Assert.Equal({"20/07/1965", "ROMA", "RM"}, {d.Data.ToString("dd/MM/yyyy"), d.Comune, d.Provincia})
        Assert.Equal("POMEZIA", Ui.Run(Function() CodiceFiscaleUtil.getDatiNascita(Verdi).Comune))
        ' The last letter is replaced with a wrong one: B if the right one is A, A otherwise.
        Ui.Begin(Sub() CodiceFiscaleUtil.getDatiNascita(Rossi.Substring(0, 15) & If(Rossi.EndsWith("A"), "B", "A")))
        Assert.Equal("Codice Fiscale non valido", Ui.Answer())
        ' A space inside the code is refused.
        Ui.Begin(Sub() CodiceFiscaleUtil.getDatiNascita("RSSMRA 60C15H501"))
        Assert.Equal("Codice Fiscale non valido", Ui.Answer())
        ' The check letter is valid, but the town code is not found by the lookup.
        Ui.Begin(Sub() CodiceFiscaleUtil.getDatiNascita(Cf("RSSMRA60C15Z999")))
        Assert.Equal("Comune di nascita del Codice Fiscale non trovato", Ui.Answer())
    End Sub

    <Fact>
    Public Sub CheckFormsRefuseAMistakeAndWriteNothing()
        Dim list As FrmAcquisizioneMain = OpenList()
        Ui.Run(Sub() list.txtNumDomanda.Text = "401")
        Ui.Click(list.btnIns)
        Dim a As FrmAnagrafica = Ui.WaitFor(Of FrmAnagrafica)()
        Ui.Run(Sub() a.txtCodfisc.Text = Rossi)
        Validate(a.txtCodfisc)
        Ui.Run(Sub()
                   a.txtCognome.Text = "Rossi"
                   a.txtNome.Text = "Mario"
                   ' Citizenship 0 is refused at save with a message.
                   a.cboCittadinanza.SelectedValue = 0
               End Sub)
        Ui.BeginClick(a.btnSalva)
        Assert.Equal("E' necessario indicare un tipo cittadinanza valido.", Ui.Answer())
        ' The refused save writes nothing in any of the four tables.
        Assert.Equal(0, Count("401"))
        ' The screen is disposed so the next OpenList starts from a new list.
        Ui.Run(Sub() a.Dispose())

        ' A second application is saved up to the subject, then Avanti opens its assessment.
        Ui.Click(Anagrafica(OpenList(False), "402", Rossi, "Rossi", "Mario").btnNext)
        Dim f As FrmAccertamento = Ui.WaitFor(Of FrmAccertamento)()
        Ui.Run(Sub()
                   f.rdbRic.Checked = True
                   f.chkInvCiv.Checked = True
               End Sub)
        ' Without a sede the assessment save is refused.
        Ui.BeginClick(f.btnSalva)
        Assert.Equal("E' necessario selezionare la sede di gestione.", Ui.Answer())
        ' The application's row exists from the subject save, but its sede is still NULL.
        Assert.True(Ui.Rows("select Cod_Sede_INPS from dati_domanda where Num_Domanda = ?", "402").Rows(0).IsNull(0))
    End Sub

    <Fact>
    Public Sub GetValueEmptiesToNullTrimsAndCapsDates()
        ' Nothing and whitespace-only text both become DBNull.
        Assert.Equal(DBNull.Value, ModQuery.getValue(Nothing))
        Assert.Equal(DBNull.Value, ModQuery.getValue("   "))
        ' A default, when given, replaces the empty text instead.
        Assert.Equal("X", ModQuery.getValue("   ", "X"))
        ' Other text is trimmed.
        Assert.Equal("ABC", ModQuery.getValue(" ABC "))
        ' The default Date counts as empty and becomes DBNull.
        Assert.Equal(DBNull.Value, ModQuery.getValue(New Date()))
        ' A date past the end of 2049 is capped at that year's last minute.
        Assert.Equal(New Date(2049, 12, 31, 23, 59, 0), ModQuery.getValue(New Date(2050, 3, 15)))
        ' Numbers pass through unchanged, zero included.
        Assert.Equal(0, ModQuery.getValue(0))
        Assert.Equal(2.5D, ModQuery.getValue(2.5D))
    End Sub

End Class
