<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAgenda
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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtsalva = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Sabato_Mattina = New System.Windows.Forms.CheckBox
        Me.Venerdi_Mattina = New System.Windows.Forms.CheckBox
        Me.Martedi_Mattina = New System.Windows.Forms.CheckBox
        Me.Giovedi_Mattina = New System.Windows.Forms.CheckBox
        Me.Mercoledi_Mattina = New System.Windows.Forms.CheckBox
        Me.Lunedi_Mattina = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Sabato_Pomeriggio = New System.Windows.Forms.CheckBox
        Me.Venerdi_Pomeriggio = New System.Windows.Forms.CheckBox
        Me.Martedi_Pomeriggio = New System.Windows.Forms.CheckBox
        Me.Giovedi_Pomeriggio = New System.Windows.Forms.CheckBox
        Me.Mercoledi_Pomeriggio = New System.Windows.Forms.CheckBox
        Me.Lunedi_Pomeriggio = New System.Windows.Forms.CheckBox
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Controls.Add(Me.txtsalva)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 237)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(247, 42)
        Me.GroupBox4.TabIndex = 15
        Me.GroupBox4.TabStop = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(177, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(65, 24)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Annulla"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtsalva
        '
        Me.txtsalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsalva.Location = New System.Drawing.Point(111, 11)
        Me.txtsalva.Name = "txtsalva"
        Me.txtsalva.Size = New System.Drawing.Size(65, 24)
        Me.txtsalva.TabIndex = 12
        Me.txtsalva.Text = "Salva"
        Me.txtsalva.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(79, 197)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = ""
        Me.GroupBox1.Text = "Giorni"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(24, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Martedi"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Mercoledi"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Giovedi"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 148)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Venerdi"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(26, 177)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Sabato"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(30, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Lunedi"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox2.Controls.Add(Me.Sabato_Mattina)
        Me.GroupBox2.Controls.Add(Me.Venerdi_Mattina)
        Me.GroupBox2.Controls.Add(Me.Martedi_Mattina)
        Me.GroupBox2.Controls.Add(Me.Giovedi_Mattina)
        Me.GroupBox2.Controls.Add(Me.Mercoledi_Mattina)
        Me.GroupBox2.Controls.Add(Me.Lunedi_Mattina)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(100, 34)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(78, 197)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Mattina"
        '
        'Sabato_Mattina
        '
        Me.Sabato_Mattina.AutoSize = True
        Me.Sabato_Mattina.Location = New System.Drawing.Point(32, 177)
        Me.Sabato_Mattina.Name = "Sabato_Mattina"
        Me.Sabato_Mattina.Size = New System.Drawing.Size(15, 14)
        Me.Sabato_Mattina.TabIndex = 10
        Me.Sabato_Mattina.UseVisualStyleBackColor = True
        '
        'Venerdi_Mattina
        '
        Me.Venerdi_Mattina.AutoSize = True
        Me.Venerdi_Mattina.Location = New System.Drawing.Point(32, 148)
        Me.Venerdi_Mattina.Name = "Venerdi_Mattina"
        Me.Venerdi_Mattina.Size = New System.Drawing.Size(15, 14)
        Me.Venerdi_Mattina.TabIndex = 8
        Me.Venerdi_Mattina.UseVisualStyleBackColor = True
        '
        'Martedi_Mattina
        '
        Me.Martedi_Mattina.AutoSize = True
        Me.Martedi_Mattina.Location = New System.Drawing.Point(32, 58)
        Me.Martedi_Mattina.Name = "Martedi_Mattina"
        Me.Martedi_Mattina.Size = New System.Drawing.Size(15, 14)
        Me.Martedi_Mattina.TabIndex = 2
        Me.Martedi_Mattina.UseVisualStyleBackColor = True
        '
        'Giovedi_Mattina
        '
        Me.Giovedi_Mattina.AutoSize = True
        Me.Giovedi_Mattina.Location = New System.Drawing.Point(32, 118)
        Me.Giovedi_Mattina.Name = "Giovedi_Mattina"
        Me.Giovedi_Mattina.Size = New System.Drawing.Size(15, 14)
        Me.Giovedi_Mattina.TabIndex = 6
        Me.Giovedi_Mattina.UseVisualStyleBackColor = True
        '
        'Mercoledi_Mattina
        '
        Me.Mercoledi_Mattina.AutoSize = True
        Me.Mercoledi_Mattina.Location = New System.Drawing.Point(32, 88)
        Me.Mercoledi_Mattina.Name = "Mercoledi_Mattina"
        Me.Mercoledi_Mattina.Size = New System.Drawing.Size(15, 14)
        Me.Mercoledi_Mattina.TabIndex = 4
        Me.Mercoledi_Mattina.UseVisualStyleBackColor = True
        '
        'Lunedi_Mattina
        '
        Me.Lunedi_Mattina.AutoSize = True
        Me.Lunedi_Mattina.Location = New System.Drawing.Point(32, 27)
        Me.Lunedi_Mattina.Name = "Lunedi_Mattina"
        Me.Lunedi_Mattina.Size = New System.Drawing.Size(15, 14)
        Me.Lunedi_Mattina.TabIndex = 0
        Me.Lunedi_Mattina.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(256, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Selezione giorni e fasce orarie da escludere"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox3.Controls.Add(Me.Sabato_Pomeriggio)
        Me.GroupBox3.Controls.Add(Me.Venerdi_Pomeriggio)
        Me.GroupBox3.Controls.Add(Me.Martedi_Pomeriggio)
        Me.GroupBox3.Controls.Add(Me.Giovedi_Pomeriggio)
        Me.GroupBox3.Controls.Add(Me.Mercoledi_Pomeriggio)
        Me.GroupBox3.Controls.Add(Me.Lunedi_Pomeriggio)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(184, 34)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(78, 197)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Pomeriggio"
        '
        'Sabato_Pomeriggio
        '
        Me.Sabato_Pomeriggio.AutoSize = True
        Me.Sabato_Pomeriggio.Location = New System.Drawing.Point(33, 177)
        Me.Sabato_Pomeriggio.Name = "Sabato_Pomeriggio"
        Me.Sabato_Pomeriggio.Size = New System.Drawing.Size(15, 14)
        Me.Sabato_Pomeriggio.TabIndex = 11
        Me.Sabato_Pomeriggio.UseVisualStyleBackColor = True
        '
        'Venerdi_Pomeriggio
        '
        Me.Venerdi_Pomeriggio.AutoSize = True
        Me.Venerdi_Pomeriggio.Location = New System.Drawing.Point(33, 148)
        Me.Venerdi_Pomeriggio.Name = "Venerdi_Pomeriggio"
        Me.Venerdi_Pomeriggio.Size = New System.Drawing.Size(15, 14)
        Me.Venerdi_Pomeriggio.TabIndex = 9
        Me.Venerdi_Pomeriggio.UseVisualStyleBackColor = True
        '
        'Martedi_Pomeriggio
        '
        Me.Martedi_Pomeriggio.AutoSize = True
        Me.Martedi_Pomeriggio.Location = New System.Drawing.Point(33, 58)
        Me.Martedi_Pomeriggio.Name = "Martedi_Pomeriggio"
        Me.Martedi_Pomeriggio.Size = New System.Drawing.Size(15, 14)
        Me.Martedi_Pomeriggio.TabIndex = 3
        Me.Martedi_Pomeriggio.UseVisualStyleBackColor = True
        '
        'Giovedi_Pomeriggio
        '
        Me.Giovedi_Pomeriggio.AutoSize = True
        Me.Giovedi_Pomeriggio.Location = New System.Drawing.Point(33, 118)
        Me.Giovedi_Pomeriggio.Name = "Giovedi_Pomeriggio"
        Me.Giovedi_Pomeriggio.Size = New System.Drawing.Size(15, 14)
        Me.Giovedi_Pomeriggio.TabIndex = 7
        Me.Giovedi_Pomeriggio.UseVisualStyleBackColor = True
        '
        'Mercoledi_Pomeriggio
        '
        Me.Mercoledi_Pomeriggio.AutoSize = True
        Me.Mercoledi_Pomeriggio.Location = New System.Drawing.Point(33, 88)
        Me.Mercoledi_Pomeriggio.Name = "Mercoledi_Pomeriggio"
        Me.Mercoledi_Pomeriggio.Size = New System.Drawing.Size(15, 14)
        Me.Mercoledi_Pomeriggio.TabIndex = 5
        Me.Mercoledi_Pomeriggio.UseVisualStyleBackColor = True
        '
        'Lunedi_Pomeriggio
        '
        Me.Lunedi_Pomeriggio.AutoSize = True
        Me.Lunedi_Pomeriggio.Location = New System.Drawing.Point(33, 27)
        Me.Lunedi_Pomeriggio.Name = "Lunedi_Pomeriggio"
        Me.Lunedi_Pomeriggio.Size = New System.Drawing.Size(15, 14)
        Me.Lunedi_Pomeriggio.TabIndex = 1
        Me.Lunedi_Pomeriggio.UseVisualStyleBackColor = True
        '
        'FrmAgenda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(274, 286)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.Name = "FrmAgenda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Agenda Appuntamenti"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtsalva As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Sabato_Mattina As System.Windows.Forms.CheckBox
    Friend WithEvents Venerdi_Mattina As System.Windows.Forms.CheckBox
    Friend WithEvents Martedi_Mattina As System.Windows.Forms.CheckBox
    Friend WithEvents Giovedi_Mattina As System.Windows.Forms.CheckBox
    Friend WithEvents Mercoledi_Mattina As System.Windows.Forms.CheckBox
    Friend WithEvents Lunedi_Mattina As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Sabato_Pomeriggio As System.Windows.Forms.CheckBox
    Friend WithEvents Venerdi_Pomeriggio As System.Windows.Forms.CheckBox
    Friend WithEvents Martedi_Pomeriggio As System.Windows.Forms.CheckBox
    Friend WithEvents Giovedi_Pomeriggio As System.Windows.Forms.CheckBox
    Friend WithEvents Mercoledi_Pomeriggio As System.Windows.Forms.CheckBox
    Friend WithEvents Lunedi_Pomeriggio As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
