''' <summary>
''' Soil-classification data (depths, a standard code, a computed category, and lists of test
''' records and per-layer geotechnical values) kept as plain properties for JSON.
''' </summary>
Public Class MswxSoilCategoryDto
	Public Property FoundationDepth As Double
	Public Property BedrockDepth As Double
	Public Property Standard As Integer
	Public Property CalculatedCategory As String
	''' <summary>
	''' Tests and LayerGeotech stay Nothing when absent from the JSON and are skipped on write when
	''' Nothing, so callers must check before iterating.
	''' </summary>
	Public Property Tests As List(Of MswxSoilTestDto)
	Public Property LayerGeotech As List(Of MswxLayerGeotechDto)
End Class

Public Class MswxSoilTestDto
	Public Property Id As Integer
	Public Property Code As String
	Public Property Description As String()
	''' <summary>
	''' Brackets are needed because Date is a Visual Basic keyword; under the camel-case policy the
	''' JSON name is still date.
	''' </summary>
	Public Property [Date] As String
	Public Property Pers0 As String
	Public Property CorrelationCoeff As Single()
	Public Property Z As Single()
	Public Property NColpi As Single()
	Public Property Type As Single()
	Public Property TypeDescription As String()
	Public Property Nspt As Single()
	Public Property Vs As Single()
	Public Property Cu As Single()
	Public Property OhtaGotoIndex As Single()
	Public Property Pers2 As Single()
	Public Property Pers4 As Single()
	Public Property Pers5 As Single()
	''' <summary>
	''' Numeric fields stay at zero when missing from the JSON, unlike the arrays, which stay
	''' Nothing.
	''' </summary>
	Public Property BetaOhtaIndex As Integer
	Public Property BetaOhtaValue As Single
	Public Property RoundNspt As Integer
	Public Property Vs30 As Single
	Public Property Nspt30 As Single
	Public Property Cu30 As Single
	Public Property Pers12 As Single
	Public Property Pers13 As Single
	Public Property Pers14 As Single
	Public Property PossibleTypeE As Integer
	Public Property CategoryEstimate As Integer
	Public Property SoilCategory As String
	Public Property InstrumentIndex As Integer
	Public Property InstrumentStep As Single
	Public Property Selected As Boolean
	Public Property GeotechParamsAssigned As Integer

End Class

Public Class MswxLayerGeotechDto
	Public Property Poisson As Double
	Public Property ShearStrain As Double
	Public Property VolumetricCompressibility As Double
	Public Property OedometricModulus As Double
	Public Property YoungModulus As Double
	Public Property NsptGranularity As String
	Public Property NsptAgeFactor As String
	Public Property Nspt As Double
	Public Property QcSoilType As String
	Public Property Qc As Double
End Class
