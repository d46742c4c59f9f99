<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIndirizzi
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbxIndirizzi = New System.Windows.Forms.GroupBox
        Me.txttipsog = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.gbxcom = New System.Windows.Forms.GroupBox
        Me.Cbocapcom = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.LblAsterisco3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txttelEvCom = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtMailEvCom = New System.Windows.Forms.TextBox
        Me.txtcogEvCom = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtnomEvCom = New System.Windows.Forms.TextBox
        Me.txtcogcom = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtnomcom = New System.Windows.Forms.TextBox
        Me.txtindcom = New System.Windows.Forms.TextBox
        Me.txtprocom = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.cboprocom = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtcivcom = New System.Windows.Forms.TextBox
        Me.cboloccom = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtcodfis = New System.Windows.Forms.TextBox
        Me.gbxres = New System.Windows.Forms.GroupBox
        Me.LblAsterisco1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.CboASLRes = New System.Windows.Forms.ComboBox
        Me.cboCapRes = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtcivres = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtindres = New System.Windows.Forms.TextBox
        Me.cbolocres = New System.Windows.Forms.ComboBox
        Me.txtprores = New System.Windows.Forms.TextBox
        Me.cboprores = New System.Windows.Forms.ComboBox
        Me.gbxdim = New System.Windows.Forms.GroupBox
        Me.CboCAPdim = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.LblAsterisco2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboAslDim = New System.Windows.Forms.ComboBox
        Me.txtcogdim = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtnomdim = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TXTcivdim = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtinddim = New System.Windows.Forms.TextBox
        Me.cbolocdim = New System.Windows.Forms.ComboBox
        Me.txtprodim = New System.Windows.Forms.TextBox
        Me.cboprodim = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtricovero = New System.Windows.Forms.TextBox
        Me.txtresidenziale = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.LblAsterisco4 = New System.Windows.Forms.Label
        Me.btnsalva = New System.Windows.Forms.Button
        Me.btnannulla = New System.Windows.Forms.Button
        Me.gbxIndirizzi.SuspendLayout()
        Me.gbxcom.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbxres.SuspendLayout()
        Me.gbxdim.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxIndirizzi
        '
        Me.gbxIndirizzi.Controls.Add(Me.txttipsog)
        Me.gbxIndirizzi.Controls.Add(Me.Label6)
        Me.gbxIndirizzi.Controls.Add(Me.gbxcom)
        Me.gbxIndirizzi.Controls.Add(Me.txtcodfis)
        Me.gbxIndirizzi.Controls.Add(Me.gbxres)
        Me.gbxIndirizzi.Controls.Add(Me.gbxdim)
        Me.gbxIndirizzi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxIndirizzi.Location = New System.Drawing.Point(12, 12)
        Me.gbxIndirizzi.Name = "gbxIndirizzi"
        Me.gbxIndirizzi.Size = New System.Drawing.Size(718, 533)
        Me.gbxIndirizzi.TabIndex = 11
        Me.gbxIndirizzi.TabStop = False
        Me.gbxIndirizzi.Text = "Indirizzi"
        '
        'txttipsog
        '
        Me.txttipsog.Enabled = False
        Me.txttipsog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttipsog.Location = New System.Drawing.Point(436, 11)
        Me.txttipsog.Name = "txttipsog"
        Me.txttipsog.Size = New System.Drawing.Size(69, 20)
        Me.txttipsog.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(380, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Soggetto"
        '
        'gbxcom
        '
        Me.gbxcom.Controls.Add(Me.Cbocapcom)
        Me.gbxcom.Controls.Add(Me.Label29)
        Me.gbxcom.Controls.Add(Me.LblAsterisco3)
        Me.gbxcom.Controls.Add(Me.GroupBox1)
        Me.gbxcom.Controls.Add(Me.txtcogcom)
        Me.gbxcom.Controls.Add(Me.Label9)
        Me.gbxcom.Controls.Add(Me.Label28)
        Me.gbxcom.Controls.Add(Me.txtnomcom)
        Me.gbxcom.Controls.Add(Me.txtindcom)
        Me.gbxcom.Controls.Add(Me.txtprocom)
        Me.gbxcom.Controls.Add(Me.Label27)
        Me.gbxcom.Controls.Add(Me.Label24)
        Me.gbxcom.Controls.Add(Me.cboprocom)
        Me.gbxcom.Controls.Add(Me.Label26)
        Me.gbxcom.Controls.Add(Me.txtcivcom)
        Me.gbxcom.Controls.Add(Me.cboloccom)
        Me.gbxcom.Controls.Add(Me.Label25)
        Me.gbxcom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.gbxcom.Location = New System.Drawing.Point(6, 356)
        Me.gbxcom.Name = "gbxcom"
        Me.gbxcom.Size = New System.Drawing.Size(701, 167)
        Me.gbxcom.TabIndex = 26
        Me.gbxcom.TabStop = False
        Me.gbxcom.Text = "Le comunicazioni vanno inviate a:"
        '
        'Cbocapcom
        '
        Me.Cbocapcom.BackColor = System.Drawing.Color.White
        Me.Cbocapcom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Cbocapcom.FormattingEnabled = True
        Me.Cbocapcom.Location = New System.Drawing.Point(587, 48)
        Me.Cbocapcom.Name = "Cbocapcom"
        Me.Cbocapcom.Size = New System.Drawing.Size(107, 23)
        Me.Cbocapcom.TabIndex = 57
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(546, 51)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(35, 16)
        Me.Label29.TabIndex = 56
        Me.Label29.Text = "CAP"
        '
        'LblAsterisco3
        '
        Me.LblAsterisco3.AutoSize = True
        Me.LblAsterisco3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.LblAsterisco3.Location = New System.Drawing.Point(11, 50)
        Me.LblAsterisco3.Name = "LblAsterisco3"
        Me.LblAsterisco3.Size = New System.Drawing.Size(20, 25)
        Me.LblAsterisco3.TabIndex = 53
        Me.LblAsterisco3.Text = "*"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txttelEvCom)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtMailEvCom)
        Me.GroupBox1.Controls.Add(Me.txtcogEvCom)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtnomEvCom)
        Me.GroupBox1.Location = New System.Drawing.Point(93, 96)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(602, 64)
        Me.GroupBox1.TabIndex = 48
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Eventuali comunicazioni potranno essere inoltrate ai seguenti recapiti:"
        '
        'txttelEvCom
        '
        Me.txttelEvCom.BackColor = System.Drawing.Color.White
        Me.txttelEvCom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttelEvCom.Location = New System.Drawing.Point(338, 19)
        Me.txttelEvCom.MaxLength = 12
        Me.txttelEvCom.Name = "txttelEvCom"
        Me.txttelEvCom.Size = New System.Drawing.Size(195, 20)
        Me.txttelEvCom.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(300, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Email"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(283, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "Telefono"
        '
        'txtMailEvCom
        '
        Me.txtMailEvCom.BackColor = System.Drawing.Color.White
        Me.txtMailEvCom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMailEvCom.Location = New System.Drawing.Point(338, 42)
        Me.txtMailEvCom.MaxLength = 50
        Me.txtMailEvCom.Name = "txtMailEvCom"
        Me.txtMailEvCom.Size = New System.Drawing.Size(195, 20)
        Me.txtMailEvCom.TabIndex = 26
        '
        'txtcogEvCom
        '
        Me.txtcogEvCom.BackColor = System.Drawing.Color.White
        Me.txtcogEvCom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcogEvCom.Location = New System.Drawing.Point(62, 19)
        Me.txtcogEvCom.MaxLength = 50
        Me.txtcogEvCom.Name = "txtcogEvCom"
        Me.txtcogEvCom.Size = New System.Drawing.Size(195, 20)
        Me.txtcogEvCom.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "Nome"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Cognome"
        '
        'txtnomEvCom
        '
        Me.txtnomEvCom.BackColor = System.Drawing.Color.White
        Me.txtnomEvCom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnomEvCom.Location = New System.Drawing.Point(62, 42)
        Me.txtnomEvCom.MaxLength = 35
        Me.txtnomEvCom.Name = "txtnomEvCom"
        Me.txtnomEvCom.Size = New System.Drawing.Size(195, 20)
        Me.txtnomEvCom.TabIndex = 24
        '
        'txtcogcom
        '
        Me.txtcogcom.BackColor = System.Drawing.Color.White
        Me.txtcogcom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcogcom.Location = New System.Drawing.Point(295, 74)
        Me.txtcogcom.MaxLength = 35
        Me.txtcogcom.Name = "txtcogcom"
        Me.txtcogcom.Size = New System.Drawing.Size(148, 20)
        Me.txtcogcom.TabIndex = 22
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(50, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "Nome"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(239, 77)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 13)
        Me.Label28.TabIndex = 46
        Me.Label28.Text = "Cognome"
        '
        'txtnomcom
        '
        Me.txtnomcom.BackColor = System.Drawing.Color.White
        Me.txtnomcom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnomcom.Location = New System.Drawing.Point(92, 74)
        Me.txtnomcom.MaxLength = 35
        Me.txtnomcom.Name = "txtnomcom"
        Me.txtnomcom.Size = New System.Drawing.Size(122, 20)
        Me.txtnomcom.TabIndex = 21
        '
        'txtindcom
        '
        Me.txtindcom.BackColor = System.Drawing.Color.White
        Me.txtindcom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtindcom.Location = New System.Drawing.Point(92, 47)
        Me.txtindcom.MaxLength = 100
        Me.txtindcom.Name = "txtindcom"
        Me.txtindcom.Size = New System.Drawing.Size(284, 21)
        Me.txtindcom.TabIndex = 18
        '
        'txtprocom
        '
        Me.txtprocom.BackColor = System.Drawing.Color.White
        Me.txtprocom.Enabled = False
        Me.txtprocom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtprocom.Location = New System.Drawing.Point(331, 20)
        Me.txtprocom.Name = "txtprocom"
        Me.txtprocom.Size = New System.Drawing.Size(46, 21)
        Me.txtprocom.TabIndex = 14
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(30, 50)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(56, 16)
        Me.Label27.TabIndex = 17
        Me.Label27.Text = "Indirizzo"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(403, 50)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(22, 16)
        Me.Label24.TabIndex = 22
        Me.Label24.Text = "N°"
        '
        'cboprocom
        '
        Me.cboprocom.BackColor = System.Drawing.Color.White
        Me.cboprocom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboprocom.FormattingEnabled = True
        Me.cboprocom.Location = New System.Drawing.Point(93, 20)
        Me.cboprocom.Name = "cboprocom"
        Me.cboprocom.Size = New System.Drawing.Size(232, 23)
        Me.cboprocom.TabIndex = 16
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(391, 23)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(34, 16)
        Me.Label26.TabIndex = 18
        Me.Label26.Text = "Città"
        '
        'txtcivcom
        '
        Me.txtcivcom.BackColor = System.Drawing.Color.White
        Me.txtcivcom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtcivcom.Location = New System.Drawing.Point(431, 47)
        Me.txtcivcom.MaxLength = 15
        Me.txtcivcom.Name = "txtcivcom"
        Me.txtcivcom.Size = New System.Drawing.Size(110, 21)
        Me.txtcivcom.TabIndex = 19
        '
        'cboloccom
        '
        Me.cboloccom.BackColor = System.Drawing.Color.White
        Me.cboloccom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboloccom.FormattingEnabled = True
        Me.cboloccom.Location = New System.Drawing.Point(431, 20)
        Me.cboloccom.Name = "cboloccom"
        Me.cboloccom.Size = New System.Drawing.Size(264, 23)
        Me.cboloccom.TabIndex = 17
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(28, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 16)
        Me.Label25.TabIndex = 19
        Me.Label25.Text = "Provincia"
        '
        'txtcodfis
        '
        Me.txtcodfis.Enabled = False
        Me.txtcodfis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcodfis.Location = New System.Drawing.Point(511, 11)
        Me.txtcodfis.Name = "txtcodfis"
        Me.txtcodfis.Size = New System.Drawing.Size(196, 20)
        Me.txtcodfis.TabIndex = 21
        '
        'gbxres
        '
        Me.gbxres.Controls.Add(Me.LblAsterisco1)
        Me.gbxres.Controls.Add(Me.Label7)
        Me.gbxres.Controls.Add(Me.CboASLRes)
        Me.gbxres.Controls.Add(Me.cboCapRes)
        Me.gbxres.Controls.Add(Me.Label14)
        Me.gbxres.Controls.Add(Me.Label13)
        Me.gbxres.Controls.Add(Me.txtcivres)
        Me.gbxres.Controls.Add(Me.Label12)
        Me.gbxres.Controls.Add(Me.Label11)
        Me.gbxres.Controls.Add(Me.Label10)
        Me.gbxres.Controls.Add(Me.txtindres)
        Me.gbxres.Controls.Add(Me.cbolocres)
        Me.gbxres.Controls.Add(Me.txtprores)
        Me.gbxres.Controls.Add(Me.cboprores)
        Me.gbxres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.gbxres.Location = New System.Drawing.Point(6, 30)
        Me.gbxres.Name = "gbxres"
        Me.gbxres.Size = New System.Drawing.Size(701, 104)
        Me.gbxres.TabIndex = 24
        Me.gbxres.TabStop = False
        Me.gbxres.Text = "Residente in:"
        '
        'LblAsterisco1
        '
        Me.LblAsterisco1.AutoSize = True
        Me.LblAsterisco1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.LblAsterisco1.Location = New System.Drawing.Point(11, 48)
        Me.LblAsterisco1.Name = "LblAsterisco1"
        Me.LblAsterisco1.Size = New System.Drawing.Size(20, 25)
        Me.LblAsterisco1.TabIndex = 52
        Me.LblAsterisco1.Text = "*"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(58, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 15)
        Me.Label7.TabIndex = 51
        Me.Label7.Text = "ASL"
        '
        'CboASLRes
        '
        Me.CboASLRes.BackColor = System.Drawing.Color.Khaki
        Me.CboASLRes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CboASLRes.FormattingEnabled = True
        Me.CboASLRes.Location = New System.Drawing.Point(93, 69)
        Me.CboASLRes.Name = "CboASLRes"
        Me.CboASLRes.Size = New System.Drawing.Size(284, 23)
        Me.CboASLRes.TabIndex = 50
        '
        'cboCapRes
        '
        Me.cboCapRes.BackColor = System.Drawing.Color.Khaki
        Me.cboCapRes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboCapRes.FormattingEnabled = True
        Me.cboCapRes.Location = New System.Drawing.Point(587, 42)
        Me.cboCapRes.Name = "cboCapRes"
        Me.cboCapRes.Size = New System.Drawing.Size(107, 23)
        Me.cboCapRes.TabIndex = 24
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(546, 45)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 16)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "CAP"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(403, 47)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 16)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "N°"
        '
        'txtcivres
        '
        Me.txtcivres.BackColor = System.Drawing.Color.Khaki
        Me.txtcivres.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtcivres.Location = New System.Drawing.Point(431, 42)
        Me.txtcivres.MaxLength = 15
        Me.txtcivres.Name = "txtcivres"
        Me.txtcivres.Size = New System.Drawing.Size(109, 21)
        Me.txtcivres.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(28, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 16)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Provincia"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(391, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 16)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Città"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(30, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 16)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Indirizzo"
        '
        'txtindres
        '
        Me.txtindres.BackColor = System.Drawing.Color.Khaki
        Me.txtindres.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtindres.Location = New System.Drawing.Point(92, 42)
        Me.txtindres.MaxLength = 100
        Me.txtindres.Name = "txtindres"
        Me.txtindres.Size = New System.Drawing.Size(284, 21)
        Me.txtindres.TabIndex = 3
        '
        'cbolocres
        '
        Me.cbolocres.BackColor = System.Drawing.Color.Khaki
        Me.cbolocres.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cbolocres.FormattingEnabled = True
        Me.cbolocres.Location = New System.Drawing.Point(431, 13)
        Me.cbolocres.Name = "cbolocres"
        Me.cbolocres.Size = New System.Drawing.Size(264, 23)
        Me.cbolocres.TabIndex = 2
        '
        'txtprores
        '
        Me.txtprores.BackColor = System.Drawing.Color.Khaki
        Me.txtprores.Enabled = False
        Me.txtprores.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtprores.Location = New System.Drawing.Point(331, 15)
        Me.txtprores.Name = "txtprores"
        Me.txtprores.Size = New System.Drawing.Size(46, 21)
        Me.txtprores.TabIndex = 14
        '
        'cboprores
        '
        Me.cboprores.BackColor = System.Drawing.Color.Khaki
        Me.cboprores.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboprores.FormattingEnabled = True
        Me.cboprores.Location = New System.Drawing.Point(93, 15)
        Me.cboprores.Name = "cboprores"
        Me.cboprores.Size = New System.Drawing.Size(232, 23)
        Me.cboprores.TabIndex = 1
        '
        'gbxdim
        '
        Me.gbxdim.Controls.Add(Me.CboCAPdim)
        Me.gbxdim.Controls.Add(Me.Label15)
        Me.gbxdim.Controls.Add(Me.LblAsterisco2)
        Me.gbxdim.Controls.Add(Me.Label5)
        Me.gbxdim.Controls.Add(Me.cboAslDim)
        Me.gbxdim.Controls.Add(Me.txtcogdim)
        Me.gbxdim.Controls.Add(Me.Label30)
        Me.gbxdim.Controls.Add(Me.Label31)
        Me.gbxdim.Controls.Add(Me.txtnomdim)
        Me.gbxdim.Controls.Add(Me.Label17)
        Me.gbxdim.Controls.Add(Me.TXTcivdim)
        Me.gbxdim.Controls.Add(Me.Label18)
        Me.gbxdim.Controls.Add(Me.Label19)
        Me.gbxdim.Controls.Add(Me.Label20)
        Me.gbxdim.Controls.Add(Me.txtinddim)
        Me.gbxdim.Controls.Add(Me.cbolocdim)
        Me.gbxdim.Controls.Add(Me.txtprodim)
        Me.gbxdim.Controls.Add(Me.cboprodim)
        Me.gbxdim.Controls.Add(Me.Label22)
        Me.gbxdim.Controls.Add(Me.Label21)
        Me.gbxdim.Controls.Add(Me.txtricovero)
        Me.gbxdim.Controls.Add(Me.txtresidenziale)
        Me.gbxdim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.gbxdim.Location = New System.Drawing.Point(6, 140)
        Me.gbxdim.Name = "gbxdim"
        Me.gbxdim.Size = New System.Drawing.Size(701, 210)
        Me.gbxdim.TabIndex = 25
        Me.gbxdim.TabStop = False
        Me.gbxdim.Text = "Temporaneamente domiciliato a: - l'indirizzo indicato in questa sezione sarà util" & _
            "izzato per la visita presso la ASL"
        '
        'CboCAPdim
        '
        Me.CboCAPdim.BackColor = System.Drawing.Color.White
        Me.CboCAPdim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CboCAPdim.FormattingEnabled = True
        Me.CboCAPdim.Location = New System.Drawing.Point(588, 61)
        Me.CboCAPdim.Name = "CboCAPdim"
        Me.CboCAPdim.Size = New System.Drawing.Size(107, 23)
        Me.CboCAPdim.TabIndex = 55
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(547, 64)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 16)
        Me.Label15.TabIndex = 54
        Me.Label15.Text = "CAP"
        '
        'LblAsterisco2
        '
        Me.LblAsterisco2.AutoSize = True
        Me.LblAsterisco2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.LblAsterisco2.Location = New System.Drawing.Point(11, 65)
        Me.LblAsterisco2.Name = "LblAsterisco2"
        Me.LblAsterisco2.Size = New System.Drawing.Size(20, 25)
        Me.LblAsterisco2.TabIndex = 53
        Me.LblAsterisco2.Text = "*"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(56, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 15)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "ASL"
        '
        'cboAslDim
        '
        Me.cboAslDim.BackColor = System.Drawing.Color.White
        Me.cboAslDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboAslDim.FormattingEnabled = True
        Me.cboAslDim.Location = New System.Drawing.Point(91, 89)
        Me.cboAslDim.Name = "cboAslDim"
        Me.cboAslDim.Size = New System.Drawing.Size(284, 23)
        Me.cboAslDim.TabIndex = 48
        '
        'txtcogdim
        '
        Me.txtcogdim.BackColor = System.Drawing.Color.White
        Me.txtcogdim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcogdim.Location = New System.Drawing.Point(294, 129)
        Me.txtcogdim.MaxLength = 35
        Me.txtcogdim.Name = "txtcogdim"
        Me.txtcogdim.Size = New System.Drawing.Size(148, 20)
        Me.txtcogdim.TabIndex = 12
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(49, 132)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(35, 13)
        Me.Label30.TabIndex = 47
        Me.Label30.Text = "Nome"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(238, 132)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(52, 13)
        Me.Label31.TabIndex = 46
        Me.Label31.Text = "Cognome"
        '
        'txtnomdim
        '
        Me.txtnomdim.BackColor = System.Drawing.Color.White
        Me.txtnomdim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnomdim.Location = New System.Drawing.Point(91, 129)
        Me.txtnomdim.MaxLength = 35
        Me.txtnomdim.Name = "txtnomdim"
        Me.txtnomdim.Size = New System.Drawing.Size(122, 20)
        Me.txtnomdim.TabIndex = 11
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(402, 65)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(22, 16)
        Me.Label17.TabIndex = 37
        Me.Label17.Text = "N°"
        '
        'TXTcivdim
        '
        Me.TXTcivdim.BackColor = System.Drawing.Color.White
        Me.TXTcivdim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TXTcivdim.Location = New System.Drawing.Point(430, 62)
        Me.TXTcivdim.MaxLength = 15
        Me.TXTcivdim.Name = "TXTcivdim"
        Me.TXTcivdim.Size = New System.Drawing.Size(110, 21)
        Me.TXTcivdim.TabIndex = 9
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(27, 38)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 16)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "Provincia"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(390, 38)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(34, 16)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "Città"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(29, 65)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 16)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "Indirizzo"
        '
        'txtinddim
        '
        Me.txtinddim.BackColor = System.Drawing.Color.White
        Me.txtinddim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtinddim.Location = New System.Drawing.Point(91, 62)
        Me.txtinddim.MaxLength = 100
        Me.txtinddim.Name = "txtinddim"
        Me.txtinddim.Size = New System.Drawing.Size(284, 21)
        Me.txtinddim.TabIndex = 8
        '
        'cbolocdim
        '
        Me.cbolocdim.BackColor = System.Drawing.Color.White
        Me.cbolocdim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cbolocdim.FormattingEnabled = True
        Me.cbolocdim.Location = New System.Drawing.Point(430, 33)
        Me.cbolocdim.Name = "cbolocdim"
        Me.cbolocdim.Size = New System.Drawing.Size(264, 23)
        Me.cbolocdim.TabIndex = 7
        '
        'txtprodim
        '
        Me.txtprodim.BackColor = System.Drawing.Color.White
        Me.txtprodim.Enabled = False
        Me.txtprodim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtprodim.Location = New System.Drawing.Point(330, 35)
        Me.txtprodim.Name = "txtprodim"
        Me.txtprodim.Size = New System.Drawing.Size(46, 21)
        Me.txtprodim.TabIndex = 30
        '
        'cboprodim
        '
        Me.cboprodim.BackColor = System.Drawing.Color.White
        Me.cboprodim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboprodim.FormattingEnabled = True
        Me.cboprodim.Location = New System.Drawing.Point(92, 35)
        Me.cboprodim.Name = "cboprodim"
        Me.cboprodim.Size = New System.Drawing.Size(232, 23)
        Me.cboprodim.TabIndex = 6
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(195, 184)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(93, 13)
        Me.Label22.TabIndex = 28
        Me.Label22.Text = "Ricoverato presso"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(213, 158)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(75, 13)
        Me.Label21.TabIndex = 27
        Me.Label21.Text = "Struttura resid."
        '
        'txtricovero
        '
        Me.txtricovero.BackColor = System.Drawing.Color.White
        Me.txtricovero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtricovero.Location = New System.Drawing.Point(294, 181)
        Me.txtricovero.MaxLength = 50
        Me.txtricovero.Name = "txtricovero"
        Me.txtricovero.Size = New System.Drawing.Size(246, 20)
        Me.txtricovero.TabIndex = 15
        '
        'txtresidenziale
        '
        Me.txtresidenziale.BackColor = System.Drawing.Color.White
        Me.txtresidenziale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtresidenziale.Location = New System.Drawing.Point(294, 155)
        Me.txtresidenziale.MaxLength = 50
        Me.txtresidenziale.Name = "txtresidenziale"
        Me.txtresidenziale.Size = New System.Drawing.Size(246, 20)
        Me.txtresidenziale.TabIndex = 14
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.LblAsterisco4)
        Me.GroupBox4.Controls.Add(Me.btnsalva)
        Me.GroupBox4.Controls.Add(Me.btnannulla)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 548)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(718, 42)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(26, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(179, 15)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "complessiva di 42 caratteri"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(25, 6)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(502, 15)
        Me.Label32.TabIndex = 54
        Me.Label32.Text = "Il campo indirizzo insieme con il n° civico non devono superare la lunghezza "
        '
        'LblAsterisco4
        '
        Me.LblAsterisco4.AutoSize = True
        Me.LblAsterisco4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.LblAsterisco4.Location = New System.Drawing.Point(7, 8)
        Me.LblAsterisco4.Name = "LblAsterisco4"
        Me.LblAsterisco4.Size = New System.Drawing.Size(20, 25)
        Me.LblAsterisco4.TabIndex = 53
        Me.LblAsterisco4.Text = "*"
        '
        'btnsalva
        '
        Me.btnsalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsalva.Location = New System.Drawing.Point(530, 11)
        Me.btnsalva.Name = "btnsalva"
        Me.btnsalva.Size = New System.Drawing.Size(88, 26)
        Me.btnsalva.TabIndex = 24
        Me.btnsalva.Text = "Salva"
        Me.btnsalva.UseVisualStyleBackColor = True
        '
        'btnannulla
        '
        Me.btnannulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnannulla.Location = New System.Drawing.Point(619, 11)
        Me.btnannulla.Name = "btnannulla"
        Me.btnannulla.Size = New System.Drawing.Size(88, 26)
        Me.btnannulla.TabIndex = 25
        Me.btnannulla.Text = "Annulla"
        Me.btnannulla.UseVisualStyleBackColor = True
        '
        'FrmIndirizzi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(742, 595)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbxIndirizzi)
        Me.Controls.Add(Me.GroupBox4)
        Me.MaximizeBox = False
        Me.Name = "FrmIndirizzi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Domande di Invalidità Civile vi@ Internet - INDIRIZZI"
        Me.gbxIndirizzi.ResumeLayout(False)
        Me.gbxIndirizzi.PerformLayout()
        Me.gbxcom.ResumeLayout(False)
        Me.gbxcom.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbxres.ResumeLayout(False)
        Me.gbxres.PerformLayout()
        Me.gbxdim.ResumeLayout(False)
        Me.gbxdim.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxIndirizzi As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnsalva As System.Windows.Forms.Button
    Friend WithEvents btnannulla As System.Windows.Forms.Button
    Friend WithEvents gbxres As System.Windows.Forms.GroupBox
    Friend WithEvents txttipsog As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtcodfis As System.Windows.Forms.TextBox
    Friend WithEvents cboprores As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtindres As System.Windows.Forms.TextBox
    Friend WithEvents cbolocres As System.Windows.Forms.ComboBox
    Friend WithEvents txtprores As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtcivres As System.Windows.Forms.TextBox
    Friend WithEvents gbxdim As System.Windows.Forms.GroupBox
    Friend WithEvents gbxcom As System.Windows.Forms.GroupBox
    Friend WithEvents txtricovero As System.Windows.Forms.TextBox
    Friend WithEvents txtresidenziale As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtcivcom As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtindcom As System.Windows.Forms.TextBox
    Friend WithEvents cboloccom As System.Windows.Forms.ComboBox
    Friend WithEvents txtprocom As System.Windows.Forms.TextBox
    Friend WithEvents cboprocom As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TXTcivdim As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtinddim As System.Windows.Forms.TextBox
    Friend WithEvents cbolocdim As System.Windows.Forms.ComboBox
    Friend WithEvents txtprodim As System.Windows.Forms.TextBox
    Friend WithEvents cboprodim As System.Windows.Forms.ComboBox
    Friend WithEvents txtcogcom As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtnomcom As System.Windows.Forms.TextBox
    Friend WithEvents txtcogdim As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtnomdim As System.Windows.Forms.TextBox
    Friend WithEvents cboCapRes As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txttelEvCom As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMailEvCom As System.Windows.Forms.TextBox
    Friend WithEvents txtcogEvCom As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnomEvCom As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboAslDim As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CboASLRes As System.Windows.Forms.ComboBox
    Friend WithEvents LblAsterisco1 As System.Windows.Forms.Label
    Friend WithEvents LblAsterisco3 As System.Windows.Forms.Label
    Friend WithEvents LblAsterisco2 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents LblAsterisco4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Cbocapcom As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents CboCAPdim As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
