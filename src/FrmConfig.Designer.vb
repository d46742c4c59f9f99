<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnDomande = New System.Windows.Forms.Button
        Me.btntxtContrStampa = New System.Windows.Forms.Button
        Me.txtDomande = New System.Windows.Forms.TextBox
        Me.txtContrStampa = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnRiallinea = New System.Windows.Forms.Button
        Me.txtRiallinea = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnDBdecod = New System.Windows.Forms.Button
        Me.btnDBDomande = New System.Windows.Forms.Button
        Me.txtDBdecod = New System.Windows.Forms.TextBox
        Me.txtDBDomande = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnSalva = New System.Windows.Forms.Button
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.ofdFiles = New System.Windows.Forms.OpenFileDialog
        Me.fdgFolders = New System.Windows.Forms.FolderBrowserDialog
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnDomande)
        Me.GroupBox1.Controls.Add(Me.btntxtContrStampa)
        Me.GroupBox1.Controls.Add(Me.txtDomande)
        Me.GroupBox1.Controls.Add(Me.txtContrStampa)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(718, 75)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'btnDomande
        '
        Me.btnDomande.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDomande.Location = New System.Drawing.Point(679, 46)
        Me.btnDomande.Name = "btnDomande"
        Me.btnDomande.Size = New System.Drawing.Size(33, 21)
        Me.btnDomande.TabIndex = 13
        Me.btnDomande.Text = "..."
        Me.btnDomande.UseVisualStyleBackColor = True
        '
        'btntxtContrStampa
        '
        Me.btntxtContrStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btntxtContrStampa.Location = New System.Drawing.Point(679, 19)
        Me.btntxtContrStampa.Name = "btntxtContrStampa"
        Me.btntxtContrStampa.Size = New System.Drawing.Size(33, 21)
        Me.btntxtContrStampa.TabIndex = 12
        Me.btntxtContrStampa.Text = "..."
        Me.btntxtContrStampa.UseVisualStyleBackColor = True
        '
        'txtDomande
        '
        Me.txtDomande.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDomande.Location = New System.Drawing.Point(212, 46)
        Me.txtDomande.Name = "txtDomande"
        Me.txtDomande.Size = New System.Drawing.Size(466, 21)
        Me.txtDomande.TabIndex = 11
        '
        'txtContrStampa
        '
        Me.txtContrStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContrStampa.Location = New System.Drawing.Point(212, 19)
        Me.txtContrStampa.Name = "txtContrStampa"
        Me.txtContrStampa.Size = New System.Drawing.Size(466, 21)
        Me.txtContrStampa.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(196, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Programma Controllo e Stampa"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(31, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(175, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Archivio Domande Invalidità"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnRiallinea)
        Me.GroupBox2.Controls.Add(Me.txtRiallinea)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 78)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(718, 49)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'btnRiallinea
        '
        Me.btnRiallinea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRiallinea.Location = New System.Drawing.Point(679, 19)
        Me.btnRiallinea.Name = "btnRiallinea"
        Me.btnRiallinea.Size = New System.Drawing.Size(33, 21)
        Me.btnRiallinea.TabIndex = 13
        Me.btnRiallinea.Text = "..."
        Me.btnRiallinea.UseVisualStyleBackColor = True
        '
        'txtRiallinea
        '
        Me.txtRiallinea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRiallinea.Location = New System.Drawing.Point(212, 19)
        Me.txtRiallinea.Name = "txtRiallinea"
        Me.txtRiallinea.Size = New System.Drawing.Size(466, 21)
        Me.txtRiallinea.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(86, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Riallineamento DB"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnDBdecod)
        Me.GroupBox4.Controls.Add(Me.btnDBDomande)
        Me.GroupBox4.Controls.Add(Me.txtDBdecod)
        Me.GroupBox4.Controls.Add(Me.txtDBDomande)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 129)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(718, 75)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        '
        'btnDBdecod
        '
        Me.btnDBdecod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDBdecod.Location = New System.Drawing.Point(679, 47)
        Me.btnDBdecod.Name = "btnDBdecod"
        Me.btnDBdecod.Size = New System.Drawing.Size(33, 21)
        Me.btnDBdecod.TabIndex = 14
        Me.btnDBdecod.Text = "..."
        Me.btnDBdecod.UseVisualStyleBackColor = True
        '
        'btnDBDomande
        '
        Me.btnDBDomande.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDBDomande.Location = New System.Drawing.Point(679, 19)
        Me.btnDBDomande.Name = "btnDBDomande"
        Me.btnDBDomande.Size = New System.Drawing.Size(33, 21)
        Me.btnDBDomande.TabIndex = 13
        Me.btnDBDomande.Text = "..."
        Me.btnDBDomande.UseVisualStyleBackColor = True
        '
        'txtDBdecod
        '
        Me.txtDBdecod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDBdecod.Location = New System.Drawing.Point(212, 47)
        Me.txtDBdecod.Name = "txtDBdecod"
        Me.txtDBdecod.Size = New System.Drawing.Size(466, 21)
        Me.txtDBdecod.TabIndex = 11
        '
        'txtDBDomande
        '
        Me.txtDBDomande.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDBDomande.Location = New System.Drawing.Point(212, 19)
        Me.txtDBDomande.Name = "txtDBDomande"
        Me.txtDBDomande.Size = New System.Drawing.Size(466, 21)
        Me.txtDBDomande.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(62, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "File Archivio Decodifica"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(62, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "File Archivio Domande"
        '
        'btnSalva
        '
        Me.btnSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalva.Location = New System.Drawing.Point(542, 215)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(88, 26)
        Me.btnSalva.TabIndex = 4
        Me.btnSalva.Text = "Salva"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.Location = New System.Drawing.Point(636, 215)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(88, 26)
        Me.btnAnnulla.TabIndex = 5
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'FrmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(742, 250)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.MaximizeBox = False
        Me.Name = "FrmConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleziona i percorsi dei file di programma"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDomande As System.Windows.Forms.TextBox
    Friend WithEvents txtContrStampa As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtRiallinea As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDBdecod As System.Windows.Forms.TextBox
    Friend WithEvents txtDBDomande As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btntxtContrStampa As System.Windows.Forms.Button
    Friend WithEvents btnDomande As System.Windows.Forms.Button
    Friend WithEvents btnRiallinea As System.Windows.Forms.Button
    Friend WithEvents btnDBdecod As System.Windows.Forms.Button
    Friend WithEvents btnDBDomande As System.Windows.Forms.Button
    Friend WithEvents ofdFiles As System.Windows.Forms.OpenFileDialog
    Friend WithEvents fdgFolders As System.Windows.Forms.FolderBrowserDialog
End Class
