<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBraille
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
        Me.chkBraille = New System.Windows.Forms.CheckBox
        Me.Lbl_Braille = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtMailBraille = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnSalva = New System.Windows.Forms.Button
        Me.btnPrev = New System.Windows.Forms.Button
        Me.Gb_Bottoni = New System.Windows.Forms.GroupBox
        Me.Gb_Bottoni.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkBraille
        '
        Me.chkBraille.AutoSize = True
        Me.chkBraille.Location = New System.Drawing.Point(21, 21)
        Me.chkBraille.Name = "chkBraille"
        Me.chkBraille.Size = New System.Drawing.Size(15, 14)
        Me.chkBraille.TabIndex = 0
        Me.chkBraille.UseVisualStyleBackColor = True
        '
        'Lbl_Braille
        '
        Me.Lbl_Braille.AutoSize = True
        Me.Lbl_Braille.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Braille.Location = New System.Drawing.Point(43, 17)
        Me.Lbl_Braille.Name = "Lbl_Braille"
        Me.Lbl_Braille.Size = New System.Drawing.Size(570, 18)
        Me.Lbl_Braille.TabIndex = 1
        Me.Lbl_Braille.Text = "Si dichiara di voler ricevere le convocazioni oltre che per la lettera anche in un" & _
            " formato"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(45, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(553, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "leggibile con sintetizzatore vocale alla casella di posta elettronica indicata di " & _
            "seguito"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Email"
        '
        'TxtMailBraille
        '
        Me.TxtMailBraille.Location = New System.Drawing.Point(70, 92)
        Me.TxtMailBraille.Name = "TxtMailBraille"
        Me.TxtMailBraille.Size = New System.Drawing.Size(540, 20)
        Me.TxtMailBraille.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(69, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(543, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "L' indirizzo email può essere diverso da quello eventualmente comunicato in fase " & _
            "di acquisizione dei dati anagrafici"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 163)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(671, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "- In seguito all'invio della domanda di invalidità, riceverà una mail all'indirizz" & _
            "o di posta indicato con un link per l'attivazione "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(19, 194)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(650, 15)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "- a conferma del buon esito della registrazione verrà inviata una mail contente le" & _
            " istruzioni per il download del software"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(24, 207)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(222, 15)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "con tutte le indicazioni per il suo utilizzo"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(21, 236)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(626, 15)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "- Attenzione: eventuali cancellazioni o variazioni dal servizio possono essere co" & _
            "municate per mezzo dell'Helpdesk"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(28, 249)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(138, 15)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "al numero XXXXXXXXX"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(28, 276)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(559, 15)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Inoltre nel caso di utilizzo di PEC la stessa deve essere predisposta a ricevere " & _
            "messaggi non certificati"
        '
        'btnSalva
        '
        Me.btnSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalva.Image = Global.RichiestaInvalidita.My.Resources.Resources.button_ok1
        Me.btnSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalva.Location = New System.Drawing.Point(8, 12)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(136, 26)
        Me.btnSalva.TabIndex = 16
        Me.btnSalva.Text = "SALVA"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'btnPrev
        '
        Me.btnPrev.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrev.Location = New System.Drawing.Point(147, 12)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(88, 26)
        Me.btnPrev.TabIndex = 17
        Me.btnPrev.Text = "Indietro"
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'Gb_Bottoni
        '
        Me.Gb_Bottoni.Controls.Add(Me.btnSalva)
        Me.Gb_Bottoni.Controls.Add(Me.btnPrev)
        Me.Gb_Bottoni.Location = New System.Drawing.Point(446, 314)
        Me.Gb_Bottoni.Name = "Gb_Bottoni"
        Me.Gb_Bottoni.Size = New System.Drawing.Size(243, 45)
        Me.Gb_Bottoni.TabIndex = 18
        Me.Gb_Bottoni.TabStop = False
        '
        'FrmBraille
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 366)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtMailBraille)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Lbl_Braille)
        Me.Controls.Add(Me.chkBraille)
        Me.Controls.Add(Me.Gb_Bottoni)
        Me.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Name = "FrmBraille"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Domande di Invalidità Civile vi@ Internet - DATI ACCERTAMENTO per Braille"
        Me.Gb_Bottoni.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkBraille As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Braille As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtMailBraille As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents Gb_Bottoni As System.Windows.Forms.GroupBox
End Class
