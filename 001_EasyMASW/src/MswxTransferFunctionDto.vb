' Plain record of a transfer-function result, holding arrays, frequency bounds and an image
' string.
Imports System

Public Class MswxTransferFunctionDto
	Public Property H As Double()
	Public Property Vs As Double()
	Public Property Density As Double()
	Public Property Transfer As Double()
	Public Property Freq As Double()
	Public Property FMin As Double
	Public Property FMax As Double
	Public Property Image As String
End Class
