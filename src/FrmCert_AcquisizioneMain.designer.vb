<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCert_AcquisizioneMain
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
        Me.components = New System.ComponentModel.Container
        Me.dgwDomande = New System.Windows.Forms.DataGridView
        Me.MnuAzioni = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuModifica = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuVisualizza = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuElimina = New System.Windows.Forms.ToolStripMenuItem
        Me.GeneraXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkCogMed = New System.Windows.Forms.CheckBox
        Me.gbxCognomeMed = New System.Windows.Forms.GroupBox
        Me.txtCogMed = New System.Windows.Forms.TextBox
        Me.btnCerca = New System.Windows.Forms.Button
        Me.chkcogPaz = New System.Windows.Forms.CheckBox
        Me.gbxCognomePaz = New System.Windows.Forms.GroupBox
        Me.txtCogPaz = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnNuovo = New System.Windows.Forms.Button
        Me.btnInfo = New System.Windows.Forms.Button
        Me.btnConfig = New System.Windows.Forms.Button
        Me.btnNuovo_Int = New System.Windows.Forms.Button
        Me.btnAnnulla = New System.Windows.Forms.Button
        CType(Me.dgwDomande, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnuAzioni.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbxCognomeMed.SuspendLayout()
        Me.gbxCognomePaz.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgwDomande
        '
        Me.dgwDomande.AllowUserToAddRows = False
        Me.dgwDomande.AllowUserToDeleteRows = False
        Me.dgwDomande.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgwDomande.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgwDomande.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgwDomande.ContextMenuStrip = Me.MnuAzioni
        Me.dgwDomande.GridColor = System.Drawing.SystemColors.Control
        Me.dgwDomande.Location = New System.Drawing.Point(5, 175)
        Me.dgwDomande.MultiSelect = False
        Me.dgwDomande.Name = "dgwDomande"
        Me.dgwDomande.ReadOnly = True
        Me.dgwDomande.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgwDomande.Size = New System.Drawing.Size(529, 179)
        Me.dgwDomande.TabIndex = 19
        '
        'MnuAzioni
        '
        Me.MnuAzioni.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuModifica, Me.MnuVisualizza, Me.MnuElimina, Me.GeneraXMLToolStripMenuItem})
        Me.MnuAzioni.Name = "ContextMenuStrip1"
        Me.MnuAzioni.Size = New System.Drawing.Size(139, 92)
        '
        'mnuModifica
        '
        Me.mnuModifica.Name = "mnuModifica"
        Me.mnuModifica.Size = New System.Drawing.Size(138, 22)
        Me.mnuModifica.Text = "Modifica"
        '
        'MnuVisualizza
        '
        Me.MnuVisualizza.Name = "MnuVisualizza"
        Me.MnuVisualizza.Size = New System.Drawing.Size(138, 22)
        Me.MnuVisualizza.Text = "Visualizza"
        '
        'MnuElimina
        '
        Me.MnuElimina.Name = "MnuElimina"
        Me.MnuElimina.Size = New System.Drawing.Size(138, 22)
        Me.MnuElimina.Text = "Elimina"
        '
        'GeneraXMLToolStripMenuItem
        '
        Me.GeneraXMLToolStripMenuItem.Name = "GeneraXMLToolStripMenuItem"
        Me.GeneraXMLToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.GeneraXMLToolStripMenuItem.Text = "Genera XML"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkCogMed)
        Me.GroupBox3.Controls.Add(Me.gbxCognomeMed)
        Me.GroupBox3.Controls.Add(Me.btnCerca)
        Me.GroupBox3.Controls.Add(Me.chkcogPaz)
        Me.GroupBox3.Controls.Add(Me.gbxCognomePaz)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(5, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(529, 167)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Funzioni di Ricerca"
        '
        'chkCogMed
        '
        Me.chkCogMed.AutoSize = True
        Me.chkCogMed.Location = New System.Drawing.Point(25, 30)
        Me.chkCogMed.Name = "chkCogMed"
        Me.chkCogMed.Size = New System.Drawing.Size(15, 14)
        Me.chkCogMed.TabIndex = 17
        Me.chkCogMed.UseVisualStyleBackColor = True
        '
        'gbxCognomeMed
        '
        Me.gbxCognomeMed.Controls.Add(Me.txtCogMed)
        Me.gbxCognomeMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxCognomeMed.Location = New System.Drawing.Point(34, 30)
        Me.gbxCognomeMed.Name = "gbxCognomeMed"
        Me.gbxCognomeMed.Size = New System.Drawing.Size(482, 41)
        Me.gbxCognomeMed.TabIndex = 16
        Me.gbxCognomeMed.TabStop = False
        Me.gbxCognomeMed.Text = "per Cognome Medico"
        '
        'txtCogMed
        '
        Me.txtCogMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCogMed.Location = New System.Drawing.Point(208, 14)
        Me.txtCogMed.MaxLength = 36
        Me.txtCogMed.Name = "txtCogMed"
        Me.txtCogMed.Size = New System.Drawing.Size(268, 21)
        Me.txtCogMed.TabIndex = 13
        '
        'btnCerca
        '
        Me.btnCerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerca.Location = New System.Drawing.Point(428, 133)
        Me.btnCerca.Name = "btnCerca"
        Me.btnCerca.Size = New System.Drawing.Size(88, 26)
        Me.btnCerca.TabIndex = 10
        Me.btnCerca.Text = "Cerca"
        Me.btnCerca.UseVisualStyleBackColor = True
        '
        'chkcogPaz
        '
        Me.chkcogPaz.AutoSize = True
        Me.chkcogPaz.Location = New System.Drawing.Point(25, 86)
        Me.chkcogPaz.Name = "chkcogPaz"
        Me.chkcogPaz.Size = New System.Drawing.Size(15, 14)
        Me.chkcogPaz.TabIndex = 15
        Me.chkcogPaz.UseVisualStyleBackColor = True
        '
        'gbxCognomePaz
        '
        Me.gbxCognomePaz.Controls.Add(Me.txtCogPaz)
        Me.gbxCognomePaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxCognomePaz.Location = New System.Drawing.Point(34, 86)
        Me.gbxCognomePaz.Name = "gbxCognomePaz"
        Me.gbxCognomePaz.Size = New System.Drawing.Size(482, 41)
        Me.gbxCognomePaz.TabIndex = 12
        Me.gbxCognomePaz.TabStop = False
        Me.gbxCognomePaz.Text = "per Cognome Paziente"
        '
        'txtCogPaz
        '
        Me.txtCogPaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCogPaz.Location = New System.Drawing.Point(208, 15)
        Me.txtCogPaz.MaxLength = 36
        Me.txtCogPaz.Name = "txtCogPaz"
        Me.txtCogPaz.Size = New System.Drawing.Size(268, 21)
        Me.txtCogPaz.TabIndex = 13
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnNuovo)
        Me.GroupBox4.Controls.Add(Me.btnInfo)
        Me.GroupBox4.Controls.Add(Me.btnConfig)
        Me.GroupBox4.Controls.Add(Me.btnNuovo_Int)
        Me.GroupBox4.Controls.Add(Me.btnAnnulla)
        Me.GroupBox4.Location = New System.Drawing.Point(5, 352)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(529, 80)
        Me.GroupBox4.TabIndex = 20
        Me.GroupBox4.TabStop = False
        '
        'btnNuovo
        '
        Me.btnNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNuovo.Location = New System.Drawing.Point(242, 15)
        Me.btnNuovo.Name = "btnNuovo"
        Me.btnNuovo.Size = New System.Drawing.Size(274, 26)
        Me.btnNuovo.TabIndex = 23
        Me.btnNuovo.Text = "Nuovo certificato introduttivo"
        Me.btnNuovo.UseVisualStyleBackColor = True
        '
        'btnInfo
        '
        Me.btnInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInfo.Location = New System.Drawing.Point(25, 14)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(70, 26)
        Me.btnInfo.TabIndex = 22
        Me.btnInfo.Text = "Info"
        Me.btnInfo.UseVisualStyleBackColor = True
        '
        'btnConfig
        '
        Me.btnConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfig.Location = New System.Drawing.Point(101, 14)
        Me.btnConfig.Name = "btnConfig"
        Me.btnConfig.Size = New System.Drawing.Size(99, 26)
        Me.btnConfig.TabIndex = 21
        Me.btnConfig.Text = "Impostazioni"
        Me.btnConfig.UseVisualStyleBackColor = True
        '
        'btnNuovo_Int
        '
        Me.btnNuovo_Int.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.btnNuovo_Int.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNuovo_Int.Location = New System.Drawing.Point(242, 46)
        Me.btnNuovo_Int.Name = "btnNuovo_Int"
        Me.btnNuovo_Int.Size = New System.Drawing.Size(274, 26)
        Me.btnNuovo_Int.TabIndex = 18
        Me.btnNuovo_Int.Text = "Nuovo certificato Integrativo"
        Me.btnNuovo_Int.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.Location = New System.Drawing.Point(101, 46)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 26)
        Me.btnAnnulla.TabIndex = 20
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'FrmCert_AcquisizioneMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(540, 436)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgwDomande)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmCert_AcquisizioneMain"
        Me.Text = "Acquisizione Certificato Medico - MENU PRINCIPALE"
        CType(Me.dgwDomande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnuAzioni.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbxCognomeMed.ResumeLayout(False)
        Me.gbxCognomeMed.PerformLayout()
        Me.gbxCognomePaz.ResumeLayout(False)
        Me.gbxCognomePaz.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgwDomande As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCerca As System.Windows.Forms.Button
    Friend WithEvents chkcogPaz As System.Windows.Forms.CheckBox
    Friend WithEvents gbxCognomePaz As System.Windows.Forms.GroupBox
    Friend WithEvents txtCogPaz As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnNuovo_Int As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents chkCogMed As System.Windows.Forms.CheckBox
    Friend WithEvents gbxCognomeMed As System.Windows.Forms.GroupBox
    Friend WithEvents txtCogMed As System.Windows.Forms.TextBox
    Friend WithEvents MnuAzioni As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuModifica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuVisualizza As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuElimina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneraXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnConfig As System.Windows.Forms.Button
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents btnNuovo As System.Windows.Forms.Button
End Class
