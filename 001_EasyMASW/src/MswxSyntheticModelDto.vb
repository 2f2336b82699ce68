' Holds a synthetic model as a layer list and two curves, full and simplified, each kept as
' parallel arrays.
Imports System.Collections.Generic

Public Class MswxSyntheticModelDto
Public Property Layers As List(Of MswxSyntheticLayerDto)
Public Property CurveVs As Double()
Public Property CurveFreq As Double()
Public Property CurveVsSimplified As Double()
Public Property CurveFreqSimplified As Double()
''' <summary>
''' Modes is a single integer here, not an array.
''' </summary>
Public Property Modes As Integer
End Class
