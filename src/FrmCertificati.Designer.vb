<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCertificati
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
        Me.gbxCertificati = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtnumcer5 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtNumCer = New System.Windows.Forms.TextBox
        Me.txtnumcer4 = New System.Windows.Forms.TextBox
        Me.txtnumcer3 = New System.Windows.Forms.TextBox
        Me.txtnumcer2 = New System.Windows.Forms.TextBox
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.btnSalva = New System.Windows.Forms.Button
        Me.gbxCertificati.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxCertificati
        '
        Me.gbxCertificati.Controls.Add(Me.Label2)
        Me.gbxCertificati.Controls.Add(Me.Label4)
        Me.gbxCertificati.Controls.Add(Me.Label5)
        Me.gbxCertificati.Controls.Add(Me.Label10)
        Me.gbxCertificati.Controls.Add(Me.txtnumcer5)
        Me.gbxCertificati.Controls.Add(Me.Label6)
        Me.gbxCertificati.Controls.Add(Me.txtNumCer)
        Me.gbxCertificati.Controls.Add(Me.txtnumcer4)
        Me.gbxCertificati.Controls.Add(Me.txtnumcer3)
        Me.gbxCertificati.Controls.Add(Me.txtnumcer2)
        Me.gbxCertificati.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxCertificati.Location = New System.Drawing.Point(9, 6)
        Me.gbxCertificati.Name = "gbxCertificati"
        Me.gbxCertificati.Size = New System.Drawing.Size(241, 157)
        Me.gbxCertificati.TabIndex = 59
        Me.gbxCertificati.TabStop = False
        Me.gbxCertificati.Text = "Numeri Certificato"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 16)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "5"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 16)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = "4"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 16)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "3"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(23, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 16)
        Me.Label10.TabIndex = 63
        Me.Label10.Text = "2"
        '
        'txtnumcer5
        '
        Me.txtnumcer5.BackColor = System.Drawing.Color.White
        Me.txtnumcer5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtnumcer5.Location = New System.Drawing.Point(44, 125)
        Me.txtnumcer5.MaxLength = 11
        Me.txtnumcer5.Name = "txtnumcer5"
        Me.txtnumcer5.Size = New System.Drawing.Size(183, 21)
        Me.txtnumcer5.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(23, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 16)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "1"
        '
        'txtNumCer
        '
        Me.txtNumCer.BackColor = System.Drawing.Color.White
        Me.txtNumCer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtNumCer.Location = New System.Drawing.Point(44, 19)
        Me.txtNumCer.MaxLength = 11
        Me.txtNumCer.Name = "txtNumCer"
        Me.txtNumCer.Size = New System.Drawing.Size(183, 21)
        Me.txtNumCer.TabIndex = 7
        '
        'txtnumcer4
        '
        Me.txtnumcer4.BackColor = System.Drawing.Color.White
        Me.txtnumcer4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtnumcer4.Location = New System.Drawing.Point(44, 99)
        Me.txtnumcer4.MaxLength = 11
        Me.txtnumcer4.Name = "txtnumcer4"
        Me.txtnumcer4.Size = New System.Drawing.Size(183, 21)
        Me.txtnumcer4.TabIndex = 10
        '
        'txtnumcer3
        '
        Me.txtnumcer3.BackColor = System.Drawing.Color.White
        Me.txtnumcer3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtnumcer3.Location = New System.Drawing.Point(44, 72)
        Me.txtnumcer3.MaxLength = 11
        Me.txtnumcer3.Name = "txtnumcer3"
        Me.txtnumcer3.Size = New System.Drawing.Size(183, 21)
        Me.txtnumcer3.TabIndex = 9
        '
        'txtnumcer2
        '
        Me.txtnumcer2.BackColor = System.Drawing.Color.White
        Me.txtnumcer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtnumcer2.Location = New System.Drawing.Point(44, 46)
        Me.txtnumcer2.MaxLength = 11
        Me.txtnumcer2.Name = "txtnumcer2"
        Me.txtnumcer2.Size = New System.Drawing.Size(183, 21)
        Me.txtnumcer2.TabIndex = 8
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(94, 180)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.btnAnnulla.TabIndex = 60
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'btnSalva
        '
        Me.btnSalva.Location = New System.Drawing.Point(175, 180)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(75, 23)
        Me.btnSalva.TabIndex = 61
        Me.btnSalva.Text = "Salva"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'FrmCertificati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(261, 211)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.gbxCertificati)
        Me.Name = "FrmCertificati"
        Me.Text = "Certificati"
        Me.gbxCertificati.ResumeLayout(False)
        Me.gbxCertificati.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxCertificati As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtnumcer5 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNumCer As System.Windows.Forms.TextBox
    Friend WithEvents txtnumcer4 As System.Windows.Forms.TextBox
    Friend WithEvents txtnumcer3 As System.Windows.Forms.TextBox
    Friend WithEvents txtnumcer2 As System.Windows.Forms.TextBox
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btnSalva As System.Windows.Forms.Button
End Class
