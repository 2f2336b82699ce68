''' <summary>
''' The technical office's data (ClassDatiStudioTecnico) that heads the report.
''' </summary>
Public Class MswxStudioDto
    Public Property Header As String
    Public Property Street As String
    Public Property City As String
    Public Property Province As String
    Public Property PostalCode As String
    Public Property Phone As String
    Public Property Mobile As String
    Public Property Fax As String
    Public Property Email As String
    Public Property TaxCode As String
    Public Property VatNumber As String
    Public Property Web As String
    ''' <summary>
    ''' Name of the archive part that holds the logo as PNG; Nothing when there is no logo.
    ''' </summary>
    Public Property Logo As String
End Class
