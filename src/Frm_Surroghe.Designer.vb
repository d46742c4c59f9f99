<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Surroghe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Surroghe))
        Me.BtnSurrogheQuadroB = New System.Windows.Forms.Button
        Me.Btn_SurrogheQuadroA = New System.Windows.Forms.Button
        Me.GrbPulsantiSurroghe = New System.Windows.Forms.GroupBox
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.Txt_DescSurroghe = New System.Windows.Forms.TextBox
        Me.GrbPulsantiSurroghe.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnSurrogheQuadroB
        '
        Me.BtnSurrogheQuadroB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSurrogheQuadroB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSurrogheQuadroB.Location = New System.Drawing.Point(133, 9)
        Me.BtnSurrogheQuadroB.Name = "BtnSurrogheQuadroB"
        Me.BtnSurrogheQuadroB.Size = New System.Drawing.Size(128, 26)
        Me.BtnSurrogheQuadroB.TabIndex = 136
        Me.BtnSurrogheQuadroB.Text = "Surroghe Quadro B"
        Me.BtnSurrogheQuadroB.UseVisualStyleBackColor = True
        '
        'Btn_SurrogheQuadroA
        '
        Me.Btn_SurrogheQuadroA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_SurrogheQuadroA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_SurrogheQuadroA.Location = New System.Drawing.Point(5, 9)
        Me.Btn_SurrogheQuadroA.Name = "Btn_SurrogheQuadroA"
        Me.Btn_SurrogheQuadroA.Size = New System.Drawing.Size(128, 26)
        Me.Btn_SurrogheQuadroA.TabIndex = 135
        Me.Btn_SurrogheQuadroA.Text = "Surroghe Quadro A"
        Me.Btn_SurrogheQuadroA.UseVisualStyleBackColor = True
        '
        'GrbPulsantiSurroghe
        '
        Me.GrbPulsantiSurroghe.Controls.Add(Me.btnAnnulla)
        Me.GrbPulsantiSurroghe.Controls.Add(Me.BtnSurrogheQuadroB)
        Me.GrbPulsantiSurroghe.Controls.Add(Me.Btn_SurrogheQuadroA)
        Me.GrbPulsantiSurroghe.Location = New System.Drawing.Point(230, 139)
        Me.GrbPulsantiSurroghe.Name = "GrbPulsantiSurroghe"
        Me.GrbPulsantiSurroghe.Size = New System.Drawing.Size(338, 40)
        Me.GrbPulsantiSurroghe.TabIndex = 17
        Me.GrbPulsantiSurroghe.TabStop = False
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.Location = New System.Drawing.Point(261, 9)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(74, 26)
        Me.btnAnnulla.TabIndex = 137
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'Txt_DescSurroghe
        '
        Me.Txt_DescSurroghe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_DescSurroghe.Location = New System.Drawing.Point(19, 12)
        Me.Txt_DescSurroghe.Multiline = True
        Me.Txt_DescSurroghe.Name = "Txt_DescSurroghe"
        Me.Txt_DescSurroghe.Size = New System.Drawing.Size(549, 121)
        Me.Txt_DescSurroghe.TabIndex = 147
        Me.Txt_DescSurroghe.Text = resources.GetString("Txt_DescSurroghe.Text")
        '
        'Frm_Surroghe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 187)
        Me.Controls.Add(Me.Txt_DescSurroghe)
        Me.Controls.Add(Me.GrbPulsantiSurroghe)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Surroghe"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Domande di Invalidità Civile vi@ Internet - Inserimento Surroghe"
        Me.GrbPulsantiSurroghe.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnSurrogheQuadroB As System.Windows.Forms.Button
    Friend WithEvents Btn_SurrogheQuadroA As System.Windows.Forms.Button
    Friend WithEvents GrbPulsantiSurroghe As System.Windows.Forms.GroupBox
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents Txt_DescSurroghe As System.Windows.Forms.TextBox
End Class
