''' <summary>
''' Groups an inversion's layers, solutions, settings and summary results as auto-properties with no
''' logic. Layers, Solutions and CalculatedThicknesses stay Nothing until assigned, so readers must
''' check them before iterating. CurrentSolution and MaxSolutions are plain integers, and nothing
''' here keeps them within the bounds of the Solutions list. Both images are stored as strings.
''' </summary>
Public Class MswxInversionDto
    Public Property Layers As List(Of MswxInvLayerDto)
    Public Property Solutions As List(Of MswxSolutionDto)
    Public Property VelocityType As Integer
    Public Property Verbose As Integer
    Public Property Modes As Integer
    Public Property MaxIterations As Integer
    Public Property Processed As Boolean
    Public Property AllowableErrorPercent As Double
    Public Property ProcessingError As Double
    Public Property ShowAllCurves As Boolean
    Public Property FVal As Double
    Public Property CalculatedThicknesses As Double()
    Public Property MaxSolutions As Integer
    Public Property SortType As String
    Public Property VsEquivalent As Double
    Public Property BedrockDepth As Double
    Public Property Vs30 As Double
    Public Property CalcMode As Integer
    Public Property CurrentSolution As Integer
    Public Property NVels As Integer
    Public Property InversionImage As String
    Public Property ProfileImage As String


End Class
