''' <summary>
''' Plain property holders for a drawn shape or text item and for the report's table colours. Each
''' shape is placed by two points with fill, stroke, opacity and text settings.
''' </summary>
Public Class MswxDrawingObjectDto
Public Property Kind As String
Public Property P1 As MswxPointDto
Public Property P2 As MswxPointDto
Public Property Fill As Integer
Public Property Stroke As Integer
Public Property Opacity As Single
Public Property Thickness As Integer
Public Property Text As String
Public Property Font As String
Public Property TextHeight As Integer
End Class

''' <summary>
''' Stores the table header and body colours as integers.
''' </summary>
Public Class MswxReportDto
Public Property TableHeaderColor As Integer
Public Property TableBodyColor As Integer
End Class
