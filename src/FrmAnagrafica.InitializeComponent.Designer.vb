Partial Class FrmAnagrafica

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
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
        Me.TSNaviga = New System.Windows.Forms.Panel
        Me.btn_tsbPrev = New System.Windows.Forms.Button
        Me.btn_tsbNext = New System.Windows.Forms.Button
        Me.btn_tsbAggiungi = New System.Windows.Forms.Button
        Me.btn_tsbElimina = New System.Windows.Forms.Button
        Me.gbxAnagrafica = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboTipSog = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCodfisc = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCognome = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNome = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtSecCognome = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.mskDatNas = New System.Windows.Forms.MaskedTextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboProvNas = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.rdbMaschio = New System.Windows.Forms.RadioButton
        Me.rdbFemmina = New System.Windows.Forms.RadioButton
        Me.gbxstaciv = New System.Windows.Forms.GroupBox
        Me.rdbcelibe = New System.Windows.Forms.RadioButton
        Me.rdbconiugato = New System.Windows.Forms.RadioButton
        Me.rdbvedovo = New System.Windows.Forms.RadioButton
        Me.rdbseparato = New System.Windows.Forms.RadioButton
        Me.rdbdivorziato = New System.Windows.Forms.RadioButton
        Me.gbxcittadinanza = New System.Windows.Forms.GroupBox
        Me.cboCittadinanza = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.mskIscAna = New System.Windows.Forms.MaskedTextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtIscrizioneCom = New System.Windows.Forms.TextBox
        Me.gbxPermessi = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtpermsogg = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.mskdatpermesso = New System.Windows.Forms.MaskedTextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.mskDatRicRinnovo = New System.Windows.Forms.MaskedTextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtcarsogg = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.mskdatcarta = New System.Windows.Forms.MaskedTextBox
        Me.pnlRecapiti = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtprofessione = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtMail = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtTelefono = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtCellulare = New System.Windows.Forms.TextBox
        Me.chkConsenso = New System.Windows.Forms.CheckBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtNominativo1 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtNominativo2 = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnPrev = New System.Windows.Forms.Button
        Me.btnInsres = New System.Windows.Forms.Button
        Me.btnSalva = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.tltAggiungi = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxRichiedente.SuspendLayout()
        Me.gbxDomanda.SuspendLayout()
        Me.TSNaviga.SuspendLayout()
        Me.gbxAnagrafica.SuspendLayout()
        Me.gbxstaciv.SuspendLayout()
        Me.gbxcittadinanza.SuspendLayout()
        Me.gbxPermessi.SuspendLayout()
        Me.pnlRecapiti.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxRichiedente
        '
        Me.gbxRichiedente.Controls.Add(Me.Label9)
        Me.gbxRichiedente.Controls.Add(Me.txtDisplaycodfisc)
        Me.gbxRichiedente.Controls.Add(Me.Label1)
        Me.gbxRichiedente.Controls.Add(Me.txtDisplayCog)
        Me.gbxRichiedente.Location = New System.Drawing.Point(12, 8)
        Me.gbxRichiedente.Name = "gbxRichiedente"
        Me.gbxRichiedente.Size = New System.Drawing.Size(470, 52)
        Me.gbxRichiedente.TabIndex = 3
        Me.gbxRichiedente.TabStop = False
        Me.gbxRichiedente.Text = "Richiedente"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 13)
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
        Me.Label1.Location = New System.Drawing.Point(254, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Cognome"
        '
        'txtDisplayCog
        '
        Me.txtDisplayCog.Location = New System.Drawing.Point(314, 20)
        Me.txtDisplayCog.Name = "txtDisplayCog"
        Me.txtDisplayCog.ReadOnly = True
        Me.txtDisplayCog.Size = New System.Drawing.Size(146, 20)
        Me.txtDisplayCog.TabIndex = 3
        '
        'gbxDomanda
        '
        Me.gbxDomanda.Controls.Add(Me.Label8)
        Me.gbxDomanda.Controls.Add(Me.txtDisplayNumDom)
        Me.gbxDomanda.Controls.Add(Me.Label7)
        Me.gbxDomanda.Controls.Add(Me.txtDisplayDatAcq)
        Me.gbxDomanda.Location = New System.Drawing.Point(492, 8)
        Me.gbxDomanda.Name = "gbxDomanda"
        Me.gbxDomanda.Size = New System.Drawing.Size(406, 52)
        Me.gbxDomanda.TabIndex = 4
        Me.gbxDomanda.TabStop = False
        Me.gbxDomanda.Text = "Domanda"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Numero domanda"
        '
        'txtDisplayNumDom
        '
        Me.txtDisplayNumDom.Location = New System.Drawing.Point(112, 20)
        Me.txtDisplayNumDom.Name = "txtDisplayNumDom"
        Me.txtDisplayNumDom.ReadOnly = True
        Me.txtDisplayNumDom.Size = New System.Drawing.Size(84, 20)
        Me.txtDisplayNumDom.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(206, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(108, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Data acquisizione"
        '
        'txtDisplayDatAcq
        '
        Me.txtDisplayDatAcq.Location = New System.Drawing.Point(320, 20)
        Me.txtDisplayDatAcq.Name = "txtDisplayDatAcq"
        Me.txtDisplayDatAcq.ReadOnly = True
        Me.txtDisplayDatAcq.Size = New System.Drawing.Size(76, 20)
        Me.txtDisplayDatAcq.TabIndex = 3
        '
        'TSNaviga
        '
        Me.TSNaviga.Controls.Add(Me.btn_tsbPrev)
        Me.TSNaviga.Controls.Add(Me.btn_tsbNext)
        Me.TSNaviga.Controls.Add(Me.btn_tsbAggiungi)
        Me.TSNaviga.Controls.Add(Me.btn_tsbElimina)
        Me.TSNaviga.Location = New System.Drawing.Point(12, 66)
        Me.TSNaviga.Name = "TSNaviga"
        Me.TSNaviga.Size = New System.Drawing.Size(290, 32)
        Me.TSNaviga.TabIndex = 2
        '
        'btn_tsbPrev
        '
        Me.btn_tsbPrev.Location = New System.Drawing.Point(3, 3)
        Me.btn_tsbPrev.Name = "btn_tsbPrev"
        Me.btn_tsbPrev.Size = New System.Drawing.Size(40, 26)
        Me.btn_tsbPrev.TabIndex = 0
        Me.btn_tsbPrev.Text = "<"
        Me.tltAggiungi.SetToolTip(Me.btn_tsbPrev, "Soggetto precedente")
        Me.btn_tsbPrev.UseVisualStyleBackColor = True
        '
        'btn_tsbNext
        '
        Me.btn_tsbNext.Location = New System.Drawing.Point(46, 3)
        Me.btn_tsbNext.Name = "btn_tsbNext"
        Me.btn_tsbNext.Size = New System.Drawing.Size(40, 26)
        Me.btn_tsbNext.TabIndex = 1
        Me.btn_tsbNext.Text = ">"
        Me.tltAggiungi.SetToolTip(Me.btn_tsbNext, "Soggetto successivo")
        Me.btn_tsbNext.UseVisualStyleBackColor = True
        '
        'btn_tsbAggiungi
        '
        Me.btn_tsbAggiungi.Location = New System.Drawing.Point(92, 3)
        Me.btn_tsbAggiungi.Name = "btn_tsbAggiungi"
        Me.btn_tsbAggiungi.Size = New System.Drawing.Size(95, 26)
        Me.btn_tsbAggiungi.TabIndex = 2
        Me.btn_tsbAggiungi.Text = "Aggiungi"
        Me.tltAggiungi.SetToolTip(Me.btn_tsbAggiungi, "Aggiungi soggetto")
        Me.btn_tsbAggiungi.UseVisualStyleBackColor = True
        '
        'btn_tsbElimina
        '
        Me.btn_tsbElimina.Location = New System.Drawing.Point(190, 3)
        Me.btn_tsbElimina.Name = "btn_tsbElimina"
        Me.btn_tsbElimina.Size = New System.Drawing.Size(95, 26)
        Me.btn_tsbElimina.TabIndex = 3
        Me.btn_tsbElimina.Text = "Elimina"
        Me.tltAggiungi.SetToolTip(Me.btn_tsbElimina, "Elimina soggetto")
        Me.btn_tsbElimina.UseVisualStyleBackColor = True
        '
        'gbxAnagrafica
        '
        Me.gbxAnagrafica.Controls.Add(Me.Label11)
        Me.gbxAnagrafica.Controls.Add(Me.cboTipSog)
        Me.gbxAnagrafica.Controls.Add(Me.Label5)
        Me.gbxAnagrafica.Controls.Add(Me.txtCodfisc)
        Me.gbxAnagrafica.Controls.Add(Me.Label3)
        Me.gbxAnagrafica.Controls.Add(Me.txtCognome)
        Me.gbxAnagrafica.Controls.Add(Me.Label2)
        Me.gbxAnagrafica.Controls.Add(Me.txtNome)
        Me.gbxAnagrafica.Controls.Add(Me.Label10)
        Me.gbxAnagrafica.Controls.Add(Me.txtSecCognome)
        Me.gbxAnagrafica.Controls.Add(Me.Label6)
        Me.gbxAnagrafica.Controls.Add(Me.mskDatNas)
        Me.gbxAnagrafica.Controls.Add(Me.Label12)
        Me.gbxAnagrafica.Controls.Add(Me.cboProvNas)
        Me.gbxAnagrafica.Controls.Add(Me.Label13)
        Me.gbxAnagrafica.Controls.Add(Me.rdbMaschio)
        Me.gbxAnagrafica.Controls.Add(Me.rdbFemmina)
        Me.gbxAnagrafica.Controls.Add(Me.gbxstaciv)
        Me.gbxAnagrafica.Controls.Add(Me.gbxcittadinanza)
        Me.gbxAnagrafica.Controls.Add(Me.pnlRecapiti)
        Me.gbxAnagrafica.Location = New System.Drawing.Point(12, 104)
        Me.gbxAnagrafica.Name = "gbxAnagrafica"
        Me.gbxAnagrafica.Size = New System.Drawing.Size(976, 506)
        Me.gbxAnagrafica.TabIndex = 0
        Me.gbxAnagrafica.TabStop = False
        Me.gbxAnagrafica.Text = "Anagrafica"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Tipo soggetto"
        '
        'cboTipSog
        '
        Me.cboTipSog.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipSog.FormattingEnabled = True
        Me.cboTipSog.Location = New System.Drawing.Point(140, 24)
        Me.cboTipSog.Name = "cboTipSog"
        Me.cboTipSog.Size = New System.Drawing.Size(250, 21)
        Me.cboTipSog.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Codice fiscale"
        '
        'txtCodfisc
        '
        Me.txtCodfisc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodfisc.Location = New System.Drawing.Point(140, 54)
        Me.txtCodfisc.MaxLength = 16
        Me.txtCodfisc.Name = "txtCodfisc"
        Me.txtCodfisc.Size = New System.Drawing.Size(160, 20)
        Me.txtCodfisc.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Cognome"
        '
        'txtCognome
        '
        Me.txtCognome.Location = New System.Drawing.Point(140, 84)
        Me.txtCognome.Name = "txtCognome"
        Me.txtCognome.Size = New System.Drawing.Size(250, 20)
        Me.txtCognome.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(410, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Nome"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(530, 84)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(250, 20)
        Me.txtNome.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 117)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Secondo cognome"
        '
        'txtSecCognome
        '
        Me.txtSecCognome.Location = New System.Drawing.Point(140, 114)
        Me.txtSecCognome.Name = "txtSecCognome"
        Me.txtSecCognome.Size = New System.Drawing.Size(250, 20)
        Me.txtSecCognome.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(410, 117)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Data di nascita"
        '
        'mskDatNas
        '
        Me.mskDatNas.Enabled = False
        Me.mskDatNas.Location = New System.Drawing.Point(530, 114)
        Me.mskDatNas.Mask = "00/00/0000"
        Me.mskDatNas.Name = "mskDatNas"
        Me.mskDatNas.Size = New System.Drawing.Size(80, 20)
        Me.mskDatNas.TabIndex = 11
        Me.mskDatNas.ValidatingType = GetType(Date)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 147)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(127, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Provincia di nascita"
        '
        'cboProvNas
        '
        Me.cboProvNas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProvNas.FormattingEnabled = True
        Me.cboProvNas.Location = New System.Drawing.Point(140, 144)
        Me.cboProvNas.Name = "cboProvNas"
        Me.cboProvNas.Size = New System.Drawing.Size(250, 21)
        Me.cboProvNas.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(410, 147)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Sesso"
        '
        'rdbMaschio
        '
        Me.rdbMaschio.AutoSize = True
        Me.rdbMaschio.Enabled = False
        Me.rdbMaschio.Location = New System.Drawing.Point(530, 145)
        Me.rdbMaschio.Name = "rdbMaschio"
        Me.rdbMaschio.Size = New System.Drawing.Size(64, 17)
        Me.rdbMaschio.TabIndex = 15
        Me.rdbMaschio.TabStop = True
        Me.rdbMaschio.Text = "Maschio"
        Me.rdbMaschio.UseVisualStyleBackColor = True
        '
        'rdbFemmina
        '
        Me.rdbFemmina.AutoSize = True
        Me.rdbFemmina.Enabled = False
        Me.rdbFemmina.Location = New System.Drawing.Point(620, 145)
        Me.rdbFemmina.Name = "rdbFemmina"
        Me.rdbFemmina.Size = New System.Drawing.Size(68, 17)
        Me.rdbFemmina.TabIndex = 16
        Me.rdbFemmina.TabStop = True
        Me.rdbFemmina.Text = "Femmina"
        Me.rdbFemmina.UseVisualStyleBackColor = True
        '
        'gbxstaciv
        '
        Me.gbxstaciv.Controls.Add(Me.rdbcelibe)
        Me.gbxstaciv.Controls.Add(Me.rdbconiugato)
        Me.gbxstaciv.Controls.Add(Me.rdbvedovo)
        Me.gbxstaciv.Controls.Add(Me.rdbseparato)
        Me.gbxstaciv.Controls.Add(Me.rdbdivorziato)
        Me.gbxstaciv.Location = New System.Drawing.Point(790, 16)
        Me.gbxstaciv.Name = "gbxstaciv"
        Me.gbxstaciv.Size = New System.Drawing.Size(174, 150)
        Me.gbxstaciv.TabIndex = 17
        Me.gbxstaciv.TabStop = False
        Me.gbxstaciv.Text = "Stato civile"
        '
        'rdbcelibe
        '
        Me.rdbcelibe.AutoSize = True
        Me.rdbcelibe.Location = New System.Drawing.Point(14, 22)
        Me.rdbcelibe.Name = "rdbcelibe"
        Me.rdbcelibe.Size = New System.Drawing.Size(88, 17)
        Me.rdbcelibe.TabIndex = 0
        Me.rdbcelibe.TabStop = True
        Me.rdbcelibe.Text = "Celibe/Nubile"
        Me.rdbcelibe.UseVisualStyleBackColor = True
        '
        'rdbconiugato
        '
        Me.rdbconiugato.AutoSize = True
        Me.rdbconiugato.Location = New System.Drawing.Point(14, 47)
        Me.rdbconiugato.Name = "rdbconiugato"
        Me.rdbconiugato.Size = New System.Drawing.Size(80, 17)
        Me.rdbconiugato.TabIndex = 1
        Me.rdbconiugato.TabStop = True
        Me.rdbconiugato.Text = "Coniugato/a"
        Me.rdbconiugato.UseVisualStyleBackColor = True
        '
        'rdbvedovo
        '
        Me.rdbvedovo.AutoSize = True
        Me.rdbvedovo.Location = New System.Drawing.Point(14, 72)
        Me.rdbvedovo.Name = "rdbvedovo"
        Me.rdbvedovo.Size = New System.Drawing.Size(66, 17)
        Me.rdbvedovo.TabIndex = 2
        Me.rdbvedovo.TabStop = True
        Me.rdbvedovo.Text = "Vedovo/a"
        Me.rdbvedovo.UseVisualStyleBackColor = True
        '
        'rdbseparato
        '
        Me.rdbseparato.AutoSize = True
        Me.rdbseparato.Location = New System.Drawing.Point(14, 97)
        Me.rdbseparato.Name = "rdbseparato"
        Me.rdbseparato.Size = New System.Drawing.Size(74, 17)
        Me.rdbseparato.TabIndex = 3
        Me.rdbseparato.TabStop = True
        Me.rdbseparato.Text = "Separato/a"
        Me.rdbseparato.UseVisualStyleBackColor = True
        '
        'rdbdivorziato
        '
        Me.rdbdivorziato.AutoSize = True
        Me.rdbdivorziato.Location = New System.Drawing.Point(14, 122)
        Me.rdbdivorziato.Name = "rdbdivorziato"
        Me.rdbdivorziato.Size = New System.Drawing.Size(80, 17)
        Me.rdbdivorziato.TabIndex = 4
        Me.rdbdivorziato.TabStop = True
        Me.rdbdivorziato.Text = "Divorziato/a"
        Me.rdbdivorziato.UseVisualStyleBackColor = True
        '
        'gbxcittadinanza
        '
        Me.gbxcittadinanza.Controls.Add(Me.cboCittadinanza)
        Me.gbxcittadinanza.Controls.Add(Me.Label21)
        Me.gbxcittadinanza.Controls.Add(Me.mskIscAna)
        Me.gbxcittadinanza.Controls.Add(Me.Label22)
        Me.gbxcittadinanza.Controls.Add(Me.txtIscrizioneCom)
        Me.gbxcittadinanza.Controls.Add(Me.gbxPermessi)
        Me.gbxcittadinanza.Location = New System.Drawing.Point(12, 176)
        Me.gbxcittadinanza.Name = "gbxcittadinanza"
        Me.gbxcittadinanza.Size = New System.Drawing.Size(952, 184)
        Me.gbxcittadinanza.TabIndex = 18
        Me.gbxcittadinanza.TabStop = False
        Me.gbxcittadinanza.Text = "Cittadinanza"
        '
        'cboCittadinanza
        '
        Me.cboCittadinanza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCittadinanza.FormattingEnabled = True
        Me.cboCittadinanza.Location = New System.Drawing.Point(12, 22)
        Me.cboCittadinanza.Name = "cboCittadinanza"
        Me.cboCittadinanza.Size = New System.Drawing.Size(420, 21)
        Me.cboCittadinanza.TabIndex = 0
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 56)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(151, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Data iscrizione anagrafe"
        '
        'mskIscAna
        '
        Me.mskIscAna.Enabled = False
        Me.mskIscAna.Location = New System.Drawing.Point(176, 53)
        Me.mskIscAna.Mask = "00/00/0000"
        Me.mskIscAna.Name = "mskIscAna"
        Me.mskIscAna.Size = New System.Drawing.Size(80, 20)
        Me.mskIscAna.TabIndex = 2
        Me.mskIscAna.ValidatingType = GetType(Date)
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(282, 56)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(164, 13)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "Comune iscrizione anagrafe"
        '
        'txtIscrizioneCom
        '
        Me.txtIscrizioneCom.Enabled = False
        Me.txtIscrizioneCom.Location = New System.Drawing.Point(456, 53)
        Me.txtIscrizioneCom.Name = "txtIscrizioneCom"
        Me.txtIscrizioneCom.Size = New System.Drawing.Size(300, 20)
        Me.txtIscrizioneCom.TabIndex = 4
        '
        'gbxPermessi
        '
        Me.gbxPermessi.Controls.Add(Me.Label16)
        Me.gbxPermessi.Controls.Add(Me.txtpermsogg)
        Me.gbxPermessi.Controls.Add(Me.Label17)
        Me.gbxPermessi.Controls.Add(Me.mskdatpermesso)
        Me.gbxPermessi.Controls.Add(Me.Label23)
        Me.gbxPermessi.Controls.Add(Me.mskDatRicRinnovo)
        Me.gbxPermessi.Controls.Add(Me.Label14)
        Me.gbxPermessi.Controls.Add(Me.txtcarsogg)
        Me.gbxPermessi.Controls.Add(Me.Label15)
        Me.gbxPermessi.Controls.Add(Me.mskdatcarta)
        Me.gbxPermessi.Location = New System.Drawing.Point(12, 84)
        Me.gbxPermessi.Name = "gbxPermessi"
        Me.gbxPermessi.Size = New System.Drawing.Size(928, 88)
        Me.gbxPermessi.TabIndex = 5
        Me.gbxPermessi.TabStop = False
        Me.gbxPermessi.Text = "Permesso / Carta di soggiorno"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(151, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "N. permesso di soggiorno"
        '
        'txtpermsogg
        '
        Me.txtpermsogg.Enabled = False
        Me.txtpermsogg.Location = New System.Drawing.Point(164, 24)
        Me.txtpermsogg.Name = "txtpermsogg"
        Me.txtpermsogg.Size = New System.Drawing.Size(200, 20)
        Me.txtpermsogg.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(384, 27)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(108, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Scadenza permesso"
        '
        'mskdatpermesso
        '
        Me.mskdatpermesso.Enabled = False
        Me.mskdatpermesso.Location = New System.Drawing.Point(510, 24)
        Me.mskdatpermesso.Mask = "00/00/0000"
        Me.mskdatpermesso.Name = "mskdatpermesso"
        Me.mskdatpermesso.Size = New System.Drawing.Size(80, 20)
        Me.mskdatpermesso.TabIndex = 3
        Me.mskdatpermesso.ValidatingType = GetType(Date)
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(620, 27)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(139, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Data richiesta rinnovo"
        '
        'mskDatRicRinnovo
        '
        Me.mskDatRicRinnovo.Location = New System.Drawing.Point(772, 24)
        Me.mskDatRicRinnovo.Mask = "00/00/0000"
        Me.mskDatRicRinnovo.Name = "mskDatRicRinnovo"
        Me.mskDatRicRinnovo.Size = New System.Drawing.Size(80, 20)
        Me.mskDatRicRinnovo.TabIndex = 5
        Me.mskDatRicRinnovo.ValidatingType = GetType(Date)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 57)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(133, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "N. carta di soggiorno"
        '
        'txtcarsogg
        '
        Me.txtcarsogg.Enabled = False
        Me.txtcarsogg.Location = New System.Drawing.Point(164, 54)
        Me.txtcarsogg.Name = "txtcarsogg"
        Me.txtcarsogg.Size = New System.Drawing.Size(200, 20)
        Me.txtcarsogg.TabIndex = 7
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(384, 57)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(89, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Scadenza carta"
        '
        'mskdatcarta
        '
        Me.mskdatcarta.Enabled = False
        Me.mskdatcarta.Location = New System.Drawing.Point(510, 54)
        Me.mskdatcarta.Mask = "00/00/0000"
        Me.mskdatcarta.Name = "mskdatcarta"
        Me.mskdatcarta.Size = New System.Drawing.Size(80, 20)
        Me.mskdatcarta.TabIndex = 9
        Me.mskdatcarta.ValidatingType = GetType(Date)
        '
        'pnlRecapiti
        '
        Me.pnlRecapiti.Controls.Add(Me.Label4)
        Me.pnlRecapiti.Controls.Add(Me.txtprofessione)
        Me.pnlRecapiti.Controls.Add(Me.Label18)
        Me.pnlRecapiti.Controls.Add(Me.txtMail)
        Me.pnlRecapiti.Controls.Add(Me.Label19)
        Me.pnlRecapiti.Controls.Add(Me.txtTelefono)
        Me.pnlRecapiti.Controls.Add(Me.Label20)
        Me.pnlRecapiti.Controls.Add(Me.txtCellulare)
        Me.pnlRecapiti.Controls.Add(Me.chkConsenso)
        Me.pnlRecapiti.Controls.Add(Me.Label24)
        Me.pnlRecapiti.Controls.Add(Me.Label25)
        Me.pnlRecapiti.Controls.Add(Me.txtNominativo1)
        Me.pnlRecapiti.Controls.Add(Me.Label26)
        Me.pnlRecapiti.Controls.Add(Me.txtNominativo2)
        Me.pnlRecapiti.Location = New System.Drawing.Point(12, 368)
        Me.pnlRecapiti.Name = "pnlRecapiti"
        Me.pnlRecapiti.Size = New System.Drawing.Size(952, 128)
        Me.pnlRecapiti.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(0, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Professione"
        '
        'txtprofessione
        '
        Me.txtprofessione.Location = New System.Drawing.Point(128, 4)
        Me.txtprofessione.Name = "txtprofessione"
        Me.txtprofessione.Size = New System.Drawing.Size(250, 20)
        Me.txtprofessione.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(398, 7)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "E-mail"
        '
        'txtMail
        '
        Me.txtMail.Location = New System.Drawing.Point(518, 4)
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(300, 20)
        Me.txtMail.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(0, 37)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(52, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Telefono"
        '
        'txtTelefono
        '
        Me.txtTelefono.Location = New System.Drawing.Point(128, 34)
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(160, 20)
        Me.txtTelefono.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(398, 37)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(58, 13)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "Cellulare"
        '
        'txtCellulare
        '
        Me.txtCellulare.Location = New System.Drawing.Point(518, 34)
        Me.txtCellulare.Name = "txtCellulare"
        Me.txtCellulare.Size = New System.Drawing.Size(160, 20)
        Me.txtCellulare.TabIndex = 7
        '
        'chkConsenso
        '
        Me.chkConsenso.AutoSize = True
        Me.chkConsenso.Location = New System.Drawing.Point(700, 36)
        Me.chkConsenso.Name = "chkConsenso"
        Me.chkConsenso.Size = New System.Drawing.Size(160, 17)
        Me.chkConsenso.TabIndex = 8
        Me.chkConsenso.Text = "Nessun recapito telefonico"
        Me.chkConsenso.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(0, 70)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(124, 13)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "Recapiti alternativi"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(0, 97)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(77, 13)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "Nominativo 1"
        '
        'txtNominativo1
        '
        Me.txtNominativo1.Location = New System.Drawing.Point(128, 94)
        Me.txtNominativo1.Name = "txtNominativo1"
        Me.txtNominativo1.Size = New System.Drawing.Size(250, 20)
        Me.txtNominativo1.TabIndex = 11
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(398, 97)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(77, 13)
        Me.Label26.TabIndex = 12
        Me.Label26.Text = "Nominativo 2"
        '
        'txtNominativo2
        '
        Me.txtNominativo2.Location = New System.Drawing.Point(518, 94)
        Me.txtNominativo2.Name = "txtNominativo2"
        Me.txtNominativo2.Size = New System.Drawing.Size(250, 20)
        Me.txtNominativo2.TabIndex = 13
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnPrev)
        Me.GroupBox4.Controls.Add(Me.btnInsres)
        Me.GroupBox4.Controls.Add(Me.btnSalva)
        Me.GroupBox4.Controls.Add(Me.btnNext)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 614)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(976, 56)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        '
        'btnPrev
        '
        Me.btnPrev.Location = New System.Drawing.Point(12, 17)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(110, 30)
        Me.btnPrev.TabIndex = 0
        Me.btnPrev.Text = "Indietro"
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'btnInsres
        '
        Me.btnInsres.Location = New System.Drawing.Point(408, 17)
        Me.btnInsres.Name = "btnInsres"
        Me.btnInsres.Size = New System.Drawing.Size(160, 30)
        Me.btnInsres.TabIndex = 1
        Me.btnInsres.Text = "Residenza / Domicilio"
        Me.btnInsres.UseVisualStyleBackColor = True
        '
        'btnSalva
        '
        Me.btnSalva.Location = New System.Drawing.Point(728, 17)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(110, 30)
        Me.btnSalva.TabIndex = 2
        Me.btnSalva.Text = "Salva"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(854, 17)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(110, 30)
        Me.btnNext.TabIndex = 3
        Me.btnNext.Text = "Avanti"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'FrmAnagrafica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 682)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbxRichiedente)
        Me.Controls.Add(Me.gbxDomanda)
        Me.Controls.Add(Me.TSNaviga)
        Me.Controls.Add(Me.gbxAnagrafica)
        Me.Controls.Add(Me.GroupBox4)
        Me.MaximizeBox = False
        Me.Name = "FrmAnagrafica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Domande di Invalidità Civile vi@ Internet - ANAGRAFICA"
        Me.gbxRichiedente.ResumeLayout(False)
        Me.gbxRichiedente.PerformLayout()
        Me.gbxDomanda.ResumeLayout(False)
        Me.gbxDomanda.PerformLayout()
        Me.TSNaviga.ResumeLayout(False)
        Me.TSNaviga.PerformLayout()
        Me.gbxAnagrafica.ResumeLayout(False)
        Me.gbxAnagrafica.PerformLayout()
        Me.gbxstaciv.ResumeLayout(False)
        Me.gbxstaciv.PerformLayout()
        Me.gbxcittadinanza.ResumeLayout(False)
        Me.gbxcittadinanza.PerformLayout()
        Me.gbxPermessi.ResumeLayout(False)
        Me.gbxPermessi.PerformLayout()
        Me.pnlRecapiti.ResumeLayout(False)
        Me.pnlRecapiti.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
