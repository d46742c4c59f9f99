Partial Class FrmAccertamento
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fdgFileXML = New System.Windows.Forms.FolderBrowserDialog
        Me.gbxRichiedente = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtDisplaycodfisc = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDisplayCog = New System.Windows.Forms.TextBox
        Me.gbxDomanda = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtDisplayNumDom = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDisplayDatAcq = New System.Windows.Forms.TextBox
        Me.gbxAccertamento = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboSedGes = New System.Windows.Forms.ComboBox
        Me.txtSedGes = New System.Windows.Forms.TextBox
        Me.rdbRic = New System.Windows.Forms.RadioButton
        Me.rdbAggr = New System.Windows.Forms.RadioButton
        Me.rdbRiv = New System.Windows.Forms.RadioButton
        Me.gbxTipAcc = New System.Windows.Forms.GroupBox
        Me.chkInvCiv = New System.Windows.Forms.CheckBox
        Me.chkMinPsi = New System.Windows.Forms.CheckBox
        Me.chkCieco = New System.Windows.Forms.CheckBox
        Me.chkSordo = New System.Windows.Forms.CheckBox
        Me.chkhand = New System.Windows.Forms.CheckBox
        Me.ChkInsSostegno = New System.Windows.Forms.CheckBox
        Me.chkColloc = New System.Windows.Forms.CheckBox
        Me.gbxsurroga = New System.Windows.Forms.GroupBox
        Me.rdbSi = New System.Windows.Forms.RadioButton
        Me.rdbNo = New System.Windows.Forms.RadioButton
        Me.Chk_Surroghe = New System.Windows.Forms.CheckBox
        Me.PnlSurroghe = New System.Windows.Forms.Panel
        Me.Txt_DescSurroghe = New System.Windows.Forms.TextBox
        Me.Btn_SurrogheQuadroA = New System.Windows.Forms.Button
        Me.Btn_SurrogheQuadroB = New System.Windows.Forms.Button
        Me.gbxCertificati = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtNumCer = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtnumcer2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtnumcer3 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtnumcer4 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtnumcer5 = New System.Windows.Forms.TextBox
        Me.btnCertificati = New System.Windows.Forms.Button
        Me.gbxMirato = New System.Windows.Forms.GroupBox
        Me.chkInvCivColloc = New System.Windows.Forms.CheckBox
        Me.chkMinPsiColloc = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtInvCivPerc = New System.Windows.Forms.TextBox
        Me.chkCiecoColloc = New System.Windows.Forms.CheckBox
        Me.chkSordoColloc = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.rdbVerbale = New System.Windows.Forms.RadioButton
        Me.mskDatVerb = New System.Windows.Forms.MaskedTextBox
        Me.rdbSentenza = New System.Windows.Forms.RadioButton
        Me.mskDatSent = New System.Windows.Forms.MaskedTextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.cboProvASL = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.cboASL = New System.Windows.Forms.ComboBox
        Me.gbxRived = New System.Windows.Forms.GroupBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.chkInvRiv = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rdbVerInv = New System.Windows.Forms.RadioButton
        Me.mskDatVerInvRiv = New System.Windows.Forms.MaskedTextBox
        Me.rdbSenInv = New System.Windows.Forms.RadioButton
        Me.mskDatSenInvRiv = New System.Windows.Forms.MaskedTextBox
        Me.mskDatScaInvRiv = New System.Windows.Forms.MaskedTextBox
        Me.chkMinpsiRiv = New System.Windows.Forms.CheckBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtpercRiv = New System.Windows.Forms.TextBox
        Me.chkCiecoRiv = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rdbVerCie = New System.Windows.Forms.RadioButton
        Me.mskDatVerCieRiv = New System.Windows.Forms.MaskedTextBox
        Me.rdbSenCie = New System.Windows.Forms.RadioButton
        Me.mskDatSenCieRiv = New System.Windows.Forms.MaskedTextBox
        Me.mskDatScaCieRiv = New System.Windows.Forms.MaskedTextBox
        Me.chkSordoRiv = New System.Windows.Forms.CheckBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.rdbVerSor = New System.Windows.Forms.RadioButton
        Me.mskDatVerSorRiv = New System.Windows.Forms.MaskedTextBox
        Me.rdbSenSor = New System.Windows.Forms.RadioButton
        Me.mskDatSenSorRiv = New System.Windows.Forms.MaskedTextBox
        Me.mskDatScaSorRiv = New System.Windows.Forms.MaskedTextBox
        Me.chkHandRiv = New System.Windows.Forms.CheckBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.rdbVerHan = New System.Windows.Forms.RadioButton
        Me.mskDatVerHanRiv = New System.Windows.Forms.MaskedTextBox
        Me.rdbSenHan = New System.Windows.Forms.RadioButton
        Me.mskDatSenHanRiv = New System.Windows.Forms.MaskedTextBox
        Me.mskDatScaHanRiv = New System.Windows.Forms.MaskedTextBox
        Me.ChkInsSostegnoRiv = New System.Windows.Forms.CheckBox
        Me.chkDisabRiv = New System.Windows.Forms.CheckBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.rdbVerDis = New System.Windows.Forms.RadioButton
        Me.mskDatVerDisRiv = New System.Windows.Forms.MaskedTextBox
        Me.rdbSenDis = New System.Windows.Forms.RadioButton
        Me.mskDatSenDisRiv = New System.Windows.Forms.MaskedTextBox
        Me.mskDatScaDisRiv = New System.Windows.Forms.MaskedTextBox
        Me.gbxAgenda = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Lunedi_Mattina = New System.Windows.Forms.CheckBox
        Me.Martedi_Mattina = New System.Windows.Forms.CheckBox
        Me.Mercoledi_Mattina = New System.Windows.Forms.CheckBox
        Me.Giovedi_Mattina = New System.Windows.Forms.CheckBox
        Me.Venerdi_Mattina = New System.Windows.Forms.CheckBox
        Me.Sabato_Mattina = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Lunedi_Pomeriggio = New System.Windows.Forms.CheckBox
        Me.Martedi_Pomeriggio = New System.Windows.Forms.CheckBox
        Me.Mercoledi_Pomeriggio = New System.Windows.Forms.CheckBox
        Me.Giovedi_Pomeriggio = New System.Windows.Forms.CheckBox
        Me.Venerdi_Pomeriggio = New System.Windows.Forms.CheckBox
        Me.Sabato_Pomeriggio = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnPrev = New System.Windows.Forms.Button
        Me.btnSalva = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.gbxRichiedente.SuspendLayout()
        Me.gbxDomanda.SuspendLayout()
        Me.gbxAccertamento.SuspendLayout()
        Me.gbxTipAcc.SuspendLayout()
        Me.gbxsurroga.SuspendLayout()
        Me.PnlSurroghe.SuspendLayout()
        Me.gbxCertificati.SuspendLayout()
        Me.gbxMirato.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.gbxRived.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.gbxAgenda.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'fdgFileXML
        '
        Me.fdgFileXML.Description = "Seleziona la cartella di destinazione per il file"
        '
        'gbxRichiedente
        '
        Me.gbxRichiedente.Controls.Add(Me.Label9)
        Me.gbxRichiedente.Controls.Add(Me.txtDisplaycodfisc)
        Me.gbxRichiedente.Controls.Add(Me.Label1)
        Me.gbxRichiedente.Controls.Add(Me.txtDisplayCog)
        Me.gbxRichiedente.Location = New System.Drawing.Point(8, 6)
        Me.gbxRichiedente.Name = "gbxRichiedente"
        Me.gbxRichiedente.Size = New System.Drawing.Size(488, 52)
        Me.gbxRichiedente.TabIndex = 0
        Me.gbxRichiedente.TabStop = False
        Me.gbxRichiedente.Text = "Richiedente"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Codice fiscale"
        '
        'txtDisplaycodfisc
        '
        Me.txtDisplaycodfisc.Location = New System.Drawing.Point(100, 20)
        Me.txtDisplaycodfisc.Name = "txtDisplaycodfisc"
        Me.txtDisplaycodfisc.ReadOnly = True
        Me.txtDisplaycodfisc.Size = New System.Drawing.Size(140, 20)
        Me.txtDisplaycodfisc.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(250, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Cognome"
        '
        'txtDisplayCog
        '
        Me.txtDisplayCog.Location = New System.Drawing.Point(305, 20)
        Me.txtDisplayCog.Name = "txtDisplayCog"
        Me.txtDisplayCog.ReadOnly = True
        Me.txtDisplayCog.Size = New System.Drawing.Size(173, 20)
        Me.txtDisplayCog.TabIndex = 3
        '
        'gbxDomanda
        '
        Me.gbxDomanda.Controls.Add(Me.Label8)
        Me.gbxDomanda.Controls.Add(Me.txtDisplayNumDom)
        Me.gbxDomanda.Controls.Add(Me.Label7)
        Me.gbxDomanda.Controls.Add(Me.txtDisplayDatAcq)
        Me.gbxDomanda.Location = New System.Drawing.Point(504, 6)
        Me.gbxDomanda.Name = "gbxDomanda"
        Me.gbxDomanda.Size = New System.Drawing.Size(488, 52)
        Me.gbxDomanda.TabIndex = 1
        Me.gbxDomanda.TabStop = False
        Me.gbxDomanda.Text = "Domanda"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Numero domanda"
        '
        'txtDisplayNumDom
        '
        Me.txtDisplayNumDom.Location = New System.Drawing.Point(105, 20)
        Me.txtDisplayNumDom.Name = "txtDisplayNumDom"
        Me.txtDisplayNumDom.ReadOnly = True
        Me.txtDisplayNumDom.Size = New System.Drawing.Size(120, 20)
        Me.txtDisplayNumDom.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(240, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Data acquisizione"
        '
        'txtDisplayDatAcq
        '
        Me.txtDisplayDatAcq.Location = New System.Drawing.Point(350, 20)
        Me.txtDisplayDatAcq.Name = "txtDisplayDatAcq"
        Me.txtDisplayDatAcq.ReadOnly = True
        Me.txtDisplayDatAcq.Size = New System.Drawing.Size(128, 20)
        Me.txtDisplayDatAcq.TabIndex = 3
        '
        'gbxAccertamento
        '
        Me.gbxAccertamento.Controls.Add(Me.Label3)
        Me.gbxAccertamento.Controls.Add(Me.cboSedGes)
        Me.gbxAccertamento.Controls.Add(Me.txtSedGes)
        Me.gbxAccertamento.Controls.Add(Me.rdbRic)
        Me.gbxAccertamento.Controls.Add(Me.rdbAggr)
        Me.gbxAccertamento.Controls.Add(Me.rdbRiv)
        Me.gbxAccertamento.Controls.Add(Me.gbxTipAcc)
        Me.gbxAccertamento.Controls.Add(Me.gbxCertificati)
        Me.gbxAccertamento.Controls.Add(Me.gbxMirato)
        Me.gbxAccertamento.Controls.Add(Me.gbxRived)
        Me.gbxAccertamento.Controls.Add(Me.gbxAgenda)
        Me.gbxAccertamento.Location = New System.Drawing.Point(8, 62)
        Me.gbxAccertamento.Name = "gbxAccertamento"
        Me.gbxAccertamento.Size = New System.Drawing.Size(984, 524)
        Me.gbxAccertamento.TabIndex = 2
        Me.gbxAccertamento.TabStop = False
        Me.gbxAccertamento.Text = "Accertamento"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Sede di gestione"
        '
        'cboSedGes
        '
        Me.cboSedGes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSedGes.FormattingEnabled = True
        Me.cboSedGes.Location = New System.Drawing.Point(116, 20)
        Me.cboSedGes.Name = "cboSedGes"
        Me.cboSedGes.Size = New System.Drawing.Size(256, 21)
        Me.cboSedGes.TabIndex = 1
        '
        'txtSedGes
        '
        Me.txtSedGes.Location = New System.Drawing.Point(380, 20)
        Me.txtSedGes.Name = "txtSedGes"
        Me.txtSedGes.ReadOnly = True
        Me.txtSedGes.Size = New System.Drawing.Size(80, 20)
        Me.txtSedGes.TabIndex = 2
        '
        'rdbRic
        '
        Me.rdbRic.AutoSize = True
        Me.rdbRic.Location = New System.Drawing.Point(490, 21)
        Me.rdbRic.Name = "rdbRic"
        Me.rdbRic.Size = New System.Drawing.Size(108, 17)
        Me.rdbRic.TabIndex = 3
        Me.rdbRic.TabStop = True
        Me.rdbRic.Text = "Riconoscimento"
        Me.rdbRic.UseVisualStyleBackColor = True
        '
        'rdbAggr
        '
        Me.rdbAggr.AutoSize = True
        Me.rdbAggr.Location = New System.Drawing.Point(620, 21)
        Me.rdbAggr.Name = "rdbAggr"
        Me.rdbAggr.Size = New System.Drawing.Size(96, 17)
        Me.rdbAggr.TabIndex = 4
        Me.rdbAggr.TabStop = True
        Me.rdbAggr.Text = "Aggravamento"
        Me.rdbAggr.UseVisualStyleBackColor = True
        '
        'rdbRiv
        '
        Me.rdbRiv.AutoSize = True
        Me.rdbRiv.Location = New System.Drawing.Point(750, 21)
        Me.rdbRiv.Name = "rdbRiv"
        Me.rdbRiv.Size = New System.Drawing.Size(96, 17)
        Me.rdbRiv.TabIndex = 5
        Me.rdbRiv.TabStop = True
        Me.rdbRiv.Text = "Rivedibilità"
        Me.rdbRiv.UseVisualStyleBackColor = True
        '
        'gbxTipAcc
        '
        Me.gbxTipAcc.Controls.Add(Me.chkInvCiv)
        Me.gbxTipAcc.Controls.Add(Me.chkMinPsi)
        Me.gbxTipAcc.Controls.Add(Me.chkCieco)
        Me.gbxTipAcc.Controls.Add(Me.chkSordo)
        Me.gbxTipAcc.Controls.Add(Me.chkhand)
        Me.gbxTipAcc.Controls.Add(Me.ChkInsSostegno)
        Me.gbxTipAcc.Controls.Add(Me.chkColloc)
        Me.gbxTipAcc.Controls.Add(Me.gbxsurroga)
        Me.gbxTipAcc.Location = New System.Drawing.Point(8, 52)
        Me.gbxTipAcc.Name = "gbxTipAcc"
        Me.gbxTipAcc.Size = New System.Drawing.Size(370, 216)
        Me.gbxTipAcc.TabIndex = 6
        Me.gbxTipAcc.TabStop = False
        Me.gbxTipAcc.Text = "Tipo di accertamento"
        '
        'chkInvCiv
        '
        Me.chkInvCiv.AutoSize = True
        Me.chkInvCiv.Location = New System.Drawing.Point(12, 22)
        Me.chkInvCiv.Name = "chkInvCiv"
        Me.chkInvCiv.Size = New System.Drawing.Size(115, 17)
        Me.chkInvCiv.TabIndex = 0
        Me.chkInvCiv.Text = "Invalido Civile"
        Me.chkInvCiv.UseVisualStyleBackColor = True
        '
        'chkMinPsi
        '
        Me.chkMinPsi.AutoSize = True
        Me.chkMinPsi.Enabled = False
        Me.chkMinPsi.Location = New System.Drawing.Point(30, 45)
        Me.chkMinPsi.Name = "chkMinPsi"
        Me.chkMinPsi.Size = New System.Drawing.Size(146, 17)
        Me.chkMinPsi.TabIndex = 1
        Me.chkMinPsi.Text = "Minorazione psichica"
        Me.chkMinPsi.UseVisualStyleBackColor = True
        '
        'chkCieco
        '
        Me.chkCieco.AutoSize = True
        Me.chkCieco.Location = New System.Drawing.Point(12, 68)
        Me.chkCieco.Name = "chkCieco"
        Me.chkCieco.Size = New System.Drawing.Size(96, 17)
        Me.chkCieco.TabIndex = 2
        Me.chkCieco.Text = "Cieco Civile"
        Me.chkCieco.UseVisualStyleBackColor = True
        '
        'chkSordo
        '
        Me.chkSordo.AutoSize = True
        Me.chkSordo.Location = New System.Drawing.Point(12, 91)
        Me.chkSordo.Name = "chkSordo"
        Me.chkSordo.Size = New System.Drawing.Size(96, 17)
        Me.chkSordo.TabIndex = 3
        Me.chkSordo.Text = "Sordo Civile"
        Me.chkSordo.UseVisualStyleBackColor = True
        '
        'chkhand
        '
        Me.chkhand.AutoSize = True
        Me.chkhand.Location = New System.Drawing.Point(176, 22)
        Me.chkhand.Name = "chkhand"
        Me.chkhand.Size = New System.Drawing.Size(152, 17)
        Me.chkhand.TabIndex = 4
        Me.chkhand.Text = "Portatore di Handicap"
        Me.chkhand.UseVisualStyleBackColor = True
        '
        'ChkInsSostegno
        '
        Me.ChkInsSostegno.AutoSize = True
        Me.ChkInsSostegno.Enabled = False
        Me.ChkInsSostegno.Location = New System.Drawing.Point(194, 45)
        Me.ChkInsSostegno.Name = "ChkInsSostegno"
        Me.ChkInsSostegno.Size = New System.Drawing.Size(158, 17)
        Me.ChkInsSostegno.TabIndex = 5
        Me.ChkInsSostegno.Text = "Insegnante di sostegno"
        Me.ChkInsSostegno.UseVisualStyleBackColor = True
        '
        'chkColloc
        '
        Me.chkColloc.AutoSize = True
        Me.chkColloc.Location = New System.Drawing.Point(176, 68)
        Me.chkColloc.Name = "chkColloc"
        Me.chkColloc.Size = New System.Drawing.Size(189, 17)
        Me.chkColloc.TabIndex = 6
        Me.chkColloc.Text = "Collocamento mirato L.68/99"
        Me.chkColloc.UseVisualStyleBackColor = True
        '
        'gbxsurroga
        '
        Me.gbxsurroga.Controls.Add(Me.rdbSi)
        Me.gbxsurroga.Controls.Add(Me.rdbNo)
        Me.gbxsurroga.Controls.Add(Me.Chk_Surroghe)
        Me.gbxsurroga.Controls.Add(Me.PnlSurroghe)
        Me.gbxsurroga.Location = New System.Drawing.Point(8, 120)
        Me.gbxsurroga.Name = "gbxsurroga"
        Me.gbxsurroga.Size = New System.Drawing.Size(354, 86)
        Me.gbxsurroga.TabIndex = 7
        Me.gbxsurroga.TabStop = False
        Me.gbxsurroga.Text = "art. 41 Legge n.183/2010"
        Me.gbxsurroga.Visible = False
        '
        'rdbSi
        '
        Me.rdbSi.AutoSize = True
        Me.rdbSi.Location = New System.Drawing.Point(12, 20)
        Me.rdbSi.Name = "rdbSi"
        Me.rdbSi.Size = New System.Drawing.Size(34, 17)
        Me.rdbSi.TabIndex = 0
        Me.rdbSi.TabStop = True
        Me.rdbSi.Text = "Si"
        Me.rdbSi.UseVisualStyleBackColor = True
        '
        'rdbNo
        '
        Me.rdbNo.AutoSize = True
        Me.rdbNo.Location = New System.Drawing.Point(70, 20)
        Me.rdbNo.Name = "rdbNo"
        Me.rdbNo.Size = New System.Drawing.Size(34, 17)
        Me.rdbNo.TabIndex = 1
        Me.rdbNo.TabStop = True
        Me.rdbNo.Text = "No"
        Me.rdbNo.UseVisualStyleBackColor = True
        '
        'Chk_Surroghe
        '
        Me.Chk_Surroghe.AutoSize = True
        Me.Chk_Surroghe.Location = New System.Drawing.Point(130, 20)
        Me.Chk_Surroghe.Name = "Chk_Surroghe"
        Me.Chk_Surroghe.Size = New System.Drawing.Size(71, 17)
        Me.Chk_Surroghe.TabIndex = 2
        Me.Chk_Surroghe.Text = "Surroghe"
        Me.Chk_Surroghe.UseVisualStyleBackColor = True
        Me.Chk_Surroghe.Visible = False
        '
        'PnlSurroghe
        '
        Me.PnlSurroghe.Controls.Add(Me.Txt_DescSurroghe)
        Me.PnlSurroghe.Controls.Add(Me.Btn_SurrogheQuadroA)
        Me.PnlSurroghe.Controls.Add(Me.Btn_SurrogheQuadroB)
        Me.PnlSurroghe.Location = New System.Drawing.Point(6, 44)
        Me.PnlSurroghe.Name = "PnlSurroghe"
        Me.PnlSurroghe.Size = New System.Drawing.Size(322, 32)
        Me.PnlSurroghe.TabIndex = 3
        Me.PnlSurroghe.Visible = False
        '
        'Txt_DescSurroghe
        '
        Me.Txt_DescSurroghe.Location = New System.Drawing.Point(3, 6)
        Me.Txt_DescSurroghe.Name = "Txt_DescSurroghe"
        Me.Txt_DescSurroghe.Size = New System.Drawing.Size(120, 20)
        Me.Txt_DescSurroghe.TabIndex = 0
        '
        'Btn_SurrogheQuadroA
        '
        Me.Btn_SurrogheQuadroA.Location = New System.Drawing.Point(130, 3)
        Me.Btn_SurrogheQuadroA.Name = "Btn_SurrogheQuadroA"
        Me.Btn_SurrogheQuadroA.Size = New System.Drawing.Size(80, 26)
        Me.Btn_SurrogheQuadroA.TabIndex = 1
        Me.Btn_SurrogheQuadroA.Text = "Quadro A"
        Me.Btn_SurrogheQuadroA.UseVisualStyleBackColor = True
        '
        'Btn_SurrogheQuadroB
        '
        Me.Btn_SurrogheQuadroB.Location = New System.Drawing.Point(216, 3)
        Me.Btn_SurrogheQuadroB.Name = "Btn_SurrogheQuadroB"
        Me.Btn_SurrogheQuadroB.Size = New System.Drawing.Size(80, 26)
        Me.Btn_SurrogheQuadroB.TabIndex = 2
        Me.Btn_SurrogheQuadroB.Text = "Quadro B"
        Me.Btn_SurrogheQuadroB.UseVisualStyleBackColor = True
        '
        'gbxCertificati
        '
        Me.gbxCertificati.Controls.Add(Me.Label6)
        Me.gbxCertificati.Controls.Add(Me.txtNumCer)
        Me.gbxCertificati.Controls.Add(Me.Label10)
        Me.gbxCertificati.Controls.Add(Me.txtnumcer2)
        Me.gbxCertificati.Controls.Add(Me.Label5)
        Me.gbxCertificati.Controls.Add(Me.txtnumcer3)
        Me.gbxCertificati.Controls.Add(Me.Label4)
        Me.gbxCertificati.Controls.Add(Me.txtnumcer4)
        Me.gbxCertificati.Controls.Add(Me.Label2)
        Me.gbxCertificati.Controls.Add(Me.txtnumcer5)
        Me.gbxCertificati.Controls.Add(Me.btnCertificati)
        Me.gbxCertificati.Location = New System.Drawing.Point(386, 52)
        Me.gbxCertificati.Name = "gbxCertificati"
        Me.gbxCertificati.Size = New System.Drawing.Size(160, 216)
        Me.gbxCertificati.TabIndex = 7
        Me.gbxCertificati.TabStop = False
        Me.gbxCertificati.Text = "Numeri Certificato"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(8, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "1"
        '
        'txtNumCer
        '
        Me.txtNumCer.Location = New System.Drawing.Point(32, 24)
        Me.txtNumCer.MaxLength = 11
        Me.txtNumCer.Name = "txtNumCer"
        Me.txtNumCer.Size = New System.Drawing.Size(120, 20)
        Me.txtNumCer.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(8, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "2"
        '
        'txtnumcer2
        '
        Me.txtnumcer2.Location = New System.Drawing.Point(32, 52)
        Me.txtnumcer2.MaxLength = 11
        Me.txtnumcer2.Name = "txtnumcer2"
        Me.txtnumcer2.Size = New System.Drawing.Size(120, 20)
        Me.txtnumcer2.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(8, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "3"
        '
        'txtnumcer3
        '
        Me.txtnumcer3.Location = New System.Drawing.Point(32, 80)
        Me.txtnumcer3.MaxLength = 11
        Me.txtnumcer3.Name = "txtnumcer3"
        Me.txtnumcer3.Size = New System.Drawing.Size(120, 20)
        Me.txtnumcer3.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(8, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "4"
        '
        'txtnumcer4
        '
        Me.txtnumcer4.Location = New System.Drawing.Point(32, 108)
        Me.txtnumcer4.MaxLength = 11
        Me.txtnumcer4.Name = "txtnumcer4"
        Me.txtnumcer4.Size = New System.Drawing.Size(120, 20)
        Me.txtnumcer4.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 139)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(8, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "5"
        '
        'txtnumcer5
        '
        Me.txtnumcer5.Location = New System.Drawing.Point(32, 136)
        Me.txtnumcer5.MaxLength = 11
        Me.txtnumcer5.Name = "txtnumcer5"
        Me.txtnumcer5.Size = New System.Drawing.Size(120, 20)
        Me.txtnumcer5.TabIndex = 9
        '
        'btnCertificati
        '
        Me.btnCertificati.Location = New System.Drawing.Point(32, 170)
        Me.btnCertificati.Name = "btnCertificati"
        Me.btnCertificati.Size = New System.Drawing.Size(120, 26)
        Me.btnCertificati.TabIndex = 10
        Me.btnCertificati.Text = "Certificati..."
        Me.btnCertificati.UseVisualStyleBackColor = True
        '
        'gbxMirato
        '
        Me.gbxMirato.Controls.Add(Me.chkInvCivColloc)
        Me.gbxMirato.Controls.Add(Me.chkMinPsiColloc)
        Me.gbxMirato.Controls.Add(Me.Label11)
        Me.gbxMirato.Controls.Add(Me.txtInvCivPerc)
        Me.gbxMirato.Controls.Add(Me.chkCiecoColloc)
        Me.gbxMirato.Controls.Add(Me.chkSordoColloc)
        Me.gbxMirato.Controls.Add(Me.Label18)
        Me.gbxMirato.Controls.Add(Me.Panel3)
        Me.gbxMirato.Controls.Add(Me.Label22)
        Me.gbxMirato.Controls.Add(Me.cboProvASL)
        Me.gbxMirato.Controls.Add(Me.Label21)
        Me.gbxMirato.Controls.Add(Me.cboASL)
        Me.gbxMirato.Location = New System.Drawing.Point(554, 52)
        Me.gbxMirato.Name = "gbxMirato"
        Me.gbxMirato.Size = New System.Drawing.Size(422, 216)
        Me.gbxMirato.TabIndex = 8
        Me.gbxMirato.TabStop = False
        Me.gbxMirato.Text = "Collocamento Mirato"
        Me.gbxMirato.Visible = False
        '
        'chkInvCivColloc
        '
        Me.chkInvCivColloc.AutoSize = True
        Me.chkInvCivColloc.Location = New System.Drawing.Point(12, 22)
        Me.chkInvCivColloc.Name = "chkInvCivColloc"
        Me.chkInvCivColloc.Size = New System.Drawing.Size(115, 17)
        Me.chkInvCivColloc.TabIndex = 0
        Me.chkInvCivColloc.Text = "Invalido Civile"
        Me.chkInvCivColloc.UseVisualStyleBackColor = True
        '
        'chkMinPsiColloc
        '
        Me.chkMinPsiColloc.AutoSize = True
        Me.chkMinPsiColloc.Enabled = False
        Me.chkMinPsiColloc.Location = New System.Drawing.Point(130, 22)
        Me.chkMinPsiColloc.Name = "chkMinPsiColloc"
        Me.chkMinPsiColloc.Size = New System.Drawing.Size(146, 17)
        Me.chkMinPsiColloc.TabIndex = 1
        Me.chkMinPsiColloc.Text = "Minorazione psichica"
        Me.chkMinPsiColloc.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(296, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Percentuale"
        '
        'txtInvCivPerc
        '
        Me.txtInvCivPerc.Enabled = False
        Me.txtInvCivPerc.Location = New System.Drawing.Point(370, 20)
        Me.txtInvCivPerc.MaxLength = 3
        Me.txtInvCivPerc.Name = "txtInvCivPerc"
        Me.txtInvCivPerc.Size = New System.Drawing.Size(40, 20)
        Me.txtInvCivPerc.TabIndex = 3
        '
        'chkCiecoColloc
        '
        Me.chkCiecoColloc.AutoSize = True
        Me.chkCiecoColloc.Location = New System.Drawing.Point(12, 48)
        Me.chkCiecoColloc.Name = "chkCiecoColloc"
        Me.chkCiecoColloc.Size = New System.Drawing.Size(96, 17)
        Me.chkCiecoColloc.TabIndex = 4
        Me.chkCiecoColloc.Text = "Cieco Civile"
        Me.chkCiecoColloc.UseVisualStyleBackColor = True
        '
        'chkSordoColloc
        '
        Me.chkSordoColloc.AutoSize = True
        Me.chkSordoColloc.Location = New System.Drawing.Point(130, 48)
        Me.chkSordoColloc.Name = "chkSordoColloc"
        Me.chkSordoColloc.Size = New System.Drawing.Size(96, 17)
        Me.chkSordoColloc.TabIndex = 5
        Me.chkSordoColloc.Text = "Sordo Civile"
        Me.chkSordoColloc.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 78)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(113, 13)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Verbale / Sentenza"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.rdbVerbale)
        Me.Panel3.Controls.Add(Me.mskDatVerb)
        Me.Panel3.Controls.Add(Me.rdbSentenza)
        Me.Panel3.Controls.Add(Me.mskDatSent)
        Me.Panel3.Location = New System.Drawing.Point(12, 94)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(400, 30)
        Me.Panel3.TabIndex = 7
        '
        'rdbVerbale
        '
        Me.rdbVerbale.AutoSize = True
        Me.rdbVerbale.Location = New System.Drawing.Point(3, 6)
        Me.rdbVerbale.Name = "rdbVerbale"
        Me.rdbVerbale.Size = New System.Drawing.Size(65, 17)
        Me.rdbVerbale.TabIndex = 0
        Me.rdbVerbale.TabStop = True
        Me.rdbVerbale.Text = "Verbale"
        Me.rdbVerbale.UseVisualStyleBackColor = True
        '
        'mskDatVerb
        '
        Me.mskDatVerb.Enabled = False
        Me.mskDatVerb.Location = New System.Drawing.Point(80, 4)
        Me.mskDatVerb.Mask = "00/00/0000"
        Me.mskDatVerb.Name = "mskDatVerb"
        Me.mskDatVerb.Size = New System.Drawing.Size(76, 20)
        Me.mskDatVerb.TabIndex = 1
        Me.mskDatVerb.ValidatingType = GetType(Date)
        '
        'rdbSentenza
        '
        Me.rdbSentenza.AutoSize = True
        Me.rdbSentenza.Location = New System.Drawing.Point(190, 6)
        Me.rdbSentenza.Name = "rdbSentenza"
        Me.rdbSentenza.Size = New System.Drawing.Size(71, 17)
        Me.rdbSentenza.TabIndex = 2
        Me.rdbSentenza.TabStop = True
        Me.rdbSentenza.Text = "Sentenza"
        Me.rdbSentenza.UseVisualStyleBackColor = True
        '
        'mskDatSent
        '
        Me.mskDatSent.Enabled = False
        Me.mskDatSent.Location = New System.Drawing.Point(275, 4)
        Me.mskDatSent.Mask = "00/00/0000"
        Me.mskDatSent.Name = "mskDatSent"
        Me.mskDatSent.Size = New System.Drawing.Size(76, 20)
        Me.mskDatSent.TabIndex = 3
        Me.mskDatSent.ValidatingType = GetType(Date)
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(12, 139)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(82, 13)
        Me.Label22.TabIndex = 8
        Me.Label22.Text = "Provincia ASL"
        '
        'cboProvASL
        '
        Me.cboProvASL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProvASL.FormattingEnabled = True
        Me.cboProvASL.Location = New System.Drawing.Point(110, 136)
        Me.cboProvASL.Name = "cboProvASL"
        Me.cboProvASL.Size = New System.Drawing.Size(300, 21)
        Me.cboProvASL.TabIndex = 9
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 167)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(51, 13)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "Sede ASL"
        '
        'cboASL
        '
        Me.cboASL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboASL.FormattingEnabled = True
        Me.cboASL.Location = New System.Drawing.Point(110, 164)
        Me.cboASL.Name = "cboASL"
        Me.cboASL.Size = New System.Drawing.Size(300, 21)
        Me.cboASL.TabIndex = 11
        '
        'gbxRived
        '
        Me.gbxRived.Controls.Add(Me.Label26)
        Me.gbxRived.Controls.Add(Me.Label23)
        Me.gbxRived.Controls.Add(Me.Label27)
        Me.gbxRived.Controls.Add(Me.Label25)
        Me.gbxRived.Controls.Add(Me.Label24)
        Me.gbxRived.Controls.Add(Me.chkInvRiv)
        Me.gbxRived.Controls.Add(Me.Panel1)
        Me.gbxRived.Controls.Add(Me.mskDatScaInvRiv)
        Me.gbxRived.Controls.Add(Me.chkMinpsiRiv)
        Me.gbxRived.Controls.Add(Me.Label28)
        Me.gbxRived.Controls.Add(Me.txtpercRiv)
        Me.gbxRived.Controls.Add(Me.chkCiecoRiv)
        Me.gbxRived.Controls.Add(Me.Panel2)
        Me.gbxRived.Controls.Add(Me.mskDatScaCieRiv)
        Me.gbxRived.Controls.Add(Me.chkSordoRiv)
        Me.gbxRived.Controls.Add(Me.Panel6)
        Me.gbxRived.Controls.Add(Me.mskDatScaSorRiv)
        Me.gbxRived.Controls.Add(Me.chkHandRiv)
        Me.gbxRived.Controls.Add(Me.Panel5)
        Me.gbxRived.Controls.Add(Me.mskDatScaHanRiv)
        Me.gbxRived.Controls.Add(Me.ChkInsSostegnoRiv)
        Me.gbxRived.Controls.Add(Me.chkDisabRiv)
        Me.gbxRived.Controls.Add(Me.Panel4)
        Me.gbxRived.Controls.Add(Me.mskDatScaDisRiv)
        Me.gbxRived.Location = New System.Drawing.Point(8, 276)
        Me.gbxRived.Name = "gbxRived"
        Me.gbxRived.Size = New System.Drawing.Size(560, 240)
        Me.gbxRived.TabIndex = 9
        Me.gbxRived.TabStop = False
        Me.gbxRived.Text = "Rivedibilità"
        Me.gbxRived.Visible = False
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(165, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(50, 16)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Verbale"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(221, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(76, 16)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Data verbale"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(305, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(56, 16)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Sentenza"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(365, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(88, 16)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "Data sentenza"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(458, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(92, 16)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Data revisione"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkInvRiv
        '
        Me.chkInvRiv.AutoSize = True
        Me.chkInvRiv.Location = New System.Drawing.Point(12, 39)
        Me.chkInvRiv.Name = "chkInvRiv"
        Me.chkInvRiv.Size = New System.Drawing.Size(115, 17)
        Me.chkInvRiv.TabIndex = 5
        Me.chkInvRiv.Text = "Invalido Civile"
        Me.chkInvRiv.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdbVerInv)
        Me.Panel1.Controls.Add(Me.mskDatVerInvRiv)
        Me.Panel1.Controls.Add(Me.rdbSenInv)
        Me.Panel1.Controls.Add(Me.mskDatSenInvRiv)
        Me.Panel1.Location = New System.Drawing.Point(165, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(286, 26)
        Me.Panel1.TabIndex = 6
        '
        'rdbVerInv
        '
        Me.rdbVerInv.AccessibleName = "Verbale Invalido Civile"
        Me.rdbVerInv.AutoSize = True
        Me.rdbVerInv.Enabled = False
        Me.rdbVerInv.Location = New System.Drawing.Point(18, 7)
        Me.rdbVerInv.Name = "rdbVerInv"
        Me.rdbVerInv.Size = New System.Drawing.Size(14, 13)
        Me.rdbVerInv.TabIndex = 0
        Me.rdbVerInv.TabStop = True
        Me.rdbVerInv.UseVisualStyleBackColor = True
        '
        'mskDatVerInvRiv
        '
        Me.mskDatVerInvRiv.Enabled = False
        Me.mskDatVerInvRiv.Location = New System.Drawing.Point(56, 3)
        Me.mskDatVerInvRiv.Mask = "00/00/0000"
        Me.mskDatVerInvRiv.Name = "mskDatVerInvRiv"
        Me.mskDatVerInvRiv.Size = New System.Drawing.Size(76, 20)
        Me.mskDatVerInvRiv.TabIndex = 1
        Me.mskDatVerInvRiv.ValidatingType = GetType(Date)
        '
        'rdbSenInv
        '
        Me.rdbSenInv.AccessibleName = "Sentenza Invalido Civile"
        Me.rdbSenInv.AutoSize = True
        Me.rdbSenInv.Enabled = False
        Me.rdbSenInv.Location = New System.Drawing.Point(160, 7)
        Me.rdbSenInv.Name = "rdbSenInv"
        Me.rdbSenInv.Size = New System.Drawing.Size(14, 13)
        Me.rdbSenInv.TabIndex = 2
        Me.rdbSenInv.TabStop = True
        Me.rdbSenInv.UseVisualStyleBackColor = True
        '
        'mskDatSenInvRiv
        '
        Me.mskDatSenInvRiv.Enabled = False
        Me.mskDatSenInvRiv.Location = New System.Drawing.Point(206, 3)
        Me.mskDatSenInvRiv.Mask = "00/00/0000"
        Me.mskDatSenInvRiv.Name = "mskDatSenInvRiv"
        Me.mskDatSenInvRiv.Size = New System.Drawing.Size(76, 20)
        Me.mskDatSenInvRiv.TabIndex = 3
        Me.mskDatSenInvRiv.ValidatingType = GetType(Date)
        '
        'mskDatScaInvRiv
        '
        Me.mskDatScaInvRiv.Enabled = False
        Me.mskDatScaInvRiv.Location = New System.Drawing.Point(466, 39)
        Me.mskDatScaInvRiv.Mask = "00/00/0000"
        Me.mskDatScaInvRiv.Name = "mskDatScaInvRiv"
        Me.mskDatScaInvRiv.Size = New System.Drawing.Size(76, 20)
        Me.mskDatScaInvRiv.TabIndex = 7
        Me.mskDatScaInvRiv.ValidatingType = GetType(Date)
        '
        'chkMinpsiRiv
        '
        Me.chkMinpsiRiv.AutoSize = True
        Me.chkMinpsiRiv.Enabled = False
        Me.chkMinpsiRiv.Location = New System.Drawing.Point(30, 67)
        Me.chkMinpsiRiv.Name = "chkMinpsiRiv"
        Me.chkMinpsiRiv.Size = New System.Drawing.Size(146, 17)
        Me.chkMinpsiRiv.TabIndex = 8
        Me.chkMinpsiRiv.Text = "Minorazione psichica"
        Me.chkMinpsiRiv.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(200, 68)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(70, 13)
        Me.Label28.TabIndex = 9
        Me.Label28.Text = "Percentuale"
        '
        'txtpercRiv
        '
        Me.txtpercRiv.Enabled = False
        Me.txtpercRiv.Location = New System.Drawing.Point(270, 65)
        Me.txtpercRiv.MaxLength = 3
        Me.txtpercRiv.Name = "txtpercRiv"
        Me.txtpercRiv.Size = New System.Drawing.Size(40, 20)
        Me.txtpercRiv.TabIndex = 10
        '
        'chkCiecoRiv
        '
        Me.chkCiecoRiv.AutoSize = True
        Me.chkCiecoRiv.Location = New System.Drawing.Point(12, 95)
        Me.chkCiecoRiv.Name = "chkCiecoRiv"
        Me.chkCiecoRiv.Size = New System.Drawing.Size(96, 17)
        Me.chkCiecoRiv.TabIndex = 11
        Me.chkCiecoRiv.Text = "Cieco Civile"
        Me.chkCiecoRiv.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rdbVerCie)
        Me.Panel2.Controls.Add(Me.mskDatVerCieRiv)
        Me.Panel2.Controls.Add(Me.rdbSenCie)
        Me.Panel2.Controls.Add(Me.mskDatSenCieRiv)
        Me.Panel2.Location = New System.Drawing.Point(165, 92)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(286, 26)
        Me.Panel2.TabIndex = 12
        '
        'rdbVerCie
        '
        Me.rdbVerCie.AccessibleName = "Verbale Cieco Civile"
        Me.rdbVerCie.AutoSize = True
        Me.rdbVerCie.Enabled = False
        Me.rdbVerCie.Location = New System.Drawing.Point(18, 7)
        Me.rdbVerCie.Name = "rdbVerCie"
        Me.rdbVerCie.Size = New System.Drawing.Size(14, 13)
        Me.rdbVerCie.TabIndex = 0
        Me.rdbVerCie.TabStop = True
        Me.rdbVerCie.UseVisualStyleBackColor = True
        '
        'mskDatVerCieRiv
        '
        Me.mskDatVerCieRiv.Enabled = False
        Me.mskDatVerCieRiv.Location = New System.Drawing.Point(56, 3)
        Me.mskDatVerCieRiv.Mask = "00/00/0000"
        Me.mskDatVerCieRiv.Name = "mskDatVerCieRiv"
        Me.mskDatVerCieRiv.Size = New System.Drawing.Size(76, 20)
        Me.mskDatVerCieRiv.TabIndex = 1
        Me.mskDatVerCieRiv.ValidatingType = GetType(Date)
        '
        'rdbSenCie
        '
        Me.rdbSenCie.AccessibleName = "Sentenza Cieco Civile"
        Me.rdbSenCie.AutoSize = True
        Me.rdbSenCie.Enabled = False
        Me.rdbSenCie.Location = New System.Drawing.Point(160, 7)
        Me.rdbSenCie.Name = "rdbSenCie"
        Me.rdbSenCie.Size = New System.Drawing.Size(14, 13)
        Me.rdbSenCie.TabIndex = 2
        Me.rdbSenCie.TabStop = True
        Me.rdbSenCie.UseVisualStyleBackColor = True
        '
        'mskDatSenCieRiv
        '
        Me.mskDatSenCieRiv.Enabled = False
        Me.mskDatSenCieRiv.Location = New System.Drawing.Point(206, 3)
        Me.mskDatSenCieRiv.Mask = "00/00/0000"
        Me.mskDatSenCieRiv.Name = "mskDatSenCieRiv"
        Me.mskDatSenCieRiv.Size = New System.Drawing.Size(76, 20)
        Me.mskDatSenCieRiv.TabIndex = 3
        Me.mskDatSenCieRiv.ValidatingType = GetType(Date)
        '
        'mskDatScaCieRiv
        '
        Me.mskDatScaCieRiv.Enabled = False
        Me.mskDatScaCieRiv.Location = New System.Drawing.Point(466, 95)
        Me.mskDatScaCieRiv.Mask = "00/00/0000"
        Me.mskDatScaCieRiv.Name = "mskDatScaCieRiv"
        Me.mskDatScaCieRiv.Size = New System.Drawing.Size(76, 20)
        Me.mskDatScaCieRiv.TabIndex = 13
        Me.mskDatScaCieRiv.ValidatingType = GetType(Date)
        '
        'chkSordoRiv
        '
        Me.chkSordoRiv.AutoSize = True
        Me.chkSordoRiv.Location = New System.Drawing.Point(12, 123)
        Me.chkSordoRiv.Name = "chkSordoRiv"
        Me.chkSordoRiv.Size = New System.Drawing.Size(96, 17)
        Me.chkSordoRiv.TabIndex = 14
        Me.chkSordoRiv.Text = "Sordo Civile"
        Me.chkSordoRiv.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.rdbVerSor)
        Me.Panel6.Controls.Add(Me.mskDatVerSorRiv)
        Me.Panel6.Controls.Add(Me.rdbSenSor)
        Me.Panel6.Controls.Add(Me.mskDatSenSorRiv)
        Me.Panel6.Location = New System.Drawing.Point(165, 120)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(286, 26)
        Me.Panel6.TabIndex = 15
        '
        'rdbVerSor
        '
        Me.rdbVerSor.AccessibleName = "Verbale Sordo Civile"
        Me.rdbVerSor.AutoSize = True
        Me.rdbVerSor.Enabled = False
        Me.rdbVerSor.Location = New System.Drawing.Point(18, 7)
        Me.rdbVerSor.Name = "rdbVerSor"
        Me.rdbVerSor.Size = New System.Drawing.Size(14, 13)
        Me.rdbVerSor.TabIndex = 0
        Me.rdbVerSor.TabStop = True
        Me.rdbVerSor.UseVisualStyleBackColor = True
        '
        'mskDatVerSorRiv
        '
        Me.mskDatVerSorRiv.Enabled = False
        Me.mskDatVerSorRiv.Location = New System.Drawing.Point(56, 3)
        Me.mskDatVerSorRiv.Mask = "00/00/0000"
        Me.mskDatVerSorRiv.Name = "mskDatVerSorRiv"
        Me.mskDatVerSorRiv.Size = New System.Drawing.Size(76, 20)
        Me.mskDatVerSorRiv.TabIndex = 1
        Me.mskDatVerSorRiv.ValidatingType = GetType(Date)
        '
        'rdbSenSor
        '
        Me.rdbSenSor.AccessibleName = "Sentenza Sordo Civile"
        Me.rdbSenSor.AutoSize = True
        Me.rdbSenSor.Enabled = False
        Me.rdbSenSor.Location = New System.Drawing.Point(160, 7)
        Me.rdbSenSor.Name = "rdbSenSor"
        Me.rdbSenSor.Size = New System.Drawing.Size(14, 13)
        Me.rdbSenSor.TabIndex = 2
        Me.rdbSenSor.TabStop = True
        Me.rdbSenSor.UseVisualStyleBackColor = True
        '
        'mskDatSenSorRiv
        '
        Me.mskDatSenSorRiv.Enabled = False
        Me.mskDatSenSorRiv.Location = New System.Drawing.Point(206, 3)
        Me.mskDatSenSorRiv.Mask = "00/00/0000"
        Me.mskDatSenSorRiv.Name = "mskDatSenSorRiv"
        Me.mskDatSenSorRiv.Size = New System.Drawing.Size(76, 20)
        Me.mskDatSenSorRiv.TabIndex = 3
        Me.mskDatSenSorRiv.ValidatingType = GetType(Date)
        '
        'mskDatScaSorRiv
        '
        Me.mskDatScaSorRiv.Enabled = False
        Me.mskDatScaSorRiv.Location = New System.Drawing.Point(466, 123)
        Me.mskDatScaSorRiv.Mask = "00/00/0000"
        Me.mskDatScaSorRiv.Name = "mskDatScaSorRiv"
        Me.mskDatScaSorRiv.Size = New System.Drawing.Size(76, 20)
        Me.mskDatScaSorRiv.TabIndex = 16
        Me.mskDatScaSorRiv.ValidatingType = GetType(Date)
        '
        'chkHandRiv
        '
        Me.chkHandRiv.AutoSize = True
        Me.chkHandRiv.Location = New System.Drawing.Point(12, 151)
        Me.chkHandRiv.Name = "chkHandRiv"
        Me.chkHandRiv.Size = New System.Drawing.Size(152, 17)
        Me.chkHandRiv.TabIndex = 17
        Me.chkHandRiv.Text = "Portatore di Handicap"
        Me.chkHandRiv.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.rdbVerHan)
        Me.Panel5.Controls.Add(Me.mskDatVerHanRiv)
        Me.Panel5.Controls.Add(Me.rdbSenHan)
        Me.Panel5.Controls.Add(Me.mskDatSenHanRiv)
        Me.Panel5.Location = New System.Drawing.Point(165, 148)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(286, 26)
        Me.Panel5.TabIndex = 18
        '
        'rdbVerHan
        '
        Me.rdbVerHan.AccessibleName = "Verbale Portatore di Handicap"
        Me.rdbVerHan.AutoSize = True
        Me.rdbVerHan.Enabled = False
        Me.rdbVerHan.Location = New System.Drawing.Point(18, 7)
        Me.rdbVerHan.Name = "rdbVerHan"
        Me.rdbVerHan.Size = New System.Drawing.Size(14, 13)
        Me.rdbVerHan.TabIndex = 0
        Me.rdbVerHan.TabStop = True
        Me.rdbVerHan.UseVisualStyleBackColor = True
        '
        'mskDatVerHanRiv
        '
        Me.mskDatVerHanRiv.Enabled = False
        Me.mskDatVerHanRiv.Location = New System.Drawing.Point(56, 3)
        Me.mskDatVerHanRiv.Mask = "00/00/0000"
        Me.mskDatVerHanRiv.Name = "mskDatVerHanRiv"
        Me.mskDatVerHanRiv.Size = New System.Drawing.Size(76, 20)
        Me.mskDatVerHanRiv.TabIndex = 1
        Me.mskDatVerHanRiv.ValidatingType = GetType(Date)
        '
        'rdbSenHan
        '
        Me.rdbSenHan.AccessibleName = "Sentenza Portatore di Handicap"
        Me.rdbSenHan.AutoSize = True
        Me.rdbSenHan.Enabled = False
        Me.rdbSenHan.Location = New System.Drawing.Point(160, 7)
        Me.rdbSenHan.Name = "rdbSenHan"
        Me.rdbSenHan.Size = New System.Drawing.Size(14, 13)
        Me.rdbSenHan.TabIndex = 2
        Me.rdbSenHan.TabStop = True
        Me.rdbSenHan.UseVisualStyleBackColor = True
        '
        'mskDatSenHanRiv
        '
        Me.mskDatSenHanRiv.Enabled = False
        Me.mskDatSenHanRiv.Location = New System.Drawing.Point(206, 3)
        Me.mskDatSenHanRiv.Mask = "00/00/0000"
        Me.mskDatSenHanRiv.Name = "mskDatSenHanRiv"
        Me.mskDatSenHanRiv.Size = New System.Drawing.Size(76, 20)
        Me.mskDatSenHanRiv.TabIndex = 3
        Me.mskDatSenHanRiv.ValidatingType = GetType(Date)
        '
        'mskDatScaHanRiv
        '
        Me.mskDatScaHanRiv.Enabled = False
        Me.mskDatScaHanRiv.Location = New System.Drawing.Point(466, 151)
        Me.mskDatScaHanRiv.Mask = "00/00/0000"
        Me.mskDatScaHanRiv.Name = "mskDatScaHanRiv"
        Me.mskDatScaHanRiv.Size = New System.Drawing.Size(76, 20)
        Me.mskDatScaHanRiv.TabIndex = 19
        Me.mskDatScaHanRiv.ValidatingType = GetType(Date)
        '
        'ChkInsSostegnoRiv
        '
        Me.ChkInsSostegnoRiv.AutoSize = True
        Me.ChkInsSostegnoRiv.Enabled = False
        Me.ChkInsSostegnoRiv.Location = New System.Drawing.Point(30, 179)
        Me.ChkInsSostegnoRiv.Name = "ChkInsSostegnoRiv"
        Me.ChkInsSostegnoRiv.Size = New System.Drawing.Size(158, 17)
        Me.ChkInsSostegnoRiv.TabIndex = 20
        Me.ChkInsSostegnoRiv.Text = "Insegnante di sostegno"
        Me.ChkInsSostegnoRiv.UseVisualStyleBackColor = True
        '
        'chkDisabRiv
        '
        Me.chkDisabRiv.AutoSize = True
        Me.chkDisabRiv.Location = New System.Drawing.Point(12, 207)
        Me.chkDisabRiv.Name = "chkDisabRiv"
        Me.chkDisabRiv.Size = New System.Drawing.Size(71, 17)
        Me.chkDisabRiv.TabIndex = 21
        Me.chkDisabRiv.Text = "Disabile"
        Me.chkDisabRiv.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.rdbVerDis)
        Me.Panel4.Controls.Add(Me.mskDatVerDisRiv)
        Me.Panel4.Controls.Add(Me.rdbSenDis)
        Me.Panel4.Controls.Add(Me.mskDatSenDisRiv)
        Me.Panel4.Location = New System.Drawing.Point(165, 204)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(286, 26)
        Me.Panel4.TabIndex = 22
        '
        'rdbVerDis
        '
        Me.rdbVerDis.AccessibleName = "Verbale Disabile"
        Me.rdbVerDis.AutoSize = True
        Me.rdbVerDis.Enabled = False
        Me.rdbVerDis.Location = New System.Drawing.Point(18, 7)
        Me.rdbVerDis.Name = "rdbVerDis"
        Me.rdbVerDis.Size = New System.Drawing.Size(14, 13)
        Me.rdbVerDis.TabIndex = 0
        Me.rdbVerDis.TabStop = True
        Me.rdbVerDis.UseVisualStyleBackColor = True
        '
        'mskDatVerDisRiv
        '
        Me.mskDatVerDisRiv.Enabled = False
        Me.mskDatVerDisRiv.Location = New System.Drawing.Point(56, 3)
        Me.mskDatVerDisRiv.Mask = "00/00/0000"
        Me.mskDatVerDisRiv.Name = "mskDatVerDisRiv"
        Me.mskDatVerDisRiv.Size = New System.Drawing.Size(76, 20)
        Me.mskDatVerDisRiv.TabIndex = 1
        Me.mskDatVerDisRiv.ValidatingType = GetType(Date)
        '
        'rdbSenDis
        '
        Me.rdbSenDis.AccessibleName = "Sentenza Disabile"
        Me.rdbSenDis.AutoSize = True
        Me.rdbSenDis.Enabled = False
        Me.rdbSenDis.Location = New System.Drawing.Point(160, 7)
        Me.rdbSenDis.Name = "rdbSenDis"
        Me.rdbSenDis.Size = New System.Drawing.Size(14, 13)
        Me.rdbSenDis.TabIndex = 2
        Me.rdbSenDis.TabStop = True
        Me.rdbSenDis.UseVisualStyleBackColor = True
        '
        'mskDatSenDisRiv
        '
        Me.mskDatSenDisRiv.Enabled = False
        Me.mskDatSenDisRiv.Location = New System.Drawing.Point(206, 3)
        Me.mskDatSenDisRiv.Mask = "00/00/0000"
        Me.mskDatSenDisRiv.Name = "mskDatSenDisRiv"
        Me.mskDatSenDisRiv.Size = New System.Drawing.Size(76, 20)
        Me.mskDatSenDisRiv.TabIndex = 3
        Me.mskDatSenDisRiv.ValidatingType = GetType(Date)
        '
        'mskDatScaDisRiv
        '
        Me.mskDatScaDisRiv.Enabled = False
        Me.mskDatScaDisRiv.Location = New System.Drawing.Point(466, 207)
        Me.mskDatScaDisRiv.Mask = "00/00/0000"
        Me.mskDatScaDisRiv.Name = "mskDatScaDisRiv"
        Me.mskDatScaDisRiv.Size = New System.Drawing.Size(76, 20)
        Me.mskDatScaDisRiv.TabIndex = 23
        Me.mskDatScaDisRiv.ValidatingType = GetType(Date)
        '
        'gbxAgenda
        '
        Me.gbxAgenda.Controls.Add(Me.Label12)
        Me.gbxAgenda.Controls.Add(Me.Label13)
        Me.gbxAgenda.Controls.Add(Me.Label14)
        Me.gbxAgenda.Controls.Add(Me.Label15)
        Me.gbxAgenda.Controls.Add(Me.Label16)
        Me.gbxAgenda.Controls.Add(Me.Label17)
        Me.gbxAgenda.Controls.Add(Me.GroupBox1)
        Me.gbxAgenda.Controls.Add(Me.GroupBox2)
        Me.gbxAgenda.Location = New System.Drawing.Point(576, 276)
        Me.gbxAgenda.Name = "gbxAgenda"
        Me.gbxAgenda.Size = New System.Drawing.Size(400, 240)
        Me.gbxAgenda.TabIndex = 10
        Me.gbxAgenda.TabStop = False
        Me.gbxAgenda.Text = "Selezione giorni e fasce orarie da escludere"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(30, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Lunedì"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(30, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Martedì"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(30, 108)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Mercoledì"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(30, 136)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Giovedì"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(30, 164)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Venerdì"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(30, 192)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(39, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Sabato"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Lunedi_Mattina)
        Me.GroupBox1.Controls.Add(Me.Martedi_Mattina)
        Me.GroupBox1.Controls.Add(Me.Mercoledi_Mattina)
        Me.GroupBox1.Controls.Add(Me.Giovedi_Mattina)
        Me.GroupBox1.Controls.Add(Me.Venerdi_Mattina)
        Me.GroupBox1.Controls.Add(Me.Sabato_Mattina)
        Me.GroupBox1.Location = New System.Drawing.Point(120, 22)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(110, 200)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Mattina"
        '
        'Lunedi_Mattina
        '
        Me.Lunedi_Mattina.AccessibleName = "Lunedì mattina"
        Me.Lunedi_Mattina.AutoSize = True
        Me.Lunedi_Mattina.Location = New System.Drawing.Point(47, 28)
        Me.Lunedi_Mattina.Name = "Lunedi_Mattina"
        Me.Lunedi_Mattina.Size = New System.Drawing.Size(15, 14)
        Me.Lunedi_Mattina.TabIndex = 0
        Me.Lunedi_Mattina.UseVisualStyleBackColor = True
        '
        'Martedi_Mattina
        '
        Me.Martedi_Mattina.AccessibleName = "Martedì mattina"
        Me.Martedi_Mattina.AutoSize = True
        Me.Martedi_Mattina.Location = New System.Drawing.Point(47, 56)
        Me.Martedi_Mattina.Name = "Martedi_Mattina"
        Me.Martedi_Mattina.Size = New System.Drawing.Size(15, 14)
        Me.Martedi_Mattina.TabIndex = 1
        Me.Martedi_Mattina.UseVisualStyleBackColor = True
        '
        'Mercoledi_Mattina
        '
        Me.Mercoledi_Mattina.AccessibleName = "Mercoledì mattina"
        Me.Mercoledi_Mattina.AutoSize = True
        Me.Mercoledi_Mattina.Location = New System.Drawing.Point(47, 84)
        Me.Mercoledi_Mattina.Name = "Mercoledi_Mattina"
        Me.Mercoledi_Mattina.Size = New System.Drawing.Size(15, 14)
        Me.Mercoledi_Mattina.TabIndex = 2
        Me.Mercoledi_Mattina.UseVisualStyleBackColor = True
        '
        'Giovedi_Mattina
        '
        Me.Giovedi_Mattina.AccessibleName = "Giovedì mattina"
        Me.Giovedi_Mattina.AutoSize = True
        Me.Giovedi_Mattina.Location = New System.Drawing.Point(47, 112)
        Me.Giovedi_Mattina.Name = "Giovedi_Mattina"
        Me.Giovedi_Mattina.Size = New System.Drawing.Size(15, 14)
        Me.Giovedi_Mattina.TabIndex = 3
        Me.Giovedi_Mattina.UseVisualStyleBackColor = True
        '
        'Venerdi_Mattina
        '
        Me.Venerdi_Mattina.AccessibleName = "Venerdì mattina"
        Me.Venerdi_Mattina.AutoSize = True
        Me.Venerdi_Mattina.Location = New System.Drawing.Point(47, 140)
        Me.Venerdi_Mattina.Name = "Venerdi_Mattina"
        Me.Venerdi_Mattina.Size = New System.Drawing.Size(15, 14)
        Me.Venerdi_Mattina.TabIndex = 4
        Me.Venerdi_Mattina.UseVisualStyleBackColor = True
        '
        'Sabato_Mattina
        '
        Me.Sabato_Mattina.AccessibleName = "Sabato mattina"
        Me.Sabato_Mattina.AutoSize = True
        Me.Sabato_Mattina.Location = New System.Drawing.Point(47, 168)
        Me.Sabato_Mattina.Name = "Sabato_Mattina"
        Me.Sabato_Mattina.Size = New System.Drawing.Size(15, 14)
        Me.Sabato_Mattina.TabIndex = 5
        Me.Sabato_Mattina.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Lunedi_Pomeriggio)
        Me.GroupBox2.Controls.Add(Me.Martedi_Pomeriggio)
        Me.GroupBox2.Controls.Add(Me.Mercoledi_Pomeriggio)
        Me.GroupBox2.Controls.Add(Me.Giovedi_Pomeriggio)
        Me.GroupBox2.Controls.Add(Me.Venerdi_Pomeriggio)
        Me.GroupBox2.Controls.Add(Me.Sabato_Pomeriggio)
        Me.GroupBox2.Location = New System.Drawing.Point(250, 22)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(110, 200)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pomeriggio"
        '
        'Lunedi_Pomeriggio
        '
        Me.Lunedi_Pomeriggio.AccessibleName = "Lunedì pomeriggio"
        Me.Lunedi_Pomeriggio.AutoSize = True
        Me.Lunedi_Pomeriggio.Location = New System.Drawing.Point(47, 28)
        Me.Lunedi_Pomeriggio.Name = "Lunedi_Pomeriggio"
        Me.Lunedi_Pomeriggio.Size = New System.Drawing.Size(15, 14)
        Me.Lunedi_Pomeriggio.TabIndex = 0
        Me.Lunedi_Pomeriggio.UseVisualStyleBackColor = True
        '
        'Martedi_Pomeriggio
        '
        Me.Martedi_Pomeriggio.AccessibleName = "Martedì pomeriggio"
        Me.Martedi_Pomeriggio.AutoSize = True
        Me.Martedi_Pomeriggio.Location = New System.Drawing.Point(47, 56)
        Me.Martedi_Pomeriggio.Name = "Martedi_Pomeriggio"
        Me.Martedi_Pomeriggio.Size = New System.Drawing.Size(15, 14)
        Me.Martedi_Pomeriggio.TabIndex = 1
        Me.Martedi_Pomeriggio.UseVisualStyleBackColor = True
        '
        'Mercoledi_Pomeriggio
        '
        Me.Mercoledi_Pomeriggio.AccessibleName = "Mercoledì pomeriggio"
        Me.Mercoledi_Pomeriggio.AutoSize = True
        Me.Mercoledi_Pomeriggio.Location = New System.Drawing.Point(47, 84)
        Me.Mercoledi_Pomeriggio.Name = "Mercoledi_Pomeriggio"
        Me.Mercoledi_Pomeriggio.Size = New System.Drawing.Size(15, 14)
        Me.Mercoledi_Pomeriggio.TabIndex = 2
        Me.Mercoledi_Pomeriggio.UseVisualStyleBackColor = True
        '
        'Giovedi_Pomeriggio
        '
        Me.Giovedi_Pomeriggio.AccessibleName = "Giovedì pomeriggio"
        Me.Giovedi_Pomeriggio.AutoSize = True
        Me.Giovedi_Pomeriggio.Location = New System.Drawing.Point(47, 112)
        Me.Giovedi_Pomeriggio.Name = "Giovedi_Pomeriggio"
        Me.Giovedi_Pomeriggio.Size = New System.Drawing.Size(15, 14)
        Me.Giovedi_Pomeriggio.TabIndex = 3
        Me.Giovedi_Pomeriggio.UseVisualStyleBackColor = True
        '
        'Venerdi_Pomeriggio
        '
        Me.Venerdi_Pomeriggio.AccessibleName = "Venerdì pomeriggio"
        Me.Venerdi_Pomeriggio.AutoSize = True
        Me.Venerdi_Pomeriggio.Location = New System.Drawing.Point(47, 140)
        Me.Venerdi_Pomeriggio.Name = "Venerdi_Pomeriggio"
        Me.Venerdi_Pomeriggio.Size = New System.Drawing.Size(15, 14)
        Me.Venerdi_Pomeriggio.TabIndex = 4
        Me.Venerdi_Pomeriggio.UseVisualStyleBackColor = True
        '
        'Sabato_Pomeriggio
        '
        Me.Sabato_Pomeriggio.AccessibleName = "Sabato pomeriggio"
        Me.Sabato_Pomeriggio.AutoSize = True
        Me.Sabato_Pomeriggio.Location = New System.Drawing.Point(47, 168)
        Me.Sabato_Pomeriggio.Name = "Sabato_Pomeriggio"
        Me.Sabato_Pomeriggio.Size = New System.Drawing.Size(15, 14)
        Me.Sabato_Pomeriggio.TabIndex = 5
        Me.Sabato_Pomeriggio.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnPrev)
        Me.GroupBox4.Controls.Add(Me.btnSalva)
        Me.GroupBox4.Controls.Add(Me.btnNext)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 592)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(984, 50)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        '
        'btnPrev
        '
        Me.btnPrev.Location = New System.Drawing.Point(12, 16)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(100, 26)
        Me.btnPrev.TabIndex = 0
        Me.btnPrev.Text = "Indietro"
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'btnSalva
        '
        Me.btnSalva.Location = New System.Drawing.Point(442, 16)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(100, 26)
        Me.btnSalva.TabIndex = 1
        Me.btnSalva.Text = "Salva"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(872, 16)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(100, 26)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "Avanti"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'FrmAccertamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.gbxRichiedente)
        Me.Controls.Add(Me.gbxDomanda)
        Me.Controls.Add(Me.gbxAccertamento)
        Me.Controls.Add(Me.GroupBox4)
        Me.MaximizeBox = False
        Me.Name = "FrmAccertamento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dati Accertamento"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbxAgenda.ResumeLayout(False)
        Me.gbxAgenda.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gbxRived.ResumeLayout(False)
        Me.gbxRived.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.gbxMirato.ResumeLayout(False)
        Me.gbxMirato.PerformLayout()
        Me.gbxCertificati.ResumeLayout(False)
        Me.gbxCertificati.PerformLayout()
        Me.PnlSurroghe.ResumeLayout(False)
        Me.PnlSurroghe.PerformLayout()
        Me.gbxsurroga.ResumeLayout(False)
        Me.gbxsurroga.PerformLayout()
        Me.gbxTipAcc.ResumeLayout(False)
        Me.gbxTipAcc.PerformLayout()
        Me.gbxAccertamento.ResumeLayout(False)
        Me.gbxAccertamento.PerformLayout()
        Me.gbxDomanda.ResumeLayout(False)
        Me.gbxDomanda.PerformLayout()
        Me.gbxRichiedente.ResumeLayout(False)
        Me.gbxRichiedente.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
