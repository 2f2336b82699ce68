Imports System.IO

Namespace Utility
    ''' <summary>
    ''' Reads and writes the binary fields of the SEG-Y and SU files. SEG-Y stores every field
    ''' big-endian (New(True)); SU stores them in the byte order of the machine that wrote them
    ''' (New(False)), which is taken to be this one's. Held by the serializable trace and header
    ''' classes, so it is serializable too.
    ''' </summary>
    <Serializable()> Public Class ClassUtility
        Private BigEndian As Boolean

        Public Sub New(ByVal BigEndian As Boolean)
            Me.BigEndian = BigEndian
        End Sub

        ''' <summary>
        ''' Reads n bytes and puts them in this machine's order. A short read at the end of the
        ''' stream throws EndOfStreamException.
        ''' </summary>
        Private Function ReadOrdered(ByVal reader As BinaryReader, ByVal n As Integer) As Byte()
            Dim b() As Byte = reader.ReadBytes(n)
            If b.Length < n Then Throw New EndOfStreamException()
            If BigEndian = BitConverter.IsLittleEndian Then Array.Reverse(b)
            Return b
        End Function

        Private Sub WriteOrdered(ByVal b() As Byte, ByVal wr As BinaryWriter)
            If BigEndian = BitConverter.IsLittleEndian Then Array.Reverse(b)
            wr.Write(b)
        End Sub

        Public Function Read2Bytes(ByVal reader As BinaryReader) As Short
            Return BitConverter.ToInt16(ReadOrdered(reader, 2), 0)
        End Function

        Public Function Read4Bytes(ByVal reader As BinaryReader) As Integer
            Return BitConverter.ToInt32(ReadOrdered(reader, 4), 0)
        End Function

        Public Function ReadInt16(ByVal reader As BinaryReader) As Short
            Return Read2Bytes(reader)
        End Function

        Public Function ReadInt32(ByVal reader As BinaryReader) As Integer
            Return Read4Bytes(reader)
        End Function

        Public Function ReadSingle(ByVal reader As BinaryReader) As Single
            Return BitConverter.ToSingle(ReadOrdered(reader, 4), 0)
        End Function

        Public Sub WriteInt16(ByVal value As Short, ByVal wr As BinaryWriter)
            WriteOrdered(BitConverter.GetBytes(value), wr)
        End Sub

        Public Sub WriteInt32(ByVal value As Integer, ByVal wr As BinaryWriter)
            WriteOrdered(BitConverter.GetBytes(value), wr)
        End Sub

        Public Sub WriteSingle(ByVal value As Single, ByVal wr As BinaryWriter)
            WriteOrdered(BitConverter.GetBytes(value), wr)
        End Sub

        ''' <summary>
        ''' Number from text that may use a comma as decimal separator. Val stops at the first
        ''' character it cannot parse, so "12.5 ms" gives 12.5; text with no leading number, or
        ''' Nothing, gives 0.
        ''' </summary>
        Public Shared Function ValR(ByVal str As String) As Double
            Try
                Return Val(str.Replace(",", "."))
            Catch ex As Exception
                Return 0
            End Try
        End Function
    End Class
End Namespace
