<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCert_Anagrafica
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
        Me.gbxSoggetto = New System.Windows.Forms.GroupBox
        Me.gbxMedico = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCodiceFiscaleSog = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSesso = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCognomeSog = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNomeSog = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDataNascita = New System.Windows.Forms.TextBox
        Me.txtLuogoNascita = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtIndirizzoSog = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtCodiceFiscaleMed = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtCognomeMed = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtNomeMed = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtIndirizzoMed = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtTelefonoMed = New System.Windows.Forms.TextBox
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.btnSalva = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.gbxSoggetto.SuspendLayout()
        Me.gbxMedico.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxSoggetto
        '
        Me.gbxSoggetto.Controls.Add(Me.Label1)
        Me.gbxSoggetto.Controls.Add(Me.txtCodiceFiscaleSog)
        Me.gbxSoggetto.Controls.Add(Me.Label2)
        Me.gbxSoggetto.Controls.Add(Me.txtSesso)
        Me.gbxSoggetto.Controls.Add(Me.Label3)
        Me.gbxSoggetto.Controls.Add(Me.txtCognomeSog)
        Me.gbxSoggetto.Controls.Add(Me.Label4)
        Me.gbxSoggetto.Controls.Add(Me.txtNomeSog)
        Me.gbxSoggetto.Controls.Add(Me.Label5)
        Me.gbxSoggetto.Controls.Add(Me.txtDataNascita)
        Me.gbxSoggetto.Controls.Add(Me.txtLuogoNascita)
        Me.gbxSoggetto.Controls.Add(Me.Label6)
        Me.gbxSoggetto.Controls.Add(Me.txtIndirizzoSog)
        Me.gbxSoggetto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxSoggetto.Location = New System.Drawing.Point(12, 5)
        Me.gbxSoggetto.Name = "gbxSoggetto"
        Me.gbxSoggetto.Size = New System.Drawing.Size(560, 165)
        Me.gbxSoggetto.TabIndex = 0
        Me.gbxSoggetto.TabStop = False
        Me.gbxSoggetto.Text = "Dati del paziente"
        '
        'gbxMedico
        '
        Me.gbxMedico.Controls.Add(Me.Label7)
        Me.gbxMedico.Controls.Add(Me.txtCodiceFiscaleMed)
        Me.gbxMedico.Controls.Add(Me.Label8)
        Me.gbxMedico.Controls.Add(Me.txtCognomeMed)
        Me.gbxMedico.Controls.Add(Me.Label9)
        Me.gbxMedico.Controls.Add(Me.txtNomeMed)
        Me.gbxMedico.Controls.Add(Me.Label10)
        Me.gbxMedico.Controls.Add(Me.txtIndirizzoMed)
        Me.gbxMedico.Controls.Add(Me.Label11)
        Me.gbxMedico.Controls.Add(Me.txtTelefonoMed)
        Me.gbxMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxMedico.Location = New System.Drawing.Point(12, 176)
        Me.gbxMedico.Name = "gbxMedico"
        Me.gbxMedico.Size = New System.Drawing.Size(560, 140)
        Me.gbxMedico.TabIndex = 1
        Me.gbxMedico.TabStop = False
        Me.gbxMedico.Text = "Dati del medico certificatore"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnAnnulla)
        Me.GroupBox4.Controls.Add(Me.btnSalva)
        Me.GroupBox4.Controls.Add(Me.btnNext)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 320)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(560, 50)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(15, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Codice Fiscale"
        '
        'txtCodiceFiscaleSog
        '
        Me.txtCodiceFiscaleSog.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodiceFiscaleSog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtCodiceFiscaleSog.Location = New System.Drawing.Point(130, 25)
        Me.txtCodiceFiscaleSog.MaxLength = 16
        Me.txtCodiceFiscaleSog.Name = "txtCodiceFiscaleSog"
        Me.txtCodiceFiscaleSog.Size = New System.Drawing.Size(160, 21)
        Me.txtCodiceFiscaleSog.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(320, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Sesso"
        '
        'txtSesso
        '
        Me.txtSesso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtSesso.Location = New System.Drawing.Point(370, 25)
        Me.txtSesso.Name = "txtSesso"
        Me.txtSesso.ReadOnly = True
        Me.txtSesso.Size = New System.Drawing.Size(40, 21)
        Me.txtSesso.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(15, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Cognome"
        '
        'txtCognomeSog
        '
        Me.txtCognomeSog.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCognomeSog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtCognomeSog.Location = New System.Drawing.Point(130, 52)
        Me.txtCognomeSog.Name = "txtCognomeSog"
        Me.txtCognomeSog.Size = New System.Drawing.Size(410, 21)
        Me.txtCognomeSog.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label4.Location = New System.Drawing.Point(15, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Nome"
        '
        'txtNomeSog
        '
        Me.txtNomeSog.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomeSog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtNomeSog.Location = New System.Drawing.Point(130, 79)
        Me.txtNomeSog.Name = "txtNomeSog"
        Me.txtNomeSog.Size = New System.Drawing.Size(410, 21)
        Me.txtNomeSog.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label5.Location = New System.Drawing.Point(15, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Nascita"
        '
        'txtDataNascita
        '
        Me.txtDataNascita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtDataNascita.Location = New System.Drawing.Point(130, 106)
        Me.txtDataNascita.Name = "txtDataNascita"
        Me.txtDataNascita.ReadOnly = True
        Me.txtDataNascita.Size = New System.Drawing.Size(90, 21)
        Me.txtDataNascita.TabIndex = 12
        '
        'txtLuogoNascita
        '
        Me.txtLuogoNascita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtLuogoNascita.Location = New System.Drawing.Point(225, 106)
        Me.txtLuogoNascita.Name = "txtLuogoNascita"
        Me.txtLuogoNascita.ReadOnly = True
        Me.txtLuogoNascita.Size = New System.Drawing.Size(315, 21)
        Me.txtLuogoNascita.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label6.Location = New System.Drawing.Point(15, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Indirizzo"
        '
        'txtIndirizzoSog
        '
        Me.txtIndirizzoSog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtIndirizzoSog.Location = New System.Drawing.Point(130, 133)
        Me.txtIndirizzoSog.Name = "txtIndirizzoSog"
        Me.txtIndirizzoSog.Size = New System.Drawing.Size(410, 21)
        Me.txtIndirizzoSog.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label7.Location = New System.Drawing.Point(15, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Codice Fiscale"
        '
        'txtCodiceFiscaleMed
        '
        Me.txtCodiceFiscaleMed.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodiceFiscaleMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtCodiceFiscaleMed.Location = New System.Drawing.Point(130, 25)
        Me.txtCodiceFiscaleMed.MaxLength = 16
        Me.txtCodiceFiscaleMed.Name = "txtCodiceFiscaleMed"
        Me.txtCodiceFiscaleMed.Size = New System.Drawing.Size(160, 21)
        Me.txtCodiceFiscaleMed.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label8.Location = New System.Drawing.Point(15, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Cognome"
        '
        'txtCognomeMed
        '
        Me.txtCognomeMed.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCognomeMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtCognomeMed.Location = New System.Drawing.Point(130, 52)
        Me.txtCognomeMed.Name = "txtCognomeMed"
        Me.txtCognomeMed.Size = New System.Drawing.Size(410, 21)
        Me.txtCognomeMed.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label9.Location = New System.Drawing.Point(15, 82)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Nome"
        '
        'txtNomeMed
        '
        Me.txtNomeMed.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomeMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtNomeMed.Location = New System.Drawing.Point(130, 79)
        Me.txtNomeMed.Name = "txtNomeMed"
        Me.txtNomeMed.Size = New System.Drawing.Size(410, 21)
        Me.txtNomeMed.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label10.Location = New System.Drawing.Point(15, 109)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Indirizzo"
        '
        'txtIndirizzoMed
        '
        Me.txtIndirizzoMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtIndirizzoMed.Location = New System.Drawing.Point(130, 106)
        Me.txtIndirizzoMed.Name = "txtIndirizzoMed"
        Me.txtIndirizzoMed.Size = New System.Drawing.Size(250, 21)
        Me.txtIndirizzoMed.TabIndex = 23
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label11.Location = New System.Drawing.Point(390, 109)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Telefono"
        '
        'txtTelefonoMed
        '
        Me.txtTelefonoMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtTelefonoMed.Location = New System.Drawing.Point(450, 106)
        Me.txtTelefonoMed.Name = "txtTelefonoMed"
        Me.txtTelefonoMed.Size = New System.Drawing.Size(90, 21)
        Me.txtTelefonoMed.TabIndex = 25
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(15, 16)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(88, 26)
        Me.btnAnnulla.TabIndex = 26
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'btnSalva
        '
        Me.btnSalva.Location = New System.Drawing.Point(366, 16)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(88, 26)
        Me.btnSalva.TabIndex = 27
        Me.btnSalva.Text = "Salva"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Enabled = False
        Me.btnNext.Location = New System.Drawing.Point(462, 16)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(88, 26)
        Me.btnNext.TabIndex = 28
        Me.btnNext.Text = "Avanti"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'FrmCert_Anagrafica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 380)
        Me.Controls.Add(Me.gbxSoggetto)
        Me.Controls.Add(Me.gbxMedico)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmCert_Anagrafica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Acquisizione Certificato Medico - DATI ANAGRAFICI"
        Me.gbxSoggetto.ResumeLayout(False)
        Me.gbxSoggetto.PerformLayout()
        Me.gbxMedico.ResumeLayout(False)
        Me.gbxMedico.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxSoggetto As System.Windows.Forms.GroupBox
    Friend WithEvents gbxMedico As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodiceFiscaleSog As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSesso As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCognomeSog As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNomeSog As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDataNascita As System.Windows.Forms.TextBox
    Friend WithEvents txtLuogoNascita As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIndirizzoSog As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCodiceFiscaleMed As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCognomeMed As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNomeMed As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtIndirizzoMed As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtTelefonoMed As System.Windows.Forms.TextBox
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
End Class
