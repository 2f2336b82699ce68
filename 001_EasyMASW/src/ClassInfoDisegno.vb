''' <summary>
''' Holds public bounds, per-axis scales, a two-entry position, a visibility flag and two text
''' heights; the constructor sets zero bounds, unit scales, visible, heights 0.5 and Double.MinValue
''' for both positions.
''' </summary>
<Serializable>
Public Class ClassInfoDisegno

    Public minx As Double
    Public miny As Double
    Public maxx As Double
    Public maxy As Double

    Public XScala, YScala As Double

    ''' <summary>
    ''' In Visual Basic the 1 is the upper bound, so the array holds two entries, indices 0 and 1.
    ''' </summary>
    Public PosizioneIntestazione(1) As Double

    Public IntestazioneVisibile As Boolean

    Public AltezzaTestoIntestazione As Double
    Public AltezzaAltriTesti As Double

    Public Sub New()

        IntestazioneVisibile = True
        AltezzaTestoIntestazione = 0.5
        AltezzaAltriTesti = 0.5

        minx = 0
        miny = 0
        maxx = 0
        maxy = 0

        XScala = 1
        YScala = 1

        PosizioneIntestazione(0) = Double.MinValue
        PosizioneIntestazione(1) = Double.MinValue

    End Sub


End Class
