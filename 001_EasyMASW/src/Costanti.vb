''' <summary>
''' Product codes of the maker's services.
''' </summary>
Public Module Costanti

    ''' <summary>
    ''' Code of this program in the maintenance of the licence.
    ''' </summary>
    Public Const CODE_MASW As String = "MASW"

End Module
