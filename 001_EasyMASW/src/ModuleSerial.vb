Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary


''' <summary>
''' Converts images to and from PNG byte arrays and makes deep copies of serializable objects by a
''' BinaryFormatter round trip in memory.
''' </summary>
Module ModuleSerial
    Public Function ImgFromBytes(ByVal b() As Byte) As Bitmap
        ' Nothing or an empty array returns Nothing.
        If b Is Nothing OrElse b.Length = 0 Then Return Nothing
        Using ms As New MemoryStream(b)
            Using img As Image = Image.FromStream(ms)
                ' Copying into a new Bitmap detaches the pixels from the stream, so disposing the
                ' stream and the image here leaves the result usable.
                Return New Bitmap(img)
            End Using
        End Using
    End Function

    'Restituisce array di byte
    Public Function ImgToBytes(ByVal bmp As Bitmap) As Byte()
        If bmp Is Nothing Then Return Nothing
        Using ms As New MemoryStream()
            ' Always written as PNG, whatever format the bitmap came from.
            bmp.Save(ms, ImageFormat.Png)

            Return ms.ToArray()
        End Using
    End Function

    Public Function DeepClone(Of T)(obj As T) As T
        ' assicurati che l'oggetto sia serializzabile
        If obj Is Nothing Then Return Nothing

        Try
            Dim bf As New BinaryFormatter()
            Using ms As New System.IO.MemoryStream()
                bf.Serialize(ms, obj)
                ' Rewinds to the start, since Serialize leaves the position at the end.
                ms.Position = 0
                Return CType(bf.Deserialize(ms), T)
            End Using
        Catch ex As Exception
            ' in caso di errore rilancia l'eccezione
            Throw
        End Try
    End Function
End Module
