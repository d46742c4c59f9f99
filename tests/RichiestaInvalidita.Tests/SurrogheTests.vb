Imports System.Xml

' The subrogation jobs (S1-S3): FrmAccertamento's art. 41 question opens section A (FrmQuadroA
' and its four sub-forms) or section B (FrmQuadroB and its two), and the sections reach the
' application's XML file. Each application is set up through the program's own ModQuery
' functions; FrmAccertamento is then filled and saved as a user does.
Public Class SurrogheTests
    Inherits UiTest

    ' Clicks the button and answers every message it brings (OK, or to the questions the given
    ' answers in turn, then Yes); returns the messages' texts.
    Private Shared Function Clic(ByVal button As Control, ByVal ParamArray risposte() As String) As String
        ' The queued answers are used in order, and only for questions. Boxes that have an OK
        ' button never consume one.
        Dim q As New Queue(Of String)(risposte)
        Dim h As IAsyncResult = Ui.BeginClick(button)
        Dim msgs As New List(Of String)
        ' The click is checked every 200 ms. While it has not finished, an OK reply is tried
        ' first. A TimeoutException is swallowed so the loop simply polls again. Any other
        ' exception is taken as a box without OK, which gets the next queued answer, or Yes once
        ' the queue is empty.
        While Not h.AsyncWaitHandle.WaitOne(200)
            Try
                msgs.Add(Ui.Answer("OK", 1))
            Catch ex As TimeoutException
            Catch ex As Exception ' a question: no OK button
                msgs.Add(Ui.Answer(If(q.Count > 0, q.Dequeue(), "Yes"), 1))
            End Try
        End While
        Ui.Finish(h)
        ' The texts are joined with " / " so a test compares a whole dialogue in one string, such
        ' as a question and the confirmation after it. With no messages the result is "".
        Return String.Join(" / ", msgs)
    End Function

    Private Shared Function Riga(ByVal sql As String, ByVal ParamArray values As Object()) As DataRow
        Dim t As DataTable = Ui.Rows(sql, values)
        ' Fails unless exactly one row comes back, so a missing or duplicate row shows up as a
        ' count mismatch rather than as a wrong value.
        Assert.Equal(1, t.Rows.Count)
        Return t.Rows(0)
    End Function

    ' A new application from FrmMenu's Nuova domanda, its adult applicant saved, open on
    ' FrmAccertamento with civil invalidity, office, certificate and the answer Si, saved.
    Private Shared Function Accertamento(ByVal num As String) As FrmAccertamento
        ' The application number identifies the application in every later query, and each test
        ' uses a different one (1 to 6).
        Ui.Click(DomandeTests.Anagrafica(DomandeTests.OpenList(), num, DomandeTests.Rossi, "Rossi", "Mario").btnNext)
        Dim f As FrmAccertamento = Ui.WaitFor(Of FrmAccertamento)()
        Ui.Run(Sub()
                   f.rdbRic.Checked = True
                   f.cboSedGes.SelectedValue = "7000"
                   f.chkInvCiv.Checked = True
                   f.txtNumCer.Text = "ABC12345678"
                   f.rdbSi.Checked = True
               End Sub)
        ' The panel and both section buttons must be usable as soon as Si is chosen, before
        ' anything is saved; And evaluates all three.
        Assert.True(Ui.Run(Function() f.PnlSurroghe.Visible And f.Btn_SurrogheQuadroA.Enabled And f.Btn_SurrogheQuadroB.Enabled))
        Assert.Equal("Dati Accertamento correttamente salvati", Clic(f.btnSalva))
        Return f
    End Function

    ' Section A's own data: a road accident in Rome, the injured person in the given role.
    Private Shared Function QuadroA(ByVal f As FrmAccertamento, ByVal ruolo As String) As FrmQuadroA
        Ui.BeginClick(f.Btn_SurrogheQuadroA)
        Dim q As FrmQuadroA = Ui.WaitFor(Of FrmQuadroA)()
        Ui.Run(Sub()
                   q.cboSuProA.SelectedValue = "RM"
                   q.cboComInfortunioA.SelectedValue = "H501"
                   q.txtDataInfortunio.Text = "10/03/2023"
                   q.txtOraInfortunio.Text = "10:30"
                   q.rdbVeicolo.Checked = True
                   q.ChkIdentificato.Checked = True
                   ' "C" chooses the driver option, and any other value, such as "T" in S1,
                   ' chooses the passenger option. S1 reads the passenger back as TipoInfortunato
                   ' "T".
                   If ruolo = "C" Then q.rdbConducente.Checked = True Else q.rdbTrasportato.Checked = True
                   q.TxtTipoMezzo.Text = "AUTOVETTURA"
                   ' The plate is typed in lower case. S3, with a driver, expects AB123CD in the
                   ' XML, while S1, with a passenger, expects TargaMezzo to be empty.
                   q.TxtTarga.Text = "ab123cd"
                   q.TxtCompagnia.Text = "ASSICURA SPA"
                   q.TxtPolizza.Text = "P-77"
                   q.txtScadenzaPolizza.Text = "31/12/2023"
               End Sub)
        Assert.Equal("Dati correttamente salvati", Clic(q.btnSalva))
        Return q
    End Function

    ' The event description of a section (Frm_DescEvento_A or Frm_DescEvento), saved.
    Private Shared Sub Descrizione(ByVal bottone As Button, ByVal testo As String)
        Ui.Click(bottone)
        ' The form is found by name prefix among the open forms, taking the last match. This lets
        ' one helper serve both Frm_DescEvento_A and Frm_DescEvento. Controls are reached by name
        ' through Controls.Find because the two forms are different types.
        Dim d As Form = Ui.Run(Function() Application.OpenForms.Cast(Of Form)().Last(Function(x) x.Name.StartsWith("Frm_DescEvento")))
        Ui.Run(Sub()
                   d.Controls.Find("TxtDescrizioneEvento", True)(0).Text = testo
                   d.Controls.Find("TxtTestimoni", True)(0).Text = "NESSUNO"
                   CType(d.Controls.Find("ChkDenunciaAss", True)(0), CheckBox).Checked = True
               End Sub)
        Assert.Equal("Dati correttamente salvati", Clic(d.Controls.Find("btnSalva", True)(0)))
    End Sub

    ' The lawyer collecting the damages (Frm_IncaRiscossione_A or Frm_IncaricatoRiscossione_A).
    Private Shared Sub Incaricato(ByVal bottone As Button)
        Ui.Click(bottone)
        ' The same prefix lookup covers both Frm_IncaRiscossione_A and
        ' Frm_IncaricatoRiscossione_A.
        Dim d As Form = Ui.Run(Function() Application.OpenForms.Cast(Of Form)().Last(Function(x) x.Name.StartsWith("Frm_Inca")))
        Ui.Run(Sub()
                   d.Controls.Find("TxtCognomeProfessionista", True)(0).Text = "BIANCHI"
                   d.Controls.Find("TxtNomeProfessionista", True)(0).Text = "LUCA"
                   CType(d.Controls.Find("CmbProvProfessionista", True)(0), ComboBox).SelectedValue = "RM"
                   CType(d.Controls.Find("CmbCittaProfessionista", True)(0), ComboBox).SelectedValue = "H501"
                   ' The first CAP offered for the chosen comune is taken by index, so S2 expects
                   ' whatever code comes first in that list.
                   CType(d.Controls.Find("CmbCAPProfessionista", True)(0), ComboBox).SelectedIndex = 0
                   d.Controls.Find("TxtViaProfessionista", True)(0).Text = "VIA DEL CORSO"
                   CType(d.Controls.Find("ChkReato", True)(0), CheckBox).Checked = True
               End Sub)
        Assert.Equal("Dati correttamente salvati", Clic(d.Controls.Find("btnSalva", True)(0)))
    End Sub

    <Fact>
    Public Sub S1_SectionAWithItsFourSubFormsIsEnteredThenDeleted()
        Dim q As FrmQuadroA = QuadroA(Accertamento("1"), "T")
        ' All four sub-form buttons must be enabled once the section's own data has been saved.
        Assert.True(Ui.Run(Function() q.Btn_Conducente.Enabled And q.Btn_Infortunato.Enabled And q.Btn_DescEvento.Enabled And q.Btn_IncRisarcimento.Enabled))

        Ui.Click(q.Btn_Conducente)
        Dim c As Frm_Conducente = Ui.WaitFor(Of Frm_Conducente)()
        Ui.Run(Sub()
                   c.txtCognomeConducente.Text = "verdi"
                   c.TxtNomeConducente.Text = "anna"
                   c.TxtTipoMezzoResp.Text = "FURGONE"
                   c.txtTargaMezzoResp.Text = "ZZ999ZZ"
                   c.TxtCompagniaConducente.Text = "ALTRA SPA"
               End Sub)
        Assert.Equal("Effettuato inserimento Conducente/Proprietario", Clic(c.btnSalvaConducente))
        ' The sub-form is closed with btnAnnulla after its save, so the next sub-form opens from
        ' the section form.
        Ui.Click(c.btnAnnulla)

        Ui.Click(q.Btn_Infortunato)
        Dim i As Frm_Infortunato = Ui.WaitFor(Of Frm_Infortunato)()
        Ui.Run(Sub()
                   i.TxtCognomeTrasp.Text = "NERI"
                   i.TxtNomeTrasportato.Text = "GINO"
                   i.TxtTipoMezzoCond.Text = "MOTO"
                   i.TxtAssiTrasportato.Text = "TERZA SPA"
               End Sub)
        Assert.Equal("Effettuato inserimento Conducente", Clic(i.btnSalvaTrasp))
        ' A second save on the same open form must report a modification, not a second insertion,
        ' so the form keeps the row it inserted.
        Assert.Equal("Modifica correttamente effettuata", Clic(i.btnSalvaTrasp))
        Descrizione(q.Btn_DescEvento, "TAMPONAMENTO")
        Incaricato(q.Btn_IncRisarcimento)

        Dim a As DataRow = Riga("select * from Surroga_A where Numero_Domanda = ?", "1")
        ' Every sub-form writes into the single Surroga_A row: description, complaint, offence,
        ' the professional's surname and both vehicle types. TargaMezzo stays empty because the
        ' injured person is a passenger.
        Assert.Equal({"H501", "10:30", "V", "True", "T", "", "TAMPONAMENTO", "S", "S", "BIANCHI", "FURGONE", "MOTO"},
                     {a("Cod_Fisco_Comune"), a("Ora"), a("Mezzo_Causante"), a("Is_Identificato"), a("TipoInfortunato"), a("TargaMezzo"), a("DescrizioneEvento"), a("Denuncia"), a("reato"), a("CognProf"), a("TipoMezzo_Responsabile"), a("TipoMezzo_CondInfortunato")})
        Assert.Equal("A", Riga("select Indice_Surroga from Dati_domanda where Num_Domanda = ?", "1")(0))
        ' Both person sub-forms together leave two rows in Dati_SoggettoSurroga and two in
        ' Assicurazione.
        Assert.Equal(2, Ui.Rows("select * from Dati_SoggettoSurroga where Num_Domanda = ?", "1").Rows.Count)
        Assert.Equal(2, Ui.Rows("select * from Assicurazione").Rows.Count)

        ' No answers are queued, so the deletion question gets Yes and the confirmation that
        ' follows gets OK.
        Assert.Equal("La Surroga Quadro A della domanda verrà eliminata definitivamente. Proseguire con l'operazione? / La domanda di surroga A è stata eliminata definitivamente.", Clic(q.btnCancella))
        Assert.Equal(0, Ui.Rows("select * from Surroga_A").Rows.Count + Ui.Rows("select * from Dati_SoggettoSurroga").Rows.Count + Ui.Rows("select * from Assicurazione").Rows.Count)
        ' After btnCancella, Indice_Surroga holds a single space rather than NULL. This differs
        ' from switching sections, which leaves NULL.
        Assert.Equal(" ", Riga("select Indice_Surroga from Dati_domanda where Num_Domanda = ?", "1")(0))
    End Sub

    ' Section B's own data, its responsible party GIALLI PIO, then its two sub-forms.
    Private Shared Function QuadroB(ByVal f As FrmAccertamento) As FrmQuadroB
        Ui.BeginClick(f.Btn_SurrogheQuadroB)
        Dim q As FrmQuadroB = Ui.WaitFor(Of FrmQuadroB)()
        Ui.Run(Sub()
                   q.cboSuProB.SelectedValue = "RM"
                   q.cboComInfortunioB.SelectedValue = "G811"
                   q.TxtLuogoInfortunioB.Text = "VIA DEI CASTELLI"
                   q.cboCapInfortunioB.SelectedIndex = 0
                   q.txtDataInfortunio.Text = "05/02/2023"
                   q.txtOraInfortunio.Text = "08:15"
                   q.txtCognome.Text = "GIALLI"
                   q.TxtNome.Text = "PIO"
               End Sub)
        Assert.Equal("Dati correttamente salvati", Clic(q.btnSalva))
        Descrizione(q.Btn_DescEvento, "CADUTA DA IMPALCATURA")
        Incaricato(q.Btn_IncRisarcimento)
        Return q
    End Function

    <Fact>
    Public Sub S2_SectionBWithItsTwoSubFormsIsEnteredThenDeleted()
        Dim q As FrmQuadroB = QuadroB(Accertamento("2"))
        Dim b As DataRow = Riga("select * from Surroga_B where Numero_Pratica = ?", "2")
        ' IdSoggettoSurroga is "1" because the responsible party is the first subject saved on an
        ' empty database. The next line follows that id back to the subject's surname.
        Assert.Equal({"G811", "00040", "08:15", "CADUTA DA IMPALCATURA", "S", "BIANCHI", "1"}, {b("Cod_Fisco_Comune"), b("Cap"), b("Ora"), b("DescrizioneEvento"), b("Denuncia"), b("CognProf"), b("IdSoggettoSurroga")})
        Assert.Equal("GIALLI", Riga("select Cognome from Dati_SoggettoSurroga where ID_SoggettoSurroga = ?", b("IdSoggettoSurroga"))(0))
        Assert.Equal("B", Riga("select Indice_Surroga from Dati_domanda where Num_Domanda = ?", "2")(0))

        Assert.Equal("La Surroga Quadro B della domanda verrà eliminata definitivamente. Proseguire con l'operazione? / La domanda di surroga B è stata eliminata definitivamente.", Clic(q.btnCancella))
        ' Deleting section B must also remove its responsible party from Dati_SoggettoSurroga.
        Assert.Equal(0, Ui.Rows("select * from Surroga_B").Rows.Count + Ui.Rows("select * from Dati_SoggettoSurroga").Rows.Count)
        Assert.Equal(" ", Riga("select Indice_Surroga from Dati_domanda where Num_Domanda = ?", "2")(0))
    End Sub

    ' The first responsible party of section B on an empty database reaches the file.
    <Fact>
    Public Sub QuadroBReachesTheXmlWithItsResponsibleParty()
        Dim f As FrmAccertamento = Accertamento("6")
        ' Closing section B with btnAnnulla returns to FrmAccertamento. The questions raised by
        ' btnNext get Yes, then No, then Yes for any further ones.
        Ui.Click(QuadroB(f).btnAnnulla)
        Assert.Contains("File generato con successo", Clic(f.btnNext, "Yes", "No"))
        Dim x As New XmlDocument()
        ' Single() fails unless exactly one XML file exists in Archivio after the save.
        x.Load(IO.Directory.GetFiles(IO.Path.Combine(Ui.Folder, "Archivio"), "*.xml").Single())
        ' The responsible party is written under QuadroB with attributes Cognome and Nome. The
        ' event description goes under the shared NotizieGenerali element.
        Dim r As XmlNode = x.SelectSingleNode("//Surroghe/QuadroB/ResponsabileIllecitoProfessionale")
        Assert.NotNull(r)
        Assert.Equal({"GIALLI", "PIO"}, {r.Attributes("Cognome").Value, r.Attributes("Nome").Value})
        Assert.Equal("CADUTA DA IMPALCATURA", x.SelectSingleNode("//Surroghe/NotizieGenerali/DescrizioneEvento").InnerText)
    End Sub

    <Fact>
    Public Sub S3_TheApplicationXmlHoldsQuadroAWithItsNotizieGenerali()
        Dim f As FrmAccertamento = Accertamento("3")
        Dim q As FrmQuadroA = QuadroA(f, "C")
        Descrizione(q.Btn_DescEvento, "URTO IN INCROCIO")
        ' Opened again, the section shows what was saved, the injured driver's own policy too.
        Ui.Click(q.btnAnnulla)
        Ui.BeginClick(f.Btn_SurrogheQuadroA)
        q = Ui.WaitFor(Of FrmQuadroA)()
        ' Reopening must reload the saved policy, company and time from the database into the
        ' section form.
        Assert.Equal({"ASSICURA SPA", "P-77", "10:30"}, Ui.Run(Function() {q.TxtCompagnia.Text, q.TxtPolizza.Text, q.txtOraInfortunio.Text}))
        Ui.Click(q.btnAnnulla)
        Assert.Contains("Si vuole procedere alla creazione del file? / File generato con successo", Clic(f.btnNext, "Yes", "No"))

        Dim x As New XmlDocument()
        x.Load(IO.Directory.GetFiles(IO.Path.Combine(Ui.Folder, "Archivio"), "*.xml").Single())
        Dim a As XmlNode = x.SelectSingleNode("//Surroghe/QuadroA")
        ' QuadroB must be absent when only section A was entered.
        Assert.Null(x.SelectSingleNode("//Surroghe/QuadroB"))
        ' Luogo holds a name rather than the code chosen in cboComInfortunioA. The date comes back
        ' with dashes instead of slashes, and the plate in upper case.
        Assert.Equal({"ROMA", "10-03-2023", "10:30", "S", "S", "S", "AUTOVETTURA", "AB123CD", "ASSICURA SPA"},
                     {a("Luogo").InnerText, a("Data").InnerText, a("Ora").InnerText, a("Causato").Attributes("DaVeicolo").Value, a("Mezzo").Attributes("Identificato").Value,
                      a("Infortunato").Attributes("Conducente").Value, a("TipoMezzo").InnerText, a("Targa").InnerText, a("Assicurazione").Attributes("NomeCompagnia").Value})
        Dim n As XmlNode = x.SelectSingleNode("//Surroghe/NotizieGenerali")
        Assert.Equal({"URTO IN INCROCIO", "NESSUNO", "S"}, {n("DescrizioneEvento").InnerText, n("Testimoni").InnerText, n("DenunciaAssicurazione").InnerText})
    End Sub

    ' Opening one section on an application that holds the other asks first: No keeps it, Yes
    ' deletes it (and its Indice_Surroga) and opens the section asked for.
    <Fact>
    Public Sub OpeningTheOtherSectionDeletesThisOneOnlyOnConfirmation()
        Dim f As FrmAccertamento = Accertamento("4")
        Ui.Click(QuadroA(f, "C").btnAnnulla)
        Dim domanda As String = "Esiste già per la pratica il Quadro A: si vuole procedere con il Quadro B e perdere le informazioni relative al Quadro A?"
        ' Answering No must leave section A's row in place.
        Assert.Equal(domanda, Clic(f.Btn_SurrogheQuadroB, "No"))
        Assert.Equal(1, Ui.Rows("select * from Surroga_A").Rows.Count)
        Assert.Equal(domanda, Clic(f.Btn_SurrogheQuadroB, "Yes"))
        Ui.WaitFor(Of FrmQuadroB)()
        Assert.Equal(0, Ui.Rows("select * from Surroga_A").Rows.Count)
        ' SQLite's quote() returns the text NULL for a null value, which tells a NULL here apart
        ' from the single space that btnCancella leaves.
        Assert.Equal("NULL", Riga("select quote(Indice_Surroga) from Dati_domanda where Num_Domanda = ?", "4")(0))
    End Sub

    ' Each form's own check stops the save at one harmless mistake, with nothing written.
    <Fact>
    Public Sub EachSectionFormStopsAtItsOwnMistake()
        Dim f As FrmAccertamento = Accertamento("5")
        Ui.BeginClick(f.Btn_SurrogheQuadroA)
        Dim a As FrmQuadroA = Ui.WaitFor(Of FrmQuadroA)()
        Ui.Run(Sub()
                   a.cboSuProA.SelectedValue = "RM"
                   a.cboComInfortunioA.SelectedValue = "H501"
                   ' Tomorrow's date always lies in the future, so the save must be refused on
                   ' whatever day the test runs.
                   a.txtDataInfortunio.Text = Date.Today.AddDays(1).ToString("dd/MM/yyyy")
                   a.txtOraInfortunio.Text = "10:30"
               End Sub)
        Assert.Equal("La data infortunio non può essere maggiore della data odierna", Clic(a.btnSalva))
        Assert.Equal(0, Ui.Rows("select * from Surroga_A").Rows.Count)
        Ui.Click(a.btnAnnulla)

        Dim q As FrmQuadroA = QuadroA(f, "T")
        Ui.Click(q.Btn_Conducente)
        Dim c As Frm_Conducente = Ui.WaitFor(Of Frm_Conducente)()
        ' February 31 is not a real day, so the policy expiry check must reject it; the passenger
        ' form below is tested the same way.
        Ui.Run(Sub() c.txtScadenzaPolizzaCond.Text = "31/02/2024")
        Assert.Equal("La data non è congruente", Clic(c.btnSalvaConducente))
        Ui.Click(c.btnAnnulla)
        Ui.Click(q.Btn_Infortunato)
        Dim i As Frm_Infortunato = Ui.WaitFor(Of Frm_Infortunato)()
        Ui.Run(Sub() i.TxtScadTrasportato.Text = "31/02/2024")
        Assert.Equal("La data non è congruente", Clic(i.btnSalvaTrasp))
        Ui.Click(q.Btn_DescEvento)
        ' Saving the description and lawyer forms with nothing typed must stop at their
        ' required-field messages.
        Assert.Equal("Inserire la descrizione dell'evento", Clic(Ui.WaitFor(Of Frm_DescEvento_A)().btnSalva))
        Ui.Click(q.Btn_IncRisarcimento)
        Assert.Equal("Inserire i dati dell'incaricato", Clic(Ui.WaitFor(Of Frm_IncaRiscossione_A)().btnSalva))
        ' The only Surroga_A row is the one saved by QuadroA. Because it has neither a description
        ' nor a professional's surname, none of the refused saves wrote anything.
        Assert.Equal(0, Ui.Rows("select * from Dati_SoggettoSurroga").Rows.Count)
        Assert.Equal(0, Ui.Rows("select * from Surroga_A where DescrizioneEvento is not null or CognProf is not null").Rows.Count)
    End Sub

End Class
