' Measures the delay between two recorded channels of an audio analyzer that is driven by text
' commands through UPVRemote, by cross-correlating the two captured waveforms and picking the
' strongest correlation peak. LoadSetup prepares the instrument from setup, signal and filter
' files. RunMultiple and LengthRunMultiple then repeat DelayMeasurement or LengthDelayMeasurement
' a given number of times, with retries, and add one table row per result. Statistics turns those
' rows into a summary row. The private flag _BreakMeasurement is shared by every path: the break
' button, the watchdog timer, instrument errors and BreakMeasurement() set it, and the measuring
' code checks it after most instrument calls and then unwinds through EndMeasuring. _ErrorMessage
' carries the reason for a failure back to the callers.
Imports System.IO
Imports System.Threading


Public Class DelayMeasurementFunctions
#Region "Declarations"
    ''' <summary>
    ''' Sentinel meaning "no result", not the IEEE not-a-number value, so ordinary comparisons still
    ''' work. DelayResult starts at this value, callers test Delay &lt; NaN to see whether a delay
    ''' was found, and Average returns it for an invalid index range.
    ''' </summary>
    Private Const NaN As Double = Single.MaxValue
    ''' <summary>
    ''' Declared WithEvents so that MeasureBox_BreakMeasurement receives the form's BreakMeasurement
    ''' event. The measuring functions show it during a run and hide it on every exit path.
    ''' </summary>
    Private WithEvents MeasureBox As New Measuring
    Private ResultBox As New ResultDisplay
    ''' <summary>
    ''' Cooperative cancel flag. It is set by the break event, by the watchdog's Cancel, by
    ''' BreakMeasurement() and by UPVCommand or UPVQuery when an instrument error is aborted. It is
    ''' cleared by EndMeasuring and at the start of each run, so one abort does not leak into the
    ''' next run.
    ''' </summary>
    Private _BreakMeasurement As Boolean = False
    ''' <summary>
    ''' When True, errors are stored in _ErrorMessage and no dialogs are shown. This changes how
    ''' ProcessErrorMessage, UPVCommand and UPVQuery behave.
    ''' </summary>
    Private _RemoteControlled As Boolean = False
    ''' <summary>
    ''' Set to "Aborted" by EndMeasuring. RunMultiple and LengthRunMultiple compare against that
    ''' exact string to tell a user abort, which ends the run, from an ordinary failed attempt,
    ''' which is retried.
    ''' </summary>
    Private _ErrorMessage As String
    ''' <summary>
    ''' Paired X and Y arrays of equal length. AbsoluteMaxima fills them with peaks sorted by
    ''' descending Y.
    ''' </summary>
    Structure Curve
        Dim XArray() As Double
        Dim YArray() As Double
    End Structure
    Public Enum CompletionCode As Integer
        Idle = 0
        Running = 1
        ErrorOccurred = 2
        Completed = 3
        Aborted = 4
        Timeout = 5
    End Enum
    ''' <summary>
    ''' Within this class, only ProcessErrorMessage assigns a new value, and only in remote mode,
    ''' where it sets ErrorOccurred.
    ''' </summary>
    Private _Success As CompletionCode = CompletionCode.Idle
    Private _TestDateTime As Date
    ''' <summary>
    ''' Reused for two things: first the sample count reported by the instrument, then the length of
    ''' the correlation result.
    ''' </summary>
    Private PointCount As Integer
#End Region
#Region "Property Declarations"
    ''' <summary>
    ''' Decimation step. The correlator gets every _SpeedFactor-th sample and a length of
    ''' CorrLength/_SpeedFactor. The time axis is multiplied by it. Above 1, an input lowpass with a
    ''' passband of 22000/_SpeedFactor Hz is set, for example 11000 Hz for the default 2.
    ''' </summary>
    Private _SpeedFactor As Byte = 2
    ''' <summary>
    ''' First analysed sample index is _StartDelay*48. The default 49 gives index 2352.
    ''' </summary>
    Private _StartDelay As Double = 49
    Private _XField() As Double
    Private _YField() As Double
    ''' <summary>
    ''' The retry loop stops once its failure counter exceeds this value, so each iteration gets up
    ''' to _MaxRetry+1 attempts: 4 with the default of 3.
    ''' </summary>
    Private _MaxRetry As Integer = 3
    Private _ShowCurve As Boolean = False
#End Region
#Region "Private Sub Delay"
    ''' <summary>
    ''' Thin wrappers so the rest of the class waits through ProgramMonitoring. CurveDiagram uses
    ''' Sleep between clipboard polls.
    ''' </summary>
    Private Sub Delay(ByVal DelayTime As Long)
        ProgramMonitoring.Delay(DelayTime)
    End Sub
#End Region
#Region "Private Sub Sleep"
    Private Sub Sleep(ByVal DelayTime As Long)
        ProgramMonitoring.Sleep(DelayTime)
    End Sub
#End Region
#Region "Private Function AbsoluteMaxima"
    ''' <summary>
    ''' Returns the Length highest local maxima of YArray with their X values, ordered from highest
    ''' to lowest. Slots that no peak fills keep Y = -1e20 and X = 0. With Length 0 or less, the
    ''' result is a single slot holding X = 0 and Y = 0. For example, with Length 2 and peaks 5, 8,
    ''' 6 found in that order, the slots go [5,-1e20] then [8,5] then [8,6].
    ''' </summary>
    Private Function AbsoluteMaxima(ByVal XArray() As Single, ByVal YArray() As Single, ByVal Interval As Integer, ByVal Length As Integer) As Curve
        Dim i, j, k, l As Integer
        Dim LocalMaxima As Boolean
        Dim LastMaximumIndex As Integer
        Dim CurveArray As Curve
        ReDim CurveArray.XArray(0)
        ReDim CurveArray.YArray(0)
        If Length > 0 Then
            ReDim CurveArray.XArray(Length - 1)
            ReDim CurveArray.YArray(Length - 1)
            For j = 0 To Length - 1
                ' -10^20 evaluates as -(10^20), because ^ binds tighter than unary minus. Any real
                ' peak is larger, so the first peaks found always insert.
                CurveArray.YArray(j) = -10 ^ 20
            Next
            ' The first and last samples are never candidates. Because LastMaximumIndex starts at
            ' 0, index 1 also fails the gap test below.
            For i = 1 To YArray.Length - 2
                ' The comparison window is clipped at both ends of the array. With Interval 20 at
                ' i = 5, k becomes 0 and l becomes 25.
                If i - Interval >= 0 Then
                    k = i - Interval
                Else
                    k = 0
                End If
                If i + Interval <= YArray.Length - 1 Then
                    l = i + Interval
                Else
                    l = YArray.Length - 1
                End If
                ' A candidate must lie more than one index after the last accepted peak.
                LocalMaxima = i - LastMaximumIndex > 1
                If k < i Then
                    For j = k To i - 1
                        ' Strict on the left but >= on the right, so on a flat top only its
                        ' leftmost sample qualifies. Later samples of the flat top fail against
                        ' their equal left neighbour.
                        LocalMaxima = LocalMaxima And YArray(i) > YArray(j)
                    Next
                End If
                If l > i Then
                    For j = i + 1 To l
                        LocalMaxima = LocalMaxima And YArray(i) >= YArray(j)
                    Next
                End If
                If LocalMaxima Then
                    LastMaximumIndex = i
                    ' Insertion into the sorted slots: find the first slot with a smaller Y, shift
                    ' it and the slots after it down by one, and let the lowest slot fall off the
                    ' end. Exit For stops after one insert.
                    For j = 0 To CurveArray.YArray.Length - 1
                        If YArray(i) > CurveArray.YArray(j) Then
                            If j < CurveArray.YArray.Length - 1 Then
                                ' k is reused here as the shift index. This is harmless because k
                                ' is recomputed at the top of the next outer iteration.
                                For k = CurveArray.YArray.Length - 2 To j Step -1
                                    CurveArray.YArray(k + 1) = CurveArray.YArray(k)
                                    CurveArray.XArray(k + 1) = CurveArray.XArray(k)
                                Next
                            End If
                            CurveArray.XArray(j) = XArray(i)
                            CurveArray.YArray(j) = YArray(i)
                            Exit For
                        End If
                    Next
                End If
            Next
        End If
        AbsoluteMaxima = CurveArray
    End Function
#End Region
#Region "Private Function AbsoluteMax"
    ''' <summary>
    ''' Largest magnitude in the array, starting from 0. An empty or all-zero array therefore
    ''' returns 0.
    ''' </summary>
    Private Function AbsoluteMax(ByVal Array() As Single) As Single
        Dim j As Integer
        Dim Value, Result As Single
        Result = 0
        For j = 0 To Array.Length - 1
            Value = Math.Abs(Array(j))
            If Value > Result Then
                Result = Value
            End If
        Next
        AbsoluteMax = Result
    End Function
#End Region
#Region "Private Function CurveMax"
    ''' <summary>
    ''' Returns -1e20 for an empty array, the same floor that AbsoluteMaxima uses.
    ''' </summary>
    Private Function CurveMax(ByVal Array() As Double) As Double
        Dim j As Integer
        Dim Result As Double
        Result = -10 ^ 20
        For j = 0 To Array.Length - 1
            If Array(j) > Result Then
                Result = Array(j)
            End If
        Next
        CurveMax = Result
    End Function
#End Region
#Region "Private Function Smooth"
    ''' <summary>
    ''' Treats each value as a level in dB. It converts each value to linear amplitude with
    ''' 10^(v/20), averages over a window centred on i and converts the mean back with 20*log10. For
    ''' example, 0 dB and 20 dB give amplitudes 1 and 10, a mean of 5.5 and about 14.8 dB.
    ''' </summary>
    Private Function Smooth(ByVal Values() As Single, ByVal Interval As Byte) As Single()
        Dim i, j, k As Integer
        Dim SampleCount, Mean As Single
        Dim ResultArray(Values.Length - 1) As Single
        For i = 0 To Values.Length - 1
            j = -Interval
            k = Interval
            ' Near either edge, the window shrinks symmetrically rather than becoming one-sided.
            ' With Interval 5, index 0 averages only itself and index 2 averages indices 0 to 4.
            ' The same applies at the far end.
            If i + j < 0 Then
                j = -i
                k = -j
            End If
            If i + k > Values.Length - 1 Then
                k = Values.Length - 1 - i
                j = -k
            End If
            Mean = 0
            SampleCount = 0
            For l As Integer = j To k
                Mean += 10 ^ (Values(i + l) / 20)
                SampleCount += 1
            Next
            ResultArray(i) = 20 * Math.Log10(Mean / SampleCount)
        Next
        Return ResultArray
    End Function
#End Region
#Region "Private Function Normalize"
    Private Function Normalize(ByVal Array() As Single) As Single()
        Dim j As Integer
        Dim AbsMax As Single
        Dim Result(Array.Length - 1) As Single
        AbsMax = AbsoluteMax(Array)
        For j = 0 To Array.Length - 1
            Result(j) = Array(j) / AbsMax
        Next
        Return Result
    End Function
#End Region
#Region "Private Sub ProcessErrorMessage"
    ''' <summary>
    ''' In remote mode, only MessageText1 is kept, and the completion code becomes ErrorOccurred.
    ''' Interactively, the progress box is hidden first so that the modal message box is not
    ''' covered, and both texts are shown on separate lines.
    ''' </summary>
    Private Sub ProcessErrorMessage(ByVal Caption As String, ByVal MessageText1 As String, ByVal MessageText2 As String)
        If _RemoteControlled Then
            _ErrorMessage = MessageText1
            _Success = CompletionCode.ErrorOccurred
        Else
            MeasureBox.Hide()
            MessageBox.Show(Text:=MessageText1 & vbCrLf & MessageText2, Caption:=Caption, Buttons:=MessageBoxButtons.OK, Icon:=MessageBoxIcon.Exclamation)
        End If
    End Sub
#End Region
#Region "Private Sub SortAscending"
    ''' <summary>
    ''' In-place bubble sort. After pass i, the last i elements are in their final places, so each
    ''' inner loop stops earlier. Statistics sorts the delay, S/N and time columns separately.
    ''' </summary>
    Private Sub SortAscending(ByRef Values() As Double)
        Dim i As Integer
        Dim j As Integer
        Dim temp As Double
        For i = 1 To Values.Length - 1
            For j = 1 To Values.Length - i
                If Values(j) < Values(j - 1) Then
                    temp = Values(j)
                    Values(j) = Values(j - 1)
                    Values(j - 1) = temp
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Date overload of the same bubble sort, used by Statistics to find the first and last
    ''' measurement times.
    ''' </summary>
    Private Sub SortAscending(ByRef Values() As Date)
        Dim i As Integer
        Dim j As Integer
        Dim temp As Date
        For i = 1 To Values.Length - 1
            For j = 1 To Values.Length - i
                If Values(j) < Values(j - 1) Then
                    temp = Values(j)
                    Values(j) = Values(j - 1)
                    Values(j - 1) = temp
                End If
            Next
        Next
    End Sub
#End Region
#Region "Private Function Average"
    ''' <summary>
    ''' Mean of Values(MinIndex) to Values(MaxIndex) inclusive. For example, 10 values with MinIndex
    ''' 1 and MaxIndex 7 average 7 values. A reversed or out-of-range window returns the NaN
    ''' sentinel instead of throwing.
    ''' </summary>
    Private Function Average(ByVal Values() As Double, ByVal MinIndex As Integer, ByVal MaxIndex As Integer) As Double
        Dim i As Integer
        Dim Sum As Double = NaN
        If MaxIndex >= MinIndex And Values.Length > MaxIndex And MinIndex >= 0 Then
            Sum = 0
            For i = MinIndex To MaxIndex
                Sum += Values(i)
            Next
            Sum = Sum / (MaxIndex - MinIndex + 1)
        End If
        Average = Sum
    End Function
#End Region
#Region "Private Sub UPVCommand"
    ''' <summary>
    ''' Sends one command, then pumps the message queue so that a break click or timer tick can run.
    ''' It then checks the instrument's error flag. In remote mode, an error stores the instrument's
    ''' error string and forces a break. Interactively, it shows a dialog where Abort forces a break
    ''' and any other choice continues. Callers must check _BreakMeasurement afterwards, because
    ''' nothing is thrown.
    ''' </summary>
    Private Sub UPVCommand(ByVal Command As String)
        UPVRemote.UPVCommand2(Command)
        Application.DoEvents()
        If UPVRemote.UPVError Then
            If _RemoteControlled Then
                _ErrorMessage = UPVRemote.UPVErrorString
                _BreakMeasurement = True
            Else
                Dim UPVErrorMessage As New UPVErrorMessage
                UPVErrorMessage.CommandText = Command
                UPVErrorMessage.MessageText = UPVRemote.UPVErrorString
                If UPVErrorMessage.ShowDialog() = Windows.Forms.DialogResult.Abort Then
                    _BreakMeasurement = True
                End If
                UPVErrorMessage.Dispose()
                UPVErrorMessage = Nothing
            End If
        End If
    End Sub
#End Region
#Region "Private Function UPVQuery"
    ''' <summary>
    ''' Same error handling as UPVCommand. The response text is returned even when an error was
    ''' flagged, so callers rely on the break check rather than on the content of the response.
    ''' </summary>
    Private Function UPVQuery(ByVal Command As String) As String
        Dim Response As String
        Response = UPVRemote.UPVQuery2(Command)
        Application.DoEvents()
        If UPVRemote.UPVError Then
            If _RemoteControlled Then
                _ErrorMessage = UPVRemote.UPVErrorString
                _BreakMeasurement = True
            Else
                Dim UPVErrorMessage As New UPVErrorMessage
                UPVErrorMessage.CommandText = Command
                UPVErrorMessage.MessageText = UPVRemote.UPVErrorString
                If UPVErrorMessage.ShowDialog() = Windows.Forms.DialogResult.Abort Then
                    _BreakMeasurement = True
                End If
                UPVErrorMessage.Dispose()
                UPVErrorMessage = Nothing
            End If
        End If
        UPVQuery = Response
    End Function
#End Region
#Region "Private Sub EndMeasuring"
    ''' <summary>
    ''' Common unwind path after a break: it stops the instrument sweep, hides the progress box and
    ''' sets the "Aborted" marker. It clears the flag so the next call starts clean, which is why
    ''' the callers return right after calling it.
    ''' </summary>
    Private Sub EndMeasuring()
        UPVRemote.EndSweep()
        MeasureBox.Hide()
        _ErrorMessage = "Aborted"
        _BreakMeasurement = False
    End Sub
#End Region
#Region "Compress"
    ''' <summary>
    ''' Reduces the curve in groups of CompressionFactor samples. Each output Y except the last is
    ''' the maximum of its group, and its X is taken from near the middle of the group. The last
    ''' output point is filled separately after the loop.
    ''' </summary>
    Private Function Compress(ByVal XValues() As Double, ByVal YValues() As Double, ByVal CompressionFactor As Byte) As Curve
        Dim j, k, n As Integer
        Dim Result As Curve
        ' Assigning a Double to an Integer rounds to the nearest value, with halves going to even.
        ' For example, 10 values with a factor of 3 give 10/3 + 0.5 = 3.83, so n = 4.
        n = (XValues.Length / CompressionFactor) + 0.5
        ReDim Result.XArray(n - 1)
        ReDim Result.YArray(n - 1)
        For j = 0 To n - 2
            ' Math.Round also rounds halves to even, so a factor of 3 picks offset 2 (from 1.5)
            ' and a factor of 5 picks offset 2 (from 2.5).
            Result.XArray(j) = XValues(CompressionFactor * j + Math.Round(CompressionFactor / 2))
            Result.YArray(j) = YValues(CompressionFactor * j)
            For k = 1 To CompressionFactor - 1
                If YValues(CInt(CompressionFactor * j + k)) > Result.YArray(j) Then
                    Result.YArray(j) = YValues(CompressionFactor * j + k)
                End If
            Next
        Next
        Result.XArray(n - 1) = YValues(XValues.Length - 1)
        Result.YArray(n - 1) = YValues((n - 1) * CompressionFactor)
        If Result.YArray.Length - 1 > (n - 1) * CompressionFactor Then
            For j = (n - 1) * CompressionFactor + 1 To Result.YArray.Length - 1
                If YValues(j) > Result.YArray(n - 1) Then
                    Result.YArray(n - 1) = YValues(j)
                End If
            Next
        End If
        Compress = Result
    End Function
#End Region
#Region "Assemble"
    ''' <summary>
    ''' Builds the comma-separated value list sent with the trace store commands. The first value
    ''' uses default formatting, and every later value uses "0.0######", which means at least one
    ''' decimal and up to seven. An empty array throws at index 0, and the Catch returns an empty
    ''' string.
    ''' </summary>
    Private Function Assemble(ByVal ValueArray() As Double) As String
        Dim i As Integer
        Dim Result As String = String.Empty
        Dim Length As Integer
        Length = ValueArray.Length - 1
        Try
            Result = ValueArray(0).ToString()
            For i = 1 To Length
                If i < ValueArray.Length Then
                    Result += "," + ValueArray(i).ToString("0.0######")
                End If
            Next
            Assemble = Result
        Catch Ex As Exception
            Assemble = String.Empty
        End Try
    End Function
#End Region
#Region "Maximum"
    ''' <summary>
    ''' Returns -1e10 for an empty array. CurveDiagram uses the result as the top of the Y axis.
    ''' </summary>
    Private Function Maximum(ByVal Array() As Double) As Double
        Dim j As Integer
        Dim Result As Double = -10 ^ 10
        For j = 0 To Array.Length - 1
            If Array(j) > Result Then
                Result = Array(j)
            End If
        Next
        Maximum = Result
    End Function
#End Region
#Region "Timeout Watchdog"
    ''' <summary>
    ''' A Windows Forms timer, so Tick runs on the UI thread and only when messages are being
    ''' pumped. It watches the acquisition started in the measuring functions.
    ''' </summary>
    Private WithEvents UPVWatch As New System.Windows.Forms.Timer
    ''' <summary>
    ''' The interval is in milliseconds and is truncated to Integer. The measuring functions pass
    ''' twice the acquisition time.
    ''' </summary>
    Private Sub StartUPVWatch(ByVal Interval As Double)
        UPVWatch.Interval = CInt(Interval)
        UPVWatch.Enabled = True
        UPVWatch.Start()
    End Sub
    Private Sub StopUPVWatch()
        UPVWatch.Stop()
        UPVWatch.Enabled = False
    End Sub
    ''' <summary>
    ''' Resumes with the interval that was last set, which is how the Retry choice in UPVWatch_Tick
    ''' waits for another full period.
    ''' </summary>
    Private Sub RestartUPVWatch()
        UPVWatch.Enabled = True
        UPVWatch.Start()
    End Sub
#End Region
#Region "Public Function LoadSetup"
    ''' <summary>
    ''' Configures the instrument for a measurement. Steps: load the setup state, load the optional
    ''' signal file, set the reference voltage, total level and input range, install the optional
    ''' generator and analyzer filter files, set peak-to-full-scale scaling and switch the output
    ''' on. After each command, a break ends the measurement and returns False. A missing signal
    ''' file is reported but does not stop the sequence, so the function can still return True.
    ''' </summary>
    Public Function LoadSetup(ByVal Input As Byte, _
                              ByVal OutCal As Double, _
                              ByVal InCal As Double, _
                              ByVal SetupFile As String, _
                              ByVal SignalFile As String, _
                              ByVal Gain As Double, _
                              ByVal GenFiltFile As String, _
                              ByVal AnFiltFile As String, _
                              ByVal ScaleToFS As Boolean) As Boolean
        Dim Success As Boolean = False
        Try
            ' A missing setup file is reported through ProcessErrorMessage, and no command is sent
            ' to the instrument.
            If File.Exists(SetupFile) Then
                UPVCommand("MMEMory:LOAD:STATe '" + SetupFile + "'")
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                If SignalFile <> "" Then
                    If File.Exists(SignalFile) Then
                        UPVCommand("MMEMory:LOAD:ARBitrary '" + SignalFile + "'")
                        If _BreakMeasurement Then
                            EndMeasuring()
                            Return False
                        End If
                        If _BreakMeasurement Then
                            EndMeasuring()
                            Return False
                        End If
                        MeasureBox.MeasurementText = "Delay"
                        MeasureBox.SignalText = SignalFile
                    Else
                        ProcessErrorMessage(Caption:="Load Setup", _
                                            MessageText1:="Wave file" & vbCrLf & "'" & SignalFile & "'" & vbCrLf & "does not exist.", _
                                            MessageText2:="Open existing wave file and re-try!")
                    End If
                End If
                ' Six fixed decimals. For example, 0.775 is sent as "0.775000 V".
                UPVCommand("SOURce:VOLTage:REFerence " + OutCal.ToString("0.000000") + " V")
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                ' Up to three decimals with none forced. For example, -3.5 is sent as "-3.5 DBR"
                ' and 0 as "0 DBR".
                UPVCommand("SOURce:VOLTage:TOTal " + Gain.ToString("0.###") + " DBR")
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                ' The Input number becomes part of the command header. For example, Input 2 with
                ' InCal 1.5 sends "SENSe:VOLTage:RANGe2:VALue 1.065".
                UPVCommand("SENSe:VOLTage:RANGe" + Input.ToString() + ":VALue " + (0.71 * InCal).ToString())
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                ' The generator filter file goes into user filter 9, and the analyzer filter file
                ' goes into user filter 8. Each takes three commands: set the filter to file mode,
                ' name the file, then select it for the source or the input.
                If GenFiltFile <> String.Empty Then
                    UPVCommand("SENSe:UFILter9 FILE")
                    If _BreakMeasurement Then
                        EndMeasuring()
                        Return False
                    End If
                    UPVCommand("SENSe:UFILter9:FNAMe '" + GenFiltFile + "'")
                    If _BreakMeasurement Then
                        EndMeasuring()
                        Return False
                    End If
                    UPVCommand("SOURce:FILTer UFIL9")
                    If _BreakMeasurement Then
                        EndMeasuring()
                        Return False
                    End If
                End If
                If AnFiltFile <> String.Empty Then
                    UPVCommand("SENSe:UFILter8 FILE")
                    If _BreakMeasurement Then
                        EndMeasuring()
                        Return False
                    End If
                    UPVCommand("SENSe:UFILter8:FNAMe '" + AnFiltFile + "'")
                    If _BreakMeasurement Then
                        EndMeasuring()
                        Return False
                    End If
                    UPVCommand("INPut:FILTer UFIL8")
                    If _BreakMeasurement Then
                        EndMeasuring()
                        Return False
                    End If
                End If
                If ScaleToFS Then
                    UPVCommand("SOURce:PLAY:SCALepktofs ON")
                    If _BreakMeasurement Then
                        EndMeasuring()
                        Return False
                    End If
                Else
                    UPVCommand("SOURce:PLAY:SCALepktofs OFF")
                    If _BreakMeasurement Then
                        EndMeasuring()
                        Return False
                    End If
                End If
                ' *WAI makes the instrument finish the preceding commands before it goes on, so
                ' the output is on only after the whole setup is applied.
                UPVCommand("OUTPUT ON; *WAI")
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                Success = True
            Else
                ProcessErrorMessage(Caption:="Load Setup", _
                                    MessageText1:="Setup file" & vbCrLf & "'" & SetupFile & "'" & vbCrLf & "does not exist.", _
                                    MessageText2:="Open existing setup file and re-try!")
                Success = False
            End If
        Catch ex As Exception
            ProcessErrorMessage(Caption:="Load Setup", _
                                MessageText1:="Error while loading setup.", _
                                MessageText2:=String.Empty)
            Success = False
        End Try
        Return Success
    End Function
#End Region
#Region "Public Function LoadSetup (UPV only, Analyzer and Generator channel input)"
    ''' <summary>
    ''' Variant that also routes channels. The analyzer channel's input is balanced, and the other
    ''' input, numbered 3 - AnalyzerChannel, is fed from the generator channel. Peak-to-full-scale
    ''' scaling is always off, and no filter files are loaded.
    ''' </summary>
    Public Function LoadSetup(ByVal GeneratorChannel As Byte, _
                              ByVal AnalyzerChannel As Byte, _
                              ByVal OutCal As Double, _
                              ByVal InCal As Double, _
                              ByVal SetupFile As String, _
                              ByVal SignalFile As String, _
                              ByVal Gain As Double) As Boolean
        Dim Success As Boolean = False
        Try
            If File.Exists(SetupFile) Then
                UPVCommand("MMEMory:LOAD:STATe '" + SetupFile + "'")
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                If SignalFile <> "" Then
                    If File.Exists(SignalFile) Then
                        UPVCommand("MMEMory:LOAD:ARBitrary '" + SignalFile + "'")
                        If _BreakMeasurement Then
                            EndMeasuring()
                            Return False
                        End If
                        If _BreakMeasurement Then
                            EndMeasuring()
                            Return False
                        End If
                        MeasureBox.MeasurementText = "Delay"
                        MeasureBox.SignalText = SignalFile
                    Else
                        ProcessErrorMessage(Caption:="Load Setup", _
                                            MessageText1:="Wave file" & vbCrLf & "'" & SignalFile & "'" & vbCrLf & "does not exist.", _
                                            MessageText2:="Open existing wave file and re-try!")
                    End If
                End If
                UPVCommand("OUTPut:CHANnel CH" & GeneratorChannel.ToString)
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                UPVCommand("INPut" & AnalyzerChannel.ToString() & ":TYPE BALanced")
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                ' Only analyzer channels 1 and 2 map to each other here. For example,
                ' AnalyzerChannel 1 with GeneratorChannel 2 sends "INPut2:TYPE GEN2", and
                ' AnalyzerChannel 2 selects INPut1.
                UPVCommand("INPut" & (3 - AnalyzerChannel).ToString() & ":TYPE GEN" & GeneratorChannel.ToString)
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                ' Waveform trace A shows the generator-fed input and trace B the analyzer input.
                ' For AnalyzerChannel 1, these are LEV2 and LEV1.
                UPVCommand("DISPlay:WAVeform:A:YSOurce LEV" & (3 - AnalyzerChannel).ToString)
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                UPVCommand("DISPlay:WAVeform:B:YSOurce LEV" & AnalyzerChannel.ToString)
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                UPVCommand("SOURce:VOLTage:REFerence " + OutCal.ToString("0.000000") + " V")
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                UPVCommand("SOURce:VOLTage:TOTal " + Gain.ToString("0.###") + " DBR")
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                UPVCommand("SENSe:VOLTage:RANGe" + AnalyzerChannel.ToString() + ":VALue " + (0.71 * InCal).ToString())
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                UPVCommand("SOURce:PLAY:SCALepktofs OFF")
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                UPVCommand("OUTPUT ON; *WAI")
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                Success = True
            Else
                ProcessErrorMessage(Caption:="Load Setup", _
                                    MessageText1:="Setup file" & vbCrLf & "'" & SetupFile & "'" & vbCrLf & "does not exist.", _
                                    MessageText2:="Open existing setup file and re-try!")
                Success = False
            End If
        Catch ex As Exception
            ProcessErrorMessage(Caption:="Load Setup", _
                                MessageText1:="Error while loading setup.", _
                                MessageText2:=String.Empty)
            Success = False
        End Try
        Return Success
    End Function
#End Region
#Region "Public Sub SetScreenshot"
    ''' <summary>
    ''' Prepares the sweep display and the hard copy that CurveDiagram later triggers. It sets
    ''' manual X source and scaling, fixed axis units and labels, graphics output to the clipboard
    ''' at Width x Height, and a clipboard profile file in WorkingDirectory. There are no break
    ''' checks, so errors surface only through UPVCommand's own handling.
    ''' </summary>
    Public Sub SetScreenshot(ByVal WorkingDirectory As String, ByVal Width As Integer, ByVal Height As Integer)
        UPVCommand("DISPlay:SWEep:B:YSOurce OFF")
        UPVCommand("DISPlay:SWEep:X:SOURce MANual")
        UPVCommand("DISPlay:SWEep:A:UNIT:AUTO OFF")
        UPVCommand("DISPlay:SWEep:A:UNIT:USER ''")
        UPVCommand("DISPlay:SWEep:A:LABel:AUTO OFF")
        UPVCommand("DISPlay:SWEep:A:LABel:USER 'Cross Correlation'")
        UPVCommand("DISPlay:SWEep:X:UNIT:AUTO OFF")
        UPVCommand("DISPlay:SWEep:X:UNIT:USER 'ms'")
        UPVCommand("DISPlay:SWEep:X:LABel:AUTO OFF")
        UPVCommand("DISPlay:SWEep:X:LABel:USER 'Time'")
        UPVCommand("DISPlay:SWEep:X:SCALing MANual")
        UPVCommand("HCOPy:SOURce GRAPhics")
        UPVCommand("HCOPy:DESTination CLIPboard")
        UPVCommand("HCOPy:GSIZe '" & Width.ToString & " x " & Height.ToString & "'")
        UPVCommand("SYSTem:PROFile:CLIPboard '" + WorkingDirectory + "/SmallHardcopy.gpf'")
    End Sub
#End Region
#Region "Public Sub CurveDiagram"
    ''' <summary>
    ''' Uploads the X and Y arrays as a sweep trace, sets the axis limits and triggers a hard copy
    ''' to the clipboard. It then polls the clipboard up to 5 times, 200 ms apart, for an image. It
    ''' tries the Bitmap format first and then an "image/bmp" stream. If neither appears, it returns
    ''' Nothing, and errors during polling are ignored.
    ''' </summary>
    Public Function CurveDiagram(ByVal XValues() As Double, ByVal YValues() As Double) As Image
        Dim i As Integer
        Dim DataString As String
        Dim Code As String
        Dim MaxValue As Double
        Dim XMaxValue As Double
        Dim MetaFileStream As Object
        Dim CBData As IDataObject
        Dim Formats() As String

        'Set picture
        MaxValue = Maximum(YValues)
        ' The right axis limit is taken from the second-to-last X value rather than the last one.
        XMaxValue = XValues(XValues.Length - 2)
        i = 0
        UPVCommand("DISPlay:SWEep:A:TOP " + MaxValue.ToString("0.0####") + " V")
        UPVCommand("DISPlay:SWEep:X:RIGHt " + XMaxValue.ToString("0.0####") + " Hz")
        DataString = Assemble(XValues)
        UPVCommand("TRAC:SWEep:STORE:AX " + DataString)
        DataString = Assemble(YValues)
        UPVCommand("TRAC:SWEep:STORE:AY " + DataString)
        ' SCPI display updates are turned on while the trace is redrawn and turned off again after
        ' the capture. The SHOW OFF/ON pair with *WAI forces a redraw with the new data.
        UPVCommand("SYSTem:DISPlay:SCPiupdate ON")
        UPVCommand("DISPlay:SWEep:SHOW OFF;*WAI")
        UPVCommand("DISPlay:SWEep:SHOW ON;*WAI")
        ' Clears the clipboard first so that an image left over from an earlier capture is not
        ' returned as this one.
        Clipboard.SetDataObject(String.Empty)
        UPVCommand("HCOP:IMM")
        Do
            i += 1
            Sleep(+200)
            Try
                CBData = Clipboard.GetDataObject()
                Formats = CBData.GetFormats()
                CurveDiagram = CBData.GetData(DataFormats.Bitmap)
                If CurveDiagram Is Nothing Then
                    MetaFileStream = CBData.GetData("image/bmp")
                    CurveDiagram = System.Drawing.Image.FromStream(MetaFileStream)
                End If
            Catch Exc As Exception
            End Try
        Loop Until CurveDiagram IsNot Nothing Or i >= 5
        UPVCommand("SYSTem:DISPlay:SCPiupdate OFF")
    End Function
#End Region
#Region "Public Function DelayMeasurement"
    ''' <summary>
    ''' One acquisition and evaluation. It triggers a capture, fetches both channels, normalizes
    ''' them and feeds the window starting at _StartDelay*48 to the correlator, sampling every
    ''' _SpeedFactor-th point. It then smooths the result, finds the two highest peaks and builds a
    ''' reduced curve of about 300 points in XValues and YValues. It returns True with DelayResult
    ''' still at the sentinel when the S/N is too low. A break returns False, and any exception also
    ''' returns False.
    ''' </summary>
    Public Function DelayMeasurement(ByVal MinDelay As Double, _
                                     ByVal CorrLength As Integer, _
                                     ByVal AnaLength As Integer, _
                                     ByVal MinSN As Double, _
                                     ByVal Bidirectional As Boolean, _
                                     ByRef XValues() As Double, _
                                     ByRef YValues() As Double, _
                                     ByRef DelayResult As Double, _
                                     ByRef SN As Double) As Boolean
        Dim CompressionFactor As Integer
        Dim i, j, k As Integer
        Dim Response As String
        Dim AcqTime As Double
        Dim SampleARef, SampleBRef As Single()
        ' For example, CorrLength 32768, _SpeedFactor 2 and AnaLength 725 give a correlator length
        ' of 16384 and a second argument of 34800.
        Dim Corr As New FastCorrelator(CInt(CorrLength / _SpeedFactor), Convert.ToInt32(AnaLength * 48), Bidirectional)
        Dim CorrResult() As Single
        Dim CurveArray As Curve
        Dim Value, DelayValue As Single
        Dim DoNotHide As Boolean = True
        Dim TimeOffset As Double
        Dim XArray As Single()
        Dim qInt As Double
        Dim LocalMaximum As Double
        Dim YArray As Single()
        Dim DelayInt, DelayExt, Index0, Index1 As Integer

        Try
            ' True when the box was hidden on entry, meaning this function shows it and later
            ' hides it. When a caller such as RunMultiple already shows the box, the box is left
            ' visible.
            DoNotHide = Not MeasureBox.Visible
            If DoNotHide Then
                MeasureBox.InfoText = "Delay"
                MeasureBox.Show()
            End If
            ' The sentinel is set before any instrument call, so every early return or exception
            ' leaves DelayResult marked as "no result".
            DelayResult = NaN
            If _SpeedFactor > 1 Then
                UPVCommand("SENSe:UFILter:PASSb " + (22000 / _SpeedFactor).ToString("0.##") + " HZ")
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                UPVCommand("INPut:FILTer UFIL1")
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
            End If
            UPVCommand("SOUR:PLAY:REST OFF") 'does not pause
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            Response = UPVQuery("SENSe7:TRIGger:TRCLength?")
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            AcqTime = 1000 * Val(Response) 'convert to msec
            ' With a 0.5 s trace, AcqTime is 500 and the watchdog fires after 1000 ms unless it is
            ' stopped first. The watchdog brackets UPVStartRestart, so a Tick while the call is
            ' running lets the user wait again or cancel.
            StartUPVWatch(2 * AcqTime) 'Start watchdog
            UPVRemote.UPVStartRestart()
            StopUPVWatch() 'Kill watchdog
            Response = UPVQuery("TRAC:WAV:LOAD:COUNt:AY?")
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            ' Val parses the leading number of the reply and gives 0 when there is none. The count
            ' tells UPVRealQuery how many values to read for each channel.
            PointCount = Val(Response)
            SampleARef = UPVRemote.UPVRealQuery("TRAC:WAV:LOAD:AY?", PointCount)
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            SampleBRef = UPVRemote.UPVRealQuery("TRAC:WAV:LOAD:BY?", PointCount)
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            ' Both channels are scaled to a peak magnitude of 1, so the correlation does not
            ' depend on the recorded levels.
            SampleARef = Normalize(SampleARef)
            SampleBRef = Normalize(SampleBRef)
            ' With the defaults, Index0 = 2352 and Index1 = 2352 + 34800 = 37152. Index1 is
            ' clamped to the last sample, and with a step of 2 the loop feeds every second sample
            ' pair.
            Index0 = Convert.ToInt32(_StartDelay * 48)
            Index1 = Index0 + Convert.ToInt32(AnaLength * 48)
            If Index1 > SampleARef.Length - 1 Then Index1 = SampleARef.Length - 1
            For i = Index0 To Index1 Step _SpeedFactor
                Corr.Update(SampleARef(i), SampleBRef(i))
            Next
            CorrResult = Corr.CorrelationResult

            PointCount = CorrResult.Length
            ' Smooth treats the values as levels in dB and averages up to 11 neighbouring points,
            ' which reduces small ripples before the peaks are searched.
            CorrResult = Smooth(CorrResult, 5)
            ReDim XArray(PointCount - 1)
            If Bidirectional Then
                ' Subtracting 0.001 before CInt rounds a .5 result down instead of to even.
                ' CorrLength 32768 gives 16384, and an odd 32769 gives 16384 rather than 16384 or
                ' 16385 depending on parity.
                TimeOffset = CInt(0.5 * CorrLength - 0.001)
            End If
            ' Each correlation index is converted back to full-rate samples and divided by 48.
            ' With _SpeedFactor 2, index 240 maps to 10. In bidirectional mode, index 8192 with an
            ' offset of 16384 maps to 0.
            For i = 0 To PointCount - 1
                If Bidirectional Then
                    XArray(i) = ((i * _SpeedFactor) - TimeOffset) / 48
                Else
                    XArray(i) = (i * _SpeedFactor) / 48
                End If
            Next
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If

            ' The two highest peaks of the smoothed curve, each required to dominate 20 points on
            ' either side, sorted by height. The first is the delay candidate and the second is
            ' the reference for S/N.
            CurveArray = AbsoluteMaxima(XArray, CorrResult, 20, 2)
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            ' Groups the curve into about 300 display points. A length of 16384 gives CInt(54.11)
            ' = 54 and 16384 \ 54 = 303 points. A correlation of 300 points or fewer gives a
            ' factor of 0, the integer division on the next line then throws, and the outer Catch
            ' returns False.
            CompressionFactor = CInt(XArray.Length / 300 - 0.5)
            ReDim YValues(PointCount \ CompressionFactor - 1)
            ReDim XValues(YValues.Length - 1)
            ' Each display point but the last takes the largest magnitude in its group and that
            ' sample's time. j starts at 1, so a group's first sample is not compared.
            For i = 0 To YValues.Length - 2
                YValues(i) = -10 ^ 20
                For j = 1 To CompressionFactor - 1
                    LocalMaximum = Math.Abs(CorrResult(CompressionFactor * i + j))
                    qInt = XArray(CompressionFactor * i + j)
                    If LocalMaximum > YValues(i) Then
                        YValues(i) = LocalMaximum
                        XValues(i) = qInt
                    End If
                Next
            Next
            ' The last display point is computed separately. Its X is
            ' CompressionFactor*(n-0.5)*_SpeedFactor/48, and its Y is the largest magnitude from
            ' index CompressionFactor*(n-2) to the end. With a factor of 54 and 303 points, X =
            ' 54*302.5*2/48 = 680.625, and the scan starts at index 16254.
            If CorrResult.Length > CompressionFactor * (YValues.Length - 3) + CompressionFactor Then
                XValues(YValues.Length - 1) = CompressionFactor * (YValues.Length - 0.5) * _SpeedFactor / 48
                YValues(YValues.Length - 1) = Math.Abs(CorrResult(CompressionFactor * (YValues.Length - 2)))
                For j = CompressionFactor * (YValues.Length - 2) + 1 To CorrResult.Length - 1
                    LocalMaximum = Math.Abs(CorrResult(j))
                    If LocalMaximum > YValues(YValues.Length - 1) Then
                        YValues(YValues.Length - 1) = LocalMaximum
                    End If
                Next
            End If
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            ' Picks the highest peak that lies beyond MinDelay. If the first peak is not beyond
            ' it, i stops on the second slot, which is the last one.
            i = -1
            Do
                i += 1
            Loop Until CurveArray.XArray(i) > MinDelay Or i = CurveArray.XArray.Length - 1
            ' S/N is the ratio of the chosen peak to the next lower peak. Peaks of 1.0 at 12.3 and
            ' 0.2 at 30 give 5. When the chosen peak is the last slot, there is nothing to
            ' compare, and S/N is 1.
            If i < CurveArray.XArray.Length - 1 Then
                SN = CurveArray.YArray(i) / CurveArray.YArray(i + 1)
            Else
                SN = 1
            End If
            If DoNotHide Then
                MeasureBox.Hide()
            End If
            ' Returns True but leaves DelayResult at the sentinel. RunMultiple and
            ' LengthRunMultiple then count the attempt as a failure and retry.
            If SN < MinSN Then
                _ErrorMessage = "S/N in delay measurement below specified minimum."
                Return True
            End If
            DelayResult = CurveArray.XArray(i)
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            Return True
        Catch ex As Exception
        End Try
        Return False
    End Function
#End Region
#Region "Public Function LengthDelayMeasurement"
    ''' <summary>
    ''' Same flow as DelayMeasurement, except that the correlator also gets CalcLength and is fed
    ''' through LengthUpdate. Every display point, including the last, comes from the grouping loop
    ''' before the last point is recalculated, and S/N can use a later peak beyond MinDelay.
    ''' </summary>
    Public Function LengthDelayMeasurement(ByVal MinDelay As Double, _
                                           ByVal CorrLength As Integer, _
                                           ByVal AnaLength As Integer, _
                                           ByVal CalcLength As Integer, _
                                           ByVal MinSN As Double, _
                                           ByVal Bidirectional As Boolean, _
                                           ByRef XValues() As Double, _
                                           ByRef YValues() As Double, _
                                           ByRef DelayResult As Double, _
                                           ByRef SN As Double) As Boolean
        Dim CompressionFactor As Integer
        Dim i, j, k As Integer
        Dim Response As String
        Dim AcqTime As Double
        Dim SampleARef, SampleBRef As Single()
        ' The fourth argument CalcLength is the only difference in construction from
        ' DelayMeasurement.
        Dim Corr As New FastCorrelator(CInt(CorrLength / _SpeedFactor), Convert.ToInt32(AnaLength * 48), Bidirectional, CalcLength)
        Dim CorrResult() As Single
        Dim CurveArray As Curve
        Dim Value, DelayValue As Single
        Dim DoNotHide As Boolean = True
        Dim TimeOffset As Double
        Dim XArray As Single()
        Dim qInt As Double
        Dim LocalMaximum As Double
        Dim YArray As Single()
        Dim DelayInt, DelayExt, Index0, Index1 As Integer

        Try
            DoNotHide = Not MeasureBox.Visible
            If DoNotHide Then
                MeasureBox.InfoText = "Delay"
                MeasureBox.Show()
            End If
            DelayResult = NaN
            If _SpeedFactor > 1 Then
                UPVCommand("SENSe:UFILter:PASSb " + (22000 / _SpeedFactor).ToString("0.##") + " HZ")
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                UPVCommand("INPut:FILTer UFIL1")
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
            End If
            UPVCommand("SOUR:PLAY:REST OFF") 'does not pause
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            Response = UPVQuery("SENSe7:TRIGger:TRCLength?")
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            AcqTime = 1000 * Val(Response) 'convert to msec
            StartUPVWatch(2 * AcqTime) 'Start watchdog
            UPVRemote.UPVStartRestart()
            StopUPVWatch() 'Kill watchdog
            Response = UPVQuery("TRAC:WAV:LOAD:COUNt:AY?")
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            PointCount = Val(Response)
            SampleARef = UPVRemote.UPVRealQuery("TRAC:WAV:LOAD:AY?", PointCount)
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            SampleBRef = UPVRemote.UPVRealQuery("TRAC:WAV:LOAD:BY?", PointCount)
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            SampleARef = Normalize(SampleARef)
            SampleBRef = Normalize(SampleBRef)

            Index0 = Convert.ToInt32(_StartDelay * 48)
            Index1 = Index0 + Convert.ToInt32(AnaLength * 48)
            If Index1 > SampleARef.Length - 1 Then Index1 = SampleARef.Length - 1
            For i = Index0 To Index1 Step _SpeedFactor
                Corr.LengthUpdate(SampleARef(i), SampleBRef(i))
            Next
            CorrResult = Corr.CorrelationResult
            PointCount = CorrResult.Length
            CorrResult = Smooth(CorrResult, 5)
            ReDim XArray(PointCount - 1)
            If Bidirectional Then
                TimeOffset = CInt(0.5 * CorrLength - 0.001)
            End If
            For i = 0 To PointCount - 1
                If Bidirectional Then
                    XArray(i) = ((i * _SpeedFactor) - TimeOffset) / 48
                Else
                    XArray(i) = (i * _SpeedFactor) / 48
                End If
            Next
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If

            CurveArray = AbsoluteMaxima(XArray, CorrResult, 20, 2)
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            CompressionFactor = CInt(XArray.Length / 300 - 0.5)
            ReDim YValues(PointCount \ CompressionFactor - 1)
            ReDim XValues(YValues.Length - 1)
            ' Unlike DelayMeasurement, this loop also fills the last point. Its indices stay
            ' inside the array because the point count is PointCount \ CompressionFactor.
            For i = 0 To YValues.Length - 1
                YValues(i) = -10 ^ 20
                For j = 1 To CompressionFactor - 1
                    LocalMaximum = Math.Abs(CorrResult(CompressionFactor * i + j))
                    qInt = XArray(CompressionFactor * i + j)
                    If LocalMaximum > YValues(i) Then
                        YValues(i) = LocalMaximum
                        XValues(i) = qInt
                    End If
                Next
            Next
            ' The condition reduces to CorrResult.Length > CompressionFactor*(n-1). For 16384
            ' points with a factor of 54, 16384 > 16308, so the last point is recalculated from
            ' index 16254 to the end.
            If CorrResult.Length > CompressionFactor * (YValues.Length - 2) + CompressionFactor Then
                XValues(YValues.Length - 1) = CompressionFactor * (YValues.Length - 0.5) * _SpeedFactor / 48
                YValues(YValues.Length - 1) = Math.Abs(CorrResult(CompressionFactor * (YValues.Length - 2)))
                For j = CompressionFactor * (YValues.Length - 2) + 1 To CorrResult.Length - 1
                    LocalMaximum = Math.Abs(CorrResult(j))
                    If LocalMaximum > YValues(YValues.Length - 1) Then
                        YValues(YValues.Length - 1) = LocalMaximum
                    End If
                Next
            End If
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            i = -1
            Do
                i += 1
            Loop Until CurveArray.XArray(i) > MinDelay Or i = CurveArray.XArray.Length - 1
            ' S/N starts at 10 and is replaced by the ratio to each later peak that lies beyond
            ' MinDelay. With two peaks at most one ratio applies, otherwise 10 stays.
            If i < CurveArray.XArray.Length - 1 Then
                Dim MaxSNCalibrationValue As Double = 10
                SN = MaxSNCalibrationValue
                For j = i + 1 To CurveArray.XArray.Length - 1
                    If CurveArray.XArray(j) > MinDelay Then SN = CurveArray.YArray(i) / CurveArray.YArray(j)
                Next
            Else
                SN = 1
            End If
            If DoNotHide Then
                MeasureBox.Hide()
            End If
            If SN < MinSN Then
                _ErrorMessage = "S/N in delay measurement below specified minimum."
                Return True
            End If
            DelayResult = CurveArray.XArray(i)
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            Return True
        Catch ex As Exception
        End Try
        Return False
    End Function
#End Region
#Region "Public Function RunMultiple"
    ''' <summary>
    ''' Runs Count delay measurements on the signal currently loaded in the generator. It proceeds
    ''' only when the generator function is "PLAY", picks correlation and analysis lengths from
    ''' known signal file names and adds one result row per iteration to Result. It also collects
    ''' these rows in NewRows for Statistics. Each iteration retries until a delay is found or the
    ''' retries run out. Returning True means every NewRows entry is filled.
    ''' </summary>
    Public Function RunMultiple(ByVal Direction As String, _
                                ByVal SpeedFactor As Byte, _
                                ByVal MinSN As Double, _
                                ByVal MinDelay As Double, _
                                ByVal Subtract As Double, _
                                ByVal Count As Integer, _
                                ByVal CurveDirectory As String, _
                                ByVal Identifier As String, _
                                ByRef Result As TableCollection.DelayResultDataTable, _
                                ByRef NewRows() As DataRow, _
                                ByRef Break As Boolean) As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim CorrLength As Integer = 32768
        Dim AnaLength As Integer = 725
        Dim ProfileDirectory As String = String.Empty
        Dim FileName As String
        Dim SubResult As Double
        Dim Signal As String
        Dim Response As String
        Dim Speed As String
        Dim OK As Boolean
        Dim Signal2 As String
        Dim Length As Integer
        Dim Delay As Double
        Dim Delay0, Delay1, SignalToNoise As Double
        Dim XArray() As Double
        Dim YArray() As Double
        Dim NewRow As TableCollection.DelayResultRow

        Try
            ' Clears a break left from an earlier run and sets the decimation factor that
            ' DelayMeasurement reads through _SpeedFactor.
            _BreakMeasurement = False
            _SpeedFactor = SpeedFactor
            MeasureBox.MeasurementText = "Delay " + Direction
            MeasureBox.IterationText = String.Empty
            MeasureBox.Show()
            ResultBox.ResultType = "Delay"
            Application.DoEvents()
            Speed = UPVQuery("SOUR:FUNC?")
            If _BreakMeasurement Then
                EndMeasuring()
                Return False
            End If
            If Speed = "PLAY" Then
                Signal2 = UPVQuery("MMEM:LOAD:ARB?")
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                ' Keeps the text after the last backslash and trims a trailing quote. For example,
                ' 'C:\Sig\CSS_64k_48kHz.wav' becomes CSS_64k_48kHz.wav. When this pass leaves the
                ' length unchanged, the same step is repeated with '/'.
                Signal = Signal2.Substring(Signal2.LastIndexOf("\"c) + 1).TrimEnd("'"c)
                If Signal.Length = Signal2.Length Then
                    Signal = Signal2.Substring(Signal2.LastIndexOf("/"c) + 1).TrimEnd("'"c)
                End If
                ' Unknown names keep the defaults of 32768 and 725. The 64k signal doubles both
                ' values.
                Select Case Signal
                    Case "CSS_32k_48kHz.wav"
                        CorrLength = 32768
                        AnaLength = 725
                    Case "CSS_64k_48kHz.wav"
                        CorrLength = 65536
                        AnaLength = 1450
                End Select
                Length = CInt(48 * AnaLength / 250)
                ReDim NewRows(Count - 1)
                For i = 1 To Count
                    k = 0
                    MeasureBox.IterationText = "Iteration " + i.ToString
                    Application.DoEvents()
                    If _BreakMeasurement Then
                        MeasureBox.Hide()
                        Return False
                    End If
                    ' The row's time is stamped before the first attempt, so the time of a row
                    ' that needed retries is that of its first attempt.
                    NewRow = Result.NewDelayResultRow
                    NewRow("Time") = Date.Now
                    ' k counts failed attempts in this iteration. Both a False return and a True
                    ' return with the sentinel delay count as failures unless the failure was an
                    ' abort.
                    Do
                        If DelayMeasurement(MinDelay, CorrLength, AnaLength, MinSN, False, XArray, YArray, Delay, SignalToNoise) Then
                            If Delay < NaN Then
                                ' A fixed offset is removed from each result. For example, 12.345
                                ' - 2.000 gives 10.345, shown as "10.345 ms".
                                SubResult = Delay - Subtract
                                NewRow("No") = i
                                NewRow("Direction") = Direction
                                NewRow("Signal") = Signal
                                NewRow("SpeedFactor") = SpeedFactor
                                NewRow("SubtractDelay") = Subtract
                                NewRow("Delay") = SubResult
                                NewRow("SignalToNoise") = SignalToNoise
                                ResultBox.Direction = Direction
                                ResultBox.Signal = Signal
                                ResultBox.MainResult = SubResult.ToString("0.000 ms")
                                ResultBox.SecondaryResult = SignalToNoise.ToString("0.000")
                                If _ShowCurve Then ResultBox.CurvePicture = CurveDiagram(XArray, YArray)
                                ResultBox.Location = New System.Drawing.Point(MeasureBox.Location.X + 46, MeasureBox.Location.Y + MeasureBox.Height + 10)
                                ResultBox.Show()
                                If CurveDirectory <> String.Empty Then
                                    If Not Directory.Exists(CurveDirectory) Then
                                        Directory.CreateDirectory(CurveDirectory)
                                    End If
                                    ' One text file per result, named from the current time to the
                                    ' second. An existing file with the same name is deleted
                                    ' first.
                                    FileName = CurveDirectory + "\" + DateTime.Now.ToString("yyMMdd-hhmmss") + ".txt"
                                    NewRow("CrossCorrelationFile") = FileName
                                    If File.Exists(FileName) Then File.Delete(FileName)
                                    ' Uses file number 1 through the Visual Basic file functions.
                                    ' FileClose() in the Catch closes every open file number if
                                    ' writing fails.
                                    FileOpen(1, FileName, OpenMode.Output)
                                    For j = 0 To XArray.Length - 1
                                        ' Each line is X, a tab, then Y, both with six decimals,
                                        ' taken from the reduced display curve.
                                        PrintLine(1, (XArray(j).ToString("0.000000") + vbTab + YArray(j).ToString("0.000000")))
                                    Next
                                    FileClose(1)
                                End If
                                Result.Rows.Add(NewRow)
                                NewRows(i - 1) = NewRow
                            Else
                                ' "Aborted" means EndMeasuring ran, so the whole run ends instead
                                ' of retrying.
                                If _ErrorMessage = "Aborted" Then
                                    MeasureBox.Hide()
                                    ResultBox.Hide()
                                    Return False
                                End If
                                k += 1
                            End If
                        Else
                            If _ErrorMessage = "Aborted" Then
                                MeasureBox.Hide()
                                ResultBox.Hide()
                                Return False
                            End If
                            k += 1
                        End If
                    Loop Until Delay < NaN Or k > _MaxRetry
                    ' When the retries run out, the last stored error message is reported and the
                    ' run stops. Earlier iterations' rows stay in Result.
                    If k > _MaxRetry Then
                        ProcessErrorMessage(String.Empty, ErrorMessage, String.Empty)
                        MeasureBox.Hide()
                        ResultBox.Hide()
                        Return False
                    End If
                Next
            Else
                ' Any generator function other than "PLAY" ends the run without measuring.
                _ErrorMessage = "Inappropriate Setup"
                MeasureBox.Hide()
                ResultBox.Hide()
                Return False
            End If
            MeasureBox.Hide()
            ResultBox.Hide()
            Return True
        Catch ex As Exception
            MeasureBox.Hide()
            FileClose()
            ProcessErrorMessage(String.Empty, "Error in DelayMeasurementFunctions.RunMultiple", String.Empty)
            Return False
        End Try
    End Function
#End Region
#Region "Public Function LengthRunMultiple"
    ''' <summary>
    ''' Variant of RunMultiple that uses LengthDelayMeasurement with a caller-given CalcLength and
    ''' caller-given default lengths, which known signal names override. It prepares the hard-copy
    ''' settings once through SetScreenshot and, with ShowCurve, places the boxes so the curve image
    ''' fits next to the progress box. The CalcLength is stored in the row's "Length" column.
    ''' </summary>
    Public Function LengthRunMultiple(ByVal Direction As String, _
                                ByVal SpeedFactor As Byte, _
                                ByVal CorrLength As Integer, _
                                ByVal AnaLength As Integer, _
                                ByVal CalcLength As Integer, _
                                ByVal MinSN As Double, _
                                ByVal MinDelay As Double, _
                                ByVal Subtract As Double, _
                                ByVal Count As Integer, _
                                ByVal CurveDirectory As String, _
                                ByVal WorkingDirectory As String, _
                                ByVal Identifier As String, _
                                ByRef Result As TableCollection.DelayResultDataTable, _
                                ByRef NewRows() As DataRow, _
                                ByRef Break As Boolean) As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim FileName As String
        Dim SubResult As Double
        Dim Signal As String
        Dim Response As String
        Dim Speed As String
        Dim OK As Boolean
        Dim Signal2 As String
        Dim Length As Integer
        Dim Delay As Double
        Dim Delay0, Delay1, SignalToNoise As Double
        Dim XArray() As Double
        Dim YArray() As Double
        Dim NewRow As TableCollection.DelayResultRow
        Dim ProfileDirectory As String = String.Empty
        Dim Curve As System.Drawing.Image
        Try
            _BreakMeasurement = False
            _SpeedFactor = SpeedFactor
            If _ShowCurve Then
                MeasureBox.StartPosition = FormStartPosition.Manual
                ' Centres a 600 x 200 area on Form1. For example, a form at (100, 50) of size 1000
                ' x 700 places the box at (300, 300).
                MeasureBox.Location = New System.Drawing.Point(Form1.Location.X + CInt((Form1.Width - 600) / 2), CInt(Form1.Location.Y + (Form1.Height - 200) / 2))
            End If
            MeasureBox.MeasurementText = "Delay " + Direction
            MeasureBox.IterationText = String.Empty
            MeasureBox.Show()
            ResultBox.ResultType = "Delay"
            Application.DoEvents()
            ' Runs once per call, before any measurement, so CurveDiagram can copy the graphics at
            ' 280 x 200 later.
            SetScreenshot(WorkingDirectory, 280, 200)
            Speed = UPVQuery("SOUR:FUNC?")
            If _BreakMeasurement Then
                MeasureBox.Hide()
                ResultBox.Hide()
                Return False
            End If
            If Speed = "PLAY" Then
                Signal2 = UPVQuery("MMEM:LOAD:ARB?")
                If _BreakMeasurement Then
                    EndMeasuring()
                    Return False
                End If
                Signal = Signal2.Substring(Signal2.LastIndexOf("\"c) + 1).TrimEnd("'"c)
                If Signal.Length = Signal2.Length Then
                    Signal = Signal2.Substring(Signal2.LastIndexOf("/"c) + 1).TrimEnd("'"c)
                End If
                ' The third name selects the same lengths as the 64k signal. Unknown names keep
                ' the CorrLength and AnaLength passed in.
                Select Case Signal
                    Case "CSS_32k_48kHz.wav"
                        CorrLength = 32768
                        AnaLength = 725
                    Case "CSS_64k_48kHz.wav"
                        CorrLength = 65536
                        AnaLength = 1450
                    Case "ef1_2nd_SWB.wav"
                        CorrLength = 65536
                        AnaLength = 1450
                End Select
                Length = CInt(48 * AnaLength / 250)
                ReDim NewRows(Count - 1)
                For i = 1 To Count
                    k = 0
                    MeasureBox.IterationText = "Iteration " + i.ToString
                    Application.DoEvents()
                    If _BreakMeasurement Then
                        MeasureBox.Hide()
                        ResultBox.Hide()
                        Return False
                    End If
                    NewRow = Result.NewDelayResultRow
                    NewRow("Time") = Date.Now
                    Do
                        If LengthDelayMeasurement(MinDelay, CorrLength, AnaLength, CalcLength, MinSN, False, XArray, YArray, Delay, SignalToNoise) Then
                            If Delay < NaN Then
                                SubResult = Delay - Subtract
                                NewRow("No") = i
                                NewRow("Direction") = Direction
                                NewRow("Signal") = Signal
                                NewRow("SpeedFactor") = SpeedFactor
                                NewRow("SubtractDelay") = Subtract
                                NewRow("Length") = CalcLength
                                NewRow("Delay") = SubResult
                                NewRow("SignalToNoise") = SignalToNoise
                                ResultBox.Direction = Direction
                                ResultBox.Signal = Signal
                                ResultBox.MainResult = SubResult.ToString("0.000 ms")
                                ResultBox.SecondaryResult = SignalToNoise.ToString("0.000")
                                If _ShowCurve Then
                                    Curve = CurveDiagram(XArray, YArray)
                                    ' CurveDiagram returns Nothing when no image reached the
                                    ' clipboard, and the previous picture is then kept.
                                    If Not Curve Is Nothing Then
                                        ResultBox.CurvePicture = Curve
                                    End If
                                    ResultBox.Location = New System.Drawing.Point(MeasureBox.Location.X + 300, MeasureBox.Location.Y - 75)
                                Else
                                    ResultBox.Location = New System.Drawing.Point(MeasureBox.Location.X - 4, MeasureBox.Location.Y + MeasureBox.Height + 10)
                                End If
                                ResultBox.Show()
                                If CurveDirectory <> String.Empty Then
                                    If Not Directory.Exists(CurveDirectory) Then
                                        Directory.CreateDirectory(CurveDirectory)
                                    End If
                                    FileName = CurveDirectory + "\" + DateTime.Now.ToString("yyMMdd-HHmmss") + ".txt"
                                    NewRow("CrossCorrelationFile") = FileName
                                    If File.Exists(FileName) Then File.Delete(FileName)
                                    FileOpen(1, FileName, OpenMode.Output)
                                    For j = 0 To XArray.Length - 1
                                        PrintLine(1, (XArray(j).ToString("0.000000") + vbTab + YArray(j).ToString("0.000000")))
                                    Next
                                    FileClose(1)
                                End If
                                Result.Rows.Add(NewRow)
                                NewRows(i - 1) = NewRow
                            Else
                                If _ErrorMessage = "Aborted" Then
                                    MeasureBox.Hide()
                                    ResultBox.Hide()
                                    Return False
                                End If
                                k += 1
                            End If
                        Else
                            If _ErrorMessage = "Aborted" Then
                                MeasureBox.Hide()
                                ResultBox.Hide()
                                Return False
                            End If
                            k += 1
                        End If
                    Loop Until Delay < NaN Or k > _MaxRetry
                    If k > _MaxRetry Then
                        ProcessErrorMessage(String.Empty, ErrorMessage, String.Empty)
                        MeasureBox.Hide()
                        ResultBox.Hide()
                        Return False
                    End If
                Next
            Else
                _ErrorMessage = "Inappropriate Setup"
                MeasureBox.Hide()
                ResultBox.Hide()
                Return False
            End If
            MeasureBox.Hide()
            ResultBox.Hide()
            ' The centred start position is restored only on this successful path.
            MeasureBox.StartPosition = FormStartPosition.CenterScreen
            Return True
        Catch ex As Exception
            MeasureBox.Hide()
            FileClose()
            ProcessErrorMessage(String.Empty, "Error in DelayMeasurementFunctions.RunMultiple", String.Empty)
            Return False
        End Try
    End Function
#End Region
#Region "Public Function Statistics"
    ''' <summary>
    ''' Summarizes the rows of one run. It sorts the delay, S/N and time columns independently, so
    ''' each minimum and maximum may come from a different row. It copies the descriptive columns
    ''' from the first row and computes a trimmed mean of the delays. It tags the summary row and
    ''' every source row with Identifier. With no rows, an empty row is returned and not added to
    ''' the table.
    ''' </summary>
    Public Function Statistics(ByVal Direction As String, _
                               ByVal IgnoreHighest As Integer, _
                               ByVal IgnoreLowest As Integer, _
                               ByVal Identifier As String, _
                               ByRef ResultsTable As TableCollection.DelayResultDataTable, _
                               ByRef StatisticsTable As TableCollection.DelayStatisticsDataTable, _
                               ByRef NewRows() As DataRow) As DataRow
        Dim NewStatisticsRow As TableCollection.DelayStatisticsRow = StatisticsTable.NewRow
        Dim PointCount As Integer
        Dim Delay() As Double
        Dim SignalToNoise() As Double
        Dim Time() As Date
        Dim i As Integer

        Try
            PointCount = NewRows.Length
            If PointCount > 0 Then
                ReDim SignalToNoise(PointCount - 1)
                ReDim Delay(PointCount - 1)
                ReDim Time(PointCount - 1)
                For i = 0 To PointCount - 1
                    ' Every entry must be a filled row, which RunMultiple guarantees only when it
                    ' returns True. A Nothing entry throws and ends in the Catch.
                    Delay(i) = NewRows(i)("Delay")
                    SignalToNoise(i) = NewRows(i)("SignalToNoise")
                    Time(i) = NewRows(i)("Time")
                Next
                SortAscending(Delay)
                SortAscending(SignalToNoise)
                SortAscending(Time)
                NewStatisticsRow("No") = StatisticsTable.Rows.Count + 1
                NewStatisticsRow("Select") = True
                NewStatisticsRow("Direction") = Direction
                NewStatisticsRow("Signal") = NewRows(0)("Signal")
                NewStatisticsRow("Length") = NewRows(0)("Length")
                NewStatisticsRow("SpeedFactor") = NewRows(0)("SpeedFactor")
                NewStatisticsRow("SubtractDelay") = NewRows(0)("SubtractDelay")
                NewStatisticsRow("StartTime") = Time(0)
                NewStatisticsRow("EndTime") = Time(Time.Length - 1)


                ' Trimmed mean over the sorted delays. For example, [10.1, 10.2, 10.3, 10.4, 12.0]
                ' with 1 ignored at each end averages indices 1 to 3, giving 10.3. Ignoring more
                ' values than exist gives the NaN sentinel.
                NewStatisticsRow("DelayAverage") = Average(Delay, IgnoreLowest, Delay.Length - IgnoreHighest - 1)
                NewStatisticsRow("DelayMax") = Delay(Delay.Length - 1)
                NewStatisticsRow("DelayMin") = Delay(0)
                NewStatisticsRow("SNMax") = SignalToNoise(SignalToNoise.Length - 1)
                NewStatisticsRow("SNMin") = SignalToNoise(0)
                NewStatisticsRow("AverageIdentifier") = Identifier
                StatisticsTable.Rows.Add(NewStatisticsRow)
                For i = 0 To PointCount - 1
                    NewRows(i)("AverageIdentifier") = Identifier
                Next
            End If
            ' The row is returned even when it was not added, and in the Catch as well, so callers
            ' get a row in every case.
            Statistics = NewStatisticsRow
        Catch ex As Exception
            ProcessErrorMessage(String.Empty, "Error in DelayMeasurementFunctions.RunMultiple", String.Empty)
            Statistics = NewStatisticsRow
        End Try
    End Function
#End Region
#Region "Public Sub BreakMeasurement"
    ''' <summary>
    ''' Only sets the flag. A running measurement notices it at its next check after an instrument
    ''' call or message pump.
    ''' </summary>
    Public Sub BreakMeasurement()
        _BreakMeasurement = True
    End Sub
#End Region
#Region "Public Property SpeedFactor"
    Public Property SpeedFactor() As Byte
        Get
            Return _SpeedFactor
        End Get
        Set(ByVal Value As Byte)
            _SpeedFactor = Value
        End Set
    End Property
#End Region
#Region "Public Property StartDelay"
    Public Property StartDelay() As Double
        Get
            Return _StartDelay
        End Get
        Set(ByVal Value As Double)
            _StartDelay = Value
        End Set
    End Property
#End Region
#Region "Public Property MaxRetry"
    Public Property MaxRetry() As Integer
        Get
            Return _MaxRetry
        End Get
        Set(ByVal Value As Integer)
            _MaxRetry = Value
        End Set
    End Property
#End Region
#Region "Public Property ShowCurve"
    Public Property ShowCurve() As Boolean
        Get
            Return _ShowCurve
        End Get
        Set(ByVal value As Boolean)
            _ShowCurve = value
        End Set
    End Property
#End Region
#Region "Public Read Only Property CrossCorrXValues"
    ''' <summary>
    ''' Returns the field's array itself, so callers see and can change the same elements.
    ''' </summary>
    Public ReadOnly Property CrossCorrXValues() As Double()
        Get
            Return _XField
        End Get
    End Property
#End Region
#Region "Public Read Only Property CrossCorrYValues"
    Public ReadOnly Property CrossCorrYValues() As Double()
        Get
            Return _YField
        End Get
    End Property
#End Region
#Region "Public ReadOnly Property ErrorMessage"
    Public ReadOnly Property ErrorMessage() As String
        Get
            Return _ErrorMessage
        End Get
    End Property
#End Region
#Region "BreakPressed Event Handler"
    ''' <summary>
    ''' Besides setting the flag, this ends the instrument sweep at once, so an acquisition in
    ''' progress stops without waiting for the next check.
    ''' </summary>
    Private Sub MeasureBox_BreakMeasurement() Handles MeasureBox.BreakMeasurement
        _BreakMeasurement = True
        UPVRemote.EndSweep()
    End Sub
#End Region
#Region "UPVWatch Event Handler"
    ''' <summary>
    ''' Stops the timer first so that it does not fire again while the modal dialog is open. Retry
    ''' restarts it with the same interval and shows the progress box again. Cancel sets the break
    ''' flag and ends the sweep, and the measuring function then unwinds at its next flag check.
    ''' </summary>
    Private Sub UPVWatch_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UPVWatch.Tick
        UPVWatch.Stop()
        UPVWatch.Enabled = False
        _MeasureBox.Hide()
        If MessageBox.Show("UPV measurement does not terminate." & vbCrLf & _
                           "Click 'Retry' to continue waiting." & vbCrLf & _
                           "Click 'Cancel' to break the measurement.", _
            "Timer expired", _
            MessageBoxButtons.RetryCancel, _
            MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Retry Then
            RestartUPVWatch()
            MeasureBox.Show()
        Else
            _BreakMeasurement = True
            UPVRemote.EndSweep()
        End If
    End Sub
#End Region
End Class
