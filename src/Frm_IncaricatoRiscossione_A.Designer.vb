<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_IncaricatoRiscossione_A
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
        Me.CmbCAPProfessionista = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtMisura = New System.Windows.Forms.TextBox
        Me.TxtCivProfessionista = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.CmbCittaProfessionista = New System.Windows.Forms.ComboBox
        Me.TxtProvProfessionista = New System.Windows.Forms.TextBox
        Me.CmbProvProfessionista = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ChkCostituito = New System.Windows.Forms.CheckBox
        Me.ChkPenaleInCorso = New System.Windows.Forms.CheckBox
        Me.ChkQuerela = New System.Windows.Forms.CheckBox
        Me.ChkReato = New System.Windows.Forms.CheckBox
        Me.ChkMisuraRisarcimento = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtViaProfessionista = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtNomeProfessionista = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtCognomeProfessionista = New System.Windows.Forms.TextBox
        Me.Lbl_IncaricatoRisarcimento = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnCancella = New System.Windows.Forms.Button
        Me.btnSalva = New System.Windows.Forms.Button
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmbCAPProfessionista
        '
        Me.CmbCAPProfessionista.BackColor = System.Drawing.Color.White
        Me.CmbCAPProfessionista.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CmbCAPProfessionista.FormattingEnabled = True
        Me.CmbCAPProfessionista.Location = New System.Drawing.Point(597, 84)
        Me.CmbCAPProfessionista.Name = "CmbCAPProfessionista"
        Me.CmbCAPProfessionista.Size = New System.Drawing.Size(107, 23)
        Me.CmbCAPProfessionista.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(556, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 16)
        Me.Label1.TabIndex = 144
        Me.Label1.Text = "CAP"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(445, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 16)
        Me.Label7.TabIndex = 143
        Me.Label7.Text = "n°"
        '
        'txtMisura
        '
        Me.txtMisura.BackColor = System.Drawing.Color.White
        Me.txtMisura.Enabled = False
        Me.txtMisura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtMisura.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMisura.Location = New System.Drawing.Point(271, 17)
        Me.txtMisura.MaxLength = 10
        Me.txtMisura.Name = "txtMisura"
        Me.txtMisura.Size = New System.Drawing.Size(82, 21)
        Me.txtMisura.TabIndex = 9
        '
        'TxtCivProfessionista
        '
        Me.TxtCivProfessionista.BackColor = System.Drawing.Color.White
        Me.TxtCivProfessionista.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtCivProfessionista.Location = New System.Drawing.Point(470, 84)
        Me.TxtCivProfessionista.MaxLength = 10
        Me.TxtCivProfessionista.Name = "TxtCivProfessionista"
        Me.TxtCivProfessionista.Size = New System.Drawing.Size(86, 21)
        Me.TxtCivProfessionista.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(53, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 141
        Me.Label5.Text = "Provincia"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(430, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 16)
        Me.Label6.TabIndex = 140
        Me.Label6.Text = "Città"
        '
        'CmbCittaProfessionista
        '
        Me.CmbCittaProfessionista.BackColor = System.Drawing.Color.White
        Me.CmbCittaProfessionista.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CmbCittaProfessionista.FormattingEnabled = True
        Me.CmbCittaProfessionista.Location = New System.Drawing.Point(470, 59)
        Me.CmbCittaProfessionista.Name = "CmbCittaProfessionista"
        Me.CmbCittaProfessionista.Size = New System.Drawing.Size(234, 23)
        Me.CmbCittaProfessionista.TabIndex = 5
        '
        'TxtProvProfessionista
        '
        Me.TxtProvProfessionista.BackColor = System.Drawing.Color.White
        Me.TxtProvProfessionista.Enabled = False
        Me.TxtProvProfessionista.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtProvProfessionista.Location = New System.Drawing.Point(358, 59)
        Me.TxtProvProfessionista.MaxLength = 2
        Me.TxtProvProfessionista.Name = "TxtProvProfessionista"
        Me.TxtProvProfessionista.Size = New System.Drawing.Size(48, 21)
        Me.TxtProvProfessionista.TabIndex = 4
        '
        'CmbProvProfessionista
        '
        Me.CmbProvProfessionista.BackColor = System.Drawing.Color.White
        Me.CmbProvProfessionista.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CmbProvProfessionista.FormattingEnabled = True
        Me.CmbProvProfessionista.Location = New System.Drawing.Point(123, 59)
        Me.CmbProvProfessionista.Name = "CmbProvProfessionista"
        Me.CmbProvProfessionista.Size = New System.Drawing.Size(232, 23)
        Me.CmbProvProfessionista.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkCostituito)
        Me.GroupBox1.Controls.Add(Me.ChkPenaleInCorso)
        Me.GroupBox1.Controls.Add(Me.ChkQuerela)
        Me.GroupBox1.Controls.Add(Me.ChkReato)
        Me.GroupBox1.Controls.Add(Me.ChkMisuraRisarcimento)
        Me.GroupBox1.Controls.Add(Me.txtMisura)
        Me.GroupBox1.Location = New System.Drawing.Point(53, 111)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(651, 93)
        Me.GroupBox1.TabIndex = 136
        Me.GroupBox1.TabStop = False
        '
        'ChkCostituito
        '
        Me.ChkCostituito.AutoSize = True
        Me.ChkCostituito.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ChkCostituito.Location = New System.Drawing.Point(271, 69)
        Me.ChkCostituito.Name = "ChkCostituito"
        Me.ChkCostituito.Size = New System.Drawing.Size(317, 20)
        Me.ChkCostituito.TabIndex = 14
        Me.ChkCostituito.Text = "mi sono costituito o intendo costituirmi parte civile"
        Me.ChkCostituito.UseVisualStyleBackColor = True
        '
        'ChkPenaleInCorso
        '
        Me.ChkPenaleInCorso.AutoSize = True
        Me.ChkPenaleInCorso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ChkPenaleInCorso.Location = New System.Drawing.Point(271, 43)
        Me.ChkPenaleInCorso.Name = "ChkPenaleInCorso"
        Me.ChkPenaleInCorso.Size = New System.Drawing.Size(261, 20)
        Me.ChkPenaleInCorso.TabIndex = 13
        Me.ChkPenaleInCorso.Text = "esiste un procedimento penale in corso"
        Me.ChkPenaleInCorso.UseVisualStyleBackColor = True
        '
        'ChkQuerela
        '
        Me.ChkQuerela.AutoSize = True
        Me.ChkQuerela.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ChkQuerela.Location = New System.Drawing.Point(3, 67)
        Me.ChkQuerela.Name = "ChkQuerela"
        Me.ChkQuerela.Size = New System.Drawing.Size(148, 20)
        Me.ChkQuerela.TabIndex = 12
        Me.ChkQuerela.Text = "ho proposto querela"
        Me.ChkQuerela.UseVisualStyleBackColor = True
        '
        'ChkReato
        '
        Me.ChkReato.AutoSize = True
        Me.ChkReato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ChkReato.Location = New System.Drawing.Point(3, 43)
        Me.ChkReato.Name = "ChkReato"
        Me.ChkReato.Size = New System.Drawing.Size(230, 20)
        Me.ChkReato.TabIndex = 11
        Me.ChkReato.Text = "ritengo che il fatto costituisca reato"
        Me.ChkReato.UseVisualStyleBackColor = True
        '
        'ChkMisuraRisarcimento
        '
        Me.ChkMisuraRisarcimento.AutoSize = True
        Me.ChkMisuraRisarcimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ChkMisuraRisarcimento.Location = New System.Drawing.Point(3, 17)
        Me.ChkMisuraRisarcimento.Name = "ChkMisuraRisarcimento"
        Me.ChkMisuraRisarcimento.Size = New System.Drawing.Size(261, 20)
        Me.ChkMisuraRisarcimento.TabIndex = 10
        Me.ChkMisuraRisarcimento.Text = "il danno è stato risarcito - in che misura :"
        Me.ChkMisuraRisarcimento.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(89, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 16)
        Me.Label2.TabIndex = 134
        Me.Label2.Text = "Via"
        '
        'TxtViaProfessionista
        '
        Me.TxtViaProfessionista.Location = New System.Drawing.Point(123, 87)
        Me.TxtViaProfessionista.MaxLength = 100
        Me.TxtViaProfessionista.Name = "TxtViaProfessionista"
        Me.TxtViaProfessionista.Size = New System.Drawing.Size(283, 20)
        Me.TxtViaProfessionista.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(420, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 16)
        Me.Label3.TabIndex = 133
        Me.Label3.Text = "Nome"
        '
        'TxtNomeProfessionista
        '
        Me.TxtNomeProfessionista.BackColor = System.Drawing.Color.White
        Me.TxtNomeProfessionista.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtNomeProfessionista.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNomeProfessionista.Location = New System.Drawing.Point(471, 37)
        Me.TxtNomeProfessionista.MaxLength = 50
        Me.TxtNomeProfessionista.Name = "TxtNomeProfessionista"
        Me.TxtNomeProfessionista.Size = New System.Drawing.Size(233, 21)
        Me.TxtNomeProfessionista.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(50, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 16)
        Me.Label4.TabIndex = 131
        Me.Label4.Text = "Cognome"
        '
        'TxtCognomeProfessionista
        '
        Me.TxtCognomeProfessionista.BackColor = System.Drawing.Color.White
        Me.TxtCognomeProfessionista.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtCognomeProfessionista.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCognomeProfessionista.Location = New System.Drawing.Point(123, 37)
        Me.TxtCognomeProfessionista.MaxLength = 50
        Me.TxtCognomeProfessionista.Name = "TxtCognomeProfessionista"
        Me.TxtCognomeProfessionista.Size = New System.Drawing.Size(233, 21)
        Me.TxtCognomeProfessionista.TabIndex = 1
        '
        'Lbl_IncaricatoRisarcimento
        '
        Me.Lbl_IncaricatoRisarcimento.AutoSize = True
        Me.Lbl_IncaricatoRisarcimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_IncaricatoRisarcimento.Location = New System.Drawing.Point(12, 9)
        Me.Lbl_IncaricatoRisarcimento.Name = "Lbl_IncaricatoRisarcimento"
        Me.Lbl_IncaricatoRisarcimento.Size = New System.Drawing.Size(373, 15)
        Me.Lbl_IncaricatoRisarcimento.TabIndex = 146
        Me.Lbl_IncaricatoRisarcimento.Text = "Dati relativi all'incaricato per il recupero del risarcimento"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnCancella)
        Me.GroupBox4.Controls.Add(Me.btnSalva)
        Me.GroupBox4.Controls.Add(Me.btnAnnulla)
        Me.GroupBox4.Location = New System.Drawing.Point(53, 210)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(651, 42)
        Me.GroupBox4.TabIndex = 148
        Me.GroupBox4.TabStop = False
        '
        'btnCancella
        '
        Me.btnCancella.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnCancella.Image = My.Resources.Resources.cancel
        Me.btnCancella.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancella.Location = New System.Drawing.Point(270, 13)
        Me.btnCancella.Name = "btnCancella"
        Me.btnCancella.Size = New System.Drawing.Size(135, 26)
        Me.btnCancella.TabIndex = 33
        Me.btnCancella.Text = "CANCELLA"
        Me.btnCancella.UseVisualStyleBackColor = True
        '
        'btnSalva
        '
        Me.btnSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalva.Image = My.Resources.Resources.button_ok1
        Me.btnSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalva.Location = New System.Drawing.Point(411, 13)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(135, 26)
        Me.btnSalva.TabIndex = 12
        Me.btnSalva.Text = "SALVA"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.Location = New System.Drawing.Point(553, 13)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(88, 26)
        Me.btnAnnulla.TabIndex = 13
        Me.btnAnnulla.Text = "Indietro"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'Frm_IncaricatoRiscossione_A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(722, 265)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Lbl_IncaricatoRisarcimento)
        Me.Controls.Add(Me.CmbCAPProfessionista)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtCivProfessionista)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CmbCittaProfessionista)
        Me.Controls.Add(Me.TxtProvProfessionista)
        Me.Controls.Add(Me.CmbProvProfessionista)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtViaProfessionista)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtNomeProfessionista)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtCognomeProfessionista)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_IncaricatoRiscossione_A"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Domande di Invalidità Civile vi@ Internet - Quadro B - Incaricato per il recup" & _
            "ero del risarcimento"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmbCAPProfessionista As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMisura As System.Windows.Forms.TextBox
    Friend WithEvents TxtCivProfessionista As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CmbCittaProfessionista As System.Windows.Forms.ComboBox
    Friend WithEvents TxtProvProfessionista As System.Windows.Forms.TextBox
    Friend WithEvents CmbProvProfessionista As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtViaProfessionista As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtNomeProfessionista As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtCognomeProfessionista As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_IncaricatoRisarcimento As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btnCancella As System.Windows.Forms.Button
    Friend WithEvents ChkMisuraRisarcimento As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCostituito As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPenaleInCorso As System.Windows.Forms.CheckBox
    Friend WithEvents ChkQuerela As System.Windows.Forms.CheckBox
    Friend WithEvents ChkReato As System.Windows.Forms.CheckBox
End Class
