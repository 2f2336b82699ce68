Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Class ClassUsoSoftware

    Private Declare Function GetTickCount Lib "kernel32" () As Long

    'key del Registry per memorizzare i dati
    Const KEY_APP As String = "Dormeto"
    Const KEY_SEC As String = "Settings"
    Const KEY_USE_SW_START As String = "DORMETO_USE_START"
    Const KEY_USE_SW_END As String = "DORMETO_USE_END"
    Const DELTA_MINUTI_SESSIONE As Integer = 15 'i minuti da aggiungere e sottrarre da Now per verificare se la sessione è già stata effettuata

    Public Shared Sub RegisterUseStart()

    End Sub

    ''' <summary>
    ''' Restituisce la data di inizio intervallo di utilizzo del SW 
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared Function SessionStart() As String

        ' This is empty when no start value has been saved.
        Dim strSessionStart As String = GetSetting(KEY_APP, KEY_SEC, KEY_USE_SW_START, "")
        Return strSessionStart

    End Function

    ''' <summary>
    ''' Restituisce la data di fine utilizzo del SW 
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared Function SessionEnd() As String

        Dim strSessionEnd As String = GetSetting(KEY_APP, KEY_SEC, KEY_USE_SW_END, "")
        Return strSessionEnd

    End Function

    ''' <summary>
    ''' Registro questa sessione come END per poter calcolare il periodo di utilizzo del SW
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub RegisterUseEnd()

        Dim strDataSessionEnd As String

        ' The value is day first with minute precision, so it must be read back with the same
        ' pattern.
        strDataSessionEnd = Format(Now(), "dd/MM/yyyy HH:mm")
        SaveSetting(KEY_APP, KEY_SEC, KEY_USE_SW_END, strDataSessionEnd)

    End Sub

    Private Shared Function AddUsoSoftwareCompleted(ByVal sender As Object, ByVal e As EventArgs)

        Return True

    End Function

    Public Shared Function AgeExe(Optional ByRef NomeFileEXE As String = "") As String

        ' Any error below jumps to Errore.
        On Error GoTo Errore

        AgeExe = ""

        ' Because the argument is ByRef, an empty argument is replaced with the running
        ' executable's path and the caller sees that path.
        If Len(NomeFileEXE) = 0 Then NomeFileEXE = Application.ExecutablePath

        ' A missing file returns an empty string.
        If IO.File.Exists(NomeFileEXE) = False Then Exit Function

        Dim dDateEXE As Date, nDeltaDay As Short
        dDateEXE = FileDateTime(NomeFileEXE)

        ' This counts whole days since the file was last written. Example: a file written 410 days
        ' ago gives 410.
        nDeltaDay = DateDiff(DateInterval.Day, dDateEXE, Now())
        If nDeltaDay <= 405 Then Exit Function

        Exit Function

Errore:
        MsgBox(Languages.TranslateString("%1" & vbLf & _
                                         "HRESULT = 0x800706F7" & vbLf & _
                                         "RPC_X_BAD_STUB_DATA - The stub received bad data", Err.Description), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)

        ' Only the error path returns non-empty text.
        AgeExe = Languages.TranslateString("- CHECK FOR UPDATES...")
    End Function

End Class
