''' <summary>
''' Lookup of the program's hidden strings. The table that holds them is not in the repository:
''' this stand-in returns the key's digits as text (ej(19311) gives "19311") and decodes nothing.
''' </summary>
Public Class ah
    Public Shared Function ej(ByVal id As Integer) As String
        Return CStr(id)
    End Function
End Class
