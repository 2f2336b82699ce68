Namespace Utility
    ''' <summary>
    ''' Time units from smallest to largest; the explicit values 0, 1 and 2 keep that order.
    ''' </summary>
    <Serializable>
    Public Enum TimeDef
        microsecondi = 0
        millisecondi = 1
        secondi = 2
    End Enum
End Namespace
