<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmQuadroB
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GBContenitore = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Btn_DescEvento = New System.Windows.Forms.Button
        Me.Btn_IncRisarcimento = New System.Windows.Forms.Button
        Me.cboCapInfortunioB = New System.Windows.Forms.ComboBox
        Me.LblDataInfortunio = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtDataInfortunio = New System.Windows.Forms.MaskedTextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.TxtLuogoInfortunioB = New System.Windows.Forms.TextBox
        Me.txtOraInfortunio = New System.Windows.Forms.MaskedTextBox
        Me.LblOre = New System.Windows.Forms.Label
        Me.txtNumCivIncidente = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.cboComInfortunioB = New System.Windows.Forms.ComboBox
        Me.txtProvB = New System.Windows.Forms.TextBox
        Me.cboSuProB = New System.Windows.Forms.ComboBox
        Me.CboCAPIncidente = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtCiv = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cboCittaIncidente = New System.Windows.Forms.ComboBox
        Me.txtProvIncidente = New System.Windows.Forms.TextBox
        Me.cboProvIncidente = New System.Windows.Forms.ComboBox
        Me.LblTitolo3 = New System.Windows.Forms.Label
        Me.LblRagioneSociale = New System.Windows.Forms.Label
        Me.TxtRagioneSociale = New System.Windows.Forms.TextBox
        Me.LblVia = New System.Windows.Forms.Label
        Me.TxtVia = New System.Windows.Forms.TextBox
        Me.LblNome = New System.Windows.Forms.Label
        Me.TxtNome = New System.Windows.Forms.TextBox
        Me.LblCognome = New System.Windows.Forms.Label
        Me.txtCognome = New System.Windows.Forms.TextBox
        Me.LblIncAvvenuto = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnCancella = New System.Windows.Forms.Button
        Me.btnSalva = New System.Windows.Forms.Button
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.GBContenitore.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GBContenitore
        '
        Me.GBContenitore.Controls.Add(Me.Label1)
        Me.GBContenitore.Controls.Add(Me.Label2)
        Me.GBContenitore.Controls.Add(Me.Btn_DescEvento)
        Me.GBContenitore.Controls.Add(Me.Btn_IncRisarcimento)
        Me.GBContenitore.Controls.Add(Me.cboCapInfortunioB)
        Me.GBContenitore.Controls.Add(Me.LblDataInfortunio)
        Me.GBContenitore.Controls.Add(Me.Label30)
        Me.GBContenitore.Controls.Add(Me.txtDataInfortunio)
        Me.GBContenitore.Controls.Add(Me.Label29)
        Me.GBContenitore.Controls.Add(Me.TxtLuogoInfortunioB)
        Me.GBContenitore.Controls.Add(Me.txtOraInfortunio)
        Me.GBContenitore.Controls.Add(Me.LblOre)
        Me.GBContenitore.Controls.Add(Me.txtNumCivIncidente)
        Me.GBContenitore.Controls.Add(Me.Label28)
        Me.GBContenitore.Controls.Add(Me.Label26)
        Me.GBContenitore.Controls.Add(Me.Label27)
        Me.GBContenitore.Controls.Add(Me.cboComInfortunioB)
        Me.GBContenitore.Controls.Add(Me.txtProvB)
        Me.GBContenitore.Controls.Add(Me.cboSuProB)
        Me.GBContenitore.Controls.Add(Me.CboCAPIncidente)
        Me.GBContenitore.Controls.Add(Me.Label14)
        Me.GBContenitore.Controls.Add(Me.Label13)
        Me.GBContenitore.Controls.Add(Me.txtCiv)
        Me.GBContenitore.Controls.Add(Me.Label19)
        Me.GBContenitore.Controls.Add(Me.Label20)
        Me.GBContenitore.Controls.Add(Me.cboCittaIncidente)
        Me.GBContenitore.Controls.Add(Me.txtProvIncidente)
        Me.GBContenitore.Controls.Add(Me.cboProvIncidente)
        Me.GBContenitore.Controls.Add(Me.LblTitolo3)
        Me.GBContenitore.Controls.Add(Me.LblRagioneSociale)
        Me.GBContenitore.Controls.Add(Me.TxtRagioneSociale)
        Me.GBContenitore.Controls.Add(Me.LblVia)
        Me.GBContenitore.Controls.Add(Me.TxtVia)
        Me.GBContenitore.Controls.Add(Me.LblNome)
        Me.GBContenitore.Controls.Add(Me.TxtNome)
        Me.GBContenitore.Controls.Add(Me.LblCognome)
        Me.GBContenitore.Controls.Add(Me.txtCognome)
        Me.GBContenitore.Controls.Add(Me.LblIncAvvenuto)
        Me.GBContenitore.Location = New System.Drawing.Point(2, 4)
        Me.GBContenitore.Name = "GBContenitore"
        Me.GBContenitore.Size = New System.Drawing.Size(724, 249)
        Me.GBContenitore.TabIndex = 0
        Me.GBContenitore.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(4, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(151, 15)
        Me.Label1.TabIndex = 154
        Me.Label1.Text = "Presunto responsabile"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(120, 199)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(210, 15)
        Me.Label2.TabIndex = 153
        Me.Label2.Text = "Inserisci i dati relativi all'evento"
        '
        'Btn_DescEvento
        '
        Me.Btn_DescEvento.Enabled = False
        Me.Btn_DescEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_DescEvento.Location = New System.Drawing.Point(123, 217)
        Me.Btn_DescEvento.Name = "Btn_DescEvento"
        Me.Btn_DescEvento.Size = New System.Drawing.Size(198, 23)
        Me.Btn_DescEvento.TabIndex = 18
        Me.Btn_DescEvento.Text = "Descrizione evento"
        Me.Btn_DescEvento.UseVisualStyleBackColor = True
        '
        'Btn_IncRisarcimento
        '
        Me.Btn_IncRisarcimento.Enabled = False
        Me.Btn_IncRisarcimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_IncRisarcimento.Location = New System.Drawing.Point(455, 217)
        Me.Btn_IncRisarcimento.Name = "Btn_IncRisarcimento"
        Me.Btn_IncRisarcimento.Size = New System.Drawing.Size(241, 23)
        Me.Btn_IncRisarcimento.TabIndex = 19
        Me.Btn_IncRisarcimento.Text = "Incaricato al risarcimento"
        Me.Btn_IncRisarcimento.UseVisualStyleBackColor = True
        '
        'cboCapInfortunioB
        '
        Me.cboCapInfortunioB.BackColor = System.Drawing.Color.White
        Me.cboCapInfortunioB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboCapInfortunioB.FormattingEnabled = True
        Me.cboCapInfortunioB.Location = New System.Drawing.Point(432, 56)
        Me.cboCapInfortunioB.Name = "cboCapInfortunioB"
        Me.cboCapInfortunioB.Size = New System.Drawing.Size(98, 23)
        Me.cboCapInfortunioB.TabIndex = 6
        '
        'LblDataInfortunio
        '
        Me.LblDataInfortunio.AutoSize = True
        Me.LblDataInfortunio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDataInfortunio.Location = New System.Drawing.Point(532, 57)
        Me.LblDataInfortunio.Name = "LblDataInfortunio"
        Me.LblDataInfortunio.Size = New System.Drawing.Size(14, 16)
        Me.LblDataInfortunio.TabIndex = 137
        Me.LblDataInfortunio.Text = "il"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(400, 60)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(35, 16)
        Me.Label30.TabIndex = 148
        Me.Label30.Text = "CAP"
        '
        'txtDataInfortunio
        '
        Me.txtDataInfortunio.BackColor = System.Drawing.Color.White
        Me.txtDataInfortunio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtDataInfortunio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDataInfortunio.Location = New System.Drawing.Point(547, 56)
        Me.txtDataInfortunio.Mask = "00/00/0000"
        Me.txtDataInfortunio.Name = "txtDataInfortunio"
        Me.txtDataInfortunio.Size = New System.Drawing.Size(72, 21)
        Me.txtDataInfortunio.TabIndex = 7
        Me.txtDataInfortunio.ValidatingType = GetType(Date)
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(332, 59)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(19, 16)
        Me.Label29.TabIndex = 147
        Me.Label29.Text = "n°"
        '
        'TxtLuogoInfortunioB
        '
        Me.TxtLuogoInfortunioB.Location = New System.Drawing.Point(119, 55)
        Me.TxtLuogoInfortunioB.MaxLength = 100
        Me.TxtLuogoInfortunioB.Name = "TxtLuogoInfortunioB"
        Me.TxtLuogoInfortunioB.Size = New System.Drawing.Size(212, 20)
        Me.TxtLuogoInfortunioB.TabIndex = 4
        '
        'txtOraInfortunio
        '
        Me.txtOraInfortunio.BackColor = System.Drawing.Color.White
        Me.txtOraInfortunio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtOraInfortunio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOraInfortunio.Location = New System.Drawing.Point(652, 55)
        Me.txtOraInfortunio.Mask = "00:00"
        Me.txtOraInfortunio.Name = "txtOraInfortunio"
        Me.txtOraInfortunio.Size = New System.Drawing.Size(44, 21)
        Me.txtOraInfortunio.TabIndex = 8
        Me.txtOraInfortunio.ValidatingType = GetType(Date)
        '
        'LblOre
        '
        Me.LblOre.AutoSize = True
        Me.LblOre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOre.Location = New System.Drawing.Point(623, 60)
        Me.LblOre.Name = "LblOre"
        Me.LblOre.Size = New System.Drawing.Size(30, 16)
        Me.LblOre.TabIndex = 138
        Me.LblOre.Text = "Ore"
        '
        'txtNumCivIncidente
        '
        Me.txtNumCivIncidente.BackColor = System.Drawing.Color.White
        Me.txtNumCivIncidente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtNumCivIncidente.Location = New System.Drawing.Point(350, 56)
        Me.txtNumCivIncidente.MaxLength = 10
        Me.txtNumCivIncidente.Name = "txtNumCivIncidente"
        Me.txtNumCivIncidente.Size = New System.Drawing.Size(47, 21)
        Me.txtNumCivIncidente.TabIndex = 5
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(85, 58)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(28, 16)
        Me.Label28.TabIndex = 145
        Me.Label28.Text = "Via"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(80, 34)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(36, 16)
        Me.Label26.TabIndex = 144
        Me.Label26.Text = "Prov"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(400, 31)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(34, 16)
        Me.Label27.TabIndex = 143
        Me.Label27.Text = "Città"
        '
        'cboComInfortunioB
        '
        Me.cboComInfortunioB.BackColor = System.Drawing.Color.White
        Me.cboComInfortunioB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboComInfortunioB.FormattingEnabled = True
        Me.cboComInfortunioB.Location = New System.Drawing.Point(432, 26)
        Me.cboComInfortunioB.Name = "cboComInfortunioB"
        Me.cboComInfortunioB.Size = New System.Drawing.Size(268, 23)
        Me.cboComInfortunioB.TabIndex = 3
        '
        'txtProvB
        '
        Me.txtProvB.BackColor = System.Drawing.Color.White
        Me.txtProvB.Enabled = False
        Me.txtProvB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtProvB.Location = New System.Drawing.Point(350, 28)
        Me.txtProvB.MaxLength = 2
        Me.txtProvB.Name = "txtProvB"
        Me.txtProvB.Size = New System.Drawing.Size(47, 21)
        Me.txtProvB.TabIndex = 2
        '
        'cboSuProB
        '
        Me.cboSuProB.BackColor = System.Drawing.Color.White
        Me.cboSuProB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboSuProB.FormattingEnabled = True
        Me.cboSuProB.Location = New System.Drawing.Point(119, 27)
        Me.cboSuProB.Name = "cboSuProB"
        Me.cboSuProB.Size = New System.Drawing.Size(214, 23)
        Me.cboSuProB.TabIndex = 1
        '
        'CboCAPIncidente
        '
        Me.CboCAPIncidente.BackColor = System.Drawing.Color.White
        Me.CboCAPIncidente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CboCAPIncidente.FormattingEnabled = True
        Me.CboCAPIncidente.Location = New System.Drawing.Point(594, 172)
        Me.CboCAPIncidente.Name = "CboCAPIncidente"
        Me.CboCAPIncidente.Size = New System.Drawing.Size(107, 23)
        Me.CboCAPIncidente.TabIndex = 17
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(559, 177)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 16)
        Me.Label14.TabIndex = 119
        Me.Label14.Text = "CAP"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(442, 177)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(19, 16)
        Me.Label13.TabIndex = 118
        Me.Label13.Text = "n°"
        '
        'txtCiv
        '
        Me.txtCiv.BackColor = System.Drawing.Color.White
        Me.txtCiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtCiv.Location = New System.Drawing.Point(467, 174)
        Me.txtCiv.MaxLength = 10
        Me.txtCiv.Name = "txtCiv"
        Me.txtCiv.Size = New System.Drawing.Size(86, 21)
        Me.txtCiv.TabIndex = 16
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(77, 152)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(36, 16)
        Me.Label19.TabIndex = 116
        Me.Label19.Text = "Prov"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(429, 151)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(34, 16)
        Me.Label20.TabIndex = 115
        Me.Label20.Text = "Città"
        '
        'cboCittaIncidente
        '
        Me.cboCittaIncidente.BackColor = System.Drawing.Color.White
        Me.cboCittaIncidente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboCittaIncidente.FormattingEnabled = True
        Me.cboCittaIncidente.Location = New System.Drawing.Point(466, 144)
        Me.cboCittaIncidente.Name = "cboCittaIncidente"
        Me.cboCittaIncidente.Size = New System.Drawing.Size(234, 23)
        Me.cboCittaIncidente.TabIndex = 14
        '
        'txtProvIncidente
        '
        Me.txtProvIncidente.BackColor = System.Drawing.Color.White
        Me.txtProvIncidente.Enabled = False
        Me.txtProvIncidente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtProvIncidente.Location = New System.Drawing.Point(357, 147)
        Me.txtProvIncidente.MaxLength = 2
        Me.txtProvIncidente.Name = "txtProvIncidente"
        Me.txtProvIncidente.Size = New System.Drawing.Size(48, 21)
        Me.txtProvIncidente.TabIndex = 13
        '
        'cboProvIncidente
        '
        Me.cboProvIncidente.BackColor = System.Drawing.Color.White
        Me.cboProvIncidente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboProvIncidente.FormattingEnabled = True
        Me.cboProvIncidente.Location = New System.Drawing.Point(119, 147)
        Me.cboProvIncidente.Name = "cboProvIncidente"
        Me.cboProvIncidente.Size = New System.Drawing.Size(232, 23)
        Me.cboProvIncidente.TabIndex = 12
        '
        'LblTitolo3
        '
        Me.LblTitolo3.AutoSize = True
        Me.LblTitolo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblTitolo3.Location = New System.Drawing.Point(452, 199)
        Me.LblTitolo3.Name = "LblTitolo3"
        Me.LblTitolo3.Size = New System.Drawing.Size(244, 15)
        Me.LblTitolo3.TabIndex = 85
        Me.LblTitolo3.Text = "Inserisci i dati relativi al risarcimento"
        '
        'LblRagioneSociale
        '
        Me.LblRagioneSociale.AutoSize = True
        Me.LblRagioneSociale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRagioneSociale.Location = New System.Drawing.Point(7, 123)
        Me.LblRagioneSociale.Name = "LblRagioneSociale"
        Me.LblRagioneSociale.Size = New System.Drawing.Size(109, 16)
        Me.LblRagioneSociale.TabIndex = 75
        Me.LblRagioneSociale.Text = "Ragione Sociale"
        '
        'TxtRagioneSociale
        '
        Me.TxtRagioneSociale.BackColor = System.Drawing.Color.White
        Me.TxtRagioneSociale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtRagioneSociale.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtRagioneSociale.Location = New System.Drawing.Point(119, 120)
        Me.TxtRagioneSociale.MaxLength = 50
        Me.TxtRagioneSociale.Name = "TxtRagioneSociale"
        Me.TxtRagioneSociale.Size = New System.Drawing.Size(581, 21)
        Me.TxtRagioneSociale.TabIndex = 11
        '
        'LblVia
        '
        Me.LblVia.AutoSize = True
        Me.LblVia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVia.Location = New System.Drawing.Point(80, 179)
        Me.LblVia.Name = "LblVia"
        Me.LblVia.Size = New System.Drawing.Size(28, 16)
        Me.LblVia.TabIndex = 70
        Me.LblVia.Text = "Via"
        '
        'TxtVia
        '
        Me.TxtVia.Location = New System.Drawing.Point(119, 176)
        Me.TxtVia.MaxLength = 100
        Me.TxtVia.Name = "TxtVia"
        Me.TxtVia.Size = New System.Drawing.Size(283, 20)
        Me.TxtVia.TabIndex = 15
        '
        'LblNome
        '
        Me.LblNome.AutoSize = True
        Me.LblNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNome.Location = New System.Drawing.Point(381, 97)
        Me.LblNome.Name = "LblNome"
        Me.LblNome.Size = New System.Drawing.Size(45, 16)
        Me.LblNome.TabIndex = 69
        Me.LblNome.Text = "Nome"
        '
        'TxtNome
        '
        Me.TxtNome.BackColor = System.Drawing.Color.White
        Me.TxtNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtNome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNome.Location = New System.Drawing.Point(432, 92)
        Me.TxtNome.MaxLength = 50
        Me.TxtNome.Name = "TxtNome"
        Me.TxtNome.Size = New System.Drawing.Size(269, 21)
        Me.TxtNome.TabIndex = 10
        '
        'LblCognome
        '
        Me.LblCognome.AutoSize = True
        Me.LblCognome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCognome.Location = New System.Drawing.Point(46, 97)
        Me.LblCognome.Name = "LblCognome"
        Me.LblCognome.Size = New System.Drawing.Size(67, 16)
        Me.LblCognome.TabIndex = 67
        Me.LblCognome.Text = "Cognome"
        '
        'txtCognome
        '
        Me.txtCognome.BackColor = System.Drawing.Color.White
        Me.txtCognome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtCognome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCognome.Location = New System.Drawing.Point(120, 92)
        Me.txtCognome.MaxLength = 50
        Me.txtCognome.Name = "txtCognome"
        Me.txtCognome.Size = New System.Drawing.Size(214, 21)
        Me.txtCognome.TabIndex = 9
        '
        'LblIncAvvenuto
        '
        Me.LblIncAvvenuto.AutoSize = True
        Me.LblIncAvvenuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblIncAvvenuto.Location = New System.Drawing.Point(4, 8)
        Me.LblIncAvvenuto.Name = "LblIncAvvenuto"
        Me.LblIncAvvenuto.Size = New System.Drawing.Size(126, 15)
        Me.LblIncAvvenuto.TabIndex = 36
        Me.LblIncAvvenuto.Text = "Evento avvenuto in"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnCancella)
        Me.GroupBox4.Controls.Add(Me.btnSalva)
        Me.GroupBox4.Controls.Add(Me.btnAnnulla)
        Me.GroupBox4.Location = New System.Drawing.Point(2, 250)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(724, 42)
        Me.GroupBox4.TabIndex = 39
        Me.GroupBox4.TabStop = False
        '
        'btnCancella
        '
        Me.btnCancella.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnCancella.Image = My.Resources.Resources.cancel
        Me.btnCancella.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancella.Location = New System.Drawing.Point(345, 9)
        Me.btnCancella.Name = "btnCancella"
        Me.btnCancella.Size = New System.Drawing.Size(135, 26)
        Me.btnCancella.TabIndex = 20
        Me.btnCancella.Text = "CANCELLA"
        Me.btnCancella.UseVisualStyleBackColor = True
        '
        'btnSalva
        '
        Me.btnSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalva.Image = My.Resources.Resources.button_ok1
        Me.btnSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalva.Location = New System.Drawing.Point(486, 9)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(135, 26)
        Me.btnSalva.TabIndex = 21
        Me.btnSalva.Text = "SALVA"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.Location = New System.Drawing.Point(627, 8)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(88, 26)
        Me.btnAnnulla.TabIndex = 22
        Me.btnAnnulla.Text = "Indietro"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'FrmQuadroB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(737, 306)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GBContenitore)
        Me.Name = "FrmQuadroB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Domande di Invalidità Civile vi@ Internet - Quadro B - Incidente provocato da f" & _
            "atto illecito di terzi"
        Me.GBContenitore.ResumeLayout(False)
        Me.GBContenitore.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBContenitore As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents LblIncAvvenuto As System.Windows.Forms.Label
    Friend WithEvents LblVia As System.Windows.Forms.Label
    Friend WithEvents TxtVia As System.Windows.Forms.TextBox
    Friend WithEvents LblNome As System.Windows.Forms.Label
    Friend WithEvents TxtNome As System.Windows.Forms.TextBox
    Friend WithEvents LblCognome As System.Windows.Forms.Label
    Friend WithEvents txtCognome As System.Windows.Forms.TextBox
    Friend WithEvents LblRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents TxtRagioneSociale As System.Windows.Forms.TextBox
    Friend WithEvents LblTitolo3 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboCittaIncidente As System.Windows.Forms.ComboBox
    Friend WithEvents txtProvIncidente As System.Windows.Forms.TextBox
    Friend WithEvents cboProvIncidente As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCiv As System.Windows.Forms.TextBox
    Friend WithEvents CboCAPIncidente As System.Windows.Forms.ComboBox
    Friend WithEvents cboCapInfortunioB As System.Windows.Forms.ComboBox
    Friend WithEvents LblDataInfortunio As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtDataInfortunio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TxtLuogoInfortunioB As System.Windows.Forms.TextBox
    Friend WithEvents txtOraInfortunio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LblOre As System.Windows.Forms.Label
    Friend WithEvents txtNumCivIncidente As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cboComInfortunioB As System.Windows.Forms.ComboBox
    Friend WithEvents txtProvB As System.Windows.Forms.TextBox
    Friend WithEvents cboSuProB As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_IncRisarcimento As System.Windows.Forms.Button
    Friend WithEvents Btn_DescEvento As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancella As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
