Imports FileStandard.Utility

Namespace SEG2
  ''' <summary>
  ''' Reads a file whose first &amp;HC350 bytes are text header lines and whose remaining bytes are
  ''' Int32 samples stored trace after trace. Each header line is passed to SetInfo, which fills the
  ''' inherited header fields and the Tracce list.
  ''' </summary>
  <Serializable()> Public Class ClassDRMSara
    Inherits ClassSeg2

    ''' <summary>
    ''' Counts the bytes after the header, so SetInfo can reject sample counts that cannot fit.
    ''' Estrai sets it before parsing; the Long.MaxValue default lets every count pass when SetInfo
    ''' is called without Estrai.
    ''' </summary>
    <NonSerialized()> Private byteDati As Long = Long.MaxValue

    Public Sub New(info As Runtime.Serialization.SerializationInfo, context As Runtime.Serialization.StreamingContext)
      MyBase.New(info, context)
    End Sub
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Parses one "key = value" line and ignores lines without "=". The Static locals keep values
    ''' from earlier lines, so order matters: "sps", "numero campioni" and "numero canali" must come
    ''' before "canale", and "canale" must come before "coordinata z".
    ''' </summary>
    Sub SetInfo(Key_Value As String)

      If Key_Value.Contains("=") Then
        Dim Key As String = Key_Value.Split("=")(0).Trim
        Dim Value As String = Key_Value.Split("=")(1).Trim
        Static i As Integer = -1
        Static sps As Single

        Static numeroSamples As Integer
        Static sourceX As String
        Static sourceY As String
        Static sourceZ As String
        Static receiverX As String
        Static receiverY As String
        Static receiverZ As String

        Select Case Key.ToLower
          Case "tipo"
            TRACE_SORT = "AS_ACQUIRED"
            UNITS = "METERS"
          Case "data"
            ACQUISITION_DATE = Value
          Case "ora"
            ACQUISITION_TIME = Value
          Case "sps"
            ' Stores the sample interval as the reciprocal of the rate, so "sps = 1000" gives
            ' 0.001.
            sps = 1 / ClassUtility.ValR(Value)
          Case "numero campioni"
            numeroSamples = ClassUtility.ValR(Value)
            ' Each sample takes 4 bytes, so 1000 samples need 4000 bytes; CLng keeps the product
            ' from overflowing Integer.
            If numeroSamples < 0 OrElse CLng(numeroSamples) * 4 > byteDati Then
              Throw New IO.InvalidDataException("Numero campioni non valido: " & Value)
            End If

          Case "etichetta"

          Case "shot x"
            sourceX = Value
          Case "shot y"
            sourceY = If(Value.Length > 0, Value, "")
          Case "shot z"
            sourceZ = If(Value.Length > 0, Value, "")
          Case "numero canali"
            numeroTracce = ClassUtility.ValR(Value)
            Tracce = New List(Of ClassTracciaSeg2)
            For t As Integer = 1 To numeroTracce
              Tracce.Add(New ClassTracciaSeg2)
            Next

          Case "note"
            NOTE = Value

          Case "canale"
            ' Channels are numbered from 1, so "canale = 3" selects Tracce(2).
            i = ClassUtility.ValR(Value) - 1
            If i < 0 OrElse i >= Tracce.Count Then
              Throw New IO.InvalidDataException("Numero canale non valido: " & Value)
            End If
            Tracce(i).CHANNEL_NUMBER = i + 1
            Tracce(i).DELAY = 0
            Tracce(i).DESCALING_FACTOR = 1
            Tracce(i).NumberOfSamples = numeroSamples
            Tracce(i).SAMPLE_INTERVAL = sps
            ReDim Tracce(i).Samples(numeroSamples - 1)
          Case "coordinata x"
            receiverX = ClassUtility.ValR(Value)
          Case "coordinata y"
            If Value.Length > 0 Then receiverY = ClassUtility.ValR(Value)
          Case "coordinata z"
            If Value.Length > 0 Then receiverZ = ClassUtility.ValR(Value)
            ' The "coordinata z" line finishes a channel, so the location strings for the trace
            ' picked by the last "canale" are built here from the latest values.
            Tracce(i).SOURCE_LOCATION = sourceX & " " & sourceY & " " & sourceZ
            Tracce(i).RECEIVER_LOCATION = receiverX & " " & receiverY & " " & receiverZ

          Case "guadagno"

          Case "intervallo"

          Case "pick"

          Case "abilitato"

          Case "invertito"

        End Select
      End If

    End Sub

    Sub Estrai(fname As String)
      Using b As New IO.BinaryReader(IO.File.Open(fname, IO.FileMode.Open, IO.FileAccess.Read))
        Dim s As String = ""
        ' Files shorter than the header leave zero bytes for data.
        byteDati = Math.Max(0L, b.BaseStream.Length - &HC350)

        Tracce = New List(Of ClassTracciaSeg2)
        Do While b.BaseStream.Position <> b.BaseStream.Length
          s = ""
          Do While b.BaseStream.Position < &HC350
            Dim c As Byte = b.ReadByte
            ' A CR (13) ends a line, and the byte after it is skipped.
            If c = 13 Then
              c = b.ReadByte
              SetInfo(s)
              s = ""
            Else
              s &= Chr(c)
            End If
          Loop
          Dim p As Long = b.BaseStream.Position
          For i As Integer = 0 To Tracce.Count - 1
            For n As Integer = 0 To Tracce(i).NumberOfSamples - 1
              Tracce(i).Samples(n) = b.ReadInt32
            Next
          Next
          ' The header loop runs only on the first pass, so a pass that reads no samples ends the
          ' loop instead of repeating forever.
          If b.BaseStream.Position = p Then Exit Do
        Loop

      End Using
    End Sub
  End Class

End Namespace
