''' <summary>
''' Stores report table colours: the header defaults to LemonChiffon and the body to White.
''' </summary>
<Serializable()>
Public Class ClassOpzioniReport
    Public ColoreIntestazioneTabelle As Color
    Public ColoreCorpoTabelle As Color
    Sub New()
        ColoreIntestazioneTabelle = Color.LemonChiffon
        ColoreCorpoTabelle = Color.White
    End Sub
End Class
