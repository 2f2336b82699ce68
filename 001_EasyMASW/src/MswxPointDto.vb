''' <summary>
''' A point of a drawing object (MswxDrawingObjectDto.P1 and P2).
''' </summary>
Public Class MswxPointDto
    Public Property X As Single
    Public Property Y As Single
End Class
