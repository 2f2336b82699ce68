''' <summary>
''' Holds one frequency and velocity point with an exclusion flag; no logic.
''' </summary>
Public Class MswxDispPointDto
    Public Property Frequency As Double
    Public Property Velocity As Double
    Public Property Excluded As Boolean
End Class
