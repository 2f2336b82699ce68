''' <summary>
''' Holds filter settings, with defaults TipoFiltro 0, Fct 10, Fac 20, Att 20 and Ripple 5.
''' </summary>
Public Class ClassParametriFiltro
    Public Property Att As Single
    Public Property Ripple As Single
    Public Property Fct As Single
    Public Property Fac As Single
    Public Property TipoFiltro As Integer
    Sub New()
        TipoFiltro = 0
        Fct = 10
        Fac = 20
        Att = 20
        Ripple = 5
    End Sub
End Class
