''' <summary>
''' Drawing limits, scales and header of ClassInfoDisegno.
''' </summary>
Public Class MswxDrawingDto
    Public Property MinX As Double
    Public Property MinY As Double
    Public Property MaxX As Double
    Public Property MaxY As Double
    Public Property ScaleX As Double
    Public Property ScaleY As Double
    ''' <summary>
    ''' Two values, X and Y, as in ClassInfoDisegno.PosizioneIntestazione.
    ''' </summary>
    Public Property HeaderPosition As Double()
    Public Property HeaderVisible As Boolean
    Public Property HeaderTextHeight As Double
    Public Property OtherTextHeight As Double
End Class
