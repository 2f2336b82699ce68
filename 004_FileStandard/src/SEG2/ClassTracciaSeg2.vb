' Holds one recorded trace, an array of samples plus a set of named text header entries, and moves
' it between four forms: "KEY value" strings, scaled time and amplitude arrays, a binary block,
' and .NET serialization. SetInfo fills the header fields from text, and Time, XToArray and
' YToArray derive arrays from Samples using SAMPLE_INTERVAL and DESCALING_FACTOR. getByteTraccia
' writes a 32-byte descriptor, then the header text that getByteHeader builds through
' AddStringToByteArray and AddNewLine, then the samples. The StringTerminator bytes set by the
' constructors appear in every header entry written. GetObjectData and the private constructor
' store and restore the public fields by name, so a new field needs an entry in both.
Imports FileStandard.Utility.ClassUtility
Imports System.IO
Imports System.Text

Namespace SEG2
<Serializable()> _
Public Class ClassTracciaSeg2
    Implements System.Runtime.Serialization.ISerializable

    'ROOT
    Public Id As Int64              'Chiave Primaria
    ''' <summary>
    ''' Samples.Count fixes the length of every array that Time, XToArray and YToArray return, and
    ''' getByteTraccia writes each element as an 8-byte double. The header fields below hold text
    ''' exactly as SetInfo received it, and a field left as Nothing is left out of getByteHeader's
    ''' output.
    ''' </summary>
    Public Samples As Double()      'Campioni del segnale

    'TRACE csv SEGY
    Public ALIAS_FILTER As String
    Public AMPLITUDE_RECOVERY As String
    Public BAND_REJECT_FILTER As String
    Public CDP_NUMBER As String
    Public CDP_TRACE As String
    Public CHANNEL_NUMBER As String
    Public DATUM As String
    Public DELAY As String
    Public DESCALING_FACTOR As String
    Public DIGITAL_BAND_REJECT_FILTER As String
    Public DIGITAL_HIGH_CUT_FILTER As String
    Public DIGITAL_LOW_CUT_FILTER As String
    Public END_OF_GROUP As String
    Public FIXED_GAIN As String
    Public HIGH_CUT_FILTER As String
    Public LINE_ID As String
    Public LOW_CUT_FILTER As String
    Public POLARITY As String
    Public RAW_RECORD As String
    Public RECEIVER As String
    Public RECEIVER_GEOMETRY As String
    Public RECEIVER_LOCATION As String
    Public RECEIVER_SPECS As String
    Public RECEIVER_STATION_NUMBER As String
    Public SAMPLE_INTERVAL As String
    Public SHOT_SEQUENCE_NUMBER As String
    Public SKEW As String
    Public SOURCE As String
    Public SOURCE_GEOMETRY As String
    Public SOURCE_LOCATION As String
    Public SOURCE_STATION_NUMBER As String
    Public STACK As String
    Public STATIC_CORRECTIONS As String
    Public TRACE_TYPE As String
    Public NOTE As String

    ''' <summary>
    ''' These two bytes lead every block that getByteTraccia writes, ahead of the block size; both
    ''' are serialized and restored with the other fields.
    ''' </summary>
    Public byte0 As Byte = 34
    Public byte1 As Byte = 68
    ''' <summary>
    ''' SizeOfBlock, SizeOfDataBlock, DataFormatCode and NumberOfSamples are serialized and
    ''' restored, but getByteTraccia computes its own values for these slots from the header and
    ''' Samples.
    ''' </summary>
    Public SizeOfBlock As Short
    Public SizeOfDataBlock As Integer
    Public DataFormatCode As Byte
    ''' <summary>
    ''' An upper bound of 17 gives 18 bytes, zero unless assigned; getByteTraccia writes them right
    ''' after the format code.
    ''' </summary>
    Public Reserved(17) As Byte

    Public NumberOfSamples As Integer
    ''' <summary>
    ''' getByteHeader writes both StringTerminator bytes, at the start of the header and after every
    ''' entry.
    ''' </summary>
    Public SizeOfStringTerminator As Byte = 1
    Public StringTerminator(1) As Byte
    Public SizeOfLineTerminator As Byte = 1
    Public LineTerminator(1) As Byte

    ''' <summary>
    ''' Returns each sample's time in the unit SAMPLE_INTERVAL is stored in; this gives the same
    ''' values as XToArray with TimeDef.secondi, whose factor is 1.
    ''' </summary>
    Public Function Time() As Double()
        Dim t(Samples.Count - 1) As Double
        Dim l_sample_int As Double = ValR(SAMPLE_INTERVAL)
        For i As Integer = 0 To Samples.Count - 1
            ' Times start at zero and grow by the interval: with SAMPLE_INTERVAL "0.002", t(3) is
            ' 0.006.
            t(i) = i * l_sample_int
        Next
        Time = t
    End Function
    ''' <summary>
    ''' No return type is declared, so the result comes back as Object holding a Double array of the
    ''' scaled samples.
    ''' </summary>
    Public Function YToArray()
        Dim n As Double = ValR(DESCALING_FACTOR)
        ' A factor that parses to zero is replaced by 1, so the samples pass through unchanged
        ' instead of all becoming zero; with DESCALING_FACTOR "0.5", a sample of 4 becomes 2.
        If n = 0 Then n = 1
        Dim y(Samples.Count - 1) As Double
        For i As Integer = 0 To Samples.Count - 1
            y(i) = Samples(i) * n
        Next
        YToArray = y
    End Function
    ''' <summary>
    ''' Scales the sample times into the requested unit: with SAMPLE_INTERVAL "0.002" and
    ''' TimeDef.millisecondi, k is 1000 and t(3) is 3 * 0.002 * 1000 = 6.
    ''' </summary>
    Public Function XToArray(TimeDef As Utility.TimeDef) As Double()
        Dim k As Single = 1
        ' A TimeDef value not listed below keeps k at 1, which gives the same result as secondi.
        Select Case TimeDef
            Case Utility.TimeDef.microsecondi
                k = 1000000
            Case Utility.TimeDef.millisecondi
                k = 1000
            Case Utility.TimeDef.secondi
                k = 1
        End Select
        Dim t(Samples.Count - 1) As Double
        Dim l_sample_int As Double = ValR(SAMPLE_INTERVAL)
        For i As Integer = 0 To Samples.Count - 1
            t(i) = i * l_sample_int * k
        Next
        XToArray = t
    End Function
    ''' <summary>
    ''' Stores one header entry in the field whose name matches the text before the first space.
    ''' Keys not listed below are ignored, and any exception is swallowed, so a bad entry leaves
    ''' every field as it was.
    ''' </summary>
    Public Sub SetInfo(ByVal key_value As String)
        Try
            ' The string terminator read with the entry (a NUL in most files) goes with the blanks.
            key_value = key_value.Replace(ChrW(0), " ").Trim
            'Splitto al primo spazio
            If UBound(key_value.Split(" ")) < 1 Then Exit Sub
            ' The guard above exits when the trimmed text has no space, so an empty string or a
            ' bare "STACK" changes nothing.
            Dim key As String = key_value.Split(" ")(0)
            ' All the text after the first space is kept: "NOTE hello world" stores "hello world".
            Dim value As String = key_value.Substring(key.Length + 1)
            ' The value is taken from just past the first space, so "DELAY  5" with two spaces
            ' stores " 5" with a leading blank.
            Select Case key
                Case "ALIAS_FILTER"
                    ALIAS_FILTER = value
                Case "AMPLITUDE_RECOVERY"
                    AMPLITUDE_RECOVERY = value
                Case "BAND_REJECT_FILTER"
                    BAND_REJECT_FILTER = value
                Case "CDP_NUMBER"
                    CDP_NUMBER = value
                Case "CDP_TRACE"
                    CDP_TRACE = value
                Case "CHANNEL_NUMBER"
                    CHANNEL_NUMBER = value
                Case "DATUM"
                    DATUM = value
                Case "DELAY"
                    DELAY = value
                Case "DESCALING_FACTOR"
                    DESCALING_FACTOR = value
                Case "DIGITAL_BAND_REJECT_FILTER"
                    DIGITAL_BAND_REJECT_FILTER = value
                Case "DIGITAL_HIGH_CUT_FILTER"
                    DIGITAL_HIGH_CUT_FILTER = value
                Case "DIGITAL_LOW_CUT_FILTER"
                    DIGITAL_LOW_CUT_FILTER = value
                Case "END_OF_GROUP"
                    END_OF_GROUP = value
                Case "FIXED_GAIN"
                    FIXED_GAIN = value
                Case "HIGH_CUT_FILTER"
                    HIGH_CUT_FILTER = value
                Case "LINE_ID"
                    LINE_ID = value
                Case "LOW_CUT_FILTER"
                    LOW_CUT_FILTER = value
                Case "POLARITY"
                    POLARITY = value
                Case "RAW_RECORD"
                    RAW_RECORD = value
                Case "RECEIVER"
                    RECEIVER = value
                Case "RECEIVER_GEOMETRY"
                    RECEIVER_GEOMETRY = value
                Case "RECEIVER_LOCATION"
                    RECEIVER_LOCATION = value
                Case "RECEIVER_SPECS"
                    RECEIVER_SPECS = value
                Case "RECEIVER_STATION_NUMBER"
                    RECEIVER_STATION_NUMBER = value
                Case "SAMPLE_INTERVAL"
                    SAMPLE_INTERVAL = value
                Case "SHOT_SEQUENCE_NUMBER"
                    SHOT_SEQUENCE_NUMBER = value
                Case "SKEW"
                    SKEW = value
                Case "SOURCE"
                    SOURCE = value
                Case "SOURCE_GEOMETRY"
                    SOURCE_GEOMETRY = value
                Case "SOURCE_LOCATION"
                    SOURCE_LOCATION = value
                Case "SOURCE_STATION_NUMBER"
                    SOURCE_STATION_NUMBER = value
                Case "STACK"
                    STACK = value
                Case "STATIC_CORRECTIONS"
                    STATIC_CORRECTIONS = value
                Case "TRACE_TYPE"
                    TRACE_TYPE = value
                Case "NOTE"
                    NOTE = value
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Appends four bytes after an entry: both StringTerminator bytes, then two spaces (byte 32).
    ''' Each entry therefore ends with the terminator pair, followed by two blanks before the next
    ''' entry.
    ''' </summary>
    Private Sub AddNewLine(ByRef b() As Byte)
        ReDim Preserve b(UBound(b) + 2)
        b(UBound(b) - 1) = Me.StringTerminator(0)
        b(UBound(b)) = Me.StringTerminator(1)

        ReDim Preserve b(UBound(b) + 2)
        b(UBound(b) - 1) = 32 '(spazio)
        b(UBound(b)) = 32 '(spazio)
    End Sub
    ''' <summary>
    ''' Encodes the string as ASCII, and characters outside that range become "?". The array grows
    ''' one byte per character, and an empty string adds nothing because UBound of the empty result
    ''' is -1 and the loop does not run.
    ''' </summary>
    Private Sub AddStringToByteArray(ByRef b() As Byte, s As String)
        Dim bb() As Byte = System.Text.Encoding.ASCII.GetBytes(s)
        For i As Integer = 0 To UBound(bb)
            ReDim Preserve b(UBound(b) + 1)
            b(UBound(b)) = bb(i)
        Next
    End Sub
    ''' <summary>
    ''' Builds the header text. It opens with the terminator pair, then writes each non-Nothing
    ''' field as "KEY value" in the fixed order below, with NOTE last. An empty string still
    ''' produces "KEY " with its trailing space, and the total is zero-padded to a multiple of 4.
    ''' Example with only STACK = "1": 2 opening bytes, plus 7 for "STACK 1", plus 4 from
    ''' AddNewLine, gives 13, which padding brings to 16.
    ''' </summary>
    Private Function getByteHeader() As Byte()
        ' These two bytes come before the first entry, so the header is never shorter than 2
        ' bytes, and 4 after padding.
        Dim b(1) As Byte
        b(0) = Me.StringTerminator(0)
        b(1) = Me.StringTerminator(1)
        Dim s As String
        s = ""
        If Me.ALIAS_FILTER IsNot Nothing Then
            s = "ALIAS_FILTER " & Me.ALIAS_FILTER
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.AMPLITUDE_RECOVERY IsNot Nothing Then
            s = "AMPLITUDE_RECOVERY " & Me.AMPLITUDE_RECOVERY
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.BAND_REJECT_FILTER IsNot Nothing Then
            s = "BAND_REJECT_FILTER " & Me.BAND_REJECT_FILTER
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.CDP_NUMBER IsNot Nothing Then
            s = "CDP_NUMBER " & Me.CDP_NUMBER
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.CDP_TRACE IsNot Nothing Then
            s = "CDP_TRACE " & Me.CDP_TRACE
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.CHANNEL_NUMBER IsNot Nothing Then
            s = "CHANNEL_NUMBER " & Me.CHANNEL_NUMBER
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.DATUM IsNot Nothing Then
            s = "DATUM " & Me.DATUM
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.DELAY IsNot Nothing Then
            s = "DELAY " & Me.DELAY
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.DESCALING_FACTOR IsNot Nothing Then
            s = "DESCALING_FACTOR " & Me.DESCALING_FACTOR
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.DIGITAL_BAND_REJECT_FILTER IsNot Nothing Then
            s = "DIGITAL_BAND_REJECT_FILTER " & Me.DIGITAL_BAND_REJECT_FILTER
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.DIGITAL_HIGH_CUT_FILTER IsNot Nothing Then
            s = "DIGITAL_HIGH_CUT_FILTER " & Me.DIGITAL_HIGH_CUT_FILTER
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.DIGITAL_LOW_CUT_FILTER IsNot Nothing Then
            s = "DIGITAL_LOW_CUT_FILTER " & Me.DIGITAL_LOW_CUT_FILTER
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.END_OF_GROUP IsNot Nothing Then
            s = "END_OF_GROUP " & Me.END_OF_GROUP
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.FIXED_GAIN IsNot Nothing Then
            s = "FIXED_GAIN " & Me.FIXED_GAIN
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.HIGH_CUT_FILTER IsNot Nothing Then
            s = "HIGH_CUT_FILTER " & Me.HIGH_CUT_FILTER
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.LINE_ID IsNot Nothing Then
            s = "LINE_ID " & Me.LINE_ID
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.LOW_CUT_FILTER IsNot Nothing Then
            s = "LOW_CUT_FILTER " & Me.LOW_CUT_FILTER
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.POLARITY IsNot Nothing Then
            s = "POLARITY " & Me.POLARITY
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.RAW_RECORD IsNot Nothing Then
            s = "RAW_RECORD " & Me.RAW_RECORD
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.RECEIVER IsNot Nothing Then
            s = "RECEIVER " & Me.RECEIVER
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.RECEIVER_GEOMETRY IsNot Nothing Then
            s = "RECEIVER_GEOMETRY " & Me.RECEIVER_GEOMETRY
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.RECEIVER_LOCATION IsNot Nothing Then
            s = "RECEIVER_LOCATION " & Me.RECEIVER_LOCATION
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.RECEIVER_SPECS IsNot Nothing Then
            s = "RECEIVER_SPECS " & Me.RECEIVER_SPECS
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.RECEIVER_STATION_NUMBER IsNot Nothing Then
            s = "RECEIVER_STATION_NUMBER " & Me.RECEIVER_STATION_NUMBER
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.SAMPLE_INTERVAL IsNot Nothing Then
            s = "SAMPLE_INTERVAL " & Me.SAMPLE_INTERVAL
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.SHOT_SEQUENCE_NUMBER IsNot Nothing Then
            s = "SHOT_SEQUENCE_NUMBER " & Me.SHOT_SEQUENCE_NUMBER
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.SKEW IsNot Nothing Then
            s = "SKEW " & Me.SKEW
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.SOURCE IsNot Nothing Then
            s = "SOURCE " & Me.SOURCE
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.SOURCE_GEOMETRY IsNot Nothing Then
            s = "SOURCE_GEOMETRY " & Me.SOURCE_GEOMETRY
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.SOURCE_LOCATION IsNot Nothing Then
            s = "SOURCE_LOCATION " & Me.SOURCE_LOCATION
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.SOURCE_STATION_NUMBER IsNot Nothing Then
            s = "SOURCE_STATION_NUMBER " & Me.SOURCE_STATION_NUMBER
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.STACK IsNot Nothing Then
            s = "STACK " & Me.STACK
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.STATIC_CORRECTIONS IsNot Nothing Then
            s = "STATIC_CORRECTIONS " & Me.STATIC_CORRECTIONS
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.TRACE_TYPE IsNot Nothing Then
            s = "TRACE_TYPE " & Me.TRACE_TYPE
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        If Me.NOTE IsNot Nothing Then
            s = "NOTE " & Me.NOTE
            AddStringToByteArray(b, s)
            AddNewLine(b)
        End If

        'PADDING
        Do While b.Count Mod 4 <> 0
            ' Zero bytes are appended one at a time until the length divides by 4: 13 becomes 16,
            ' while 16 stays as it is.
            ReDim Preserve b(UBound(b) + 1)
            b(UBound(b)) = 0
        Loop
        getByteHeader = b
    End Function
    ''' <summary>
    ''' Lays out one block: byte0, byte1, the block size (Int16), the data size (Int32), the sample
    ''' count (Int32), the format byte, Reserved and one zero byte, which make 32 bytes; then the
    ''' padded header, then the samples. BinaryWriter writes multi-byte values little-endian. A
    ''' Samples array left as Nothing makes the Count calls throw.
    ''' </summary>
    Public Function getByteTraccia() As Byte()
        Dim b() As Byte = Me.getByteHeader
        Dim LenHead As Short = b.Count

        Dim str As New System.IO.MemoryStream
        Dim w As New System.IO.BinaryWriter(str)


        Dim ris(31) As Byte

        w.Write(Me.byte0)
        w.Write(Me.byte1)

        ' The block size counts the descriptor plus the header: a 16-byte header gives 48.
        ' Convert.ToInt16 throws OverflowException if the sum passes 32767.
        w.Write(Convert.ToInt16(32 + b.Count))

        ' Each sample takes 8 bytes as a Double, so 1000 samples give a data size of 8000,
        ' followed by the count 1000.
        w.Write(8 * Me.Samples.Count)
        w.Write(Me.Samples.Count)
        ' The format byte is always 5 here, whatever DataFormatCode holds.
        w.Write(CByte(5))
        ' Reserved holds 18 bytes; one more zero byte completes the 32-byte descriptor that the
        ' block size counts, so the samples start where a reader looks for them.
        w.Write(Reserved)
        w.Write(CByte(0))

        ' The header comes straight after the descriptor, so the first sample sits at the
        ' block-size offset: 48 in the example above.
        w.Write(b)
        For i As Integer = 0 To Me.Samples.Count - 1
            w.Write(Me.Samples(i))
        Next
        ' The bytes are copied out before w.Close, because closing the BinaryWriter also closes
        ' the MemoryStream, and reading it afterwards would fail. With a 16-byte header and 1000
        ' samples the copy holds 32 + 16 + 8000 = 8048 bytes.
        Dim bb(str.Length - 1) As Byte
        str.Seek(0, SeekOrigin.Begin)
        str.Read(bb, 0, str.Length)
        w.Close()
        getByteTraccia = bb
    End Function
    ''' <summary>
    ''' Sets both StringTerminator bytes to 0 and LineTerminator to 0 and 1. The arrays already
    ''' exist from the field declarations, so only their elements are assigned.
    ''' </summary>
    Public Sub New()
        SizeOfStringTerminator = 1
        StringTerminator(0) = 0
        StringTerminator(1) = 0
        SizeOfLineTerminator = 1
        LineTerminator(0) = 0
        LineTerminator(1) = 1


    End Sub
    ''' <summary>
    ''' Copies only the first two bytes of each array into the class's own arrays, so later changes
    ''' to the caller's arrays do not reach this object. An array with fewer than two elements
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Public Sub New(SizeOfStringTerminator As Byte, StringTerminator As Byte(), SizeOfLineTerminator As Byte, LineTerminator As Byte())
        Me.SizeOfStringTerminator = SizeOfStringTerminator
        Me.StringTerminator(0) = StringTerminator(0)
        Me.StringTerminator(1) = StringTerminator(1)

        Me.SizeOfLineTerminator = SizeOfLineTerminator
        Me.LineTerminator(0) = LineTerminator(0)
        Me.LineTerminator(1) = LineTerminator(1)

    End Sub
    ''' <summary>
    ''' Stores every public field under its own name. SerializationInfo is looked up by name, so the
    ''' order here need not match the reading constructor, but each name must be spelled the same in
    ''' both.
    ''' </summary>
    Private Sub GetObjectData(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext) Implements System.Runtime.Serialization.ISerializable.GetObjectData


        info.AddValue("Id", Id)
        info.AddValue("Samples", Samples)
        info.AddValue("ALIAS_FILTER", Me.ALIAS_FILTER)
        info.AddValue("AMPLITUDE_RECOVERY", Me.AMPLITUDE_RECOVERY)
        info.AddValue("BAND_REJECT_FILTER", Me.BAND_REJECT_FILTER)
        info.AddValue("CDP_NUMBER", Me.CDP_NUMBER)
        info.AddValue("CDP_TRACE", Me.CDP_TRACE)
        info.AddValue("CHANNEL_NUMBER", Me.CHANNEL_NUMBER)
        info.AddValue("DATUM", Me.DATUM)
        info.AddValue("DELAY", Me.DELAY)
        info.AddValue("DESCALING_FACTOR", Me.DESCALING_FACTOR)
        info.AddValue("DIGITAL_BAND_REJECT_FILTER", Me.DIGITAL_BAND_REJECT_FILTER)
        info.AddValue("DIGITAL_HIGH_CUT_FILTER", Me.DIGITAL_HIGH_CUT_FILTER)
        info.AddValue("DIGITAL_LOW_CUT_FILTER", Me.DIGITAL_LOW_CUT_FILTER)
        info.AddValue("END_OF_GROUP", Me.END_OF_GROUP)
        info.AddValue("FIXED_GAIN", Me.FIXED_GAIN)
        info.AddValue("HIGH_CUT_FILTER", Me.HIGH_CUT_FILTER)
        info.AddValue("LINE_ID", Me.LINE_ID)
        info.AddValue("LOW_CUT_FILTER", Me.LOW_CUT_FILTER)
        info.AddValue("POLARITY", Me.POLARITY)
        info.AddValue("RAW_RECORD", Me.RAW_RECORD)
        info.AddValue("RECEIVER", Me.RECEIVER)
        info.AddValue("RECEIVER_GEOMETRY", Me.RECEIVER_GEOMETRY)
        info.AddValue("RECEIVER_LOCATION", Me.RECEIVER_LOCATION)
        info.AddValue("RECEIVER_SPECS", Me.RECEIVER_SPECS)
        info.AddValue("RECEIVER_STATION_NUMBER", Me.RECEIVER_STATION_NUMBER)
        info.AddValue("SAMPLE_INTERVAL", Me.SAMPLE_INTERVAL)
        info.AddValue("SHOT_SEQUENCE_NUMBER", Me.SHOT_SEQUENCE_NUMBER)
        info.AddValue("SKEW", Me.SKEW)
        info.AddValue("SOURCE", Me.SOURCE)
        info.AddValue("SOURCE_GEOMETRY", Me.SOURCE_GEOMETRY)
        info.AddValue("SOURCE_LOCATION", Me.SOURCE_LOCATION)
        info.AddValue("SOURCE_STATION_NUMBER", Me.SOURCE_STATION_NUMBER)
        info.AddValue("STACK", Me.STACK)
        info.AddValue("STATIC_CORRECTIONS", Me.STATIC_CORRECTIONS)
        info.AddValue("TRACE_TYPE", Me.TRACE_TYPE)
        info.AddValue("NOTE", Me.NOTE)


        info.AddValue("byte0", Me.byte0)
        info.AddValue("byte1", Me.byte1)
        info.AddValue("SizeOfBlock", Me.SizeOfBlock)
        info.AddValue("SizeOfDataBlock", Me.SizeOfDataBlock)
        info.AddValue("DataFormatCode", Me.DataFormatCode)
        info.AddValue("Reserved", Me.Reserved)

        info.AddValue("NumberOfSamples", Me.NumberOfSamples)
        info.AddValue("SizeOfStringTerminator", Me.SizeOfStringTerminator)
        info.AddValue("StringTerminator", Me.StringTerminator)
        info.AddValue("SizeOfLineTerminator", Me.SizeOfLineTerminator)
        info.AddValue("LineTerminator", Me.LineTerminator)

    End Sub
    Private Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Any exception is swallowed, so a missing or mistyped entry stops the reading at that
        ' point and leaves the remaining fields at their initial values; that is why the entries
        ' are read in the order below.
        Try
            Id = info.GetInt32("Id")

            ' Samples may be stored either as an ArrayList or as an array. The ArrayList form is
            ' copied into a new Double array element by element, and any other form is taken
            ' directly as the array.
            If TypeOf (info.GetValue("Samples", GetType(Object))) Is ArrayList Then
                Dim lAppo As New ArrayList
                lAppo = info.GetValue("Samples", GetType(ArrayList))
                ReDim Samples(lAppo.Count - 1)
                For i As Integer = 0 To lAppo.Count - 1
                    Samples(i) = lAppo(i)
                Next
            Else
                Samples = info.GetValue("Samples", GetType(System.Array))
            End If
            ALIAS_FILTER = info.GetString("ALIAS_FILTER")
            AMPLITUDE_RECOVERY = info.GetString("AMPLITUDE_RECOVERY")
            BAND_REJECT_FILTER = info.GetString("BAND_REJECT_FILTER")
            CDP_NUMBER = info.GetString("CDP_NUMBER")
            CDP_TRACE = info.GetString("CDP_TRACE")
            CHANNEL_NUMBER = info.GetString("CHANNEL_NUMBER")
            DATUM = info.GetString("DATUM")
            DELAY = info.GetString("DELAY")
            DESCALING_FACTOR = info.GetString("DESCALING_FACTOR")
            DIGITAL_BAND_REJECT_FILTER = info.GetString("DIGITAL_BAND_REJECT_FILTER")
            DIGITAL_HIGH_CUT_FILTER = info.GetString("DIGITAL_HIGH_CUT_FILTER")
            DIGITAL_LOW_CUT_FILTER = info.GetString("DIGITAL_LOW_CUT_FILTER")
            END_OF_GROUP = info.GetString("END_OF_GROUP")
            FIXED_GAIN = info.GetString("FIXED_GAIN")
            HIGH_CUT_FILTER = info.GetString("HIGH_CUT_FILTER")
            LINE_ID = info.GetString("LINE_ID")
            LOW_CUT_FILTER = info.GetString("LOW_CUT_FILTER")
            POLARITY = info.GetString("POLARITY")
            RAW_RECORD = info.GetString("RAW_RECORD")
            RECEIVER = info.GetString("RECEIVER")
            RECEIVER_GEOMETRY = info.GetString("RECEIVER_GEOMETRY")
            RECEIVER_LOCATION = info.GetString("RECEIVER_LOCATION")
            RECEIVER_SPECS = info.GetString("RECEIVER_SPECS")
            RECEIVER_STATION_NUMBER = info.GetString("RECEIVER_STATION_NUMBER")
            SAMPLE_INTERVAL = info.GetString("SAMPLE_INTERVAL")
            SHOT_SEQUENCE_NUMBER = info.GetString("SHOT_SEQUENCE_NUMBER")
            SKEW = info.GetString("SKEW")
            SOURCE = info.GetString("SOURCE")
            SOURCE_GEOMETRY = info.GetString("SOURCE_GEOMETRY")
            SOURCE_LOCATION = info.GetString("SOURCE_LOCATION")
            SOURCE_STATION_NUMBER = info.GetString("SOURCE_STATION_NUMBER")
            STACK = info.GetString("STACK")
            STATIC_CORRECTIONS = info.GetString("STATIC_CORRECTIONS")
            TRACE_TYPE = info.GetString("TRACE_TYPE")
            NOTE = info.GetString("NOTE")
            SizeOfStringTerminator = info.GetByte("SizeOfStringTerminator")
            ' The stored terminator arrays replace the ones created by the field declarations, so
            ' their length is whatever was serialized.
            StringTerminator = info.GetValue("StringTerminator", GetType(Object))
            SizeOfLineTerminator = info.GetByte("SizeOfLineTerminator")
            LineTerminator = info.GetValue("LineTerminator", GetType(Object))
            ' byte0, byte1 and the block fields are read last, so an earlier failure leaves them
            ' at their declared defaults of 34 and 68 for the first two bytes and zero for the
            ' rest.
            byte0 = info.GetByte("byte0")
            byte1 = info.GetByte("byte1")
            SizeOfBlock = info.GetInt16("SizeOfBlock")
            SizeOfDataBlock = info.GetInt32("SizeOfDataBlock")
            DataFormatCode = info.GetByte("DataFormatCode")
            Reserved = info.GetValue("Reserved", GetType(Object))
            NumberOfSamples = info.GetInt32("NumberOfSamples")
        Catch ex As Exception
        End Try
    End Sub

End Class

End Namespace
