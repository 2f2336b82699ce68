''' <summary>
''' Holds no code of its own: no members, fields or event handlers.
''' </summary>
Public Class BusyForm

End Class
