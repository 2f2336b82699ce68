''' <summary>
''' Two serializable records of text, number and image fields, with images held as byte arrays so
''' the whole object can go through BinaryFormatter. Images go in through setImage or
''' setImageLocalizzazione, which serialize the Image into bytes, and come back through the matching
''' getter, which deserializes them. Clone in both classes makes a deep copy by serializing the
''' object to a memory stream and reading it back. ClassDatiGenerali compares fields one by one in
''' Equals, while ClassDatiStudioTecnico compares the serialized bytes of both objects.
''' </summary>
<Serializable()> Public Class ClassDatiGenerali : Implements ICloneable

    Public Committente As String = ""
    Public Cantiere As String = ""
    Public Localita As String = ""
    Public Operatore As String = ""
    Public Responsabile As String = ""
    Public Zona As String = ""
    ''' <summary>
    ''' Both coordinates start at Single.MinValue rather than 0, so a coordinate that was never
    ''' assigned differs from a real 0.
    ''' </summary>
    Public latitudine As Single = Single.MinValue
    Public longitudine As Single = Single.MinValue
    Public Altitudine As Single = 0 ' Mt s.l.m.
    ''' <summary>
    ''' Set to the moment the object is created.
    ''' </summary>
    Public DataProva As Date = Now
    Public Image() As Byte
    Public ImageLocalizzazione() As Byte

    ''' <summary>
    ''' Nothing clears the stored bytes. Otherwise the Image is serialized with BinaryFormatter, and
    ''' the resulting bytes replace the old ones.
    ''' </summary>
    Public Sub setImageLocalizzazione(Img As Image)
        If Img Is Nothing Then
            ImageLocalizzazione = Nothing
            Exit Sub
        End If
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ms As New System.IO.MemoryStream
        bf.Serialize(ms, Img)
        ImageLocalizzazione = ms.ToArray
    End Sub
    ''' <summary>
    ''' Reverses setImageLocalizzazione. The bytes must be a BinaryFormatter stream of an Image, or
    ''' deserialization or the cast throws.
    ''' </summary>
    Public Function getImageLocalizzazione() As Image
        If ImageLocalizzazione Is Nothing Then
            Return Nothing
        End If
        Dim ms As New System.IO.MemoryStream(ImageLocalizzazione)
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Return CType(bf.Deserialize(ms), Image)
    End Function
    Public Sub setImage(Img As Image)
        If Img Is Nothing Then
            Image = Nothing
            Exit Sub
        End If
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ms As New System.IO.MemoryStream
        bf.Serialize(ms, Img)
        Image = ms.ToArray
    End Sub
    Public Function getImage() As Image
        If Image Is Nothing Then
            Return Nothing
        End If
        Dim ms As New System.IO.MemoryStream(Image)
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Return CType(bf.Deserialize(ms), Image)
    End Function

    Public DidascaliaImmagine As String
    Public AllegaFoto As Boolean = False
    Public DescrizioneProva As String = ""
    Public OggettiDisegno As New System.Collections.ArrayList

    ''' <summary>
    ''' Returns False for Nothing or for any other runtime type, including a subclass. Otherwise it
    ''' compares fields in order and stops at the first difference.
    ''' </summary>
    Public Overrides Function Equals(obj As Object) As Boolean
        If obj Is Nothing OrElse Me.GetType().Equals(obj.GetType()) = False Then
            Return False
        End If
        Dim ht As ClassDatiGenerali = CType(obj, ClassDatiGenerali)
        If Me.Committente <> ht.Committente Then Return False
        If Me.Cantiere <> ht.Cantiere Then Return False
        If Me.Localita <> ht.Localita Then Return False
        If Me.Operatore <> ht.Operatore Then Return False
        If Me.Responsabile <> ht.Responsabile Then Return False
        If Me.Zona <> ht.Zona Then Return False
        If Me.latitudine <> ht.latitudine Then Return False
        If Me.longitudine <> ht.longitudine Then Return False
        If Me.DataProva <> ht.DataProva Then Return False
        If Me.Altitudine <> ht.Altitudine Then Return False
        If Not StessiByte(Me.Image, ht.Image) Then Return False
        If Me.DidascaliaImmagine <> ht.DidascaliaImmagine Then Return False
        If Me.AllegaFoto <> ht.AllegaFoto Then Return False
        If Me.DescrizioneProva <> ht.DescrizioneProva Then Return False
        ' Drawing objects are compared only by count and by the type name at each position. Two
        ' lists that each hold one object of the same type but with different contents therefore
        ' count as equal.
        If Me.OggettiDisegno.Count <> ht.OggettiDisegno.Count Then Return False
        For i As Integer = 0 To Me.OggettiDisegno.Count - 1
            If Me.OggettiDisegno(i).GetType.ToString <> ht.OggettiDisegno(i).GetType.ToString Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Two Nothing arrays are equal, and one Nothing array against a non-Nothing one is unequal.
    ''' Otherwise the lengths and the bytes must match in order.
    ''' </summary>
    Private Shared Function StessiByte(a() As Byte, b() As Byte) As Boolean
        If a Is Nothing OrElse b Is Nothing Then Return a Is b
        Return a.SequenceEqual(b)
    End Function

    ''' <summary>
    ''' Deep copy through a serialization round trip. Every object reachable from the fields,
    ''' including the items in OggettiDisegno, must be serializable or Serialize throws. Seek is
    ''' needed because Serialize leaves the stream at its end.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Using ms As New IO.MemoryStream()
            Dim fmt As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, New System.Runtime.Serialization.StreamingContext(System.Runtime.Serialization.StreamingContextStates.Clone))
            fmt.Serialize(ms, Me)
            ms.Seek(0, System.IO.SeekOrigin.Begin)
            Return fmt.Deserialize(ms)
        End Using
    End Function
End Class

<Serializable()> Public Class ClassDatiStudioTecnico : Implements ICloneable
    Public DatiIntestazione As String = ""
    Public Via As String = ""
    Public Comune As String = ""
    Public Provincia As String = ""
    Public CAP As String = ""
    Public TelefonoFisso As String = ""
    Public TelefonoCellulatre As String = ""
    Public Fax As String = ""
    Public email As String = ""
    Public CodiceFiscale As String = ""
    Public PartitaIva As String = ""
    Public Logo() As Byte = Nothing
    Public WEB As String
    Public Sub setImage(Img As Image)
        If Img Is Nothing Then
            Logo = Nothing
            Exit Sub
        End If
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ms As New System.IO.MemoryStream
        bf.Serialize(ms, Img)
        Logo = ms.ToArray
    End Sub
    Public Function getImage() As Image
        Dim BytesImage() As Byte = Logo
        If BytesImage Is Nothing Then
            Return Nothing
        End If
        Dim ms As New System.IO.MemoryStream(BytesImage)
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Return CType(bf.Deserialize(ms), Image)
    End Function
    ''' <summary>
    ''' Same round-trip deep copy as ClassDatiGenerali.Clone, rewinding the stream before reading it
    ''' back.
    ''' </summary>
    Function Clone() As Object Implements ICloneable.Clone
        Using ms As New IO.MemoryStream()
            Dim fmt As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, New System.Runtime.Serialization.StreamingContext(System.Runtime.Serialization.StreamingContextStates.Clone))
            fmt.Serialize(ms, Me)
            ms.Seek(0, System.IO.SeekOrigin.Begin)
            Return fmt.Deserialize(ms)
        End Using
    End Function
    ''' <summary>
    ''' Equality here means identical serialized bytes, so any field difference, including in the
    ''' Logo bytes, makes the objects unequal.
    ''' </summary>
    Public Overrides Function Equals(obj As Object) As Boolean
        If obj Is Nothing OrElse Me.GetType().Equals(obj.GetType()) = False Then
            Return False
        End If
        Dim ht As ClassDatiStudioTecnico = CType(obj, ClassDatiStudioTecnico)

        Dim ms As New IO.MemoryStream()
        Dim ms1 As New IO.MemoryStream()

        Dim fmt As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()

        fmt.Serialize(ms, Me)
        fmt.Serialize(ms1, ht)

        Dim aBte() As Byte = ms.ToArray
        Dim aBte1() As Byte = ms1.ToArray

        Dim risp As Boolean = True

        ' Streams of different length are unequal at once; otherwise the loop stops at the first
        ' differing byte.
        If UBound(aBte) <> UBound(aBte1) Then
            Return False
        End If

        For i As Integer = 0 To UBound(aBte)
            If aBte(i) <> aBte1(i) Then
                risp = False
                Exit For
            End If
        Next
        Return risp

    End Function
End Class
