<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCert_Anagrafica_Med
    Inherits FrmCert_Anagrafica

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
        Me.SuspendLayout()
        '
        'gbxMedico
        '
        Me.gbxMedico.Location = New System.Drawing.Point(12, 5)
        Me.gbxMedico.TabIndex = 0
        '
        'gbxSoggetto
        '
        Me.gbxSoggetto.Location = New System.Drawing.Point(12, 151)
        Me.gbxSoggetto.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(12, 320)
        '
        'FrmCert_Anagrafica_Med
        '
        Me.Name = "FrmCert_Anagrafica_Med"
        Me.Text = "Acquisizione Certificato Medico - DATI MEDICO E PAZIENTE"
        Me.ResumeLayout(False)

    End Sub
End Class
