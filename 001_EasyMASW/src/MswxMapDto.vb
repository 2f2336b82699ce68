''' <summary>
''' Holds integer row lengths, a Long offset and a Complex flag.
''' </summary>
Public Class MswxMapDto
    Public Property RowLengths As Integer()
    Public Property Offset As Long
    Public Property Complex As Boolean
End Class
