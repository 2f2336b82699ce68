Imports System.IO
Imports FileStandard.SEG2
Imports Xunit

' ClassSeg2 writing a SEG-2 file as a new instance sets it up, and reading one whose trace
' pointer block is larger than 4 bytes a trace.
Public Class Seg2FileTests
    Private Shared Function Written(seg As ClassSeg2) As String
        seg.COMPANY = "Dormeto"
        seg.Tracce = New List(Of ClassTracciaSeg2)
        Dim tr As New ClassTracciaSeg2(seg.SizeOfStringTerminator, seg.StringTerminator, seg.SizeOfLineTerminator, seg.LineTerminator)
        tr.CHANNEL_NUMBER = "1"
        tr.SAMPLE_INTERVAL = "0.0005"
        tr.Samples = {1, -2.5, 1000.25, 0}
        seg.Tracce.Add(tr)
        Dim f As String = Path.Combine(Path.GetTempPath(), "VBTests_" & Guid.NewGuid().ToString("N") & ".sg2")
        Assert.True(seg.ToFile(f))
        Return f
    End Function

    <Fact>
    Public Sub New_ClassSeg2_is_written_with_its_terminators_and_read_back()
        Dim f As String = Written(New ClassSeg2())
        Dim back As New ClassSeg2()
        Assert.True(back.Estrai(f))
        Assert.Equal(New Byte() {&HA, 0}, back.StringTerminator)
        Assert.Equal(New Byte() {&HA, 0}, back.LineTerminator)
        Assert.Equal("Dormeto", back.COMPANY)
        Assert.Equal("1", back.Tracce(0).CHANNEL_NUMBER)
        Assert.Equal("0.0005", back.Tracce(0).SAMPLE_INTERVAL)
        Assert.Equal(New Double() {1, -2.5, 1000.25, 0}, back.Tracce(0).Samples)
    End Sub

    ' ClassInputDati.Clone (as a saved project) takes the ClassSeg2 and its traces through
    ' serialization; the traces keep New's LF terminators, as the header does, and their
    ' reserved bytes.
    <Fact>
    Public Sub A_ClassSeg2_copied_through_serialization_writes_a_file_that_Estrai_reads()
        Dim seg As New ClassSeg2()
        Dim f As String = Written(seg)
        seg.Tracce(0).Reserved(0) = 7
        Dim dati As New EasyMASW.ClassInputDati()
        dati.Seg2Info = seg
        Assert.True(CType(dati.Clone(), EasyMASW.ClassInputDati).Seg2Info.ToFile(f))
        Dim back As New ClassSeg2()
        Assert.True(back.Estrai(f))
        Assert.Equal(New Double() {1, -2.5, 1000.25, 0}, back.Tracce(0).Samples)
        Assert.Equal(CByte(7), back.Tracce(0).Reserved(0))
    End Sub

    <Fact>
    Public Sub Estrai_reads_the_strings_after_a_trace_pointer_block_of_TracePointerSize()
        Dim seg As New ClassSeg2()
        seg.StringTerminator = New Byte() {0, 0}
        Dim f As String = Written(seg)
        ' The one trace's pointer block grows from 4 to 8 bytes; the pointer moves on by 4.
        Dim raw() As Byte = File.ReadAllBytes(f)
        raw(4) = 8
        Dim p() As Byte = BitConverter.GetBytes(BitConverter.ToInt32(raw, 32) + 4)
        File.WriteAllBytes(f, raw.Take(32).Concat(p).Concat(New Byte(3) {}).Concat(raw.Skip(36)).ToArray())

        Dim back As New ClassSeg2()
        Assert.True(back.Estrai(f))
        Assert.Equal(CShort(8), back.TracePointerSize)
        Assert.Equal("Dormeto", back.COMPANY)
        Assert.Equal("1", back.Tracce(0).CHANNEL_NUMBER)
        Assert.Equal(New Double() {1, -2.5, 1000.25, 0}, back.Tracce(0).Samples)
    End Sub
End Class
