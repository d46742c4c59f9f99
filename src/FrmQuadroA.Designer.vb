<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmQuadroA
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
        Me.LblIncAvvenuto = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.cboSuProA = New System.Windows.Forms.ComboBox
        Me.txtProvA = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.cboComInfortunioA = New System.Windows.Forms.ComboBox
        Me.LblDataInfortunio = New System.Windows.Forms.Label
        Me.txtDataInfortunio = New System.Windows.Forms.MaskedTextBox
        Me.LblOre = New System.Windows.Forms.Label
        Me.txtOraInfortunio = New System.Windows.Forms.MaskedTextBox
        Me.LblCausato = New System.Windows.Forms.Label
        Me.PnlCausato = New System.Windows.Forms.Panel
        Me.rdbVeicolo = New System.Windows.Forms.RadioButton
        Me.rdbNatante = New System.Windows.Forms.RadioButton
        Me.ChkIdentificato = New System.Windows.Forms.CheckBox
        Me.ChkAssicurato = New System.Windows.Forms.CheckBox
        Me.LblInfortunato = New System.Windows.Forms.Label
        Me.PnlInfortunato = New System.Windows.Forms.Panel
        Me.rdbConducente = New System.Windows.Forms.RadioButton
        Me.rdbTrasportato = New System.Windows.Forms.RadioButton
        Me.rdbPedone = New System.Windows.Forms.RadioButton
        Me.rdbAltro = New System.Windows.Forms.RadioButton
        Me.LblTipoMezzo = New System.Windows.Forms.Label
        Me.TxtTipoMezzo = New System.Windows.Forms.TextBox
        Me.LblTarga = New System.Windows.Forms.Label
        Me.TxtTarga = New System.Windows.Forms.TextBox
        Me.LblAssicurazione = New System.Windows.Forms.Label
        Me.LblCompagnia = New System.Windows.Forms.Label
        Me.TxtCompagnia = New System.Windows.Forms.TextBox
        Me.LblAgenzia = New System.Windows.Forms.Label
        Me.TxtAgenzia = New System.Windows.Forms.TextBox
        Me.LblViaAss = New System.Windows.Forms.Label
        Me.TxtViaAss = New System.Windows.Forms.TextBox
        Me.LblPolizza = New System.Windows.Forms.Label
        Me.TxtPolizza = New System.Windows.Forms.TextBox
        Me.LblScadenza = New System.Windows.Forms.Label
        Me.txtScadenzaPolizza = New System.Windows.Forms.MaskedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Btn_Conducente = New System.Windows.Forms.Button
        Me.Btn_Infortunato = New System.Windows.Forms.Button
        Me.Btn_DescEvento = New System.Windows.Forms.Button
        Me.Btn_IncRisarcimento = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnCancella = New System.Windows.Forms.Button
        Me.btnSalva = New System.Windows.Forms.Button
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.GBContenitore.SuspendLayout()
        Me.PnlCausato.SuspendLayout()
        Me.PnlInfortunato.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GBContenitore
        '
        Me.GBContenitore.Controls.Add(Me.LblIncAvvenuto)
        Me.GBContenitore.Controls.Add(Me.Label26)
        Me.GBContenitore.Controls.Add(Me.cboSuProA)
        Me.GBContenitore.Controls.Add(Me.txtProvA)
        Me.GBContenitore.Controls.Add(Me.Label27)
        Me.GBContenitore.Controls.Add(Me.cboComInfortunioA)
        Me.GBContenitore.Controls.Add(Me.LblDataInfortunio)
        Me.GBContenitore.Controls.Add(Me.txtDataInfortunio)
        Me.GBContenitore.Controls.Add(Me.LblOre)
        Me.GBContenitore.Controls.Add(Me.txtOraInfortunio)
        Me.GBContenitore.Controls.Add(Me.LblCausato)
        Me.GBContenitore.Controls.Add(Me.PnlCausato)
        Me.GBContenitore.Controls.Add(Me.ChkIdentificato)
        Me.GBContenitore.Controls.Add(Me.ChkAssicurato)
        Me.GBContenitore.Controls.Add(Me.LblInfortunato)
        Me.GBContenitore.Controls.Add(Me.PnlInfortunato)
        Me.GBContenitore.Controls.Add(Me.LblTipoMezzo)
        Me.GBContenitore.Controls.Add(Me.TxtTipoMezzo)
        Me.GBContenitore.Controls.Add(Me.LblTarga)
        Me.GBContenitore.Controls.Add(Me.TxtTarga)
        Me.GBContenitore.Controls.Add(Me.LblAssicurazione)
        Me.GBContenitore.Controls.Add(Me.LblCompagnia)
        Me.GBContenitore.Controls.Add(Me.TxtCompagnia)
        Me.GBContenitore.Controls.Add(Me.LblAgenzia)
        Me.GBContenitore.Controls.Add(Me.TxtAgenzia)
        Me.GBContenitore.Controls.Add(Me.LblViaAss)
        Me.GBContenitore.Controls.Add(Me.TxtViaAss)
        Me.GBContenitore.Controls.Add(Me.LblPolizza)
        Me.GBContenitore.Controls.Add(Me.TxtPolizza)
        Me.GBContenitore.Controls.Add(Me.LblScadenza)
        Me.GBContenitore.Controls.Add(Me.txtScadenzaPolizza)
        Me.GBContenitore.Controls.Add(Me.Label2)
        Me.GBContenitore.Controls.Add(Me.Btn_Conducente)
        Me.GBContenitore.Controls.Add(Me.Btn_Infortunato)
        Me.GBContenitore.Controls.Add(Me.Btn_DescEvento)
        Me.GBContenitore.Controls.Add(Me.Btn_IncRisarcimento)
        Me.GBContenitore.Location = New System.Drawing.Point(2, 4)
        Me.GBContenitore.Name = "GBContenitore"
        Me.GBContenitore.Size = New System.Drawing.Size(724, 300)
        Me.GBContenitore.TabIndex = 0
        Me.GBContenitore.TabStop = False
        '
        'LblIncAvvenuto
        '
        Me.LblIncAvvenuto.AutoSize = True
        Me.LblIncAvvenuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblIncAvvenuto.Location = New System.Drawing.Point(4, 8)
        Me.LblIncAvvenuto.Name = "LblIncAvvenuto"
        Me.LblIncAvvenuto.Size = New System.Drawing.Size(126, 15)
        Me.LblIncAvvenuto.TabIndex = 1
        Me.LblIncAvvenuto.Text = "Evento avvenuto in"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(80, 31)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(36, 16)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Prov"
        '
        'cboSuProA
        '
        Me.cboSuProA.BackColor = System.Drawing.Color.White
        Me.cboSuProA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboSuProA.FormattingEnabled = True
        Me.cboSuProA.Location = New System.Drawing.Point(119, 27)
        Me.cboSuProA.Name = "cboSuProA"
        Me.cboSuProA.Size = New System.Drawing.Size(214, 23)
        Me.cboSuProA.TabIndex = 3
        '
        'txtProvA
        '
        Me.txtProvA.BackColor = System.Drawing.Color.White
        Me.txtProvA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtProvA.Enabled = False
        Me.txtProvA.MaxLength = 2
        Me.txtProvA.Location = New System.Drawing.Point(350, 28)
        Me.txtProvA.Name = "txtProvA"
        Me.txtProvA.Size = New System.Drawing.Size(47, 21)
        Me.txtProvA.TabIndex = 4
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(400, 31)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(34, 16)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "Città"
        '
        'cboComInfortunioA
        '
        Me.cboComInfortunioA.BackColor = System.Drawing.Color.White
        Me.cboComInfortunioA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboComInfortunioA.FormattingEnabled = True
        Me.cboComInfortunioA.Location = New System.Drawing.Point(432, 26)
        Me.cboComInfortunioA.Name = "cboComInfortunioA"
        Me.cboComInfortunioA.Size = New System.Drawing.Size(268, 23)
        Me.cboComInfortunioA.TabIndex = 6
        '
        'LblDataInfortunio
        '
        Me.LblDataInfortunio.AutoSize = True
        Me.LblDataInfortunio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDataInfortunio.Location = New System.Drawing.Point(80, 59)
        Me.LblDataInfortunio.Name = "LblDataInfortunio"
        Me.LblDataInfortunio.Size = New System.Drawing.Size(14, 16)
        Me.LblDataInfortunio.TabIndex = 7
        Me.LblDataInfortunio.Text = "il"
        '
        'txtDataInfortunio
        '
        Me.txtDataInfortunio.BackColor = System.Drawing.Color.White
        Me.txtDataInfortunio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtDataInfortunio.Mask = "00/00/0000"
        Me.txtDataInfortunio.ValidatingType = GetType(Date)
        Me.txtDataInfortunio.Location = New System.Drawing.Point(119, 56)
        Me.txtDataInfortunio.Name = "txtDataInfortunio"
        Me.txtDataInfortunio.Size = New System.Drawing.Size(72, 21)
        Me.txtDataInfortunio.TabIndex = 8
        '
        'LblOre
        '
        Me.LblOre.AutoSize = True
        Me.LblOre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOre.Location = New System.Drawing.Point(200, 59)
        Me.LblOre.Name = "LblOre"
        Me.LblOre.Size = New System.Drawing.Size(30, 16)
        Me.LblOre.TabIndex = 9
        Me.LblOre.Text = "Ore"
        '
        'txtOraInfortunio
        '
        Me.txtOraInfortunio.BackColor = System.Drawing.Color.White
        Me.txtOraInfortunio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtOraInfortunio.Mask = "00:00"
        Me.txtOraInfortunio.ValidatingType = GetType(Date)
        Me.txtOraInfortunio.Location = New System.Drawing.Point(235, 56)
        Me.txtOraInfortunio.Name = "txtOraInfortunio"
        Me.txtOraInfortunio.Size = New System.Drawing.Size(44, 21)
        Me.txtOraInfortunio.TabIndex = 10
        '
        'LblCausato
        '
        Me.LblCausato.AutoSize = True
        Me.LblCausato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblCausato.Location = New System.Drawing.Point(4, 89)
        Me.LblCausato.Name = "LblCausato"
        Me.LblCausato.Size = New System.Drawing.Size(80, 15)
        Me.LblCausato.TabIndex = 11
        Me.LblCausato.Text = "Causato da"
        '
        'PnlCausato
        '
        Me.PnlCausato.Controls.Add(Me.rdbVeicolo)
        Me.PnlCausato.Controls.Add(Me.rdbNatante)
        Me.PnlCausato.Location = New System.Drawing.Point(116, 84)
        Me.PnlCausato.Name = "PnlCausato"
        Me.PnlCausato.Size = New System.Drawing.Size(280, 24)
        Me.PnlCausato.TabIndex = 12
        '
        'rdbVeicolo
        '
        Me.rdbVeicolo.AutoSize = True
        Me.rdbVeicolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.rdbVeicolo.Location = New System.Drawing.Point(3, 3)
        Me.rdbVeicolo.Name = "rdbVeicolo"
        Me.rdbVeicolo.Size = New System.Drawing.Size(64, 19)
        Me.rdbVeicolo.TabIndex = 13
        Me.rdbVeicolo.Text = "Veicolo"
        Me.rdbVeicolo.UseVisualStyleBackColor = True
        '
        'rdbNatante
        '
        Me.rdbNatante.AutoSize = True
        Me.rdbNatante.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.rdbNatante.Location = New System.Drawing.Point(104, 3)
        Me.rdbNatante.Name = "rdbNatante"
        Me.rdbNatante.Size = New System.Drawing.Size(120, 19)
        Me.rdbNatante.TabIndex = 14
        Me.rdbNatante.Text = "Natante a motore"
        Me.rdbNatante.UseVisualStyleBackColor = True
        '
        'ChkIdentificato
        '
        Me.ChkIdentificato.AutoSize = True
        Me.ChkIdentificato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ChkIdentificato.Location = New System.Drawing.Point(432, 87)
        Me.ChkIdentificato.Name = "ChkIdentificato"
        Me.ChkIdentificato.Size = New System.Drawing.Size(130, 19)
        Me.ChkIdentificato.TabIndex = 15
        Me.ChkIdentificato.Text = "Mezzo identificato"
        Me.ChkIdentificato.UseVisualStyleBackColor = True
        '
        'ChkAssicurato
        '
        Me.ChkAssicurato.AutoSize = True
        Me.ChkAssicurato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ChkAssicurato.Location = New System.Drawing.Point(580, 87)
        Me.ChkAssicurato.Name = "ChkAssicurato"
        Me.ChkAssicurato.Size = New System.Drawing.Size(125, 19)
        Me.ChkAssicurato.TabIndex = 16
        Me.ChkAssicurato.Text = "Mezzo assicurato"
        Me.ChkAssicurato.UseVisualStyleBackColor = True
        '
        'LblInfortunato
        '
        Me.LblInfortunato.AutoSize = True
        Me.LblInfortunato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblInfortunato.Location = New System.Drawing.Point(4, 117)
        Me.LblInfortunato.Name = "LblInfortunato"
        Me.LblInfortunato.Size = New System.Drawing.Size(110, 15)
        Me.LblInfortunato.TabIndex = 17
        Me.LblInfortunato.Text = "L'infortunato era"
        '
        'PnlInfortunato
        '
        Me.PnlInfortunato.Controls.Add(Me.rdbConducente)
        Me.PnlInfortunato.Controls.Add(Me.rdbTrasportato)
        Me.PnlInfortunato.Controls.Add(Me.rdbPedone)
        Me.PnlInfortunato.Controls.Add(Me.rdbAltro)
        Me.PnlInfortunato.Location = New System.Drawing.Point(116, 112)
        Me.PnlInfortunato.Name = "PnlInfortunato"
        Me.PnlInfortunato.Size = New System.Drawing.Size(590, 24)
        Me.PnlInfortunato.TabIndex = 18
        '
        'rdbConducente
        '
        Me.rdbConducente.AutoSize = True
        Me.rdbConducente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.rdbConducente.Location = New System.Drawing.Point(3, 3)
        Me.rdbConducente.Name = "rdbConducente"
        Me.rdbConducente.Size = New System.Drawing.Size(86, 19)
        Me.rdbConducente.TabIndex = 19
        Me.rdbConducente.Text = "Conducente"
        Me.rdbConducente.UseVisualStyleBackColor = True
        '
        'rdbTrasportato
        '
        Me.rdbTrasportato.AutoSize = True
        Me.rdbTrasportato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.rdbTrasportato.Location = New System.Drawing.Point(104, 3)
        Me.rdbTrasportato.Name = "rdbTrasportato"
        Me.rdbTrasportato.Size = New System.Drawing.Size(90, 19)
        Me.rdbTrasportato.TabIndex = 20
        Me.rdbTrasportato.Text = "Trasportato"
        Me.rdbTrasportato.UseVisualStyleBackColor = True
        '
        'rdbPedone
        '
        Me.rdbPedone.AutoSize = True
        Me.rdbPedone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.rdbPedone.Location = New System.Drawing.Point(316, 3)
        Me.rdbPedone.Name = "rdbPedone"
        Me.rdbPedone.Size = New System.Drawing.Size(65, 19)
        Me.rdbPedone.TabIndex = 21
        Me.rdbPedone.Text = "Pedone"
        Me.rdbPedone.UseVisualStyleBackColor = True
        '
        'rdbAltro
        '
        Me.rdbAltro.AutoSize = True
        Me.rdbAltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.rdbAltro.Location = New System.Drawing.Point(420, 3)
        Me.rdbAltro.Name = "rdbAltro"
        Me.rdbAltro.Size = New System.Drawing.Size(90, 19)
        Me.rdbAltro.TabIndex = 22
        Me.rdbAltro.Text = "Altro mezzo"
        Me.rdbAltro.UseVisualStyleBackColor = True
        '
        'LblTipoMezzo
        '
        Me.LblTipoMezzo.AutoSize = True
        Me.LblTipoMezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTipoMezzo.Location = New System.Drawing.Point(37, 145)
        Me.LblTipoMezzo.Name = "LblTipoMezzo"
        Me.LblTipoMezzo.Size = New System.Drawing.Size(79, 16)
        Me.LblTipoMezzo.TabIndex = 23
        Me.LblTipoMezzo.Text = "Tipo mezzo"
        '
        'TxtTipoMezzo
        '
        Me.TxtTipoMezzo.BackColor = System.Drawing.Color.White
        Me.TxtTipoMezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtTipoMezzo.MaxLength = 50
        Me.TxtTipoMezzo.Location = New System.Drawing.Point(119, 142)
        Me.TxtTipoMezzo.Name = "TxtTipoMezzo"
        Me.TxtTipoMezzo.Size = New System.Drawing.Size(214, 21)
        Me.TxtTipoMezzo.TabIndex = 24
        '
        'LblTarga
        '
        Me.LblTarga.AutoSize = True
        Me.LblTarga.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTarga.Location = New System.Drawing.Point(384, 145)
        Me.LblTarga.Name = "LblTarga"
        Me.LblTarga.Size = New System.Drawing.Size(44, 16)
        Me.LblTarga.TabIndex = 25
        Me.LblTarga.Text = "Targa"
        '
        'TxtTarga
        '
        Me.TxtTarga.BackColor = System.Drawing.Color.White
        Me.TxtTarga.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtTarga.MaxLength = 20
        Me.TxtTarga.Location = New System.Drawing.Point(432, 142)
        Me.TxtTarga.Name = "TxtTarga"
        Me.TxtTarga.Size = New System.Drawing.Size(120, 21)
        Me.TxtTarga.TabIndex = 26
        '
        'LblAssicurazione
        '
        Me.LblAssicurazione.AutoSize = True
        Me.LblAssicurazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblAssicurazione.Location = New System.Drawing.Point(4, 172)
        Me.LblAssicurazione.Name = "LblAssicurazione"
        Me.LblAssicurazione.Size = New System.Drawing.Size(300, 15)
        Me.LblAssicurazione.TabIndex = 27
        Me.LblAssicurazione.Text = "Assicurazione del mezzo dell'infortunato"
        '
        'LblCompagnia
        '
        Me.LblCompagnia.AutoSize = True
        Me.LblCompagnia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCompagnia.Location = New System.Drawing.Point(41, 195)
        Me.LblCompagnia.Name = "LblCompagnia"
        Me.LblCompagnia.Size = New System.Drawing.Size(75, 16)
        Me.LblCompagnia.TabIndex = 28
        Me.LblCompagnia.Text = "Compagnia"
        '
        'TxtCompagnia
        '
        Me.TxtCompagnia.BackColor = System.Drawing.Color.White
        Me.TxtCompagnia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtCompagnia.MaxLength = 50
        Me.TxtCompagnia.Location = New System.Drawing.Point(119, 192)
        Me.TxtCompagnia.Name = "TxtCompagnia"
        Me.TxtCompagnia.Size = New System.Drawing.Size(214, 21)
        Me.TxtCompagnia.TabIndex = 29
        '
        'LblAgenzia
        '
        Me.LblAgenzia.AutoSize = True
        Me.LblAgenzia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAgenzia.Location = New System.Drawing.Point(372, 195)
        Me.LblAgenzia.Name = "LblAgenzia"
        Me.LblAgenzia.Size = New System.Drawing.Size(57, 16)
        Me.LblAgenzia.TabIndex = 30
        Me.LblAgenzia.Text = "Agenzia"
        '
        'TxtAgenzia
        '
        Me.TxtAgenzia.BackColor = System.Drawing.Color.White
        Me.TxtAgenzia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtAgenzia.MaxLength = 50
        Me.TxtAgenzia.Location = New System.Drawing.Point(432, 192)
        Me.TxtAgenzia.Name = "TxtAgenzia"
        Me.TxtAgenzia.Size = New System.Drawing.Size(268, 21)
        Me.TxtAgenzia.TabIndex = 31
        '
        'LblViaAss
        '
        Me.LblViaAss.AutoSize = True
        Me.LblViaAss.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblViaAss.Location = New System.Drawing.Point(88, 223)
        Me.LblViaAss.Name = "LblViaAss"
        Me.LblViaAss.Size = New System.Drawing.Size(28, 16)
        Me.LblViaAss.TabIndex = 32
        Me.LblViaAss.Text = "Via"
        '
        'TxtViaAss
        '
        Me.TxtViaAss.BackColor = System.Drawing.Color.White
        Me.TxtViaAss.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtViaAss.MaxLength = 100
        Me.TxtViaAss.Location = New System.Drawing.Point(119, 220)
        Me.TxtViaAss.Name = "TxtViaAss"
        Me.TxtViaAss.Size = New System.Drawing.Size(214, 21)
        Me.TxtViaAss.TabIndex = 33
        '
        'LblPolizza
        '
        Me.LblPolizza.AutoSize = True
        Me.LblPolizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPolizza.Location = New System.Drawing.Point(372, 223)
        Me.LblPolizza.Name = "LblPolizza"
        Me.LblPolizza.Size = New System.Drawing.Size(54, 16)
        Me.LblPolizza.TabIndex = 34
        Me.LblPolizza.Text = "Polizza"
        '
        'TxtPolizza
        '
        Me.TxtPolizza.BackColor = System.Drawing.Color.White
        Me.TxtPolizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtPolizza.MaxLength = 30
        Me.TxtPolizza.Location = New System.Drawing.Point(432, 220)
        Me.TxtPolizza.Name = "TxtPolizza"
        Me.TxtPolizza.Size = New System.Drawing.Size(120, 21)
        Me.TxtPolizza.TabIndex = 35
        '
        'LblScadenza
        '
        Me.LblScadenza.AutoSize = True
        Me.LblScadenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblScadenza.Location = New System.Drawing.Point(560, 223)
        Me.LblScadenza.Name = "LblScadenza"
        Me.LblScadenza.Size = New System.Drawing.Size(56, 16)
        Me.LblScadenza.TabIndex = 36
        Me.LblScadenza.Text = "Scad."
        '
        'txtScadenzaPolizza
        '
        Me.txtScadenzaPolizza.BackColor = System.Drawing.Color.White
        Me.txtScadenzaPolizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtScadenzaPolizza.Mask = "00/00/0000"
        Me.txtScadenzaPolizza.ValidatingType = GetType(Date)
        Me.txtScadenzaPolizza.Location = New System.Drawing.Point(620, 220)
        Me.txtScadenzaPolizza.Name = "txtScadenzaPolizza"
        Me.txtScadenzaPolizza.Size = New System.Drawing.Size(80, 21)
        Me.txtScadenzaPolizza.TabIndex = 37
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(4, 252)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(210, 15)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Inserisci i dati relativi all'evento"
        '
        'Btn_Conducente
        '
        Me.Btn_Conducente.Enabled = False
        Me.Btn_Conducente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Conducente.Location = New System.Drawing.Point(7, 270)
        Me.Btn_Conducente.Name = "Btn_Conducente"
        Me.Btn_Conducente.Size = New System.Drawing.Size(170, 23)
        Me.Btn_Conducente.TabIndex = 39
        Me.Btn_Conducente.Text = "Conducente responsabile"
        Me.Btn_Conducente.UseVisualStyleBackColor = True
        '
        'Btn_Infortunato
        '
        Me.Btn_Infortunato.Enabled = False
        Me.Btn_Infortunato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Infortunato.Location = New System.Drawing.Point(183, 270)
        Me.Btn_Infortunato.Name = "Btn_Infortunato"
        Me.Btn_Infortunato.Size = New System.Drawing.Size(170, 23)
        Me.Btn_Infortunato.TabIndex = 40
        Me.Btn_Infortunato.Text = "Conducente del trasportato"
        Me.Btn_Infortunato.UseVisualStyleBackColor = True
        '
        'Btn_DescEvento
        '
        Me.Btn_DescEvento.Enabled = False
        Me.Btn_DescEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_DescEvento.Location = New System.Drawing.Point(359, 270)
        Me.Btn_DescEvento.Name = "Btn_DescEvento"
        Me.Btn_DescEvento.Size = New System.Drawing.Size(170, 23)
        Me.Btn_DescEvento.TabIndex = 41
        Me.Btn_DescEvento.Text = "Descrizione evento"
        Me.Btn_DescEvento.UseVisualStyleBackColor = True
        '
        'Btn_IncRisarcimento
        '
        Me.Btn_IncRisarcimento.Enabled = False
        Me.Btn_IncRisarcimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_IncRisarcimento.Location = New System.Drawing.Point(535, 270)
        Me.Btn_IncRisarcimento.Name = "Btn_IncRisarcimento"
        Me.Btn_IncRisarcimento.Size = New System.Drawing.Size(180, 23)
        Me.Btn_IncRisarcimento.TabIndex = 42
        Me.Btn_IncRisarcimento.Text = "Incaricato al risarcimento"
        Me.Btn_IncRisarcimento.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnCancella)
        Me.GroupBox4.Controls.Add(Me.btnSalva)
        Me.GroupBox4.Controls.Add(Me.btnAnnulla)
        Me.GroupBox4.Location = New System.Drawing.Point(2, 306)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(724, 42)
        Me.GroupBox4.TabIndex = 60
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
        Me.btnCancella.TabIndex = 61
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
        Me.btnSalva.TabIndex = 62
        Me.btnSalva.Text = "SALVA"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.Location = New System.Drawing.Point(627, 8)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(88, 26)
        Me.btnAnnulla.TabIndex = 63
        Me.btnAnnulla.Text = "Indietro"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'FrmQuadroA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(737, 356)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GBContenitore)
        Me.Name = "FrmQuadroA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Domande di Invalidità Civile vi@ Internet - Quadro A - Incidente stradale o provocato da n" & _
            "atante a motore"
        Me.GBContenitore.ResumeLayout(False)
        Me.GBContenitore.PerformLayout()
        Me.PnlCausato.ResumeLayout(False)
        Me.PnlCausato.PerformLayout()
        Me.PnlInfortunato.ResumeLayout(False)
        Me.PnlInfortunato.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBContenitore As System.Windows.Forms.GroupBox
    Friend WithEvents LblIncAvvenuto As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cboSuProA As System.Windows.Forms.ComboBox
    Friend WithEvents txtProvA As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cboComInfortunioA As System.Windows.Forms.ComboBox
    Friend WithEvents LblDataInfortunio As System.Windows.Forms.Label
    Friend WithEvents txtDataInfortunio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LblOre As System.Windows.Forms.Label
    Friend WithEvents txtOraInfortunio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LblCausato As System.Windows.Forms.Label
    Friend WithEvents PnlCausato As System.Windows.Forms.Panel
    Friend WithEvents rdbVeicolo As System.Windows.Forms.RadioButton
    Friend WithEvents rdbNatante As System.Windows.Forms.RadioButton
    Friend WithEvents ChkIdentificato As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAssicurato As System.Windows.Forms.CheckBox
    Friend WithEvents LblInfortunato As System.Windows.Forms.Label
    Friend WithEvents PnlInfortunato As System.Windows.Forms.Panel
    Friend WithEvents rdbConducente As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTrasportato As System.Windows.Forms.RadioButton
    Friend WithEvents rdbPedone As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAltro As System.Windows.Forms.RadioButton
    Friend WithEvents LblTipoMezzo As System.Windows.Forms.Label
    Friend WithEvents TxtTipoMezzo As System.Windows.Forms.TextBox
    Friend WithEvents LblTarga As System.Windows.Forms.Label
    Friend WithEvents TxtTarga As System.Windows.Forms.TextBox
    Friend WithEvents LblAssicurazione As System.Windows.Forms.Label
    Friend WithEvents LblCompagnia As System.Windows.Forms.Label
    Friend WithEvents TxtCompagnia As System.Windows.Forms.TextBox
    Friend WithEvents LblAgenzia As System.Windows.Forms.Label
    Friend WithEvents TxtAgenzia As System.Windows.Forms.TextBox
    Friend WithEvents LblViaAss As System.Windows.Forms.Label
    Friend WithEvents TxtViaAss As System.Windows.Forms.TextBox
    Friend WithEvents LblPolizza As System.Windows.Forms.Label
    Friend WithEvents TxtPolizza As System.Windows.Forms.TextBox
    Friend WithEvents LblScadenza As System.Windows.Forms.Label
    Friend WithEvents txtScadenzaPolizza As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Btn_Conducente As System.Windows.Forms.Button
    Friend WithEvents Btn_Infortunato As System.Windows.Forms.Button
    Friend WithEvents Btn_DescEvento As System.Windows.Forms.Button
    Friend WithEvents Btn_IncRisarcimento As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancella As System.Windows.Forms.Button
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
End Class
