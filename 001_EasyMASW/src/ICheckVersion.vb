''' <summary>
''' A check for a newer version of the program.
''' </summary>
Public Interface ICheckVersion
End Interface
