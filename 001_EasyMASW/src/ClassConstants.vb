''' <summary>
''' Constants of the program's files and services.
''' </summary>
Public Module ClassConstants

    ''' <summary>
    ''' Keys of the project and of its colours in the Hashtable of the old binary project files.
    ''' </summary>
    Public Const CLS_PROGETTO As String = "ClassProgetto"
    Public Const CLS_COLORI As String = "ClassColori"

    ''' <summary>
    ''' Language codes of the help files and of the licence service.
    ''' </summary>
    Public Const CLS_LNG_IT As String = "it"
    Public Const CLS_LNG_EN As String = "en"
    Public Const CLS_LNG_FR As String = "fr"
    Public Const CLS_LNG_ES As String = "es"

    ''' <summary>
    ''' Address of the licence service: this machine.
    ''' </summary>
    Public Const URLPATH As String = "http://localhost/"

End Module
