<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_DescEvento_A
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnCancella = New System.Windows.Forms.Button()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.GBAutorita = New System.Windows.Forms.GroupBox()
        Me.ChkProcedimentoCiv = New System.Windows.Forms.CheckBox()
        Me.ChkDenunciaAss = New System.Windows.Forms.CheckBox()
        Me.TxtUfficioGiudiziario = New System.Windows.Forms.TextBox()
        Me.TxtAutIntervenute = New System.Windows.Forms.TextBox()
        Me.Lbltitolo2 = New System.Windows.Forms.Label()
        Me.TxtTestimoni = New System.Windows.Forms.TextBox()
        Me.LblTestimoni = New System.Windows.Forms.Label()
        Me.TxtDescrizioneEvento = New System.Windows.Forms.RichTextBox()
        Me.LblDescrizioneGen = New System.Windows.Forms.Label()
        Me.LblTitolo = New System.Windows.Forms.Label()
        Me.GroupBox4.SuspendLayout()
        Me.GBAutorita.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(146, 15)
        Me.Label1.TabIndex = 158
        Me.Label1.Text = "Dati relativi all'evento"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnCancella)
        Me.GroupBox4.Controls.Add(Me.btnSalva)
        Me.GroupBox4.Controls.Add(Me.btnAnnulla)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 290)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(770, 42)
        Me.GroupBox4.TabIndex = 157
        Me.GroupBox4.TabStop = False
        '
        'btnCancella
        '
        Me.btnCancella.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnCancella.Image = My.Resources.Resources.cancel
        Me.btnCancella.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancella.Location = New System.Drawing.Point(387, 12)
        Me.btnCancella.Name = "btnCancella"
        Me.btnCancella.Size = New System.Drawing.Size(135, 26)
        Me.btnCancella.TabIndex = 32
        Me.btnCancella.Text = "CANCELLA"
        Me.btnCancella.UseVisualStyleBackColor = True
        '
        'btnSalva
        '
        Me.btnSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalva.Image = My.Resources.Resources.button_ok1
        Me.btnSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalva.Location = New System.Drawing.Point(528, 12)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(135, 26)
        Me.btnSalva.TabIndex = 30
        Me.btnSalva.Text = "SALVA"
        Me.btnSalva.UseVisualStyleBackColor = True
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
        'GBAutorita
        '
        Me.GBAutorita.Controls.Add(Me.ChkProcedimentoCiv)
        Me.GBAutorita.Controls.Add(Me.ChkDenunciaAss)
        Me.GBAutorita.Controls.Add(Me.TxtUfficioGiudiziario)
        Me.GBAutorita.Location = New System.Drawing.Point(142, 200)
        Me.GBAutorita.Name = "GBAutorita"
        Me.GBAutorita.Size = New System.Drawing.Size(631, 84)
        Me.GBAutorita.TabIndex = 156
        Me.GBAutorita.TabStop = False
        '
        'ChkProcedimentoCiv
        '
        Me.ChkProcedimentoCiv.AutoSize = True
        Me.ChkProcedimentoCiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ChkProcedimentoCiv.Location = New System.Drawing.Point(6, 34)
        Me.ChkProcedimentoCiv.Name = "ChkProcedimentoCiv"
        Me.ChkProcedimentoCiv.Size = New System.Drawing.Size(558, 20)
        Me.ChkProcedimentoCiv.TabIndex = 6
        Me.ChkProcedimentoCiv.Text = "Per il risarcimento  del danno è in corso il procedimento civile presso l'ufficio " & _
            "giudiziario di:"
        Me.ChkProcedimentoCiv.UseVisualStyleBackColor = True
        '
        'ChkDenunciaAss
        '
        Me.ChkDenunciaAss.AutoSize = True
        Me.ChkDenunciaAss.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ChkDenunciaAss.Location = New System.Drawing.Point(6, 9)
        Me.ChkDenunciaAss.Name = "ChkDenunciaAss"
        Me.ChkDenunciaAss.Size = New System.Drawing.Size(312, 20)
        Me.ChkDenunciaAss.TabIndex = 5
        Me.ChkDenunciaAss.Text = "Ho denunciato l'infortunio alla mia assicurazione"
        Me.ChkDenunciaAss.UseVisualStyleBackColor = True
        '
        'TxtUfficioGiudiziario
        '
        Me.TxtUfficioGiudiziario.BackColor = System.Drawing.Color.White
        Me.TxtUfficioGiudiziario.Enabled = False
        Me.TxtUfficioGiudiziario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtUfficioGiudiziario.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtUfficioGiudiziario.Location = New System.Drawing.Point(6, 58)
        Me.TxtUfficioGiudiziario.MaxLength = 200
        Me.TxtUfficioGiudiziario.Name = "TxtUfficioGiudiziario"
        Me.TxtUfficioGiudiziario.Size = New System.Drawing.Size(612, 21)
        Me.TxtUfficioGiudiziario.TabIndex = 4
        '
        'TxtAutIntervenute
        '
        Me.TxtAutIntervenute.BackColor = System.Drawing.Color.White
        Me.TxtAutIntervenute.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtAutIntervenute.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtAutIntervenute.Location = New System.Drawing.Point(142, 177)
        Me.TxtAutIntervenute.MaxLength = 200
        Me.TxtAutIntervenute.Name = "TxtAutIntervenute"
        Me.TxtAutIntervenute.Size = New System.Drawing.Size(618, 21)
        Me.TxtAutIntervenute.TabIndex = 151
        '
        'Lbltitolo2
        '
        Me.Lbltitolo2.AutoSize = True
        Me.Lbltitolo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbltitolo2.Location = New System.Drawing.Point(14, 180)
        Me.Lbltitolo2.Name = "Lbltitolo2"
        Me.Lbltitolo2.Size = New System.Drawing.Size(124, 16)
        Me.Lbltitolo2.TabIndex = 155
        Me.Lbltitolo2.Text = "Autorità intervenute "
        '
        'TxtTestimoni
        '
        Me.TxtTestimoni.BackColor = System.Drawing.Color.White
        Me.TxtTestimoni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtTestimoni.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTestimoni.Location = New System.Drawing.Point(143, 150)
        Me.TxtTestimoni.MaxLength = 200
        Me.TxtTestimoni.Name = "TxtTestimoni"
        Me.TxtTestimoni.Size = New System.Drawing.Size(617, 21)
        Me.TxtTestimoni.TabIndex = 150
        '
        'LblTestimoni
        '
        Me.LblTestimoni.AutoSize = True
        Me.LblTestimoni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTestimoni.Location = New System.Drawing.Point(19, 155)
        Me.LblTestimoni.Name = "LblTestimoni"
        Me.LblTestimoni.Size = New System.Drawing.Size(119, 16)
        Me.LblTestimoni.TabIndex = 154
        Me.LblTestimoni.Text = "Eventuali testimoni"
        '
        'TxtDescrizioneEvento
        '
        Me.TxtDescrizioneEvento.Location = New System.Drawing.Point(142, 47)
        Me.TxtDescrizioneEvento.MaxLength = 255
        Me.TxtDescrizioneEvento.Name = "TxtDescrizioneEvento"
        Me.TxtDescrizioneEvento.Size = New System.Drawing.Size(618, 96)
        Me.TxtDescrizioneEvento.TabIndex = 149
        Me.TxtDescrizioneEvento.Text = ""
        '
        'LblDescrizioneGen
        '
        Me.LblDescrizioneGen.AutoSize = True
        Me.LblDescrizioneGen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDescrizioneGen.Location = New System.Drawing.Point(15, 63)
        Me.LblDescrizioneGen.Name = "LblDescrizioneGen"
        Me.LblDescrizioneGen.Size = New System.Drawing.Size(123, 16)
        Me.LblDescrizioneGen.TabIndex = 153
        Me.LblDescrizioneGen.Text = "Descrizione evento"
        '
        'LblTitolo
        '
        Me.LblTitolo.AutoSize = True
        Me.LblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblTitolo.Location = New System.Drawing.Point(15, 47)
        Me.LblTitolo.Name = "LblTitolo"
        Me.LblTitolo.Size = New System.Drawing.Size(109, 15)
        Me.LblTitolo.TabIndex = 152
        Me.LblTitolo.Text = "Notizie generali"
        '
        'Frm_DescEvento_A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 343)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GBAutorita)
        Me.Controls.Add(Me.TxtAutIntervenute)
        Me.Controls.Add(Me.Lbltitolo2)
        Me.Controls.Add(Me.TxtTestimoni)
        Me.Controls.Add(Me.LblTestimoni)
        Me.Controls.Add(Me.TxtDescrizioneEvento)
        Me.Controls.Add(Me.LblDescrizioneGen)
        Me.Controls.Add(Me.LblTitolo)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_DescEvento_A"
        Me.Text = "Domande di Invalidità Civile vi@ Internet - Quadro A - Descrizione dell'even" & _
            "to"
        Me.GroupBox4.ResumeLayout(False)
        Me.GBAutorita.ResumeLayout(False)
        Me.GBAutorita.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancella As System.Windows.Forms.Button
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents GBAutorita As System.Windows.Forms.GroupBox
    Friend WithEvents TxtUfficioGiudiziario As System.Windows.Forms.TextBox
    Friend WithEvents TxtAutIntervenute As System.Windows.Forms.TextBox
    Friend WithEvents Lbltitolo2 As System.Windows.Forms.Label
    Friend WithEvents TxtTestimoni As System.Windows.Forms.TextBox
    Friend WithEvents LblTestimoni As System.Windows.Forms.Label
    Friend WithEvents TxtDescrizioneEvento As System.Windows.Forms.RichTextBox
    Friend WithEvents LblDescrizioneGen As System.Windows.Forms.Label
    Friend WithEvents LblTitolo As System.Windows.Forms.Label
    Friend WithEvents ChkDenunciaAss As System.Windows.Forms.CheckBox
    Friend WithEvents ChkProcedimentoCiv As System.Windows.Forms.CheckBox
End Class
