' Placeholder for section A of the subrogation (Surroga_A): only the members its callers use.
' The subrogation issue writes the whole form.
Public Class FrmQuadroA
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnCancella As New System.Windows.Forms.Button

    Public Sub CaricaDati()
    End Sub

End Class
