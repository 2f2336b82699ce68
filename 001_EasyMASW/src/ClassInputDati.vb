Imports FileStandard.Ambrogeo
Imports FileStandard.SEG2
Imports FileStandard.SEGY
Imports FileStandard.SU
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms

<Serializable()>
Public Class ClassInputDati
    Implements ICloneable

    Public Seg2Info As ClassSeg2
    Public SegyInfo As ClassSEGY
    Public SUInfo As ClassSU
    Public AmbrogeoInfo As ClassAmbrogeo
    Public DistanzaSorgenteGeofono As Single = 6 'In METRI (SOLO X TOMOGRAFIA 1D)
    Public InterdistanzaGeofoni As Single = 1    'In METRI
    ''' <summary>
    ''' Four rows of two values each, kept at -1 by ResetSelezione; the array is exposed as-is
    ''' through ContornoSelezione, so callers share this same instance.
    ''' </summary>
    Private _ContrornoSelezione(3, 1) As Double
    ''' <summary>
    ''' Holds the interval of whichever trace was added last, since every AddTraccia overwrites it;
    ''' ApplicaTaglio uses this single value for all traces.
    ''' </summary>
    Private _SampleInterval As Double

    Private _tracceInvertite As Boolean = False
    Public TracceElaborazione As New System.Collections.ArrayList
    Public ImageTracce() As Byte
    ''' <summary>
    ''' Shared by every instance, so constructing any ClassInputDati restarts trace numbering for
    ''' all of them, and IDs are unique only among traces added since then.
    ''' </summary>
    Shared ContatoreTracce As Integer
    ''' <summary>
    ''' Duration of the last added trace (sample count times interval); the MaxTime setter can only
    ''' shrink it once it is nonzero.
    ''' </summary>
    Public _MaxTime As Double

    Public Sub New()
        ContatoreTracce = 0
        ResetSelezione()
        _SampleInterval = 0.001
        _tracceInvertite = False
        _MaxTime = 0


    End Sub


    Public Sub ResetSelezione()
        ' Recreates the array when it is Nothing, for example after ContornoSelezione was set to
        ' Nothing, so the writes below cannot fail.
        If (_ContrornoSelezione Is Nothing) Then _ContrornoSelezione = New Double(3, 1) {}

        _ContrornoSelezione(0, 0) = -1
        _ContrornoSelezione(0, 1) = -1
        _ContrornoSelezione(1, 0) = -1
        _ContrornoSelezione(1, 1) = -1
        _ContrornoSelezione(2, 0) = -1
        _ContrornoSelezione(2, 1) = -1
        _ContrornoSelezione(3, 0) = -1
        _ContrornoSelezione(3, 1) = -1

    End Sub

    Public ReadOnly Property TracceInvertite() As Boolean
        Get
            Return _tracceInvertite
        End Get
    End Property

    Public Sub InvertiTracce()
        ' Toggles the flag and reverses the list together, so calling this twice restores both the
        ' order and TracceInvertite.
        _tracceInvertite = Not _tracceInvertite
        Dim NewCol As New System.Collections.ArrayList
        For i As Integer = TracceElaborazione.Count - 1 To 0 Step -1
            NewCol.Add(TracceElaborazione.Item(i))
        Next
        ' A new ArrayList replaces the old one, so references to the old list held elsewhere keep
        ' the previous order.
        TracceElaborazione = NewCol

    End Sub
    ''' <summary>
    ''' Copies an Ambrogeo trace into a new ClassTraccia with the next ID, scaling each sample by
    ''' the descaling factor; a factor of 0 is treated as 1 so samples are not zeroed.
    ''' </summary>
    Public Sub AddTraccia(ByVal Tr As ClassTracciaAmbrogeo)
        ContatoreTracce += 1
        Dim Traccia As New ClassTraccia
        Traccia.PosizioneX = 0
        Traccia.Dt = ClassPub.Valr(Tr.SAMPLE_INTERVAL)
        Traccia.ID = ContatoreTracce

        Dim DesFactor As Double = ClassPub.Valr(Tr.DESCALING_FACTOR)
        If DesFactor = 0 Then DesFactor = 1
        For i As Integer = 0 To Tr.Samples.Count - 1

            Traccia.Samples.Add(Tr.Samples(i) * DesFactor)
        Next
        TracceElaborazione.Add(Traccia)

        ' The file-wide interval and MaxTime follow this trace; for example 1024 samples at 0.0005
        ' give a MaxTime of 0.512, and the cut window starts as the full range 0 to MaxTime.
        _SampleInterval = ClassPub.Valr(Tr.SAMPLE_INTERVAL)
        _MaxTime = Traccia.Samples.Count * _SampleInterval
        Traccia.Ritaglio.MinTime = 0
        Traccia.Ritaglio.MaxTime = _MaxTime
    End Sub
    Public Sub AddTraccia(ByVal Tr As ClassTracciaSeg2)
        ContatoreTracce += 1
        Dim Traccia As New ClassTraccia
        Traccia.Seg2Info = Tr
        Traccia.ChannelNumber = ClassPub.Valr(Tr.CHANNEL_NUMBER)
        Traccia.PosizioneX = 0
        Traccia.Dt = ClassPub.Valr(Tr.SAMPLE_INTERVAL)
        ' A missing or non-positive interval falls back to Progetto.InputDati.SampleInterval and
        ' is written back into the header, so the later read of Tr.SAMPLE_INTERVAL picks up the
        ' fallback too.
        If (Traccia.Dt <= 0) Then
            Traccia.Dt = Progetto.InputDati.SampleInterval
            Tr.SAMPLE_INTERVAL = Traccia.Dt
        End If
        Traccia.ID = ContatoreTracce

        Dim DesFactor As Double = ClassPub.Valr(Tr.DESCALING_FACTOR)
        If DesFactor = 0 Then DesFactor = 1
        For i As Integer = 0 To Tr.Samples.Count - 1

            Traccia.Samples.Add(Tr.Samples(i) * DesFactor)
        Next
        TracceElaborazione.Add(Traccia)

        _SampleInterval = ClassPub.Valr(Tr.SAMPLE_INTERVAL)
        _MaxTime = Traccia.Samples.Count * _SampleInterval
        Traccia.Ritaglio.MinTime = 0
        Traccia.Ritaglio.MaxTime = _MaxTime
    End Sub
    ''' <summary>
    ''' SEG-Y intervals are in microseconds and are divided by 1,000,000 to seconds, e.g. 500
    ''' becomes 0.0005; unlike the other readers no descaling factor is applied.
    ''' </summary>
    Public Sub AddTraccia(ByVal Tr As ClassTracciaSEGY)
        ContatoreTracce += 1
        Dim Traccia As New ClassTraccia
        Traccia.SegyInfo = Tr
        Traccia.Dt = Tr.SampleInterval / 1000000
        Traccia.ID = ContatoreTracce

        For i As Integer = 0 To Tr.Samples.Count - 1
            Traccia.Samples.Add(Tr.Samples(i))
        Next
        TracceElaborazione.Add(Traccia)

        _SampleInterval = Traccia.Dt
        _MaxTime = Traccia.Samples.Count * _SampleInterval
        Traccia.Ritaglio.MinTime = 0
        Traccia.Ritaglio.MaxTime = _MaxTime
    End Sub

    Public Sub AddTraccia(ByVal Tr As ClassTracciaSU)
        ContatoreTracce += 1
        Dim Traccia As New ClassTraccia
        ' The SU header is stored in the SegyInfo field; the interval is converted from
        ' microseconds exactly as for SEG-Y.
        Traccia.SegyInfo = Tr
        Traccia.Dt = Tr.SampleInterval / 1000000
        Traccia.ID = ContatoreTracce
        For i As Integer = 0 To Tr.Samples.Count - 1
            Traccia.Samples.Add(Tr.Samples(i))
        Next
        TracceElaborazione.Add(Traccia)
        _SampleInterval = Traccia.Dt
        _MaxTime = Traccia.Samples.Count * _SampleInterval
        Traccia.Ritaglio.MinTime = 0
        Traccia.Ritaglio.MaxTime = _MaxTime
    End Sub
    ''' <summary>
    ''' Finds the trace by ID and swaps it with its neighbour: Sopra moves it toward index 0, Sotto
    ''' toward the end. Returns False when the ID is absent or the trace is already at that edge,
    ''' otherwise True.
    ''' </summary>
    Public Function SpostaTraccia(ByVal ID As Integer, ByVal Direzione As EnumDirezione) As Boolean

        'La procedura cerca la traccia e se possibile la sposta nella sopra o la sotto
        'a seconda della direzione indicata
        Dim NewCol As New System.Collections.ArrayList
        Dim iOriginale As Integer = -1
        For i As Integer = 0 To TracceElaborazione.Count - 1
            If TracceElaborazione.Item(i).ID = ID Then
                iOriginale = i
                Exit For
            End If
        Next
        If iOriginale = -1 Then
            Return False    'Traccia non trovata
        End If

        If (iOriginale = 0) And (Direzione = EnumDirezione.Sopra) Then
            Return False    'Traccia non spostabile in alto

        ElseIf (iOriginale = (TracceElaborazione.Count - 1)) And (Direzione = EnumDirezione.Sotto) Then
            Return False    'Traccia non spostabile in basso

        End If

        If (Direzione = ClassInputDati.EnumDirezione.Sopra) Then
            Dim TempTr As ClassTraccia = TracceElaborazione.Item(iOriginale)
            TracceElaborazione.Item(iOriginale) = TracceElaborazione.Item(iOriginale - 1)
            TracceElaborazione.Item(iOriginale - 1) = TempTr
        Else
            Dim TempTr As ClassTraccia = TracceElaborazione.Item(iOriginale)
            TracceElaborazione.Item(iOriginale) = TracceElaborazione.Item(iOriginale + 1)
            TracceElaborazione.Item(iOriginale + 1) = TempTr
        End If
        Return True 'Traccia spostata
    End Function

    ''' <summary>
    ''' Adds raw samples with a caller-supplied interval; the samples are added unchanged, with no
    ''' descaling, and this interval becomes the file-wide one before the trace is stored.
    ''' </summary>
    Public Sub AddTraccia(ByVal Tr As System.Collections.ArrayList, ByVal Dt As Double)
        _SampleInterval = Dt
        ContatoreTracce += 1
        Dim Traccia As New ClassTraccia
        Traccia.PosizioneX = 0
        Traccia.Dt = Dt
        Traccia.ID = ContatoreTracce
        Dim MyTime As Single = -Dt
        For i As Integer = 0 To Tr.Count - 1
            MyTime += Dt
            Traccia.Samples.Add(Tr.Item(i))
        Next
        TracceElaborazione.Add(Traccia)
        _MaxTime = Traccia.Samples.Count * _SampleInterval
        Traccia.Ritaglio.MinTime = 0
        Traccia.Ritaglio.MaxTime = _MaxTime
    End Sub

    ''' <summary>
    ''' Removes the first trace with a matching ID. Returns True even when nothing matched; only an
    ''' exception during the search or removal yields False.
    ''' </summary>
    Public Function EliminaTraccia(ByVal Tr As ClassTraccia) As Boolean
        Dim MyRet As Boolean = False
        Try
            Dim index As Integer = -1
            For i As Integer = 0 To TracceElaborazione.Count - 1
                If TracceElaborazione.Item(i).ID = Tr.ID Then
                    index = i
                    Exit For
                End If
            Next
            If index >= 0 Then TracceElaborazione.RemoveAt(index)

            MyRet = True
        Catch ex As Exception
        End Try
        Return MyRet
    End Function

    ''' <summary>
    ''' Applies a tapered fade outside each trace's cut window. Working outward from the window
    ''' edge, samples are multiplied by Log10(k), with k stepping down from 10 and stopping at 1,
    ''' whose Log10 is 0, so everything beyond the taper ends up zeroed.
    ''' </summary>
    Private Sub ApplicaTaglio()  'function for cutting tail of seismogram

        Dim n As Integer = 20
        For Each Tr As ClassTraccia In TracceElaborazione

            Dim point_s As Integer = -1 'detect first point of  cutting from starting of seismic data
            For i As Integer = 0 To Tr.Samples.Count - 1
                ' Time is index times the shared _SampleInterval; point_s is the last sample at or
                ' before MinTime. When MinTime is 0 this gives point_s = 0, and the head is left
                ' untouched.
                If i * _SampleInterval > Tr.Ritaglio.MinTime Then
                    point_s = i - 1
                    Exit For
                End If
            Next

            Dim k As Single = 10
            Dim step_2 As Single = k / n
            ' With fewer than 20 samples before the cut, the taper is squeezed to fit. Example: Dt
            ' 0.25 and MinTime 1.0 give point_s 4 and step 2.5, so samples 4..0 are scaled by
            ' Log10 of 10, 7.5, 5, 2.5 and 1, that is about 1, 0.875, 0.699, 0.398 and 0.
            If point_s < 20 Then step_2 = k / point_s

            If point_s > 0 Then

                For i As Integer = point_s To 0 Step -1
                    Tr.Samples.Item(i) *= Math.Log10(k)
                    k -= step_2
                    If k < 1 Then k = 1
                Next

            End If
            point_s = -1 'detect first point of  cutting from end of seismic data
            For i As Integer = 0 To Tr.Samples.Count - 1
                ' Here point_s is the first sample strictly after MaxTime; it stays -1 when no
                ' sample lies beyond it, and the tail is then skipped.
                If i * _SampleInterval > Tr.Ritaglio.MaxTime Then
                    point_s = i

                    Exit For
                End If
            Next

            Dim file_sample_number As Integer = Tr.Samples.Count
            k = 10
            step_2 = k / n
            ' With a full 20-sample step, k reaches 1 after 18 samples, so every sample from
            ' point_s+18 onward becomes 0.
            If (file_sample_number - point_s) < 20 Then step_2 = k / (file_sample_number - point_s)

            If (point_s > 0) And (point_s < file_sample_number) Then
                For i As Integer = point_s To file_sample_number - 1

                    Tr.Samples.Item(i) *= Math.Log10(k)
                    k -= step_2
                    If k < 1 Then k = 1
                Next
            End If
        Next
    End Sub
    Public Sub FiltraTaglia()
        ApplicaTaglio()
    End Sub



    ''' <summary>
    ''' Stores the image as BinaryFormatter bytes so it travels with the serialized object; Nothing
    ''' clears the stored bytes.
    ''' </summary>
    Public Sub setImageTracce(ByVal Img As System.Drawing.Image)
        If Img Is Nothing Then
            ImageTracce = Nothing
            Exit Sub
        End If
        Dim bf As New BinaryFormatter
        Dim ms As New MemoryStream
        bf.Serialize(ms, Img)
        ImageTracce = ms.ToArray
    End Sub

    ''' <summary>
    ''' Reverses setImageTracce by deserializing the stored bytes; returns Nothing when no image was
    ''' stored.
    ''' </summary>
    Public Function getImageTracce() As Image
        Dim Img As System.Drawing.Image
        If ImageTracce Is Nothing Then
            Img = Nothing
        Else
            Dim ms2 As New MemoryStream(ImageTracce)
            Dim bf2 As New BinaryFormatter
            Img = bf2.Deserialize(ms2)
        End If
        Return Img
    End Function
    Public Property ContornoSelezione() As Double(,)
        Get
            Return _ContrornoSelezione
        End Get

        Set(ByVal value As Double(,))
            _ContrornoSelezione = value

        End Set
    End Property

    'Sample interval del file
    Public Property SampleInterval() As Double
        Get
            Return _SampleInterval
        End Get

        Set(ByVal value As Double)
            _SampleInterval = value
        End Set
    End Property
    ''' <summary>
    ''' Once MaxTime is nonzero, the setter only accepts values that are less than or equal to it.
    ''' Larger values are ignored. Accepted values clamp every trace's cut window and truncate the
    ''' samples.
    ''' </summary>
    Public Property MaxTime() As Double
        Get
            Return _MaxTime
        End Get
        Set(ByVal value As Double)
            ' The first assignment, while MaxTime is still 0, just records the value and touches
            ' no traces.
            If _MaxTime = 0 Then
                _MaxTime = value
                Exit Property
            End If
            If value <= _MaxTime Then
                _MaxTime = value
                Dim MyPos As Integer = 0
                Dim MyTime As Double = _MaxTime
                For i As Integer = 0 To TracceElaborazione.Count - 1
                    Dim Vet() As Double = DirectCast(TracceElaborazione.Item(i), ClassTraccia).Tempo
                    For j As Integer = 0 To DirectCast(TracceElaborazione.Item(i).Samples, ArrayList).Count - 1
                        ' The truncation index comes only from the last trace's time axis.
                        ' Example: Dt 0.25 with 8 samples (times 0 to 1.75) and a new MaxTime of
                        ' 1.0 give MyPos 5, so samples 0..4 remain.
                        If Vet(j) > MyTime AndAlso i = TracceElaborazione.Count - 1 Then
                            MyPos = j
                            Exit For
                        End If
                    Next
                    If DirectCast(TracceElaborazione.Item(i), ClassTraccia).Ritaglio Is Nothing Then _
                        DirectCast(TracceElaborazione.Item(i), ClassTraccia).Ritaglio = New ClassRitaglioTraccia(0, 0)
                    If DirectCast(TracceElaborazione.Item(i), ClassTraccia).Ritaglio.MaxTime > _MaxTime Then _
                        DirectCast(TracceElaborazione.Item(i), ClassTraccia).Ritaglio.MaxTime = _MaxTime

                Next
                ' MyPos is still 0 when no sample lies beyond the new MaxTime, and in that case
                ' nothing is removed; otherwise every trace is cut at the same index.
                If MyPos Then
                    For i As Integer = 0 To TracceElaborazione.Count - 1
                        DirectCast(TracceElaborazione.Item(i), ClassTraccia).Samples.RemoveRange(MyPos, DirectCast(TracceElaborazione.Item(i), ClassTraccia).Samples.Count - MyPos)
                    Next
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Makes a deep copy by serializing to memory and back. If that throws, it retries through a
    ''' temporary file, which the Finally block deletes whether or not the retry succeeds.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Try
            Using memStream As New MemoryStream()
                Dim binaryFormatter As New BinaryFormatter(Nothing, New System.Runtime.Serialization.StreamingContext(System.Runtime.Serialization.StreamingContextStates.Clone))
                binaryFormatter.Serialize(memStream, Me)
                memStream.Seek(0, SeekOrigin.Begin)
                Return binaryFormatter.Deserialize(memStream)
            End Using
        Catch ex As Exception

            Dim ContenitoreFile As String = System.IO.Path.GetTempFileName

            Try
                Using myStream As New FileStream(ContenitoreFile, FileMode.Create)


                    Dim binaryFormatter As New BinaryFormatter(Nothing, New System.Runtime.Serialization.StreamingContext(System.Runtime.Serialization.StreamingContextStates.Clone))
                    binaryFormatter.Serialize(myStream, Me)

                    myStream.Seek(0, SeekOrigin.Begin)
                    Return binaryFormatter.Deserialize(myStream)
                End Using
            Finally
                Try
                    System.IO.File.Delete(ContenitoreFile)
                Catch exDel As Exception
                End Try
            End Try
        End Try

    End Function
    ''' <summary>
    ''' Two instances are equal only when they are of the same type and their BinaryFormatter
    ''' serializations match byte for byte; any serialization exception gives False.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean

        If obj Is Nothing OrElse Not Me.GetType().Equals(obj.GetType()) Then

            Return False

        End If

        Dim im As ClassInputDati = DirectCast(obj, ClassInputDati)
        Dim binaryFormatter As New BinaryFormatter
        Try

            Dim ms1 As New MemoryStream
            Dim ms2 As New MemoryStream
            binaryFormatter.Serialize(ms1, Me)
            binaryFormatter.Serialize(ms2, im)

            Dim buffer1 As Byte() = ms1.ToArray()
            Dim buffer2 As Byte() = ms2.ToArray()

            Dim MyRet As Boolean = True
            ' Differing buffer lengths mean unequal, which avoids indexing past the shorter buffer
            ' in the loop.
            If UBound(buffer1) <> UBound(buffer2) Then Return False
            For i As Integer = 0 To UBound(buffer1)
                If buffer1(i) <> buffer2(i) Then
                    MyRet = False
                    Exit For
                End If
            Next
            Return MyRet
        Catch ex As Exception
            Return False
        End Try
    End Function


    Public Enum EnumInsert
        ETesta = 0
        EInter
        ECoda
        ESommaTracce
    End Enum
    Public Enum EnumDirezione
        Sopra
        Sotto
    End Enum


    ''' <summary>
    ''' One trace: samples plus an interval in seconds, the originating file header, a selection
    ''' flag and a cut window.
    ''' </summary>
    <Serializable()>
    Public Class ClassTraccia
        Public ID, ChannelNumber As Integer
        Public PosizioneX As Single
        Public Dt As Single
        Public Samples As New ArrayList
        Private Time As ArrayList
        Public Seg2Info As ClassTracciaSeg2
        Public SegyInfo As ClassTracciaSEGY
        Public SUInfo As ClassTracciaSU
        Public Selected As Boolean = True
        Public Ritaglio As New ClassRitaglioTraccia(0, 0)
        ''' <summary>
        ''' Copies the sample list element by element and creates a new cut window, but the header
        ''' objects are shared with the original. Selected is not copied, so the clone starts with
        ''' True.
        ''' </summary>
        Public Function Clone() As ClassTraccia

            Dim T As New ClassTraccia()
            T.ID = ID
            T.ChannelNumber = ChannelNumber
            T.PosizioneX = PosizioneX
            T.Dt = Dt
            T.Seg2Info = Seg2Info
            T.SegyInfo = SegyInfo
            T.SUInfo = SUInfo
            T.Ritaglio = New ClassRitaglioTraccia(Ritaglio.MinTime, Ritaglio.MaxTime)
            For i As Integer = 0 To Samples.Count - 1
                T.Samples.Add(Samples.Item(i))
            Next
            Return T
        End Function
        ''' <summary>
        ''' Rebuilt on every read as index times Dt, e.g. Dt 0.25 with 4 samples gives 0, 0.25, 0.5,
        ''' 0.75; an empty trace yields an empty array.
        ''' </summary>
        Public ReadOnly Property Tempo As Double()
            Get
                Dim MyRet(Samples.Count - 1) As Double
                For i As Integer = 0 To Samples.Count - 1
                    MyRet(i) = i * Dt
                Next
                Return MyRet
            End Get
        End Property

    End Class
    ''' <summary>
    ''' Time window, in the same units as Dt, kept for each trace. ApplicaTaglio fades the samples
    ''' that lie outside it, and the MaxTime setter caps its upper bound.
    ''' </summary>
    <Serializable()>
    Public Class ClassRitaglioTraccia
        Private _minT As Double
        Private _maxT As Double
        Public Sub New(minT As Double, maxT As Double)
            _minT = minT
            _maxT = maxT
        End Sub
        Public Property MinTime As Double
            Get
                Return _minT
            End Get
            Set(ByVal value As Double)
                _minT = value
            End Set
        End Property
        Public Property MaxTime As Double
            Get
                Return _maxT
            End Get
            Set(ByVal value As Double)
                _maxT = value
            End Set
        End Property

    End Class


End Class
