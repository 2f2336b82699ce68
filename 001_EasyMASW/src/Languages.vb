''' <summary>
''' Texts with placeholders.
''' </summary>
Public Module Languages

    ''' <summary>
    ''' s with %1, %2 ... replaced by the arguments in order: ("%1 of %2", "a", "b") gives "a of b".
    ''' </summary>
    Public Function TranslateString(ByVal s As String, ByVal ParamArray args() As Object) As String
        For i As Integer = args.Length - 1 To 0 Step -1
            s = s.Replace("%" & (i + 1).ToString(), CStr(args(i)))
        Next
        Return s
    End Function

End Module
