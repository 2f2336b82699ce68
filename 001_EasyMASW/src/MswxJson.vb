' Converts MswxFileDto to and from JSON with one shared options instance.
Imports System
Imports System.Text.Json
Imports System.Text.Json.Serialization

Friend Module MswxJson

	''' <summary>
	''' SampleInterval is written as sampleInterval but read under any casing, NaN and Infinity
	''' round-trip as named literals, and quoted numbers are accepted on read.
	''' </summary>
	Friend ReadOnly Options As New JsonSerializerOptions() With {
		.WriteIndented = True,
		.PropertyNamingPolicy = JsonNamingPolicy.CamelCase,
		.PropertyNameCaseInsensitive = True,
		.DefaultIgnoreCondition = JsonIgnoreCondition.WhenWritingNull,
		.NumberHandling = JsonNumberHandling.AllowReadingFromString Or JsonNumberHandling.AllowNamedFloatingPointLiterals
	}

	Friend Function Serialize(dto As MswxFileDto) As String
		Return JsonSerializer.Serialize(dto, Options)
	End Function

	Friend Function Deserialize(json As String) As MswxFileDto
		Return JsonSerializer.Deserialize(Of MswxFileDto)(json, Options)
	End Function

End Module
