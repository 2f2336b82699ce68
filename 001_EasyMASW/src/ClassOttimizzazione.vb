''' <summary>
''' Plain holder of five settable Double results, the Funzionale value and four ErroreCalcolato
''' terms, with no logic of its own.
''' </summary>
Public Class ClassOttimizzazione
    Private lock As New Object

    Public Sub New()
    End Sub


#Region "Proprieta"

    Public Property Funzionale As Double
    Public Property ErroreCalcolatoVel_Fase As Double
    Public Property ErroreCalcolatoRap_EllitticitaH_V As Double
    Public Property ErroreCalcolatoSismogramma As Double
    Public Property ErroreCalcolatoRegOtt As Double
#End Region


End Class
