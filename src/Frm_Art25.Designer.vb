<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Art25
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
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.LblTitolo = New System.Windows.Forms.Label
        Me.chkArt25 = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'btnNext
        '
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Location = New System.Drawing.Point(603, 125)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(88, 26)
        Me.btnNext.TabIndex = 33
        Me.btnNext.Text = "Avanti"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.Location = New System.Drawing.Point(489, 125)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(88, 26)
        Me.btnAnnulla.TabIndex = 34
        Me.btnAnnulla.Text = "Indietro"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'LblTitolo
        '
        Me.LblTitolo.AutoSize = True
        Me.LblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitolo.Location = New System.Drawing.Point(25, 20)
        Me.LblTitolo.Name = "LblTitolo"
        Me.LblTitolo.Size = New System.Drawing.Size(140, 15)
        Me.LblTitolo.TabIndex = 117
        Me.LblTitolo.Text = "Articolo 25 Comma 5"
        '
        'chkArt25
        '
        Me.chkArt25.AutoSize = True
        Me.chkArt25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkArt25.Location = New System.Drawing.Point(12, 50)
        Me.chkArt25.Name = "chkArt25"
        Me.chkArt25.Size = New System.Drawing.Size(679, 19)
        Me.chkArt25.TabIndex = 118
        Me.chkArt25.Text = "Semplificazione per i minori invalidi titolari di indennità ai sensi dell'Art.25 " & _
            "comma 5, della Legge 11 agosto 2014, n. 114"
        Me.chkArt25.UseVisualStyleBackColor = True
        '
        'Frm_Art25
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(736, 179)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkArt25)
        Me.Controls.Add(Me.LblTitolo)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnNext)
        Me.MaximizeBox = False
        Me.Name = "Frm_Art25"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Domande di Invalidità Civile vi@ Internet - Art. 25"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents LblTitolo As System.Windows.Forms.Label
    Friend WithEvents chkArt25 As System.Windows.Forms.CheckBox
End Class
