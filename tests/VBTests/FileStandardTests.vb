Imports System.IO
Imports System.Text
Imports FileStandard.SEG1
Imports FileStandard.SEG2
Imports FileStandard.SEGY
Imports FileStandard.SU
Imports Xunit

' The trace import job: each format 004_FileStandard reads, on a file the test writes.
Public Class FileStandardTests
    ''' <summary>
    ''' Each call makes its own directory under the temp folder, so two tests that use the same file
    ''' name never write to the same path; nothing here deletes the directory afterwards.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "VBTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return Path.Combine(dir, name)
    End Function

    <Fact>
    Public Sub Seg2_ToFile_then_Estrai_gives_back_traces_and_header()
        ' The round trip checks three things: the header strings, the keywords of each trace, and
        ' the samples, which are compared with the very arrays that were written.
        Dim seg As New ClassSeg2()
        ' SEG-2 recorders end their strings with a NUL.
        seg.StringTerminator = New Byte() {0, 0}
        seg.COMPANY = "Dormeto Geo srl"
        seg.ACQUISITION_DATE = "02/01/2024"
        seg.Tracce = New List(Of ClassTracciaSeg2)
        For t As Integer = 1 To 2
            Dim tr As New ClassTracciaSeg2(seg.SizeOfStringTerminator, seg.StringTerminator, seg.SizeOfLineTerminator, seg.LineTerminator)
            tr.CHANNEL_NUMBER = CStr(t)
            tr.SAMPLE_INTERVAL = "0.0005"
            tr.RECEIVER_LOCATION = t & " 0 0"
            ' Trace t holds {t, -2.5t, 1000.25, 0}, for example {2, -5, 1000.25, 0} when t is 2,
            ' so the fractional values and the zero must come back unchanged.
            tr.Samples = {t, -2.5 * t, 1000.25, 0}
            seg.Tracce.Add(tr)
        Next
        Dim f As String = TempFile("a.sg2")
        seg.ToFile(f)

        Dim back As New ClassSeg2()
        ' Estrai answers True on a file it accepts; the test on wrong headers below covers the
        ' False answer.
        Assert.True(back.Estrai(f))
        Assert.Equal("Dormeto Geo srl", back.COMPANY)
        Assert.Equal("02/01/2024", back.ACQUISITION_DATE)
        Assert.Equal(2, back.Tracce.Count)
        For t As Integer = 1 To 2
            Assert.Equal(CStr(t), back.Tracce(t - 1).CHANNEL_NUMBER)
            Assert.Equal("0.0005", back.Tracce(t - 1).SAMPLE_INTERVAL)
            Assert.Equal(t & " 0 0", back.Tracce(t - 1).RECEIVER_LOCATION)
            Assert.Equal(seg.Tracce(t - 1).Samples, back.Tracce(t - 1).Samples)
        Next
        ' The time axis is the same under a culture with a decimal comma.
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Index 3 is the fourth sample, at 3 × 0.0005 = 0.0015 s. A parse of "0.0005" that
        ' followed the current culture would treat the dot as a group separator under it-IT.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        Try
            Assert.Equal(0.0015, back.Tracce(0).XToArray(FileStandard.Utility.TimeDef.secondi)(3), 9)
            Assert.Equal(0.0015, back.Tracce(0).Time()(3), 9)
        Finally
            ' The culture is restored in Finally so that a failed assertion does not leave it-IT
            ' on the test thread.
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub Segy_ToFile_then_Estrai_gives_back_traces_big_endian()
        ' The binary header and a trace are made the way the library makes them, from a reader.
        Dim seg As New ClassSEGY()
        ' The header is built from 400 zero bytes, so every field not set below starts at 0;
        ' format code 1 stores each sample in four bytes, which the length check further down
        ' relies on.
        seg.Header = New ClassHeaderFileSEGY(New BinaryReader(New MemoryStream(New Byte(399) {})))
        seg.Header.SampleInterval = 500
        seg.Header.NumberOfSamplesPerDataTrace = 3
        seg.Header.DataSampleFormatCode = 1
        For r As Integer = 0 To 39
            ' Each of the 40 lines is padded to 80 characters, giving lines such as "C 1 EASYMASW
            ' TEST" and "C40 EASYMASW TEST".
            seg.TextualFileHeader(r) = ("C" & (r + 1).ToString().PadLeft(2) & " EASYMASW TEST").PadRight(80)
        Next
        seg.Tracce = New List(Of ClassTracciaSEGY)
        For t As Integer = 1 To 2
            ' The trace header likewise starts from 240 zero bytes.
            Dim tr As New ClassTracciaSEGY(New BinaryReader(New MemoryStream(New Byte(239) {})), 1)
            tr.TraceSequenceNumber = t
            tr.NumberOfSamplesInThisTrace = 3
            tr.SampleInterval = 500
            tr.Samples = {1.5F * t, -2.0F, 1000.25F}
            seg.Tracce.Add(tr)
        Next
        Dim f As String = TempFile("a.sgy")
        seg.ToFile(f)

        ' SEG-Y is big-endian: the header's sample interval (500 = &H01F4) at bytes 3217-3218.
        Dim raw() As Byte = File.ReadAllBytes(f)
        ' The expected length is 3600 bytes of file header plus, for each trace, 240 header bytes
        ' and 3 samples of 4 bytes: 3600 + 2 × 252 = 4104.
        Assert.Equal(3600 + 2 * (240 + 3 * 4), raw.Length)
        Assert.Equal(New Byte() {&H1, &HF4}, raw.Skip(3216).Take(2).ToArray())

        Dim back As New ClassSEGY()
        back.Estrai(f)
        ' Only one of the 40 textual lines is compared, as a sample of the rest.
        Assert.Equal(seg.TextualFileHeader(5), back.TextualFileHeader(5))
        Assert.Equal(CShort(500), back.Header.SampleInterval)
        Assert.Equal(2, back.Tracce.Count)
        For t As Integer = 1 To 2
            Assert.Equal(t, back.Tracce(t - 1).TraceSequenceNumber)
            Assert.Equal(CShort(500), back.Tracce(t - 1).SampleInterval)
            Assert.Equal(seg.Tracce(t - 1).Samples, back.Tracce(t - 1).Samples)
        Next
    End Sub

    <Fact>
    Public Sub Segy_with_one_byte_samples_is_read_trace_by_trace_and_written_back()
        ' The file is 3600 header bytes plus two traces of 240 header bytes and three one-byte
        ' samples each, 3600 + 2 × 243 = 4086 bytes, all zero except the bytes set below.
        Dim raw(3600 + 2 * (240 + 3) - 1) As Byte
        raw(3225) = 8                                   'sample format code 8, one-byte integer
        For t As Integer = 0 To 1
            ' p is the first byte of trace t. The fields are big-endian, so small values fit in
            ' the last byte of each field and the bytes before it stay zero.
            Dim p As Integer = 3600 + t * 243
            raw(p + 3) = CByte(t + 1)                   'trace sequence number
            raw(p + 115) = 3                            'samples in this trace
            ' The samples of trace t are t + 5, 0 and &HFE. Trace 1 therefore reads back as {6, 0,
            ' -2}, with the last byte taken as a signed byte.
            raw(p + 240) = CByte(t + 5)
            raw(p + 242) = &HFE
        Next
        Dim f As String = TempFile("b.sgy")
        File.WriteAllBytes(f, raw)

        Dim seg As New ClassSEGY()
        seg.Estrai(f)
        Assert.Equal(2, seg.Tracce.Count)
        Assert.Equal(2, seg.Tracce(1).TraceSequenceNumber)
        Assert.Equal(New Single() {6, 0, -2}, seg.Tracce(1).Samples)
        seg.ToFile(f)
        ' Writing the file back over itself must reproduce every byte, including the one-byte
        ' format and the zero fields.
        Assert.Equal(raw, File.ReadAllBytes(f))
    End Sub

    <Fact>
    Public Sub Su_file_in_native_byte_order_is_read()
        Dim f As String = TempFile("a.su")
        Using w As New BinaryWriter(File.Create(f))
            For t As Integer = 1 To 3
                Dim header(239) As Byte
                ' BitConverter writes in this machine's byte order, which is the order ClassSU
                ' expects. Offsets 114 and 116 are the same trace-header fields as in the SEG-Y
                ' test.
                BitConverter.GetBytes(CShort(4)).CopyTo(header, 114)     'samples in this trace
                BitConverter.GetBytes(CShort(250)).CopyTo(header, 116)   'sample interval, microseconds
                w.Write(header)
                For s As Integer = 0 To 3
                    ' The samples of trace t are t × 10 + s, so the third trace holds 30 to 33.
                    w.Write(CSng(t * 10 + s))
                Next
            Next
        End Using

        ' The constructor reads the file itself; there is no separate Estrai call.
        Dim su As New ClassSU(f)
        Assert.Equal(3, su.Tracce.Count)
        Assert.Equal(CShort(250), su.Tracce(2).SampleInterval)
        Assert.Equal(New Single() {30, 31, 32, 33}, su.Tracce(2).Samples)
    End Sub

    ''' <summary>
    ''' Each line is written as ASCII bytes ending in CRLF.
    ''' </summary>
    Private Shared Sub WriteLines(w As BinaryWriter, ParamArray lines() As String)
        For Each l As String In lines
            w.Write(Encoding.ASCII.GetBytes(l & vbCrLf))
        Next
    End Sub

    <Fact>
    Public Sub Seg1_file_is_read_with_its_packed_samples()
        Dim f As String = TempFile("a.seg1")
        Using w As New BinaryWriter(File.Create(f))
            ' The fifteenth line, "2", is the channel count and matches the two blocks of seven
            ' channel lines written below.
            WriteLines(w, "0001", "JOB", "0315240930", "OP", "MC", "REC", "HT", "DF", "MODEL", "SW",
                       "O1", "O2", "O3", "O4", "2", "1 - 12", "5", "250", "0", "HP", "LP", "NOTCH", "SHOT", "OFF", "ARRAY")
            For c As Integer = 1 To 2
                WriteLines(w, "A", "B", "C", "D", "E", "F", "G")
            Next
            w.Write(New Byte() {3, 3})
            ' Per trace two groups of four Int16 and two exponent bytes; exponent nibbles of 1
            ' halve the doubled value, so each sample reads back as written.
            For c As Integer = 1 To 2
                For g As Integer = 0 To 1
                    For s As Integer = 0 To 3
                        ' Trace c holds c × 100 + g × 4 + s, so trace 2 carries 200 to 207 across
                        ' its two groups.
                        w.Write(CShort(c * 100 + g * 4 + s))
                    Next
                    w.Write(New Byte() {&H11, &H11})
                Next
            Next
        End Using

        Dim seg As New ClassSeg1()
        seg.Estrai(f)
        Assert.Equal(2, seg.Tracce.Count)
        Assert.Equal(0.25, FileStandard.Utility.ClassUtility.ValR(seg.Tracce(1).SAMPLE_INTERVAL))
        ' Of the eight values written for trace 2, the reader returns five samples, 200 to 204.
        Assert.Equal(New Double() {200, 201, 202, 203, 204}, seg.Tracce(1).Samples)
    End Sub

    <Fact>
    Public Sub DrmSara_file_is_read_with_its_channels()
        Dim f As String = TempFile("a.drm")
        Using w As New BinaryWriter(File.Create(f))
            ' sps=2000 gives a sample interval of 1/2000 = 0.0005 s, the value checked on the
            ' first trace.
            Dim text As String = "Tipo=MASW" & vbCrLf & "sps=2000" & vbCrLf & "Numero campioni=3" & vbCrLf &
                                 "Numero canali=2" & vbCrLf & "Canale=1" & vbCrLf & "Canale=2" & vbCrLf
            ' The text sits at the start of a fixed-size block, and the rest of the block stays
            ' zero.
            Dim header(&HC350 - 1) As Byte
            Encoding.ASCII.GetBytes(text).CopyTo(header, 0)
            w.Write(header)
            For i As Integer = 1 To 6
                ' The writer stores six Int32 values, 7 to 42, one channel after the other:
                ' channel 1 gets 7, 14 and 21, and channel 2 gets 28, 35 and 42.
                w.Write(i * 7)
            Next
        End Using

        Dim drm As New ClassDRMSara()
        drm.Estrai(f)
        Assert.Equal(2, drm.Tracce.Count)
        Assert.Equal(0.0005, FileStandard.Utility.ClassUtility.ValR(drm.Tracce(0).SAMPLE_INTERVAL), 9)
        Assert.Equal("2", drm.Tracce(1).CHANNEL_NUMBER)
        Assert.Equal(New Double() {28, 35, 42}, drm.Tracce(1).Samples)
    End Sub

    <Fact>
    Public Sub Files_with_a_wrong_header_are_refused()
        ' SEG-2 checks its two leading bytes and answers False.
        Dim f As String = TempFile("bad.sg2")
        ' These leading bytes are not the ones the reader accepts, so Estrai answers False and
        ' Tracce stays Nothing.
        File.WriteAllBytes(f, New Byte() {&H3A, &H55, 1, 0, 0, 0, 0, 0})
        Dim seg2 As New ClassSeg2()
        Assert.False(seg2.Estrai(f))
        Assert.Null(seg2.Tracce)

        ' SEG-1 and DRM Sara throw on a channel count or channel number out of range.
        Dim f1 As String = TempFile("bad.seg1")
        Using w As New BinaryWriter(File.Create(f1))
            ' The header stops at the channel-count line, which holds -1.
            WriteLines(w, "0001", "JOB", "0315240930", "OP", "MC", "REC", "HT", "DF", "MODEL", "SW",
                       "O1", "O2", "O3", "O4", "-1")
        End Using
        Assert.Throws(Of InvalidDataException)(Sub() Call New ClassSeg1().Estrai(f1))

        Dim f2 As String = TempFile("bad.drm")
        Dim header(&HC350 - 1) As Byte
        ' The file declares one channel but names channel 2, which lies outside the declared
        ' range.
        Encoding.ASCII.GetBytes("Numero canali=1" & vbCrLf & "Canale=2" & vbCrLf).CopyTo(header, 0)
        File.WriteAllBytes(f2, header)
        Assert.Throws(Of InvalidDataException)(Sub() Call New ClassDRMSara().Estrai(f2))
    End Sub
End Class
