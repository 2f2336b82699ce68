''' <summary>
''' Holds one synthetic layer's weights, thickness, Vs, Poisson value and water-table flag.
''' </summary>
Public Class MswxSyntheticLayerDto

    Public Property UnitWeight As Double
    Public Property UnitWeightSat As Double
    Public Property Thickness As Double
    Public Property Vs As Double
    Public Property Poisson As Double
    Public Property WaterTable As Boolean

End Class
