' Pairs a JSON text with binary parts, looked up by name ignoring case.
Imports System
Imports System.Collections.Generic

Friend Class MswxArchive

	Public Property Json As String
	Public ReadOnly Property Parts As New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)

End Class
