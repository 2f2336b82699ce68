Imports System.IO
Imports System.IO.Compression
Imports System.Text

''' <summary>
''' Contenitore ZIP del progetto .mswx = project.json + parti binarie.
''' Le parti sono copiate verbatim, byte per byte, senza ri-serializzazione.
''' </summary>
Friend Module MswxPackage
    ''' <summary>
    ''' Matched case-insensitively on read, so a "Project.json" entry also counts as the project
    ''' document.
    ''' </summary>
    Private Const JsonEntry As String = "project.json"

    ''' <summary>Scrive project.json + ogni parte binaria nello zip. <para />
    ''' Streaming: nessun buffer dell'intero archivio in memoria.</summary>
    Friend Sub Write(path As String, json As String, parts As Dictionary(Of String, Byte()))
        ' FileMode.Create truncates an existing file. If writing fails partway, the file on disk
        ' is left incomplete.
        Using fs As New FileStream(path, FileMode.Create, FileAccess.Write)
            Using zip As New ZipArchive(fs, ZipArchiveMode.Create)
                ' The JSON entry is always written first. Dictionary keys become entry names
                ' exactly as given.
                WriteEntry(zip, JsonEntry, Encoding.UTF8.GetBytes(json))
                If parts IsNot Nothing Then
                    For Each kv In parts
                        ' Parts with a Nothing value are skipped rather than written as empty
                        ' entries.
                        If kv.Value IsNot Nothing Then WriteEntry(zip, kv.Key, kv.Value)
                    Next
                End If
            End Using
        End Using
    End Sub

    Private Sub WriteEntry(zip As ZipArchive, name As String, data As Byte())
        Using es As Stream = zip.CreateEntry(name, CompressionLevel.Optimal).Open()
            es.Write(data, 0, data.Length)
        End Using
    End Sub

    ''' <summary>Legge il contenitore: project.json + parti binarie verbatim.</summary>
    Friend Function Read(path As String) As MswxArchive
        ' Each entry is read fully into memory. If several entries resolve to project.json, the
        ' last one read wins.
        Dim arc As New MswxArchive
        Using fs As New FileStream(path, FileMode.Open, FileAccess.Read)
            Using zip As New ZipArchive(fs, ZipArchiveMode.Read)
                For Each e In zip.Entries
                    Dim data As Byte() = ReadAll(e)
                    If String.Equals(e.FullName, JsonEntry, StringComparison.OrdinalIgnoreCase) Then
                        arc.Json = Encoding.UTF8.GetString(data)
                    Else
                        arc.Parts(e.FullName) = data
                    End If
                Next
            End Using
        End Using
        Return arc
    End Function

    Private Function ReadAll(entry As ZipArchiveEntry) As Byte()
        Using es As Stream = entry.Open(), ms As New MemoryStream()
            es.CopyTo(ms)
            Return ms.ToArray()
        End Using
    End Function
End Module

''' <summary>Costruttore delle parti binarie in memoria.</summary>
Friend Class BinPartWriter
    Private ReadOnly ms As New MemoryStream()
    Private ReadOnly bw As New BinaryWriter(ms)

    ''' <summary>Aggiunge una sequenza di double e
    ''' ne restituisce l'offset di partenza (in byte) nella parte.</summary>
    Public Function WriteDoubles(values As IEnumerable(Of Double)) As Long
        ' Flushing first makes ms.Length include every double already written. Each double takes 8
        ' bytes, so after 3 doubles the next call returns 24.
        bw.Flush()
        Dim offset As Long = ms.Length
        For Each v In values : bw.Write(v) : Next
        bw.Flush()
        Return offset
    End Function

    Public ReadOnly Property Length As Long
        Get
            ' Flush so the length counts any writes still held by the writer.
            bw.Flush()
            Return ms.Length
        End Get
    End Property

    Public Function ToArray() As Byte()
        bw.Flush()
        Return ms.ToArray()
    End Function
End Class

''' <summary>Lettore delle parti binarie per l'apertura. Specchio di BinPartWriter.</summary>
Friend Class BinPartReader
    Private ReadOnly data As Byte()

    Public Sub New(d As Byte())
        data = d
    End Sub

    ''' <summary>Legge 'count' double a partire da 'offset' (in byte).</summary>
    Public Function ReadDoubles(offset As Long, count As Integer) As Double()
        ' An empty count or no data yields an empty array, not Nothing.
        If count <= 0 OrElse data Is Nothing Then Return New Double(-1) {}
        Dim v(count - 1) As Double
        For k = 0 To count - 1
            ' Offsets are in bytes and each value takes 8, mirroring WriteDoubles. The value at
            ' offset 24 with k=2 starts at byte 40.
            v(k) = BitConverter.ToDouble(data, CInt(offset) + k * 8)
        Next
        Return v
    End Function
End Class
