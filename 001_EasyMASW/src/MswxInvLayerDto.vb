''' <summary>
''' Holds one layer's inputs and results as plain auto-properties with no validation. Nothing here
''' keeps VsCalc within VsMinCalc and VsMaxCalc, within the constraint pair, or ThicknessCalc within
''' ThicknessMin and ThicknessMax; that is left to the code that fills it. MswxInversionDto keeps
''' instances of this class in its Layers list. Color is stored as a plain Integer, and Texture as a
''' String alongside the UseTexture flag.
''' </summary>
Public Class MswxInvLayerDto
    Public Property Thickness As Double
    Public Property TopDepth As Double
    Public Property UnitWeight As Double
    Public Property UnitWeightSat As Double
    Public Property WaterTable As Boolean
    Public Property VsMinCalc As Double
    Public Property VsMaxCalc As Double
    Public Property VsCalc As Double
    Public Property VsMinConstraint As Double
    Public Property VsMaxConstraint As Double
    Public Property VsInitial As Double
    Public Property Vp As Double
    Public Property Poisson As Double
    Public Property Description As String
    Public Property Locked As Boolean
    Public Property VsIncreasing As Boolean
    Public Property ThicknessCalc As Double
    Public Property ThicknessMin As Double
    Public Property ThicknessMax As Double
    Public Property ThicknessLocked As Boolean
    Public Property Color As Integer
    Public Property UseTexture As Boolean
    Public Property Texture As String
End Class
