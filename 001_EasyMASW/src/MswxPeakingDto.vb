''' <summary>
''' Holds a frequency, a velocity and a YMin to YMax range.
''' </summary>
Public Class MswxPeakingDto
    Public Property Frequency As Double
    Public Property Velocity As Double
    Public Property YMin As Double
    Public Property YMax As Double
End Class
