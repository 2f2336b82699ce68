''' <summary>
''' Has MswxPeakingDto's four fields plus an integer Mode value.
''' </summary>
Public Class MswxPickDto
    Public Property Frequency As Double
    Public Property Velocity As Double
    Public Property YMin As Double
    Public Property YMax As Double
    Public Property Mode As Integer
End Class
