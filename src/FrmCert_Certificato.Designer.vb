<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCert_Certificato
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnFine = New System.Windows.Forms.Button
        Me.btnPrev = New System.Windows.Forms.Button
        Me.fdgFileXML = New System.Windows.Forms.FolderBrowserDialog
        Me.gbxCertifica = New System.Windows.Forms.GroupBox
        Me.lnkElencoANFFAS = New System.Windows.Forms.LinkLabel
        Me.rbAnffasNO = New System.Windows.Forms.RadioButton
        Me.rbAnffasSI = New System.Windows.Forms.RadioButton
        Me.RichTextBox7 = New System.Windows.Forms.RichTextBox
        Me.PanelDeambulazione = New System.Windows.Forms.Panel
        Me.RdbDeambulazionePossibilitata = New System.Windows.Forms.RadioButton
        Me.RdbDeambulazioneImpossibilita = New System.Windows.Forms.RadioButton
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.PanelAssistenza = New System.Windows.Forms.Panel
        Me.RdbAssistenzaNo = New System.Windows.Forms.RadioButton
        Me.RdbAssistenzaSi = New System.Windows.Forms.RadioButton
        Me.RichTextBox5 = New System.Windows.Forms.RichTextBox
        Me.RichTextBox4 = New System.Windows.Forms.RichTextBox
        Me.chkControindicazioni = New System.Windows.Forms.CheckBox
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox
        Me.txt = New System.Windows.Forms.RichTextBox
        Me.chkGravita = New System.Windows.Forms.CheckBox
        Me.chkNeoplastica = New System.Windows.Forms.CheckBox
        Me.gbxTipodom = New System.Windows.Forms.GroupBox
        Me.ChkDisabile = New System.Windows.Forms.CheckBox
        Me.chkSordoCecita = New System.Windows.Forms.CheckBox
        Me.chkHandicap = New System.Windows.Forms.CheckBox
        Me.chkSordo = New System.Windows.Forms.CheckBox
        Me.chkCieco = New System.Windows.Forms.CheckBox
        Me.chkInvCiv = New System.Windows.Forms.CheckBox
        Me.gbxASL = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboProv = New System.Windows.Forms.ComboBox
        Me.cboAsl = New System.Windows.Forms.ComboBox
        Me.gbxText = New System.Windows.Forms.GroupBox
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.gbxICD9 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtICD9_2 = New System.Windows.Forms.TextBox
        Me.btnICD9_2 = New System.Windows.Forms.Button
        Me.txtICD9_5 = New System.Windows.Forms.TextBox
        Me.btnICD9_5 = New System.Windows.Forms.Button
        Me.txtICD9_4 = New System.Windows.Forms.TextBox
        Me.btnICD9_4 = New System.Windows.Forms.Button
        Me.txtICD9_3 = New System.Windows.Forms.TextBox
        Me.btnICD9_3 = New System.Windows.Forms.Button
        Me.txtICD9_1 = New System.Windows.Forms.TextBox
        Me.btnICD9_1 = New System.Windows.Forms.Button
        Me.mskData = New System.Windows.Forms.MaskedTextBox
        Me.txtLuogo = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtTerapia = New System.Windows.Forms.RichTextBox
        Me.txtAltro = New System.Windows.Forms.RichTextBox
        Me.txtObiettivita = New System.Windows.Forms.RichTextBox
        Me.txtAnamnesi = New System.Windows.Forms.RichTextBox
        Me.gbxSpec = New System.Windows.Forms.GroupBox
        Me.cboSpec = New System.Windows.Forms.ComboBox
        Me.gbxGiustificativo = New System.Windows.Forms.GroupBox
        Me.chkGiustificativo = New System.Windows.Forms.CheckBox
        Me.RichTextBox10 = New System.Windows.Forms.RichTextBox
        Me.chkIllecito = New System.Windows.Forms.CheckBox
        Me.RichTextBox6 = New System.Windows.Forms.RichTextBox
        Me.RichTextBox8 = New System.Windows.Forms.RichTextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.gbxPatologia = New System.Windows.Forms.GroupBox
        Me.txtCodicePatologiaPsichiatrica = New System.Windows.Forms.TextBox
        Me.btnCodicePatologiaPsichiatrica = New System.Windows.Forms.Button
        Me.txtDiagnosi = New System.Windows.Forms.RichTextBox
        Me.gbxCertifica.SuspendLayout()
        Me.PanelDeambulazione.SuspendLayout()
        Me.PanelAssistenza.SuspendLayout()
        Me.gbxTipodom.SuspendLayout()
        Me.gbxASL.SuspendLayout()
        Me.gbxText.SuspendLayout()
        Me.gbxICD9.SuspendLayout()
        Me.gbxSpec.SuspendLayout()
        Me.gbxGiustificativo.SuspendLayout()
        Me.gbxPatologia.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(11, 618)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(718, 42)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        '
        'btnFine
        '
        Me.btnFine.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFine.Location = New System.Drawing.Point(624, 626)
        Me.btnFine.Name = "btnFine"
        Me.btnFine.Size = New System.Drawing.Size(88, 26)
        Me.btnFine.TabIndex = 24
        Me.btnFine.Text = "Fine"
        Me.btnFine.UseVisualStyleBackColor = True
        '
        'btnPrev
        '
        Me.btnPrev.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrev.Location = New System.Drawing.Point(534, 626)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(88, 26)
        Me.btnPrev.TabIndex = 25
        Me.btnPrev.Text = "Indietro"
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'fdgFileXML
        '
        Me.fdgFileXML.Description = "Seleziona la cartella di destinazione per il file"
        '
        'gbxCertifica
        '
        Me.gbxCertifica.Controls.Add(Me.lnkElencoANFFAS)
        Me.gbxCertifica.Controls.Add(Me.rbAnffasNO)
        Me.gbxCertifica.Controls.Add(Me.rbAnffasSI)
        Me.gbxCertifica.Controls.Add(Me.RichTextBox7)
        Me.gbxCertifica.Controls.Add(Me.PanelDeambulazione)
        Me.gbxCertifica.Controls.Add(Me.PanelAssistenza)
        Me.gbxCertifica.Controls.Add(Me.RichTextBox4)
        Me.gbxCertifica.Controls.Add(Me.chkControindicazioni)
        Me.gbxCertifica.Controls.Add(Me.RichTextBox3)
        Me.gbxCertifica.Controls.Add(Me.txt)
        Me.gbxCertifica.Controls.Add(Me.chkGravita)
        Me.gbxCertifica.Controls.Add(Me.chkNeoplastica)
        Me.gbxCertifica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxCertifica.Location = New System.Drawing.Point(384, 313)
        Me.gbxCertifica.Margin = New System.Windows.Forms.Padding(0)
        Me.gbxCertifica.Name = "gbxCertifica"
        Me.gbxCertifica.Size = New System.Drawing.Size(335, 265)
        Me.gbxCertifica.TabIndex = 66
        Me.gbxCertifica.TabStop = False
        Me.gbxCertifica.Text = "Si certifica che la persona è:"
        '
        'lnkElencoANFFAS
        '
        Me.lnkElencoANFFAS.AutoSize = True
        Me.lnkElencoANFFAS.Location = New System.Drawing.Point(24, 245)
        Me.lnkElencoANFFAS.Name = "lnkElencoANFFAS"
        Me.lnkElencoANFFAS.Size = New System.Drawing.Size(291, 13)
        Me.lnkElencoANFFAS.TabIndex = 80
        Me.lnkElencoANFFAS.TabStop = True
        Me.lnkElencoANFFAS.Text = "Consulta elenco patologie di competenza ANFFAS"
        '
        'rbAnffasNO
        '
        Me.rbAnffasNO.AutoSize = True
        Me.rbAnffasNO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rbAnffasNO.Location = New System.Drawing.Point(286, 216)
        Me.rbAnffasNO.Name = "rbAnffasNO"
        Me.rbAnffasNO.Size = New System.Drawing.Size(39, 17)
        Me.rbAnffasNO.TabIndex = 72
        Me.rbAnffasNO.TabStop = True
        Me.rbAnffasNO.Text = "No"
        Me.rbAnffasNO.UseVisualStyleBackColor = True
        '
        'rbAnffasSI
        '
        Me.rbAnffasSI.AutoSize = True
        Me.rbAnffasSI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.rbAnffasSI.Location = New System.Drawing.Point(247, 216)
        Me.rbAnffasSI.Name = "rbAnffasSI"
        Me.rbAnffasSI.Size = New System.Drawing.Size(34, 17)
        Me.rbAnffasSI.TabIndex = 71
        Me.rbAnffasSI.TabStop = True
        Me.rbAnffasSI.Text = "Si"
        Me.rbAnffasSI.UseVisualStyleBackColor = True
        '
        'RichTextBox7
        '
        Me.RichTextBox7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox7.Location = New System.Drawing.Point(28, 218)
        Me.RichTextBox7.Name = "RichTextBox7"
        Me.RichTextBox7.ReadOnly = True
        Me.RichTextBox7.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox7.Size = New System.Drawing.Size(290, 24)
        Me.RichTextBox7.TabIndex = 70
        Me.RichTextBox7.Text = "Affetta da patologia di competenza ANFFAS"
        '
        'PanelDeambulazione
        '
        Me.PanelDeambulazione.Controls.Add(Me.RdbDeambulazionePossibilitata)
        Me.PanelDeambulazione.Controls.Add(Me.RdbDeambulazioneImpossibilita)
        Me.PanelDeambulazione.Controls.Add(Me.RichTextBox1)
        Me.PanelDeambulazione.Location = New System.Drawing.Point(6, 18)
        Me.PanelDeambulazione.Name = "PanelDeambulazione"
        Me.PanelDeambulazione.Size = New System.Drawing.Size(318, 45)
        Me.PanelDeambulazione.TabIndex = 69
        '
        'RdbDeambulazionePossibilitata
        '
        Me.RdbDeambulazionePossibilitata.AutoSize = True
        Me.RdbDeambulazionePossibilitata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RdbDeambulazionePossibilitata.Location = New System.Drawing.Point(274, 20)
        Me.RdbDeambulazionePossibilitata.Name = "RdbDeambulazionePossibilitata"
        Me.RdbDeambulazionePossibilitata.Size = New System.Drawing.Size(39, 17)
        Me.RdbDeambulazionePossibilitata.TabIndex = 69
        Me.RdbDeambulazionePossibilitata.TabStop = True
        Me.RdbDeambulazionePossibilitata.Text = "No"
        Me.RdbDeambulazionePossibilitata.UseVisualStyleBackColor = True
        '
        'RdbDeambulazioneImpossibilita
        '
        Me.RdbDeambulazioneImpossibilita.AutoSize = True
        Me.RdbDeambulazioneImpossibilita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RdbDeambulazioneImpossibilita.Location = New System.Drawing.Point(234, 20)
        Me.RdbDeambulazioneImpossibilita.Name = "RdbDeambulazioneImpossibilita"
        Me.RdbDeambulazioneImpossibilita.Size = New System.Drawing.Size(34, 17)
        Me.RdbDeambulazioneImpossibilita.TabIndex = 68
        Me.RdbDeambulazioneImpossibilita.TabStop = True
        Me.RdbDeambulazioneImpossibilita.Text = "Si"
        Me.RdbDeambulazioneImpossibilita.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(22, 2)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox1.Size = New System.Drawing.Size(287, 26)
        Me.RichTextBox1.TabIndex = 62
        Me.RichTextBox1.Text = "Impossibilitata a deambulare senza l'aiuto permanente di un accompagnatore"
        '
        'PanelAssistenza
        '
        Me.PanelAssistenza.Controls.Add(Me.RdbAssistenzaNo)
        Me.PanelAssistenza.Controls.Add(Me.RdbAssistenzaSi)
        Me.PanelAssistenza.Controls.Add(Me.RichTextBox5)
        Me.PanelAssistenza.Location = New System.Drawing.Point(7, 65)
        Me.PanelAssistenza.Name = "PanelAssistenza"
        Me.PanelAssistenza.Size = New System.Drawing.Size(317, 45)
        Me.PanelAssistenza.TabIndex = 68
        '
        'RdbAssistenzaNo
        '
        Me.RdbAssistenzaNo.AutoSize = True
        Me.RdbAssistenzaNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RdbAssistenzaNo.Location = New System.Drawing.Point(273, 17)
        Me.RdbAssistenzaNo.Name = "RdbAssistenzaNo"
        Me.RdbAssistenzaNo.Size = New System.Drawing.Size(39, 17)
        Me.RdbAssistenzaNo.TabIndex = 69
        Me.RdbAssistenzaNo.TabStop = True
        Me.RdbAssistenzaNo.Text = "No"
        Me.RdbAssistenzaNo.UseVisualStyleBackColor = True
        '
        'RdbAssistenzaSi
        '
        Me.RdbAssistenzaSi.AutoSize = True
        Me.RdbAssistenzaSi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RdbAssistenzaSi.Location = New System.Drawing.Point(233, 17)
        Me.RdbAssistenzaSi.Name = "RdbAssistenzaSi"
        Me.RdbAssistenzaSi.Size = New System.Drawing.Size(34, 17)
        Me.RdbAssistenzaSi.TabIndex = 68
        Me.RdbAssistenzaSi.TabStop = True
        Me.RdbAssistenzaSi.Text = "Si"
        Me.RdbAssistenzaSi.UseVisualStyleBackColor = True
        '
        'RichTextBox5
        '
        Me.RichTextBox5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox5.Location = New System.Drawing.Point(22, 3)
        Me.RichTextBox5.Name = "RichTextBox5"
        Me.RichTextBox5.ReadOnly = True
        Me.RichTextBox5.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox5.Size = New System.Drawing.Size(286, 26)
        Me.RichTextBox5.TabIndex = 67
        Me.RichTextBox5.Text = "Con necessità di assistenza continua non essendo in grado di compiere gli atti quo" & _
            "tidiani della vita" & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'RichTextBox4
        '
        Me.RichTextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox4.Location = New System.Drawing.Point(28, 169)
        Me.RichTextBox4.Name = "RichTextBox4"
        Me.RichTextBox4.ReadOnly = True
        Me.RichTextBox4.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox4.Size = New System.Drawing.Size(290, 43)
        Me.RichTextBox4.TabIndex = 65
        Me.RichTextBox4.Text = "Sussistono in atto controindicazioni mediche che rendono rischioso o pericoloso pe" & _
            "r se o per gli altri lo spostamento del soggetto dal suo domicilio"
        '
        'chkControindicazioni
        '
        Me.chkControindicazioni.AutoSize = True
        Me.chkControindicazioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkControindicazioni.Location = New System.Drawing.Point(9, 175)
        Me.chkControindicazioni.Name = "chkControindicazioni"
        Me.chkControindicazioni.Size = New System.Drawing.Size(15, 14)
        Me.chkControindicazioni.TabIndex = 16
        Me.chkControindicazioni.UseVisualStyleBackColor = True
        '
        'RichTextBox3
        '
        Me.RichTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox3.Location = New System.Drawing.Point(28, 138)
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.ReadOnly = True
        Me.RichTextBox3.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox3.Size = New System.Drawing.Size(301, 27)
        Me.RichTextBox3.TabIndex = 64
        Me.RichTextBox3.Text = "Affetta da patologia in situazione di gravità ai sensi del D.M. 2 Agosto 2007"
        '
        'txt
        '
        Me.txt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt.Location = New System.Drawing.Point(28, 113)
        Me.txt.Name = "txt"
        Me.txt.ReadOnly = True
        Me.txt.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.txt.Size = New System.Drawing.Size(290, 24)
        Me.txt.TabIndex = 63
        Me.txt.Text = "Affetta da malattia neoplastica in atto"
        '
        'chkGravita
        '
        Me.chkGravita.AutoSize = True
        Me.chkGravita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGravita.Location = New System.Drawing.Point(9, 144)
        Me.chkGravita.Name = "chkGravita"
        Me.chkGravita.Size = New System.Drawing.Size(15, 14)
        Me.chkGravita.TabIndex = 15
        Me.chkGravita.UseVisualStyleBackColor = True
        '
        'chkNeoplastica
        '
        Me.chkNeoplastica.AutoSize = True
        Me.chkNeoplastica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNeoplastica.Location = New System.Drawing.Point(9, 114)
        Me.chkNeoplastica.Name = "chkNeoplastica"
        Me.chkNeoplastica.Size = New System.Drawing.Size(15, 14)
        Me.chkNeoplastica.TabIndex = 14
        Me.chkNeoplastica.UseVisualStyleBackColor = True
        '
        'gbxTipodom
        '
        Me.gbxTipodom.Controls.Add(Me.ChkDisabile)
        Me.gbxTipodom.Controls.Add(Me.chkSordoCecita)
        Me.gbxTipodom.Controls.Add(Me.chkHandicap)
        Me.gbxTipodom.Controls.Add(Me.chkSordo)
        Me.gbxTipodom.Controls.Add(Me.chkCieco)
        Me.gbxTipodom.Controls.Add(Me.chkInvCiv)
        Me.gbxTipodom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxTipodom.Location = New System.Drawing.Point(740, 162)
        Me.gbxTipodom.Name = "gbxTipodom"
        Me.gbxTipodom.Size = New System.Drawing.Size(200, 182)
        Me.gbxTipodom.TabIndex = 65
        Me.gbxTipodom.TabStop = False
        Me.gbxTipodom.Text = "Tipo Domanda Invalidità"
        '
        'ChkDisabile
        '
        Me.ChkDisabile.AutoSize = True
        Me.ChkDisabile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDisabile.Location = New System.Drawing.Point(9, 154)
        Me.ChkDisabile.Name = "ChkDisabile"
        Me.ChkDisabile.Size = New System.Drawing.Size(87, 19)
        Me.ChkDisabile.TabIndex = 12
        Me.ChkDisabile.Text = "Disabilità"
        Me.ChkDisabile.UseVisualStyleBackColor = True
        '
        'chkSordoCecita
        '
        Me.chkSordoCecita.AutoSize = True
        Me.chkSordoCecita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSordoCecita.Location = New System.Drawing.Point(9, 102)
        Me.chkSordoCecita.Name = "chkSordoCecita"
        Me.chkSordoCecita.Size = New System.Drawing.Size(102, 19)
        Me.chkSordoCecita.TabIndex = 70
        Me.chkSordoCecita.Text = "Sordocecità"
        Me.chkSordoCecita.UseVisualStyleBackColor = True
        '
        'chkHandicap
        '
        Me.chkHandicap.AutoSize = True
        Me.chkHandicap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHandicap.Location = New System.Drawing.Point(9, 127)
        Me.chkHandicap.Name = "chkHandicap"
        Me.chkHandicap.Size = New System.Drawing.Size(87, 19)
        Me.chkHandicap.TabIndex = 11
        Me.chkHandicap.Text = "Handicap"
        Me.chkHandicap.UseVisualStyleBackColor = True
        '
        'chkSordo
        '
        Me.chkSordo.AutoSize = True
        Me.chkSordo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSordo.Location = New System.Drawing.Point(9, 74)
        Me.chkSordo.Name = "chkSordo"
        Me.chkSordo.Size = New System.Drawing.Size(72, 19)
        Me.chkSordo.TabIndex = 10
        Me.chkSordo.Text = "Sordità"
        Me.chkSordo.UseVisualStyleBackColor = True
        '
        'chkCieco
        '
        Me.chkCieco.AutoSize = True
        Me.chkCieco.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCieco.Location = New System.Drawing.Point(9, 47)
        Me.chkCieco.Name = "chkCieco"
        Me.chkCieco.Size = New System.Drawing.Size(66, 19)
        Me.chkCieco.TabIndex = 9
        Me.chkCieco.Text = "Cecità"
        Me.chkCieco.UseVisualStyleBackColor = True
        '
        'chkInvCiv
        '
        Me.chkInvCiv.AutoSize = True
        Me.chkInvCiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInvCiv.Location = New System.Drawing.Point(9, 19)
        Me.chkInvCiv.Name = "chkInvCiv"
        Me.chkInvCiv.Size = New System.Drawing.Size(121, 19)
        Me.chkInvCiv.TabIndex = 8
        Me.chkInvCiv.Text = "Invalidità civile"
        Me.chkInvCiv.UseVisualStyleBackColor = True
        '
        'gbxASL
        '
        Me.gbxASL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.gbxASL.Controls.Add(Me.Label3)
        Me.gbxASL.Controls.Add(Me.Label1)
        Me.gbxASL.Controls.Add(Me.cboProv)
        Me.gbxASL.Controls.Add(Me.cboAsl)
        Me.gbxASL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbxASL.Location = New System.Drawing.Point(11, 3)
        Me.gbxASL.Name = "gbxASL"
        Me.gbxASL.Size = New System.Drawing.Size(718, 42)
        Me.gbxASL.TabIndex = 64
        Me.gbxASL.TabStop = False
        Me.gbxASL.Text = "ASL di appartenenza"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(28, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Provincia ASL"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(380, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ASL"
        '
        'cboProv
        '
        Me.cboProv.BackColor = System.Drawing.Color.White
        Me.cboProv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboProv.FormattingEnabled = True
        Me.cboProv.Location = New System.Drawing.Point(115, 14)
        Me.cboProv.Name = "cboProv"
        Me.cboProv.Size = New System.Drawing.Size(247, 23)
        Me.cboProv.TabIndex = 1
        '
        'cboAsl
        '
        Me.cboAsl.BackColor = System.Drawing.Color.White
        Me.cboAsl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboAsl.FormattingEnabled = True
        Me.cboAsl.Location = New System.Drawing.Point(415, 14)
        Me.cboAsl.Name = "cboAsl"
        Me.cboAsl.Size = New System.Drawing.Size(293, 23)
        Me.cboAsl.TabIndex = 2
        '
        'gbxText
        '
        Me.gbxText.Controls.Add(Me.RichTextBox2)
        Me.gbxText.Controls.Add(Me.Label10)
        Me.gbxText.Controls.Add(Me.Label6)
        Me.gbxText.Controls.Add(Me.Label5)
        Me.gbxText.Controls.Add(Me.Label4)
        Me.gbxText.Controls.Add(Me.Label2)
        Me.gbxText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxText.Location = New System.Drawing.Point(11, 51)
        Me.gbxText.Name = "gbxText"
        Me.gbxText.Size = New System.Drawing.Size(718, 256)
        Me.gbxText.TabIndex = 63
        Me.gbxText.TabStop = False
        Me.gbxText.Text = "Dati Certificato"
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox2.Location = New System.Drawing.Point(119, 236)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox2.Size = New System.Drawing.Size(293, 15)
        Me.RichTextBox2.TabIndex = 64
        Me.RichTextBox2.Text = "(fare doppio click sui campi per estendere l'area di scrittura)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label10.Location = New System.Drawing.Point(60, 196)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 15)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Terapia"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label6.Location = New System.Drawing.Point(53, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 15)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Diagnosi"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label5.Location = New System.Drawing.Point(78, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 15)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Altro"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label4.Location = New System.Drawing.Point(47, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Anamnesi"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(49, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Obiettività"
        '
        'gbxICD9
        '
        Me.gbxICD9.Controls.Add(Me.Label7)
        Me.gbxICD9.Controls.Add(Me.Label8)
        Me.gbxICD9.Controls.Add(Me.Label9)
        Me.gbxICD9.Controls.Add(Me.Label12)
        Me.gbxICD9.Controls.Add(Me.Label13)
        Me.gbxICD9.Controls.Add(Me.txtICD9_2)
        Me.gbxICD9.Controls.Add(Me.btnICD9_2)
        Me.gbxICD9.Controls.Add(Me.txtICD9_5)
        Me.gbxICD9.Controls.Add(Me.btnICD9_5)
        Me.gbxICD9.Controls.Add(Me.txtICD9_4)
        Me.gbxICD9.Controls.Add(Me.btnICD9_4)
        Me.gbxICD9.Controls.Add(Me.txtICD9_3)
        Me.gbxICD9.Controls.Add(Me.btnICD9_3)
        Me.gbxICD9.Controls.Add(Me.txtICD9_1)
        Me.gbxICD9.Controls.Add(Me.btnICD9_1)
        Me.gbxICD9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxICD9.Location = New System.Drawing.Point(740, 3)
        Me.gbxICD9.Name = "gbxICD9"
        Me.gbxICD9.Size = New System.Drawing.Size(200, 155)
        Me.gbxICD9.TabIndex = 62
        Me.gbxICD9.TabStop = False
        Me.gbxICD9.Text = "Codici ICD9"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(19, 127)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 16)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "5"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(19, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 16)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "4"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(19, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 16)
        Me.Label9.TabIndex = 66
        Me.Label9.Text = "3"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(19, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 16)
        Me.Label12.TabIndex = 68
        Me.Label12.Text = "2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(19, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 16)
        Me.Label13.TabIndex = 67
        Me.Label13.Text = "1"
        '
        'txtICD9_2
        '
        Me.txtICD9_2.BackColor = System.Drawing.Color.White
        Me.txtICD9_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtICD9_2.Location = New System.Drawing.Point(40, 41)
        Me.txtICD9_2.MaxLength = 5
        Me.txtICD9_2.Name = "txtICD9_2"
        Me.txtICD9_2.Size = New System.Drawing.Size(110, 21)
        Me.txtICD9_2.TabIndex = 29
        '
        'btnICD9_2
        '
        Me.btnICD9_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnICD9_2.Location = New System.Drawing.Point(152, 40)
        Me.btnICD9_2.Name = "btnICD9_2"
        Me.btnICD9_2.Size = New System.Drawing.Size(39, 23)
        Me.btnICD9_2.TabIndex = 4
        Me.btnICD9_2.Text = "..."
        Me.btnICD9_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnICD9_2.UseVisualStyleBackColor = True
        '
        'txtICD9_5
        '
        Me.txtICD9_5.BackColor = System.Drawing.Color.White
        Me.txtICD9_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtICD9_5.Location = New System.Drawing.Point(40, 124)
        Me.txtICD9_5.MaxLength = 5
        Me.txtICD9_5.Name = "txtICD9_5"
        Me.txtICD9_5.Size = New System.Drawing.Size(110, 21)
        Me.txtICD9_5.TabIndex = 27
        '
        'btnICD9_5
        '
        Me.btnICD9_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnICD9_5.Location = New System.Drawing.Point(152, 123)
        Me.btnICD9_5.Name = "btnICD9_5"
        Me.btnICD9_5.Size = New System.Drawing.Size(39, 23)
        Me.btnICD9_5.TabIndex = 7
        Me.btnICD9_5.Text = "..."
        Me.btnICD9_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnICD9_5.UseVisualStyleBackColor = True
        '
        'txtICD9_4
        '
        Me.txtICD9_4.BackColor = System.Drawing.Color.White
        Me.txtICD9_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtICD9_4.Location = New System.Drawing.Point(40, 96)
        Me.txtICD9_4.MaxLength = 5
        Me.txtICD9_4.Name = "txtICD9_4"
        Me.txtICD9_4.Size = New System.Drawing.Size(110, 21)
        Me.txtICD9_4.TabIndex = 25
        '
        'btnICD9_4
        '
        Me.btnICD9_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnICD9_4.Location = New System.Drawing.Point(152, 96)
        Me.btnICD9_4.Name = "btnICD9_4"
        Me.btnICD9_4.Size = New System.Drawing.Size(39, 23)
        Me.btnICD9_4.TabIndex = 6
        Me.btnICD9_4.Text = "..."
        Me.btnICD9_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnICD9_4.UseVisualStyleBackColor = True
        '
        'txtICD9_3
        '
        Me.txtICD9_3.BackColor = System.Drawing.Color.White
        Me.txtICD9_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtICD9_3.Location = New System.Drawing.Point(40, 68)
        Me.txtICD9_3.MaxLength = 5
        Me.txtICD9_3.Name = "txtICD9_3"
        Me.txtICD9_3.Size = New System.Drawing.Size(110, 21)
        Me.txtICD9_3.TabIndex = 23
        '
        'btnICD9_3
        '
        Me.btnICD9_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnICD9_3.Location = New System.Drawing.Point(152, 67)
        Me.btnICD9_3.Name = "btnICD9_3"
        Me.btnICD9_3.Size = New System.Drawing.Size(39, 23)
        Me.btnICD9_3.TabIndex = 5
        Me.btnICD9_3.Text = "..."
        Me.btnICD9_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnICD9_3.UseVisualStyleBackColor = True
        '
        'txtICD9_1
        '
        Me.txtICD9_1.BackColor = System.Drawing.Color.White
        Me.txtICD9_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtICD9_1.Location = New System.Drawing.Point(40, 15)
        Me.txtICD9_1.MaxLength = 5
        Me.txtICD9_1.Name = "txtICD9_1"
        Me.txtICD9_1.Size = New System.Drawing.Size(110, 21)
        Me.txtICD9_1.TabIndex = 21
        '
        'btnICD9_1
        '
        Me.btnICD9_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnICD9_1.Location = New System.Drawing.Point(152, 14)
        Me.btnICD9_1.Name = "btnICD9_1"
        Me.btnICD9_1.Size = New System.Drawing.Size(39, 23)
        Me.btnICD9_1.TabIndex = 3
        Me.btnICD9_1.Text = "..."
        Me.btnICD9_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnICD9_1.UseVisualStyleBackColor = True
        '
        'mskData
        '
        Me.mskData.BackColor = System.Drawing.Color.White
        Me.mskData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.mskData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mskData.Location = New System.Drawing.Point(627, 588)
        Me.mskData.Mask = "00/00/0000"
        Me.mskData.Name = "mskData"
        Me.mskData.Size = New System.Drawing.Size(88, 21)
        Me.mskData.TabIndex = 23
        Me.mskData.ValidatingType = GetType(Date)
        '
        'txtLuogo
        '
        Me.txtLuogo.BackColor = System.Drawing.Color.White
        Me.txtLuogo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtLuogo.Location = New System.Drawing.Point(389, 588)
        Me.txtLuogo.MaxLength = 30
        Me.txtLuogo.Name = "txtLuogo"
        Me.txtLuogo.Size = New System.Drawing.Size(226, 21)
        Me.txtLuogo.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(290, 591)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(93, 15)
        Me.Label11.TabIndex = 69
        Me.Label11.Text = "Luogo e Data"
        '
        'txtTerapia
        '
        Me.txtTerapia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerapia.Location = New System.Drawing.Point(130, 242)
        Me.txtTerapia.MaxLength = 1000
        Me.txtTerapia.Name = "txtTerapia"
        Me.txtTerapia.Size = New System.Drawing.Size(592, 40)
        Me.txtTerapia.TabIndex = 74
        Me.txtTerapia.Text = ""
        '
        'txtAltro
        '
        Me.txtAltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltro.Location = New System.Drawing.Point(130, 198)
        Me.txtAltro.MaxLength = 1000
        Me.txtAltro.Name = "txtAltro"
        Me.txtAltro.Size = New System.Drawing.Size(592, 40)
        Me.txtAltro.TabIndex = 73
        Me.txtAltro.Text = ""
        '
        'txtObiettivita
        '
        Me.txtObiettivita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObiettivita.Location = New System.Drawing.Point(130, 154)
        Me.txtObiettivita.MaxLength = 1000
        Me.txtObiettivita.Name = "txtObiettivita"
        Me.txtObiettivita.Size = New System.Drawing.Size(592, 40)
        Me.txtObiettivita.TabIndex = 71
        Me.txtObiettivita.Text = ""
        '
        'txtAnamnesi
        '
        Me.txtAnamnesi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnamnesi.Location = New System.Drawing.Point(130, 110)
        Me.txtAnamnesi.MaxLength = 1000
        Me.txtAnamnesi.Name = "txtAnamnesi"
        Me.txtAnamnesi.Size = New System.Drawing.Size(592, 40)
        Me.txtAnamnesi.TabIndex = 70
        Me.txtAnamnesi.Text = ""
        '
        'gbxSpec
        '
        Me.gbxSpec.Controls.Add(Me.cboSpec)
        Me.gbxSpec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxSpec.Location = New System.Drawing.Point(740, 350)
        Me.gbxSpec.Name = "gbxSpec"
        Me.gbxSpec.Size = New System.Drawing.Size(200, 50)
        Me.gbxSpec.TabIndex = 75
        Me.gbxSpec.TabStop = False
        Me.gbxSpec.Text = "Specializzazione"
        '
        'cboSpec
        '
        Me.cboSpec.BackColor = System.Drawing.Color.White
        Me.cboSpec.CausesValidation = False
        Me.cboSpec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboSpec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSpec.FormattingEnabled = True
        Me.cboSpec.Location = New System.Drawing.Point(8, 18)
        Me.cboSpec.Name = "cboSpec"
        Me.cboSpec.Size = New System.Drawing.Size(184, 23)
        Me.cboSpec.TabIndex = 15
        '
        'gbxGiustificativo
        '
        Me.gbxGiustificativo.Controls.Add(Me.chkGiustificativo)
        Me.gbxGiustificativo.Controls.Add(Me.RichTextBox10)
        Me.gbxGiustificativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxGiustificativo.Location = New System.Drawing.Point(12, 313)
        Me.gbxGiustificativo.Margin = New System.Windows.Forms.Padding(0)
        Me.gbxGiustificativo.Name = "gbxGiustificativo"
        Me.gbxGiustificativo.Size = New System.Drawing.Size(344, 150)
        Me.gbxGiustificativo.TabIndex = 68
        Me.gbxGiustificativo.TabStop = False
        Me.gbxGiustificativo.Text = "Richiesta visita domiciliare"
        '
        'chkGiustificativo
        '
        Me.chkGiustificativo.AutoSize = True
        Me.chkGiustificativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGiustificativo.Location = New System.Drawing.Point(9, 48)
        Me.chkGiustificativo.Name = "chkGiustificativo"
        Me.chkGiustificativo.Size = New System.Drawing.Size(15, 14)
        Me.chkGiustificativo.TabIndex = 13
        Me.chkGiustificativo.UseVisualStyleBackColor = True
        '
        'RichTextBox10
        '
        Me.RichTextBox10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox10.Location = New System.Drawing.Point(30, 38)
        Me.RichTextBox10.Name = "RichTextBox10"
        Me.RichTextBox10.ReadOnly = True
        Me.RichTextBox10.ScrollBars = Global.System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox10.Size = New System.Drawing.Size(310, 61)
        Me.RichTextBox10.TabIndex = 62
        Me.RichTextBox10.Text = "Certifico che sussistono in atto controindicazioni mediche che rendono rischioso o" & _
            " pericoloso per sé o per gli altri lo spostamento del soggetto dal suo domicilio"
        '
        'chkIllecito
        '
        Me.chkIllecito.AutoSize = True
        Me.chkIllecito.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIllecito.Location = New System.Drawing.Point(12, 392)
        Me.chkIllecito.Name = "chkIllecito"
        Me.chkIllecito.Size = New System.Drawing.Size(15, 14)
        Me.chkIllecito.TabIndex = 76
        Me.chkIllecito.UseVisualStyleBackColor = True
        '
        'RichTextBox6
        '
        Me.RichTextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox6.Location = New System.Drawing.Point(33, 388)
        Me.RichTextBox6.Name = "RichTextBox6"
        Me.RichTextBox6.ReadOnly = True
        Me.RichTextBox6.ScrollBars = Global.System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox6.Size = New System.Drawing.Size(340, 80)
        Me.RichTextBox6.TabIndex = 77
        Me.RichTextBox6.Text = "Per gli effetti di cui all’art. 41 Legge n. 183/2010, una o più infermità, per le " & _
            "quali si chiede il riconoscimento dello stato invalidante, potrebbero dipendere d" & _
            "a fatto illecito di terzi"
        '
        'RichTextBox8
        '
        Me.RichTextBox8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox8.Location = New System.Drawing.Point(34, 316)
        Me.RichTextBox8.Name = "RichTextBox8"
        Me.RichTextBox8.ReadOnly = True
        Me.RichTextBox8.ScrollBars = Global.System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox8.Size = New System.Drawing.Size(324, 18)
        Me.RichTextBox8.TabIndex = 78
        Me.RichTextBox8.Text = "Sono presenti patologie di disabilità intellettiva  e/o relazionale"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(12, 319)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 79
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'gbxPatologia
        '
        Me.gbxPatologia.Controls.Add(Me.txtCodicePatologiaPsichiatrica)
        Me.gbxPatologia.Controls.Add(Me.btnCodicePatologiaPsichiatrica)
        Me.gbxPatologia.Location = New System.Drawing.Point(34, 338)
        Me.gbxPatologia.Name = "gbxPatologia"
        Me.gbxPatologia.Size = New System.Drawing.Size(224, 42)
        Me.gbxPatologia.TabIndex = 82
        Me.gbxPatologia.TabStop = False
        Me.gbxPatologia.Text = "Codici ICD9"
        '
        'txtCodicePatologiaPsichiatrica
        '
        Me.txtCodicePatologiaPsichiatrica.BackColor = System.Drawing.Color.White
        Me.txtCodicePatologiaPsichiatrica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtCodicePatologiaPsichiatrica.Location = New System.Drawing.Point(12, 12)
        Me.txtCodicePatologiaPsichiatrica.MaxLength = 10
        Me.txtCodicePatologiaPsichiatrica.Name = "txtCodicePatologiaPsichiatrica"
        Me.txtCodicePatologiaPsichiatrica.Size = New System.Drawing.Size(110, 21)
        Me.txtCodicePatologiaPsichiatrica.TabIndex = 82
        '
        'btnCodicePatologiaPsichiatrica
        '
        Me.btnCodicePatologiaPsichiatrica.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCodicePatologiaPsichiatrica.Location = New System.Drawing.Point(155, 11)
        Me.btnCodicePatologiaPsichiatrica.Name = "btnCodicePatologiaPsichiatrica"
        Me.btnCodicePatologiaPsichiatrica.Size = New System.Drawing.Size(39, 23)
        Me.btnCodicePatologiaPsichiatrica.TabIndex = 81
        Me.btnCodicePatologiaPsichiatrica.Text = "..."
        Me.btnCodicePatologiaPsichiatrica.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCodicePatologiaPsichiatrica.UseVisualStyleBackColor = True
        '
        'txtDiagnosi
        '
        Me.txtDiagnosi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiagnosi.Location = New System.Drawing.Point(130, 66)
        Me.txtDiagnosi.MaxLength = 1000
        Me.txtDiagnosi.Name = "txtDiagnosi"
        Me.txtDiagnosi.Size = New System.Drawing.Size(592, 40)
        Me.txtDiagnosi.TabIndex = 72
        Me.txtDiagnosi.Text = ""
        '
        'FrmCert_Certificato
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(952, 700)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnFine)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.gbxPatologia)
        Me.Controls.Add(Me.gbxGiustificativo)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.RichTextBox8)
        Me.Controls.Add(Me.RichTextBox6)
        Me.Controls.Add(Me.chkIllecito)
        Me.Controls.Add(Me.txtTerapia)
        Me.Controls.Add(Me.txtAltro)
        Me.Controls.Add(Me.gbxCertifica)
        Me.Controls.Add(Me.txtDiagnosi)
        Me.Controls.Add(Me.txtObiettivita)
        Me.Controls.Add(Me.txtAnamnesi)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtLuogo)
        Me.Controls.Add(Me.mskData)
        Me.Controls.Add(Me.gbxTipodom)
        Me.Controls.Add(Me.gbxASL)
        Me.Controls.Add(Me.gbxICD9)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.gbxText)
        Me.Controls.Add(Me.gbxSpec)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmCert_Certificato"
        Me.Text = "Acquisizione Certificato Medico - DATI CERTIFICATO"
        Me.gbxCertifica.ResumeLayout(False)
        Me.gbxCertifica.PerformLayout()
        Me.PanelDeambulazione.ResumeLayout(False)
        Me.PanelDeambulazione.PerformLayout()
        Me.PanelAssistenza.ResumeLayout(False)
        Me.PanelAssistenza.PerformLayout()
        Me.gbxTipodom.ResumeLayout(False)
        Me.gbxTipodom.PerformLayout()
        Me.gbxASL.ResumeLayout(False)
        Me.gbxASL.PerformLayout()
        Me.gbxText.ResumeLayout(False)
        Me.gbxText.PerformLayout()
        Me.gbxICD9.ResumeLayout(False)
        Me.gbxICD9.PerformLayout()
        Me.gbxSpec.ResumeLayout(False)
        Me.gbxGiustificativo.ResumeLayout(False)
        Me.gbxGiustificativo.PerformLayout()
        Me.gbxPatologia.ResumeLayout(False)
        Me.gbxPatologia.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnFine As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents fdgFileXML As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents gbxCertifica As System.Windows.Forms.GroupBox
    Friend WithEvents chkControindicazioni As System.Windows.Forms.CheckBox
    Friend WithEvents RichTextBox4 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox3 As System.Windows.Forms.RichTextBox
    Friend WithEvents txt As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents chkGravita As System.Windows.Forms.CheckBox
    Friend WithEvents chkNeoplastica As System.Windows.Forms.CheckBox
    Friend WithEvents gbxTipodom As System.Windows.Forms.GroupBox
    Friend WithEvents ChkDisabile As System.Windows.Forms.CheckBox
    Friend WithEvents chkHandicap As System.Windows.Forms.CheckBox
    Friend WithEvents chkSordo As System.Windows.Forms.CheckBox
    Friend WithEvents chkCieco As System.Windows.Forms.CheckBox
    Friend WithEvents chkInvCiv As System.Windows.Forms.CheckBox
    Friend WithEvents gbxASL As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboProv As System.Windows.Forms.ComboBox
    Friend WithEvents cboAsl As System.Windows.Forms.ComboBox
    Friend WithEvents gbxText As System.Windows.Forms.GroupBox
    Friend WithEvents gbxICD9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtICD9_2 As System.Windows.Forms.TextBox
    Friend WithEvents btnICD9_2 As System.Windows.Forms.Button
    Friend WithEvents txtICD9_5 As System.Windows.Forms.TextBox
    Friend WithEvents btnICD9_5 As System.Windows.Forms.Button
    Friend WithEvents txtICD9_4 As System.Windows.Forms.TextBox
    Friend WithEvents btnICD9_4 As System.Windows.Forms.Button
    Friend WithEvents txtICD9_3 As System.Windows.Forms.TextBox
    Friend WithEvents btnICD9_3 As System.Windows.Forms.Button
    Friend WithEvents txtICD9_1 As System.Windows.Forms.TextBox
    Friend WithEvents btnICD9_1 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mskData As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtLuogo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents txtTerapia As System.Windows.Forms.RichTextBox
    Friend WithEvents txtAltro As System.Windows.Forms.RichTextBox
    Friend WithEvents txtObiettivita As System.Windows.Forms.RichTextBox
    Friend WithEvents txtAnamnesi As System.Windows.Forms.RichTextBox
    Friend WithEvents gbxSpec As System.Windows.Forms.GroupBox
    Friend WithEvents cboSpec As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox5 As System.Windows.Forms.RichTextBox
    Friend WithEvents gbxGiustificativo As System.Windows.Forms.GroupBox
    Friend WithEvents chkGiustificativo As System.Windows.Forms.CheckBox
    Friend WithEvents RichTextBox10 As System.Windows.Forms.RichTextBox
    Friend WithEvents chkIllecito As System.Windows.Forms.CheckBox
    Friend WithEvents RichTextBox6 As System.Windows.Forms.RichTextBox
    Friend WithEvents PanelAssistenza As System.Windows.Forms.Panel
    Friend WithEvents RdbAssistenzaNo As System.Windows.Forms.RadioButton
    Friend WithEvents RdbAssistenzaSi As System.Windows.Forms.RadioButton
    Friend WithEvents PanelDeambulazione As System.Windows.Forms.Panel
    Friend WithEvents RdbDeambulazionePossibilitata As System.Windows.Forms.RadioButton
    Friend WithEvents RdbDeambulazioneImpossibilita As System.Windows.Forms.RadioButton
    Friend WithEvents rbAnffasNO As System.Windows.Forms.RadioButton
    Friend WithEvents rbAnffasSI As System.Windows.Forms.RadioButton
    Friend WithEvents RichTextBox7 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox8 As System.Windows.Forms.RichTextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents lnkElencoANFFAS As System.Windows.Forms.LinkLabel
    Friend WithEvents chkSordoCecita As System.Windows.Forms.CheckBox
    Friend WithEvents gbxPatologia As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodicePatologiaPsichiatrica As System.Windows.Forms.TextBox
    Friend WithEvents btnCodicePatologiaPsichiatrica As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDiagnosi As System.Windows.Forms.RichTextBox
End Class
