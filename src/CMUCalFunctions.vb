' Drives the measurement instrument through text commands to calibrate decoder, encoder, mobile
' and in/out levels, and to run repeated speech-quality measurements whose results go into result
' and statistics tables. Every instrument call goes through UPVCommand or UPVQuery. On an
' instrument error these either ask the user or, with RemoteControlled set, store ErrorMessage and
' raise the shared _BreakMeasurement flag. Most routines test that flag after each call and unwind
' through EndMeasuring, while the In/Out calibrations test UPVRemote.UPVError instead.
' Calibrations return linear values or the NaN marker, and several take an earlier calibration
' value such as DecoderCalValue to derive their target level. RunMultipleOnSingle returns its rows
' through NewRows, the input SingleSignalStatistics expects, and MultipleSignalStatistics can
' merge the resulting statistics rows.
Imports System.IO
Public Class CMUCalFunctions
    ''' <summary>
    ''' A finite Double used as the failure marker, not Double.NaN, so plain = comparisons such as
    ''' the RunSingle check in RunMultipleOnSingle work with it, while Double.IsNaN would never
    ''' report it. Callers must compare against this constant to detect a failed calibration or run.
    ''' </summary>
    Const NaN As Double = 3.402823466385E+38             'value marking an invalid result
    ''' <summary>
    ''' Only ErrorOccurred is ever assigned in this class, by ProcessErrorMessage; Success starts at
    ''' Idle and none of the other values is set here.
    ''' </summary>
    Enum CompletionCode                                 'success code values
        Idle = 0
        Running = 1
        ErrorOccurred = 2
        Completed = 3
        Aborted = 4
        Timeout = 5
    End Enum
    ''' <summary>
    ''' Return type of the In/Out calibrations; both fields start as NaN and receive values only
    ''' when the fitted ascending slope passes the 0.8 to 1.2 check.
    ''' </summary>
    Structure ValuePair                                  'pair of floating point values
        Dim AValue As Double
        Dim BValue As Double
    End Structure
    ''' <summary>
    ''' Generator levels in dBV of the last In/Out sweep, lowest at index 0. It stays Nothing until
    ''' InOutCal, InOutSpeechCal or InOutSpeechCal2 finishes its level loop, and a sweep broken
    ''' inside that loop leaves the previous arrays in place.
    ''' </summary>
    Public ReadOnly Property IOCurveXValues() As Double()       'for requesting result sets from
        Get                                                     'outside the class
            Return _IOCurveXValues
        End Get
    End Property
    ''' <summary>
    ''' Measured levels matching IOCurveXValues index for index; InOutSpeechCal stores each reading
    ''' with 24.7 added.
    ''' </summary>
    Public ReadOnly Property IOCurveYValues() As Double()       'for requesting result sets from
        Get                                                     'outside the class
            Return _IOCurveYValues
        End Get
    End Property
    ''' <summary>
    ''' Blocks for DelayTime milliseconds through ProgramMonitoring; EncoderCal and EncoderCalOnly
    ''' use it for a 200 ms settle after changing the source level.
    ''' </summary>
    Private Sub Delay(ByVal DelayTime As Long)              'DelayTime in milliseconds
        ProgramMonitoring.Delay(DelayTime)
    End Sub
    ''' <summary>
    ''' Arithmetic mean of every element, e.g. {2, 4, 9} sums to 15 and gives 5. An empty array
    ''' gives 0/0, which is Double.NaN and not the class NaN marker. A Nothing array throws
    ''' NullReferenceException, which Regression does not catch because it calls this before its
    ''' Try.
    ''' </summary>
    Private Function Average(ByVal Array() As Double) As Double    'Calculates the average of the Values in the array
        Dim Counter As Integer
        Dim Avg As Double = 0

        For Counter = 0 To Array.Length - 1
            Avg = Avg + Array(Counter)
        Next
        Avg = Avg / Array.Length
        Average = Avg
    End Function
    ''' <summary>
    ''' Ordinary least-squares fit of y = Slope·x + Intercept over paired arrays, with Deviation set
    ''' to the mean squared residual. Worked example matching the next comment: X {0, 1, 2} and Y
    ''' {3, 4.5, 6} have means 1 and 4.5, Sxy = 16.5 − 3·1·4.5 = 3, Sxx = 5 − 3·1·1 = 2, so Slope
    ''' 1.5, Intercept 4.5 − 1.5 = 3 and Deviation 0. The In/Out calibrations call it on sliding
    ''' windows and keep the window with the smallest Deviation.
    ''' </summary>
    Private Sub Regression(ByVal XArray() As Double, ByVal YArray() As Double, ByRef Slope As Double, ByRef Intercept As Double, ByRef Deviation As Double) 'does the actual regression calculation
        Dim Counter As Integer          ' Example: f(x) = 1.5x + 3, "Slope" = 1.5, "Intercept" = 3
        Dim Size As Integer = XArray.Length
        Dim Dummy As Double = 0.0
        Dim Deviat As Double = 0.0
        Dim XYDev As Double = 0.0
        Dim XMean As Double
        Dim YMean As Double

        XMean = Average(XArray)
        YMean = Average(YArray)
        Deviat = 0.0

        Try             'on error return
            For Counter = 0 To Size - 1
                ' One pass accumulates Σxy and Σx²; the means used below come from Average above.
                XYDev = XYDev + XArray(Counter) * YArray(Counter)
                Dummy = Dummy + XArray(Counter) * XArray(Counter)
            Next Counter
            ' Turns the raw sums into centred sums, Σxy − N·x̄·ȳ and Σx² − N·x̄², the numerator
            ' and denominator of the slope.
            XYDev = XYDev - Size * XMean * YMean
            Dummy = Dummy - Size * XMean * XMean

            ' Double division does not throw, so identical X values (centred Σx² of 0) give an
            ' infinite or NaN slope instead of reaching the Catch.
            Slope = XYDev / Dummy
            Intercept = YMean - Slope * XMean
            For Counter = 0 To Size - 1
                ' Expanded form of (Slope·dx − dy)², with dx and dy the distances from the means.
                ' Because the intercept puts the line through the mean point, this is the squared
                ' residual of each point.
                Deviat = Deviat + Slope * Slope * (XArray(Counter) - XMean) * (XArray(Counter) - XMean) - 2 * Slope * (XArray(Counter) - XMean) * (YArray(Counter) - YMean) + (YArray(Counter) - YMean) * (YArray(Counter) - YMean)

            Next Counter
            ' Dividing the summed squares by Size gives the mean squared residual in squared y
            ' units, e.g. residuals 1, −1 and 0 give 2/3.
            Deviation = Deviat / Size
        Catch ex As Exception
            ' On an exception, such as YArray being shorter than XArray, the sub returns quietly
            ' and the ByRef outputs keep whatever they held at that moment.
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Copies the first Length elements, e.g. Length 3 on {5, 6, 7, 8} gives {5, 6, 7}. An empty
    ''' input or one shorter than Length gives Nothing rather than an empty array, and Length 0
    ''' gives an empty array. Both operands of And are always evaluated, so a Nothing input throws.
    ''' </summary>
    Private Function SubArray(ByVal OriginalArray() As Double, ByVal Length As Integer) As Double() 'Creates a subarray from the Input Array with the first "Length" elements
        Dim Counter As Integer
        Dim Result() As Double

        If (OriginalArray.Length > 0) And (Length <= OriginalArray.Length) Then
            ReDim Result(Length - 1)
            For Counter = 0 To Length - 1
                Result(Counter) = OriginalArray(Counter)
            Next
        End If
        SubArray = Result
    End Function
    ''' <summary>
    ''' Copies Length elements starting at StartIndex, e.g. StartIndex 35 and Length 4 take indices
    ''' 35 to 38. When StartIndex + Length passes the end or the input is empty, the result is
    ''' Nothing, and passing that to Regression fails in Average with a NullReferenceException.
    ''' </summary>
    Private Function SubArray(ByVal OriginalArray() As Double, ByVal StartIndex As Integer, ByVal Length As Integer) As Double() 'Returns "Length" elements of the Array beginning at StartIndex
        Dim Counter As Integer
        Dim Result() As Double

        If (OriginalArray.Length > 0) And ((StartIndex + Length) <= OriginalArray.Length) Then
            ReDim Result(Length - 1)
            For Counter = 0 To Length - 1
                Result(Counter) = OriginalArray(StartIndex + Counter)
            Next
        End If
        SubArray = Result
    End Function
    ''' <summary>
    ''' Everything before the last backslash or slash, e.g. "C:\Deg\sig_1.wav" gives "C:\Deg". A
    ''' path with neither makes Remove throw ArgumentOutOfRangeException.
    ''' </summary>
    Private Function FolderPath(ByVal FilePath As String) As String 'Returns the Folder Path part of the CompletePath
        Dim Position As Integer

        Position = FilePath.LastIndexOfAny({"\"c, "/"c})
        FolderPath = FilePath.Remove(Position, FilePath.Length - Position)
    End Function
    ''' <summary>
    ''' Runs one measurement on the configured instrument and returns the SENS:DATA reading of the
    ''' input channel, or NaN on a break or a failed normalization. The order matters: play time and
    ''' averaging size the watchdog, the status filter is armed, the run repeats until no overload
    ''' event appears, the optional POLQA gain loop runs, and only then are the result read and the
    ''' degraded wave saved. Gain is ByRef, so the adjusted value carries into the caller's next
    ''' iteration.
    ''' </summary>
    Private Function RunSingle(ByVal Normalize As Boolean, ByVal DegradedFile As String, ByRef Gain As Double) As Double
        Dim Counter As Integer                              'performs the main part of a single run with the UPV
        ' Overwritten from the play time before it is used; it only sizes the watchdog, which
        ' waits twice this value per run.
        Dim MeasTime As Double = 100000                     'Measurement Time in Milliseconds
        Dim ChBytes() As Byte = {0, 12, 48}                 'Event Code
        Dim Channel As Byte
        Dim NormalizeThis As Boolean = False
        Dim ErrorValue As Boolean = False
        Dim VoltageRange As Double
        Dim Degradation As Double
        Dim DataString As String
        Dim MaxGain As Double
        Dim FilePath As String
        Dim SigFunction As String
        Dim Result As Double = NaN              'result value

        DataString = UPVQuery("SOURce:PLAY:TIME?")      'playtime
        If _BreakMeasurement Then EndMeasuring() : Return NaN
        ' Val reads the leading number of the reply, so a play time of 8 s gives 8000 ms, and a
        ' reply without a leading number gives 0.
        MeasTime = 1000 * Val(DataString)              'convert to milliseconds

        DataString = UPVQuery("SENSe:FUNCTion:POLQA:AVERaging?")    'if averaging is applied
        If _BreakMeasurement Then EndMeasuring() : Return NaN
        ' With averaging on, the run takes four times as long, e.g. 8000 ms becomes 32000 ms and
        ' the watchdog then waits 64000 ms.
        If DataString.ToLower.StartsWith("on") Then
            MeasTime = 4 * MeasTime                     'calculate 4 times of playtime
        End If

        DataString = UPVQuery("INPut:CHANnel?")         'get current input channel
        If _BreakMeasurement Then EndMeasuring() : Return NaN
        ' Skips the two leading characters of the channel reply, e.g. "CH2" gives 2. Channel then
        ' indexes ChBytes, so any value outside 0 to 2 throws IndexOutOfRangeException.
        Channel = Val(DataString.Substring(2))

        SigFunction = UPVQuery("SENSe:FUNCtion?")        'get type of current signal function
        If _BreakMeasurement Then EndMeasuring() : Return NaN

        ' Reading the event register clears it, so an event left over from an earlier run is not
        ' taken as an overload in the loop below. The filters then latch only the positive
        ' transition given by the channel's ChBytes entry.
        DataString = UPVQuery("STAT:XQUE:EVEN?")        'reset status registers to avoid incorrect error values
        If _BreakMeasurement Then EndMeasuring() : Return NaN
        UPVCommand("STAT:XQUE:NTR 0")
        If _BreakMeasurement Then EndMeasuring() : Return NaN
        UPVCommand("STAT:XQUE:PTR " + ChBytes(Channel).ToString)
        If _BreakMeasurement Then EndMeasuring() : Return NaN


        UPVCommand("Output ON")             'switch output on
        If _BreakMeasurement Then EndMeasuring() : Return NaN

        ' Repeats the run until it ends without the channel's event. Each time the event appears,
        ' the input range is raised by half and the run restarted, e.g. 0.2 becomes "0.3" through
        ' the "0.##" format. NormalizeThis records that the range was raised, which later blocks
        ' lowering it in the gain loop.
        Do
            ' The watchdog is armed for twice the expected run time around the blocking start
            ' call; if it fires, UPVWatch_Tick lets the user keep waiting or break.
            StartUPVWatch(2 * MeasTime)
            UPVStartRestart()                       '...waiting for event
            StopUPVWatch()

            DataString = UPVQuery("STAT:XQUE:EVEN?")    'if restart event received...
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            ' The run counts as overloaded only when the whole register value equals the channel's
            ' ChBytes entry.
            ErrorValue = (Val(DataString) = ChBytes(Channel))
            If ErrorValue Then
                DataString = UPVQuery("SENSe:VOLTage:RANGe" + Channel.ToString + ":VALue?")
                If _BreakMeasurement Then EndMeasuring() : Return NaN       'increase voltage range of active channel to prevent overload
                VoltageRange = Val(DataString)
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                UPVCommand("SENSe:VOLTage:RANGe" + Channel.ToString + ":VALue " + (1.5 * VoltageRange).ToString("0.##"))
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                NormalizeThis = True
            End If
        Loop Until Not ErrorValue

        ' Gain normalization happens only for POLQA and only when the caller asks for it;
        ' RunMultipleOnSingle passes its NormFlag here.
        If SigFunction = "POLQA" And Normalize Then
            If _BreakMeasurement Then EndMeasuring() : Return NaN       'check if degradation level is between -25 dBr and -27 dBr
            DataString = UPVQuery("SENSe:FUNCtion:POLQa:DEGLevel?")    'and increase or decrease gain if necessary


            If _BreakMeasurement Then EndMeasuring() : Return NaN
            Degradation = Val(DataString)
            ' Drives the degraded level towards −26 by moving Gain by the error: a level of −30
            ' raises Gain by 4, while −25.5 is within 1 dB and ends the loop. Each pass sends the
            ' new gain and reads the level again.
            While (Math.Abs(Degradation + 26) > 1) And Not ErrorValue
                Gain = Gain - Degradation - 26
                ' Above 30 dB of gain the signal is treated as too weak. Either the input range is
                ' lowered once and the run repeated, or the run fails with "no signal". Both
                ' outcomes leave the loop, except a repeated run without an event, which continues
                ' it.
                If Gain > 30 Then               'if digital gain exceeds 30 dB
                    DataString = UPVQuery("SENSe:VOLTage:RANGe" + Channel.ToString + ":VALue?")
                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                    If Not NormalizeThis And Val(DataString) > 0.06 Then    'if voltage range not already decreased and value > 60 mV
                        ' Divides the range by 2.1, e.g. 0.5 becomes about 0.238. This branch
                        ' requires a range above 0.06 and no earlier raise in the overload loop.
                        UPVCommand("SENSe:VOLTage:RANGe" + Channel.ToString + ":VALue " + (Val(DataString) / 2.1).ToString)
                        If _BreakMeasurement Then EndMeasuring() : Return NaN
                        StartUPVWatch(2 * MeasTime)
                        UPVStartRestart()                       '...waiting for event
                        StopUPVWatch()
                        If _BreakMeasurement Then EndMeasuring() : Return NaN
                        DataString = UPVQuery("STAT:XQUE:EVEN?")      'unit is instable
                        If _BreakMeasurement Then EndMeasuring() : Return NaN
                        ErrorValue = (Val(DataString) = ChBytes(Channel))
                        If Not ErrorValue Then Continue While
                        _ErrorMessage = "level instable"
                    Else                            'voltage range already decreased or value already < 60 mV -> no signal present
                        ErrorValue = True
                        _ErrorMessage = "no signal"
                    End If
                    Exit While
                End If
                ' Gain is sent in dB with two decimals, e.g. 4.256 as "4.26 DB". *WAI makes the
                ' instrument finish the setting before it handles the level query.
                UPVCommand("SENSe:FUNCtion:POLQa:GAIN " + Gain.ToString("0.00") + " DB;*WAI")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataString = UPVQuery("SENSe:FUNCtion:POLQa:DEGLevel?")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                Degradation = Val(DataString)
            End While
            ' An error set in the gain loop ends the run with NaN and leaves _ErrorMessage as
            ' "level instable" or "no signal".
            If ErrorValue Then Return NaN
        End If

        ' File errors in the save below are not caught in this method and reach the caller, in
        ' which case no value is returned.
        DataString = UPVQuery("SENS:DATA" + Channel.ToString + "?")
        If _BreakMeasurement Then EndMeasuring() : Return NaN
        Result = Val(DataString)
        UPVCommand("SENSe:FUNCtion:MMODe DUT")  'set measurement mode to degraded file
        If _BreakMeasurement Then EndMeasuring() : Return NaN
        If (DegradedFile <> String.Empty) Then  'save and move degraded output, if demanded
            ' The waveform of this run is stored before it is copied, also after a normalization.
            UPVCommand("MMEMory:STORe:PWAVeform 'D:/UPV/User/degraded.wav'")
            If _BreakMeasurement Then EndMeasuring() : Return NaN       'copy file to local directory
            ' FolderPath throws when DegradedFile contains no backslash or slash. The folder is
            ' created on demand, and an existing target is deleted first because File.Copy without
            ' its overwrite flag throws when the destination exists.
            FilePath = FolderPath(DegradedFile)
            If Not Directory.Exists(FilePath) Then                          'check if directory exists
                Directory.CreateDirectory(FilePath)                         'if not, create directory
            End If
            If File.Exists(DegradedFile) Then                               'move file
                File.Delete(DegradedFile)
            End If
            ' Copies the wave just stored from that fixed path in this machine's file system, so
            ' the path must be reachable from this process.
            File.Copy("D:/UPV/User/degraded.wav", DegradedFile)
        End If
        RunSingle = Result                  'return result value
    End Function
    ''' <summary>
    ''' Creates a row from _ResultTable and fills it from instrument queries: signal name, direction
    ''' from the channels, MOS, the POLQA or PESQ details, length, levels and delays. It then shows
    ''' the values in ResultBox below MeasureBox. It returns False only when a break is seen after a
    ''' checked query. The row is handed back through ResultsRow, and the caller adds it to a table.
    ''' DelayCorrection is added to the average delay and, for POLQA, to the minimum and maximum
    ''' delays.
    ''' </summary>
    Private Function GetResults(ByRef ResultsRow As TableCollection.ResultRow, Optional ByVal DelayCorrection As Double = 0) As Boolean
        Dim Source As Byte
        Dim Destination As Byte
        Dim DataString As String
        Dim MainResult As Double = 0.0
        Dim Function_V As String

        ResultsRow = _ResultTable.NewResultRow                                  'create a new row for the result table
        DataString = UPVQuery("OUTPut:CHANnel?")
        ' Reads the digit after "CH", e.g. "CH2" gives 2. A reply shorter than three characters
        ' throws ArgumentOutOfRangeException, which is not caught here.
        Source = Val(DataString.Substring(2, 1))                        'get the output channel
        DataString = UPVQuery("MMEMory:LOAD:ARBitrary?")
        ' Drops the first and last characters, the quotes around the file name in the reply.
        ResultsRow("Signal") = DataString.Substring(1, DataString.Length - 2)    'get the signal name
        ResultBox.Signal = CStr(ResultsRow("Signal"))
        DataString = UPVQuery("INPut:CHANnel?")                             'get the input channel
        Destination = Val(DataString.Substring(2, 1))          'determine the direction
        ' Output 1 to input 1 and output 2 to input 2 are labelled as loops, and crossed channels
        ' by direction; any source other than 1 is handled like channel 2.
        If Source = 1 Then
            If Destination = 1 Then
                ResultsRow("Direction") = "Network Loop"
            Else
                ResultsRow("Direction") = "1 --> 2"
            End If
        Else
            If Destination = 1 Then
                ResultsRow("Direction") = "2 --> 1"
            Else
                ResultsRow("Direction") = "Mobile Loop"
            End If
        End If
        ResultBox.Direction = CStr(ResultsRow("Direction"))
        ' Reads the result of the input channel, e.g. SENSe:DATA2? for input 2; a MOS above 5 is
        ' then stored as 1.
        DataString = UPVQuery("SENSe:DATA" + Destination.ToString + "?")
        If _BreakMeasurement Then EndMeasuring() : Return False
        MainResult = Val(DataString)
        If MainResult > 5 Then MainResult = 1
        ResultsRow("MOS") = MainResult                          'Result value
        ResultBox.MainResult = MainResult.ToString("0.00")
        ' Function_V selects the branch below and is spliced into the level and delay queries; any
        ' function other than POLQA is read as PESQ.
        Function_V = UPVQuery("SENSe:FUNCtion?")                                'get signal function
        ResultsRow("Measurement") = Function_V
        If Function_V = "POLQA" Then
            DataString = UPVQuery("SENSe:FUNCtion:POLQa:GAIN?")                 'get POLQA-results
            If _BreakMeasurement Then EndMeasuring() : Return False
            ResultsRow("Gain") = Val(DataString)
            DataString = UPVQuery("SENSe:FUNCtion:POLQa:ATTEnuation?")
            If _BreakMeasurement Then EndMeasuring() : Return False
            ResultsRow("Attenuation") = Val(DataString)
            DataString = UPVQuery("SENSe:FUNCtion:POLQa:SNRRef?")
            If _BreakMeasurement Then EndMeasuring() : Return False
            ResultsRow("SNRRef") = Val(DataString)
            DataString = UPVQuery("SENSe:FUNCtion:POLQa:SNRDeg?")
            If _BreakMeasurement Then EndMeasuring() : Return False
            ResultsRow("SNRDeg") = Val(DataString)
            DataString = UPVQuery("SENSe:FUNCtion:POLQa:REFSpratio?")
            If _BreakMeasurement Then EndMeasuring() : Return False
            ResultsRow("RefSpRatio") = Val(DataString)
            DataString = UPVQuery("SENSe:FUNCtion:POLQa:DEGSpratio?")
            If _BreakMeasurement Then EndMeasuring() : Return False
            ResultsRow("DegSpRatio") = Val(DataString)
            DataString = UPVQuery("SENSe:FUNCtion:POLQa:MINDelay?")
            If _BreakMeasurement Then EndMeasuring() : Return False
            ' The correction is added to the raw delay, e.g. MinDelay 120 with a correction of −5
            ' stores 115.
            ResultsRow("MinDelay") = Val(DataString) + DelayCorrection
            DataString = UPVQuery("SENSe:FUNCtion:POLQa:MAXDelay?")
            If _BreakMeasurement Then EndMeasuring() : Return False
            ResultsRow("MaxDelay") = Val(DataString) + DelayCorrection
            DataString = UPVQuery("SENSe:FUNCtion:POLQa:BAND?")
            If _BreakMeasurement Then EndMeasuring() : Return False
            ' Any band reply not starting with NARR is labelled SWB.
            If DataString.StartsWith("NARR") Then
                ResultsRow("Band") = "NB"
            Else
                ResultsRow("Band") = "SWB"
            End If
        Else
            DataString = UPVQuery("SENSe:FUNCtion:PESQ:ACCording?")                 'get PESQ-results
            ' Maps the PESQ mode to a band label; a reply not listed leaves Band unset in the row.
            Select Case DataString
                Case "PP862"
                    ResultsRow("Band") = "NB raw"
                Case "PPSI862"
                    ResultsRow("Band") = "NB raw sil."
                Case "PPSP862"
                    ResultsRow("Band") = "NB raw sp."
                Case "MP8621"
                    ResultsRow("Band") = "NB"
                Case "MPSI8621"
                    ResultsRow("Band") = "NB sil."
                Case "MPSP8621"
                    ResultsRow("Band") = "NB sp."
                Case "MP8622"
                    ResultsRow("Band") = "WB"
                Case "MPSI8622"
                    ResultsRow("Band") = "WB sil."
                Case "MPSP8622"
                    ResultsRow("Band") = "WB sp."
            End Select
        End If
        DataString = UPVQuery("SENSe:FUNCtion:RECOrd:LENGth?")                  'analyzed length
        If _BreakMeasurement Then EndMeasuring() : Return False
        ResultsRow("Length") = Val(DataString)
        ' The function name read above is spliced into the query, so the same lines serve POLQA
        ' and PESQ, e.g. SENSe:FUNCtion:POLQA:REFLevel?.
        DataString = UPVQuery("SENSe:FUNCtion:" + Function_V + ":REFLevel?")    'load P.56 active speech level of reference signal
        If _BreakMeasurement Then EndMeasuring() : Return False
        ResultsRow("RefLevel") = Val(DataString)
        DataString = UPVQuery("SENSe:FUNCtion:" + Function_V + ":DEGLevel?")    'load P.56 active speech level of measured signal
        If _BreakMeasurement Then EndMeasuring() : Return False
        ResultsRow("DegLevel") = Val(DataString)
        ' The degraded level is shown with two decimals and a literal unit, e.g. −26.04 as "-26.04
        ' dB".
        ResultBox.SecondaryResult = Val(DataString).ToString("0.00 dB")
        DataString = UPVQuery("SENSe:FUNCtion:" + Function_V + ":AVGDelay?") 'get average delay
        If _BreakMeasurement Then EndMeasuring() : Return False
        ResultsRow("AvgDelay") = Val(DataString) + DelayCorrection
        DataString = UPVQuery("MMEMory:STORe:PWAVeform?")                       'get degraded file name
        If _BreakMeasurement Then EndMeasuring() : Return False
        ' The stored wave name loses its quotes and is recorded only if that path exists on this
        ' machine; RunMultipleOnSingle overwrites DegradedFile afterwards.
        DataString = DataString.Substring(1, DataString.Length - 2)
        If _BreakMeasurement Then EndMeasuring() : Return False
        If File.Exists(DataString) Then ResultsRow("DegradedFile") = DataString
        ' Places ResultBox 4 pixels left of MeasureBox and 10 pixels below its bottom edge;
        ' GetPESQResults uses 46 pixels to the left.
        ResultBox.Location = New Point(MeasureBox.Location.X - 4, MeasureBox.Location.Y + MeasureBox.Height + 10)
        ResultBox.Show()
        Application.DoEvents()
        GetResults = True
    End Function
    ''' <summary>
    ''' Fills a row supplied by the caller with PESQ results; unlike GetResults it does not create
    ''' the row, so ResultsRow must already exist. Directions are labelled Uplink and Downlink
    ''' instead of arrows, a MOS of 5 or more is stored as 0, and no delay correction is applied.
    ''' </summary>
    Private Function GetPESQResults(ByRef ResultsRow As TableCollection.ResultRow) As Boolean
        Dim Source As Byte
        Dim Destination As Byte
        Dim DataString As String
        Dim MainResult As Double = 0.0
        'Declare variable for result table row
        DataString = UPVQuery("OUTPut:CHANnel?")        'get the output channel
        If _BreakMeasurement Then EndMeasuring() : Return False
        ' The channel digit is read at fixed position 2, as in GetResults.
        Source = Val(DataString.Substring(2, 1))                        'get the output channel
        DataString = UPVQuery("MMEMory:LOAD:ARBitrary?")  'get the signal name
        If _BreakMeasurement Then EndMeasuring() : Return False
        ResultsRow("Signal") = DataString.Substring(1, DataString.Length - 2)
        ResultBox.Signal = CStr(ResultsRow("Signal"))
        DataString = UPVQuery("INPut:CHANnel?")      'get input channel
        If _BreakMeasurement Then EndMeasuring() : Return False
        Destination = Val(DataString.Substring(2, 1))
        If Source = 1 Then
            If Destination = 1 Then
                ResultsRow("Direction") = "Network Loop"
            Else
                ResultsRow("Direction") = "Uplink"
            End If
        Else
            If Destination = 1 Then
                ResultsRow("Direction") = "Downlink"
            Else
                ResultsRow("Direction") = "Mobile Loop"
            End If
        End If
        ResultBox.Direction = CStr(ResultsRow("Direction"))
        DataString = UPVQuery("MMEMory:LOAD:ARBitrary?")
        If _BreakMeasurement Then EndMeasuring() : Return False
        ResultsRow("Signal") = DataString.Substring(1, DataString.Length - 2)
        DataString = UPVQuery("INPut:CHANnel?")      'get input channel
        If _BreakMeasurement Then EndMeasuring() : Return False
        DataString = UPVQuery("SENSe:DATA" + Destination.ToString + "?")               'get result
        If _BreakMeasurement Then EndMeasuring() : Return False
        MainResult = Val(DataString)
        If MainResult < 5 Then
            ResultsRow("MOS") = MainResult                          'Result value
        Else
            ResultsRow("MOS") = 0
        End If
        DataString = UPVQuery("SENSe:FUNCtion:RECOrd:LENGth?")           'analyzed length
        If _BreakMeasurement Then EndMeasuring() : Return False
        ResultsRow("Length") = Val(DataString)
        DataString = UPVQuery("SENSe:FUNCtion:PESQ:REFLevel?")     'load P.56 active speech level of reference signal
        If _BreakMeasurement Then EndMeasuring() : Return False
        ResultsRow("RefLevel") = Val(DataString)
        DataString = UPVQuery("SENSe:FUNCtion:PESQ:DEGLevel?")     'load P.56 active speech level of measured signal
        If _BreakMeasurement Then EndMeasuring() : Return False
        ResultsRow("DegLevel") = Val(DataString)
        ResultBox.SecondaryResult = Val(DataString).ToString("0.00 dB")
        DataString = UPVQuery("SENSe:FUNCtion:PESQ:AVGDelay?") 'get average delay
        If _BreakMeasurement Then EndMeasuring() : Return False
        ResultsRow("AvgDelay") = Val(DataString)
        DataString = UPVQuery("MMEMory:STORe:PWAVeform?")       'get degraded file name
        If _BreakMeasurement Then EndMeasuring() : Return False
        DataString = DataString.Substring(1, DataString.Length - 2)
        If _BreakMeasurement Then EndMeasuring() : Return False
        If File.Exists(DataString) Then ResultsRow("DegradedFile") = DataString
        ResultBox.MainResult = MainResult.ToString("0.00")
        ResultBox.Location = New Point(MeasureBox.Location.X - 46, MeasureBox.Location.Y + MeasureBox.Height + 10)
        ResultBox.Show()
        Application.DoEvents()
        GetPESQResults = True
    End Function
    ''' <summary>
    ''' Loads SignalFile into the generator when one is given, then sets the total level in dBR,
    ''' e.g. −3.5 goes out as "-3.5 DBR" and 2 as "2.0 DBR" through "0.0##". A missing file is only
    ''' reported, the level is still set, and the result is always True.
    ''' </summary>
    Private Function SetGeneratorSignal(ByVal SignalFile As String, ByVal Gain As Double) As Boolean
        If SignalFile <> "" Then
            If File.Exists(SignalFile) Then
                UPVCommand("MMEMory:LOAD:ARBitrary '" + SignalFile + "'")
            Else
                ProcessErrorMessage("Load Setup", "Specified wave file does not exist.", "Open existing wave file and re-try!")
            End If
        End If
        UPVCommand("SOURce:VOLTage:TOTal " + Gain.ToString("0.0##") + " DBR")
        Return True
    End Function
    ''' <summary>
    ''' Like the two-argument form, but it also switches the POLQA reference to a file and loads
    ''' ReferenceFile into it; RunMultipleOnSingle passes the equalized file to play and the
    ''' original signal as reference. A break after either reference command ends the measurement
    ''' and returns False.
    ''' </summary>
    Private Function SetGeneratorSignal(ByVal SignalFile As String, ByVal ReferenceFile As String, ByVal Gain As Double) As Boolean
        If SignalFile <> "" Then
            If File.Exists(SignalFile) Then
                UPVCommand("MMEMory:LOAD:ARBitrary '" + SignalFile + "'")
            Else
                ProcessErrorMessage("Load Setup", "Specified wave file does not exist.", "Open existing wave file and re-try!")
            End If
        End If
        If ReferenceFile <> "" Then
            If File.Exists(ReferenceFile) Then
                UPVCommand("SENSe:FUNCtion:POLQa:REFChannel REFFile")
                If _BreakMeasurement Then EndMeasuring() : Return False
                UPVCommand("MMEMory:LOAD:POLQa:REFFile '" + ReferenceFile + "'")
                If _BreakMeasurement Then EndMeasuring() : Return False
            Else
                ProcessErrorMessage("Set Generator Signal", "Specified reference file does not exist.", "Open existing wave file and re-try!")
            End If
        End If
        UPVCommand("SOURce:VOLTage:TOTal " + Gain.ToString("0.0##") + " DBR")
        Return True
    End Function
    ''' <summary>
    ''' Like the two-argument form, plus peak-to-full-scale scaling switched by ScalePkToFS. Breaks
    ''' are checked after each command and return False after EndMeasuring.
    ''' </summary>
    Private Function SetGeneratorSignal(ByVal SignalFile As String, ByVal Gain As Double, ByVal ScalePkToFS As Boolean) As Boolean
        If SignalFile <> "" Then
            If File.Exists(SignalFile) Then
                UPVCommand("MMEMory:LOAD:ARBitrary '" + SignalFile + "'")
                If _BreakMeasurement Then EndMeasuring() : Return False
            Else
                ProcessErrorMessage("Load Setup", "Specified wave file does not exist.", "Open existing wave file and re-try!")
            End If
        End If
        UPVCommand("SOURce:VOLTage:TOTal " + Gain.ToString("0.0##") + " DBR")
        If _BreakMeasurement Then EndMeasuring() : Return False
        If ScalePkToFS Then
            UPVCommand("SOURce:PLAY:SCALepktofs ON")
            If _BreakMeasurement Then EndMeasuring() : Return False
        Else
            UPVCommand("SOURce:PLAY:SCALepktofs OFF")
            If _BreakMeasurement Then EndMeasuring() : Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Bubble sort that leaves the array in ascending order, smallest at index 0;
    ''' SingleSignalStatistics reads the minimum at index 0 and the maximum at the last index. Each
    ''' outer pass moves the largest remaining value to the end, e.g. {3, 1, 2} becomes {1, 3, 2}
    ''' and then {1, 2, 3} within the first pass. Arrays of length 0 or 1 are left untouched.
    ''' </summary>
    Private Sub SortDescending(ByRef Values() As Double) 'sorts an Array from lowest to highest value
        Dim Bubble As Double
        Dim I As Integer
        Dim J As Integer

        For I = 1 To Values.Length - 1
            For J = 1 To Values.Length - I
                If Values(J) < Values(J - 1) Then
                    Bubble = Values(J)
                    Values(J) = Values(J - 1)
                    Values(J - 1) = Bubble
                End If
            Next J
        Next I
    End Sub
    ''' <summary>
    ''' Mean of Values(MinIndex) to Values(MaxIndex) inclusive, e.g. {1, 2, 3, 4, 5} with 1 and 3
    ''' gives (2 + 3 + 4) / 3 = 3. Any range outside the array, or one with MaxIndex below MinIndex,
    ''' returns the NaN marker.
    ''' </summary>
    Private Function Average(ByVal Values() As Double, ByVal MinIndex As Integer, ByVal MaxIndex As Integer) As Double    'Calculates the average of the Range in the array beginning with MinIndex and ending with MaxIndex
        Dim Counter As Integer
        Dim Avg As Double = NaN                                         'initialized with NaN 

        If MaxIndex >= MinIndex And Values.Length > MaxIndex And MinIndex >= 0 Then
            Avg = 0                                         'if entered values are ok, try to calculate
            For Counter = MinIndex To MaxIndex
                Avg = Avg + Values(Counter)
            Next
            Avg = Avg / (MaxIndex - MinIndex + 1)
        End If
        Average = Avg
    End Function
    ''' <summary>
    ''' Packs the firmware version from the *IDN? reply into one integer. It takes the fourth comma
    ''' field; with exactly four fields it keeps the text between the first and second dash; it
    ''' splits the rest at dots into major·1,000,000 + minor·1,000 + patch, e.g. "2.1.5" gives
    ''' 2001005. Any exception, such as fewer than four fields, no dash or fewer than three dot
    ''' parts, yields 0.
    ''' </summary>
    Private Function GetFWVersion() As Integer
        Dim DataString As String
        Dim FWString() As String
        Dim Version As Integer
        Try
            DataString = UPVQuery("*IDN?")
            FWString = DataString.Split(","c)
            DataString = FWString(3)
            If FWString.Length = 4 Then FWString = DataString.Split("-"c) : DataString = FWString(1)
            FWString = DataString.Split("."c)
            ' 10 ^ n is a Double power, so the sum is a Double that is converted to Integer on
            ' return; RunMultipleOnSingle compares it with 3003000.
            Version = 10 ^ 6 * Val(FWString(0)) + 10 ^ 3 * Val(FWString(1)) + Val(FWString(2))
            Return Version
        Catch ex As Exception
            Version = 0
            Return Version
        End Try
    End Function
    ''' <summary>
    ''' Reports an error in the mode set by RemoteControlled. Remotely it only stores MessageText1
    ''' and sets Success to ErrorOccurred. Interactively it hides MeasureBox, shows a modal warning
    ''' with both texts and hides ResultBox. It never sets _BreakMeasurement, so each caller decides
    ''' whether to stop.
    ''' </summary>
    Private Sub ProcessErrorMessage(ByVal Caption As String, ByVal MessageText1 As String, ByVal MessageText2 As String)
        If _RemoteControlled Then
            _ErrorMessage = MessageText1
            _Success = CompletionCode.ErrorOccurred
        Else
            MeasureBox.Hide()
            MessageBox.Show(MessageText1 + vbCrLf + MessageText2, Caption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ResultBox.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Sends one command and then processes pending window messages, so clicks on MeasureBox and
    ''' the watchdog can be handled between commands. On an instrument error it either stores the
    ''' text and raises _BreakMeasurement (remote), or asks the user.
    ''' </summary>
    Private Sub UPVCommand(ByVal Command As String)                     'execute UPV command
        UPVRemote.UPVCommand2(Command)
        Application.DoEvents()
        If UPVRemote.UPVError Then                                      'if UPV error occurred
            If _RemoteControlled Then
                _ErrorMessage = UPVRemote.UPVErrorString
                _BreakMeasurement = True
            Else
                Dim UPVError As New UPVErrorMessage
                UPVError.CommandText = Command
                UPVError.MessageText = UPVRemote.UPVErrorString
                ' Only Abort raises the flag; any other answer lets the caller go on.
                If UPVError.ShowDialog = DialogResult.Abort Then _BreakMeasurement = True
                UPVError.Dispose()
                UPVError = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Error handling matches UPVCommand. The reply is returned even after an error, so the
    ''' caller's break check that follows, not the value, decides whether to continue.
    ''' </summary>
    Private Function UPVQuery(ByVal Command As String) As String        'execute UPV query
        Dim ReturnValue As String
        ReturnValue = UPVRemote.UPVQuery2(Command)
        Application.DoEvents()
        If UPVRemote.UPVError Then                                      'if UPV error occurred
            If _RemoteControlled Then
                _ErrorMessage = UPVRemote.UPVErrorString
                _BreakMeasurement = True
            Else
                Dim UPVError As New UPVErrorMessage
                UPVError.CommandText = Command
                UPVError.MessageText = UPVRemote.UPVErrorString
                If UPVError.ShowDialog = DialogResult.Abort Then _BreakMeasurement = True
                UPVError.Dispose()
                UPVError = Nothing
            End If
        End If
        UPVQuery = ReturnValue
    End Function
    ''' <summary>
    ''' Because it clears _BreakMeasurement, a later public call is not stopped by an old break. It
    ''' replaces any stored instrument error text with "Aborted", which RunMultipleOnSingle uses to
    ''' tell a user break from a missing signal.
    ''' </summary>
    Private Sub EndMeasuring()
        UPVRemote.EndSweep()
        MeasureBox.Hide()
        ResultBox.Hide()
        _ErrorMessage = "Aborted"
        _BreakMeasurement = False
    End Sub
    Private _IOCurveXValues() As Double     'array with results for x-axis
    Private _IOCurveYValues() As Double     'array with results for y-axis
    ''' <summary>
    ''' Table whose NewResultRow GetResults calls; it must be set through ResultTable before a run,
    ''' or that call fails on Nothing.
    ''' </summary>
    Private _ResultTable As TableCollection.ResultDataTable         'table references
    ''' <summary>
    ''' Shared stop flag. It is set by UPVCommand and UPVQuery on errors, by BreakMeasurement, by
    ''' the MeasureBox event and by the watchdog. It is cleared at the start of most public routines
    ''' and by EndMeasuring.
    ''' </summary>
    Private _BreakMeasurement As Boolean = False         'flag for interrupting measurements
    ''' <summary>
    ''' When True, errors are stored in _ErrorMessage instead of being shown in dialogs, and any
    ''' instrument error breaks the measurement.
    ''' </summary>
    Private _RemoteControlled As Boolean = False
    Private _ErrorMessage As String             'last error message
    ''' <summary>
    ''' Starts at Idle; only ProcessErrorMessage changes it, to ErrorOccurred, and nothing in this
    ''' class resets it.
    ''' </summary>
    Private _Success As CompletionCode = CompletionCode.Idle    'Sucess code
    Private _TestDateTime As Date                               'Time for next result set
    ''' <summary>
    ''' RunMultipleOnSingle stops when a run's degraded level falls below this value.
    ''' </summary>
    Private _MinimumDegradedLevel As Double = -200  'minimum degraded level
    ''' <summary>
    ''' Progress box shown during routines; declared WithEvents so its BreakMeasurement event
    ''' reaches MeasureBox_BreakMeasurement.
    ''' </summary>
    Private WithEvents MeasureBox As New Measuring      'Message Box for impairments
    Private ResultBox As New ResultDisplay              'A displaybox for the result values
    '******** properties ********************************************************************
    Public Property MinimumDegradedLevel() As Double
        Get
            Return _MinimumDegradedLevel
        End Get
        Set(ByVal Value As Double)
            _MinimumDegradedLevel = Value
        End Set
    End Property
    ''' <summary>
    ''' GetResults creates rows from this table, and RunMultipleOnSingle adds them to its Result
    ''' parameter. A DataRow can only be added to the table that created it, so Result must be this
    ''' same table.
    ''' </summary>
    Public Property ResultTable() As TableCollection.ResultDataTable    'holds the result values of
        Get                                                             'single run
            Return _ResultTable
        End Get
        Set(ByVal Value As TableCollection.ResultDataTable)
            _ResultTable = Value
        End Set
    End Property
    Public Property RemoteControlled() As Boolean       'switches between manual and remote operation
        Get
            Return _RemoteControlled
        End Get
        Set(ByVal Value As Boolean)
            _RemoteControlled = Value
        End Set
    End Property
    ''' <summary>
    ''' Cleared to empty at the start of most public routines and set to "Aborted" after a break.
    ''' </summary>
    Public ReadOnly Property ErrorMessage() As String       'returns the last error message
        Get
            Return _ErrorMessage
        End Get
    End Property
    Public ReadOnly Property Success() As CompletionCode  'returns the code of the last action
        Get                         'returns the code of the last action
            Return _Success
        End Get
    End Property
    '******* working methods of CMUCalfunctions *******************************************************************************************************
    Public Function StartSingleMeasurement() As Boolean 'start a single measurement
        ' Switches the generator output on and continuous measurement off, returning False when a
        ' break is seen after either command.
        UPVCommand("Output On")
        If _BreakMeasurement Then EndMeasuring() : Return False
        UPVCommand("INIT:CONT OFF")             'stop continuous measurement
        If _BreakMeasurement Then EndMeasuring() : Return False
        Return True
    End Function
    ''' <summary>
    ''' Measures the decoder output level after loading SetupFile and returns it as 10^((3 +
    ''' average)/20); an average of −9 gives about 0.501 and −3 gives 1.0. The last ten readings are
    ''' kept in a ring buffer until their spread is below 0.2, or for about 10 seconds. A timeout,
    ''' or an instrument error flag still set, returns NaN with a report, and a break returns NaN
    ''' through EndMeasuring.
    ''' </summary>
    Public Function DecoderCal(ByVal SetupFile As String) As Double
        Dim Counter As Integer
        Dim Average As Double
        Dim DataString As String
        Dim DataValue As Integer
        Dim RetValue(9) As Double
        Dim StabilizedFlag As Boolean = False
        Dim SetupLoaded As Boolean = False
        Dim MaxValue As Double
        Dim MinValue As Double
        Dim DecCalValue As Double = NaN
        Try         'on error return
            _ErrorMessage = String.Empty                    'initialize values
            _BreakMeasurement = False
            DecCalValue = NaN
            MeasureBox.InfoText = "decoder output voltage"  'initialize and display measuring box
            MeasureBox.Show()
            Application.DoEvents()
            ' Starts from cleared instrument status, then loads the complete setup state from
            ' SetupFile; the later commands adjust that state.
            UPVCommand("*CLS")                          'reset cmu to initial state
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("MMEMory:LOAD:STATe '" + SetupFile + "'")    'load setup
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            ' Environment.TickCount counts milliseconds, and the loop below stops once it passes
            ' TestTime + 10000.
            Dim TestTime As Integer = Environment.TickCount            'start test timer
            UPVCommand("Output ON")                 'switch output on
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            For Counter = 0 To 9
                UPVStartSingle()                        'trigger measurement
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataString = UPVQuery("SENS:DATA2?")    'read decoder level
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                RetValue(Counter) = Val(DataString)     'and store in RetValue
            Next Counter
            Do
                ' After the For loop Counter is 10, so the first new reading goes into slot 1, and
                ' the index then cycles 2 to 9 and back to 0 through all ten slots.
                Counter = Counter + 1
                If Counter > 9 Then Counter = Counter - 10
                UPVStartSingle()                        'trigger measurement
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataString = UPVQuery("SENS:DATA2?")    'read decoder level
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                RetValue(Counter) = Val(DataString)     'and store in RetValue
                ' Min and max start at ±1000 so any real reading replaces them; a spread below 0.2
                ' counts as stable, e.g. readings between −9.05 and −8.9 pass.
                MaxValue = -1000            'Find max
                MinValue = 1000                    'Find min
                Average = 0
                For DataValue = 0 To 9
                    If RetValue(DataValue) > MaxValue Then MaxValue = RetValue(DataValue)
                    If RetValue(DataValue) < MinValue Then MinValue = RetValue(DataValue)
                    Average = Average + RetValue(DataValue)
                Next DataValue
                Average = Average / 10
                StabilizedFlag = (MaxValue - MinValue) < 0.2
            Loop Until (Environment.TickCount > TestTime + 10000) Or StabilizedFlag
            ' UPVRemote.UPVError is read directly, so an error left by the last command also
            ' rejects a stable value.
            If StabilizedFlag And (Not UPVRemote.UPVError) Then   ' if levels are stable and no UPV error occurred
                DecCalValue = 10 ^ ((3.0 + Average) / 20)       'convert to voltage and return value
            Else
                DecCalValue = NaN
                ProcessErrorMessage("Decoder Calibration", "Decoder output voltage instable.", "Check connections and re-try!")
            End If
        Catch ex As Exception   'if an error occurred, finish measurement and return
            UPVCommand("Output Off")
            Return NaN
        End Try
        MeasureBox.Hide()
        Application.DoEvents()
        Return DecCalValue
    End Function
    ''' <summary>
    ''' Finds the generator level in dBV at which the encoder path reads 13 dB below the decoder
    ''' calibration level, and returns it as 10^((Sensitivity + 13)/20). Starting at −40 dBV, it
    ''' waits until ten readings agree within 0.2, shifts the level by the remaining error, and
    ''' repeats until that error is below 0.2. An unstable reading ends with a report, and a first
    ''' reading of 2 or more returns NaN without any message.
    ''' </summary>
    Public Function EncoderCal(ByVal SetupFile As String, ByVal DecoderCalValue As Double) As Double
        Dim Counter As Integer
        Dim Average As Double
        Dim DataString As String
        Dim DataValue As Integer
        Dim RetValue(9) As Double
        Dim LevelDiff As Double
        Dim MinSens As Double = 10 ^ 9
        Dim StabilizedFlag As Boolean = False
        Dim EncCalValue As Double = NaN
        Dim Sensitivity As Double = -40
        Dim CheckFlag As Boolean
        Dim MaxValue As Double
        Dim MinValue As Double
        Dim RetValue2(9) As Double
        Dim EncCalValue2 As Double

        CheckFlag = True
        Try         'on error return
            _ErrorMessage = String.Empty
            _BreakMeasurement = False
            EncCalValue = NaN
            MeasureBox.InfoText = "encoder input sensitivity"
            MeasureBox.Show()
            Application.DoEvents()
            UPVCommand("*CLS")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("MMEMory:LOAD:STATe '" + SetupFile + "'")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            ' The input is forced to CH1A after the setup is loaded, so this channel applies
            ' whatever the setup file holds.
            UPVCommand("INPut:CHANnel CH1A")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("Output ON;*WAI")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVStartSingle()                        'trigger measurement
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            DataString = UPVQuery("SENS:DATA2?")   'get level
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            RetValue(1) = Val(DataString)
            DataString = UPVQuery("SENS:DATA?")   'get level
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            RetValue2(1) = Val(DataString)
            ' Goes on only when the first reading is below 2; it then probes at −40 dBV after a
            ' 200 ms settle and treats a reading above −80 as a present signal.
            If RetValue(1) < 2 Then
                UPVCommand("SOUR:VOLT " + Sensitivity.ToString + " DBV")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                Delay(200)                          'wait 200 ms to account for settling times
                UPVStartSingle()                        'trigger new measurement
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataString = UPVQuery("SENS:DATA2?")    'get new voltage value
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                If Val(DataString) > -80 Then          'check if weak signal is present
                    Do
                        ' Each pass applies the current Sensitivity, waits for a stable set of ten
                        ' readings or 10 s, and then corrects by LevelDiff. Example:
                        ' DecoderCalValue 1 V gives a target of −13, an average of −15 gives
                        ' LevelDiff 2, and the next pass uses −38 dBV.
                        UPVCommand("SOUR:VOLT " + Sensitivity.ToString + " DBV")
                        If _BreakMeasurement Then EndMeasuring() : Return NaN
                        CheckFlag = True
                        Dim StartTime As Integer
                        StartTime = Environment.TickCount  'set timer for test timeout
                        Do
                            ' CheckFlag refills all ten slots once per outer pass, so readings
                            ' taken at the previous level do not enter the spread; only the DATA2
                            ' readings feed the average and the stability test.
                            If CheckFlag Then               'at start of new measurement,
                                For Counter = 0 To 9            'get all level values
                                    UPVStartSingle()                        'trigger measurement
                                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                                    DataString = UPVQuery("SENS:DATA2?")    'get level
                                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                                    RetValue(Counter) = Val(DataString)
                                    DataString = UPVQuery("SENS:DATA?")   'get level
                                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                                    RetValue2(Counter) = Val(DataString)
                                Next Counter
                                CheckFlag = False
                            End If
                            ' After the fill Counter is 10, so the ring starts at slot 1 and then
                            ' wraps through all ten slots.
                            Counter = Counter + 1                   'get a new value
                            If Counter > 9 Then Counter = Counter - 10  'increasing cyclically
                            UPVStartSingle()                        'trigger measurement
                            If _BreakMeasurement Then EndMeasuring() : Return NaN
                            DataString = UPVQuery("SENS:DATA2?")    'get previous voltage value
                            RetValue(Counter) = Val(DataString)
                            MaxValue = -1000                        'Find max
                            MinValue = 1000                         'Find min
                            Average = 0                             'start average calc
                            For DataValue = 0 To 9                  'for all values in array measure
                                If RetValue(DataValue) > MaxValue Then MaxValue = RetValue(DataValue)    'differences between max and min
                                If RetValue(DataValue) < MinValue Then MinValue = RetValue(DataValue)
                                Average = Average + RetValue(DataValue)
                            Next DataValue
                            Average = Average / 10                   'calc average of array
                            StabilizedFlag = (MaxValue - MinValue) < 0.2 'set flag if difference less then 0.2 dB (for levels are stable)
                        Loop Until (Environment.TickCount > StartTime + 10000) Or StabilizedFlag  'and test for timeout
                        ' The target is 20·log10(DecoderCalValue) − 13; DecoderCalValue must be
                        ' positive, since Log10 gives −Infinity for 0 and NaN for negative values.
                        LevelDiff = 20 * Math.Log10(DecoderCalValue) - 13 - Average    'calculate difference between setup and measurement
                        Sensitivity = Sensitivity + LevelDiff               'and add to sensitivity
                    Loop Until (Math.Abs(LevelDiff) < 0.2) Or (Not StabilizedFlag)  'repeat until difference is less then 0.2 dB or levels are not stable
                    If StabilizedFlag Then                              'if stable value reached, then
                        EncCalValue = 10 ^ ((Sensitivity + 13) / 20)
                    Else
                        EncCalValue = NaN
                        ProcessErrorMessage("Encoder Calibration", "Encoder loopback voltage instable.", "Check connections and re-try!")
                    End If
                Else
                    EncCalValue = NaN
                    ProcessErrorMessage("Encoder Calibration", "No signal.", "Check connections and re-try!")
                End If
            Else
                EncCalValue = NaN
            End If
            UPVCommand("Output Off")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
        Catch ex As Exception
            EncCalValue = NaN
            UPVCommand("Output Off")
            Return NaN
        End Try
        EncoderCal = EncCalValue
        MeasureBox.Hide()
        Application.DoEvents()
    End Function
    ''' <summary>
    ''' Same sensitivity search as EncoderCal, but without forcing input CH1A and without the DATA
    ''' readings. Its ring is first filled in slots 0 to 8, so at the first new reading the index
    ''' wraps from 10 to 0.
    ''' </summary>
    Public Function EncoderCalOnly(ByVal SetupFile As String, ByVal DecoderCalValue As Double) As Double
        Dim Counter As Integer
        Dim Average As Double
        Dim DataString As String
        Dim DataValue As Integer
        Dim RetValue(9) As Double
        Dim LevelDiff As Double
        Dim MinSens As Double = 10 ^ 9
        Dim StabilizedFlag As Boolean = False
        Dim EncCalValue As Double = NaN
        Dim Sensitivity As Double = -40
        Dim CheckFlag As Boolean
        Dim MaxValue As Double
        Dim MinValue As Double
        CheckFlag = True
        Try         'on error return
            _ErrorMessage = String.Empty
            _BreakMeasurement = False
            EncCalValue = NaN
            MeasureBox.InfoText = "encoder input sensitivity"
            MeasureBox.Show()
            Application.DoEvents()
            UPVCommand("*CLS")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("MMEMory:LOAD:STATe '" + SetupFile + "'")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("Output On")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVStartSingle()                        'trigger measurement
            DataString = UPVQuery("SENS:DATA2?")    'get level
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            RetValue(1) = Val(DataString)

            If RetValue(1) < 2 Then
                UPVCommand("SOUR:VOLT " + Sensitivity.ToString + " DBV")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                Delay(200)                              'wait 200 ms to account for settling times
                UPVStartSingle()                        'trigger new measurement
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataString = UPVQuery("SENS:DATA2?")    'get new voltage value
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                If Val(DataString) > -80 Then          'check if weak signal is present
                    Do
                        UPVCommand("SOUR:VOLT " + Sensitivity.ToString + " DBV")
                        If _BreakMeasurement Then EndMeasuring() : Return NaN
                        CheckFlag = True
                        Dim StartTime As Integer
                        StartTime = Environment.TickCount  'set timer for test timeout
                        Do
                            If CheckFlag Then               'at start of new measurement,
                                For Counter = 0 To 8            'get all level values
                                    UPVStartSingle()                        'trigger measurement
                                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                                    DataString = UPVQuery("SENS:DATA2?")    'get level
                                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                                    RetValue(Counter) = Val(DataString)
                                Next Counter
                                CheckFlag = False
                            End If
                            Counter = Counter + 1                   'get a new value
                            If Counter > 9 Then Counter = Counter - 10  'increasing cyclically
                            UPVStartSingle()                        'trigger measurement
                            If _BreakMeasurement Then EndMeasuring() : Return NaN
                            DataString = UPVQuery("SENS:DATA2?")    'get previous voltage value
                            If _BreakMeasurement Then EndMeasuring() : Return NaN
                            RetValue(Counter) = Val(DataString)

                            MaxValue = -1000                        'Find max
                            MinValue = 1000                         'Find min
                            Average = 0                             'start average calc
                            For DataValue = 0 To 9                  'for all values in array measure
                                If RetValue(DataValue) > MaxValue Then MaxValue = RetValue(DataValue)    'differences between max and min
                                If RetValue(DataValue) < MinValue Then MinValue = RetValue(DataValue)
                                Average = Average + RetValue(DataValue)
                            Next DataValue
                            Average = Average / 10                   'calc average of array
                            StabilizedFlag = (MaxValue - MinValue) < 0.2 'set flag if difference less then 0.2 dB (for levels are stable)
                        Loop Until (Environment.TickCount > StartTime + 10000) Or StabilizedFlag  'and test for timeout
                        LevelDiff = 20 * Math.Log10(DecoderCalValue) - 13 - Average    'calculate difference between setup and measurement
                        Sensitivity = Sensitivity + LevelDiff               'and add to sensitivity
                    Loop Until (Math.Abs(LevelDiff) < 0.2) Or (Not StabilizedFlag)  'repeat until difference is less then 0.2 dB or levels are not stable
                    If StabilizedFlag Then                              'if stable value reached, then
                        EncCalValue = 10 ^ ((Sensitivity + 13) / 20)
                    Else
                        EncCalValue = NaN
                        ProcessErrorMessage("Encoder Calibration", "Encoder loopback voltage instable.", "Check connections and re-try!")
                    End If
                Else
                    EncCalValue = NaN
                    ProcessErrorMessage("Encoder Calibration", "No signal.", "Check connections and re-try!")
                End If
            Else
                EncCalValue = NaN
            End If
            UPVCommand("Output Off")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
        Catch ex As Exception
            EncCalValue = NaN
            UPVCommand("Output Off")
            Return NaN
        End Try
        EncoderCalOnly = EncCalValue
        MeasureBox.Hide()
        Application.DoEvents()
    End Function
    ''' <summary>
    ''' Sets up a peak measurement with an 8.3 s interval, sets the generator 3 dB above the encoder
    ''' calibration level, and returns the peak reading of one completed run. Example:
    ''' EncoderCalValue 0.5 gives 20·log10(0.5) + 3 ≈ −3.021 dBV after the "#.###" format, which
    ''' writes values between −1 and 1 without a leading zero, e.g. ".5".
    ''' </summary>
    Public Function MobileOutputCal(ByVal SetupFile As String, ByVal EncoderCalValue As Double) As Double
        Dim DataString As String
        Dim OutputLevel As Double
        Dim GeneratorOutput As Double

        Dim PeakValue As Double = NaN
        Try         'on error return
            _ErrorMessage = String.Empty
            _BreakMeasurement = False
            MeasureBox.InfoText = "mobile peak output voltage"
            MeasureBox.Show()
            Application.DoEvents()
            UPVCommand("*CLS")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("MMEMory:LOAD:STATe '" + SetupFile + "'")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("INPut:CHANnel CH1")
            UPVCommand("SENSe:FUNCtion PEAK")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("SENSe:FUNCtion:MMODe PABSolute")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("SENSe:VOLTage:INTVtime:MODE VALue")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("SENSe:VOLTage:INTVtime 8.3 S")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("SOURce:PLAY:SCALepktofs ON")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            GeneratorOutput = 20 * Math.Log10(EncoderCalValue) + 3
            UPVCommand("SOURce:VOLTage:TOTal " + GeneratorOutput.ToString("#.###") + " DBV")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("Output On")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            ' The *WAI suffix makes the instrument finish this command before it processes the
            ' following query.
            UPVCommand("INIT:CONT RST;*WAI")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            DataString = UPVQuery("SENS:DATA?")   'get larynx voltage
            If _BreakMeasurement Then EndMeasuring() : Return NaN

            PeakValue = Val(DataString)
        Catch ex As Exception
            UPVCommand("Output Off")
            Return NaN
        End Try
        MeasureBox.Hide()
        Application.DoEvents()
        Return PeakValue
    End Function
    ''' <summary>
    ''' Adjusts the generator level until the averaged reading lies within 1 dB of LARMS, then
    ''' returns 10^((6.14 + Sensitivity − NetworkLevel)/20). A Sensitivity of −52.14 dBV with
    ''' NetworkLevel −16 returns 10^(−1.5) ≈ 0.0316. It gives up after ten passes or once the level
    ''' exceeds 20 dBV.
    ''' </summary>
    Public Function MobileInputCal(ByVal SetupFile As String, ByVal DecoderCalValue As Double, ByVal FilterFile As String, ByVal NetworkLevel As Double) As Double
        Dim LARMS As Double
        Dim RetValue(9) As Double
        Dim PrevVoltage As Double
        Dim DataString As String
        Dim DataValue As Integer
        Dim Counter As Integer
        Dim Previous As Double
        Dim PrevCount As Integer
        Dim PrevVolt As Double
        Dim ErrorValue As Double
        Dim StabilizedFlag As Boolean = False
        Dim Sensitivity As Double = -60
        Dim MinSens As Double = 10 ^ 9
        Dim MobCalValue As Double = NaN
        Dim LoopCount As Byte = 0


        Try     'on error return
            _ErrorMessage = String.Empty
            _BreakMeasurement = False
            ' Target in dB for the averaged reading, e.g. DecoderCalValue 0.5 and NetworkLevel −10
            ' give −6.02 − 10 − 6.14 = −22.16.
            LARMS = 20 * Math.Log10(DecoderCalValue) + NetworkLevel - 6.14
            MobCalValue = NaN
            MeasureBox.InfoText = "mobile input sensitivity"
            MeasureBox.Show()
            Application.DoEvents()
            UPVCommand("*CLS")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("MMEMory:LOAD:STATe '" + SetupFile + "'")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            ' A generator filter file starts the search at −40 dBV instead of −60.
            If FilterFile <> String.Empty Then
                UPVCommand("SENSe:UFILter9 FILE")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                UPVCommand("SENSe:UFILter9:FNAMe '" + FilterFile + "'")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                UPVCommand("SOURce:FILTer UFIL9")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                Sensitivity = -40
            End If
            UPVCommand("Output On")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            Do
                UPVCommand("SOURce:VOLTage " + Sensitivity.ToString + " DBV")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                PrevVoltage = 0.0
                ' Each of the ten readings follows two triggers, and the ten dB values are
                ' averaged.
                For Counter = 1 To 10
                    UPVStartSingle()                            'trigger measurement
                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                    UPVStartSingle()                            'trigger measurement
                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                    DataString = UPVQuery("SENS:DATA2?")        'get current voltage value
                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                    PrevVoltage = PrevVoltage + Val(DataString)
                Next Counter
                PrevVoltage = PrevVoltage / 10                   'calc average of array
                PrevVolt = PrevVoltage - LARMS                   'calculate difference between setup and measurement
                ' Small or positive errors are corrected in full, e.g. a reading 7.86 dB low
                ' raises the level by 7.86. Errors further down than −20 dB step up by only 20 dB,
                ' e.g. a reading 27.86 dB low moves −60 to −40.
                If (Math.Abs(PrevVolt) < 20) Or (PrevVolt > 0) Then
                    Sensitivity = Sensitivity - PrevVolt            'adjust sensitivity Value as required
                Else
                    Sensitivity = Sensitivity + 20
                End If
                LoopCount = LoopCount + 1
                Application.DoEvents()
            Loop Until ((Math.Abs(PrevVolt) < 1) Or (LoopCount = 10) Or (Sensitivity > 20) Or _BreakMeasurement)

            ' Sensitivity already includes the last correction, so the result uses the level after
            ' the final step. A break also ends the loop; it then returns NaN without a message
            ' and leaves the flag set.
            If Math.Abs(PrevVolt) < 1 Then
                MobCalValue = 10 ^ ((6.14 + Sensitivity - NetworkLevel) / 20)
            Else
                MobCalValue = NaN
                If Not _BreakMeasurement Then ProcessErrorMessage("Mobile Input Calibration", "Uplink input level not adjustable.", "Check connections and re-try!")
            End If
        Catch ex As Exception
            UPVCommand("Output Off")
            MobCalValue = NaN
            Return NaN
        End Try
        UPVCommand("Output Off")
        MeasureBox.Hide()
        Application.DoEvents()
        Return MobCalValue
    End Function
    ''' <summary>
    ''' Finds the generator voltage at which the RMS reading of the played speech file matches
    ''' SignalLevel, derived from DecoderCalValue, and converts that voltage into the returned
    ''' value. ReducedLevel divides the target by a further 10^0.35 ≈ 2.24 (7 dB) and multiplies the
    ''' result by 10^(5/10) ≈ 3.16. A coarse ×10 search is followed by two probes and a fine loop of
    ''' dB corrections. A missing reaction, no convergence after ten passes, or 10 V or more gives
    ''' NaN with a report.
    ''' </summary>
    Public Function MobileInputSpeechCal(ByVal SetupFile As String, ByVal DecoderCalValue As Double, ByVal FilterFile As String, ByVal ReducedLevel As Boolean) As Double
        Dim MobCalValue As Double = NaN
        Dim DataString As String
        Dim DataValue As Double
        Dim MaxCount As Byte
        Dim Voltage As Double = 0.01
        Dim CrestFactor As Double
        Dim VoltageLevel As Double
        Dim dLev As Double
        Dim dLevN As Double
        Dim dLevOld As Double
        Dim dLevOld1 As Double
        Dim dVolt As Double
        Dim dLevel As Double
        Dim dLevelOld As Double
        Dim dLevHigh As Double
        ' DecoderCalValue 1 gives 1 / (10^1.107 · 10^0.1915) ≈ 0.0503, about −25.97 dB.
        Dim SignalLevel As Double = DecoderCalValue / (10 ^ (1.107) * 10 ^ (19.15 / 100))
        Const ptalk As Double = 0.9570000000000001
        ' dLevOld1 holds the dB value of the voltage last applied and starts at that of 0.01 V,
        ' −40 dB.
        dLevOld1 = 20 * Math.Log10(Voltage)
        Try
            _ErrorMessage = String.Empty
            _BreakMeasurement = False
            If ReducedLevel Then SignalLevel = DecoderCalValue / (10 ^ (1.457) * 10 ^ (19.15 / 100))

            ' dLevN is the target in dB; the coarse and fine steps work in dB, while the final
            ' acceptance test compares linear ratios.
            dLevN = 20 * Math.Log10(SignalLevel)
            MeasureBox.InfoText = "signal rms"
            MeasureBox.Show()
            Application.DoEvents()
            UPVCommand("*CLS")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("MMEMory:LOAD:STATe '" + SetupFile + "'")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            If FilterFile <> String.Empty Then
                UPVCommand("SENSe:UFILter9 FILE")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                UPVCommand("SENSe:UFILter9:FNAMe '" + FilterFile + "'")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                UPVCommand("SOURce:FILTer UFIL9")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                Voltage = 0.1
            End If
            UPVCommand("SENSe:VOLTage:RANGe2:VALue " + CStr(DecoderCalValue))
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("SENSe:FUNCtion RMS")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("SENSe:FUNCtion:APERture:MODE VAL")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("SENSe:VOLTage:APERture 8.30850028992 S")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            ' Play mode TOS with restart off plays the file once per start; the steps after Skip
            ' switch restart back to Auto.
            UPVCommand("SOURce:PLAY:MODE TOS")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("SOURce:PLAY:RESTart OFF")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("SOURce:VOLTage " + Voltage.ToString + " V")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("Output On")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVStartRestart()                       '...waiting for event
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            DataString = UPVQuery("Sens:Data2?")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            DataValue = Val(DataString)
            ' A reading of 0, which Val returns for a non-numeric reply, makes dLev −Infinity and
            ' keeps the coarse loop running.
            dLev = 20 * Math.Log10(DataValue)

            ' Coarse search: while the reading is more than 10 dB from dLevN, the voltage is
            ' multiplied by 10 (+20 dB). Example with a −26 target: 0.01 V reading −60 steps to
            ' 0.1 V reading −40, then to 1 V reading −20, which stops it. A step that changes the
            ' reading by less than 2 dB counts as no reaction: restart goes back to Auto, the
            ' output is switched off, and NaN is returned.
            While (Math.Abs(dLevN - dLev) > 10) And Not _BreakMeasurement
                dLevOld = dLev
                Voltage = 10 * Voltage
                dVolt = 20 * Math.Log10(Voltage)
                UPVCommand("SOURce:VOLTage " + Voltage.ToString + " V")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                UPVStartRestart()                       '...waiting for event
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataString = UPVQuery("Sens:Data2?")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataValue = Val(DataString)
                dLev = 20 * Math.Log10(DataValue)
                If Math.Abs(dLev - dLevOld) < 2 Then
                    MobCalValue = NaN
                    UPVCommand("SOURce:PLAY:RESTart Auto")
                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                    UPVCommand("Output Off")
                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                    MeasureBox.Hide()
                    Application.DoEvents()
                    ProcessErrorMessage("Mobile Input Speech Calibration", "No reaction to change of input voltage.", "Check connections and re-try!")
                    MobileInputSpeechCal = MobCalValue
                    Exit Function
                End If
                ' dLevOld1 now holds the dB value of the voltage just applied, the base for the
                ' corrections that follow.
                dLevOld1 = dVolt
                Application.DoEvents()
            End While

            If _BreakMeasurement Then
                MeasureBox.Hide()
                Exit Function
            End If

            ' Two probes 5 dB above and below the first correction dLevOld1 + dLevN − dLev, read
            ' into dLevHigh and dLevelOld. A voltage of 10 V or more is not applied, and the
            ' previous reading is used again.
            VoltageLevel = dLevOld1 + dLevN - dLev + 5
            dLevel = dLevOld1 + dLevN - dLev - 5
            Voltage = 10 ^ (VoltageLevel / 20)
            If Voltage < 10 Then
                UPVCommand("SOURce:VOLTage " + Voltage.ToString + " V")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                UPVStartRestart()                       '...waiting for event
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataString = UPVQuery("Sens:Data2?")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataValue = Val(DataString)
            End If
            dLevHigh = 20 * Math.Log10(DataValue)
            Voltage = 10 ^ (dLevel / 20)
            If Voltage < 10 Then
                UPVCommand("SOURce:VOLTage " + Voltage.ToString + " V")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                UPVStartRestart()                       '...waiting for event
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataString = UPVQuery("Sens:Data2?")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataValue = Val(DataString)
            End If
            dLevelOld = 20 * Math.Log10(DataValue)

            ' Fine loop: each pass applies VoltageLevel = dLevOld1 + dLevN − dLev, a full dB
            ' correction. Example: 0.01 V (−40 dB) reading −45 against a −30 target gives −25 dB,
            ' about 0.0562 V. It stops when the reading lies within 0.9 to 1.1 of SignalLevel from
            ' the second pass on, after more than ten passes, at 10 V or more, or on a break.
            VoltageLevel = dLevOld1 + dLevN - dLev
            dLevOld1 = VoltageLevel
            MaxCount = 0
            Do
                MaxCount = MaxCount + 1
                Voltage = 10 ^ (VoltageLevel / 20)
                If Voltage < 10 Then
                    UPVCommand("SOURce:VOLTage " + Voltage.ToString + " V")
                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                    UPVStartRestart()                       '...waiting for event
                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                    DataString = UPVQuery("Sens:Data2?")
                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                    DataValue = Val(DataString)
                End If
                dLev = 20 * Math.Log10(DataValue)
                VoltageLevel = dLevOld1 + dLevN - dLev
                dLevOld1 = VoltageLevel
                Application.DoEvents()
            Loop Until (DataValue / SignalLevel > 0.9 And DataValue / SignalLevel < 1.1 And MaxCount > 1) Or MaxCount > 10 Or Voltage >= 10 Or _BreakMeasurement
            ' Ten passes without convergence jump to Skip so restart and output are still reset;
            ' the 10 V case reaches the same steps after its report.
            If MaxCount > 10 Then
                MeasureBox.Hide()
                ProcessErrorMessage("Mobile Input Speech Calibration", "Mobile input voltage not adjustable.", "Check connections, disable AGC and re-try!")
                GoTo Skip
            ElseIf _BreakMeasurement Then
                MeasureBox.Hide()
                Exit Function
            ElseIf Voltage >= 10 Then
                MeasureBox.Hide()
                ProcessErrorMessage("Mobile Input Speech Calibration", "Mobile input sensitivity too low.", "Check connections and re-try!")
            Else
                ' 0.1 V gives about 0.1 · 9.058 · 1.554 · 0.0301 ≈ 0.0424, and with ReducedLevel
                ' about 0.134.
                MobCalValue = Voltage * 10 ^ (ptalk) * 10 ^ (19.15 / 100) * 0.0301 : If ReducedLevel Then MobCalValue *= Math.Pow(10, 5 / 10)
            End If
        Catch ex As Exception
            MobCalValue = NaN
        End Try
Skip:
        ' Shared closing steps for success, the unconverged case and caught exceptions; a break
        ' raised by these two commands returns NaN.
        UPVCommand("SOURce:PLAY:RESTart Auto")
        If _BreakMeasurement Then EndMeasuring() : Return NaN
        UPVCommand("Output Off")
        If _BreakMeasurement Then EndMeasuring() : Return NaN
        MeasureBox.Hide()
        Application.DoEvents()
        Return MobCalValue
    End Function
    ''' <summary>
    ''' Same search as the Boolean overload, with the target divided by 10^((6.14 −
    ''' NetworkLevel)/20) · 10^0.1915 and the result multiplied by the same factor. NetworkLevel −16
    ''' gives 10^1.107, the divisor of the Boolean overload without ReducedLevel. Overload
    ''' resolution picks this form when the fourth argument is a Double. Its closing steps after
    ''' Skip do not check for breaks.
    ''' </summary>
    Public Function MobileInputSpeechCal(ByVal SetupFile As String, ByVal DecoderCalValue As Double, ByVal FilterFile As String, ByVal NetworkLevel As Double) As Double
        Dim MobCalValue As Double = NaN
        Dim DataString As String
        Dim DataValue As Double
        Dim MaxCount As Byte
        Dim Voltage As Double = 0.01
        Dim CrestFactor As Double
        Dim VoltageLevel As Double
        Dim dLev As Double
        Dim dLevN As Double
        Dim dLevOld As Double
        Dim dLevOld1 As Double
        Dim dVolt As Double
        Dim dLevel As Double
        Dim dLevelOld As Double
        Dim dLevHigh As Double
        Dim SignalLevel As Double = DecoderCalValue / (10 ^ (((6.14 - NetworkLevel) / 20)) * 10 ^ (19.15 / 100))
        dLevOld1 = 20 * Math.Log10(Voltage)

        Try
            _ErrorMessage = String.Empty
            _BreakMeasurement = False
            dLevN = 20 * Math.Log10(SignalLevel)
            MeasureBox.InfoText = "signal rms"
            MeasureBox.Show()
            Application.DoEvents()
            UPVCommand("*CLS")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("MMEMory:LOAD:STATe '" + SetupFile + "'")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            If FilterFile <> String.Empty Then
                UPVCommand("SENSe:UFILter9 FILE")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                UPVCommand("SENSe:UFILter9:FNAMe '" + FilterFile + "'")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                UPVCommand("SOURce:FILTer UFIL9")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                Voltage = 0.1
            End If
            UPVCommand("SENSe:VOLTage:RANGe2:VALue " + CStr(DecoderCalValue))
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("SENSe:FUNCtion RMS")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("SENSe:FUNCtion:APERture:MODE VAL")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("SENSe:VOLTage:APERture 8.30850028992 S")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("SOURce:PLAY:MODE TOS")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("SOURce:PLAY:RESTart OFF")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("SOURce:VOLTage " + Voltage.ToString + " V")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVCommand("Output On")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            UPVStartRestart()                       '...waiting for event
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            DataString = UPVQuery("Sens:Data2?")
            If _BreakMeasurement Then EndMeasuring() : Return NaN
            DataValue = Val(DataString)
            dLev = 20 * Math.Log10(DataValue)

            While (Math.Abs(dLevN - dLev) > 10) And Not _BreakMeasurement
                dLevOld = dLev
                Voltage = 10 * Voltage
                dVolt = 20 * Math.Log10(Voltage)
                UPVCommand("SOURce:VOLTage " + Voltage.ToString + " V")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                UPVStartRestart()                       '...waiting for event
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataString = UPVQuery("Sens:Data2?")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataValue = Val(DataString)
                dLev = 20 * Math.Log10(DataValue)
                If Math.Abs(dLev - dLevOld) < 2 Then
                    MobCalValue = NaN
                    UPVCommand("SOURce:PLAY:RESTart Auto")
                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                    UPVCommand("Output Off")
                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                    MeasureBox.Hide()
                    Application.DoEvents()
                    ProcessErrorMessage("Mobile Input Speech Calibration", "No reaction to change of input voltage.", "Check connections and re-try!")
                    MobileInputSpeechCal = MobCalValue
                    Exit Function
                End If
                dLevOld1 = dVolt
                Application.DoEvents()
            End While

            If _BreakMeasurement Then
                MeasureBox.Hide()
                Exit Function
            End If
            VoltageLevel = dLevOld1 + dLevN - dLev + 5
            dLevel = dLevOld1 + dLevN - dLev - 5
            Voltage = 10 ^ (VoltageLevel / 20)
            If Voltage < 10 Then
                UPVCommand("SOURce:VOLTage " + Voltage.ToString + " V")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                UPVStartRestart()                       '...waiting for event
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataString = UPVQuery("Sens:Data2?")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataValue = Val(DataString)
            End If
            dLevHigh = 20 * Math.Log10(DataValue)
            Voltage = 10 ^ (dLevel / 20)
            If Voltage < 10 Then
                UPVCommand("SOURce:VOLTage " + Voltage.ToString + " V")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                UPVStartRestart()                       '...waiting for event
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataString = UPVQuery("Sens:Data2?")
                If _BreakMeasurement Then EndMeasuring() : Return NaN
                DataValue = Val(DataString)
            End If
            dLevelOld = 20 * Math.Log10(DataValue)

            VoltageLevel = dLevOld1 + dLevN - dLev
            dLevOld1 = VoltageLevel
            MaxCount = 0
            Do
                MaxCount = MaxCount + 1
                Voltage = 10 ^ (VoltageLevel / 20)
                If Voltage < 10 Then
                    UPVCommand("SOURce:VOLTage " + Voltage.ToString + " V")
                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                    UPVStartRestart()                       '...waiting for event
                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                    DataString = UPVQuery("Sens:Data2?")
                    If _BreakMeasurement Then EndMeasuring() : Return NaN
                    DataValue = Val(DataString)
                End If
                dLev = 20 * Math.Log10(DataValue)
                VoltageLevel = dLevOld1 + dLevN - dLev
                dLevOld1 = VoltageLevel
                Application.DoEvents()
            Loop Until (DataValue / SignalLevel > 0.9 And DataValue / SignalLevel < 1.1 And MaxCount > 1) Or MaxCount > 10 Or Voltage >= 10 Or _BreakMeasurement
            If MaxCount > 10 Then
                MeasureBox.Hide()
                ProcessErrorMessage("Mobile Input Speech Calibration", "Mobile input voltage not adjustable.", "Check connections, disable AGC and re-try!")
                GoTo Skip
            ElseIf _BreakMeasurement Then
                MeasureBox.Hide()
                Exit Function
            ElseIf Voltage >= 10 Then
                MeasureBox.Hide()
                ProcessErrorMessage("Mobile Input Speech Calibration", "Mobile input sensitivity too low.", "Check connections and re-try!")
            Else
                MobCalValue = Voltage * 10 ^ (((6.14 - NetworkLevel) / 20)) * 10 ^ (19.15 / 100) * 0.0301
            End If
        Catch ex As Exception
            MobCalValue = NaN
        End Try
Skip:
        UPVCommand("SOURce:PLAY:RESTart Auto")
        UPVCommand("Output Off")
        MeasureBox.Hide()
        Application.DoEvents()
        MobileInputSpeechCal = MobCalValue
    End Function
    ''' <summary>
    ''' Sweeps the generator from 10 dBV down to −70 dBV in 2 dB steps and reads the input level at
    ''' each step. It fits a 10-point ascending window with the smallest residual and a saturation
    ''' window ending at index 38. AValue is the generator level, as a linear value, where the
    ''' ascending line reaches 3 dB above the saturation intercept. BValue is that intercept plus 3
    ''' dB as a linear value.
    ''' </summary>
    Public Function InOutCal(ByVal SetupFile As String, ByVal Output As Byte, ByVal Input As Byte, ByVal GenFilterFile As String, ByVal AnFilterFile As String) As ValuePair
        Dim Bytes() As Byte
        Dim Voltage() As Double = New Double(40) {}
        Dim DataString As String
        Dim Results As Double
        Dim ResultsB() As Double = New Double(40) {}
        Dim Counter As Byte
        Dim PassFlag As Boolean
        Dim VoltageValue As Double
        Dim MinDeviation As Double = 1000
        Dim XPart() As Double
        Dim YPart() As Double
        Dim Intercepts() As Double
        Dim Deviations() As Double
        Dim SatSlopes() As Double
        Dim SatIntercepts() As Double
        Dim SatDeviations() As Double
        Dim AscIndex As Byte
        Dim SatIndex As Byte
        Dim Value As New ValuePair
        Dim Slopes() As Double = New Double(40) {}
        ReDim Intercepts(40) : ReDim Deviations(40) : ReDim SatSlopes(40) : ReDim SatIntercepts(40) : ReDim SatDeviations(40)
        PassFlag = False                        'initialize flags and values
        Try
            Value.AValue = NaN
            Value.BValue = NaN                             'initialize return value
            _ErrorMessage = String.Empty
            _BreakMeasurement = False
            MeasureBox.Show()
            Application.DoEvents()
            UPVCommand("*CLS")                          'reset the unit
            ' Every setup step returns Value, still NaN in both fields, with ErrorMessage taken
            ' from the instrument whenever UPVRemote reports an error.
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("MMEMory:LOAD:STATe '" + SetupFile + "'")    'load the setup file
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("OUTPut:CHANnel CH" + Output.ToString)   'set output channel
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("INPut:CHANnel CH" + Input.ToString)     'set input channel
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            If GenFilterFile <> String.Empty Then              ' generator filter used
                UPVCommand("SENSe:UFILter9 FILE")       'set user filter type to file
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                UPVCommand("SENSe:UFILter9:FNAMe '" + GenFilterFile + "'")  'set filter file to specified file
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                UPVCommand("SOURce:FILTer UFIL9")       'activate user filter
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            End If
            If AnFilterFile <> String.Empty Then              ' analyzer filter used
                UPVCommand("SENSe:UFILter8 FILE")       'set user filter type to file
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                UPVCommand("SENSe:UFILter8:FNAMe '" + AnFilterFile + "'")  'set filter file to specified file
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                UPVCommand("INPut:FILTer UFIL8")       'activate user filter
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            End If
            UPVCommand("Output On")                 'switch output on
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value

            ' Index 40 − Counter fills the arrays from the top: Counter 0 puts 10 dBV at index 40
            ' and Counter 40 puts −70 dBV at index 0, so both arrays are in ascending level order
            ' for the fits.
            For Counter = 0 To 40
                Voltage(40 - Counter) = 10 - 2 * Counter        ' set for the test values for output level
                MeasureBox.InfoText = "output level at " + Voltage(40 - Counter).ToString + " dBV"  'display current voltage value
                Application.DoEvents()
                UPVCommand("SOURce:VOLTage " + Voltage(40 - Counter).ToString + " DBV") 'set output level
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                UPVStartSingle()                        'trigger measurement
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                DataString = UPVQuery("SENS:DATA" + Input.ToString + "?")               'measure input level
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                ResultsB(40 - Counter) = Val(DataString)        'and store in ResultsB
                Application.DoEvents()
                ' A break leaves at once, before the IOCurve arrays are replaced.
                If _BreakMeasurement Then
                    MeasureBox.Hide()
                    Exit Function
                End If
            Next Counter

            ' The properties get these local arrays, so the last completed sweep stays readable
            ' after the method returns.
            _IOCurveXValues = Voltage                       'load Voltage in x-axis array
            _IOCurveYValues = ResultsB                      'load ResultsB in y-axis array
            MeasureBox.InfoText = "calculating ascending line"
            Application.DoEvents()
            ' Ascending windows of ten points start at indices 0 to 20, from −70…−52 dBV up to
            ' −30…−12 dBV; the smallest mean squared residual wins, and its slope must later lie
            ' between 0.8 and 1.2.
            For Counter = 0 To 20
                XPart = SubArray(Voltage, Counter, 10)         'calculate i/o curve and look for minimum
                YPart = SubArray(ResultsB, Counter, 10)        'standard deviation
                Regression(XPart, YPart, Slopes(Counter), Intercepts(Counter), Deviations(Counter))      'save in arrays for further index calculation
                ' Strict < keeps the earlier window on ties; windows with a residual of 1000 or
                ' more are never chosen, and AscIndex then stays 0.
                If Deviations(Counter) < MinDeviation Then MinDeviation = Deviations(Counter) : AscIndex = Counter    'find index with smallest standard deviation
                Application.DoEvents()
                If _BreakMeasurement Then MeasureBox.Hide() : Exit Function
            Next Counter

            MeasureBox.InfoText = "calculating saturation line"
            Application.DoEvents()
            MinDeviation = 100
            ' Saturation windows of 4 to 20 points all end at index 38 (6 dBV), e.g. 4 points take
            ' indices 35 to 38 and 20 points take 19 to 38. The top two points are left out, and
            ' the smallest residual below 100 is chosen.
            For Counter = 4 To 20                           'calculate saturation line and look
                XPart = SubArray(Voltage, 40 - Counter - 1, Counter)       'for minimum standard deviation
                YPart = SubArray(ResultsB, 40 - Counter - 1, Counter)
                Regression(XPart, YPart, SatSlopes(Counter), SatIntercepts(Counter), SatDeviations(Counter))
                If SatDeviations(Counter) < MinDeviation Then MinDeviation = SatDeviations(Counter) : SatIndex = Counter
                Application.DoEvents()
                If _BreakMeasurement Then MeasureBox.Hide() : Exit Function
            Next Counter


            PassFlag = (Slopes(AscIndex) > 0.8) And (Slopes(AscIndex) < 1.2)
            If PassFlag Then
                ' Solves Intercept + Slope·x = SatIntercept + 3 for x and converts dB to linear,
                ' using only the saturation intercept. Example: Intercept −2, Slope 1 and
                ' SatIntercept 5 give x = 10 dB, AValue ≈ 3.162 and BValue = 10^(8/20) ≈ 2.512.
                Value.AValue = 10 ^ ((3 + SatIntercepts(SatIndex) - Intercepts(AscIndex)) / Slopes(AscIndex) / 20)         'calculate Results
                Value.BValue = 10 ^ ((3 + SatIntercepts(SatIndex)) / 20)
            Else
                ' A slope outside 0.8 to 1.2 is reported as no signal.
                ProcessErrorMessage("In/Out Calibration", "No signal.", "Check connections and re-try!")    'if no signal is entered at the input
                Value.AValue = NaN                 'then return NaN and error message
                Value.BValue = NaN
            End If
        Catch ex As Exception
            Value.AValue = NaN                     'return NaN on error
            Value.BValue = NaN
            UPVCommand("Output Off")
        End Try
        UPVCommand("Output Off")                    'return
        MeasureBox.Hide()
        Application.DoEvents()
        Return Value
    End Function
    ''' <summary>
    ''' Same fit as InOutCal, on 31 points from 10 dBV down to −50 dBV, playing a reference wave
    ''' once per step and measuring RMS in dBV with a fixed aperture. Each reading is stored with
    ''' 24.7 added before the fits, so the intercepts and both returned values include that offset.
    ''' Ascending windows start at indices 0 to 15, and saturation windows end at index 28.
    ''' </summary>
    Public Function InOutSpeechCal(ByVal SetupFile As String, ByVal Output As Byte, ByVal Input As Byte, ByVal GenFilterFile As String, _
                                   ByVal AnFilterFile As String) As ValuePair
        Dim Bytes() As Byte
        Dim Voltage() As Double = New Double(30) {}
        Dim DataString As String
        Dim Results As Double
        Dim ResultsB() As Double = New Double(30) {}
        Dim Counter As Byte
        Dim PassFlag As Boolean
        Dim VoltageValue As Double
        Dim MinDeviation As Double = 1000
        Dim XPart() As Double
        Dim YPart() As Double
        Dim Intercepts() As Double
        Dim Deviations() As Double
        Dim SatSlopes() As Double
        Dim SatIntercepts() As Double
        Dim SatDeviations() As Double
        Dim AscIndex As Byte
        Dim SatIndex As Byte
        Dim Value As New ValuePair
        Dim Slopes() As Double = New Double(30) {}
        ReDim Intercepts(30) : ReDim Deviations(30) : ReDim SatSlopes(30) : ReDim SatIntercepts(30) : ReDim SatDeviations(30)
        PassFlag = False                        'initialize flags and values
        Try
            Value.AValue = NaN
            Value.BValue = NaN                             'initialize return value
            _ErrorMessage = String.Empty
            _BreakMeasurement = False
            MeasureBox.Show()
            Application.DoEvents()
            UPVCommand("*CLS")                          'reset the unit
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("MMEMory:LOAD:STATe '" + SetupFile + "'")    'load the setup file
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("OUTPut:CHANnel CH" + Output.ToString)   'set output channel
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("INPut:CHANnel CH" + Input.ToString)     'set input channel
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            ' The input range is raised to 10 V and the readings are set to dBV, the same unit as
            ' the generator steps, before the sweep.
            UPVCommand("SENSe:VOLTage:RANGe" + Input.ToString + ":VALue 10V") 'increase input range to allow measurement of high levels
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("SENSe:FUNCtion RMS")        'switch measurement function to rms
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("SENSe:FUNCtion:APERture:MODE VAL")      'choose same aperture time as P565 active speech level
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("SENSe:VOLTage:APERture 8.30850028992 S")
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("SENSe:UNIT" + Input.ToString + " DBV")
            If GenFilterFile <> String.Empty Then              ' generator filter used
                UPVCommand("SENSe:UFILter9 FILE")       'set user filter type to file
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                UPVCommand("SENSe:UFILter9:FNAMe '" + GenFilterFile + "'")  'set filter file to specified file
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                UPVCommand("SOURce:FILTer UFIL9")       'activate user filter
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            End If
            If AnFilterFile <> String.Empty Then              ' analyzer filter used
                UPVCommand("SENSe:UFILter8 FILE")       'set user filter type to file
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                UPVCommand("SENSe:UFILter8:FNAMe '" + AnFilterFile + "'")  'set filter file to specified file
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                UPVCommand("INPut:FILTer UFIL8")       'activate user filter
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            End If
            UPVCommand("SOURce:FUNCtion PLAY")          'activate play mode
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("OUTPut:BANDwidth:MODE AUTO")      'set filter mode to default filter
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("SOURce:PLAY:SCALepktofs ON")      'scale level to full scale
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            ' The reference wave path is passed to the instrument; a failing load appears as an
            ' instrument error and returns the NaN pair.
            UPVCommand("MMEMory:LOAD:ARBitrary 'C:/UPV/Config/ref/PesqRef.wav'") 'load reference file
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("SOURce:PLAY:MODE TOS")          'set play mode to single with stop
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("SOURce:PLAY:RESTart OFF")       'switch restart after end off file off
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("Output On")                 'switch output on
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value

            For Counter = 0 To 30
                Voltage(30 - Counter) = 10 - 2 * Counter        ' set for the test values for output level
                MeasureBox.InfoText = "output level at " + Voltage(30 - Counter).ToString + " dBV"  'display current voltage value
                Application.DoEvents()
                UPVCommand("SOURce:VOLTage " + Voltage(30 - Counter).ToString + " DBV") 'set output level
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                ' UPVStartRestart replays the reference wave for each level step, where InOutCal
                ' uses a single trigger.
                UPVStartRestart()                       'trigger measurement
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                DataString = UPVQuery("Sens:Data" + Input.ToString + "?")               'measure input level
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                ResultsB(30 - Counter) = Val(DataString) + 24.7     'and store in ResultsB
                Application.DoEvents()
                If _BreakMeasurement Then
                    MeasureBox.Hide()
                    Exit Function
                End If
            Next Counter

            _IOCurveXValues = Voltage                       'load Voltage in x-axis array
            _IOCurveYValues = ResultsB                      'load ResultsB in y-axis array
            MeasureBox.InfoText = "calculating ascending line"
            Application.DoEvents()
            For Counter = 0 To 15
                XPart = SubArray(Voltage, Counter, 10)         'calculate i/o curve and look for minimum
                YPart = SubArray(ResultsB, Counter, 10)        'standard deviation
                Regression(XPart, YPart, Slopes(Counter), Intercepts(Counter), Deviations(Counter))      'save in arrays for further index calculation
                If Deviations(Counter) < MinDeviation Then MinDeviation = Deviations(Counter) : AscIndex = Counter    'find index with smallest standard deviation
                Application.DoEvents()
                If _BreakMeasurement Then MeasureBox.Hide() : Exit Function
            Next Counter

            MeasureBox.InfoText = "calculating saturation line"
            Application.DoEvents()
            MinDeviation = 100
            ' Windows of 4 to 20 points end at index 28 (6 dBV), e.g. 20 points span indices 9 to
            ' 28 (−32 to 6 dBV).
            For Counter = 4 To 20                           'calculate saturation line and look
                XPart = SubArray(Voltage, 30 - Counter - 1, Counter)       'for minimum standard deviation
                YPart = SubArray(ResultsB, 30 - Counter - 1, Counter)
                Regression(XPart, YPart, SatSlopes(Counter), SatIntercepts(Counter), SatDeviations(Counter))
                If SatDeviations(Counter) < MinDeviation Then MinDeviation = SatDeviations(Counter) : SatIndex = Counter
                Application.DoEvents()
                If _BreakMeasurement Then MeasureBox.Hide() : Exit Function
            Next Counter


            PassFlag = (Slopes(AscIndex) > 0.8) And (Slopes(AscIndex) < 1.2)
            If PassFlag Then
                Value.AValue = 10 ^ ((3 + SatIntercepts(SatIndex) - Intercepts(AscIndex)) / Slopes(AscIndex) / 20)         'calculate Results
                Value.BValue = 10 ^ ((3 + SatIntercepts(SatIndex)) / 20)
            Else
                ProcessErrorMessage("In/Out Calibration", "No signal.", "Check connections and re-try!")    'if no signal is entered at the input
                Value.AValue = NaN                 'then return NaN and error message
                Value.BValue = NaN
            End If
        Catch ex As Exception
            Value.AValue = NaN                     'return NaN on error
            Value.BValue = NaN
            UPVCommand("Output Off")
        End Try
        UPVCommand("Output Off")                    'return
        MeasureBox.Hide()
        Application.DoEvents()
        Return Value
    End Function
    ''' <summary>
    ''' Sweeps 20 dBV down to −60 dBV in 2 dB steps with RMS readings and fits the ascending line as
    ''' InOutCal does. It then finds the 1 dB compression point, where the measured curve first
    ''' drops more than 1 dB below that line. AValue is 10^((x − 12)/20) and BValue 10^((y +
    ''' 20)/20), for the point's generator level x and its level y on the lowered line. Play restart
    ''' is set back to Auto at the end.
    ''' </summary>
    Public Function InOutSpeechCal2(ByVal SetupFile As String, ByVal Output As Byte, ByVal Input As Byte) As ValuePair
        Dim AscIndex As Byte
        Dim Bytes() As Byte
        Dim Voltage() As Double = New Double(40) {}
        Dim DataString As String
        Dim Results As Double
        Dim ResultsB() As Double = New Double(40) {}
        Dim Counter As Byte
        Dim PassFlag As Boolean
        Dim VoltageValue As Double
        Dim MinDeviation As Double = 1000
        Dim XPart() As Double
        Dim YPart() As Double
        Dim Intercepts() As Double
        Dim Deviations() As Double
        Dim SatSlopes() As Double
        Dim SatIntercepts() As Double
        Dim SatDeviations() As Double
        Dim Value As New ValuePair
        Dim Slopes() As Double = New Double(40) {}
        ReDim Intercepts(40) : ReDim Deviations(40) : ReDim SatSlopes(40) : ReDim SatIntercepts(40) : ReDim SatDeviations(40)

        Dim CompSlope As Double
        PassFlag = False                        'initialize flags and values
        Try
            Value.AValue = NaN
            Value.BValue = NaN                             'initialize return value
            _ErrorMessage = String.Empty
            _BreakMeasurement = False
            MeasureBox.Show()
            Application.DoEvents()
            UPVCommand("*CLS")                          'reset the unit
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("MMEMory:LOAD:STATe '" + SetupFile + "'")    'load the setup file
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("OUTPut:CHANnel CH" + Output.ToString)   'set output channel
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("INPut:CHANnel CH" + Input.ToString)     'set input channel
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("Output On")                 'switch output on
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("SENSe:VOLTage:RANGe2:VALue 3V") 'set range for smaller levels
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("SENSe:FUNCtion RMS")        'switch measurement function to rms
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("SENSe:FUNCtion:APERture:MODE VAL")      'choose same aperture time as P565 active speech level
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("SENSe:VOLTage:APERture 8.30850028992 S")
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("SENSe:UNIT" + Input.ToString + " DBV")
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("SOURce:PLAY:MODE TOS")          'set play mode to single with stop
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("SOURce:PLAY:RESTart OFF")       'switch restart after end off file off
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
            UPVCommand("Output On")                 'switch output on
            If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value

            For Counter = 0 To 40
                ' Voltage(0) is −60 dBV and Voltage(40) is 20 dBV, 2 dB apart.
                Voltage(40 - Counter) = 20 - 2 * Counter        ' set for the test values for output level
                MeasureBox.InfoText = "output level at " + Voltage(40 - Counter).ToString + " dBV"  'display current voltage value
                Application.DoEvents()
                UPVCommand("SOURce:VOLTage " + Voltage(40 - Counter).ToString + " DBV") 'set output level
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                UPVStartRestart()                       'trigger measurement
                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                DataString = UPVQuery("SENS:DATA" + Input.ToString + "?")               'measure input level

                If UPVRemote.UPVError Then _ErrorMessage = UPVRemote.UPVErrorString : Return Value
                ResultsB(40 - Counter) = Val(DataString)        'and store in ResultsB
                Application.DoEvents()
                If _BreakMeasurement Then
                    MeasureBox.Hide()
                    Exit Function
                End If
            Next Counter

            _IOCurveXValues = Voltage                       'load Voltage in x-axis array
            _IOCurveYValues = ResultsB                      'load ResultsB in y-axis array
            MeasureBox.InfoText = "calculating ascending line"
            Application.DoEvents()
            ' Ascending windows start at indices 0 to 20, from −60…−42 dBV up to −20…−2 dBV.
            For Counter = 0 To 20
                XPart = SubArray(Voltage, Counter, 10)         'calculate i/o curve and look for minimum
                YPart = SubArray(ResultsB, Counter, 10)        'standard deviation
                Regression(XPart, YPart, Slopes(Counter), Intercepts(Counter), Deviations(Counter))      'save in arrays for further index calculation
                If Deviations(Counter) < MinDeviation Then MinDeviation = Deviations(Counter) : AscIndex = Counter    'find index with smallest standard deviation
                Application.DoEvents()
                If _BreakMeasurement Then MeasureBox.Hide() : Exit Function
            Next Counter


            ' 1 dB compression value determination

            MeasureBox.InfoText = "Calculating 1 dB compression point"
            Application.DoEvents()
            Dim BELOWMIN As Double
            Dim BELOWACT As Double
            ' The search starts at index 11 (−38 dBV) because the loop increments before its test;
            ' OrElse stops at 41 before ResultsB(41) would be read.
            Counter = 10
            Do
                Counter = Counter + 1
            Loop Until Counter > 40 OrElse (ResultsB(Counter) < Intercepts(AscIndex) + Slopes(AscIndex) * Voltage(Counter) - 1)
            ' A pass needs an ascending slope between 0.8 and 1.2 and a point below the lowered
            ' line within the sweep.
            PassFlag = (Slopes(AscIndex) > 0.8) And (Slopes(AscIndex) < 1.2) And (Counter < 41)
            If PassFlag Then
                ' CompSlope is the slope of the measured segment from the point before to the
                ' first point below the line shifted down 1 dB, and BELOWMIN is where that segment
                ' crosses the shifted line. Example: Intercept 0, Slope 1 and points (8, 7.5) and
                ' (10, 8.5) give CompSlope 0.5, BELOWMIN = (8.5 − 5 + 1) / 0.5 = 9, BELOWACT = 8,
                ' AValue ≈ 0.708 and BValue ≈ 25.12.
                CompSlope = (ResultsB(Counter) - ResultsB(Counter - 1)) / (Voltage(Counter) - Voltage(Counter - 1))
                BELOWMIN = (ResultsB(Counter) - CompSlope * Voltage(Counter) - Intercepts(AscIndex) + 1) / (Slopes(AscIndex) - CompSlope)
                BELOWACT = Intercepts(AscIndex) - 1 + Slopes(AscIndex) * BELOWMIN
                Value.AValue = 10 ^ ((BELOWMIN - 12) / 20)         'calculate Results
                Value.BValue = 10 ^ ((BELOWACT + 20) / 20)
            Else
                ProcessErrorMessage("In/Out Calibration", "No signal.", "Check connections and re-try!")    'if no signal is entered at the input
                Value.AValue = NaN                 'then return NaN and error message
                Value.BValue = NaN
            End If
        Catch ex As Exception
            Value.AValue = NaN                     'return NaN on error
            Value.BValue = NaN
            UPVCommand("Output Off")
        End Try
        UPVCommand("Output Off")                    'return
        UPVCommand("SOURce:PLAY:RESTart Auto")      'set rearm back
        MeasureBox.Hide()
        Application.DoEvents()
        Return Value
    End Function


    ''' <summary>
    ''' Loads SetupFile and then, in order, the optional signal file, channels, output reference
    ''' voltage, digital gain, input range, trigger delay, optional filters and full-scale scaling;
    ''' it then switches the generator on. It returns True once these were sent, even when a missing
    ''' SignalFile was only reported. A missing SetupFile or an exception returns False with a
    ''' report, and a break returns False after EndMeasuring.
    ''' </summary>
    Public Function LoadSetup(ByVal Output As Byte, ByVal Input As Byte, ByVal OutCal As Double, ByVal InCal As Double, ByVal SetupFile As String, _
                              ByVal SignalFile As String, ByVal Gain As Double, ByVal GenFiltFile As String, ByVal AnFiltFile As String, _
                              ByVal ScaleToFS As Boolean, Optional ByVal Delay As Double = 0) As Boolean
        '
        'Loads a new signal configuration, setting the required parameters and filters and selecting the signal file
        '
        Dim Result As Boolean = False

        Try
            _ErrorMessage = String.Empty
            _BreakMeasurement = False
            ' Without the setup file, no command is sent to the instrument.
            If File.Exists(SetupFile) Then
                UPVCommand("MMEMory:LOAD:STATe '" + SetupFile + "'")    'load the setup file
                If _BreakMeasurement Then EndMeasuring() : Return False
                If SignalFile <> "" Then
                    If File.Exists(SignalFile) Then
                        UPVCommand("MMEMory:LOAD:ARBitrary '" + SignalFile + "'")  'load the signal file
                        If _BreakMeasurement Then EndMeasuring() : Return False
                    Else
                        ProcessErrorMessage("Load Setup", "Wave file" + vbCrLf + "'" + SignalFile + "'" + vbCrLf + "does not exist.", "Open existing wave file and re-try!")
                    End If
                End If
                UPVCommand("OUTPut:CHANnel CH" + Output.ToString)   'set output channel
                If _BreakMeasurement Then EndMeasuring() : Return False
                UPVCommand("INPut:CHANnel CH" + Input.ToString)     'set input channel
                If _BreakMeasurement Then EndMeasuring() : Return False
                ' OutCal 0.5 goes out as "0.500000 V", and InCal 2 below sets the input range to
                ' 0.71 · 2 = 1.42.
                UPVCommand("SOURce:VOLTage:REFerence " + OutCal.ToString("0.000000") + " V")    'set out calibration
                If _BreakMeasurement Then EndMeasuring() : Return False
                UPVCommand("SOURce:VOLTage:TOTal " + Gain.ToString("0.###") + " DBR")       'set digital gain
                If _BreakMeasurement Then EndMeasuring() : Return False
                UPVCommand("SENSe:VOLTage:RANGe" + Input.ToString + ":VALue " + (0.71 * InCal).ToString)       'set in calibration
                If _BreakMeasurement Then EndMeasuring() : Return False
                ' Delay in seconds with at least one decimal, e.g. 0 goes out as "0.0 S" and
                ' 0.01234 as "0.01234 S".
                UPVCommand("TRIGger:DELay " + Delay.ToString("0.0####") + " S")
                If _BreakMeasurement Then EndMeasuring() : Return False
                ' UFIL9 is routed to the generator and UFIL8 to the analyzer input; each is set to
                ' FILE and given its file name before it is activated.
                If GenFiltFile <> String.Empty Then                              ' generator filter used
                    UPVCommand("SENSe:UFILter9 FILE")       'set user filter type to file
                    If _BreakMeasurement Then EndMeasuring() : Return False
                    UPVCommand("SENSe:UFILter9:FNAMe '" + GenFiltFile + "'")  'set filter file to specified file
                    If _BreakMeasurement Then EndMeasuring() : Return False
                    UPVCommand("SOURce:FILTer UFIL9")       'activate user filter
                    If _BreakMeasurement Then EndMeasuring() : Return False
                End If
                If AnFiltFile <> String.Empty Then                              ' analyzer filter used
                    UPVCommand("SENSe:UFILter8 FILE")       'set user filter type to file
                    If _BreakMeasurement Then EndMeasuring() : Return False
                    UPVCommand("SENSe:UFILter8:FNAMe '" + AnFiltFile + "'")  'set filter file to specified file
                    If _BreakMeasurement Then EndMeasuring() : Return False
                    UPVCommand("INPut:FILTer UFIL8")       'activate user filter
                    If _BreakMeasurement Then EndMeasuring() : Return False
                End If
                If ScaleToFS Then
                    UPVCommand("SOURce:PLAY:SCALepktofs ON")     'switches normalisation to full scale on
                    If _BreakMeasurement Then EndMeasuring() : Return False
                Else
                    UPVCommand("SOURce:PLAY:SCALepktofs OFF")    'switches normalisation to full scale off
                    If _BreakMeasurement Then EndMeasuring() : Return False
                End If
                UPVCommand("OUTP ON")                           'switch generator on
                Result = True
            Else
                ProcessErrorMessage("Load Setup", "Setup file" + vbCrLf + "'" + SetupFile + "'" + vbCrLf + "does not exist.", "Open existing setup file and re-try!")
                Result = False
            End If
        Catch ex As Exception
            ProcessErrorMessage("Load Setup", "Error while loading setup.", String.Empty)
            Result = False
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Same as the other LoadSetup, plus the play mode: PlaySingle plays the file once with restart
    ''' off, otherwise it repeats with auto restart. The extra Boolean before the optional Delay
    ''' tells the overloads apart.
    ''' </summary>
    Public Function LoadSetup(ByVal Output As Byte, ByVal Input As Byte, ByVal OutCal As Double, ByVal InCal As Double, ByVal SetupFile As String, _
                              ByVal SignalFile As String, ByVal Gain As Double, ByVal GenFiltFile As String, ByVal AnFiltFile As String, _
                              ByVal ScaleToFS As Boolean, ByVal PlaySingle As Boolean, Optional ByVal Delay As Double = 0) As Boolean
        '
        'Loads a new signal configuration, setting the required parameters and filters and selecting the signal file
        '
        Dim Result As Boolean = False

        Try
            _ErrorMessage = String.Empty
            _BreakMeasurement = False
            If File.Exists(SetupFile) Then
                UPVCommand("MMEMory:LOAD:STATe '" + SetupFile + "'")    'load the setup file
                If _BreakMeasurement Then EndMeasuring() : Return False
                If SignalFile <> "" Then
                    If File.Exists(SignalFile) Then
                        UPVCommand("MMEMory:LOAD:ARBitrary '" + SignalFile + "'")  'load the signal file
                        If _BreakMeasurement Then EndMeasuring() : Return False
                    Else
                        ProcessErrorMessage("Load Setup", "Wave file" + vbCrLf + "'" + SignalFile + "'" + vbCrLf + "does not exist.", "Open existing wave file and re-try!")
                    End If
                End If
                UPVCommand("OUTPut:CHANnel CH" + Output.ToString)   'set output channel
                If _BreakMeasurement Then EndMeasuring() : Return False
                UPVCommand("INPut:CHANnel CH" + Input.ToString)     'set input channel
                If _BreakMeasurement Then EndMeasuring() : Return False
                UPVCommand("SOURce:VOLTage:REFerence " + OutCal.ToString("0.000000") + " V")    'set out calibration
                If _BreakMeasurement Then EndMeasuring() : Return False
                UPVCommand("SOURce:VOLTage:TOTal " + Gain.ToString("0.###") + " DBR")       'set digital gain
                If _BreakMeasurement Then EndMeasuring() : Return False
                UPVCommand("SENSe:VOLTage:RANGe" + Input.ToString + ":VALue " + (0.71 * InCal).ToString)       'set in calibration
                If _BreakMeasurement Then EndMeasuring() : Return False
                UPVCommand("TRIGger:DELay " + Delay.ToString("0.0####") + " S")
                If _BreakMeasurement Then EndMeasuring() : Return False
                If GenFiltFile <> String.Empty Then                              ' generator filter used
                    UPVCommand("SENSe:UFILter9 FILE")       'set user filter type to file
                    If _BreakMeasurement Then EndMeasuring() : Return False
                    UPVCommand("SENSe:UFILter9:FNAMe '" + GenFiltFile + "'")  'set filter file to specified file
                    If _BreakMeasurement Then EndMeasuring() : Return False
                    UPVCommand("SOURce:FILTer UFIL9")       'activate user filter
                    If _BreakMeasurement Then EndMeasuring() : Return False
                End If
                If AnFiltFile <> String.Empty Then                              ' analyzer filter used
                    UPVCommand("SENSe:UFILter8 FILE")       'set user filter type to file
                    If _BreakMeasurement Then EndMeasuring() : Return False
                    UPVCommand("SENSe:UFILter8:FNAMe '" + AnFiltFile + "'")  'set filter file to specified file
                    If _BreakMeasurement Then EndMeasuring() : Return False
                    UPVCommand("INPut:FILTer UFIL8")       'activate user filter
                    If _BreakMeasurement Then EndMeasuring() : Return False
                End If
                If ScaleToFS Then
                    UPVCommand("SOURce:PLAY:SCALepktofs ON")     'switches normalisation to full scale on
                    If _BreakMeasurement Then EndMeasuring() : Return False
                Else
                    UPVCommand("SOURce:PLAY:SCALepktofs OFF")    'switches normalisation to full scale off
                    If _BreakMeasurement Then EndMeasuring() : Return False
                End If
                If PlaySingle Then
                    UPVCommand("SOURce:PLAY:RESTart OFF")           'set single mode
                    UPVCommand("SOURce:PLAY:MODE TOSingle")
                Else
                    UPVCommand("SOURce:PLAY:RESTart AUTO")          'set continuous mode
                    UPVCommand("SOURce:PLAY:MODE TOCont")
                End If
                UPVCommand("OUTP ON")                           'switch generator on
                Result = True
            Else
                ProcessErrorMessage("Load Setup", "Setup file" + vbCrLf + "'" + SetupFile + "'" + vbCrLf + "does not exist.", "Open existing setup file and re-try!")
                Result = False
            End If
        Catch ex As Exception
            ProcessErrorMessage("Load Setup", "Error while loading setup.", String.Empty)
            Result = False
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Acoustic variant of LoadSetup: it can load a POLQA reference file, takes the output
    ''' calibration as the level OutCal.CalValue, and sets no generator filter and no full-scale
    ''' scaling. It always sets the play mode. The reference voltage is 10^((CalValue + 94)/20),
    ''' e.g. CalValue −100 gives "0.501187 V".
    ''' </summary>
    Public Function LoadSetupAcoustic(ByVal SetupFile As String, ByVal PlayFileName As String, ByVal ReferenceFileName As String, ByVal OutputChannel As Byte, _
                                    ByVal InputChannel As Byte, ByVal OutCal As Form1.CalibrationData, ByVal Gain As Double, ByVal InCal As Double, ByVal AnFiltFile As String, _
                                    ByVal PlaySingle As Boolean, ByVal Delay As Double) As Boolean
        Dim Result As Boolean = False

        Try
            _ErrorMessage = String.Empty
            _BreakMeasurement = False
            If File.Exists(SetupFile) Then
                UPVCommand("MMEMory:LOAD:STATe '" + SetupFile + "'")    'load the setup file
                If _BreakMeasurement Then EndMeasuring() : Return False
                If PlayFileName <> "" Then
                    If File.Exists(PlayFileName) Then
                        UPVCommand("MMEMory:LOAD:ARBitrary '" + PlayFileName + "'")  'load the signal file
                        If _BreakMeasurement Then EndMeasuring() : Return False
                    Else
                        ProcessErrorMessage("Load Acoustic Setup", "Wave file" + vbCrLf + "'" + PlayFileName + "'" + vbCrLf + "does not exist.", "Open existing wave file and re-try!")
                    End If
                End If
                If ReferenceFileName <> "" Then
                    If File.Exists(ReferenceFileName) Then
                        UPVCommand("SENSe:FUNCtion:POLQa:REFChannel REFFile")       'use reference file as reference channel
                        If _BreakMeasurement Then EndMeasuring() : Return False
                        UPVCommand("MMEMory:LOAD:POLQa:REFFile '" + ReferenceFileName + "'")  'load the reference file
                        If _BreakMeasurement Then EndMeasuring() : Return False
                    Else
                        ProcessErrorMessage("Load Acoustic Setup", "Reference wave file" + vbCrLf + "'" + ReferenceFileName + "'" + vbCrLf + "does not exist.", "Open existing wave file and re-try!")
                    End If
                End If
                UPVCommand("OUTPut:CHANnel CH" + OutputChannel.ToString)   'set output channel
                If _BreakMeasurement Then EndMeasuring() : Return False
                UPVCommand("INPut:CHANnel CH" + InputChannel.ToString)     'set input channel
                If _BreakMeasurement Then EndMeasuring() : Return False

                UPVCommand("SOURce:VOLTage:REFerence " + (10 ^ ((OutCal.CalValue + 94) / 20)).ToString("0.000000") + " V")    'set out calibration
                If _BreakMeasurement Then EndMeasuring() : Return False
                UPVCommand("SOURce:VOLTage:TOTal " + Gain.ToString("0.###") + " DBR")       'set digital gain
                If _BreakMeasurement Then EndMeasuring() : Return False
                ' Unlike LoadSetup, the range is sent with six decimals and an explicit unit, e.g.
                ' InCal 2 gives "1.420000 V".
                UPVCommand("SENSe:VOLTage:RANGe" + InputChannel.ToString + ":VALue " + (0.71 * InCal).ToString("0.000000") + " V")       'set in calibration
                If _BreakMeasurement Then EndMeasuring() : Return False
                UPVCommand("TRIGger:DELay " + Delay.ToString("0.0####") + " S")
                If _BreakMeasurement Then EndMeasuring() : Return False
                If AnFiltFile <> String.Empty Then                              ' analyzer filter used
                    UPVCommand("SENSe:UFILter8 FILE")       'set user filter type to file
                    If _BreakMeasurement Then EndMeasuring() : Return False
                    UPVCommand("SENSe:UFILter8:FNAMe '" + AnFiltFile + "'")  'set filter file to specified file
                    If _BreakMeasurement Then EndMeasuring() : Return False
                    UPVCommand("INPut:FILTer UFIL8")       'activate user filter
                    If _BreakMeasurement Then EndMeasuring() : Return False
                End If
                If PlaySingle Then
                    UPVCommand("SOURce:PLAY:RESTart OFF")           'set single mode
                    UPVCommand("SOURce:PLAY:MODE TOSingle")
                Else
                    UPVCommand("SOURce:PLAY:RESTart AUTO")          'set continuous mode
                    UPVCommand("SOURce:PLAY:MODE TOCont")
                End If
                UPVCommand("OUTP ON")                           'switch generator on
                Result = True
            Else
                ProcessErrorMessage("Load Acoustic Setup", "Setup file" + vbCrLf + "'" + SetupFile + "'" + vbCrLf + "does not exist.", "Open existing setup file and re-try!")
                Result = False
            End If
        Catch ex As Exception
            ProcessErrorMessage("Load Acoustic Setup", "Error while loading setup.", String.Empty)
            Result = False
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Returns the last character of the output channel reply as a number, e.g. "CH2" gives 2. A
    ''' reply ending in a letter gives 0 through Val, and an empty reply throws.
    ''' </summary>
    Public Function GetChannel() As Byte
        Dim RetValue As String
        Dim DataString As String

        DataString = UPVQuery("OUTPut:CHANnel?")        'gets the current channel
        RetValue = DataString.Substring(DataString.Length - 1)
        GetChannel = Val(RetValue)
    End Function
    ''' <summary>
    ''' Runs one signal Count times and collects one result row per run. It loads the signal through
    ''' the matching SetGeneratorSignal overload, derives the signal name, and on firmware above
    ''' 3003000 switches POLQA auto gain. Each iteration picks a free degraded file name, decides
    ''' normalization, calls RunSingle and GetResults, checks the degraded level and stores the row.
    ''' It returns False on any failure, setting Break for those inside the loop except a NaN run;
    ''' Gain passes from run to run through RunSingle.
    ''' </summary>
    Public Function RunMultipleOnSingle(ByVal SignalFile As String, ByVal EqualizedFile As String, ByVal RelLevel As Double, ByVal PkToFS As Integer, _
                                        ByVal Count As Integer, ByVal AutoGain As Boolean, ByVal NormalizeEach As Boolean, ByVal DegradedDirectory As String, _
                                        ByVal Identifier As String, ByRef Gain As Double, ByRef Result As TableCollection.ResultDataTable, ByRef Direction As String, _
                                        ByRef NewRows() As DataRow, ByRef Break As Boolean, Optional ByVal DelayCorrection As Double = 0) As Boolean
        Dim DegradedFile As String
        Dim NormalizeFile As String
        Dim ResultsRow As TableCollection.ResultRow
        Dim Counter As Integer
        Dim Filter As Integer
        Dim MaxResult As Double
        Dim FileName As String
        Dim SignalName As String
        Dim Deg As String
        Dim NormFlag As Boolean
        Dim MeasurementFunction As String

        ' Count 0 gives an empty NewRows and no runs; a run that fails leaves the later slots
        ' Nothing.
        ReDim NewRows(Count - 1)
        _ErrorMessage = String.Empty
        _BreakMeasurement = False
        MeasureBox.InfoText = String.Empty
        MeasureBox.Show()
        Application.DoEvents()
        UPVCommand("*CLS")
        ' An equalized file is played with SignalFile as the POLQA reference. Otherwise PkToFS −1
        ' leaves scaling as the setup has it, 1 switches it on and any other value off.
        If EqualizedFile <> String.Empty Then
            SetGeneratorSignal(EqualizedFile, SignalFile, RelLevel)
        ElseIf PkToFS = -1 Then
            SetGeneratorSignal(SignalFile, RelLevel)
        ElseIf PkToFS = 1 Then
            SetGeneratorSignal(SignalFile, RelLevel, True)
        Else
            SetGeneratorSignal(SignalFile, RelLevel, False)
        End If
        SignalName = UPVQuery("MMEMory:LOAD:ARBitrary?")
        ' Strips the directory and the last five characters, the extension and the closing quote,
        ' e.g. "'D:\Sig\speech.wav'" gives "speech". Without a backslash or slash the leading quote stays.
        SignalName = SignalName.Substring(SignalName.LastIndexOfAny({"\"c, "/"c}) + 1)
        SignalName = SignalName.Remove(SignalName.Length - 5, 5)
        ' Deg is built, and used, only when a degraded directory is given.
        If DegradedDirectory <> String.Empty Then
            Deg = DegradedDirectory + "\" + SignalName + "_"
        End If
        MeasurementFunction = UPVQuery("SENSe:FUNCtion?")
        If MeasurementFunction = "POLQA" Then
            If AutoGain Then
                ' A version of 3.3.0 or lower skips the auto gain command, while e.g. 3.3.1 packs
                ' to 3003001 and passes.
                If GetFWVersion() > 3003000 Then
                    UPVCommand("SENS:FUNC:POLQ:AUTO ON")
                    If _BreakMeasurement Then EndMeasuring() : Return False
                End If
            Else
                If GetFWVersion() > 3003000 Then
                    UPVCommand("SENS:FUNC:POLQ:AUTO OFF")
                    If _BreakMeasurement Then EndMeasuring() : Return False
                End If
            End If
        End If
        For Counter = 1 To Count
            ' Picks the first unused number: with speech_1.wav and speech_2.wav present, the run
            ' writes speech_3.wav, so an existing file is not overwritten.
            If DegradedDirectory <> String.Empty Then
                Filter = 0
                Do
                    Filter = Filter + 1
                    DegradedFile = Deg + Filter.ToString + ".wav"
                Loop While File.Exists(DegradedFile)
            Else
                DegradedFile = String.Empty
            End If
            If MeasurementFunction = "POLQA" Then
                ' For POLQA the first run normalizes unless AutoGain is on, and later runs only
                ' when NormalizeEach is also set; other functions do not normalize.
                If Counter = 1 Then
                    NormFlag = Not AutoGain
                Else
                    NormFlag = (NormalizeEach And Not AutoGain)
                End If
            Else
                NormFlag = False
            End If
            MeasureBox.MeasurementText = MeasurementFunction
            MeasureBox.SignalText = SignalName
            MeasureBox.IterationText = "Iteration " + Counter.ToString
            ' "Aborted" in ErrorMessage means EndMeasuring already closed the boxes and returns
            ' quietly; any other NaN, including "level instable", is reported as no signal.
            If (RunSingle(NormFlag, DegradedFile, Gain)) = NaN Then
                MeasureBox.Hide()
                If _ErrorMessage = "Aborted" Then Return False
                ProcessErrorMessage(String.Empty, "No signal.", "Check connections and re-try!")
                Application.DoEvents()
                Return False
            End If
            ' A False from GetResults means a break was already handled there by EndMeasuring.
            If Not GetResults(ResultsRow, DelayCorrection) Then
                Break = True
                Return False
            End If
            If Not IsDBNull(ResultsRow) Then
                If Not IsDBNull(ResultsRow.Item("DegLevel")) Then
                    ' A degraded level below MinimumDegradedLevel is reported, sets Break and
                    ' stops before the row is added.
                    If ResultsRow.Item("DegLevel") < MinimumDegradedLevel Then
                        ProcessErrorMessage(String.Empty, "Degraded level below minimum", "Check connections and re-try!")
                        Break = True
                        MeasureBox.Hide()
                        Return False
                    End If
                End If
                ' The row is stamped with this loop's number, the derived signal name, the chosen
                ' degraded file (empty without a directory), the normalization flag and the
                ' current time.
                Direction = CStr(ResultsRow("Direction"))
                ResultsRow("No") = Counter
                ResultsRow("Signal") = SignalName
                ResultsRow("DegradedFile") = DegradedFile
                ResultsRow("Normalize") = NormFlag
                ResultsRow("Time") = DateTime.Now
                ' Result must be the table that created the row, since a DataRow can only be added
                ' to its own table.
                Result.Rows.Add(ResultsRow)
                NewRows(Counter - 1) = ResultsRow
            End If

            Application.DoEvents()
            ' A break raised by the user during this run stops the loop after the row is stored.
            If _BreakMeasurement Then
                Break = True
                MeasureBox.Hide()
                Return False
            End If
        Next Counter
        MeasureBox.Hide()
        ResultBox.Hide()
        Application.DoEvents()
        Return True
    End Function
    ''' <summary>
    ''' Builds one statistics row from the rows of one RunMultipleOnSingle call. MOS and average
    ''' delay are sorted separately, minimum and maximum come from the ends, and each average drops
    ''' IgnoreLowest values at the bottom and IgnoreHighest at the top. Example: MOS {3.1, 2.9, 3.4,
    ''' 3.0, 3.3} with one ignored at each end averages 3.0, 3.1 and 3.3 to about 3.133. Every
    ''' NewRows element must be a filled row, and an empty array returns Nothing.
    ''' </summary>
    Public Function SingleSignalStatistics(ByVal Direction As String, ByVal SignalName As String, ByVal IgnoreHighest As Integer, _
                                        ByVal IgnoreLowest As Integer, ByVal Identifier As String, ByRef ResultsTable As TableCollection.ResultDataTable, _
                                        ByRef StatisticsTable As TableCollection.StatisticsDataTable, ByRef NewRows() As DataRow) As DataRow
        Dim Counter As Integer
        Dim CountThis As Integer
        Dim Results() As Double
        Dim Delay() As Double
        Dim StatisticsRow As TableCollection.StatisticsRow

        CountThis = NewRows.Length
        If CountThis > 0 Then
            ReDim Results(CountThis - 1)
            ReDim Delay(CountThis - 1)
            For Counter = 0 To CountThis - 1
                ' CDbl of a DBNull MOS or AvgDelay throws, so every row needs both values.
                Results(Counter) = CDbl(NewRows(Counter).Item("MOS"))         'create arrays for MOS values and average delays
                Delay(Counter) = CDbl(NewRows(Counter).Item("AvgDelay"))
            Next Counter
            SortDescending(Results)
            SortDescending(Delay)
            StatisticsRow = StatisticsTable.NewRow                              'create a new row for the statistics table
            ' No continues the table's row count, e.g. the fourth row gets 4.
            StatisticsRow("No") = StatisticsTable.Rows.Count + 1                'with index
            StatisticsRow("Select") = True
            StatisticsRow("Direction") = Direction
            StatisticsRow("Signal") = SignalName
            StatisticsRow("Length") = NewRows(0).Item("Length")                 'get general values from first row
            StatisticsRow("Band") = NewRows(0).Item("Band")
            StatisticsRow("Measurement") = NewRows(0).Item("Measurement")
            ' Too many ignored values make the range invalid and store the NaN marker, e.g.
            ' ignoring 2 high and 2 low of 3 runs asks for indices 2 to 0.
            StatisticsRow("MOSAverage") = Average(Results, IgnoreLowest, Results.Length - IgnoreHighest - 1)
            StatisticsRow("MOSMax") = Results(Results.Length - 1)
            StatisticsRow("MOSMin") = Results(0)
            StatisticsRow("DelayAverage") = Average(Delay, IgnoreLowest, Delay.Length - IgnoreHighest - 1)
            StatisticsRow("DelayMax") = Delay(Delay.Length - 1)
            StatisticsRow("DelayMin") = Delay(0)
            StatisticsRow("AverageIdentifier") = Identifier
            StatisticsTable.Rows.Add(StatisticsRow)
            ' The same Identifier is written into each source row, linking the runs to this
            ' statistics row.
            For Counter = 0 To CountThis - 1
                NewRows(Counter).Item("AverageIdentifier") = Identifier
            Next Counter
        End If
        SingleSignalStatistics = StatisticsRow
    End Function
    ''' <summary>
    ''' Merges several statistics rows into one average row. MOS is averaged plainly or weighted by
    ''' each row's Length, while the delay average is always plain, and the extremes are the overall
    ''' maximum and minimum. Example: MOSAverage 3 over length 8 and 4 over length 12 give (24 + 48)
    ''' / 20 = 3.6 weighted and 3.5 plain. General fields come from the first row. An empty array
    ''' adds nothing, and an exception is reported without adding a row.
    ''' </summary>
    Public Sub MultipleSignalStatistics(ByVal NewStatisticsRows() As DataRow, ByVal AccToLength As Boolean, ByRef StatisticsTable As TableCollection.StatisticsDataTable)
        Dim Counter As Integer
        Dim MOSMax As Double
        Dim MOSMin As Double
        Dim MOSAverage As Double
        Dim DelayMax As Double
        Dim DelayMin As Double
        Dim DelayAverage As Double
        Dim StatisticsRow As TableCollection.StatisticsRow
        Dim Divider As Double
        Try
            If NewStatisticsRows.Length > 0 Then
                StatisticsRow = StatisticsTable.NewRow          'create new row
                ' MOS extremes start at 0 and 5, so a maximum at or below 0 or a minimum at or
                ' above 5 never replaces them; delay extremes start at ±10^10.
                MOSMax = 0.0                                    'initialize values
                MOSMin = 5.0
                MOSAverage = 0.0
                DelayMax = -10 ^ 10
                DelayMin = 10 ^ 10
                DelayAverage = 0
                StatisticsRow("No") = StatisticsTable.Rows.Count + 1            'copy general values
                StatisticsRow("Select") = True
                StatisticsRow("Measurement") = NewStatisticsRows(0).Item("Measurement")
                StatisticsRow("Band") = NewStatisticsRows(0).Item("Band")
                StatisticsRow("Direction") = NewStatisticsRows(0).Item("Direction")
                ' Signal reads e.g. "3 signals average" for three rows.
                StatisticsRow("Signal") = NewStatisticsRows.Length.ToString + " signals average"
                ' The current time to the tick (round-trip format), so each combined row gets its own identifier.
                StatisticsRow("AverageIdentifier") = DateTime.Now.ToString("o")
                For Counter = 0 To NewStatisticsRows.Length - 1
                    If AccToLength Then
                        ' Divider starts at the Double default 0 and sums the lengths; it is used
                        ' only when AccToLength is set.
                        Divider = Divider + NewStatisticsRows(Counter).Item("Length")
                        MOSAverage = MOSAverage + NewStatisticsRows(Counter).Item("MOSAverage") * NewStatisticsRows(Counter).Item("Length")
                    Else
                        MOSAverage = MOSAverage + NewStatisticsRows(Counter).Item("MOSAverage")
                    End If
                    ' The items are Object values compared and summed late-bound, which requires
                    ' Option Strict Off.
                    If NewStatisticsRows(Counter).Item("MOSMax") > MOSMax Then
                        MOSMax = CDbl(NewStatisticsRows(Counter).Item("MOSMax"))
                    End If
                    If NewStatisticsRows(Counter).Item("MOSMin") < MOSMin Then
                        MOSMin = CDbl(NewStatisticsRows(Counter).Item("MOSMin"))
                    End If
                    DelayAverage = DelayAverage + NewStatisticsRows(Counter).Item("DelayAverage")
                    If NewStatisticsRows(Counter).Item("DelayMax") > DelayMax Then
                        DelayMax = CDbl(NewStatisticsRows(Counter).Item("DelayMax"))
                    End If
                    If NewStatisticsRows(Counter).Item("DelayMin") < DelayMin Then
                        DelayMin = CDbl(NewStatisticsRows(Counter).Item("DelayMin"))
                    End If
                Next Counter
                If AccToLength Then
                    StatisticsRow("MOSAverage") = MOSAverage / Divider
                Else
                    StatisticsRow("MOSAverage") = MOSAverage / NewStatisticsRows.Length
                End If
                StatisticsRow("MOSMax") = MOSMax
                StatisticsRow("MOSMin") = MOSMin
                ' The delay average is never length-weighted, even with AccToLength.
                StatisticsRow("DelayAverage") = DelayAverage / NewStatisticsRows.Length
                StatisticsRow("DelayMax") = DelayMax
                StatisticsRow("DelayMin") = DelayMin
                ' SignalAverageIdentifier is copied from the first row only when it holds a value.
                If Not IsDBNull(NewStatisticsRows(0).Item("SignalAverageIdentifier")) Then
                    StatisticsRow("SignalAverageIdentifier") = NewStatisticsRows(0).Item("SignalAverageIdentifier")
                End If
                StatisticsTable.Rows.Add(StatisticsRow)
            End If
        Catch ex As Exception
            ProcessErrorMessage(String.Empty, "Error in statistic calculation", String.Empty)
        End Try
    End Sub
    ''' <summary>
    ''' Public wrapper for GetFWVersion; both paths give 0 when the version cannot be read.
    ''' </summary>
    Public Function FirmwareVersion() As Integer
        Try
            Dim VersionNumber As Integer = GetFWVersion()
            FirmwareVersion = VersionNumber
        Catch ex As Exception
            FirmwareVersion = 0
        End Try
    End Function
    ''' <summary>
    ''' Only sets the flag; the running routine notices it at its next check, usually after the next
    ''' instrument call, and ends through EndMeasuring.
    ''' </summary>
    Public Sub BreakMeasurement()
        _BreakMeasurement = True
    End Sub
    ''' <summary>
    ''' Handles MeasureBox's break event; besides setting the flag, it ends the instrument sweep at
    ''' once instead of waiting for the next check.
    ''' </summary>
    Private Sub MeasureBox_BreakMeasurement() Handles MeasureBox.BreakMeasurement
        _BreakMeasurement = True
        UPVRemote.EndSweep()
    End Sub
    ''' <summary>
    ''' Watchdog armed by StartUPVWatch around the blocking start calls in RunSingle.
    ''' </summary>
    Private WithEvents UPVWatch As New Timer
    ''' <summary>
    ''' Stops itself first so it does not fire again while the dialog is open. Retry re-arms it with
    ''' the same interval and shows MeasureBox again; Cancel sets the break flag and ends the sweep.
    ''' </summary>
    Private Sub UPVWatch_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UPVWatch.Tick
        UPVWatch.Stop()
        UPVWatch.Enabled = False
        MeasureBox.Hide()
        If MessageBox.Show("UPV measurement does not terminate." + vbCrLf + "Click 'Retry' to continue waiting." + vbCrLf + "Click 'Cancel' to break the measurement.", "Timer expired", MessageBoxButtons.RetryCancel, MessageBoxIcon.Exclamation) = DialogResult.Retry Then
            RestartUPVWatch()
            MeasureBox.Show()
        Else
            _BreakMeasurement = True
            UPVRemote.EndSweep()
        End If
    End Sub
    ''' <summary>
    ''' Interval is in milliseconds, e.g. 64000 for an 8 s play time with averaging.
    ''' </summary>
    Private Sub StartUPVWatch(ByVal Interval As Double)
        UPVWatch.Interval = Interval
        UPVWatch.Enabled = True
        UPVWatch.Start()
    End Sub
    Private Sub StopUPVWatch()
        UPVWatch.Stop()
        UPVWatch.Enabled = False
    End Sub
    ''' <summary>
    ''' Re-arms without changing Interval, so the next wait is as long as the first.
    ''' </summary>
    Private Sub RestartUPVWatch()
        UPVWatch.Enabled = True
        UPVWatch.Start()
    End Sub
End Class
