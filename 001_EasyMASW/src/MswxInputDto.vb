' Plain properties for acquisition settings and a list of per-trace records, shaped for the JSON
' serializer; under the shared options, a null Traces list or array is left out of the written
' JSON.
Imports System

Public Class MswxInputDto
	Public Property SourceGeophoneDistance As Single
	Public Property GeophoneSpacing As Single
	Public Property MaxTime As Double
	Public Property SampleInterval As Double
	Public Property TracesInverted As Boolean
	Public Property SelectionPolygon As Double()
	Public Property TracesImage As String
	Public Property SamplesType As String
	Public Property SamplesPart As String
	Public Property Traces As List(Of MswxTraceDto)
End Class

Public Class MswxTraceDto
	Public Property Id As Integer
	Public Property Channel As Integer
	Public Property X As Single
	Public Property Dt As Single
	Public Property Selected As Boolean
	Public Property CropMin As Double
	Public Property CropMax As Double
	Public Property SamplesOffset As Long
	Public Property SamplesCount As Integer

End Class
