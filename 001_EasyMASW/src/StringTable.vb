''' <summary>
''' Lookup of the hidden resource names of My.Resources. The table that holds them is not in the
''' repository: this stand-in returns the key's digits as text (Lookup(20310) gives "20310") and
''' decodes nothing. The resources are shipped under those names.
''' </summary>
Public Class StringTable
    Public Shared Function Lookup(ByVal id As Integer) As String
        Return CStr(id)
    End Function
End Class
