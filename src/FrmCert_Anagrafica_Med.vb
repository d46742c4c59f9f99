' Placeholder for the first certificate screen: only the members its callers use.
' The certificates issue writes the whole form.
Public Class FrmCert_Anagrafica_Med
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnNext As New System.Windows.Forms.Button

End Class
