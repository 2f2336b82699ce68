' Holds one seismic trace: a fixed header of Integer and Short fields followed by a Samples array.
' The public constructor builds the ClassUtility helper U and calls Estrai. Estrai fills every
' header field from a BinaryReader in a fixed order, sizes Samples from NumberOfSamplesInThisTrace
' and decodes each sample by the format code it keeps. ToFile writes the same fields back in the
' same order and widths, and encodes the samples with that stored code, so reading and writing
' only mirror each other while both field lists match. XToArray and YToArray turn the trace into a
' time axis and amplitude values as Double arrays.
Imports System.IO

Namespace SEGY
    <Serializable>
    Public Class ClassTracciaSEGY

        ''' <summary>
        ''' Amplitudes of the trace, always held as Single whatever the on-disk format. Estrai
        ''' replaces the array on each call, and ToFile reads the first NumberOfSamplesInThisTrace
        ''' items.
        ''' </summary>
        Public Samples() As Single
        Public TraceSequenceNumber As Integer
        Public TraceSequenceNumberWithinSEGYFile As Integer
        Public OriginalFieldRecordNumber As Integer
        Public TraceNumberWithinTheOriginalFieldRecord As Integer
        Public EnergySourcePointNumber As Integer
        Public EnsembleNumber As Integer
        Public TraceNumberWithinTheEnsemble As Integer
        Public TraceIdentificationCode As Short
        Public NumberOfVerticallySummedTraces As Short
        Public NumberOfHorizontallyStackedTraces As Short
        Public Data As Short
        Public DistanceFromCenterOfTheSource As Integer
        Public ReceiverGroupElevation As Integer
        Public SurfaceElevation As Integer
        Public SourceDepth As Integer
        Public DatumElevationAtReceiverGroup As Integer
        Public DatumElevationAtSource As Integer
        Public WaterDepthAtSource As Integer
        Public WaterDepthAtGroup As Integer
        Public ScalarToBeAppliedToAllElevations As Short
        Public ScalarToBeAppliedToAllCoordinates As Short
        Public SourceCoordinateX As Integer
        Public SourceCoordinateY As Integer
        Public GroupCoordinateX As Integer
        Public GroupCoordinateY As Integer
        Public CoordinateUnits As Short
        Public WeatheringVelocity As Short
        Public SubweatheringVelocity As Short
        Public UpholeTimeAtSource As Short
        Public UpholeTimeAtGroup As Short
        Public SourceStaticCorrection As Short
        Public GroupStaticCorrection As Short
        Public TotalStaticApplied As Short
        Public LagTimeA As Short
        Public LagTimeB As Short
        Public DelayRecordingTime As Short
        Public MuteTimeStart As Short
        Public MuteTimeEnd As Short
        ''' <summary>
        ''' Sample count for this trace. Estrai uses it to size Samples, and ToFile uses it as the
        ''' loop bound. As a Short it cannot exceed 32767.
        ''' </summary>
        Public NumberOfSamplesInThisTrace As Short
        ''' <summary>
        ''' Read by XToArray as a step in microseconds, since the microsecondi unit applies a factor
        ''' of 1 to it.
        ''' </summary>
        Public SampleInterval As Short
        Public GainType As Short
        Public InstrumentGainConstantDB As Short
        Public InstrumentEarlyOrInitialGainDB As Short
        Public Correlated As Short
        Public SweepFrequencyAtStart As Short
        Public SweepFrequencyAtEnd As Short
        Public SweepLength As Short
        Public SweepType As Short
        Public SweepTraceTaperLengthAtStart As Short
        Public SweepTraceTaperLengthAtEnd As Short
        Public TaperType As Short
        Public AliasFilterFrequency As Short
        Public AliasFilterSlope As Short
        Public NotchFilterFrequency As Short
        Public NotchFilterSlope As Short
        Public LowCutFrequency As Short
        Public HighCutFrequency As Short
        Public LowCutSlope As Short
        Public HighCutSlope As Short
        Public Year As Short
        Public Day As Short
        Public Hour As Short
        Public Minute As Short
        Public Second As Short
        Public TimeVasis As Short
        Public TraceWeightingFactor As Short
        Public GeophoneGroupNumberOfRollSwitchPositionOne As Short
        Public GeophoneGroupNumberOfTraceNumberOneWithinOriginal As Short
        Public GeophoneGroupNumberOfLastTraceWithinOriginal As Short
        Public GapSize As Short
        Public OverTravel As Short
        Public XCoordinateOfEnsemble As Integer
        Public YCoordinateOfEnsemble As Integer
        Public InLinePoststackData3D As Integer
        Public CrossLinePoststackData3D As Integer
        Public ShotpointNumber As Integer
        Public ScalarToBeAppliedToTheShotpointNumber As Short
        Public TraceValueMeasurementUnit As Short
        Public TransductionConstant1 As Integer
        Public TransductionConstant2 As Short
        Public TransductionUnits As Short
        Public Device_TraceIdentifier As Short
        Public ScalarToBeAppliedToTimesSpecified As Short
        Public SourceType_Orientation As Short
        Public SourceEnergyDirection1 As Integer
        Public SourceEnergyDirection2 As Short
        Public SourceMeasurement1 As Integer
        Public SourceMeasurement2 As Short
        Public SourceMeasurementUnit As Short
        ''' <summary>
        ''' Declared with upper bound 7, so it starts as 8 bytes. Estrai replaces it with whatever
        ''' ReadBytes returns, and ToFile writes the array exactly as it stands, so a short read
        ''' also gives a short write.
        ''' </summary>
        Public Unassigned1(7) As Byte
        ''' <summary>
        ''' Every multi-byte read and write goes through this helper. The public constructor creates
        ''' it with True and ClassTracciaSU creates it with False, so that flag governs how all
        ''' header and sample values are decoded and encoded.
        ''' </summary>
        Protected U As Utility.ClassUtility
        ''' <summary>
        ''' U must exist before Estrai runs, because every field read goes through it.
        ''' </summary>
        Public Sub New(ByVal reader As BinaryReader, ByVal DataSampleFormatCode As Integer)
            U = New Utility.ClassUtility(True)
            Estrai(reader, DataSampleFormatCode)
        End Sub

        ''' <summary>
        ''' Creates the object without reading anything, so a subclass can set U itself before
        ''' calling Estrai, as ClassTracciaSU does.
        ''' </summary>
        Protected Sub New()

        End Sub

        ''' <summary>
        ''' Consumes the trace header and then the sample block from the reader's current position,
        ''' leaving the reader just past this trace when all reads succeed. Field order and widths
        ''' must match ToFile exactly, or a round trip shifts every later field.
        ''' </summary>
        Public Sub Estrai(ByVal reader As BinaryReader, ByVal DataSampleFormatCode As Integer)

            ' Any failing read, such as one past the end of the stream, is skipped and the next
            ' statement runs. The field keeps its earlier value (0 on a new object), so a
            ' truncated trace yields zeros rather than an exception.
            On Error Resume Next

            ' Kept on the instance because ToFile takes no format argument and uses this value to
            ' choose how each sample is encoded.
            Me.DataSampleFormatCode = DataSampleFormatCode
            'Reading from file:

            Me.TraceSequenceNumber = U.Read4Bytes(reader)
            Me.TraceSequenceNumberWithinSEGYFile = U.Read4Bytes(reader)
            Me.OriginalFieldRecordNumber = U.Read4Bytes(reader)
            Me.TraceNumberWithinTheOriginalFieldRecord = U.Read4Bytes(reader)
            Me.EnergySourcePointNumber = U.Read4Bytes(reader)
            Me.EnsembleNumber = U.Read4Bytes(reader)
            Me.TraceNumberWithinTheEnsemble = U.Read4Bytes(reader)
            Me.TraceIdentificationCode = U.Read2Bytes(reader)
            Me.NumberOfVerticallySummedTraces = U.Read2Bytes(reader)
            Me.NumberOfHorizontallyStackedTraces = U.Read2Bytes(reader)
            Me.Data = U.Read2Bytes(reader)
            Me.DistanceFromCenterOfTheSource = U.Read4Bytes(reader)
            Me.ReceiverGroupElevation = U.Read4Bytes(reader)
            Me.SurfaceElevation = U.Read4Bytes(reader)
            Me.SourceDepth = U.Read4Bytes(reader)
            Me.DatumElevationAtReceiverGroup = U.Read4Bytes(reader)
            Me.DatumElevationAtSource = U.Read4Bytes(reader)
            Me.WaterDepthAtSource = U.Read4Bytes(reader)
            Me.WaterDepthAtGroup = U.Read4Bytes(reader)
            Me.ScalarToBeAppliedToAllElevations = U.Read2Bytes(reader)
            Me.ScalarToBeAppliedToAllCoordinates = U.Read2Bytes(reader)
            Me.SourceCoordinateX = U.Read4Bytes(reader)
            Me.SourceCoordinateY = U.Read4Bytes(reader)
            Me.GroupCoordinateX = U.Read4Bytes(reader)
            Me.GroupCoordinateY = U.Read4Bytes(reader)
            Me.CoordinateUnits = U.Read2Bytes(reader)
            Me.WeatheringVelocity = U.Read2Bytes(reader)
            Me.SubweatheringVelocity = U.Read2Bytes(reader)
            Me.UpholeTimeAtSource = U.Read2Bytes(reader)
            Me.UpholeTimeAtGroup = U.Read2Bytes(reader)
            Me.SourceStaticCorrection = U.Read2Bytes(reader)
            Me.GroupStaticCorrection = U.Read2Bytes(reader)
            Me.TotalStaticApplied = U.Read2Bytes(reader)
            Me.LagTimeA = U.Read2Bytes(reader)
            Me.LagTimeB = U.Read2Bytes(reader)
            Me.DelayRecordingTime = U.Read2Bytes(reader)
            Me.MuteTimeStart = U.Read2Bytes(reader)
            Me.MuteTimeEnd = U.Read2Bytes(reader)
            Me.NumberOfSamplesInThisTrace = U.Read2Bytes(reader)
            Me.SampleInterval = U.Read2Bytes(reader)
            Me.GainType = U.Read2Bytes(reader)
            Me.InstrumentGainConstantDB = U.Read2Bytes(reader)
            Me.InstrumentEarlyOrInitialGainDB = U.Read2Bytes(reader)
            Me.Correlated = U.Read2Bytes(reader)
            Me.SweepFrequencyAtStart = U.Read2Bytes(reader)
            Me.SweepFrequencyAtEnd = U.Read2Bytes(reader)
            Me.SweepLength = U.Read2Bytes(reader)
            Me.SweepType = U.Read2Bytes(reader)
            Me.SweepTraceTaperLengthAtStart = U.Read2Bytes(reader)
            Me.SweepTraceTaperLengthAtEnd = U.Read2Bytes(reader)
            Me.TaperType = U.Read2Bytes(reader)
            Me.AliasFilterFrequency = U.Read2Bytes(reader)
            Me.AliasFilterSlope = U.Read2Bytes(reader)
            Me.NotchFilterFrequency = U.Read2Bytes(reader)
            Me.NotchFilterSlope = U.Read2Bytes(reader)
            Me.LowCutFrequency = U.Read2Bytes(reader)
            Me.HighCutFrequency = U.Read2Bytes(reader)
            Me.LowCutSlope = U.Read2Bytes(reader)
            Me.HighCutSlope = U.Read2Bytes(reader)
            Me.Year = U.Read2Bytes(reader)
            Me.Day = U.Read2Bytes(reader)
            Me.Hour = U.Read2Bytes(reader)
            Me.Minute = U.Read2Bytes(reader)
            Me.Second = U.Read2Bytes(reader)
            Me.TimeVasis = U.Read2Bytes(reader)
            Me.TraceWeightingFactor = U.Read2Bytes(reader)
            Me.GeophoneGroupNumberOfRollSwitchPositionOne = U.Read2Bytes(reader)

            Me.GeophoneGroupNumberOfTraceNumberOneWithinOriginal = U.Read2Bytes(reader)
            Me.GeophoneGroupNumberOfLastTraceWithinOriginal = U.Read2Bytes(reader)
            Me.GapSize = U.Read2Bytes(reader)
            Me.OverTravel = U.Read2Bytes(reader)
            Me.XCoordinateOfEnsemble = U.Read4Bytes(reader)
            Me.YCoordinateOfEnsemble = U.Read4Bytes(reader)
            Me.InLinePoststackData3D = U.Read4Bytes(reader)
            Me.CrossLinePoststackData3D = U.Read4Bytes(reader)
            Me.ShotpointNumber = U.Read4Bytes(reader)
            Me.ScalarToBeAppliedToTheShotpointNumber = U.Read2Bytes(reader)
            Me.TraceValueMeasurementUnit = U.Read2Bytes(reader)
            Me.TransductionConstant1 = U.Read4Bytes(reader)
            Me.TransductionConstant2 = U.Read2Bytes(reader)
            Me.TransductionUnits = U.Read2Bytes(reader)
            Me.Device_TraceIdentifier = U.Read2Bytes(reader)
            Me.ScalarToBeAppliedToTimesSpecified = U.Read2Bytes(reader)
            Me.SourceType_Orientation = U.Read2Bytes(reader)
            Me.SourceEnergyDirection1 = U.Read4Bytes(reader)

            Me.SourceEnergyDirection2 = U.Read2Bytes(reader)
            Me.SourceMeasurement1 = U.Read4Bytes(reader)
            Me.SourceMeasurement2 = U.Read2Bytes(reader)
            Me.SourceMeasurementUnit = U.Read2Bytes(reader)
            ' ReadBytes returns fewer than 8 bytes if the stream ends first, rather than failing.
            Me.Unassigned1 = reader.ReadBytes(Me.Unassigned1.Length)
            ' A count of 0 gives Samples(-1), an empty array. A negative count makes ReDim fail,
            ' and under Resume Next that failure is skipped, so Samples keeps its previous value
            ' (Nothing on a new object).
            ReDim Me.Samples(Me.NumberOfSamplesInThisTrace - 1)

            ' The loop runs once per sample, reading the count from the header just decoded. With
            ' a count of 0 or less it does not run at all.
            For i As Integer = 0 To Me.NumberOfSamplesInThisTrace - 1
                ' Codes 1 and 5 read as Single, 2 and 4 as Int32, 3 as Int16 and 8 as a one-byte
                ' integer, all stored as Single. An Int32 above 2^24 loses its low digits here:
                ' 16777217 is stored as 16777216. Any other code reads no bytes, so every sample
                ' stays 0 and the reader is left at the start of the sample block.
                Select Case Me.DataSampleFormatCode
                    Case 1
                        Me.Samples(i) = U.ReadSingle(reader)
                    Case 2
                        Me.Samples(i) = U.ReadInt32(reader)
                    Case 3
                        Me.Samples(i) = U.ReadInt16(reader)
                    Case 4
                        Me.Samples(i) = U.ReadInt32(reader) 'non in segy standard, da laboratorio..
                    Case 5
                        Me.Samples(i) = U.ReadSingle(reader)
                    Case 8
                        Me.Samples(i) = reader.ReadSByte
                End Select
            Next

        End Sub
        ''' <summary>
        ''' Declared with Dim at class level, so it is private. It is set only by Estrai.
        ''' </summary>
        Dim DataSampleFormatCode As Integer
        Private SingleValue As Single
        Private int32value As Int32
        Private int16value As Int16
        ''' <summary>
        ''' Writes the header with WriteInt32 for each Integer field and WriteInt16 for each Short
        ''' field, in the same order Estrai reads them, then writes the samples in the format
        ''' recorded at read time. Samples must hold at least NumberOfSamplesInThisTrace items or
        ''' indexing throws, because no error handler is active here. If the stored code is not 1,
        ''' 2, 3, 4, 5 or 8, no sample bytes are written and the output trace is header only.
        ''' </summary>
        Public Sub ToFile(ByRef wr As BinaryWriter)

            U.WriteInt32(Me.TraceSequenceNumber, wr)
            U.WriteInt32(Me.TraceSequenceNumberWithinSEGYFile, wr)
            U.WriteInt32(Me.OriginalFieldRecordNumber, wr)
            U.WriteInt32(Me.TraceNumberWithinTheOriginalFieldRecord, wr)
            U.WriteInt32(Me.EnergySourcePointNumber, wr)
            U.WriteInt32(Me.EnsembleNumber, wr)
            U.WriteInt32(Me.TraceNumberWithinTheEnsemble, wr)
            U.WriteInt16(Me.TraceIdentificationCode, wr)
            U.WriteInt16(Me.NumberOfVerticallySummedTraces, wr)
            U.WriteInt16(Me.NumberOfHorizontallyStackedTraces, wr)
            U.WriteInt16(Me.Data, wr)
            U.WriteInt32(Me.DistanceFromCenterOfTheSource, wr)
            U.WriteInt32(Me.ReceiverGroupElevation, wr)
            U.WriteInt32(Me.SurfaceElevation, wr)
            U.WriteInt32(Me.SourceDepth, wr)
            U.WriteInt32(Me.DatumElevationAtReceiverGroup, wr)
            U.WriteInt32(Me.DatumElevationAtSource, wr)
            U.WriteInt32(Me.WaterDepthAtSource, wr)
            U.WriteInt32(Me.WaterDepthAtGroup, wr)
            U.WriteInt16(Me.ScalarToBeAppliedToAllElevations, wr)
            U.WriteInt16(Me.ScalarToBeAppliedToAllCoordinates, wr)
            U.WriteInt32(Me.SourceCoordinateX, wr)
            U.WriteInt32(Me.SourceCoordinateY, wr)
            U.WriteInt32(Me.GroupCoordinateX, wr)
            U.WriteInt32(Me.GroupCoordinateY, wr)
            U.WriteInt16(Me.CoordinateUnits, wr)
            U.WriteInt16(Me.WeatheringVelocity, wr)
            U.WriteInt16(Me.SubweatheringVelocity, wr)
            U.WriteInt16(Me.UpholeTimeAtSource, wr)
            U.WriteInt16(Me.UpholeTimeAtGroup, wr)
            U.WriteInt16(Me.SourceStaticCorrection, wr)
            U.WriteInt16(Me.GroupStaticCorrection, wr)
            U.WriteInt16(Me.TotalStaticApplied, wr)
            U.WriteInt16(Me.LagTimeA, wr)
            U.WriteInt16(Me.LagTimeB, wr)
            U.WriteInt16(Me.DelayRecordingTime, wr)
            U.WriteInt16(Me.MuteTimeStart, wr)
            U.WriteInt16(Me.MuteTimeEnd, wr)
            U.WriteInt16(Me.NumberOfSamplesInThisTrace, wr)
            U.WriteInt16(Me.SampleInterval, wr)
            U.WriteInt16(Me.GainType, wr)
            U.WriteInt16(Me.InstrumentGainConstantDB, wr)
            U.WriteInt16(Me.InstrumentEarlyOrInitialGainDB, wr)
            U.WriteInt16(Me.Correlated, wr)
            U.WriteInt16(Me.SweepFrequencyAtStart, wr)
            U.WriteInt16(Me.SweepFrequencyAtEnd, wr)
            U.WriteInt16(Me.SweepLength, wr)
            U.WriteInt16(Me.SweepType, wr)
            U.WriteInt16(Me.SweepTraceTaperLengthAtStart, wr)
            U.WriteInt16(Me.SweepTraceTaperLengthAtEnd, wr)
            U.WriteInt16(Me.TaperType, wr)
            U.WriteInt16(Me.AliasFilterFrequency, wr)
            U.WriteInt16(Me.AliasFilterSlope, wr)
            U.WriteInt16(Me.NotchFilterFrequency, wr)
            U.WriteInt16(Me.NotchFilterSlope, wr)
            U.WriteInt16(Me.LowCutFrequency, wr)
            U.WriteInt16(Me.HighCutFrequency, wr)
            U.WriteInt16(Me.LowCutSlope, wr)
            U.WriteInt16(Me.HighCutSlope, wr)

            U.WriteInt16(Me.Year, wr)
            U.WriteInt16(Me.Day, wr)
            U.WriteInt16(Me.Hour, wr)
            U.WriteInt16(Me.Minute, wr)
            U.WriteInt16(Me.Second, wr)
            U.WriteInt16(Me.TimeVasis, wr)
            U.WriteInt16(Me.TraceWeightingFactor, wr)
            U.WriteInt16(Me.GeophoneGroupNumberOfRollSwitchPositionOne, wr)

            U.WriteInt16(Me.GeophoneGroupNumberOfTraceNumberOneWithinOriginal, wr)
            U.WriteInt16(Me.GeophoneGroupNumberOfLastTraceWithinOriginal, wr)
            U.WriteInt16(Me.GapSize, wr)
            U.WriteInt16(Me.OverTravel, wr)
            U.WriteInt32(Me.XCoordinateOfEnsemble, wr)
            U.WriteInt32(Me.YCoordinateOfEnsemble, wr)
            U.WriteInt32(Me.InLinePoststackData3D, wr)
            U.WriteInt32(Me.CrossLinePoststackData3D, wr)
            U.WriteInt32(Me.ShotpointNumber, wr)
            U.WriteInt16(Me.ScalarToBeAppliedToTheShotpointNumber, wr)
            U.WriteInt16(Me.TraceValueMeasurementUnit, wr)
            U.WriteInt32(Me.TransductionConstant1, wr)
            U.WriteInt16(Me.TransductionConstant2, wr)
            U.WriteInt16(Me.TransductionUnits, wr)
            U.WriteInt16(Me.Device_TraceIdentifier, wr)
            U.WriteInt16(ScalarToBeAppliedToTimesSpecified, wr)
            U.WriteInt16(Me.SourceType_Orientation, wr)
            U.WriteInt32(Me.SourceEnergyDirection1, wr)
            U.WriteInt16(Me.SourceEnergyDirection2, wr)
            U.WriteInt32(Me.SourceMeasurement1, wr)
            U.WriteInt16(Me.SourceMeasurement2, wr)
            U.WriteInt16(Me.SourceMeasurementUnit, wr)

            ' This call writes the current length of the array, which is 8 bytes unless Estrai
            ' read fewer.
            wr.Write(Me.Unassigned1)


            ' The trace can be changed before writing. NumberOfSamplesInThisTrace, not
            ' Samples.Length, decides how many samples are emitted, so both must be updated
            ' together.
            For i As Integer = 0 To Me.NumberOfSamplesInThisTrace - 1
                Select Case DataSampleFormatCode
                    Case 1
                        U.WriteSingle(Me.Samples(i), wr)
                    Case 2
                        ' For codes 2 and 4 the Single sample is handed to WriteInt32, so any
                        ' fractional part of an edited sample does not survive as written.
                        U.WriteInt32(Me.Samples(i), wr)

                    Case 3
                        U.WriteInt16(Me.Samples(i), wr)
                    Case 4
                        U.WriteInt32(Me.Samples(i), wr)
                    Case 5
                        U.WriteSingle(Me.Samples(i), wr)
                    Case 8
                        ' CSByte rounds to the nearest integer with ties to even (2.5 becomes 2
                        ' and 3.5 becomes 4), and throws OverflowException outside -128 to 127, so
                        ' a sample of 200 aborts the write.
                        wr.Write(CSByte(Me.Samples(i)))
                End Select

            Next



        End Sub

        ''' <summary>
        ''' Builds the time of each sample as index times SampleInterval, scaled to the requested
        ''' unit.
        ''' </summary>
        Public Function XToArray(ByVal Unit As Utility.TimeDef) As Double()
            Dim d(Me.Samples.Count - 1) As Double
            ' Any unit value not listed below leaves the factor at 1, giving microseconds.
            Dim MoltiplicationFactor As Single = 1
            Select Case Unit
                Case Utility.TimeDef.microsecondi
                    MoltiplicationFactor = 1
                Case Utility.TimeDef.millisecondi
                    MoltiplicationFactor = 0.001
                Case Utility.TimeDef.secondi
                    MoltiplicationFactor = 0.000001
            End Select

            For i As Integer = 0 To Me.Samples.Count - 1
                ' The product is computed in Single before widening to Double. With SampleInterval
                ' 250 and millisecondi, sample 4 gives 4 * 250 * 0.001, roughly 1.0, carrying
                ' Single rounding error. An empty Samples gives an empty array.
                d(i) = i * SampleInterval * MoltiplicationFactor

            Next

            Return d
        End Function
        ''' <summary>
        ''' Copies every sample into a new Double array, so changing the result leaves Samples
        ''' untouched.
        ''' </summary>
        Public Function YToArray() As Double()
            Dim d(Me.Samples.Count - 1) As Double
            For i As Integer = 0 To Me.Samples.Count - 1
                d(i) = Me.Samples(i)

            Next

            Return d
        End Function
    End Class
End Namespace
