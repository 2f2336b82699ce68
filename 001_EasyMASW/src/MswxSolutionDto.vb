''' <summary>
''' Plain solution record holding velocity arrays, error figures and calculated thicknesses.
''' </summary>
Public Class MswxSolutionDto
	Public Property Vs As Double()
	Public Property Vp As Double()
	Public Property ErrorPercent As Double
	Public Property MisfitFactor As Double
	Public Property FVal As Double
	Public Property CalculatedThickness As Double()
End Class
