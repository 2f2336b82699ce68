' Reads a file as a run of back-to-back traces and collects them in Tracce until the stream
' position reaches its length. Each ClassTracciaSU decodes its header and samples through a helper
' built with False, using format code 1. The file stream is closed in Finally even when a trace
' read throws.
Imports System.IO
Imports FileStandard.SEGY
Imports FileStandard.Utility
Namespace SU
    <Serializable>
    Public Class ClassSU

        Public Tracce As List(Of ClassTracciaSU)

        Public Sub New(ByVal Fname As String)
            Dim FileStream As System.IO.FileStream = File.Open(Fname, FileMode.Open, FileAccess.Read)
            Try
                'create a Binary Reader
                Dim BReader As System.IO.BinaryReader = New System.IO.BinaryReader(FileStream)
                Tracce = New List(Of ClassTracciaSU)
                Do While BReader.BaseStream.Position() < BReader.BaseStream.Length()
                    Dim Traccia As ClassTracciaSU = New ClassTracciaSU(BReader)
                    Me.Tracce.Add(Traccia)
                Loop
            Finally
                FileStream.Close()
            End Try
        End Sub


    End Class

    <Serializable>
    Public Class ClassTracciaSU
        Inherits ClassTracciaSEGY
        Public Sub New(ByVal reader As BinaryReader)
            ' U is set before Estrai, because the inherited protected constructor leaves it unset.
            U = New Utility.ClassUtility(False)
            Estrai(reader, 1) 'lo standard impone che sia un float
        End Sub
    End Class
End Namespace
