''' <summary>
''' Degree is stored as a String; Coefficients is a Double array.
''' </summary>
Public Class MswxRegressionDto
    Public Property Degree As String
    Public Property Coefficients() As Double()
End Class
