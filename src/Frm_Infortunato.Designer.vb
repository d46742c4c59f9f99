<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Infortunato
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CmbCAPTrasportato = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.TxtCivTrasportato = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.CmbCittaTrasportato = New System.Windows.Forms.ComboBox
        Me.TxtProvTrasportato = New System.Windows.Forms.TextBox
        Me.CmbProvTrasportato = New System.Windows.Forms.ComboBox
        Me.TxtScadTrasportato = New System.Windows.Forms.MaskedTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxtPolizzaTrasp = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtViaAssTrasp = New System.Windows.Forms.TextBox
        Me.TxtAgenziaTrasp = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TxtAssiTrasportato = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TxtTipoMezzoCond = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TxtViaTrasportato = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TxtNomeTrasportato = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TxtCognomeTrasp = New System.Windows.Forms.TextBox
        Me.LblTitolo3 = New System.Windows.Forms.Label
        Me.TxtViaAgenzia = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnCancella = New System.Windows.Forms.Button
        Me.btnSalvaTrasp = New System.Windows.Forms.Button
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.txtTargaMezzoCond = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtProprietarioInfortunato = New System.Windows.Forms.TextBox
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmbCAPTrasportato
        '
        Me.CmbCAPTrasportato.BackColor = System.Drawing.Color.White
        Me.CmbCAPTrasportato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CmbCAPTrasportato.FormattingEnabled = True
        Me.CmbCAPTrasportato.Location = New System.Drawing.Point(654, 75)
        Me.CmbCAPTrasportato.Name = "CmbCAPTrasportato"
        Me.CmbCAPTrasportato.Size = New System.Drawing.Size(107, 23)
        Me.CmbCAPTrasportato.TabIndex = 8
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(613, 79)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 16)
        Me.Label15.TabIndex = 154
        Me.Label15.Text = "CAP"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(501, 77)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(19, 16)
        Me.Label25.TabIndex = 153
        Me.Label25.Text = "n°"
        '
        'TxtCivTrasportato
        '
        Me.TxtCivTrasportato.BackColor = System.Drawing.Color.White
        Me.TxtCivTrasportato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtCivTrasportato.Location = New System.Drawing.Point(528, 76)
        Me.TxtCivTrasportato.MaxLength = 10
        Me.TxtCivTrasportato.Name = "TxtCivTrasportato"
        Me.TxtCivTrasportato.Size = New System.Drawing.Size(63, 21)
        Me.TxtCivTrasportato.TabIndex = 7
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(12, 54)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 16)
        Me.Label23.TabIndex = 151
        Me.Label23.Text = "Provincia"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(487, 57)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(34, 16)
        Me.Label24.TabIndex = 150
        Me.Label24.Text = "Città"
        '
        'CmbCittaTrasportato
        '
        Me.CmbCittaTrasportato.BackColor = System.Drawing.Color.White
        Me.CmbCittaTrasportato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CmbCittaTrasportato.FormattingEnabled = True
        Me.CmbCittaTrasportato.Location = New System.Drawing.Point(528, 51)
        Me.CmbCittaTrasportato.Name = "CmbCittaTrasportato"
        Me.CmbCittaTrasportato.Size = New System.Drawing.Size(234, 23)
        Me.CmbCittaTrasportato.TabIndex = 5
        '
        'TxtProvTrasportato
        '
        Me.TxtProvTrasportato.BackColor = System.Drawing.Color.White
        Me.TxtProvTrasportato.Enabled = False
        Me.TxtProvTrasportato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtProvTrasportato.Location = New System.Drawing.Point(413, 54)
        Me.TxtProvTrasportato.Name = "TxtProvTrasportato"
        Me.TxtProvTrasportato.Size = New System.Drawing.Size(48, 21)
        Me.TxtProvTrasportato.TabIndex = 4
        '
        'CmbProvTrasportato
        '
        Me.CmbProvTrasportato.BackColor = System.Drawing.Color.White
        Me.CmbProvTrasportato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CmbProvTrasportato.FormattingEnabled = True
        Me.CmbProvTrasportato.Location = New System.Drawing.Point(165, 51)
        Me.CmbProvTrasportato.Name = "CmbProvTrasportato"
        Me.CmbProvTrasportato.Size = New System.Drawing.Size(232, 23)
        Me.CmbProvTrasportato.TabIndex = 3
        '
        'TxtScadTrasportato
        '
        Me.TxtScadTrasportato.BackColor = System.Drawing.Color.White
        Me.TxtScadTrasportato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtScadTrasportato.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtScadTrasportato.Location = New System.Drawing.Point(685, 225)
        Me.TxtScadTrasportato.Mask = "00/00/0000"
        Me.TxtScadTrasportato.Name = "TxtScadTrasportato"
        Me.TxtScadTrasportato.ResetOnSpace = False
        Me.TxtScadTrasportato.Size = New System.Drawing.Size(75, 21)
        Me.TxtScadTrasportato.TabIndex = 17
        Me.TxtScadTrasportato.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtScadTrasportato.ValidatingType = GetType(Date)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(604, 226)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 16)
        Me.Label6.TabIndex = 144
        Me.Label6.Text = "scadenza"
        '
        'TxtPolizzaTrasp
        '
        Me.TxtPolizzaTrasp.Location = New System.Drawing.Point(501, 224)
        Me.TxtPolizzaTrasp.MaxLength = 20
        Me.TxtPolizzaTrasp.Name = "TxtPolizzaTrasp"
        Me.TxtPolizzaTrasp.Size = New System.Drawing.Size(88, 20)
        Me.TxtPolizzaTrasp.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(434, 224)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 16)
        Me.Label7.TabIndex = 142
        Me.Label7.Text = "n°polizza"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 225)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 16)
        Me.Label8.TabIndex = 140
        Me.Label8.Text = "Via"
        '
        'TxtViaAssTrasp
        '
        Me.TxtViaAssTrasp.Location = New System.Drawing.Point(164, 225)
        Me.TxtViaAssTrasp.MaxLength = 100
        Me.TxtViaAssTrasp.Name = "TxtViaAssTrasp"
        Me.TxtViaAssTrasp.Size = New System.Drawing.Size(233, 20)
        Me.TxtViaAssTrasp.TabIndex = 15
        '
        'TxtAgenziaTrasp
        '
        Me.TxtAgenziaTrasp.Location = New System.Drawing.Point(501, 198)
        Me.TxtAgenziaTrasp.MaxLength = 50
        Me.TxtAgenziaTrasp.Name = "TxtAgenziaTrasp"
        Me.TxtAgenziaTrasp.Size = New System.Drawing.Size(259, 20)
        Me.TxtAgenziaTrasp.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(434, 203)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 16)
        Me.Label9.TabIndex = 138
        Me.Label9.Text = "Agenzia"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 200)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(126, 16)
        Me.Label10.TabIndex = 137
        Me.Label10.Text = "Comp. assicuratrice"
        '
        'TxtAssiTrasportato
        '
        Me.TxtAssiTrasportato.BackColor = System.Drawing.Color.White
        Me.TxtAssiTrasportato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtAssiTrasportato.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtAssiTrasportato.Location = New System.Drawing.Point(164, 200)
        Me.TxtAssiTrasportato.MaxLength = 50
        Me.TxtAssiTrasportato.Name = "TxtAssiTrasportato"
        Me.TxtAssiTrasportato.Size = New System.Drawing.Size(233, 21)
        Me.TxtAssiTrasportato.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 135)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(295, 16)
        Me.Label11.TabIndex = 135
        Me.Label11.Text = "Dati del proprietario (se diverso dal conducente)"
        '
        'TxtTipoMezzoCond
        '
        Me.TxtTipoMezzoCond.Location = New System.Drawing.Point(164, 100)
        Me.TxtTipoMezzoCond.MaxLength = 50
        Me.TxtTipoMezzoCond.Name = "TxtTipoMezzoCond"
        Me.TxtTipoMezzoCond.Size = New System.Drawing.Size(233, 20)
        Me.TxtTipoMezzoCond.TabIndex = 9
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(12, 75)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 16)
        Me.Label16.TabIndex = 131
        Me.Label16.Text = "Via"
        '
        'TxtViaTrasportato
        '
        Me.TxtViaTrasportato.Location = New System.Drawing.Point(164, 77)
        Me.TxtViaTrasportato.MaxLength = 100
        Me.TxtViaTrasportato.Name = "TxtViaTrasportato"
        Me.TxtViaTrasportato.Size = New System.Drawing.Size(233, 20)
        Me.TxtViaTrasportato.TabIndex = 6
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(475, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(45, 16)
        Me.Label17.TabIndex = 130
        Me.Label17.Text = "Nome"
        '
        'TxtNomeTrasportato
        '
        Me.TxtNomeTrasportato.BackColor = System.Drawing.Color.White
        Me.TxtNomeTrasportato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtNomeTrasportato.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNomeTrasportato.Location = New System.Drawing.Point(528, 28)
        Me.TxtNomeTrasportato.MaxLength = 50
        Me.TxtNomeTrasportato.Name = "TxtNomeTrasportato"
        Me.TxtNomeTrasportato.Size = New System.Drawing.Size(233, 21)
        Me.TxtNomeTrasportato.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(12, 28)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(67, 16)
        Me.Label18.TabIndex = 128
        Me.Label18.Text = "Cognome"
        '
        'TxtCognomeTrasp
        '
        Me.TxtCognomeTrasp.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCognomeTrasp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtCognomeTrasp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCognomeTrasp.Location = New System.Drawing.Point(164, 28)
        Me.TxtCognomeTrasp.MaxLength = 36
        Me.TxtCognomeTrasp.Name = "TxtCognomeTrasp"
        Me.TxtCognomeTrasp.Size = New System.Drawing.Size(233, 21)
        Me.TxtCognomeTrasp.TabIndex = 1
        '
        'LblTitolo3
        '
        Me.LblTitolo3.AutoSize = True
        Me.LblTitolo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitolo3.Location = New System.Drawing.Point(5, 4)
        Me.LblTitolo3.Name = "LblTitolo3"
        Me.LblTitolo3.Size = New System.Drawing.Size(135, 15)
        Me.LblTitolo3.TabIndex = 126
        Me.LblTitolo3.Text = "Dati del conducente"
        '
        'TxtViaAgenzia
        '
        Me.TxtViaAgenzia.Location = New System.Drawing.Point(215, -196)
        Me.TxtViaAgenzia.Name = "TxtViaAgenzia"
        Me.TxtViaAgenzia.Size = New System.Drawing.Size(231, 20)
        Me.TxtViaAgenzia.TabIndex = 125
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnCancella)
        Me.GroupBox4.Controls.Add(Me.btnSalvaTrasp)
        Me.GroupBox4.Controls.Add(Me.btnAnnulla)
        Me.GroupBox4.Location = New System.Drawing.Point(1, 260)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(770, 52)
        Me.GroupBox4.TabIndex = 156
        Me.GroupBox4.TabStop = False
        '
        'btnCancella
        '
        Me.btnCancella.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnCancella.Image = My.Resources.Resources.cancel
        Me.btnCancella.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancella.Location = New System.Drawing.Point(394, 12)
        Me.btnCancella.Name = "btnCancella"
        Me.btnCancella.Size = New System.Drawing.Size(135, 26)
        Me.btnCancella.TabIndex = 33
        Me.btnCancella.Text = "CANCELLA"
        Me.btnCancella.UseVisualStyleBackColor = True
        '
        'btnSalvaTrasp
        '
        Me.btnSalvaTrasp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvaTrasp.Image = My.Resources.Resources.button_ok1
        Me.btnSalvaTrasp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalvaTrasp.Location = New System.Drawing.Point(535, 12)
        Me.btnSalvaTrasp.Name = "btnSalvaTrasp"
        Me.btnSalvaTrasp.Size = New System.Drawing.Size(135, 26)
        Me.btnSalvaTrasp.TabIndex = 18
        Me.btnSalvaTrasp.Text = "SALVA"
        Me.btnSalvaTrasp.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.Location = New System.Drawing.Point(676, 11)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(88, 26)
        Me.btnAnnulla.TabIndex = 19
        Me.btnAnnulla.Text = "Indietro"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'txtTargaMezzoCond
        '
        Me.txtTargaMezzoCond.Location = New System.Drawing.Point(527, 101)
        Me.txtTargaMezzoCond.MaxLength = 10
        Me.txtTargaMezzoCond.Name = "txtTargaMezzoCond"
        Me.txtTargaMezzoCond.Size = New System.Drawing.Size(233, 20)
        Me.txtTargaMezzoCond.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 16)
        Me.Label2.TabIndex = 157
        Me.Label2.Text = "Tipo mezzo"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(434, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 16)
        Me.Label1.TabIndex = 159
        Me.Label1.Text = "Targa mezzo"
        '
        'txtProprietarioInfortunato
        '
        Me.txtProprietarioInfortunato.BackColor = System.Drawing.Color.White
        Me.txtProprietarioInfortunato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtProprietarioInfortunato.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProprietarioInfortunato.Location = New System.Drawing.Point(165, 154)
        Me.txtProprietarioInfortunato.MaxLength = 255
        Me.txtProprietarioInfortunato.Name = "txtProprietarioInfortunato"
        Me.txtProprietarioInfortunato.Size = New System.Drawing.Size(595, 21)
        Me.txtProprietarioInfortunato.TabIndex = 11
        '
        'Frm_Infortunato
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 298)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtProprietarioInfortunato)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTargaMezzoCond)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.CmbCAPTrasportato)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.TxtCivTrasportato)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.CmbCittaTrasportato)
        Me.Controls.Add(Me.TxtProvTrasportato)
        Me.Controls.Add(Me.CmbProvTrasportato)
        Me.Controls.Add(Me.TxtScadTrasportato)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtPolizzaTrasp)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtViaAssTrasp)
        Me.Controls.Add(Me.TxtAgenziaTrasp)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtAssiTrasportato)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtTipoMezzoCond)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TxtViaTrasportato)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TxtNomeTrasportato)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TxtCognomeTrasp)
        Me.Controls.Add(Me.LblTitolo3)
        Me.Controls.Add(Me.TxtViaAgenzia)
        Me.Name = "Frm_Infortunato"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Domande di Invalidità Civile vi@ Internet - Quadro A - Incidente stradale pro" & _
            "vocato da terzi - Dati Infortunato Trasportato"
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmbCAPTrasportato As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TxtCivTrasportato As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CmbCittaTrasportato As System.Windows.Forms.ComboBox
    Friend WithEvents TxtProvTrasportato As System.Windows.Forms.TextBox
    Friend WithEvents CmbProvTrasportato As System.Windows.Forms.ComboBox
    Friend WithEvents TxtScadTrasportato As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtPolizzaTrasp As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtViaAssTrasp As System.Windows.Forms.TextBox
    Friend WithEvents TxtAgenziaTrasp As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtAssiTrasportato As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtTipoMezzoCond As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtViaTrasportato As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtNomeTrasportato As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtCognomeTrasp As System.Windows.Forms.TextBox
    Friend WithEvents LblTitolo3 As System.Windows.Forms.Label
    Friend WithEvents TxtViaAgenzia As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSalvaTrasp As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents txtTargaMezzoCond As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtProprietarioInfortunato As System.Windows.Forms.TextBox
    Friend WithEvents btnCancella As System.Windows.Forms.Button
End Class
