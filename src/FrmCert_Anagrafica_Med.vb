''' <summary>
''' First certificate screen where the office is the doctor's (INI [Patronato] 2): the same data,
''' checks and save as FrmCert_Anagrafica, with the doctor's group first.
''' </summary>
Public Class FrmCert_Anagrafica_Med

End Class
