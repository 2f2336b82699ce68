''' <summary>
''' Lookup of the hidden strings of the colour settings. The table that holds them is not in the
''' repository: this stand-in returns the key's digits as text (ej(19337) gives "19337") and
''' decodes nothing.
''' </summary>
Public Class Ese
    Public Shared Function ej(ByVal id As Integer) As String
        Return CStr(id)
    End Function
End Class
