<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCert_ICD9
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
        Me.components = New System.ComponentModel.Container()
        Me.MnuAzioni = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuModifica = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuVisualizza = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuElimina = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.gbxProgressiva = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboPatologia = New System.Windows.Forms.ComboBox()
        Me.cboSezione = New System.Windows.Forms.ComboBox()
        Me.cboRamo = New System.Windows.Forms.ComboBox()
        Me.gbxDescrittiva = New System.Windows.Forms.GroupBox()
        Me.cboCercaPatologie = New System.Windows.Forms.ComboBox()
        Me.txtRicerca = New System.Windows.Forms.TextBox()
        Me.btnCerca = New System.Windows.Forms.Button()
        Me.rdbProgr = New System.Windows.Forms.RadioButton()
        Me.rdbDescr = New System.Windows.Forms.RadioButton()
        Me.MnuAzioni.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gbxProgressiva.SuspendLayout()
        Me.gbxDescrittiva.SuspendLayout()
        Me.SuspendLayout()
        '
        'MnuAzioni
        '
        Me.MnuAzioni.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuModifica, Me.MnuVisualizza, Me.MnuElimina})
        Me.MnuAzioni.Name = "ContextMenuStrip1"
        Me.MnuAzioni.Size = New System.Drawing.Size(125, 70)
        '
        'mnuModifica
        '
        Me.mnuModifica.Name = "mnuModifica"
        Me.mnuModifica.Size = New System.Drawing.Size(124, 22)
        Me.mnuModifica.Text = "Modifica"
        '
        'MnuVisualizza
        '
        Me.MnuVisualizza.Name = "MnuVisualizza"
        Me.MnuVisualizza.Size = New System.Drawing.Size(124, 22)
        Me.MnuVisualizza.Text = "Visualizza"
        '
        'MnuElimina
        '
        Me.MnuElimina.Name = "MnuElimina"
        Me.MnuElimina.Size = New System.Drawing.Size(124, 22)
        Me.MnuElimina.Text = "Elimina"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnAnnulla)
        Me.GroupBox4.Controls.Add(Me.btnSalva)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 183)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(697, 50)
        Me.GroupBox4.TabIndex = 23
        Me.GroupBox4.TabStop = False
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.Location = New System.Drawing.Point(603, 17)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(88, 26)
        Me.btnAnnulla.TabIndex = 21
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'btnSalva
        '
        Me.btnSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalva.Location = New System.Drawing.Point(509, 17)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(88, 26)
        Me.btnSalva.TabIndex = 20
        Me.btnSalva.Text = "Salva"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'gbxProgressiva
        '
        Me.gbxProgressiva.Controls.Add(Me.Label2)
        Me.gbxProgressiva.Controls.Add(Me.Label1)
        Me.gbxProgressiva.Controls.Add(Me.Label7)
        Me.gbxProgressiva.Controls.Add(Me.cboPatologia)
        Me.gbxProgressiva.Controls.Add(Me.cboSezione)
        Me.gbxProgressiva.Controls.Add(Me.cboRamo)
        Me.gbxProgressiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxProgressiva.Location = New System.Drawing.Point(15, 12)
        Me.gbxProgressiva.Name = "gbxProgressiva"
        Me.gbxProgressiva.Size = New System.Drawing.Size(697, 112)
        Me.gbxProgressiva.TabIndex = 24
        Me.gbxProgressiva.TabStop = False
        Me.gbxProgressiva.Text = "Ricerca Progressiva"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(22, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 16)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Patologia"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(31, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 16)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "Sezione"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(43, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 16)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "Ramo"
        '
        'cboPatologia
        '
        Me.cboPatologia.BackColor = System.Drawing.Color.White
        Me.cboPatologia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPatologia.FormattingEnabled = True
        Me.cboPatologia.Location = New System.Drawing.Point(94, 82)
        Me.cboPatologia.Name = "cboPatologia"
        Me.cboPatologia.Size = New System.Drawing.Size(597, 21)
        Me.cboPatologia.TabIndex = 47
        '
        'cboSezione
        '
        Me.cboSezione.BackColor = System.Drawing.Color.White
        Me.cboSezione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSezione.FormattingEnabled = True
        Me.cboSezione.Location = New System.Drawing.Point(94, 53)
        Me.cboSezione.Name = "cboSezione"
        Me.cboSezione.Size = New System.Drawing.Size(597, 21)
        Me.cboSezione.TabIndex = 46
        '
        'cboRamo
        '
        Me.cboRamo.BackColor = System.Drawing.Color.White
        Me.cboRamo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRamo.FormattingEnabled = True
        Me.cboRamo.Location = New System.Drawing.Point(94, 24)
        Me.cboRamo.Name = "cboRamo"
        Me.cboRamo.Size = New System.Drawing.Size(597, 21)
        Me.cboRamo.TabIndex = 45
        '
        'gbxDescrittiva
        '
        Me.gbxDescrittiva.Controls.Add(Me.cboCercaPatologie)
        Me.gbxDescrittiva.Controls.Add(Me.txtRicerca)
        Me.gbxDescrittiva.Controls.Add(Me.btnCerca)
        Me.gbxDescrittiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxDescrittiva.Location = New System.Drawing.Point(15, 130)
        Me.gbxDescrittiva.Name = "gbxDescrittiva"
        Me.gbxDescrittiva.Size = New System.Drawing.Size(697, 51)
        Me.gbxDescrittiva.TabIndex = 22
        Me.gbxDescrittiva.TabStop = False
        Me.gbxDescrittiva.Text = "Ricerca Descrittiva"
        '
        'cboCercaPatologie
        '
        Me.cboCercaPatologie.BackColor = System.Drawing.Color.White
        Me.cboCercaPatologie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCercaPatologie.FormattingEnabled = True
        Me.cboCercaPatologie.Location = New System.Drawing.Point(257, 21)
        Me.cboCercaPatologie.Name = "cboCercaPatologie"
        Me.cboCercaPatologie.Size = New System.Drawing.Size(434, 21)
        Me.cboCercaPatologie.TabIndex = 44
        '
        'txtRicerca
        '
        Me.txtRicerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRicerca.Location = New System.Drawing.Point(9, 21)
        Me.txtRicerca.MaxLength = 36
        Me.txtRicerca.Name = "txtRicerca"
        Me.txtRicerca.Size = New System.Drawing.Size(180, 21)
        Me.txtRicerca.TabIndex = 13
        '
        'btnCerca
        '
        Me.btnCerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerca.Location = New System.Drawing.Point(189, 20)
        Me.btnCerca.Name = "btnCerca"
        Me.btnCerca.Size = New System.Drawing.Size(63, 23)
        Me.btnCerca.TabIndex = 10
        Me.btnCerca.Text = "Cerca"
        Me.btnCerca.UseVisualStyleBackColor = True
        '
        'rdbProgr
        '
        Me.rdbProgr.AutoSize = True
        Me.rdbProgr.Location = New System.Drawing.Point(8, 14)
        Me.rdbProgr.Name = "rdbProgr"
        Me.rdbProgr.Size = New System.Drawing.Size(14, 13)
        Me.rdbProgr.TabIndex = 51
        Me.rdbProgr.TabStop = True
        Me.rdbProgr.UseVisualStyleBackColor = True
        '
        'rdbDescr
        '
        Me.rdbDescr.AutoSize = True
        Me.rdbDescr.Location = New System.Drawing.Point(8, 133)
        Me.rdbDescr.Name = "rdbDescr"
        Me.rdbDescr.Size = New System.Drawing.Size(14, 13)
        Me.rdbDescr.TabIndex = 52
        Me.rdbDescr.TabStop = True
        Me.rdbDescr.UseVisualStyleBackColor = True
        '
        'FrmCert_ICD9
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(725, 240)
        Me.Controls.Add(Me.rdbProgr)
        Me.Controls.Add(Me.rdbDescr)
        Me.Controls.Add(Me.gbxProgressiva)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.gbxDescrittiva)
        Me.Name = "FrmCert_ICD9"
        Me.Text = "Acquisizione Certificato Medico - RICERCA PATOLOGIE"
        Me.MnuAzioni.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.gbxProgressiva.ResumeLayout(False)
        Me.gbxProgressiva.PerformLayout()
        Me.gbxDescrittiva.ResumeLayout(False)
        Me.gbxDescrittiva.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MnuAzioni As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuModifica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuVisualizza As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuElimina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents gbxProgressiva As System.Windows.Forms.GroupBox
    Friend WithEvents cboPatologia As System.Windows.Forms.ComboBox
    Friend WithEvents cboSezione As System.Windows.Forms.ComboBox
    Friend WithEvents cboRamo As System.Windows.Forms.ComboBox
    Friend WithEvents gbxDescrittiva As System.Windows.Forms.GroupBox
    Friend WithEvents cboCercaPatologie As System.Windows.Forms.ComboBox
    Friend WithEvents txtRicerca As System.Windows.Forms.TextBox
    Friend WithEvents btnCerca As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents rdbProgr As System.Windows.Forms.RadioButton
    Friend WithEvents rdbDescr As System.Windows.Forms.RadioButton
End Class
