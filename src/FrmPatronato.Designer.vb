<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPatronato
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboUfficio = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtufficio = New System.Windows.Forms.TextBox
        Me.txtcodpatr = New System.Windows.Forms.TextBox
        Me.cbopatronato = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtsalva = New System.Windows.Forms.Button
        Me.txtannulla = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboUfficio)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtufficio)
        Me.GroupBox1.Controls.Add(Me.txtcodpatr)
        Me.GroupBox1.Controls.Add(Me.cbopatronato)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(396, 134)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cboUfficio
        '
        Me.cboUfficio.AllowDrop = True
        Me.cboUfficio.BackColor = System.Drawing.Color.FloralWhite
        Me.cboUfficio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboUfficio.FormattingEnabled = True
        Me.cboUfficio.Location = New System.Drawing.Point(236, 77)
        Me.cboUfficio.Name = "cboUfficio"
        Me.cboUfficio.Size = New System.Drawing.Size(147, 23)
        Me.cboUfficio.TabIndex = 26
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(26, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 16)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Codice"
        '
        'txtufficio
        '
        Me.txtufficio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtufficio.Location = New System.Drawing.Point(83, 77)
        Me.txtufficio.Name = "txtufficio"
        Me.txtufficio.Size = New System.Drawing.Size(147, 21)
        Me.txtufficio.TabIndex = 24
        '
        'txtcodpatr
        '
        Me.txtcodpatr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtcodpatr.Location = New System.Drawing.Point(83, 50)
        Me.txtcodpatr.Name = "txtcodpatr"
        Me.txtcodpatr.Size = New System.Drawing.Size(147, 21)
        Me.txtcodpatr.TabIndex = 23
        '
        'cbopatronato
        '
        Me.cbopatronato.AllowDrop = True
        Me.cbopatronato.BackColor = System.Drawing.Color.FloralWhite
        Me.cbopatronato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cbopatronato.FormattingEnabled = True
        Me.cbopatronato.Location = New System.Drawing.Point(83, 21)
        Me.cbopatronato.Name = "cbopatronato"
        Me.cbopatronato.Size = New System.Drawing.Size(300, 23)
        Me.cbopatronato.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(32, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Ufficio"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Patronato"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtsalva)
        Me.GroupBox4.Controls.Add(Me.txtannulla)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 145)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(396, 42)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        '
        'txtsalva
        '
        Me.txtsalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsalva.Location = New System.Drawing.Point(304, 11)
        Me.txtsalva.Name = "txtsalva"
        Me.txtsalva.Size = New System.Drawing.Size(79, 26)
        Me.txtsalva.TabIndex = 13
        Me.txtsalva.Text = "Salva"
        Me.txtsalva.UseVisualStyleBackColor = True
        '
        'txtannulla
        '
        Me.txtannulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtannulla.Location = New System.Drawing.Point(219, 11)
        Me.txtannulla.Name = "txtannulla"
        Me.txtannulla.Size = New System.Drawing.Size(79, 26)
        Me.txtannulla.TabIndex = 12
        Me.txtannulla.Text = "Annulla"
        Me.txtannulla.UseVisualStyleBackColor = True
        '
        'FrmPatronato
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 196)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.Name = "FrmPatronato"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Dati Patronato"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbopatronato As System.Windows.Forms.ComboBox
    Friend WithEvents txtufficio As System.Windows.Forms.TextBox
    Friend WithEvents txtcodpatr As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtsalva As System.Windows.Forms.Button
    Friend WithEvents txtannulla As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboUfficio As System.Windows.Forms.ComboBox
End Class
