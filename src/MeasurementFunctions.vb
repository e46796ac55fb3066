' Measures the active speech level of a wave file, stores it in a .cal text file, runs an external
' filter program to make an equalized copy of a signal, and asks the audio analyzer for the POLQA
' average delay between two files. CalibrateSignal opens a WaveFileReader, rewinds it and passes
' it to ActiveLevel, whose two ByRef results become lines two and three of the .cal file.
' PreFilter needs that file to exist already: it runs wavfilter.exe, reads SCALE.TXT, optionally
' calls EqDelay, and copies the .cal content plus its own values into a per-channel .cal file.
' Progress is shown through ProgramMonitoring.MeasureBox, and failures go to ProcessErrorMessage
' or a message box.
Imports PELLEVO.NetworkTest.ProgramMonitoring

Public Class MeasurementFunctions

#Region "Definitions"
    Public Enum CompletionCode
        Idle
        Running
        ErrorOccurred
        Completed
        Aborted
        Timeout
    End Enum

    Public Structure POLQAResults
        Public MOS As Double
        Public Gain As Double
        Public RecordLength As Double
        Public RefLevel As Double
        Public DegLevel As Double
        Public Attenuation As Double
        Public AvgDelay As Double
        Public SNRRef As Double
        Public SNRDeg As Double
        Public RefSpRatio As Double
        Public DegSPRatio As Double
        Public MinDelay As Double
        Public MaxDelay As Double
    End Structure

#End Region

#Region "Variables and Properties"

    Private _IOCurveXValues() As Double
    Private _IOCurveYValues() As Double
    Public ReadOnly Property IOCurveXValues() As Double()
        Get
            Return _IOCurveXValues
        End Get
    End Property
    Public ReadOnly Property IOCurveYValues() As Double()
        Get
            Return _IOCurveYValues
        End Get
    End Property

    Private _MinimumDegradedLevel As Double = -250.0

    Public Property MinimumDegradedLevel() As Double
        Get
            Return _MinimumDegradedLevel
        End Get
        Set(ByVal value As Double)
            _MinimumDegradedLevel = value
        End Set
    End Property

    ' general variables for error handling
    Private _ErrorMessage As String
    Public ReadOnly Property ErrorMessage() As String
        Get
            Return _ErrorMessage
        End Get
    End Property
    Private _Success As CompletionCode = CompletionCode.Idle
    Public ReadOnly Property Success() As CompletionCode
        Get
            Return _Success
        End Get
    End Property

    ' date and time of last test
    Private _TestDateTime As DateTime

    ' coefficients to convert measured V into dBspl, calculated in calibration
    Private _CalRange() As Single = {Single.MaxValue, Single.MaxValue, Single.MaxValue}

#End Region

#Region "Measurement Functions"

#Region "Profiling Functions"

    ' Profiling Functions are based on Programs written in Matlab.
    Public Structure ValuePair
        Public AValue As Double
        Public BValue As Double
    End Structure

    ''' <summary>
    ''' Reads every remaining sample of Reader until FileEnd, so the reader must start at the first
    ''' sample; CalibrateSignal calls Reset first. Returns True only when the loop and the level
    ''' search finish without an exception. ActiveLevelResult keeps the caller's value when no
    ''' threshold pair brackets 15.9, and ActivityFactor is then computed from that kept value.
    ''' </summary>
    Public Function ActiveLevel(ByVal Reader As WaveFileReader, ByVal Header As WaveFile.HeaderData, ByRef ActiveLevelResult As Double, ByRef ActivityFactor As Double) As Boolean
        Dim i As Integer
        Dim Sum, SumSq, NormalizedVariance As Double
        Dim ValueN As Long
        Dim Value1 As Double
        Dim LevelResult As Double
        Dim ActualCounter(20), HangOut(20) As Integer
        Dim Threshold(20) As Double
        Dim Level(20) As Double
        Dim OutputThreshold(20) As Double
        Dim Activity As Boolean
        Dim LongTermLevel As Double
        Dim AverageThresholdCrossingLevel As Double
        Dim ShortTermLevel As Double
        ' Each threshold is the previous one divided by this square root of two, so
        ' OutputThreshold falls by about 3.01 dB per step: 0.5 gives -6.02 dB at index 0, and
        ' 0.5/1024 gives about -66.2 dB at index 20.
        Dim CharacteristicLineSlope As Double = 1.4142135623730951
        Dim HangOutControl As Integer = 9600
        ' Each smoothing pair sums to 1, so a steady absolute sample value v makes both envelopes
        ' settle at v.
        Dim ControlST As Double = 0.9993057966262922
        Dim ControlLT As Double = 0.000694203373707875
        Dim OutControlST As Double = 0.9993057966262922
        Dim OutControlLT As Double = 0.000694203373707875

        ActiveLevel = False
        ValueN = 0
        Sum = 0.0
        SumSq = 0.0
        LongTermLevel = 0.0
        ShortTermLevel = 0.0
        NormalizedVariance = (100 / (Header.DurationInSeconds * Header.SamplesPerSecond))
        Activity = False

        Try
            ProgramMonitoring.MeasureBox.HeaderText = "Calculating..."
            ProgramMonitoring.MeasureBox.InfoText = "active speech level"
            ProgramMonitoring.MeasureBox.Show()
            ' DoEvents lets the dialog paint before the long sample loop starts.
            Application.DoEvents()

            'Build the Threshold array
            Threshold(0) = 0.5
            ' Index 0 is set here because the loop below starts at 1. A HangOut value of 9600
            ' equals HangOutControl, so no sample counts as active at a threshold until the
            ' envelope first reaches that threshold.
            HangOut(0) = 9600
            For i = 1 To 20
                Threshold(i) = Threshold(i - 1) / CharacteristicLineSlope
                ActualCounter(i) = 0
                HangOut(i) = 9600
            Next

            'Calculate the Characteristic Curve

            Do While (Not (Reader.FileEnd))
                Value1 = Reader.GetMonoSample

                ValueN = ValueN + 1
                Sum = Sum + Value1
                SumSq = SumSq + Value1 * Value1
                ' These are two cascaded first-order smoothers: the first follows the rectified
                ' sample and the second smooths the first; only the second is compared with the
                ' thresholds.
                LongTermLevel = ControlST * LongTermLevel + ControlLT * Math.Abs(Value1)
                ShortTermLevel = OutControlST * ShortTermLevel + OutControlLT * Math.Abs(LongTermLevel)
                ' A sample counts at threshold i when the envelope is at or above it, or for up to
                ' 9600 samples after the envelope last was. Reaching the threshold resets that
                ' hang-over count to 0.
                For i = 0 To 20
                    If ShortTermLevel >= Threshold(i) Then
                        ActualCounter(i) = ActualCounter(i) + 1
                        HangOut(i) = 0
                        Activity = True
                    End If
                    If ShortTermLevel < Threshold(i) And (HangOut(i) < HangOutControl) Then
                        ActualCounter(i) = ActualCounter(i) + 1
                        HangOut(i) = HangOut(i) + 1
                    End If
                Next

                Application.DoEvents()
            Loop

            ' Mean power of the whole file in dB; for example, SumSq 50 over 100000 samples gives
            ' 10*log10(0.0005), about -33 dB.
            LevelResult = 10.0 * Math.Log10(SumSq / ValueN)

            ' Extract the values for the output 
            For i = 0 To 20
                ' Total energy is divided only by the samples counted active at threshold i, so
                ' higher thresholds, which have fewer active samples, give higher levels.
                Level(i) = 10.0 * Math.Log10(SumSq / ActualCounter(i))
                OutputThreshold(i) = 20.0 * Math.Log10(Threshold(i))
            Next

            ' Find the Threshold range
            For i = 0 To 19
                If Level(i) - OutputThreshold(i) = 15.9 Then
                    ActiveLevelResult = Level(i)
                End If
                If (Level(i) - OutputThreshold(i) < 15.9) And (Level(i + 1) - OutputThreshold(i + 1) > 15.9) Then
                    ActiveLevelResult = Level(i) + (Level(i + 1) - Level(i)) * (15.9 - (Level(i) - OutputThreshold(i))) / ((Level(i + 1) - OutputThreshold(i + 1)) - (Level(i) - OutputThreshold(i)))
                    AverageThresholdCrossingLevel = OutputThreshold(i) + (OutputThreshold(i + 1) - OutputThreshold(i)) * (15.9 - (Level(i) - OutputThreshold(i))) / ((Level(i + 1) - OutputThreshold(i + 1)) - (Level(i) - OutputThreshold(i)))
                End If
            Next

            ' Ratio of overall power to active power as a percentage: overall -30 dB and active
            ' -27 dB give 100*10^-0.3, about 50.1.
            ActivityFactor = 100.0 * Math.Pow(10.0, (LevelResult - ActiveLevelResult) / 10.0)
            ActiveLevel = True
            ProgramMonitoring.MeasureBox.Hide()
        Catch ex As Exception
            ' On an exception the function result stays False, and the dialog is hidden before the
            ' error is reported.
            ProgramMonitoring.MeasureBox.Hide()
            ProcessErrorMessage("File equalization", "Exception " & ex.ToString, "File equalization not successful.", "Exception")
        End Try
    End Function

    ''' <summary>
    ''' Drives the analyzer through one offline POLQA run: load an optional setup, the reference
    ''' file and the degraded file, start a single measurement, then read the average delay. Returns
    ''' True only after the query succeeds; on a break or an exception, AverageDelay keeps the
    ''' caller's value.
    ''' </summary>
    Public Function EqDelay(ByVal SetupFile As String, ByVal ReferenceFile As String, ByVal DegradedFile As String, ByRef AverageDelay As Double) As Boolean
        ' test a degraded file and return delay values
        Dim AverageDelayAsString As String
        Dim ReturnValue As Boolean = False

        Try
            ProgramMonitoring.MeasureBox.HeaderText = "POLQA Evaluation"
            ProgramMonitoring.MeasureBox.InfoText = "'" & DegradedFile & "'"
            ProgramMonitoring.MeasureBox.Show()
            Application.DoEvents()

            ' open setup
            If Not SetupFile = String.Empty Then
                ' Single quotes are doubled so that a path stays one argument inside the quoted
                ' command string; for example, it's.wav is sent as 'it''s.wav'.
                ProgramMonitoring.UPVCommand("MMEMory:LOAD:STATe '" & Replace(SetupFile, "'", "''") & "'")
                ' The break flag is checked after each instrument step so that a user break stops
                ' before the next command; these exits call EndMeasuring rather than hiding the
                ' dialog here.
                If BreakMeasurement Then
                    ProgramMonitoring.EndMeasuring()
                    Return False
                End If
            End If
            ' load reference wave file
            ProgramMonitoring.UPVCommand("MMEMory:LOAD:ARBitrary '" & Replace(ReferenceFile, "'", "''") & "'")
            If BreakMeasurement Then
                ProgramMonitoring.EndMeasuring()
                Return False
            End If
            ' load degraded wave file
            ProgramMonitoring.UPVCommand("MMEMory:LOAD:PWAVeform '" & Replace(DegradedFile, "'", "''") & "'")
            If BreakMeasurement Then
                ProgramMonitoring.EndMeasuring()
                Return False
            End If
            ' start measurement
            UPVRemote.UPVStartSingle()
            If BreakMeasurement Then
                ProgramMonitoring.EndMeasuring()
                Return False
            End If
            ' read results
            AverageDelayAsString = ProgramMonitoring.UPVQuery("SENSe:FUNCtion:POLQa:AVGDelay?")
            ' Val reads the leading number using a period as decimal separator, and gives 0 for a
            ' reply with no number.
            AverageDelay = Val(AverageDelayAsString)
            ReturnValue = True
            ProgramMonitoring.MeasureBox.Hide()
        Catch ex As Exception
            ProgramMonitoring.MeasureBox.Hide()
            ProcessErrorMessage("EqDelay", "Exception in offline POLQA evaluation", String.Empty, "Error")
        End Try
        Return ReturnValue
    End Function

#End Region

#Region "Equalization Functions"

    ''' <summary>
    ''' Returns True only when the wave file opened and ActiveLevel succeeded. The .cal file then
    ''' holds the marker line, the active level, and the activity factor that ActiveLevel returns
    ''' through its fourth argument.
    ''' </summary>
    Public Function CalibrateSignal(ByVal SignalFileName As String) As Boolean
        ' the input wavefile SignalFileName is analysed and a txt-file is written containing
        ' the SignalFileName appended .cal, the active level of the signal and the smoothing value.
        Dim ActiveLevelResult As Double = Single.MaxValue
        ' ActiveLevelResult is written as Single.MaxValue when ActiveLevel finds no crossing pair,
        ' because ActiveLevel leaves it untouched in that case.
        Dim SmoothingValue As Double = Single.MaxValue
        Dim CalibrationFileName As String
        Dim reader As New WaveFileReader
        Dim TempString As String
        Dim FilesOpen As Boolean = False
        CalibrateSignal = False
        Try
            ProgramMonitoring.MeasureBox.HeaderText = "Analyzing"
            ProgramMonitoring.MeasureBox.InfoText = "active speech level" & vbCrLf & "'" & SignalFileName & "'"
            ProgramMonitoring.MeasureBox.Show()
            Application.DoEvents()

            ' The extension is cut at the last period, so speech.wav becomes speech.cal. A name
            ' without a period makes Remove throw, and the outer Catch reports it.
            TempString = SignalFileName.Remove(SignalFileName.LastIndexOf("."c))
            CalibrationFileName = TempString & ".cal"
            Try
                reader.OpenFile(SignalFileName)
                FilesOpen = True
            Catch ex As Exception
                MessageBox.Show("Could not open wav file.", "Add Signal", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            If FilesOpen Then
                ' Rewinds so that ActiveLevel reads from the first sample.
                reader.Reset()
                ' analyze the content of the file
                If ActiveLevel(reader, reader.Header, ActiveLevelResult, SmoothingValue) Then
                    ' write the info to a new file
                    FileOpen(3, CalibrationFileName, OpenMode.Output)
                    PrintLine(3, "UPV_1GA62_SCL")
                    ' Invariant culture keeps the period as decimal separator so that Val in
                    ' PreFilter can read the value back. The format drops a leading zero, so 0.5
                    ' is written as .5, which Val still reads.
                    PrintLine(3, ActiveLevelResult.ToString("#.######", System.Globalization.CultureInfo.InvariantCulture))
                    PrintLine(3, SmoothingValue.ToString("#.######", System.Globalization.CultureInfo.InvariantCulture))
                    FileClose(3)
                    CalibrateSignal = True
                Else
                    MessageBox.Show("Could not calculate active speech level.", "Add Signal", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                reader.CloseFile()
                FilesOpen = False
            End If
            ProgramMonitoring.MeasureBox.Hide()
        Catch ex As Exception
            ProgramMonitoring.MeasureBox.Hide()
            If FilesOpen Then reader.CloseFile()
            ' FileClose with no argument closes every file number opened with FileOpen, including
            ' file 3 if the exception came during writing.
            FileClose()
            ProcessErrorMessage("Calibrate Signal", "Exception " & ex.ToString, "Signal calibration not successful.", "Exception")
        End Try
    End Function

    ''' <summary>
    ''' Creates an equalized copy named with _eq and the channel number; for example, speech.wav on
    ''' channel 2 gives speech_eq2.wav and speech_eq2.cal. It needs speech.cal from CalibrateSignal.
    ''' Returns True only when the filter output, SCALE.TXT and a valid input .cal file all exist
    ''' and the new .cal file has been written.
    ''' </summary>
    Public Function PreFilter(ByVal SignalFileName As String, ByVal EqualizationFileName As String, ByVal MouthCalValue As Double, ByVal GeneratorChannel As Byte, Optional ByVal CalibrateDelay As Boolean = False) As Boolean
        Dim ActiveLevelResult As Double
        Dim DeliveredSmoothingValue As Double
        Dim CalibrationFileName As String
        Dim OutputCalibrationFileName As String
        Dim FilterProcess As New System.Diagnostics.Process
        Dim InputLine As String
        Dim OutputSignalFileName As String
        Dim Q As Char = Chr(34)
        Dim Success As Boolean = False
        Dim AmplitudeScalingString As String
        Dim AmplitudeScaling As Double
        Dim MeasurementString As String
        Dim DelayInSeconds As Double = 0
        PreFilter = False

        Try
            MeasurementString = SignalFileName.Remove(SignalFileName.LastIndexOf("."c))
            OutputSignalFileName = MeasurementString & "_eq" & GeneratorChannel.ToString & ".wav"
            CalibrationFileName = MeasurementString & ".cal"
            OutputCalibrationFileName = MeasurementString & "_eq" & GeneratorChannel.ToString & ".cal"
            ' check for an old equalized file - delete if exists
            If IO.File.Exists(OutputSignalFileName) Then IO.File.Delete(OutputSignalFileName)

            '   run the file wavfilter.exe with its options
            FilterProcess.StartInfo.FileName = ProgramMonitoring.WorkingDirectory & "\" & "wavfilter.exe"
            FilterProcess.StartInfo.Arguments = Q & SignalFileName & Q & " " & Q & OutputSignalFileName & Q & " " & Q & EqualizationFileName & Q & " -b 16 -f 1024"
            FilterProcess.StartInfo.WindowStyle = ProcessWindowStyle.Minimized

            ' WaitForExit below blocks until the external program ends, and the break button stays
            ' hidden for that time.
            ProgramMonitoring.MeasureBox.BreakButtonVisible = False
            ProgramMonitoring.MeasureBox.HeaderText = "Filtering"
            ProgramMonitoring.MeasureBox.InfoText = "'" & SignalFileName & "'"
            ProgramMonitoring.MeasureBox.Show()
            Delay(10)

            ' set the current directory
            IO.Directory.SetCurrentDirectory(WorkingDirectory)
            ' check for old SCALE.TXT file
            Dim AmplitudeScalingFile As String = WorkingDirectory & "\" & "SCALE.TXT"
            ' SCALE.TXT is deleted before the run so that any scaling read afterwards comes from
            ' this run of the filter.
            If IO.File.Exists(AmplitudeScalingFile) Then IO.File.Delete(AmplitudeScalingFile)

            ' start the filtering process
            FilterProcess.Start()
            FilterProcess.WaitForExit()
            ProgramMonitoring.MeasureBox.Hide()
            ' test whether the file has been generated
            If Not IO.File.Exists(OutputSignalFileName) Then
                ProgramMonitoring.MeasureBox.Hide()
                MessageBox.Show("Equalized version of '" & SignalFileName & ".wav' has not been created." & vbCrLf & "File equalization aborted.")
                Return False
            End If

            ' open the scaling txt-file
            If IO.File.Exists(AmplitudeScalingFile) Then
                FileOpen(1, AmplitudeScalingFile, OpenMode.Input)
                AmplitudeScalingString = LineInput(1)
                ' Only the first line is read; Val gives 0 for text without a leading number.
                AmplitudeScaling = Val(AmplitudeScalingString)
                FileClose(1)
            Else
                ProgramMonitoring.MeasureBox.Hide()
                MessageBox.Show("Amplitude scaling information has not been created." & vbCrLf & "File equalization aborted.")
                Return False
            End If

            ' measure delay between signal file and equalized output file to calibrate delay
            If CalibrateDelay Then
                ' The Boolean result is ignored, so when EqDelay fails, DelayInSeconds keeps its
                ' start value 0.
                EqDelay(WorkingDirectory & "\OfflinePOLQA.set", SignalFileName, OutputSignalFileName, DelayInSeconds)
            End If

            ' open the txt-file belonging to the input file
            If IO.File.Exists(CalibrationFileName) Then
                If IO.File.Exists(OutputCalibrationFileName) Then IO.File.Delete(OutputCalibrationFileName)
                FileOpen(2, CalibrationFileName, OpenMode.Input)
                InputLine = LineInput(2)
                ' The first line must be the marker written by CalibrateSignal; the next two lines
                ' are the active level and the activity value.
                If InputLine = "UPV_1GA62_SCL" Then
                    InputLine = LineInput(2)
                    ActiveLevelResult = Val(InputLine)
                    InputLine = LineInput(2)
                    DeliveredSmoothingValue = Val(InputLine)
                    FileClose(2)
                    ' write the info to a new file
                    FileOpen(3, OutputCalibrationFileName, OpenMode.Output)
                    ' Line order in the new file: marker, active level, activity value,
                    ' MouthCalValue, amplitude scaling, then the optional delay.
                    PrintLine(3, "UPV_1GA62_SCL")
                    PrintLine(3, ActiveLevelResult.ToString("#.######"))
                    PrintLine(3, DeliveredSmoothingValue.ToString("#.######"))
                    PrintLine(3, MouthCalValue.ToString("#.######"))
                    PrintLine(3, AmplitudeScaling.ToString("#.######"))
                    ' The AVGDelay reply is in milliseconds and is written as it is. Without
                    ' CalibrateDelay the file has five lines.
                    If CalibrateDelay Then PrintLine(3, DelayInSeconds.ToString("#.######"))
                    FileClose(3)
                    Success = True
                Else
                    FileClose(2)
                    ProgramMonitoring.MeasureBox.Hide()
                    ProcessErrorMessage("File equalization", "Invalid content in file" & vbCrLf & "'" & CalibrationFileName & "'", String.Empty, "Error")
                    ' Exit Function returns the function-name value, which is still False at this
                    ' point.
                    Exit Function
                End If
            Else
                ProgramMonitoring.MeasureBox.Hide()
                MessageBox.Show("File '" & CalibrationFileName & "' not found." & vbCrLf & "File equalization aborted.")
                Return False
            End If
            ProgramMonitoring.MeasureBox.Hide()
            Return Success
        Catch ex As Exception
            ProgramMonitoring.MeasureBox.Hide()
            ProcessErrorMessage("File equalization", "Exception " & ex.ToString, "File equalization not successful.", "Exception")
            ' FileClose without a number closes whichever of files 1 to 3 the exception left open.
            FileClose()
            Return Success
        Finally
            ' Finally runs on every return path, including the early returns above, so the process
            ' object is disposed each time.
            FilterProcess.Dispose()
        End Try
    End Function


#End Region

#End Region


End Class
