<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Conducente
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
        Me.CboCAPConducente = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.TXTCivConducente = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cboCittaConducente = New System.Windows.Forms.ComboBox
        Me.txtProvConducente = New System.Windows.Forms.TextBox
        Me.cboProConducente = New System.Windows.Forms.ComboBox
        Me.txtScadenzaPolizzaCond = New System.Windows.Forms.MaskedTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPolizConducente = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtViaAssicConducente = New System.Windows.Forms.TextBox
        Me.TxtAgenziaConducente = New System.Windows.Forms.TextBox
        Me.LblAgenzia2 = New System.Windows.Forms.Label
        Me.LblCompAss = New System.Windows.Forms.Label
        Me.TxtCompagniaConducente = New System.Windows.Forms.TextBox
        Me.LblTitolo2 = New System.Windows.Forms.Label
        Me.TxtTipoMezzoResp = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.LblVia2 = New System.Windows.Forms.Label
        Me.TxtViaConducente = New System.Windows.Forms.TextBox
        Me.LblNome = New System.Windows.Forms.Label
        Me.TxtNomeConducente = New System.Windows.Forms.TextBox
        Me.LblCognome = New System.Windows.Forms.Label
        Me.txtCognomeConducente = New System.Windows.Forms.TextBox
        Me.LblTitolo = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnCancella = New System.Windows.Forms.Button
        Me.btnSalvaConducente = New System.Windows.Forms.Button
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.txtProprietario = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTargaMezzoResp = New System.Windows.Forms.TextBox
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'CboCAPConducente
        '
        Me.CboCAPConducente.BackColor = System.Drawing.Color.White
        Me.CboCAPConducente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CboCAPConducente.FormattingEnabled = True
        Me.CboCAPConducente.Location = New System.Drawing.Point(642, 77)
        Me.CboCAPConducente.Name = "CboCAPConducente"
        Me.CboCAPConducente.Size = New System.Drawing.Size(107, 23)
        Me.CboCAPConducente.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(599, 80)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 16)
        Me.Label21.TabIndex = 144
        Me.Label21.Text = "CAP"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(488, 79)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(19, 16)
        Me.Label22.TabIndex = 143
        Me.Label22.Text = "n°"
        '
        'TXTCivConducente
        '
        Me.TXTCivConducente.BackColor = System.Drawing.Color.White
        Me.TXTCivConducente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TXTCivConducente.Location = New System.Drawing.Point(516, 78)
        Me.TXTCivConducente.MaxLength = 10
        Me.TXTCivConducente.Name = "TXTCivConducente"
        Me.TXTCivConducente.Size = New System.Drawing.Size(47, 21)
        Me.TXTCivConducente.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(12, 55)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 16)
        Me.Label19.TabIndex = 141
        Me.Label19.Text = "Provincia"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(473, 57)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(34, 16)
        Me.Label20.TabIndex = 140
        Me.Label20.Text = "Città"
        '
        'cboCittaConducente
        '
        Me.cboCittaConducente.BackColor = System.Drawing.Color.White
        Me.cboCittaConducente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboCittaConducente.FormattingEnabled = True
        Me.cboCittaConducente.Location = New System.Drawing.Point(515, 52)
        Me.cboCittaConducente.Name = "cboCittaConducente"
        Me.cboCittaConducente.Size = New System.Drawing.Size(234, 23)
        Me.cboCittaConducente.TabIndex = 5
        '
        'txtProvConducente
        '
        Me.txtProvConducente.BackColor = System.Drawing.Color.White
        Me.txtProvConducente.Enabled = False
        Me.txtProvConducente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtProvConducente.Location = New System.Drawing.Point(399, 54)
        Me.txtProvConducente.MaxLength = 2
        Me.txtProvConducente.Name = "txtProvConducente"
        Me.txtProvConducente.Size = New System.Drawing.Size(48, 21)
        Me.txtProvConducente.TabIndex = 4
        '
        'cboProConducente
        '
        Me.cboProConducente.BackColor = System.Drawing.Color.White
        Me.cboProConducente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboProConducente.FormattingEnabled = True
        Me.cboProConducente.Location = New System.Drawing.Point(151, 52)
        Me.cboProConducente.Name = "cboProConducente"
        Me.cboProConducente.Size = New System.Drawing.Size(232, 23)
        Me.cboProConducente.TabIndex = 3
        '
        'txtScadenzaPolizzaCond
        '
        Me.txtScadenzaPolizzaCond.BackColor = System.Drawing.Color.White
        Me.txtScadenzaPolizzaCond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtScadenzaPolizzaCond.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtScadenzaPolizzaCond.Location = New System.Drawing.Point(674, 225)
        Me.txtScadenzaPolizzaCond.Mask = "00/00/0000"
        Me.txtScadenzaPolizzaCond.Name = "txtScadenzaPolizzaCond"
        Me.txtScadenzaPolizzaCond.Size = New System.Drawing.Size(75, 21)
        Me.txtScadenzaPolizzaCond.TabIndex = 17
        Me.txtScadenzaPolizzaCond.ValidatingType = GetType(Date)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(606, 225)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 16)
        Me.Label3.TabIndex = 134
        Me.Label3.Text = "scadenza"
        '
        'txtPolizConducente
        '
        Me.txtPolizConducente.Location = New System.Drawing.Point(516, 225)
        Me.txtPolizConducente.MaxLength = 10
        Me.txtPolizConducente.Name = "txtPolizConducente"
        Me.txtPolizConducente.Size = New System.Drawing.Size(89, 20)
        Me.txtPolizConducente.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(446, 225)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 16)
        Me.Label4.TabIndex = 132
        Me.Label4.Text = "n°polizza"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 225)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 16)
        Me.Label5.TabIndex = 130
        Me.Label5.Text = "Via"
        '
        'txtViaAssicConducente
        '
        Me.txtViaAssicConducente.Location = New System.Drawing.Point(151, 225)
        Me.txtViaAssicConducente.MaxLength = 100
        Me.txtViaAssicConducente.Name = "txtViaAssicConducente"
        Me.txtViaAssicConducente.Size = New System.Drawing.Size(233, 20)
        Me.txtViaAssicConducente.TabIndex = 15
        '
        'TxtAgenziaConducente
        '
        Me.TxtAgenziaConducente.Location = New System.Drawing.Point(516, 200)
        Me.TxtAgenziaConducente.MaxLength = 50
        Me.TxtAgenziaConducente.Name = "TxtAgenziaConducente"
        Me.TxtAgenziaConducente.Size = New System.Drawing.Size(150, 20)
        Me.TxtAgenziaConducente.TabIndex = 14
        '
        'LblAgenzia2
        '
        Me.LblAgenzia2.AutoSize = True
        Me.LblAgenzia2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAgenzia2.Location = New System.Drawing.Point(450, 200)
        Me.LblAgenzia2.Name = "LblAgenzia2"
        Me.LblAgenzia2.Size = New System.Drawing.Size(57, 16)
        Me.LblAgenzia2.TabIndex = 128
        Me.LblAgenzia2.Text = "Agenzia"
        '
        'LblCompAss
        '
        Me.LblCompAss.AutoSize = True
        Me.LblCompAss.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCompAss.Location = New System.Drawing.Point(12, 200)
        Me.LblCompAss.Name = "LblCompAss"
        Me.LblCompAss.Size = New System.Drawing.Size(126, 16)
        Me.LblCompAss.TabIndex = 127
        Me.LblCompAss.Text = "Comp. assicuratrice"
        '
        'TxtCompagniaConducente
        '
        Me.TxtCompagniaConducente.BackColor = System.Drawing.Color.White
        Me.TxtCompagniaConducente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtCompagniaConducente.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCompagniaConducente.Location = New System.Drawing.Point(150, 200)
        Me.TxtCompagniaConducente.MaxLength = 50
        Me.TxtCompagniaConducente.Name = "TxtCompagniaConducente"
        Me.TxtCompagniaConducente.Size = New System.Drawing.Size(233, 21)
        Me.TxtCompagniaConducente.TabIndex = 13
        '
        'LblTitolo2
        '
        Me.LblTitolo2.AutoSize = True
        Me.LblTitolo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitolo2.Location = New System.Drawing.Point(12, 137)
        Me.LblTitolo2.Name = "LblTitolo2"
        Me.LblTitolo2.Size = New System.Drawing.Size(295, 16)
        Me.LblTitolo2.TabIndex = 125
        Me.LblTitolo2.Text = "Dati del proprietario (se diverso dal conducente)"
        '
        'TxtTipoMezzoResp
        '
        Me.TxtTipoMezzoResp.Location = New System.Drawing.Point(150, 101)
        Me.TxtTipoMezzoResp.MaxLength = 30
        Me.TxtTipoMezzoResp.Name = "TxtTipoMezzoResp"
        Me.TxtTipoMezzoResp.Size = New System.Drawing.Size(233, 20)
        Me.TxtTipoMezzoResp.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 16)
        Me.Label2.TabIndex = 123
        Me.Label2.Text = "Tipo mezzo"
        '
        'LblVia2
        '
        Me.LblVia2.AutoSize = True
        Me.LblVia2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVia2.Location = New System.Drawing.Point(12, 77)
        Me.LblVia2.Name = "LblVia2"
        Me.LblVia2.Size = New System.Drawing.Size(28, 16)
        Me.LblVia2.TabIndex = 121
        Me.LblVia2.Text = "Via"
        '
        'TxtViaConducente
        '
        Me.TxtViaConducente.Location = New System.Drawing.Point(150, 79)
        Me.TxtViaConducente.MaxLength = 100
        Me.TxtViaConducente.Name = "TxtViaConducente"
        Me.TxtViaConducente.Size = New System.Drawing.Size(233, 20)
        Me.TxtViaConducente.TabIndex = 6
        '
        'LblNome
        '
        Me.LblNome.AutoSize = True
        Me.LblNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNome.Location = New System.Drawing.Point(465, 33)
        Me.LblNome.Name = "LblNome"
        Me.LblNome.Size = New System.Drawing.Size(45, 16)
        Me.LblNome.TabIndex = 120
        Me.LblNome.Text = "Nome"
        '
        'TxtNomeConducente
        '
        Me.TxtNomeConducente.BackColor = System.Drawing.Color.White
        Me.TxtNomeConducente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtNomeConducente.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNomeConducente.Location = New System.Drawing.Point(515, 28)
        Me.TxtNomeConducente.MaxLength = 50
        Me.TxtNomeConducente.Name = "TxtNomeConducente"
        Me.TxtNomeConducente.Size = New System.Drawing.Size(233, 21)
        Me.TxtNomeConducente.TabIndex = 2
        '
        'LblCognome
        '
        Me.LblCognome.AutoSize = True
        Me.LblCognome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCognome.Location = New System.Drawing.Point(12, 33)
        Me.LblCognome.Name = "LblCognome"
        Me.LblCognome.Size = New System.Drawing.Size(67, 16)
        Me.LblCognome.TabIndex = 118
        Me.LblCognome.Text = "Cognome"
        '
        'txtCognomeConducente
        '
        Me.txtCognomeConducente.BackColor = System.Drawing.Color.White
        Me.txtCognomeConducente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtCognomeConducente.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCognomeConducente.Location = New System.Drawing.Point(150, 27)
        Me.txtCognomeConducente.MaxLength = 50
        Me.txtCognomeConducente.Name = "txtCognomeConducente"
        Me.txtCognomeConducente.Size = New System.Drawing.Size(233, 21)
        Me.txtCognomeConducente.TabIndex = 1
        '
        'LblTitolo
        '
        Me.LblTitolo.AutoSize = True
        Me.LblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitolo.Location = New System.Drawing.Point(0, 7)
        Me.LblTitolo.Name = "LblTitolo"
        Me.LblTitolo.Size = New System.Drawing.Size(229, 15)
        Me.LblTitolo.TabIndex = 116
        Me.LblTitolo.Text = "Dati del Conducente Responsabile"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnCancella)
        Me.GroupBox4.Controls.Add(Me.btnSalvaConducente)
        Me.GroupBox4.Controls.Add(Me.btnAnnulla)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 260)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(767, 42)
        Me.GroupBox4.TabIndex = 146
        Me.GroupBox4.TabStop = False
        '
        'btnCancella
        '
        Me.btnCancella.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnCancella.Image = My.Resources.Resources.cancel
        Me.btnCancella.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancella.Location = New System.Drawing.Point(387, 13)
        Me.btnCancella.Name = "btnCancella"
        Me.btnCancella.Size = New System.Drawing.Size(135, 26)
        Me.btnCancella.TabIndex = 32
        Me.btnCancella.Text = "CANCELLA"
        Me.btnCancella.UseVisualStyleBackColor = True
        '
        'btnSalvaConducente
        '
        Me.btnSalvaConducente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvaConducente.Image = My.Resources.Resources.button_ok1
        Me.btnSalvaConducente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalvaConducente.Location = New System.Drawing.Point(528, 12)
        Me.btnSalvaConducente.Name = "btnSalvaConducente"
        Me.btnSalvaConducente.Size = New System.Drawing.Size(135, 26)
        Me.btnSalvaConducente.TabIndex = 30
        Me.btnSalvaConducente.Text = "SALVA"
        Me.btnSalvaConducente.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.Location = New System.Drawing.Point(669, 12)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(88, 26)
        Me.btnAnnulla.TabIndex = 31
        Me.btnAnnulla.Text = "Indietro"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'txtProprietario
        '
        Me.txtProprietario.BackColor = System.Drawing.Color.White
        Me.txtProprietario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtProprietario.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProprietario.Location = New System.Drawing.Point(151, 157)
        Me.txtProprietario.MaxLength = 255
        Me.txtProprietario.Name = "txtProprietario"
        Me.txtProprietario.Size = New System.Drawing.Size(597, 21)
        Me.txtProprietario.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(420, 101)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 16)
        Me.Label7.TabIndex = 151
        Me.Label7.Text = "Targa mezzo"
        '
        'txtTargaMezzoResp
        '
        Me.txtTargaMezzoResp.Location = New System.Drawing.Point(516, 102)
        Me.txtTargaMezzoResp.MaxLength = 10
        Me.txtTargaMezzoResp.Name = "txtTargaMezzoResp"
        Me.txtTargaMezzoResp.Size = New System.Drawing.Size(233, 20)
        Me.txtTargaMezzoResp.TabIndex = 10
        '
        'Frm_Conducente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 303)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtTargaMezzoResp)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtProprietario)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.CboCAPConducente)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.TXTCivConducente)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.cboCittaConducente)
        Me.Controls.Add(Me.txtProvConducente)
        Me.Controls.Add(Me.cboProConducente)
        Me.Controls.Add(Me.txtScadenzaPolizzaCond)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtPolizConducente)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtViaAssicConducente)
        Me.Controls.Add(Me.TxtAgenziaConducente)
        Me.Controls.Add(Me.LblAgenzia2)
        Me.Controls.Add(Me.LblCompAss)
        Me.Controls.Add(Me.TxtCompagniaConducente)
        Me.Controls.Add(Me.LblTitolo2)
        Me.Controls.Add(Me.TxtTipoMezzoResp)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblVia2)
        Me.Controls.Add(Me.TxtViaConducente)
        Me.Controls.Add(Me.LblNome)
        Me.Controls.Add(Me.TxtNomeConducente)
        Me.Controls.Add(Me.LblCognome)
        Me.Controls.Add(Me.txtCognomeConducente)
        Me.Controls.Add(Me.LblTitolo)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Conducente"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Domande di Invalidità Civile vi@ Internet - Quadro A - Incidente stradal" & _
            "e provocato da terzi - Dati Conducente Responsabile"
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CboCAPConducente As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TXTCivConducente As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboCittaConducente As System.Windows.Forms.ComboBox
    Friend WithEvents txtProvConducente As System.Windows.Forms.TextBox
    Friend WithEvents cboProConducente As System.Windows.Forms.ComboBox
    Friend WithEvents txtScadenzaPolizzaCond As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPolizConducente As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtViaAssicConducente As System.Windows.Forms.TextBox
    Friend WithEvents TxtAgenziaConducente As System.Windows.Forms.TextBox
    Friend WithEvents LblAgenzia2 As System.Windows.Forms.Label
    Friend WithEvents LblCompAss As System.Windows.Forms.Label
    Friend WithEvents TxtCompagniaConducente As System.Windows.Forms.TextBox
    Friend WithEvents LblTitolo2 As System.Windows.Forms.Label
    Friend WithEvents TxtTipoMezzoResp As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblVia2 As System.Windows.Forms.Label
    Friend WithEvents TxtViaConducente As System.Windows.Forms.TextBox
    Friend WithEvents LblNome As System.Windows.Forms.Label
    Friend WithEvents TxtNomeConducente As System.Windows.Forms.TextBox
    Friend WithEvents LblCognome As System.Windows.Forms.Label
    Friend WithEvents txtCognomeConducente As System.Windows.Forms.TextBox
    Friend WithEvents LblTitolo As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSalvaConducente As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents txtProprietario As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTargaMezzoResp As System.Windows.Forms.TextBox
    Friend WithEvents btnCancella As System.Windows.Forms.Button
End Class
