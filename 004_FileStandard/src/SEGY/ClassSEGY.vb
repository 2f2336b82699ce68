Imports System.Text

Public Class ClassTracciaSeg1
End Class

#Region "Classi SEGY"
Namespace SEGY
    ''' <summary>
    ''' Classe per gestire l'Header dei file SEGY
    ''' </summary>
    <Serializable()> Public Class ClassHeaderFileSEGY
        ''' <summary>
        ''' These fields are the 400-byte binary header that follows the 3200-byte text header;
        ''' the byte numbers count from 1 across the whole file. The constructor and ToFile walk
        ''' the fields in this same order, so a field added or moved here must be added or moved
        ''' in both.
        ''' </summary>
        Public JobId As Integer 'Bytes 3201–3204 Job identification number.
        Public LineNumber As Integer 'Bytes 3205–3208 Line number. For 3-D poststack data, this will typically contain the in-line number.
        Public ReelNumber As Integer 'Bytes 3209–3212 Reel number.
        Public NumberOfDataTracesPerEnsemble As Short 'Bytes 3213–3214 Number of data traces per record.
        Public NumberOfAuxiliaryTracesPerEnsemble As Short 'Bytes 3215–3216 Number of auxiliary traces per record.
        Public SampleInterval As Short 'Bytes 3217–3218 Sample interval in mics for this reel.
        Public SampleIntervalOriginalFieldRecording As Short 'Bytes 3219–3220 Sample interval in mics for original fied recording.
        Public NumberOfSamplesPerDataTrace As Short 'Bytes 3221–3222 Number of samples per data trace for this reel.
        Public NumberOfSamplesPerDataTraceForOriginalField As Short 'Bytes 3223–3224 Number of samples per trace for original field recording.
        Public DataSampleFormatCode As Short 'Bytes 3225–3226 Data sample format code: 1 = 4-byte IBM floating-point
        ': 2 = 4-byte, two's complement integer 3 = 2-byte, two's complement integer.
        Public EnsembleFold As Short 'Bytes 3227–3228 CDP fold — expected number of data traces per
        'Common Depth Point, zero if not CDP data.
        Public TraceSorting As Short 'Bytes 3229–3230 Trace sorting code (i.e. type of ensemble)
        ': 1 = as recorded (no sorting) 2 = CDP ensemble 3 = single fold continuous profile.
        Public VerticalSumCode As Short 'Bytes 3231–3232 Vertical sum code: 1 = no sum 2 = two sum 3 = three sum etc.
        Public SweepFrequencyAtStart As Short 'Bytes 3233–3234 Sweep frequency at start.
        Public SweepFrequencyAtEnd As Short 'Bytes 3235–3236 Sweep frequency at end.
        Public SweepLength As Short 'Bytes 3237–3238 Sweep length in ms.
        Public SweepTypeCode As Short 'Bytes 3239–3240 Sweep type code: 1 = linear 2 = parabolic 3 = exponential 4 = other.
        Public TraceNumberOfSweepChannel As Short 'Bytes 3241–3242 Trace number of sweep channel.
        Public SweepTraceTaperLengthAtStart As Short 'Bytes 3243–3244 Sweep trace taper length at start in ms.
        Public SweepTraceTaperLengthAtEnd As Short 'Bytes 3245–3246 Sweep trace taper length at end in ms.
        Public Taper As Short 'Bytes 3247–3248 Taper type: 1 = linear 2 = cos2 3 = other.
        Public CorrelatedDataTraces As Short 'Bytes 3249–3250 Correlated data traces: 1 = no 2 = yes.
        Public BinaryGainRecovered As Short 'Bytes 3251–3252 Binary gain recovered: 1 = yes 2 = no.
        Public AmplitudeRecoveryMethod As Short 'Bytes 3253–3254 Amplitude recovery method: 1 = none 2 = spherical divergence
        '3 = AGC 4 = other.
        Public MeasurementSystem As Short 'Bytes 3255–3256 Measurement system: 1 = meters
        ': 2 = feet.
        Public ImpulseSignalPolarity As Short 'Bytes 3257–3258 Impulse signal polarity:
        ': 1 = increase in pressure or upward geophone case
        'movement gives negative number on tape
        ': 2 = increase in pressure or upward geophone case movement gives
        'positive number on tape.
        Public VibratoryPolarityCode As Short 'Bytes 3259–3260 Vibratory polarity code: Code â– â– â– â– â–  Seismic signal
        ': lags pilot â– 90â– to â– 180â– â– 2:
        'lead pilot 0â– to â– 90â– â– 3:
        Public Unassigned1(239) As Byte 'Bytes 3261–3500 Unassigned.
        ''' <summary>
        ''' Kept as the raw stored number; no scaling is applied on read or write.
        ''' </summary>
        Public SEGYFormatRevisionNumber As Short 'Bytes 3501–3502 SEGY Format Revision Number This is a 16 bit unsigned value, with a Q-Point ten bits to the right of the field. Thus a value of 1 represents 0.1; 16 is 1.6, etc. The initial(previous) SEGY standard document has a Format Revision Number of 1.0. Processing
        '"Blind read" Format Revision Number is zero, and is the default at the time of printing.
        Public FixedLengthTraceFlag As Integer 'Bytes 3503–3504 Fixed Length Trace Flag (Section 3): This field is to be set (filled) with a nonzero number if the format for each trace is fixed.
        'Processing
        'This is to be considered a format warm. If the format is truly fixed, then this information allows the reader to
        'determine the Trace boundaries. A "Blind read" Fixed Length Trace Flag is zero (the value recorded after name changing.) and is the default value.
        Public NumberOf3200byte As Short 'Bytes 3505–3506 The number of 3200-byte, Extended Textual File Header records that follow the Binary Header record. If not present, this value must be zero. If not recorded, it will be interpreted as zero.  If the value is set to 281 = 0x0119 (the EBCDIC character set) then the Headers must follow the format of rev 1 files.
        ''' <summary>
        ''' The sizes add up to 400 bytes: 12 for the three Int32 fields, 48 for the Int16
        ''' fields up to byte 3260, 240 unassigned, 6 for the three fields after, and these 94.
        ''' </summary>
        Public Unassigned2(93) As Byte 'Bytes 3507– 3600 Unassigned.
        Private U As New FileStandard.Utility.ClassUtility(True)
        ''' <summary>
        ''' Expects the reader at byte 3200, just past the text header, and leaves it at byte
        ''' 3600. FixedLengthTraceFlag is declared Integer but read as two bytes, which keeps
        ''' the layout at 400 bytes.
        ''' </summary>
        Sub New(ByRef reader As IO.BinaryReader)
            JobId = U.Read4Bytes(reader) 'Bytes 3201–3204 Job identification number.
            LineNumber = U.Read4Bytes(reader) 'Bytes 3205–3208 Line number. For 3-D poststack data, this will typically contain the in-line number.
            ReelNumber = U.Read4Bytes(reader) 'Bytes 3209–3212 Reel number.
            NumberOfDataTracesPerEnsemble = U.Read2Bytes(reader) 'Bytes 3213–3214 Number of data traces per record.
            NumberOfAuxiliaryTracesPerEnsemble = U.Read2Bytes(reader) 'Bytes 3215–3216 Number of auxiliary traces per record.
            SampleInterval = U.Read2Bytes(reader) 'Bytes 3217–3218 Sample interval in mics for this reel.
            SampleIntervalOriginalFieldRecording = U.Read2Bytes(reader) 'Bytes 3219–3220 Sample interval in mics for original fied recording.
            NumberOfSamplesPerDataTrace = U.Read2Bytes(reader) 'Bytes 3221–3222 Number of samples per data trace for this reel.
            NumberOfSamplesPerDataTraceForOriginalField = U.Read2Bytes(reader) 'Bytes 3223–3224 Number of samples per trace for original field recording.
            DataSampleFormatCode = U.Read2Bytes(reader) 'Bytes 3225–3226 Data sample format code: 1 = 4-byte IBM floating-point
            'Data sample format code: 1 = 4-byte IBM floating-point
            ': 2 = 4-byte, two's complement integer 3 = 2-byte, two's complement integer.
            EnsembleFold = U.Read2Bytes(reader) 'Bytes 3227–3228 CDP fold — expected number of data traces per
            'Common Depth Point, zero if not CDP data.
            TraceSorting = U.Read2Bytes(reader) 'Bytes 3229–3230 Trace sorting code (i.e. type of ensemble)
            ': 1 = as recorded (no sorting) 2 = CDP ensemble 3 = single fold continuous profile.
            VerticalSumCode = U.Read2Bytes(reader) 'Bytes 3231–3232 Vertical sum code: 1 = no sum 2 = two sum 3 = three sum etc.
            SweepFrequencyAtStart = U.Read2Bytes(reader) 'Bytes 3233–3234 Sweep frequency at start.
            SweepFrequencyAtEnd = U.Read2Bytes(reader) 'Bytes 3235–3236 Sweep frequency at end.
            SweepLength = U.Read2Bytes(reader) 'Bytes 3237–3238 Sweep length in ms.
            SweepTypeCode = U.Read2Bytes(reader) 'Bytes 3239–3240 Sweep type code: 1 = linear 2 = parabolic 3 = exponential 4 = other.
            TraceNumberOfSweepChannel = U.Read2Bytes(reader) 'Bytes 3241–3242 Trace number of sweep channel.
            SweepTraceTaperLengthAtStart = U.Read2Bytes(reader) 'Bytes 3243–3244 Sweep trace taper length at start in ms.
            SweepTraceTaperLengthAtEnd = U.Read2Bytes(reader) 'Bytes 3245–3246 Sweep trace taper length at end in ms.
            Taper = U.Read2Bytes(reader) 'Bytes 3247–3248 Taper type: 1 = linear 2 = cos2 3 = other.
            CorrelatedDataTraces = U.Read2Bytes(reader) 'Bytes 3249–3250 Correlated data traces: 1 = no 2 = yes.
            BinaryGainRecovered = U.Read2Bytes(reader) 'Bytes 3251–3252 Binary gain recovered: 1 = yes 2 = no.
            AmplitudeRecoveryMethod = U.Read2Bytes(reader) 'Bytes 3253–3254 Amplitude recovery method: 1 = none 2 = spherical divergence
            ': 3 = AGC 4 = other.
            MeasurementSystem = U.Read2Bytes(reader) 'Bytes 3255–3256 Measurement system: 1 = meters
            ': 2 = feet.
            ImpulseSignalPolarity = U.Read2Bytes(reader) 'Bytes 3257–3258 Impulse signal polarity:
            ': 1 = increase in pressure or upward geophone case
            'movement gives negative number on tape
            ': 2 = increase in pressure or upward geophone case movement gives
            'positive number on tape.
            VibratoryPolarityCode = U.Read2Bytes(reader) 'Bytes 3259–3260 Vibratory polarity code: Code â– â– â– â– â–  Seismic signal
            ': lags pilot â– 90â– to â– 180â– â– 2:
            'lead pilot 0â– to â– 90â– â– 3:
            Unassigned1 = reader.ReadBytes(Unassigned1.Length) 'Bytes 3261–3500 Unassigned.
            SEGYFormatRevisionNumber = U.Read2Bytes(reader) 'Bytes 3501–3502 SEGY Format Revision Number This is a 16 bit unsigned value, with a Q-Point ten bits to the right of the field. Thus a value of 1 represents 0.1; 16 is 1.6, etc. The initial(previous) SEGY standard document has a Format Revision Number of 1.0. Processing
            '"Blind read" Format Revision Number is zero, and is the default at the time of printing.
            FixedLengthTraceFlag = U.Read2Bytes(reader) 'Bytes 3503–3504 Fixed Length Trace Flag (Section 3): This field is to be set (filled) with a nonzero number if the format for each trace is fixed.
            'Processing 
            'This is to be considered a format warm. If the format is truly fixed, then this information allows the reader to 
            'determine the Trace boundaries. A "Blind read" Fixed Length Trace Flag is zero (the value recorded after name changing.) and is the default value.
            NumberOf3200byte = U.Read2Bytes(reader) 'Bytes 3505–3506 The number of 3200-byte, Extended Textual File Header records that follow the Binary Header record. If not present, this value must be zero. If not recorded, it will be interpreted as zero.  If the value is set to 281 = 0x0119 (the EBCDIC character set) then the Headers must follow the format of rev 1 files.
            ' ReadBytes returns a shorter array at end of stream instead of throwing. That
            ' array replaces the declared one, and ToFile later writes only that many bytes.
            Unassigned2 = reader.ReadBytes(Unassigned2.Length) 'Bytes 3507– 3600 Unassigned.
        End Sub

        ''' <summary>
        ''' Write the HEader of SEGY file
        ''' </summary>
        Public Sub ToFile(ByRef wr As IO.BinaryWriter)
            ' The fields must be written in the constructor's order and widths, so that a
            ' reader of the written file finds the first trace at byte 3600.
            U.WriteInt32(JobId, wr) 'Bytes 3201–3204 Job identification number.
            U.WriteInt32(LineNumber, wr) 'Bytes 3205–3208 Line number. For 3-D poststack data, this will typically contain the in-line number.
            U.WriteInt32(ReelNumber, wr) 'Bytes 3209–3212 Reel number.
            U.WriteInt16(NumberOfDataTracesPerEnsemble, wr) 'Bytes 3213–3214 Number of data traces per record.
            U.WriteInt16(NumberOfAuxiliaryTracesPerEnsemble, wr) 'Bytes 3215–3216 Number of auxiliary traces per record.
            U.WriteInt16(SampleInterval, wr) 'Bytes 3217–3218 Sample interval in mics for this reel.
            U.WriteInt16(SampleIntervalOriginalFieldRecording, wr) 'Bytes 3219–3220 Sample interval in mics for original fied recording.
            U.WriteInt16(NumberOfSamplesPerDataTrace, wr) 'Bytes 3221–3222 Number of samples per data trace for this reel.
            U.WriteInt16(NumberOfSamplesPerDataTraceForOriginalField, wr) 'Bytes 3223–3224 Number of samples per trace for original field recording.
            U.WriteInt16(DataSampleFormatCode, wr) 'Bytes 3225–3226 Data sample format code: 1 = 4-byte IBM floating-point
            U.WriteInt16(EnsembleFold, wr) 'Bytes 3227–3228 CDP fold — expected number of data traces per
            U.WriteInt16(TraceSorting, wr) 'Bytes 3229–3230 Trace sorting code (i.e. type of ensemble)
            U.WriteInt16(VerticalSumCode, wr) 'Bytes 3231–3232 Vertical sum code: 1 = no sum 2 = two sum 3 = three sum etc.
            U.WriteInt16(SweepFrequencyAtStart, wr) 'Bytes 3233–3234 Sweep frequency at start.
            U.WriteInt16(SweepFrequencyAtEnd, wr) 'Bytes 3235–3236 Sweep frequency at end.
            U.WriteInt16(SweepLength, wr) 'Bytes 3237–3238 Sweep length in ms.
            U.WriteInt16(SweepTypeCode, wr) 'Bytes 3239–3240 Sweep type code: 1 = linear 2 = parabolic 3 = exponential 4 = other.
            U.WriteInt16(TraceNumberOfSweepChannel, wr) 'Bytes 3241–3242 Trace number of sweep channel.
            U.WriteInt16(SweepTraceTaperLengthAtStart, wr) 'Bytes 3243–3244 Sweep trace taper length at start in ms.
            U.WriteInt16(SweepTraceTaperLengthAtEnd, wr) 'Bytes 3245–3246 Sweep trace taper length at end in ms.
            U.WriteInt16(Taper, wr) 'Bytes 3247–3248 Taper type: 1 = linear 2 = cos2 3 = other.
            U.WriteInt16(CorrelatedDataTraces, wr) 'Bytes 3249–3250 Correlated data traces: 1 = no 2 = yes.
            U.WriteInt16(BinaryGainRecovered, wr) 'Bytes 3251–3252 Binary gain recovered: 1 = yes 2 = no.
            U.WriteInt16(AmplitudeRecoveryMethod, wr) 'Bytes 3253–3254 Amplitude recovery method: 1 = none 2 = spherical divergence
            U.WriteInt16(MeasurementSystem, wr) 'Bytes 3255–3256 Measurement system: 1 = meters
            U.WriteInt16(ImpulseSignalPolarity, wr) 'Bytes 3257–3258 Impulse signal polarity:
            U.WriteInt16(VibratoryPolarityCode, wr) 'Bytes 3259–3260 Vibratory polarity code: Code â– â– â– â– â–  Seismic signal
            ' The array is written as held, so its length decides where every later field
            ' lands.
            wr.Write(Unassigned1) 'Bytes 3261–3500 Unassigned.
            U.WriteInt16(SEGYFormatRevisionNumber, wr) 'Bytes 3501–3502 SEGY Format Revision Number This is a 16 bit unsigned value, with a Q-Point ten bits to the right of the field. Thus a value of 1 represents 0.1; 16 is 1.6, etc. The initial(previous) SEGY standard document has a Format Revision Number of 1.0. Processing
            U.WriteInt16(FixedLengthTraceFlag, wr) 'Bytes 3503–3504 Fixed Length Trace Flag (Section 3): This field is to be set (filled) with a nonzero number if the format for each trace is fixed.
            U.WriteInt16(NumberOf3200byte, wr) 'Bytes 3505–3506 The number of 3200-byte, Extended Textual File Header records that follow the Binary Header record. If not present, this value must be zero. If not recorded, it will be interpreted as zero.  If the value is set to 281 = 0x0119 (the EBCDIC character set) then the Headers must follow the format of rev 1 files. 
            wr.Write(Unassigned2) 'Bytes 3507– 3600 Unassigned.
        End Sub
    End Class

    ''' <summary>
    ''' Class per gestire il file SEGY
    ''' </summary>
    <Serializable()> Public Class ClassSEGY
        ''' <summary>
        ''' Header and Tracce stay Nothing until Estrai sets them, so ToFile on a fresh instance
        ''' fails at Header.ToFile.
        ''' </summary>
        Public Header As ClassHeaderFileSEGY
        ''' <summary>
        ''' Forty rows of 80 characters make up the 3200-byte text header.
        ''' </summary>
        Public TextualFileHeader(0 To 39) As String 'Store in form of blick of 40 or 80 Bytes
        Public Tracce As List(Of ClassTracciaSEGY)
        Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Enstrae il file SEGY
        ''' </summary>
        Public Sub Estrai(ByVal Fname As String)
            Dim FS As IO.FileStream = IO.File.Open(Fname, IO.FileMode.Open, IO.FileAccess.Read)
            Try
                Dim BR As New IO.BinaryReader(FS)
                Dim TX(0 To 3199) As Byte
                ' Read may return fewer than 3200 bytes on a short file; the remaining bytes stay
                ' zero and decode as NUL characters.
                BR.Read(TX, 0, 3200)
                ' Latin-1 maps every byte to exactly one character, so any text header, EBCDIC
                ' included, is kept byte for byte and ToFile writes the same bytes back.
                Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)
                Dim OUTS As String = encoding.GetString(TX, 0, TX.Count)
                Dim TS As String = ""
                Dim i, K, R As Integer
                ' With one character per byte OUTS is always 3200 characters long, so this loop
                ' fills exactly 40 rows of 80.
                While K < OUTS.Length
                    TS = ""
                    For i = 0 To 79
                        TS &= OUTS(K)
                        K += 1
                    Next i

                    TextualFileHeader(R) = TS
                    R += 1
                End While
                ' The reader is now at byte 3200, where the binary header begins.
                Header = New ClassHeaderFileSEGY(BR)
                Tracce = New List(Of ClassTracciaSEGY)
                ' Traces are read back to back from byte 3600, whatever NumberOf3200byte holds,
                ' until the position equals the file length.
                While (BR.BaseStream.Position <> BR.BaseStream.Length)
                    ' Each trace gets the header's sample format code, so a wrong code there
                    ' misreads every trace.
                    Dim traccia As New ClassTracciaSEGY(BR, Header.DataSampleFormatCode)
                    Tracce.Add(traccia)
                End While
            Finally
                FS.Close()
            End Try
        End Sub
        ''' <summary>
        ''' Write the DAta in SEGY file
        ''' </summary>
        Public Sub ToFile(ByVal Fname As String)
            ' FileMode.Create truncates an existing file.
            Dim FS As IO.FileStream = IO.File.Open(Fname, IO.FileMode.Create)
            Try
                Dim BW As New IO.BinaryWriter(FS)
                Dim EC As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)
                Dim K As Integer
                ' Each of the 40 rows must be exactly 80 characters for the binary header to
                ' start at byte 3200; row lengths are not checked, and a Nothing row makes
                ' GetBytes throw. Characters outside Latin-1 become "?" at one byte each, so they
                ' do not change the length.
                For K = 0 To 39
                    BW.Write(EC.GetBytes(TextualFileHeader(K)))


                Next
                ' The order is text header, binary header, traces, the same order Estrai reads
                ' them.
                Header.ToFile(BW)
                ' Traces are written in list order. The binary header is written as held and is
                ' not updated from Tracce.Count.
                For K = 0 To Tracce.Count - 1
                    Tracce(K).ToFile(BW)
                Next
            Finally
                FS.Close()
            End Try
        End Sub
    End Class


End Namespace
#End Region
