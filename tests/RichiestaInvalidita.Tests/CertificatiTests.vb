' The medical certificates (C1-C9) through FrmCert_AcquisizioneMain, opened from the menu, and the
' forms it opens; then the checks they rest on.
Public Class CertificatiTests
    Inherits UiTest

    ''' <summary>
    ''' Drives the certificate forms the way a user would: Lista opens the list from FrmMenu,
    ''' Anagrafica saves the patient and doctor screen, Avanti opens the certificate screen,
    ''' DatiMinimi fills what every certificate needs and Fine saves it. A click that shows a
    ''' message box is begun with BeginClick, Begin or Raise; Answer then reads and answers each
    ''' message in order, and Finish waits for the click to return. Every control is read or written
    ''' through Ui.Run. Results are read back from the database through Ui.Rows and from
    ''' ArchivioCert through Xml, which accepts exactly one file.
    ''' </summary>
    Private Const PazienteCF As String = "RSSMRA80A01H501U"
    ''' <summary>
    ''' Default doctor code for Anagrafica; C2 passes a second doctor code and surname so the search
    ''' can tell the two registrations apart.
    ''' </summary>
    Private Const MedicoCF As String = "BNCLGU70M15F205G"

    Private Shared Function Lista() As FrmCert_AcquisizioneMain
        ' Ui.Run fetches the menu button, as every control access in these tests does; WaitFor
        ' then returns the list form once it is open.
        Ui.Click(Ui.Run(Function() Forms.FrmMenu.Button1))
        Return Ui.WaitFor(Of FrmCert_AcquisizioneMain)()
    End Function

    ' Fills the first screen and saves it; returns the screen, its Avanti enabled.
    Private Shared Function Anagrafica(Of T As FrmCert_Anagrafica)(ByVal nuovo As Button, ByVal cfSog As String, ByVal cognome As String, ByVal nome As String, Optional ByVal cfMed As String = MedicoCF, Optional ByVal cognomeMed As String = "BIANCHI", Optional ByVal atteso As String = "Dati anagrafici correttamente salvati") As T
        Ui.Click(nuovo)
        ' T is the screen the button opens: FrmCert_Anagrafica from btnNuovo,
        ' FrmCert_Anagrafica_Med from btnNuovo_Int in C4, where the INI's Patronato is 2.
        Dim f As T = Ui.WaitFor(Of T)()
        Ui.Run(Sub()
                   ' The patient and doctor fields are filled in one Run; the check test later
                   ' reuses these same boxes, spoiling one at a time.
                   f.txtCodiceFiscaleSog.Text = cfSog : f.txtCognomeSog.Text = cognome : f.txtNomeSog.Text = nome
                   f.txtIndirizzoSog.Text = "VIA APPIA 1"
                   f.txtCodiceFiscaleMed.Text = cfMed : f.txtCognomeMed.Text = cognomeMed : f.txtNomeMed.Text = "LUIGI"
                   f.txtIndirizzoMed.Text = "VIA ROMA 2" : f.txtTelefonoMed.Text = "061234567"
               End Sub)
        ' The save shows a message box, so its click is only begun: Answer returns the text, which
        ' must equal atteso (the success text by default, an error text in the check test), and
        ' Finish waits for the handler.
        Dim h As IAsyncResult = Ui.BeginClick(f.btnSalva)
        Assert.Equal(atteso, Ui.Answer())
        Ui.Finish(h)
        ' After a refused save the form is still returned, so the check test can correct the
        ' fields and save again on the same screen.
        Return f
    End Function

    Private Shared Function Avanti(ByVal f As FrmCert_Anagrafica) As FrmCert_Certificato
        ' btnNext is clicked only after a successful save; the check test shows it stays disabled
        ' after refused saves.
        Ui.Click(f.btnNext)
        Return Ui.WaitFor(Of FrmCert_Certificato)()
    End Function

    ' The data every certificate needs: ASL, place and date, diagnosis, the two accompaniment answers.
    Private Shared Sub DatiMinimi(ByVal c As FrmCert_Certificato, Optional ByVal assistenza As Boolean = True)
        Ui.Run(Sub()
                   ' Index 0 takes the first entry of each list, whatever order they load in; the
                   ' province is set before the ASL, as a user would.
                   c.cboProv.SelectedIndex = 0
                   c.cboAsl.SelectedIndex = 0
                   ' The date is typed day first into the mask; C3 expects it back in the file in
                   ' year-month-day order.
                   c.txtLuogo.Text = "ROMA" : c.mskData.Text = "10/05/2024"
                   c.txtDiagnosi.Text = "ARTROSI DIFFUSA"
                   c.RdbDeambulazioneImpossibilita.Checked = True
                   ' With assistenza False the No answer is checked instead; C4 then reads
                   ' IsAssistenza as "0" and Capac_Attend_Assist as false.
                   If assistenza Then c.RdbAssistenzaSi.Checked = True Else c.RdbAssistenzaNo.Checked = True
               End Sub)
    End Sub

    ' Fine: saved, then the file question; the answers follow the messages.
    Private Shared Sub Fine(ByVal c As FrmCert_Certificato, ByVal crea As Boolean)
        ' Up to three messages come in this order: the save confirmation, the question whether to
        ' create the file (answered Yes when crea, No otherwise), and only after Yes the file
        ' confirmation; Finish waits for btnFine's handler to end.
        Dim h As IAsyncResult = Ui.BeginClick(c.btnFine)
        Assert.Equal("Dati del certificato correttamente salvati", Ui.Answer())
        Assert.Contains("procedere alla creazione del file", Ui.Answer(If(crea, "Yes", "No")))
        If crea Then Assert.Equal("File creato correttamente.", Ui.Answer())
        Ui.Finish(h)
    End Sub

    Private Shared Function Testo(ByVal box As RichTextBox, ByVal nuovo As String, Optional ByVal salva As Boolean = True) As String
        ' The double click is raised, not performed, because the editor opens as a dialog; Raise
        ' hands back the handle that Finish waits on after the editor closes.
        Dim h As IAsyncResult = Ui.Raise(box, "OnDoubleClick", EventArgs.Empty)
        Dim t As FrmText = Ui.WaitFor(Of FrmText)()
        ' The editor's text on opening is kept and returned, so callers can check it was filled
        ' from the box: C7 expects the texts typed earlier.
        Dim prima As String = Ui.Run(Function() t.txtTesto.Text)
        Ui.Run(Sub() t.txtTesto.Text = nuovo)
        ' btnSalva copies nuovo back into the box and btnAnnulla leaves the box as it was; C7
        ' checks both through the saved Terapia and Altro columns.
        Ui.Click(If(salva, t.btnSalva, t.btnAnnulla))
        Ui.Finish(h)
        ' FindForm gives the certificate screen that owns the box, which must take input again
        ' once the editor is gone.
        Riprende(box.FindForm())
        Return prima
    End Function

    ' Picks the first branch, section and disease in the step-by-step search.
    Private Shared Sub Icd9Progressivo(ByVal button As Button)
        ' Each ICD9 button opens FrmCert_ICD9 as a dialog, so the click is only begun and the
        ' search form is awaited.
        Dim h As IAsyncResult = Ui.BeginClick(button)
        Dim d As FrmCert_ICD9 = Ui.WaitFor(Of FrmCert_ICD9)()
        Ui.Run(Sub()
                   ' The three combos are set in the order of the step-by-step search (branch,
                   ' then section, then disease), each at its first entry.
                   d.cboRamo.SelectedIndex = 0
                   d.cboSezione.SelectedIndex = 0
                   d.cboPatologia.SelectedIndex = 0
               End Sub)
        ' Saving puts the picked code in the text box beside the button: C3 reads txtICD9_1 and C6
        ' reads txtCodicePatologiaPsichiatrica afterwards.
        Ui.Click(d.btnSalva)
        Ui.Finish(h)
        Riprende(button.FindForm())
    End Sub

    ' After a dialog the certificate screen takes input again.
    Private Shared Sub Riprende(ByVal f As Form)
        ' The form name in the message tells which screen stayed locked when the assert fails.
        Assert.True(Ui.Run(Function() f.Enabled), f.Name & " stayed disabled after the dialog.")
    End Sub

    Private Shared Function Xml() As Xml.XmlDocument
        ' Assert.Single fails on no file as well as on several; for this reason C4 deletes the
        ' first certificate's file before the list writes another.
        Dim files As String() = IO.Directory.GetFiles(IO.Path.Combine(Ui.Folder, "ArchivioCert"), "*.xml")
        Assert.Single(files)
        Dim d As New Xml.XmlDocument()
        d.Load(files(0))
        Return d
    End Function

    Private Shared Sub Chiudi(ByVal f As Form)
        ' C2 and C9 use this to close registration screens they saved without going on to a
        ' certificate.
        Ui.Run(Sub() f.Close())
    End Sub

    Private Shared Sub Seleziona(ByVal l As FrmCert_AcquisizioneMain, ByVal riga As Integer)
        ' btnCerca reloads the grid first, so a certificate saved since the last search is listed;
        ' ClearSelection leaves row riga as the only selection the menu actions act on.
        Ui.Click(l.btnCerca)
        Ui.Run(Sub()
                   l.dgwDomande.ClearSelection()
                   l.dgwDomande.Rows(riga).Selected = True
               End Sub)
    End Sub

    <Fact>
    Public Sub C1_MenuButtonOpensTheCertificatesList()
        Dim l As FrmCert_AcquisizioneMain = Lista()
        Ui.Click(l.btnCerca)
        ' With an empty database the search returns no rows; column 1 is the doctor column, the
        ' one C2 reads for the doctor's surname.
        Assert.Equal(0, Ui.Run(Function() l.dgwDomande.Rows.Count))
        Assert.Equal("Medico", Ui.Run(Function() l.dgwDomande.Columns(1).HeaderText))
    End Sub

    <Fact>
    Public Sub C2_SearchFindsByDoctorAndByPatient()
        Dim l As FrmCert_AcquisizioneMain = Lista()
        ' Two registrations are saved and closed without a certificate: the first with the default
        ' doctor, the second with another doctor and patient.
        Chiudi(Anagrafica(Of FrmCert_Anagrafica)(l.btnNuovo, PazienteCF, "ROSSI", "MARIO"))
        Chiudi(Anagrafica(Of FrmCert_Anagrafica)(l.btnNuovo, "VRDGPP45C41H501X", "VERDI", "GIUSEPPINA", "NRELGU60B12F839F", "NERI"))
        Ui.Run(Sub()
                   l.chkCogMed.Checked = True
                   ' A part of the surname in lower case: the search matches part of a name
                   ' regardless of case, "ner" finding the second doctor and "Ross" the first
                   ' patient.
                   l.txtCogMed.Text = "ner"
               End Sub)
        Ui.Click(l.btnCerca)
        ' Cells(2) is the patient surname, so the single row found by the doctor's name is the
        ' second registration.
        Assert.Equal("VERDI", Ui.Run(Function() CStr(l.dgwDomande.Rows(0).Cells(2).Value)))
        Assert.Equal(1, Ui.Run(Function() l.dgwDomande.Rows.Count))
        Ui.Run(Sub()
                   l.chkCogMed.Checked = False
                   l.chkcogPaz.Checked = True
                   l.txtCogPaz.Text = "Ross"
               End Sub)
        Ui.Click(l.btnCerca)
        ' Cells(1) is the doctor surname, so the single row found by the patient's name is the
        ' first registration, with the default doctor.
        Assert.Equal("BIANCHI", Ui.Run(Function() CStr(l.dgwDomande.Rows(0).Cells(1).Value)))
        Assert.Equal(1, Ui.Run(Function() l.dgwDomande.Rows.Count))
        ' A girl born in Rome on 1 January 2015, her code's last four digits as substitution letters.
        Chiudi(Anagrafica(Of FrmCert_Anagrafica)(l.btnNuovo, "BNCGLI15A4MHRLME", "BIANCO", "GIULIA"))
        ' Only the tax code, surname and name were typed, so date, sex and place must have been
        ' taken from the code even with its digits written as letters.
        Dim r As DataRow = Ui.Rows("select DataNascita, Sesso, LuogoNascita from Cert_Soggetto where Cognome = ?", "BIANCO").Rows(0)
        Assert.Equal(New Object() {New Date(2015, 1, 1), "F", "ROMA"}, New Object() {CDate(r(0)), r(1), r(2)})
    End Sub

    <Fact>
    Public Sub C3_NewIntroductoryCertificateIsSavedWithItsFile()
        Dim l As FrmCert_AcquisizioneMain = Lista()
        Dim c As FrmCert_Certificato = Avanti(Anagrafica(Of FrmCert_Anagrafica)(l.btnNuovo, PazienteCF, "ROSSI", "MARIO"))
        ' The introductory certificate shows the ICD9 group and history box and hides the
        ' justification group; the ANFFAS link ends within gbxCertifica's height, unlike in C4's
        ' home visit.
        Assert.True(Ui.Run(Function() c.gbxICD9.Visible AndAlso c.txtAnamnesi.Visible AndAlso Not c.gbxGiustificativo.Visible AndAlso c.lnkElencoANFFAS.Bottom <= c.gbxCertifica.Height))
        DatiMinimi(c)
        Icd9Progressivo(c.btnICD9_1)
        ' The code chosen through the combos is read back and must not be empty, as it is expected
        ' in both the row and the file.
        Dim codice As String = Ui.Run(Function() c.txtICD9_1.Text)
        Assert.NotEqual("", codice)
        Ui.Run(Sub()
                   ' The invalidity request ticked here becomes the Sigla under TipoDomanda in the
                   ' file.
                   c.chkInvCiv.Checked = True
                   c.txtAnamnesi.Text = "DOLORI DA ANNI"
                   c.txtObiettivita.Text = "RIGIDITA"
               End Sub)
        Fine(c, True)

        Dim r As DataRow = Ui.Rows("select * from Cert_Certificato").Rows(0)
        ' Columns 1 and 2 are read by position: the doctor's code, then the patient's.
        Assert.Equal(New Object() {MedicoCF, PazienteCF, "BIANCHI", "ROSSI", codice, "ROMA"}, New Object() {r(1), r(2), r("CognomeMed"), r("CognomeSog"), r("ICD9_1"), r("Luogo")})
        ' The address typed on the registration screen is kept on the subject row, not on the
        ' certificate.
        Assert.Equal("VIA APPIA 1", Ui.Rows("select Indirizzo from Cert_Soggetto").Rows(0)(0))
        Dim x As Xml.XmlDocument = Xml()
        Assert.Equal("ROSSI", x.SelectSingleNode("InvCiv2010/Anagrafica/CognomePaziente").InnerText)
        ' Birth date and place code reach the file though never typed: they come from PazienteCF.
        Assert.Equal("1980-01-01", x.SelectSingleNode("InvCiv2010/Anagrafica/DataNascita").InnerText)
        Assert.Equal("H501", x.SelectSingleNode("InvCiv2010/Anagrafica/ComuneNascita").InnerText)
        Assert.Equal(MedicoCF, x.SelectSingleNode("InvCiv2010/Medico/codFiscMedico").InnerText)
        ' A certificate begun with btnNuovo is type 0; C4's home visit from btnNuovo_Int is type
        ' 2, and C9 checks that type 0 survives a later btnNuovo_Int.
        Assert.Equal("0", x.SelectSingleNode("InvCiv2010/CertificatoMedico/tipoCertif").InnerText)
        Assert.Equal("ARTROSI DIFFUSA", x.SelectSingleNode("InvCiv2010/CertificatoMedico/MotivazPrinc").InnerText)
        ' The history text fills patolConcDomanda here; in C4, where the history box is hidden,
        ' that element holds the ASL code.
        Assert.Equal("DOLORI DA ANNI", x.SelectSingleNode("InvCiv2010/CertificatoMedico/patolConcDomanda").InnerText)
        Assert.Equal("2024-05-10", x.SelectSingleNode("InvCiv2010/CertificatoMedico/DataAcquisizione").InnerText)
        Assert.Equal(codice, x.SelectSingleNode("InvCiv2010/ICD9/Item/Codice").InnerText)
        Assert.Equal("044.6", x.SelectSingleNode("InvCiv2010/TipoDomanda/Item/Sigla").InnerText)
    End Sub

    <Fact>
    Public Sub C4_HomeVisitOpensTheDoctorScreenForPatronato2AndGoesBackToIt()
        Dim ini As String = IO.Path.Combine(Ui.Folder, "InvCivConfig.ini")
        ' The INI in the test folder is rewritten before Lista opens any form, turning Patronato 4
        ' into 2.
        IO.File.WriteAllText(ini, IO.File.ReadAllText(ini).Replace("[Patronato]=4", "[Patronato]=2"))
        Dim l As FrmCert_AcquisizioneMain = Lista()
        Dim c As FrmCert_Certificato = Avanti(Anagrafica(Of FrmCert_Anagrafica_Med)(l.btnNuovo_Int, PazienteCF, "ROSSI", "MARIO"))
        ' The home-visit certificate shows the justification and accompaniment panels and hides
        ' the ICD9 group and history box.
        Assert.True(Ui.Run(Function() c.gbxGiustificativo.Visible AndAlso c.PanelAssistenza.Visible AndAlso Not c.gbxICD9.Visible AndAlso Not c.txtAnamnesi.Visible))
        ' Only the accompaniment panels show in the group: the ANFFAS answers lie below its edge.
        Assert.True(Ui.Run(Function() c.PanelAssistenza.Bottom <= c.gbxCertifica.Height AndAlso c.rbAnffasSI.Top >= c.gbxCertifica.Height AndAlso c.lnkElencoANFFAS.Top >= c.gbxCertifica.Height))
        ' Back to the doctor screen and forward again: the certificate screen must reopen and
        ' still take the data.
        Ui.Click(c.btnPrev)
        c = Avanti(Ui.WaitFor(Of FrmCert_Anagrafica_Med)())
        ' False checks the No accompaniment answer, which is stored as "0".
        DatiMinimi(c, False)
        ' The justification box belongs to this certificate type only; its group is hidden on the
        ' introductory one.
        Ui.Run(Sub() c.chkGiustificativo.Checked = True)
        Fine(c, True)

        Dim r As DataRow = Ui.Rows("select IsIntrasportabilita, IsGiustificativo, IsAssistenza, CodiceASL from Cert_Certificato").Rows(0)
        ' IsIntrasportabilita and IsGiustificativo are stored as the text "True" and the No answer
        ' as "0"; CodiceASL is kept for the file check below.
        Assert.Equal(New Object() {"True", "True", "0"}, New Object() {r(0), r(1), r(2)})
        Dim x As Xml.XmlDocument = Xml()
        Assert.Equal("2", x.SelectSingleNode("InvCiv2010/CertificatoMedico/tipoCertif").InnerText)
        ' Both answers are written in lower case: inability to walk as true, the No answer as
        ' false.
        Assert.Equal("true", x.SelectSingleNode("InvCiv2010/CertificatoMedico/PossDeamb_CertifCSS").InnerText)
        Assert.Equal("false", x.SelectSingleNode("InvCiv2010/CertificatoMedico/Capac_Attend_Assist").InnerText)
        ' Without the history box, patolConcDomanda carries the saved ASL code.
        Assert.Equal(r(3), x.SelectSingleNode("InvCiv2010/CertificatoMedico/patolConcDomanda").InnerText)

        ' After another one saved without the two answers, the list still writes the first one's.
        c = Avanti(Anagrafica(Of FrmCert_Anagrafica_Med)(l.btnNuovo_Int, "VRDGPP45C41H501X", "VERDI", "GIUSEPPINA"))
        DatiMinimi(c, False)
        Ui.Run(Sub()
                   c.chkGiustificativo.Checked = True
                   ' After DatiMinimi set them, both answers are cleared, and the save still
                   ' succeeds, as Fine's asserts show.
                   c.RdbDeambulazioneImpossibilita.Checked = False : c.RdbAssistenzaNo.Checked = False
               End Sub)
        Fine(c, False)
        ' The first certificate's file is removed so Xml later sees only the one the list writes;
        ' the second certificate was saved without a file.
        IO.File.Delete(IO.Directory.GetFiles(IO.Path.Combine(Ui.Folder, "ArchivioCert"), "*.xml")(0))
        Seleziona(l, 0)
        ' The menu item shows a message, so its PerformClick runs through Begin and the message is
        ' read before Finish.
        Dim h As IAsyncResult = Ui.Begin(Sub() l.GeneraXMLToolStripMenuItem.PerformClick())
        Assert.Equal("File creato correttamente.", Ui.Answer())
        Ui.Finish(h)
        x = Xml()
        ' The null-conditional reads give Nothing for a missing element, so a lost answer fails
        ' the assert instead of throwing.
        Assert.Equal(New Object() {"true", "false"}, New Object() {x.SelectSingleNode("InvCiv2010/CertificatoMedico/PossDeamb_CertifCSS")?.InnerText, x.SelectSingleNode("InvCiv2010/CertificatoMedico/Capac_Attend_Assist")?.InnerText})
    End Sub

    <Fact>
    Public Sub C5_ModifyViewAndDelete()
        Dim l As FrmCert_AcquisizioneMain = Lista()
        Dim c As FrmCert_Certificato = Avanti(Anagrafica(Of FrmCert_Anagrafica)(l.btnNuovo, PazienteCF, "ROSSI", "MARIO"))
        DatiMinimi(c)
        ' Saved without a file, so nothing is left in ArchivioCert.
        Fine(c, False)

        Seleziona(l, 0)
        ' Modifica opens the registration screen of the selected certificate, filled from the
        ' database.
        Ui.Run(Sub() l.mnuModifica.PerformClick())
        Dim a As FrmCert_Anagrafica = Ui.WaitFor(Of FrmCert_Anagrafica)()
        Assert.Equal("ROSSI", Ui.Run(Function() a.txtCognomeSog.Text))
        Ui.Run(Sub() a.txtIndirizzoSog.Text = "VIA NUOVA 3")
        Dim h As IAsyncResult = Ui.BeginClick(a.btnSalva)
        ' The save message is dismissed without checking its text; the changed address is checked
        ' in the database below.
        Ui.Answer()
        Ui.Finish(h)
        c = Avanti(a)
        ' The certificate screen reopens with the saved place.
        Assert.Equal("ROMA", Ui.Run(Function() c.txtLuogo.Text))
        Ui.Run(Sub() c.txtLuogo.Text = "TIVOLI")
        Fine(c, False)
        Assert.Equal(New Object() {"VIA NUOVA 3", "TIVOLI"}, New Object() {Ui.Rows("select Indirizzo from Cert_Soggetto").Rows(0)(0), Ui.Rows("select Luogo from Cert_Certificato").Rows(0)(0)})
        ' Modifying updates the existing certificate row instead of adding another.
        Assert.Equal(1, Ui.Rows("select * from Cert_Certificato").Rows.Count)

        Seleziona(l, 0)
        Ui.Run(Sub() l.MnuVisualizza.PerformClick())
        a = Ui.WaitFor(Of FrmCert_Anagrafica)()
        ' Visualizza opens the same screens with the patient group and the save button disabled.
        Assert.False(Ui.Run(Function() a.gbxSoggetto.Enabled OrElse a.btnSalva.Enabled))
        c = Avanti(a)
        Assert.False(Ui.Run(Function() c.gbxASL.Enabled OrElse c.txtLuogo.Enabled))
        ' A plain Click: in view mode Fine is not expected to show any message.
        Ui.Click(c.btnFine)

        Seleziona(l, 0)
        h = Ui.Begin(Sub() l.MnuElimina.PerformClick())
        ' Elimina asks for confirmation; Yes removes the row for good.
        Assert.Contains("eliminato definitivamente", Ui.Answer("Yes"))
        Ui.Finish(h)
        Assert.Equal(0, Ui.Rows("select * from Cert_Certificato").Rows.Count)
    End Sub

    <Fact>
    Public Sub C6_Icd9ByDescriptionAndPsychiatricCode()
        Dim l As FrmCert_AcquisizioneMain = Lista()
        Dim c As FrmCert_Certificato = Avanti(Anagrafica(Of FrmCert_Anagrafica)(l.btnNuovo, PazienteCF, "ROSSI", "MARIO"))
        Dim h As IAsyncResult = Ui.BeginClick(c.btnICD9_2)
        Dim d As FrmCert_ICD9 = Ui.WaitFor(Of FrmCert_ICD9)()
        Ui.Run(Sub()
                   ' rdbDescr switches the dialog to search by the description typed in
                   ' txtRicerca.
                   d.rdbDescr.Checked = True
                   d.txtRicerca.Text = "salmonella"
               End Sub)
        ' Saving before a disease is picked is refused with a warning, and the dialog stays open
        ' for the search that follows.
        Dim s As IAsyncResult = Ui.BeginClick(d.btnSalva)
        Assert.Equal("Attenzione! Selezionare una Patologia.", Ui.Answer())
        Ui.Finish(s)
        ' btnCerca fills cboCercaPatologie with the matches; the first is picked and saved, which
        ' closes the dialog begun from btnICD9_2.
        Ui.Click(d.btnCerca)
        Ui.Run(Sub() d.cboCercaPatologie.SelectedIndex = 0)
        Ui.Click(d.btnSalva)
        Ui.Finish(h)
        ' The picked code lands in the second ICD9 box, the one whose button opened the search.
        Assert.Equal("0030", Ui.Run(Function() c.txtICD9_2.Text))
        Riprende(c)

        ' CheckBox1 marks a psychiatric disease; its code is then picked through the same
        ' step-by-step search and begins with P.
        Ui.Run(Sub() c.CheckBox1.Checked = True)
        Icd9Progressivo(c.btnCodicePatologiaPsichiatrica)
        Assert.StartsWith("P", Ui.Run(Function() c.txtCodicePatologiaPsichiatrica.Text))
        DatiMinimi(c)
        Fine(c, False)
        ' The psychiatric flag is stored as the text "True".
        Assert.Equal(New Object() {"0030", "True"}, New Object() {Ui.Rows("select ICD9_2 from Cert_Certificato").Rows(0)(0), Ui.Rows("select IsPatologiaPsichiatrica from Cert_Certificato").Rows(0)(0)})
    End Sub

    <Fact>
    Public Sub C7_TextEditorCopiesBackOnSaveOnly()
        Dim l As FrmCert_AcquisizioneMain = Lista()
        Dim c As FrmCert_Certificato = Avanti(Anagrafica(Of FrmCert_Anagrafica)(l.btnNuovo, PazienteCF, "ROSSI", "MARIO"))
        Ui.Run(Sub() c.txtTerapia.Text = "FANS")
        ' Testo returns the text the editor opened with, which was typed into the box just before.
        Assert.Equal("FANS", Testo(c.txtTerapia, "FANS E FISIOTERAPIA"))
        ' Cancelled: Altro stays empty and is saved as DBNull.
        Testo(c.txtAltro, "NULLA", salva:=False)
        DatiMinimi(c)
        ' DatiMinimi has just typed the diagnosis that the editor must show.
        Assert.Equal("ARTROSI DIFFUSA", Testo(c.txtDiagnosi, "GONARTROSI BILATERALE"))
        Fine(c, False)
        ' ItemArray compares the three columns in select order.
        Assert.Equal(New Object() {"FANS E FISIOTERAPIA", DBNull.Value, "GONARTROSI BILATERALE"}, Ui.Rows("select Terapia, Altro, Diagnosi from Cert_Certificato").Rows(0).ItemArray)
    End Sub

    <Fact>
    Public Sub C8_AnffasListOpensThroughTheShell()
        Dim l As FrmCert_AcquisizioneMain = Lista()
        Dim c As FrmCert_Certificato = Avanti(Anagrafica(Of FrmCert_Anagrafica)(l.btnNuovo, PazienteCF, "ROSSI", "MARIO"))
        Dim outp As New IO.StringWriter()
        ' ShellApplication.open reports what it opens with Console.WriteLine, so the console is
        ' redirected to a StringWriter; Finally restores it even when the raise fails.
        Dim old As IO.TextWriter = Console.Out
        Console.SetOut(outp)
        Try
            ' The link click is raised with the label's first link and waited for at once.
            Ui.Finish(Ui.Raise(c.lnkElencoANFFAS, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(c.lnkElencoANFFAS.Links(0))))
        Finally
            Console.SetOut(old)
        End Try
        Assert.Contains("Shell.Application: apertura di", outp.ToString())
        ' The path handed to the shell names the PDF in the program folder.
        Assert.Contains("ElencoPatologieANFFAS.pdf", outp.ToString())
        ' The file's text must begin with the "%PDF-" header.
        Assert.StartsWith("%PDF-", IO.File.ReadAllText(IO.Path.Combine(Ui.Folder, "ElencoPatologieANFFAS.pdf")))
    End Sub

    <Fact>
    Public Sub C9_ListWritesTheFileOnlyForACertificateWithItsData()
        Dim l As FrmCert_AcquisizioneMain = Lista()
        ' Only the registration is saved, with no certificate data.
        Chiudi(Anagrafica(Of FrmCert_Anagrafica)(l.btnNuovo, PazienteCF, "ROSSI", "MARIO"))
        Seleziona(l, 0)
        Dim h As IAsyncResult = Ui.Begin(Sub() l.GeneraXMLToolStripMenuItem.PerformClick())
        ' Writing the file is refused until the certificate data exist.
        Assert.Contains("obbligatorio inserire i dati del certificato", Ui.Answer())
        Ui.Finish(h)

        ' The row is still selected from Seleziona, so Modifica opens that registration to add the
        ' certificate.
        Ui.Run(Sub() l.mnuModifica.PerformClick())
        Dim c As FrmCert_Certificato = Avanti(Ui.WaitFor(Of FrmCert_Anagrafica)())
        DatiMinimi(c)
        Fine(c, False)
        ' The other "Nuovo" button, left at once, does not change this certificate's type.
        Ui.Click(l.btnNuovo_Int)
        ' btnNuovo_Int opens a new registration screen, which is cancelled before anything is
        ' saved.
        Ui.Click(Ui.WaitFor(Of FrmCert_Anagrafica)().btnAnnulla)
        Seleziona(l, 0)
        h = Ui.Begin(Sub() l.GeneraXMLToolStripMenuItem.PerformClick())
        Assert.Equal("File creato correttamente.", Ui.Answer())
        Ui.Finish(h)
        Dim x As Xml.XmlDocument = Xml()
        Assert.Equal("MARIO", x.SelectSingleNode("InvCiv2010/Anagrafica/NomePaziente").InnerText)
        ' CodiceOperatore is 4, the Patronato value in the INI as C4 found it.
        Assert.Equal("4", x.SelectSingleNode("InvCiv2010/Provenienza/CodiceOperatore").InnerText)
        ' Still type 0: cancelling the btnNuovo_Int screen did not change the saved certificate.
        Assert.Equal("0", x.SelectSingleNode("InvCiv2010/CertificatoMedico/tipoCertif").InnerText)
        ' A flag never set is written as false.
        Assert.Equal("false", x.SelectSingleNode("InvCiv2010/CertificatoMedico/IllecitoTerzi").InnerText)
    End Sub

    <Fact>
    Public Sub AnagraficaRefusesBadTaxCodesAndNames()
        Dim l As FrmCert_AcquisizioneMain = Lista()
        ' The code differs from PazienteCF only in its last letter, so its check letter is wrong
        ' and the first save is refused with the patient message.
        Dim f As FrmCert_Anagrafica = Anagrafica(Of FrmCert_Anagrafica)(l.btnNuovo, "RSSMRA80A01H501A", "ROSSI", "MARIO", atteso:="Il codice fiscale del paziente non risulta corretto.")
        ' Each case pairs the message expected with the one change that should cause it.
        Dim casi As New Dictionary(Of String, Action) From {
            {"Il codice fiscale del medico non risulta corretto.", Sub() f.txtCodiceFiscaleMed.Text = "BNCLGU70M15F205"},
            {"Indicare correttamente cognome e nome del paziente.", Sub() f.txtNomeSog.Text = "MARIO2"},
            {"Incongruenza tra il cognome ed il codice fiscale. (paziente)", Sub() f.txtCognomeSog.Text = "ROSA"},
            {"Incongruenza tra il nome ed il codice fiscale. (medico)", Sub() f.txtNomeMed.Text = "LUCA"}}
        For Each caso In casi
            Ui.Run(Sub()
                       ' Every field a case can spoil is reset to a valid value first, so each
                       ' save meets one mistake only; txtCognomeMed is never changed and keeps the
                       ' value Anagrafica typed.
                       f.txtCodiceFiscaleSog.Text = PazienteCF : f.txtCognomeSog.Text = "ROSSI" : f.txtNomeSog.Text = "MARIO"
                       f.txtCodiceFiscaleMed.Text = MedicoCF : f.txtNomeMed.Text = "LUIGI"
                       caso.Value.Invoke()
                   End Sub)
            Dim h As IAsyncResult = Ui.BeginClick(f.btnSalva)
            ' Each save must stop at the message of its own case; Finish waits for the handler
            ' before the next case.
            Assert.Equal(caso.Key, Ui.Answer())
            Ui.Finish(h)
        Next
        ' Every save was refused, so nothing reached the database and Avanti stays disabled.
        Assert.Equal(0, Ui.Rows("select * from Cert_Certificato").Rows.Count)
        Assert.False(Ui.Run(Function() f.btnNext.Enabled))
    End Sub

    <Fact>
    Public Sub CertificateCheckFormAndCheckIcd9RefuseOneMistakeEach()
        Dim l As FrmCert_AcquisizioneMain = Lista()
        Dim c As FrmCert_Certificato = Avanti(Anagrafica(Of FrmCert_Anagrafica)(l.btnNuovo, PazienteCF, "ROSSI", "MARIO"))
        ' A List keeps the cases in order; two pairs share the unregistered-ICD9 message, with
        ' different codes in different boxes.
        Dim casi As New List(Of KeyValuePair(Of String, Action)) From {
            New KeyValuePair(Of String, Action)("La data di acquisizione Certificato non risulta corretta.", Sub() c.mskData.Text = "31/02/2024"),
            New KeyValuePair(Of String, Action)("La data di acquisizione non può essere successiva alla data odierna.", Sub() c.mskData.Text = Date.Today.AddDays(2).ToString("dd/MM/yyyy")),
            New KeyValuePair(Of String, Action)("E’ necessario indicare la ASL di appartenenza.", Sub() c.cboAsl.SelectedIndex = -1),
            New KeyValuePair(Of String, Action)("E' necessario indicare la Diagnosi.", Sub() c.txtDiagnosi.Text = " "),
            New KeyValuePair(Of String, Action)("E’ necessario indicare il luogo di redazione del certificato medico", Sub() c.txtLuogo.Text = ""),
            New KeyValuePair(Of String, Action)("Compilare il campo: Non in grado di compiere gli atti quotidiani della vita senza assistenza continua", Sub() c.RdbAssistenzaSi.Checked = False),
            New KeyValuePair(Of String, Action)("Compilare il campo: Impossibilitata a deambulare senza l'aiuto permanente di un accompagnatore", Sub() c.RdbDeambulazioneImpossibilita.Checked = False),
            New KeyValuePair(Of String, Action)("Compilare almeno una delle sezioni: 'Si certifica che la persona è:' - 'Richiesta visita domiciliare:", Sub()
                                                                  ' Clearing both accompaniment answers gives the
                                                                  ' message asking for at least one of the two
                                                                  ' sections, not either single-answer message.
                                                                  c.RdbAssistenzaSi.Checked = False
                                                                  c.RdbDeambulazioneImpossibilita.Checked = False
                                                              End Sub),
            New KeyValuePair(Of String, Action)("In corrispondenza dell'opzione ""Sordocecità"" non è possibile selezionare le opzioni ""Cecità"" e\o ""Sordità"".", Sub()
                                                                  ' Deaf-blindness together with blindness is refused.
                                                                  c.chkSordoCecita.Checked = True
                                                                  c.chkCieco.Checked = True
                                                              End Sub),
            New KeyValuePair(Of String, Action)("In presenza di patologia psichiatrica è necessario specificare il codice", Sub() c.CheckBox1.Checked = True),
            New KeyValuePair(Of String, Action)("Il codice ICD9 '4359' non risulta censito, indicare correttamente il codice oppure selezionarlo dalle combo", Sub() c.txtICD9_3.Text = "4359"),
            New KeyValuePair(Of String, Action)("Il codice ICD9 '9999' non risulta censito, indicare correttamente il codice oppure selezionarlo dalle combo", Sub() c.txtICD9_5.Text = "9999")}
        For Each caso In casi
            ' DatiMinimi restores the valid data before each case, undoing what the previous case
            ' spoiled.
            DatiMinimi(c)
            Ui.Run(Sub()
                       ' The boxes that only some cases touch are cleared as well, so one case's
                       ' mistake does not reach the next.
                       c.chkSordoCecita.Checked = False : c.chkCieco.Checked = False : c.CheckBox1.Checked = False
                       c.txtICD9_3.Text = "" : c.txtICD9_5.Text = ""
                       caso.Value.Invoke()
                   End Sub)
            Dim h As IAsyncResult = Ui.BeginClick(c.btnFine)
            ' Each click must stop at the expected message; Finish waits for btnFine's handler to
            ' end before the next case.
            Assert.Equal(caso.Key, Ui.Answer())
            Ui.Finish(h)
        Next
        ' A row without DataAcquisizione, such as one the registration save may leave, is not
        ' counted; only a certificate saved with its data would be.
        Assert.Equal(0, Ui.Rows("select * from Cert_Certificato where DataAcquisizione is not null").Rows.Count)
    End Sub

End Class
