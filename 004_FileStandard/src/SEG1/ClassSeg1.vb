' Reads a seismic record file made of CRLF-terminated text header lines followed by binary trace
' data, filling the header fields and adding one trace object per channel to Tracce. Estrai drives
' the work: getString supplies each header line, ValR turns numeric text into Single, and
' get20BitFloat decodes each 10-byte group of four samples. No line is identified by its content,
' so the header lines must appear in exactly the order Estrai reads them. Tracce is only ever
' appended to, so calling Estrai twice on one instance keeps the traces of both files.
Imports System.IO

Namespace SEG1

    <Serializable()> Public Class ClassSeg1
        Private FileNumber As String
        Private JobNumber As String
        Private DateS As String
        Private DateD As Date
        Private OperatorNome As String
        Private ManufacturerCode As String
        Private Recordname As String
        Private HeaderType As String
        Private DataFormat As String
        Private InstrumentModel As String
        Private InstrumentSoftware As String
        Private InstrumentDigitalProcessingHistory As String
        Private Operation1 As String
        Private Operation2 As String
        Private Operation3 As String
        Private Operation4 As String
        Private NumberOcChannels As Integer
        Private NormalReverse As Boolean
        Private NumberOfSamples As Integer
        Private SampleRate As Single
        Private DelayTime As Single
        Private HiPassAnalog As String
        Private LowPassAnalog As String
        Private AnalogNotchFilter As String
        Private ShotLocation As String
        Private ShotOffset As String
        Private GeophoneArraynote As String
        Public Tracce As List(Of FileStandard.SEG2.ClassTracciaSeg2)

        Sub New()
            MyBase.New()
            Tracce = New List(Of SEG2.ClassTracciaSeg2)
        End Sub
        ''' <summary>
        ''' The file is opened with FileShare.ReadWrite, so it can be read while another process
        ''' still has it open for writing. The reader and the stream are closed in Finally even when
        ''' a header check throws.
        ''' </summary>
        Sub Estrai(ByVal fname As String)
            Dim fs As FileStream = IO.File.Open(fname, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Dim br As BinaryReader = New BinaryReader(fs)
            Try
                FileNumber = getString(br)
                JobNumber = getString(br)
                DateS = getString(br)
                ' The date line is MMDDYYHHmm. For example, "0315981430" gives month 3, day 15,
                ' year 98 and 14:30, and ToFourDigitYear turns 98 into 1998. A line shorter than
                ' ten characters makes Chars throw.
                Dim month As Integer = CInt(DateS.Chars(0) & DateS.Chars(1))
                Dim day As Integer = CInt(DateS.Chars(2) & DateS.Chars(3))
                Dim YEAR As Integer = CInt(DateS.Chars(4) & DateS.Chars(5))
                Dim H As Integer = CInt(DateS.Chars(6) & DateS.Chars(7))
                Dim M As Integer = CInt(DateS.Chars(8) & DateS.Chars(9))
                DateD = New Date(System.Globalization.CultureInfo.InvariantCulture.Calendar.ToFourDigitYear(YEAR), month, day, H, M, 0)
                OperatorNome = getString(br)
                ManufacturerCode = getString(br)
                Recordname = getString(br)
                HeaderType = getString(br)
                DataFormat = getString(br)
                InstrumentModel = getString(br)
                InstrumentSoftware = getString(br)
                Operation1 = getString(br)
                Operation2 = getString(br)
                Operation3 = getString(br)
                Operation4 = getString(br)
                NumberOcChannels = CInt(getString(br))
                ' The upper bound keeps the count within Int16, because the trace loop counter chN
                ' is an Int16 and would overflow past that value.
                If NumberOcChannels < 0 OrElse NumberOcChannels > Int16.MaxValue Then
                    Throw New InvalidDataException("Invalid number of channels in file header.")
                End If
                ' Spaces are removed before the comparison, so "1 - 12" also sets NormalReverse to
                ' True. Any other text, including an empty line, leaves it False.
                Dim Tn As String = getString(br).Trim.Replace(" ", "")
                If Tn = "1-12" Then
                    NormalReverse = True
                Else
                    NormalReverse = False
                End If
                NumberOfSamples = CType(getString(br), Integer)
                If NumberOfSamples < 0 Then
                    Throw New InvalidDataException("Invalid number of samples in file header.")
                End If
                SampleRate = ValR(getString(br))
                DelayTime = ValR(getString(br))
                HiPassAnalog = getString(br)
                LowPassAnalog = getString(br)
                AnalogNotchFilter = getString(br)
                ShotLocation = getString(br)
                ShotOffset = getString(br)
                GeophoneArraynote = getString(br)
                Dim NewInstrume(6) As String
                Dim i, TI As Integer

                ' Each channel has seven header lines. They are read only to move the reader
                ' forward, and each channel overwrites the values of the one before.
                For i = 1 To NumberOcChannels
                    NewInstrume(0) = getString(br)
                    NewInstrume(1) = getString(br)
                    NewInstrume(2) = getString(br)
                    NewInstrume(3) = getString(br)
                    NewInstrume(4) = getString(br)
                    NewInstrume(5) = getString(br)
                    NewInstrume(6) = getString(br)
                Next
                Dim position As Integer = br.BaseStream.Position
                ' Reads byte by byte until a 3 is directly followed by another 3. Trace data is
                ' taken to start right after that pair.
                For TI = position To br.BaseStream.Length - 1
                    If br.ReadByte = 3 AndAlso br.ReadByte = 3 Then
                        Exit For
                    End If

                Next


                ' Samples are packed in groups of four, each group taking 10 bytes: four Int16
                ' values plus two exponent bytes. The count is rounded up to whole groups, so 1000
                ' samples need 2500 bytes and 1001 need 2510. CLng keeps the product from
                ' overflowing Integer, and the check runs before any trace is allocated.
                Dim bytesPerTrace As Long = ((CLng(NumberOfSamples) + 3) \ 4) * 10
                If bytesPerTrace * NumberOcChannels > br.BaseStream.Length - br.BaseStream.Position Then
                    Throw New InvalidDataException("Trace data is shorter than declared in file header.")
                End If

                Dim chN As Int16
                Dim chI As Integer
                Dim s1, s2, s3, s4 As Single
                Dim TempTraccia As SEG2.ClassTracciaSeg2

                For chN = 1 To NumberOcChannels

                    TempTraccia = New SEG2.ClassTracciaSeg2
                    ' For example, a header rate of 250 gives an interval of 0.25.
                    TempTraccia.SAMPLE_INTERVAL = ValR(SampleRate) / 1000
                    ' With zero samples the array is empty and the inner loop does not run, but
                    ' the empty trace is still added.
                    ReDim TempTraccia.Samples(0 To NumberOfSamples - 1)
                    For chI = 0 To NumberOfSamples - 1 Step 4
                        get20BitFloat(br, s1, s2, s3, s4)
                        TempTraccia.Samples(chI) = s1
                        ' The last group is always read in full, and any values past
                        ' NumberOfSamples are dropped. For example, with 1001 samples the last
                        ' group starts at index 1000 and only s1 is kept.
                        If chI + 1 < NumberOfSamples Then TempTraccia.Samples(chI + 1) = s2
                        If chI + 2 < NumberOfSamples Then TempTraccia.Samples(chI + 2) = s3
                        If chI + 3 < NumberOfSamples Then TempTraccia.Samples(chI + 3) = s4

                    Next
                    Tracce.Add(TempTraccia)


                Next chN
            Finally
                br.Close()
                fs.Close()
            End Try

        End Sub
        ''' <summary>
        ''' Reads four little-endian Int16 mantissas and then two exponent bytes. The results are
        ''' returned through the ByRef arguments, and Estrai ignores the function's return value.
        ''' </summary>
        Private Function get20BitFloat(ByVal br As BinaryReader, ByRef v1 As Single, ByRef v2 As Single, ByRef v3 As Single, ByRef v4 As Single) As Single
            Dim val1, val2, val3, val4 As Short
            Dim m11, m12, m21, m22 As Double
            val1 = br.ReadInt16
            val2 = br.ReadInt16
            val3 = br.ReadInt16
            val4 = br.ReadInt16

            Dim ev1 As Byte = br.ReadByte
            Dim eV2 As Byte = br.ReadByte
            Dim b1 As New BitArray(New Byte() {ev1})
            Dim b2 As New BitArray(New Byte() {eV2})

            ' BitArray index 0 is the least significant bit, so b1(7) to b1(4) form the high
            ' nibble of the first exponent byte. In Visual Basic CInt(True) is -1, so the exponent
            ' is the nibble negated: a nibble of 3 gives 2^-3 = 0.125.
            m11 = 2 ^ (CInt(b1(7)) * 8 + CInt(b1(6)) * 4 + CInt(b1(5)) * 2 + CInt(b1(4)) * 1)
            m12 = 2 ^ (CInt(b1(3)) * 8 + CInt(b1(2)) * 4 + CInt(b1(1)) * 2 + CInt(b1(0)) * 1)
            m21 = 2 ^ (CInt(b2(7)) * 8 + CInt(b2(6)) * 4 + CInt(b2(5)) * 2 + CInt(b2(4)) * 1)
            m22 = 2 ^ (CInt(b2(3)) * 8 + CInt(b2(2)) * 4 + CInt(b2(1)) * 2 + CInt(b2(0)) * 1)

            ' A nibble of 15 (all four bits set) gives a multiplier of 1, the same as a nibble of
            ' 0.
            If b2(3) And b2(2) And b2(1) And b2(0) Then m22 = 1.0#
            If b2(7) And b2(6) And b2(5) And b2(4) Then m21 = 1.0#
            If b1(3) And b1(2) And b1(1) And b1(0) Then m12 = 1.0#
            If b1(7) And b1(6) And b1(5) And b1(4) Then m11 = 1.0#


            ' The nibbles pair with the samples in reverse order, so the low nibble of the second
            ' byte scales the first sample. For example, val1 = 1000 with that nibble equal to 2
            ' gives 1000 * 0.25 * 2 = 500.
            v1 = val1 * m22 * 2
            v2 = val2 * m21 * 2
            v3 = val3 * m12 * 2
            v4 = val4 * m11 * 2


        End Function
        ''' <summary>
        ''' ret holds two bytes, so it takes up to 16 bits, and a longer BitArray makes CopyTo
        ''' throw. Bit 0 goes to the least significant bit of ret(0).
        ''' </summary>
        Public Function ConvertToByte(ByVal bits As BitArray) As Byte()
            Dim ret(1) As Byte
            bits.CopyTo(ret, 0)
            Return ret
        End Function

        ''' <summary>
        ''' Characters are decoded with the reader's default UTF-8 encoding. A CR followed by
        ''' anything other than LF drops both characters. At the end of the stream with no CRLF, the
        ''' text read so far is returned, trimmed.
        ''' </summary>
        Private Function getString(ByVal br As BinaryReader) As String
            Dim S As String = ""
            Dim C As String = ""
            Dim j As Long
            For j = br.BaseStream.Position To br.BaseStream.Length - 1
                C = CStr(br.ReadChar)
                If C = vbCr Then
                    C = CStr(br.ReadChar)
                    If C = vbLf Then Exit For
                    Continue For
                End If

                S &= C
            Next
            Return S.Trim()
        End Function
        ''' <summary>
        ''' Commas become dots, so "12,5" gives 12.5. Val reads only the leading number, so "250 Hz"
        ''' gives 250, text with no leading number gives 0, and any exception also gives 0.
        ''' </summary>
        Private Function ValR(ByVal str As String) As Single
            Try
                Return Val(str.Replace(",", "."))
            Catch ex As Exception
                Return 0
            End Try

        End Function

    End Class
End Namespace
