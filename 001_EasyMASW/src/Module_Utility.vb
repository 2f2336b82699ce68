''' <summary>
''' Reports a feature as enabled exactly when ClassRegistrazione.VersioneDiprovaGPA_WP returns False
''' for the given string.
''' </summary>
Public Module Module_Utility
    Friend Function ClassRegistrazione_FunzioneAbilitata(ByVal s As String) As Boolean
        Return Not ClassRegistrazione.VersioneDiprovaGPA_WP(s)

    End Function

End Module
