<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_DescEvento
    Inherits System.Windows.Forms.Form
#Region "Codice generato da Progettazione Windows Form "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
    End Sub
    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    Friend WithEvents GBAutorita As System.Windows.Forms.GroupBox
    Friend WithEvents TxtUfficioGiudiziario As System.Windows.Forms.TextBox
    Friend WithEvents TxtAutIntervenute As System.Windows.Forms.TextBox
    Friend WithEvents Lbltitolo2 As System.Windows.Forms.Label
    Friend WithEvents TxtTestimoni As System.Windows.Forms.TextBox
    Friend WithEvents LblTestimoni As System.Windows.Forms.Label
    Friend WithEvents TxtDescrizioneEvento As System.Windows.Forms.RichTextBox
    Friend WithEvents LblDescrizioneGen As System.Windows.Forms.Label
    Friend WithEvents LblTitolo As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancella As System.Windows.Forms.Button
    Friend WithEvents ChkProcedimentoCiv As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDenunciaAss As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GBAutorita = New System.Windows.Forms.GroupBox
        Me.ChkProcedimentoCiv = New System.Windows.Forms.CheckBox
        Me.ChkDenunciaAss = New System.Windows.Forms.CheckBox
        Me.TxtUfficioGiudiziario = New System.Windows.Forms.TextBox
        Me.TxtAutIntervenute = New System.Windows.Forms.TextBox
        Me.Lbltitolo2 = New System.Windows.Forms.Label
        Me.TxtTestimoni = New System.Windows.Forms.TextBox
        Me.LblTestimoni = New System.Windows.Forms.Label
        Me.TxtDescrizioneEvento = New System.Windows.Forms.RichTextBox
        Me.LblDescrizioneGen = New System.Windows.Forms.Label
        Me.LblTitolo = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnCancella = New System.Windows.Forms.Button
        Me.btnSalva = New System.Windows.Forms.Button
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.GBAutorita.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GBAutorita
        '
        Me.GBAutorita.Controls.Add(Me.ChkProcedimentoCiv)
        Me.GBAutorita.Controls.Add(Me.ChkDenunciaAss)
        Me.GBAutorita.Controls.Add(Me.TxtUfficioGiudiziario)
        Me.GBAutorita.Location = New System.Drawing.Point(139, 192)
        Me.GBAutorita.Name = "GBAutorita"
        Me.GBAutorita.Size = New System.Drawing.Size(631, 84)
        Me.GBAutorita.TabIndex = 91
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
        Me.ChkProcedimentoCiv.Text = "Per il risarcimento  del danno è in corso il procedimento civile presso l'ufficio giudiziario di:"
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
        Me.TxtAutIntervenute.Location = New System.Drawing.Point(139, 169)
        Me.TxtAutIntervenute.MaxLength = 200
        Me.TxtAutIntervenute.Name = "TxtAutIntervenute"
        Me.TxtAutIntervenute.Size = New System.Drawing.Size(618, 21)
        Me.TxtAutIntervenute.TabIndex = 3
        '
        'Lbltitolo2
        '
        Me.Lbltitolo2.AutoSize = True
        Me.Lbltitolo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbltitolo2.Location = New System.Drawing.Point(11, 172)
        Me.Lbltitolo2.Name = "Lbltitolo2"
        Me.Lbltitolo2.Size = New System.Drawing.Size(124, 16)
        Me.Lbltitolo2.TabIndex = 90
        Me.Lbltitolo2.Text = "Autorità intervenute "
        '
        'TxtTestimoni
        '
        Me.TxtTestimoni.BackColor = System.Drawing.Color.White
        Me.TxtTestimoni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TxtTestimoni.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTestimoni.Location = New System.Drawing.Point(140, 142)
        Me.TxtTestimoni.MaxLength = 200
        Me.TxtTestimoni.Name = "TxtTestimoni"
        Me.TxtTestimoni.Size = New System.Drawing.Size(617, 21)
        Me.TxtTestimoni.TabIndex = 2
        '
        'LblTestimoni
        '
        Me.LblTestimoni.AutoSize = True
        Me.LblTestimoni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTestimoni.Location = New System.Drawing.Point(16, 147)
        Me.LblTestimoni.Name = "LblTestimoni"
        Me.LblTestimoni.Size = New System.Drawing.Size(119, 16)
        Me.LblTestimoni.TabIndex = 88
        Me.LblTestimoni.Text = "Eventuali testimoni"
        '
        'TxtDescrizioneEvento
        '
        Me.TxtDescrizioneEvento.Location = New System.Drawing.Point(139, 39)
        Me.TxtDescrizioneEvento.MaxLength = 255
        Me.TxtDescrizioneEvento.Name = "TxtDescrizioneEvento"
        Me.TxtDescrizioneEvento.Size = New System.Drawing.Size(618, 96)
        Me.TxtDescrizioneEvento.TabIndex = 1
        Me.TxtDescrizioneEvento.Text = ""
        '
        'LblDescrizioneGen
        '
        Me.LblDescrizioneGen.AutoSize = True
        Me.LblDescrizioneGen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDescrizioneGen.Location = New System.Drawing.Point(12, 55)
        Me.LblDescrizioneGen.Name = "LblDescrizioneGen"
        Me.LblDescrizioneGen.Size = New System.Drawing.Size(123, 16)
        Me.LblDescrizioneGen.TabIndex = 86
        Me.LblDescrizioneGen.Text = "Descrizione evento"
        '
        'LblTitolo
        '
        Me.LblTitolo.AutoSize = True
        Me.LblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblTitolo.Location = New System.Drawing.Point(12, 39)
        Me.LblTitolo.Name = "LblTitolo"
        Me.LblTitolo.Size = New System.Drawing.Size(109, 15)
        Me.LblTitolo.TabIndex = 85
        Me.LblTitolo.Text = "Notizie generali"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnCancella)
        Me.GroupBox4.Controls.Add(Me.btnSalva)
        Me.GroupBox4.Controls.Add(Me.btnAnnulla)
        Me.GroupBox4.Location = New System.Drawing.Point(0, 282)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(770, 42)
        Me.GroupBox4.TabIndex = 147
        Me.GroupBox4.TabStop = False
        '
        'btnCancella
        '
        Me.btnCancella.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnCancella.Image = My.Resources.cancel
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
        Me.btnSalva.Image = My.Resources.button_ok1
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(146, 15)
        Me.Label1.TabIndex = 148
        Me.Label1.Text = "Dati relativi all'evento"
        '
        'Frm_DescEvento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 331)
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
        Me.Name = "Frm_DescEvento"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Domande di Invalidità Civile vi@ Internet - Quadro B - Descrizione dell'evento"
        Me.GBAutorita.ResumeLayout(False)
        Me.GBAutorita.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
