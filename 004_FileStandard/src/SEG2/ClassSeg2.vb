Imports System.IO
Imports System.Runtime.Serialization
Namespace SEG2


    ''' <summary>
    ''' Holds one SEG-2 file as header fields plus a list of trace objects. Estrai fills it from a
    ''' file on disk and ToFile writes it back out. GetObjectData and the constructor that takes
    ''' SerializationInfo let the whole object, traces included, go through .NET serialization.
    ''' </summary>
    <Serializable()> Public Class ClassSeg2
        Implements ISerializable

        'Implementazione come da specifica SEGCommitte 
        'Definition  Indiana University Neuroscience


        Public Tracce As List(Of ClassTracciaSeg2)

        ''' <summary>
        ''' Estrai reads the first two bytes of the file into byte0 and byte1 and rejects the file
        ''' unless they are 55h then 3Ah. The constructor sets the same two values, so ToFile writes
        ''' them as the file's first two bytes.
        ''' </summary>
        Public byte0 As Byte          '85
        Public byte1 As Byte          '58

        Public ACQUISITION_DATE As String
        Public ACQUISITION_TIME As String               'time of acquisition (start to shoot) in the time zone indicated with TIME_ZONE tag
        Public CLIENT           As String               'client, abbreviated to 17 characters if necessary
        Public COMPANY          As String
        Public GENERAL_CONSTANT As String
        Public INSTRUMENT       As String
        Public JOB_ID           As String
        Public OBSERVER         As String
        Public PROCESSING_DATE  As String
        Public PROCESSING_TIME  As String
        Public TRACE_SORT       As String
        Public UNITS            As String
        Public NOTE             As String


        ''Any one of these three could be 0 
        Public version               As Int16 = 0           'Version 
        ''' <summary>
        ''' Estrai starts the file string block at offset 32 plus this value, so it must match the
        ''' real size of the pointer table. ToFile ignores this field and writes Tracce.Count * 4 in
        ''' its place.
        ''' </summary>
        Public TracePointerSize      As Int16               'quantity of bytes for the pointer of trace
        ''' <summary>
        ''' In Estrai this count decides how many Int32 pointers are read and how many traces are
        ''' parsed. ToFile writes Tracce.Count instead of this field.
        ''' </summary>
        Public numeroTracce          As Int16               'total number of traces

        ''' <summary>
        ''' When this is 1, the string scans match only StringTerminator(0). Any other value makes
        ''' them look for the two-byte pair StringTerminator(0) followed by StringTerminator(1).
        ''' </summary>
        Public SizeOfStringTerminator As Byte = 1
        Public StringTerminator(1)    As Byte 'dim to 2
        Public SizeOfLineTerminator   As Byte = 1
        Public LineTerminator(1)      As Byte 'dim to 2
        ''' <summary>
        ''' These 18 bytes finish the fixed header at 32 bytes: 2 magic + 2 version + 2 pointer size
        ''' + 2 trace count + 1 + 2 string terminator + 1 + 2 line terminator + 18 = 32.
        ''' </summary>
        Public reserver(17)           As Byte
        ''' <summary>
        ''' Holds absolute file offsets, one for each trace descriptor block, in the order the
        ''' pointers appear in the file.
        ''' </summary>
        Public PointersSubblock()     As Integer

        ''' <summary>
        ''' Turns a comma decimal separator into a dot before calling Val, so "3,5" gives 3.5. Val
        ''' stops at the first character it cannot parse.
        ''' </summary>
        Private Shared Function ValR(ByVal tx$) As Double
            ValR = Val(tx.Replace(",", "."))
        End Function

        ''' <summary>
        ''' Checks a byte or element count before any buffer is sized from file data. A negative
        ''' count, or one larger than the bytes left in the stream, closes the reader and throws
        ''' InvalidDataException. For example, a stream of length 1000 at position 900 rejects a
        ''' count of 150.
        ''' </summary>
        Private Shared Function CheckCount(reader As BinaryReader, count As Long) As Integer
            If count < 0 OrElse count > reader.BaseStream.Length - reader.BaseStream.Position Then
                reader.Close()
                Throw New InvalidDataException("Invalid SEG-2 data size.")
            End If
            Return CInt(count)
        End Function

        ''' <summary>
        ''' Takes one "KEY value" entry and stores the value in the field whose name matches the
        ''' keyword exactly, case included. Unknown keywords are ignored, and so is an entry with no
        ''' space in it. The value is everything after the first space, so "NOTE line one" sets NOTE
        ''' to "line one". Any exception is swallowed, and the fields are left as they were.
        ''' </summary>
        Public Sub SetInfo(Key_Value As String)
            ' The string terminator read with the entry (a NUL in most files) goes with the blanks.
            Key_Value = Key_Value.Replace(ChrW(0), " ").Trim
            Try

                ' Fewer than two pieces after splitting means the trimmed entry has no space at
                ' all, so there is no value to store.
                If UBound(Key_Value.Split(" ")) < 1 Then Exit Sub
                ' All the text after the first space is the value.
                Dim valore As String = Key_Value.Substring(Key_Value.IndexOf(" ") + 1)
                Select Case Key_Value.Split(" ")(0)
                    Case "ACQUISITION_DATE" : ACQUISITION_DATE = valore
                    Case "ACQUISITION_TIME" : ACQUISITION_TIME = valore
                    Case "CLIENT" : CLIENT = valore
                    Case "COMPANY" : COMPANY = valore
                    Case "GENERAL_CONSTANT" : GENERAL_CONSTANT = valore
                    Case "INSTRUMENT" : INSTRUMENT = valore
                    Case "JOB_ID" : JOB_ID = valore
                    Case "OBSERVER" : OBSERVER = valore
                    Case "PROCESSING_DATE" : PROCESSING_DATE = valore
                    Case "PROCESSING_TIME" : PROCESSING_TIME = valore
                    Case "TRACE_SORT" : TRACE_SORT = valore
                    Case "UNITS" : UNITS = valore
                    Case "NOTE" : NOTE = valore
                End Select
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Sets the magic bytes and makes both terminators a single line-feed byte followed by a
        ''' zero byte. This gives ToFile a usable layout for an object that was never loaded from a
        ''' file.
        ''' </summary>
        Public Sub New()
            byte0 = &H55
            byte1 = &H3A

            SizeOfStringTerminator = 1
            StringTerminator(0) = &HA    'LineFeed
            StringTerminator(1) = &H0    'LineFeed


            SizeOfLineTerminator = 1
            LineTerminator(0) = &HA    'LineFeed
            LineTerminator(1) = &H0    'LineFeed

        End Sub

        ''' <summary>
        ''' Reads a whole SEG-2 file: the 32-byte fixed header, the trace pointer table, the file
        ''' string block, then the descriptor, strings and samples of each trace. It returns False
        ''' only when the magic bytes do not match. Malformed sizes throw through CheckCount, and a
        ''' short file throws from the reader. The Finally block closes the file on every path,
        ''' including the early False.
        ''' </summary>
        Public Function Estrai(Fname As String) As Boolean
            Dim Flussofile As New BinaryReader(File.Open(Fname, FileMode.Open, FileAccess.Read))
            Try
                Dim Pointer As Long = 0
                Dim k As Integer

                byte0 = Flussofile.ReadByte()
                byte1 = Flussofile.ReadByte()
                ' Hex gives no leading zero, so a byte of 05h gives "5". Joined with the second
                ' byte, only 55h followed by 3Ah produces exactly "553A".
                Dim c0 As String = Hex(byte0)
                Dim c1 As String = Hex(byte1)

                If c0 & c1 <> "553A" Then
                    Return False
                End If
                If c0 = "55" Then
                ElseIf c0 = "3A" Then
                End If
                version = Flussofile.ReadInt16
                TracePointerSize = Flussofile.ReadInt16
                numeroTracce = Flussofile.ReadInt16
                SizeOfStringTerminator = Flussofile.ReadByte
                ' Both terminator fields are replaced by the two bytes read from the file,
                ' whatever size byte precedes them.
                StringTerminator = Flussofile.ReadBytes(2)
                SizeOfLineTerminator = Flussofile.ReadByte
                LineTerminator = Flussofile.ReadBytes(2)

                ' reserver.Count is 18, so after this read the position is 32, where the pointer
                ' table begins.
                reserver = Flussofile.ReadBytes(reserver.Count)

                ' The string block read below takes its end from PointersSubblock(0), so at least
                ' one trace is needed.
                ReDim PointersSubblock(numeroTracce - 1)
                ' Start of the file string block. With 10 traces and TracePointerSize 40, this is
                ' 32 + 40 = 72.
                Pointer = 32 + TracePointerSize

                For j As Integer = 0 To numeroTracce - 1
                    PointersSubblock(j) = Flussofile.ReadInt32
                Next
                ' Seeking here skips any pointer slots beyond numeroTracce that TracePointerSize
                ' reserved.
                Flussofile.BaseStream.Position = Pointer
                Dim stringa As String = ""
                ' The string block runs up to the first trace descriptor. With a first pointer of
                ' 200 and Pointer 72, that is 128 bytes.
                Dim bite() As Byte = Flussofile.ReadBytes(CheckCount(Flussofile, PointersSubblock(0) - Pointer))
                Dim chiudi As Boolean
                stringa = ""
                chiudi = False
                ' Starts at index 2 to skip the length word of the first entry. With a one-byte
                ' terminator, i += 2 plus the loop step jumps over the next entry's 2-byte length
                ' and lands on its text. Each accumulated string still ends with the terminator
                ' character, which SetInfo trims away.
                For i As Integer = 2 To bite.Length - 1
                    stringa &= Chr(bite(i))
                    If SizeOfStringTerminator = 1 Then
                        If bite(i) = StringTerminator(0) Then
                            i += 2
                            SetInfo(stringa)
                            chiudi = True
                            stringa = ""
                        End If

                    ElseIf bite(i) = StringTerminator(1) And bite(i - 1) = StringTerminator(0) Then
                        i += 2
                        SetInfo(stringa)
                        stringa = ""
                        chiudi = True

                    End If
                Next
                ' Fallback when the scan found no terminator: the block is read as length-prefixed
                ' entries. Each Int16 L counts its own 2 bytes, the text and one terminator byte.
                ' For L = 20, 17 characters are read from Index + 2 and the next entry starts 20
                ' bytes later. A zero length ends the list.
                If chiudi = False Then
                    Dim Index As Integer = 0
                    Dim L As Int16 = BitConverter.ToInt16(bite, 0)
                    Dim s As String = System.Text.Encoding.ASCII.GetString(bite, Index + 2, L - 2 - 1)
                    Index += L
                    SetInfo(s)
                    While Index < bite.Length
                        L = BitConverter.ToInt16(bite, Index)
                        If L = 0 Then Exit While
                        s = System.Text.Encoding.ASCII.GetString(bite, Index + 2, L - 2 - 1)
                        Index += L
                        SetInfo(s)
                    End While

                End If
                ' A new list is made on each call, so traces from an earlier Estrai call are
                ' dropped.
                Tracce = New List(Of ClassTracciaSeg2)

                For i As Integer = 0 To numeroTracce - 1
                    Flussofile.BaseStream.Position = PointersSubblock(i)

                    ' Each trace gets the terminators of the file, so its own string scan uses the
                    ' same rules as the file block.
                    Dim Traccia As New ClassTracciaSeg2(SizeOfStringTerminator, StringTerminator, SizeOfLineTerminator, LineTerminator)
                    ' The fixed part of the descriptor: 2 id bytes, Int16 block size, Int32 data
                    ' block size, Int32 sample count and one format byte, all little-endian
                    ' through BinaryReader.
                    Traccia.byte0 = Flussofile.ReadByte
                    Traccia.byte1 = Flussofile.ReadByte
                    Traccia.SizeOfBlock = Flussofile.ReadInt16
                    Traccia.SizeOfDataBlock = Flussofile.ReadInt32
                    Traccia.NumberOfSamples = Flussofile.ReadInt32
                    Traccia.DataFormatCode = Flussofile.ReadByte

                    Dim dataformat As Integer = 0

                    ' Codes 1 to 5 map directly to dataformat. Any other code leaves it at 0, and
                    ' then the sample loop reads nothing and the samples keep their default
                    ' values.
                    Select Case Traccia.DataFormatCode
                        Case "1" : dataformat = 1             'short_integer Fixed-point 2-byte integers. IEEE Standard format.(1)
                        Case "2" : dataformat = 2             'long_integer Fixed-point 4-size integers. IEEE Standard format.(1)
                        Case "3" : dataformat = 3             'bigger number is 1024
                        Case "4" : dataformat = 4            'fp_integer. 4-byte floating-point values.(1) IEEE Standard format.(2)
                        Case "5" : dataformat = 5            'double IEEE Standard format of above.(2)
                    End Select

                    Traccia.Reserved = Flussofile.ReadBytes(Traccia.Reserved.Count)

                    'Byte letti fino ad ora = sizeBlock
                    bite = New Byte(0) {}
                    ' The 32 subtracted counts the fixed descriptor bytes read above, so what
                    ' remains up to SizeOfBlock is the trace's string area.
                    bite = Flussofile.ReadBytes(CheckCount(Flussofile, Traccia.SizeOfBlock - 32))

                    stringa = ""
                    chiudi = False

                    ' Works like the file block scan but starts at index 3. Strings found here go
                    ' to Traccia.SetInfo instead of the file fields.
                    For j As Integer = 3 To bite.Length - 1
                        stringa &= Chr(bite(j))
                        If SizeOfStringTerminator = 1 Then
                            If bite(j) = StringTerminator(0) Then
                                j += 2
                                Traccia.SetInfo(stringa)
                                stringa = ""
                                chiudi = True
                            End If
                        Else
                            Try
                                If j - 1 >= 0 Then
                                    If bite(j) = StringTerminator(1) And bite(j - 1) = StringTerminator(0) Then
                                        j += 2
                                        Traccia.SetInfo(stringa)
                                        stringa = ""
                                        chiudi = True
                                    End If
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    Next
                    ' Length-prefixed fallback for trace strings. A leading zero byte is skipped
                    ' before the first length word is read.
                    If chiudi = False Then
                        Dim Index As Integer = 0
                        If bite(0) = 0 Then Index = 1
                        Dim L As Int16 = BitConverter.ToInt16(bite, Index)
                        Dim s As String = System.Text.Encoding.ASCII.GetString(bite, Index + 2, L - 2 - 1)
                        Index += L
                        Traccia.SetInfo(s)
                        ' A malformed length here stops the loop, and the trace keeps the entries
                        ' already parsed.
                        Try
                            While Index < bite.Length
                                L = BitConverter.ToInt16(bite, Index)
                                If L = 0 Then Exit While
                                s = System.Text.Encoding.ASCII.GetString(bite, Index + 2, L - 2 - 1)
                                Index += L
                                Traccia.SetInfo(s)
                            End While
                        Catch ex As Exception
                        End Try

                    End If


                    ' Sample data begins right after the descriptor block. For a pointer of 300
                    ' and SizeOfBlock 64, the read starts at offset 364.
                    Flussofile.BaseStream.Position = PointersSubblock(i) + Traccia.SizeOfBlock
                    ' A negative sample count, or one larger than the bytes left, is rejected
                    ' before Samples is sized.
                    ReDim Traccia.Samples(CheckCount(Flussofile, Traccia.NumberOfSamples) - 1)

                    'legge Byte array e li mette in samples
                    k = 0
                    For j As Integer = 0 To Traccia.NumberOfSamples - 1
                        k += 1
                        Select Case dataformat
                            ' Formats 1 and 2 read signed 2-byte and 4-byte little-endian
                            ' integers, one for each sample.
                            Case 1
                                Dim s As Int16
                                s = Flussofile.ReadInt16
                                Traccia.Samples(j) = s
                            Case 2
                                Dim s As Int32
                                s = Flussofile.ReadInt32
                                Traccia.Samples(j) = s
                            ' Format 3 reads groups of 10 bytes: one 2-byte word with four 4-bit
                            ' scale nibbles, then four 2-byte samples. punto(0 to 7) takes the
                            ' bits of the second byte and punto(8 to 15) the bits of the first
                            ' byte.
                            Case 3
                                Dim bitsImpByte As BitArray
                                Dim bitsMantByte As BitArray
                                Dim punto(15) As Boolean
                                bitsImpByte = New BitArray(New Byte() {Flussofile.ReadByte})
                                bitsMantByte = New BitArray(New Byte() {Flussofile.ReadByte})
                                If bitsMantByte.Count > 0 Then
                                    For t As Int32 = 0 To 8 - 1
                                        punto(t) = bitsMantByte(t)
                                    Next
                                End If
                                If bitsImpByte.Count > 0 Then
                                    For t As Int32 = 8 To 16 - 1
                                        punto(t) = bitsImpByte(t - 8)
                                    Next
                                End If
                                Dim i1, i2, i3, i4 As Double
                                ' CInt(True) is -1 in Visual Basic, so each set bit subtracts and
                                ' the multiplier is 2 raised to minus the nibble value. A first
                                ' byte of 03h gives i1 = 2^-3 = 0.125. i1 and i2 come from the
                                ' first byte's low and high nibbles, and i3 and i4 from the second
                                ' byte's.
                                i1 = 2 ^ (CInt(punto(11)) * 8 + CInt(punto(10)) * 4 + CInt(punto(9)) * 2 + CInt(punto(8)) * 1)
                                i2 = 2 ^ (CInt(punto(15)) * 8 + CInt(punto(14)) * 4 + CInt(punto(13)) * 2 + CInt(punto(12)) * 1)
                                i3 = 2 ^ (CInt(punto(3)) * 8 + CInt(punto(2)) * 4 + CInt(punto(1)) * 2 + CInt(punto(0)) * 1)
                                i4 = 2 ^ (CInt(punto(7)) * 8 + CInt(punto(6)) * 4 + CInt(punto(5)) * 2 + CInt(punto(4)) * 1)
                                For t As Integer = 1 To 4
                                    Dim mantissa(7) As Boolean
                                    Dim esponente(7) As Boolean
                                    bitsImpByte = New BitArray(New Byte() {Flussofile.ReadByte})
                                    bitsMantByte = New BitArray(New Byte() {Flussofile.ReadByte})
                                    If bitsMantByte.Count > 0 Then
                                        For t1 As Int32 = 0 To 7
                                            mantissa(t1) = bitsMantByte(t1)
                                        Next
                                    End If
                                    If bitsImpByte.Count > 0 Then
                                        For t1 As Int32 = 0 To 7
                                            esponente(t1) = bitsImpByte(t1)
                                        Next
                                    End If
                                    Dim segno As Boolean = mantissa(7)
                                    ' Again each set bit counts as -1. Bit 7 of the second byte
                                    ' adds 32767 and every other set bit subtracts its weight,
                                    ' with the first byte as the low 8 bits. The sign flip on the
                                    ' next assignment turns this back into a positive magnitude.
                                    Dim c As Double = CInt(mantissa(7)) * (-(2 ^ (15)) + 1) + CInt(mantissa(6)) * 2 ^ (14) + CInt(mantissa(5)) * 2 ^ (13) + CInt(mantissa(4)) * 2 ^ (12) + CInt(mantissa(3)) * 2 ^ (11) + CInt(mantissa(2)) * 2 ^ (10) + CInt(mantissa(1)) * 2 ^ (9) + CInt(mantissa(0)) * 2 ^ (8) + CInt(esponente(7)) * 2 ^ (7) + CInt(esponente(6)) * 2 ^ (6) + CInt(esponente(5)) * 2 ^ (5) + CInt(esponente(4)) * 2 ^ (4) + CInt(esponente(3)) * 2 ^ (3) + CInt(esponente(2)) * 2 ^ (2) + CInt(esponente(1)) * 2 ^ (1) + CInt(esponente(0)) * 2 ^ (0)
                                    Dim empirical As Double = 1
                                    Select Case t
                                        Case 1 : empirical = i1
                                        Case 2 : empirical = i2
                                        Case 3 : empirical = i3
                                        Case 4 : empirical = i4
                                    End Select
                                    ' Worked case: with scale byte 03h, sample bytes 10h 00h give
                                    ' c = -16, and the first sample becomes -16 * 0.125 * -1 = 2.
                                    Traccia.Samples(j) = c * empirical * -1  'valore moltiplicato per il valore empirico
                                    ' Each group fills four consecutive slots, so the sample count
                                    ' has to leave room for a whole group.
                                    j += 1
                                Next
                                ' Undoes the last increment, because the outer For adds one more.
                                j -= 1
                            Case 4
                                Dim s As Single
                                ' Formats 4 and 5 read IEEE single and double values, 4 and 8
                                ' bytes per sample.
                                s = Flussofile.ReadSingle
                                Traccia.Samples(j) = s
                            Case 5
                                Dim s As Double
                                s = Flussofile.ReadDouble
                                Traccia.Samples(j) = s
                        End Select
                    Next j

                    Tracce.Add(Traccia)
                Next i
                Return True
            Finally
                Flussofile.Close()
            End Try
        End Function

        ''' <summary>
        ''' Writes the object as a SEG-2 file, replacing any existing file. The order is the 32-byte
        ''' header, a pointer table with one Int32 for each trace, the file string block from
        ''' getHeaderByte, then each trace's bytes. Every trace is serialised first so its length is
        ''' known when the pointers are computed.
        ''' </summary>
        Public Function ToFile(Fname As String) As Boolean
            Dim Scrittura As New BinaryWriter(File.Open(Fname, FileMode.Create))
            Try
                Scrittura.Write(byte0)
                Scrittura.Write(byte1)

                Scrittura.Write(version)
                ' The pointer size is always derived from the trace count, e.g. 3 traces give 12.
                ' The stored TracePointerSize and numeroTracce are not used.
                Scrittura.Write(Convert.ToInt16(Tracce.Count * 4))
                Scrittura.Write(Convert.ToInt16(Tracce.Count))
                Scrittura.Write(SizeOfStringTerminator)
                ' Writes the whole array, which is 2 bytes after either the constructor or Estrai.
                ' That keeps the header at 32 bytes.
                Scrittura.Write(StringTerminator)
                Scrittura.Write(SizeOfLineTerminator)
                Scrittura.Write(LineTerminator)
                Scrittura.Write(reserver)
                Dim bytearray(Tracce.Count - 1) As Object

                For j As Integer = 0 To Tracce.Count - 1
                    bytearray(j) = Tracce.Item(j).getByteTraccia
                Next


                Dim Pointer As Integer = 32
                Dim d() As Byte = getHeaderByte()
                ' Offset of the first trace: 32 + 4 per trace + string block length. For 3 traces
                ' and a 40-byte block, that is 84.
                Pointer = Pointer + (Tracce.Count * 4) + d.Count

                For i As Integer = 0 To bytearray.Count - 1
                    Scrittura.Write(Pointer)
                    ' UBound + 1 is the length of that trace's byte array, so each pointer is the
                    ' previous pointer plus the previous trace's size.
                    Pointer += UBound(bytearray(i)) + 1
                Next
                ' The string block follows the pointer table directly, which is where Estrai looks
                ' for it at 32 + TracePointerSize.
                Scrittura.Write(d)


                For i As Integer = 0 To bytearray.Count - 1
                    Scrittura.Write(bytearray(i))
                Next
            Finally
                Scrittura.Close()
            End Try
            Return True

        End Function

        ''' <summary>
        ''' Adds the two terminator bytes and then two spaces. With a one-byte terminator, Estrai
        ''' skips the two bytes after the terminator, and the space left over is trimmed by SetInfo.
        ''' With a two-byte match, both spaces are skipped.
        ''' </summary>
        Private Sub AddNewLine(ByRef b() As Byte)
            ReDim Preserve b(UBound(b) + 2)
            b(UBound(b) - 1) = StringTerminator(0)
            b(UBound(b)) = StringTerminator(1)
            ReDim Preserve b(UBound(b) + 2)
            b(UBound(b) - 1) = Asc(" ")
            b(UBound(b)) = Asc(" ")
        End Sub

        ''' <summary>
        ''' Appends the ASCII bytes of s one at a time. An empty string adds nothing, and characters
        ''' outside ASCII are written as "?".
        ''' </summary>
        Private Sub AddStringToByteArray(ByRef b() As Byte, s As String)
            Dim d() As Byte = System.Text.Encoding.ASCII.GetBytes(s)
            For i As Integer = 0 To UBound(d)
                ReDim Preserve b(UBound(b) + 1)
                b(UBound(b)) = d(i)
            Next
        End Sub

        ''' <summary>
        ''' Builds the file string block. It opens with the two terminator bytes, which Estrai's
        ''' scan skips by starting at index 2, then adds "KEY value" plus AddNewLine for each field
        ''' that is not Nothing. The result is padded with zeros to a multiple of 4.
        ''' </summary>
        Private Function getHeaderByte() As Byte()
            Dim headerByte As BinaryWriter = New BinaryWriter(New MemoryStream)

            'header inizialize
            Dim b(1) As Byte
            b(0) = StringTerminator(0)
            b(1) = StringTerminator(1)


            Dim s As String = ""

            If ACQUISITION_DATE IsNot Nothing Then
                s = "ACQUISITION_DATE " & ACQUISITION_DATE
                AddStringToByteArray(b, s)
                AddNewLine(b)
            End If
            If ACQUISITION_TIME IsNot Nothing Then
                s = "ACQUISITION_TIME " & ACQUISITION_TIME
                AddStringToByteArray(b, s)
                AddNewLine(b)
            End If
            If CLIENT IsNot Nothing Then
                s = "CLIENT " & CLIENT
                AddStringToByteArray(b, s)
                AddNewLine(b)
            End If
            If COMPANY IsNot Nothing Then
                s = "COMPANY " & COMPANY
                AddStringToByteArray(b, s)
                AddNewLine(b)
            End If
            If GENERAL_CONSTANT IsNot Nothing Then
                s = "GENERAL_CONSTANT " & GENERAL_CONSTANT
                AddStringToByteArray(b, s)
                AddNewLine(b)
            End If
            If INSTRUMENT IsNot Nothing Then
                s = "INSTRUMENT " & INSTRUMENT
                AddStringToByteArray(b, s)
                AddNewLine(b)
            End If
            If JOB_ID IsNot Nothing Then
                s = "JOB_ID " & JOB_ID
                AddStringToByteArray(b, s)
                AddNewLine(b)
            End If
            If OBSERVER IsNot Nothing Then
                s = "OBSERVER " & OBSERVER
                AddStringToByteArray(b, s)
                AddNewLine(b)
            End If
            If PROCESSING_DATE IsNot Nothing Then
                s = "PROCESSING_DATE " & PROCESSING_DATE
                AddStringToByteArray(b, s)
                AddNewLine(b)
            End If
            If PROCESSING_TIME IsNot Nothing Then
                s = "PROCESSING_TIME " & PROCESSING_TIME
                AddStringToByteArray(b, s)
                AddNewLine(b)
            End If
            If TRACE_SORT IsNot Nothing Then
                s = "TRACE_SORT " & TRACE_SORT
                AddStringToByteArray(b, s)
                AddNewLine(b)
            End If
            If UNITS IsNot Nothing Then
                s = "UNITS " & UNITS
                AddStringToByteArray(b, s)
                AddNewLine(b)
            End If
            If NOTE IsNot Nothing Then
                s = "NOTE " & NOTE
                AddStringToByteArray(b, s)
                AddNewLine(b)
            End If
            ' Example: 2 leading bytes + "NOTE ab" (7) + 4 = 13 bytes, padded to 16. Trailing
            ' zeros are never followed by a terminator, so Estrai passes no entry for them.
            Do Until b.Count Mod 4 = 0
                ReDim Preserve b(UBound(b) + 1)
                b(UBound(b)) = 0
            Loop
            Return b
        End Function

        ''' <summary>
        ''' Joins the present fields as "KEY value" text with nothing between entries. For example,
        ''' NOTE "a" and UNITS "m" give "NOTE aUNITS m".
        ''' </summary>
        Private Function PreparaHeaderFile() As Byte()
            Dim s As String = ""

            If ACQUISITION_DATE IsNot Nothing Then
                s &= "ACQUISITION_DATE " & ACQUISITION_DATE
            End If
            If ACQUISITION_TIME IsNot Nothing Then
                s &= "ACQUISITION_TIME " & ACQUISITION_TIME
            End If
            If CLIENT IsNot Nothing Then
                s &= "CLIENT " & CLIENT
            End If
            If COMPANY IsNot Nothing Then
                s &= "COMPANY " & COMPANY
            End If
            If GENERAL_CONSTANT IsNot Nothing Then
                s &= "GENERAL_CONSTANT " & GENERAL_CONSTANT
            End If
            If INSTRUMENT IsNot Nothing Then
                s &= "INSTRUMENT " & INSTRUMENT
            End If
            If JOB_ID IsNot Nothing Then
                s &= "JOB_ID " & JOB_ID
            End If
            If OBSERVER IsNot Nothing Then
                s &= "OBSERVER " & OBSERVER
            End If
            If PROCESSING_DATE IsNot Nothing Then
                s &= "PROCESSING_DATE " & PROCESSING_DATE
            End If
            If PROCESSING_TIME IsNot Nothing Then
                s &= "PROCESSING_TIME " & PROCESSING_TIME
            End If
            If TRACE_SORT IsNot Nothing Then
                s &= "TRACE_SORT " & TRACE_SORT
            End If
            If UNITS IsNot Nothing Then
                s &= "UNITS " & UNITS
            End If
            If NOTE IsNot Nothing Then
                s &= "NOTE " & NOTE
            End If


            Return System.Text.Encoding.ASCII.GetBytes(s)

        End Function

        ''' <summary>
        ''' Stores every field under its own name, including the trace list and the raw terminator
        ''' and reserved arrays. The deserialising constructor below reads the values back by these
        ''' names.
        ''' </summary>
        Public Sub GetObjectData(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext) Implements System.Runtime.Serialization.ISerializable.GetObjectData
            info.AddValue("Tracce", Tracce)
            info.AddValue("byte0", byte0)
            info.AddValue("byte1", byte1)
            info.AddValue("ACQUISITION_DATE", ACQUISITION_DATE)
            info.AddValue("ACQUISITION_TIME", ACQUISITION_TIME)
            info.AddValue("CLIENT", CLIENT)
            info.AddValue("COMPANY", COMPANY)
            info.AddValue("GENERAL_CONSTANT", GENERAL_CONSTANT)
            info.AddValue("INSTRUMENT", INSTRUMENT)
            info.AddValue("JOB_ID", JOB_ID)
            info.AddValue("OBSERVER", OBSERVER)
            info.AddValue("PROCESSING_DATE", PROCESSING_DATE)
            info.AddValue("PROCESSING_TIME", PROCESSING_TIME)
            info.AddValue("TRACE_SORT", TRACE_SORT)
            info.AddValue("UNITS", UNITS)
            info.AddValue("NOTE", NOTE)


            info.AddValue("version", version)                                   'Version number
            info.AddValue("TracePointerSize", TracePointerSize)
            info.AddValue("numeroTracce", numeroTracce)                         'TotalNumberofTraces

            info.AddValue("SizeOfStringTerminator", SizeOfStringTerminator)
            info.AddValue("StringTerminator", StringTerminator)
            info.AddValue("SizeOfLineTerminator", SizeOfLineTerminator)
            info.AddValue("LineTerminator", LineTerminator)
            info.AddValue("reserver", reserver)
            info.AddValue("PointersSubblock", PointersSubblock)

        End Sub

        ''' <summary>
        ''' Restores the fields by name. Field initialisers still run first, so values not restored
        ''' keep their declared defaults. Any failure is swallowed, and the fields after the failing
        ''' one are left unset.
        ''' </summary>
        Public Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            Try
                ACQUISITION_DATE = info.GetString("ACQUISITION_DATE")
                ACQUISITION_TIME = info.GetString("ACQUISITION_TIME")
                CLIENT = info.GetString("CLIENT")
                COMPANY = info.GetString("COMPANY")
                GENERAL_CONSTANT = info.GetString("GENERAL_CONSTANT")
                INSTRUMENT = info.GetString("INSTRUMENT")
                JOB_ID = info.GetString("JOB_ID")
                OBSERVER = info.GetString("OBSERVER")
                PROCESSING_DATE = info.GetString("PROCESSING_DATE")
                PROCESSING_TIME = info.GetString("PROCESSING_TIME")
                TRACE_SORT = info.GetString("TRACE_SORT")
                UNITS = info.GetString("UNITS")
                NOTE = info.GetString("NOTE")


                ' Accepts a trace list stored as an ArrayList and copies each item into a new
                ' List(Of ClassTracciaSeg2). Otherwise the stored generic list is used as it is.
                If TypeOf info.GetValue("Tracce", GetType(Object)) Is ArrayList Then
                    Dim l1 As ArrayList = CType(info.GetValue("Tracce", GetType(ArrayList)), ArrayList)
                    Tracce = New List(Of ClassTracciaSeg2)
                    For j As Int32 = 0 To l1.Count - 1
                        Tracce.Add(l1.Item(j))
                    Next
                Else
                    Tracce = CType(info.GetValue("Tracce", GetType(List(Of ClassTracciaSeg2))), List(Of ClassTracciaSeg2))
                End If
                byte0 = info.GetByte("byte0")
                byte1 = info.GetByte("byte1")

                version = info.GetInt16("version")
                TracePointerSize = info.GetInt16("TracePointerSize")
                numeroTracce = info.GetInt16("numeroTracce")
                SizeOfStringTerminator = info.GetByte("SizeOfStringTerminator")
                StringTerminator = info.GetValue("StringTerminator", GetType(Object))

                SizeOfLineTerminator = info.GetInt16("SizeOfLineTerminator")
                LineTerminator = info.GetValue("LineTerminator", GetType(Object))
                reserver = info.GetValue("reserver", GetType(Object))
                PointersSubblock = info.GetValue("PointersSubblock", GetType(Object))

            Catch ex As Exception
            End Try


        End Sub

    End Class

End Namespace
