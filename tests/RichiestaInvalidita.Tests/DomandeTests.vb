Imports System.ComponentModel

' The applications' jobs (A1-A8) through the program's forms, as FrmMenu's "Nuova domanda" opens
' them, and the rules they rest on.
Public Class DomandeTests
    Implements IDisposable

    Public Sub New()
        Ui.Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Reset()
    End Sub

    ' A tax code with its check letter, for the surname/name/birth part given.
    Private Shared Function Cf(ByVal first15 As String) As String
        Dim odd As Integer() = {1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, 20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23}
        Dim sum As Integer = 0
        For k As Integer = 0 To 14
            Dim c As Char = first15(k)
            Dim p As Integer = If(Char.IsDigit(c), AscW(c) - 48, AscW(c) - 65)
            sum += If(k Mod 2 = 0, odd(p), p)
        Next
        Return first15 & ChrW(65 + sum Mod 26)
    End Function

    Private Shared ReadOnly Rossi As String = Cf("RSSMRA60C15H501")
    Private Shared ReadOnly Bianchi As String = Cf("BNCNNA65L60H501")
    Private Shared ReadOnly Verdi As String = Cf("VRDLCU75E10G811")

    Private Shared Sub Validate(ByVal c As Control)
        Ui.Run(Sub() GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New CancelEventArgs()}))
    End Sub

    ' Nuova domanda from the menu: the first time the patronato and office are set in FrmPatronato.
    Private Shared Function OpenList(Optional ByVal first As Boolean = True) As FrmAcquisizioneMain
        Dim h As IAsyncResult = Ui.BeginClick(Ui.Run(Function() Forms.FrmMenu.btnNewDomanda))
        If first Then
            Assert.Contains("impostare i dati dell'ufficio del Patronato", Ui.Answer())
            Dim p As FrmPatronato = Ui.WaitFor(Of FrmPatronato)()
            Ui.Run(Sub()
                       p.cbopatronato.SelectedValue = "001"
                       p.txtufficio.Text = "uff1"
                   End Sub)
            Ui.Click(p.txtsalva)
        End If
        Ui.Finish(h)
        Return Ui.WaitFor(Of FrmAcquisizioneMain)()
    End Function

    ' The residence in FrmIndirizzi, opened by the save of a subject; for R0 also a domicile and
    ' a communications address.
    Private Shared Sub Indirizzi(ByVal via As String, ByVal full As Boolean)
        Dim f As FrmIndirizzi = Ui.WaitFor(Of FrmIndirizzi)()
        Ui.Run(Sub()
                   f.cboprores.SelectedValue = "RM"
                   f.cbolocres.SelectedValue = "H501"
                   f.cboCapRes.SelectedValue = "00185"
                   f.CboASLRes.SelectedValue = "120101"
                   f.txtindres.Text = via
                   f.txtcivres.Text = "10"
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
        Ui.BeginClick(f.btnsalva)
        Assert.Equal("Dati correttamente salvati", Ui.Answer())
    End Sub

    ' The applicant (R0) of a new application, saved, then the addresses.
    Private Shared Function Anagrafica(ByVal list As FrmAcquisizioneMain, ByVal num As String, ByVal cf As String, ByVal cognome As String, ByVal nome As String) As FrmAnagrafica
        Ui.Run(Sub() list.txtNumDomanda.Text = num)
        Ui.Click(list.btnIns)
        Dim a As FrmAnagrafica = Ui.WaitFor(Of FrmAnagrafica)()
        Ui.Run(Sub() a.txtCodfisc.Text = cf)
        Validate(a.txtCodfisc)
        Ui.Run(Sub()
                   a.txtCognome.Text = cognome
                   a.txtNome.Text = nome
                   a.cboProvNas.SelectedValue = "RM"
                   a.cboCittadinanza.SelectedValue = 1
                   a.txtTelefono.Text = "061234567"
                   a.txtMail.Text = "mario@example.it"
                   a.chkConsenso.Checked = True
                   a.txtNominativo1.Text = "LUIGI"
               End Sub)
        Dim h As IAsyncResult = Ui.BeginClick(a.btnSalva)
        Assert.Contains("recapito telefonico non agevola", Ui.Answer())
        Assert.Equal("Dati Soggetto correttamente salvati", Ui.Answer())
        Indirizzi("VIA ROMA", True)
        Ui.Finish(h)
        Return a
    End Function

    ' FrmAccertamento from Avanti: first assessment of civil invalidity and blindness, two
    ' certificates through FrmCertificati, Braille through FrmBraille, two excluded half-days.
    Private Shared Function Accertamento(ByVal a As FrmAnagrafica) As FrmAccertamento
        Ui.Click(a.btnNext)
        Dim f As FrmAccertamento = Ui.WaitFor(Of FrmAccertamento)()
        Ui.Run(Sub()
                   f.cboSedGes.SelectedValue = "7000"
                   f.rdbRic.Checked = True
                   f.chkInvCiv.Checked = True
                   f.chkCieco.Checked = True
                   f.rdbNo.Checked = True
                   f.Lunedi_Mattina.Checked = True
                   f.Venerdi_Pomeriggio.Checked = True
               End Sub)
        Dim h As IAsyncResult = Ui.BeginClick(f.btnCertificati)
        Dim c As FrmCertificati = Ui.WaitFor(Of FrmCertificati)()
        Ui.Run(Sub()
                   c.txtNumCer.Text = "12345678901"
                   c.txtnumcer2.Text = "10987654321"
               End Sub)
        Ui.Click(c.btnSalva)
        Ui.Finish(h)
        h = Ui.BeginClick(f.btnSalva)
        Dim b As FrmBraille = Ui.WaitFor(Of FrmBraille)()
        Ui.Run(Sub()
                   b.chkBraille.Checked = True
                   b.TxtMailBraille.Text = "braille@example.it"
               End Sub)
        Ui.BeginClick(b.btnSalva)
        Assert.Contains("salvat", Ui.Answer())
        Ui.Finish(h)
        Return f
    End Function

    <Fact>
    Public Sub A3_NewApplicationWithTwoPersonsAddressesAndAssessment()
        Dim list As FrmAcquisizioneMain = OpenList()
        Dim a As FrmAnagrafica = Anagrafica(list, "101", Rossi, "Rossi", "Mario")
        ' The second person: a guardian, with her residence.
        Ui.Click(a.btn_tsbAggiungi)
        Ui.Run(Sub()
                   a.cboTipSog.SelectedValue = "T0"
                   a.txtCodfisc.Text = Bianchi
               End Sub)
        Validate(a.txtCodfisc)
        Ui.Run(Sub()
                   a.txtCognome.Text = "Bianchi"
                   a.txtNome.Text = "Anna"
                   a.cboProvNas.SelectedValue = "RM"
               End Sub)
        Dim h As IAsyncResult = Ui.BeginClick(a.btnSalva)
        Assert.Equal("Dati Soggetto correttamente salvati", Ui.Answer())
        Indirizzi("VIA MILANO", False)
        Ui.Finish(h)
        Ui.Click(a.btn_tsbPrev)
        Assert.Equal("R0", Ui.Run(Function() CStr(a.cboTipSog.SelectedValue)))
        Dim f As FrmAccertamento = Accertamento(a)

        Dim s As DataTable = Ui.Rows("select Tipologia_soggetto, Cognome, Nome, Sesso, Data_Nascita, Via, CAP, CodAslRes from dati_soggetto where Num_Pratica = '101' order by Tipologia_soggetto")
        Assert.Equal(2, s.Rows.Count)
        Assert.Equal({"R0", "ROSSI", "MARIO", "M"}, {s.Rows(0)(0), CStr(s.Rows(0)(1)).ToUpper, CStr(s.Rows(0)(2)).ToUpper, s.Rows(0)(3)})
        Assert.Equal({"T0", "F", "VIA MILANO"}, {s.Rows(1)(0), s.Rows(1)(3), s.Rows(1)(5)})
        Dim d As DataTable = Ui.Rows("select Consenso, Nominativo1, Via_Dimora, Denom_Ist_Ricovero, Via_Com, Cognome_Com, CodASLDim from dati_dichiarazione where Num_Domanda = '101'")
        Assert.Equal({"1", "LUIGI", "VIA DEL MARE", "CLINICA SOLE", "VIALE EUROPA", "NERI", "120106"}, d.Rows(0).ItemArray.Select(Function(x) CStr(x)).ToArray())
        Dim m As DataTable = Ui.Rows("select Accertamento_InvCiv, Accertamento_CiecoCiv, Accertamento_CheckBraille, Accertamento_MailBraille from dati_domanda where Num_Domanda = '101'")
        Assert.Equal({"S", "S", "S", "braille@example.it"}, m.Rows(0).ItemArray.Select(Function(x) CStr(x)).ToArray())
        Dim v As DataTable = Ui.Rows("select LU_mattina, LU_pomeriggio, VE_pomeriggio from dati_visita where Num_Domanda = '101'")
        Assert.Equal({"1", "0", "1"}, v.Rows(0).ItemArray.Select(Function(x) CStr(x)).ToArray())
    End Sub

End Class
