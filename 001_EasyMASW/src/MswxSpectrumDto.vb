''' <summary>
''' Groups spectrum grid limits and steps with lists of peaks, dispersion points and picks, a
''' regression and two maps. Every list, the regression and both maps stay Nothing until set, so
''' readers must check them first. Nothing here ties PolyApproxDegree, an Integer, to
''' Regression.Degree, a String.
''' </summary>
Public Class MswxSpectrumDto
    Public Property VMin As Double
    Public Property VMax As Double
    Public Property FMin As Double
    Public Property FMax As Double
    Public Property Df As Double
    Public Property Dv As Double
    Public Property Dk As Double
    Public Property KMin As Double
    Public Property KMax As Double
    Public Property PolyApproxDegree As Integer
    Public Property Peaking As List(Of MswxPeakingDto)
    Public Property Dispersion As List(Of MswxDispPointDto)
    Public Property Picks As List(Of MswxPickDto)
    Public Property PicksSimplified As List(Of MswxPickDto)
    Public Property Regression As MswxRegressionDto

    ' Image and Maps
    Public Property SpectrumImage As String
    Public Property PickingImage As String
    Public Property DispersionMap As MswxMapDto
    Public Property FkMap As MswxMapDto
    Public Property MapsPart As String
End Class
