''' <summary>
''' Adds a date to the Comune location data; constructors fill the location field by field, copy it
''' from an existing Comune, or set only the date.
''' </summary>
Public Class DatiNascita
    Inherits Comune
    Private dt As Date
    Public Sub New()

    End Sub
    Public Sub New(ByVal comu As String, _
                    ByVal prov As String, ByVal dt As Date, _
                     ByVal cp As String, _
                     ByVal codiIsta As String, _
                     ByVal codiCata As String, ByVal codBelfiore As String)
        MyBase.New()
        Me.Comune = comu
        Me.Provincia = prov
        ' The parameter dt hides the field, so Me is needed to assign the field.
        Me.dt = dt
        Me.Cap = cp
        Me.CodiceIstat = codiIsta
        ' ToUpper throws if codiCata or codBelfiore is Nothing.
        Me.CodiceCatasto = codiCata.ToUpper
        Me.CodiceBelfiore = codBelfiore.ToUpper
    End Sub
    Public Sub New(ByVal dt As Date, ByVal dc As Comune)
        ' Throws if dc is Nothing.
        MyBase.New(dc.Comune, dc.Provincia, dc.Cap, dc.CodiceIstat, dc.CodiceCatasto, dc.CodiceBelfiore)
        Me.Data = dt
    End Sub
    Public Sub New(ByVal dt As Date)
        Me.Data = dt
    End Sub
    Property Data() As Date
        Get
            Return dt
        End Get
        Set(ByVal Value As Date)
            dt = Value
        End Set
    End Property
End Class
