''' <summary>
''' Declares a public class whose body defines no fields, methods or properties.
''' </summary>
Public Class FormAnteprimaVDPro
End Class
