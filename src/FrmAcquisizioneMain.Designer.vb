<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAcquisizioneMain
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnDel = New System.Windows.Forms.Button
        Me.btnVis = New System.Windows.Forms.Button
        Me.btnIns = New System.Windows.Forms.Button
        Me.txtNumDomanda = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnVisualizzaFile = New System.Windows.Forms.Button
        Me.btnOkFile = New System.Windows.Forms.Button
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnCerca = New System.Windows.Forms.Button
        Me.chkcognome = New System.Windows.Forms.CheckBox
        Me.chkdata = New System.Windows.Forms.CheckBox
        Me.chknumero = New System.Windows.Forms.CheckBox
        Me.gbxCognome = New System.Windows.Forms.GroupBox
        Me.txtcognome = New System.Windows.Forms.TextBox
        Me.gbxData = New System.Windows.Forms.GroupBox
        Me.mskDataA = New System.Windows.Forms.MaskedTextBox
        Me.mskDataDa = New System.Windows.Forms.MaskedTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.gbxNumero = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNumDa = New System.Windows.Forms.TextBox
        Me.txtNumA = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cboUfficio = New System.Windows.Forms.ComboBox
        Me.txtUfficio = New System.Windows.Forms.TextBox
        Me.txtPatronato = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuPatronato = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInsPatronato = New System.Windows.Forms.ToolStripMenuItem
        Me.VersioneToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DatiPatronatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InserisciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VersioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.dgwDomande = New System.Windows.Forms.DataGridView
        Me.MnuAzioni = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuModifica = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuVisualizza = New System.Windows.Forms.ToolStripMenuItem
        Me.btEsci = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbxCognome.SuspendLayout()
        Me.gbxData.SuspendLayout()
        Me.gbxNumero.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.dgwDomande, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnuAzioni.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.btnDel)
        Me.GroupBox1.Controls.Add(Me.btnVis)
        Me.GroupBox1.Controls.Add(Me.btnIns)
        Me.GroupBox1.Controls.Add(Me.txtNumDomanda)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(568, 88)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Gestione Richieste"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(83, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(119, 16)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Numero Domanda"
        '
        'btnDel
        '
        Me.btnDel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDel.Location = New System.Drawing.Point(340, 61)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(152, 26)
        Me.btnDel.TabIndex = 13
        Me.btnDel.Text = "Cancella"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnVis
        '
        Me.btnVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVis.Location = New System.Drawing.Point(340, 35)
        Me.btnVis.Name = "btnVis"
        Me.btnVis.Size = New System.Drawing.Size(152, 26)
        Me.btnVis.TabIndex = 12
        Me.btnVis.Text = "Visualizza"
        Me.btnVis.UseVisualStyleBackColor = True
        '
        'btnIns
        '
        Me.btnIns.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIns.Location = New System.Drawing.Point(340, 9)
        Me.btnIns.Name = "btnIns"
        Me.btnIns.Size = New System.Drawing.Size(152, 26)
        Me.btnIns.TabIndex = 11
        Me.btnIns.Text = "Inserisci/Modifica"
        Me.btnIns.UseVisualStyleBackColor = True
        '
        'txtNumDomanda
        '
        Me.txtNumDomanda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumDomanda.Location = New System.Drawing.Point(208, 38)
        Me.txtNumDomanda.MaxLength = 10
        Me.txtNumDomanda.Name = "txtNumDomanda"
        Me.txtNumDomanda.Size = New System.Drawing.Size(110, 21)
        Me.txtNumDomanda.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.btnVisualizzaFile)
        Me.GroupBox2.Controls.Add(Me.btnOkFile)
        Me.GroupBox2.Controls.Add(Me.txtFile)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 169)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(568, 70)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Altre funzioni"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(137, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(200, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Creazione file della domanda N°"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(245, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(215, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Visualizza Elenco file già controllati"
        '
        'btnVisualizzaFile
        '
        Me.btnVisualizzaFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVisualizzaFile.Location = New System.Drawing.Point(466, 42)
        Me.btnVisualizzaFile.Name = "btnVisualizzaFile"
        Me.btnVisualizzaFile.Size = New System.Drawing.Size(86, 20)
        Me.btnVisualizzaFile.TabIndex = 9
        Me.btnVisualizzaFile.Text = "Visualizza"
        Me.btnVisualizzaFile.UseVisualStyleBackColor = True
        '
        'btnOkFile
        '
        Me.btnOkFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOkFile.Location = New System.Drawing.Point(466, 17)
        Me.btnOkFile.Name = "btnOkFile"
        Me.btnOkFile.Size = New System.Drawing.Size(86, 21)
        Me.btnOkFile.TabIndex = 3
        Me.btnOkFile.Text = "OK"
        Me.btnOkFile.UseVisualStyleBackColor = True
        '
        'txtFile
        '
        Me.txtFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFile.Location = New System.Drawing.Point(340, 17)
        Me.txtFile.MaxLength = 8
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(120, 21)
        Me.txtFile.TabIndex = 2
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnCerca)
        Me.GroupBox3.Controls.Add(Me.chkcognome)
        Me.GroupBox3.Controls.Add(Me.chkdata)
        Me.GroupBox3.Controls.Add(Me.chknumero)
        Me.GroupBox3.Controls.Add(Me.gbxCognome)
        Me.GroupBox3.Controls.Add(Me.gbxData)
        Me.GroupBox3.Controls.Add(Me.gbxNumero)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 240)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(568, 195)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Funzioni di Ricerca"
        '
        'btnCerca
        '
        Me.btnCerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerca.Location = New System.Drawing.Point(466, 164)
        Me.btnCerca.Name = "btnCerca"
        Me.btnCerca.Size = New System.Drawing.Size(88, 26)
        Me.btnCerca.TabIndex = 10
        Me.btnCerca.Text = "Cerca"
        Me.btnCerca.UseVisualStyleBackColor = True
        '
        'chkcognome
        '
        Me.chkcognome.AutoSize = True
        Me.chkcognome.Location = New System.Drawing.Point(68, 117)
        Me.chkcognome.Name = "chkcognome"
        Me.chkcognome.Size = New System.Drawing.Size(15, 14)
        Me.chkcognome.TabIndex = 15
        Me.chkcognome.UseVisualStyleBackColor = True
        '
        'chkdata
        '
        Me.chkdata.AutoSize = True
        Me.chkdata.Location = New System.Drawing.Point(68, 70)
        Me.chkdata.Name = "chkdata"
        Me.chkdata.Size = New System.Drawing.Size(15, 14)
        Me.chkdata.TabIndex = 13
        Me.chkdata.UseVisualStyleBackColor = True
        '
        'chknumero
        '
        Me.chknumero.AutoSize = True
        Me.chknumero.Location = New System.Drawing.Point(68, 22)
        Me.chknumero.Name = "chknumero"
        Me.chknumero.Size = New System.Drawing.Size(15, 14)
        Me.chknumero.TabIndex = 4
        Me.chknumero.UseVisualStyleBackColor = True
        '
        'gbxCognome
        '
        Me.gbxCognome.Controls.Add(Me.txtcognome)
        Me.gbxCognome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxCognome.Location = New System.Drawing.Point(77, 117)
        Me.gbxCognome.Name = "gbxCognome"
        Me.gbxCognome.Size = New System.Drawing.Size(482, 41)
        Me.gbxCognome.TabIndex = 12
        Me.gbxCognome.TabStop = False
        Me.gbxCognome.Text = "per Cognome"
        '
        'txtcognome
        '
        Me.txtcognome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcognome.Location = New System.Drawing.Point(208, 15)
        Me.txtcognome.MaxLength = 36
        Me.txtcognome.Name = "txtcognome"
        Me.txtcognome.Size = New System.Drawing.Size(268, 21)
        Me.txtcognome.TabIndex = 13
        '
        'gbxData
        '
        Me.gbxData.Controls.Add(Me.mskDataA)
        Me.gbxData.Controls.Add(Me.mskDataDa)
        Me.gbxData.Controls.Add(Me.Label7)
        Me.gbxData.Controls.Add(Me.Label6)
        Me.gbxData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxData.Location = New System.Drawing.Point(77, 70)
        Me.gbxData.Name = "gbxData"
        Me.gbxData.Size = New System.Drawing.Size(482, 40)
        Me.gbxData.TabIndex = 7
        Me.gbxData.TabStop = False
        Me.gbxData.Text = "per Data acquisizione"
        '
        'mskDataA
        '
        Me.mskDataA.BackColor = System.Drawing.Color.White
        Me.mskDataA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.mskDataA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mskDataA.Location = New System.Drawing.Point(381, 14)
        Me.mskDataA.Mask = "00/00/0000"
        Me.mskDataA.Name = "mskDataA"
        Me.mskDataA.Size = New System.Drawing.Size(94, 21)
        Me.mskDataA.TabIndex = 21
        Me.mskDataA.ValidatingType = GetType(Date)
        '
        'mskDataDa
        '
        Me.mskDataDa.BackColor = System.Drawing.Color.White
        Me.mskDataDa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.mskDataDa.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mskDataDa.Location = New System.Drawing.Point(208, 14)
        Me.mskDataDa.Mask = "00/00/0000"
        Me.mskDataDa.Name = "mskDataDa"
        Me.mskDataDa.Size = New System.Drawing.Size(95, 21)
        Me.mskDataDa.TabIndex = 20
        Me.mskDataDa.ValidatingType = GetType(Date)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(311, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "al mm/aa"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(128, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Dal mm/aa"
        '
        'gbxNumero
        '
        Me.gbxNumero.Controls.Add(Me.Label5)
        Me.gbxNumero.Controls.Add(Me.Label4)
        Me.gbxNumero.Controls.Add(Me.txtNumDa)
        Me.gbxNumero.Controls.Add(Me.txtNumA)
        Me.gbxNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxNumero.Location = New System.Drawing.Point(77, 22)
        Me.gbxNumero.Name = "gbxNumero"
        Me.gbxNumero.Size = New System.Drawing.Size(482, 41)
        Me.gbxNumero.TabIndex = 5
        Me.gbxNumero.TabStop = False
        Me.gbxNumero.Text = "per Numero"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(156, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Dal N°"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(339, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "al N°"
        '
        'txtNumDa
        '
        Me.txtNumDa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumDa.Location = New System.Drawing.Point(208, 15)
        Me.txtNumDa.MaxLength = 8
        Me.txtNumDa.Name = "txtNumDa"
        Me.txtNumDa.Size = New System.Drawing.Size(95, 21)
        Me.txtNumDa.TabIndex = 5
        '
        'txtNumA
        '
        Me.txtNumA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumA.Location = New System.Drawing.Point(381, 15)
        Me.txtNumA.MaxLength = 8
        Me.txtNumA.Name = "txtNumA"
        Me.txtNumA.Size = New System.Drawing.Size(95, 21)
        Me.txtNumA.TabIndex = 6
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboUfficio)
        Me.GroupBox4.Controls.Add(Me.txtUfficio)
        Me.GroupBox4.Controls.Add(Me.txtPatronato)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(12, 25)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(568, 49)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        '
        'cboUfficio
        '
        Me.cboUfficio.AllowDrop = True
        Me.cboUfficio.BackColor = System.Drawing.Color.FloralWhite
        Me.cboUfficio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboUfficio.FormattingEnabled = True
        Me.cboUfficio.Location = New System.Drawing.Point(340, 18)
        Me.cboUfficio.Name = "cboUfficio"
        Me.cboUfficio.Size = New System.Drawing.Size(152, 23)
        Me.cboUfficio.TabIndex = 27
        '
        'txtUfficio
        '
        Me.txtUfficio.Enabled = False
        Me.txtUfficio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUfficio.Location = New System.Drawing.Point(340, 19)
        Me.txtUfficio.Name = "txtUfficio"
        Me.txtUfficio.Size = New System.Drawing.Size(152, 21)
        Me.txtUfficio.TabIndex = 3
        Me.txtUfficio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPatronato
        '
        Me.txtPatronato.Enabled = False
        Me.txtPatronato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPatronato.Location = New System.Drawing.Point(77, 19)
        Me.txtPatronato.Name = "txtPatronato"
        Me.txtPatronato.Size = New System.Drawing.Size(110, 21)
        Me.txtPatronato.TabIndex = 2
        Me.txtPatronato.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(289, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Ufficio"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Patronato"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPatronato, Me.VersioneToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(590, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuPatronato
        '
        Me.mnuPatronato.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInsPatronato})
        Me.mnuPatronato.Name = "mnuPatronato"
        Me.mnuPatronato.Size = New System.Drawing.Size(71, 20)
        Me.mnuPatronato.Text = "Patronato"
        '
        'mnuInsPatronato
        '
        Me.mnuInsPatronato.Name = "mnuInsPatronato"
        Me.mnuInsPatronato.Size = New System.Drawing.Size(168, 22)
        Me.mnuInsPatronato.Text = "Inserisci/Modifica"
        '
        'VersioneToolStripMenuItem1
        '
        Me.VersioneToolStripMenuItem1.Name = "VersioneToolStripMenuItem1"
        Me.VersioneToolStripMenuItem1.Size = New System.Drawing.Size(64, 20)
        Me.VersioneToolStripMenuItem1.Text = "Versione"
        '
        'DatiPatronatoToolStripMenuItem
        '
        Me.DatiPatronatoToolStripMenuItem.Name = "DatiPatronatoToolStripMenuItem"
        Me.DatiPatronatoToolStripMenuItem.Size = New System.Drawing.Size(89, 20)
        Me.DatiPatronatoToolStripMenuItem.Text = "Dati Patronato"
        '
        'InserisciToolStripMenuItem
        '
        Me.InserisciToolStripMenuItem.Name = "InserisciToolStripMenuItem"
        Me.InserisciToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.InserisciToolStripMenuItem.Text = "Inserisci"
        '
        'VersioneToolStripMenuItem
        '
        Me.VersioneToolStripMenuItem.Name = "VersioneToolStripMenuItem"
        Me.VersioneToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.VersioneToolStripMenuItem.Text = "Versione"
        '
        'dgwDomande
        '
        Me.dgwDomande.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgwDomande.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgwDomande.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgwDomande.ContextMenuStrip = Me.MnuAzioni
        Me.dgwDomande.Location = New System.Drawing.Point(13, 441)
        Me.dgwDomande.MultiSelect = False
        Me.dgwDomande.Name = "dgwDomande"
        Me.dgwDomande.ReadOnly = True
        Me.dgwDomande.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgwDomande.Size = New System.Drawing.Size(567, 102)
        Me.dgwDomande.TabIndex = 17
        '
        'MnuAzioni
        '
        Me.MnuAzioni.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuModifica, Me.MnuVisualizza})
        Me.MnuAzioni.Name = "ContextMenuStrip1"
        Me.MnuAzioni.Size = New System.Drawing.Size(125, 48)
        '
        'mnuModifica
        '
        Me.mnuModifica.Name = "mnuModifica"
        Me.mnuModifica.Size = New System.Drawing.Size(124, 22)
        Me.mnuModifica.Text = "Modifica"
        '
        'MnuVisualizza
        '
        Me.MnuVisualizza.Name = "MnuVisualizza"
        Me.MnuVisualizza.Size = New System.Drawing.Size(124, 22)
        Me.MnuVisualizza.Text = "Visualizza"
        '
        'btEsci
        '
        Me.btEsci.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btEsci.Location = New System.Drawing.Point(453, 549)
        Me.btEsci.Name = "btEsci"
        Me.btEsci.Size = New System.Drawing.Size(127, 29)
        Me.btEsci.TabIndex = 18
        Me.btEsci.Text = "Esci"
        Me.btEsci.UseVisualStyleBackColor = True
        '
        'FrmAcquisizioneMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 590)
        Me.Controls.Add(Me.dgwDomande)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.btEsci)
        Me.MaximizeBox = False
        Me.Name = "FrmAcquisizioneMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Domande di Invalidità Civile vi@ Internet - MENU GENERALE"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbxCognome.ResumeLayout(False)
        Me.gbxCognome.PerformLayout()
        Me.gbxData.ResumeLayout(False)
        Me.gbxData.PerformLayout()
        Me.gbxNumero.ResumeLayout(False)
        Me.gbxNumero.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.dgwDomande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnuAzioni.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNumDomanda As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtUfficio As System.Windows.Forms.TextBox
    Friend WithEvents txtPatronato As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOkFile As System.Windows.Forms.Button
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents btnVisualizzaFile As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNumDa As System.Windows.Forms.TextBox
    Friend WithEvents txtNumA As System.Windows.Forms.TextBox
    Friend WithEvents gbxCognome As System.Windows.Forms.GroupBox
    Friend WithEvents gbxData As System.Windows.Forms.GroupBox
    Friend WithEvents gbxNumero As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtcognome As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnCerca As System.Windows.Forms.Button
    Friend WithEvents chkcognome As System.Windows.Forms.CheckBox
    Friend WithEvents chkdata As System.Windows.Forms.CheckBox
    Friend WithEvents chknumero As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DatiPatronatoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InserisciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersioneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPatronato As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsPatronato As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersioneToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgwDomande As System.Windows.Forms.DataGridView
    Friend WithEvents mskDataA As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskDataDa As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cboUfficio As System.Windows.Forms.ComboBox
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnVis As System.Windows.Forms.Button
    Friend WithEvents btnIns As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btEsci As System.Windows.Forms.Button
    Friend WithEvents MnuAzioni As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuModifica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuVisualizza As System.Windows.Forms.ToolStripMenuItem

End Class
