' Drives an audio analyzer through text commands to calibrate a microphone and a sound source, and
' runs an external program to equalize a wave file. MicCalibration and SourceCal follow the same
' pattern: they load an instrument setup file, optionally switch to selective RMS measurement,
' then trigger single measurements and read the results. After every instrument step both check
' ProgramMonitoring.BreakMeasurement; if it is set they call EndMeasuring and return the NaN
' sentinel at once. SourceCal also leaves Unequal.trc and SourceEqual.veq in
' ProgramMonitoring.WorkingDirectory. PreFilter writes an equalized wave file and a matching
' calibration file next to the source file. The two measurement methods report their state through
' _Success, which the Success property exposes.
Imports System.IO
Imports System.Globalization

Public Class AcousticCalFunctions

#Region " Constants and properties"

    ''' <summary>
    ''' Sentinel returned by the measurement methods on user break, on failed checks and on
    ''' exceptions. It is an ordinary finite Double, not Double.NaN, so callers must compare against
    ''' this exact value; Double.IsNaN would not detect it.
    ''' </summary>
    Private Const NaN As Double = 3.402823466385E+38

    Private _ErrorMessage As String
    ''' <summary>
    ''' Written by MicCalibration and SourceCal. Each sets it to Running on entry and to
    ''' ErrorOccurred in its exception handler, then ends with Completed unless an error was
    ''' recorded. A return through a BreakMeasurement check skips that final step and leaves it at
    ''' Running.
    ''' </summary>
    Private _Success As CompletionCode = CompletionCode.Idle
    Private _TestDateTime As Date


#End Region

#Region " Methods "

    ''' <summary>
    ''' Turns a comma-separated reply from the instrument into a zero-based Double array with one
    ''' element per field, e.g. "1.5,-3,abc" gives {1.5, -3, 0}. An empty reply yields one element
    ''' holding 0. The array is returned as Object, so callers index it and read Length through late
    ''' binding.
    ''' </summary>
    Private Function ToValField(ByVal valuelist As String) As Object
        Dim index As Long
        Dim ValueDim() As Double
        '
        Dim stringvalues() As String
        ' Split returns a zero-based array, so LBound is 0 and ValueDim gets exactly the same
        ' number of slots.
        stringvalues = Split(valuelist, ",")
        ReDim ValueDim(UBound(stringvalues))
        For index = LBound(stringvalues) To UBound(stringvalues)
            ' Val always uses '.' as the decimal separator, whatever the current culture. It reads
            ' only the leading numeric part and returns 0 instead of throwing, so a malformed
            ' field silently becomes 0.
            ValueDim(index) = Val(stringvalues(index))
        Next index
        Return ValueDim
    End Function


#Region " Microphone Calibration "

    ''' <summary>
    ''' Reads the microphone level on Channel repeatedly, while a calibrator of known level CalSPL
    ''' drives it, until ten consecutive readings agree. It returns the average reading minus
    ''' CalSPL. When the level does not settle within 15 seconds, it reports why and returns the
    ''' sentinel. Selective limits the measurement to CalFrequency.
    ''' </summary>
    Public Function MicCalibration( _
      ByVal SetupFile As String, _
      ByVal Channel As Byte, _
      ByVal Selective As Boolean, _
      ByVal CalSPL As Double, _
      ByVal CalFrequency As Double) As Double

        ' Voltage will be measured in a loop until result is stable, then quitted (Level or Result)
        ' or loop timeout (15 sec) is reached.

        Dim valuecount As Integer = 0
        Dim i As Integer
        Dim response As String
        Dim stabilized As Boolean = False
        Dim maxvoltage As Double
        Dim minvoltage As Double
        ' Ring buffer of the last ten readings. Slots not yet filled stay at 0 and still count
        ' toward the minimum, maximum and average. For a reading far from 0, the spread test
        ' therefore cannot pass until all ten slots hold real readings.
        Dim voltages(9) As Double
        Dim average As Double
        Dim timeouttime As Integer
        Dim commandstring As String
        ' Reset function result
        Dim result As Double = NaN
        '
        Try
            ' Set before any instrument access, so Success reads Running while the loop is active.
            _Success = CompletionCode.Running
            ' Reset instrument:
            UPVRemote.ClearErrorQueue()
            ' The progress box stays visible for the whole loop and is hidden only after the loop
            ' ends. The break-check paths return without hiding it here.
            ProgramMonitoring.MeasureBox.HeaderText = "Measuring"
            ProgramMonitoring.MeasureBox.InfoText = "Microphone output voltage"
            ProgramMonitoring.MeasureBox.Show()
            Call ProgramMonitoring.Delay(10)
            ' Clear status:
            Call ProgramMonitoring.UPVCommand("*CLS")
            ' A user break ends measuring and returns the sentinel straight away. This check
            ' repeats after every instrument command below.
            If ProgramMonitoring.BreakMeasurement = True Then
                Call ProgramMonitoring.EndMeasuring()
                Return NaN
            End If
            ' Load setup file:
            Call ProgramMonitoring.UPVCommand("MMEMory:LOAD:STATe " _
              & "'" & SetupFile & "';*WAI")
            If ProgramMonitoring.BreakMeasurement = True Then
                Call ProgramMonitoring.EndMeasuring()
                Return NaN
            End If
            ' These settings are applied after the setup file is loaded, so they override whatever
            ' the file contains. In non-selective mode the setup file's own voltmeter settings are
            ' used unchanged.
            If Selective = True Then
                ' Setup selective voltmeter settings:
                Call ProgramMonitoring.UPVCommand("SENSe:FUNCtion RMSS")
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If
                Call ProgramMonitoring.UPVCommand("SENSe:BANDwidth:MODE PPCT3")
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If
                Call ProgramMonitoring.UPVCommand("SENSe:FUNCtion:APERture:MODE AUTo")
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If
                Call ProgramMonitoring.UPVCommand("SENSe:FREQuency:SELect FIX")
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If
                ' CalFrequency is formatted with InvariantCulture so the instrument always
                ' receives '.' as the separator, e.g. 1000.5 is sent as "SENSe:FREQuency 1000.5
                ' HZ".
                Call ProgramMonitoring.UPVCommand("SENSe:FREQuency " _
                  & CalFrequency.ToString(CultureInfo.InvariantCulture) & " HZ")
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If
                Call ProgramMonitoring.UPVCommand("SENSe:NOTCh OFF")
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If
                Call ProgramMonitoring.UPVCommand("SENSe:FILTer2 OFF")
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If
                Call ProgramMonitoring.UPVCommand("SENSe:FUNCtion:SETTling:MODE OFF")
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If
            End If
            ' Set input channel:
            commandstring = "INPut:CHANnel CH" & Channel.ToString()
            ' Channel is sent as a number, e.g. 2 gives "INPut:CHANnel CH2". The same number
            ' selects the query "SENS:DATA2?" below, so the input and the readout always refer to
            ' one channel.
            Call ProgramMonitoring.UPVCommand(commandstring)
            If ProgramMonitoring.BreakMeasurement = True Then
                Call ProgramMonitoring.EndMeasuring()
                Return NaN
            End If
            ' Generate the command to be used for measuring the level:
            commandstring = "SENS:DATA" & Channel.ToString() & "?"
            ' Environment.TickCount counts milliseconds. The loop condition compares against this
            ' start value plus 15000, giving the 15 second limit.
            timeouttime = Environment.TickCount()
            Do
                ' The index runs 1..9, then 10 wraps to 0, so slots are filled 1,2,...,9,0,1,...
                ' The progress bar is updated before the wrap, so it shows 19,28,...,100 on the
                ' first pass. After that it shows 19 to 91 for slots 1..9 and 100 again at slot 0.
                valuecount += 1
                ProgramMonitoring.UpdateProgressBar(10 + 9 * valuecount)
                If valuecount > 9 Then valuecount -= 10
                ' Trigger a measurement:
                UPVRemote.UPVStartSingle()
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If
                ' Measure voltage:
                response = ProgramMonitoring.UPVQuery(commandstring)
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If
                ' The newest reading overwrites the oldest slot. Min, max and average are then
                ' recomputed over all ten slots from scratch.
                voltages(valuecount) = Val(response)
                ' These starting bounds assume readings lie between -1000 and 1000. A reading
                ' outside that range would never replace them.
                maxvoltage = -1000
                minvoltage = 1000
                average = 0
                For i = 0 To 9
                    If voltages(i) > maxvoltage Then maxvoltage = voltages(i)
                    If voltages(i) < minvoltage Then minvoltage = voltages(i)
                    average += voltages(i)
                Next i
                ' Stable means average above -60, below 200, and spread (max minus min) under 0.2.
                ' For example, readings between 94.00 and 94.15 give a spread of 0.15 and pass.
                ' The loop ends on stability or on timeout, whichever comes first.
                average /= 10
                ' Check stabilization:
                stabilized = ((average > -60 _
                  And average < 200 _
                  And (maxvoltage - minvoltage) < 0.2))
            Loop While Not (Environment.TickCount() > timeouttime + 15000 _
              Or stabilized = True)
            '
            ProgramMonitoring.MeasureBox.Hide()
            ' Worked example: average 94.07 with CalSPL 94 returns 0.07. In the other branches
            ' result stays at the sentinel.
            If stabilized = True Then
                result = (average - CalSPL)
            Else
                ' Level not stable, maybe too small:
                If (maxvoltage - minvoltage) > 0.2 Then
                    ' A spread above 0.2 at timeout means the readings kept moving. A spread of
                    ' exactly 0.2 falls to the "too small" branch instead.
                    Call ProgramMonitoring.ProcessErrorMessage("Microphone Calibration", _
                      "Level instable", _
                      "Please check connections and function of calibrator and re-try.", _
                      "Lvl instable")
                Else
                    ' The spread was acceptable but the average lay outside -60 to 200. This
                    ' branch also covers the case where the buffer never filled with nonzero
                    ' readings. These message paths still end with _Success = Completed; only the
                    ' sentinel result signals failure.
                    Call ProgramMonitoring.ProcessErrorMessage("Microphone Calibration", _
                      "Level too small", _
                      "Please check connections and function of calibrator and re-try.", _
                      "Lvl too small")
                End If
            End If
            '
        Catch ex As Exception
            '
            Call ProgramMonitoring.ProcessErrorMessage("Microphone Calibration", _
              "Exception " & ex.ToString(), _
              "Microphone calibration not successful.", _
              "Exception")
            ' Recorded here so the check after End Try does not overwrite it with Completed.
            _Success = CompletionCode.ErrorOccurred
            '
        End Try
        '
        If _Success <> CompletionCode.ErrorOccurred Then _Success = CompletionCode.Completed
        '
        Return result
        '
    End Function

#End Region

    ''' <summary>
    ''' Measures an acoustic source through the calibrated microphone and returns its sensitivity.
    ''' First it adjusts the generator voltage in two steps until the measured level matches
    ''' TargetLevel. Then it runs a frequency sweep from LowerFreq to UpperFreq and stores an
    ''' equalization file. Finally it measures again with equalization on. The result is
    ''' 20*log10(voltage in mV) - 60 - TargetLevel, or the sentinel if any step fails or is broken
    ''' off.
    ''' </summary>
    Public Function SourceCal( _
      ByVal SetupFile As String, _
      ByVal GenChannel As Byte, _
      ByVal Mic As Byte, _
      ByVal Selective As Boolean, _
      ByVal MicCalValue As Double, _
      ByVal TargetLevel As Double, _
      ByVal LowerFreq As Double, _
      ByVal UpperFreq As Double, _
      ByVal PointCount As Integer) As Double

        Dim UserEvent As DialogResult = DialogResult.Ignore
        Dim response As String
        Dim i As Integer
        ' Generator voltage in millivolts. It starts at 20 mV and is rescaled from each level
        ' reading; the final value determines the result.
        Dim StartVoltage As Double = 20 ' mV
        Dim CalibrationSuccess As Boolean = False
        Dim VoltageValue As Double
        Dim keepOn As Boolean = False
        Dim FrequencyValue As Object

        Dim units As Byte = 1
        Dim result As Double = NaN
        Dim SignalLevel As Object
        ' Per-point table filled after the last sweep: columns 0 and 2 hold SWP_AX values, column
        ' 1 the first sweep's SWP_AY values and column 3 the final sweep's SWP_AY values.
        Dim Equal(,) As Double
        Dim equalArray As Object


        Try

            _Success = CompletionCode.Running

            ' A microphone calibration of exactly 0 is treated as not yet set, and the whole
            ' measurement is skipped with an error message.
            If MicCalValue <> 0 Then

                ' Measurement enabled. Send command:
                Call ProgramMonitoring.UPVCommand("*CLS")
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If
                ' Load setup file:
                Call ProgramMonitoring.UPVCommand("MMEMory:LOAD:STATe " _
                 & "'" & SetupFile & "';*WAI")
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If
                ' Here the error queue is cleared after the setup file is loaded, whereas
                ' MicCalibration clears it before.
                Call UPVRemote.ClearErrorQueue()

                ' Reset again just before use, so the first generator command always sends 20 mV.
                StartVoltage = 20 ' mV

                ' Same voltmeter settings as in MicCalibration, except for the bandwidth mode and
                ' a frequency selection of GENT instead of a fixed frequency. That is why no
                ' frequency value is sent.
                If Selective = True Then
                    ' Setup selective voltmeter settings:
                    Call ProgramMonitoring.UPVCommand("SENSe:FUNCtion RMSS")
                    If ProgramMonitoring.BreakMeasurement = True Then
                        Call ProgramMonitoring.EndMeasuring()
                        Return NaN
                    End If
                    Call ProgramMonitoring.UPVCommand("SENSe:BANDwidth:MODE PFAS")
                    If ProgramMonitoring.BreakMeasurement = True Then
                        Call ProgramMonitoring.EndMeasuring()
                        Return NaN
                    End If
                    Call ProgramMonitoring.UPVCommand("SENSe:FUNCtion:APERture:MODE AUTo")
                    If ProgramMonitoring.BreakMeasurement = True Then
                        Call ProgramMonitoring.EndMeasuring()
                        Return NaN
                    End If
                    Call ProgramMonitoring.UPVCommand("SENSe:FREQuency:SELect GENT")
                    If ProgramMonitoring.BreakMeasurement = True Then
                        Call ProgramMonitoring.EndMeasuring()
                        Return NaN
                    End If
                    Call ProgramMonitoring.UPVCommand("SENSe:NOTCh OFF")
                    If ProgramMonitoring.BreakMeasurement = True Then
                        Call ProgramMonitoring.EndMeasuring()
                        Return NaN
                    End If
                    Call ProgramMonitoring.UPVCommand("SENSe:FILTer2 OFF")
                    If ProgramMonitoring.BreakMeasurement = True Then
                        Call ProgramMonitoring.EndMeasuring()
                        Return NaN
                    End If
                    Call ProgramMonitoring.UPVCommand("SENSe:FUNCtion:SETTling:MODE OFF")
                    If ProgramMonitoring.BreakMeasurement = True Then
                        Call ProgramMonitoring.EndMeasuring()
                        Return NaN
                    End If
                End If
                ' Select generator and input:
                Call ProgramMonitoring.UPVCommand("OUTPut:CHANnel CH" & GenChannel.ToString())
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If
                Call ProgramMonitoring.UPVCommand("INPut:CHANnel CH" & Mic.ToString())
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If
                ' Sets the mic channel's reference to MicCalValue in dBV, formatted with
                ' InvariantCulture, e.g. "SENS:REF2 -26.5 DBV". The level read below is therefore
                ' relative to the microphone calibration.
                Call ProgramMonitoring.UPVCommand("SENS:REF" _
                  & Mic.ToString() & " " & MicCalValue.ToString(CultureInfo.InvariantCulture) & " DBV")
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If

                ' Apply initial excitation voltage: 
                Call ProgramMonitoring.UPVCommand("SOUR:VOLT " _
                  & StartVoltage.ToString("0.00") & "MV")
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If

                ' Output on:
                Call ProgramMonitoring.UPVCommand("OUTPUT ON")
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If

                ' The progress box is shown only after the generator is on, and is hidden after
                ' the generator is switched off again.
                ProgramMonitoring.MeasureBox.HeaderText = "Measuring"
                ProgramMonitoring.MeasureBox.InfoText = "level @ 1 kHz"

                ProgramMonitoring.MeasureBox.Show()
                ProgramMonitoring.UpdateProgressBar(10)
                ' 1: measure with 1000 Hz
                Call ProgramMonitoring.Delay(10)

                ' First single measurement at the 20 mV starting voltage.
                Call UPVRemote.UPVStartSingle()
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If
                ' Measure voltage:
                response = ProgramMonitoring.UPVQuery("SENS:DATA" & Mic.ToString() & "?")
                If ProgramMonitoring.BreakMeasurement = True Then
                    Call ProgramMonitoring.EndMeasuring()
                    Return NaN
                End If
                ' Val keeps only the leading number of the reply. A non-numeric reply becomes 0
                ' and fails the range check below.
                VoltageValue = Val(response)
                ProgramMonitoring.UpdateProgressBar(20)
                ' Calculate new voltage:
                If VoltageValue > 20 And VoltageValue < 100 Then
                    ' Scales the voltage by the dB gap to the target. Example: target 89, measured
                    ' 79 gives 20 * 10^(10/20) = 63.25 mV. The check before this line only allows
                    ' readings strictly between 20 and 100; anything else is reported as low
                    ' sensitivity.
                    StartVoltage = StartVoltage * 10 ^ ((TargetLevel - VoltageValue) / 20)

                    ' The limit is in millivolts: a source needing 3 V or more to reach the target
                    ' counts as too insensitive, and the sweep is skipped.
                    If StartVoltage < 3000 Then
                        Call ProgramMonitoring.UPVCommand("SOUR:VOLT " _
                          & StartVoltage.ToString("0.00") & "MV")
                        If ProgramMonitoring.BreakMeasurement = True Then
                            Call ProgramMonitoring.EndMeasuring()
                            Return NaN
                        End If
                        ' One second settling time after the voltage change, before the next
                        ' reading.
                        Call ProgramMonitoring.Delay(1000)

                        Call UPVRemote.UPVStartSingle()
                        If ProgramMonitoring.BreakMeasurement = True Then
                            Call ProgramMonitoring.EndMeasuring()
                            Return NaN
                        End If
                        ' Measure voltage:
                        response = ProgramMonitoring.UPVQuery("SENS:DATA" & Mic.ToString() & "?")

                        If ProgramMonitoring.BreakMeasurement = True Then
                            Call ProgramMonitoring.EndMeasuring()
                            Return NaN
                        End If
                        VoltageValue = Val(response)

                        ' Second correction from the new reading, refining the first estimate. Its
                        ' result is checked against the same 3000 mV limit and then used for the
                        ' sweep.
                        StartVoltage = StartVoltage * 10 ^ ((TargetLevel - VoltageValue) / 20)

                        ProgramMonitoring.UpdateProgressBar(30)
                        If StartVoltage < 3000 Then

                            '
                            ' Measure original frequency response:
                            '
                            ProgramMonitoring.MeasureBox.InfoText = "original frequency response"
                            Call ProgramMonitoring.Delay(10)
                            ' Define analog sweep:
                            Call ProgramMonitoring.UPVCommand("SOURce:SWEep:CONTrol ASW")
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            ' Sweep start and stop are sent in Hz. PointCount sets the requested
                            ' number of sweep points.
                            Call ProgramMonitoring.UPVCommand("SOURce:SWEep:FREQuency:STARt " _
                              & LowerFreq.ToString() & " HZ")
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            Call ProgramMonitoring.UPVCommand("SOURce:SWEep:FREQuency:STOP " _
                              & UpperFreq.ToString() & " HZ")
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            Call ProgramMonitoring.UPVCommand("SOURce:SWEep:FREQuency:POINts " _
                              & (PointCount).ToString() & "")
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If

                            ' These voltmeter settings are sent a second time, after the sweep
                            ' definition and before the sweep runs.
                            If Selective = True Then
                                ' Setup selective voltmeter settings:
                                Call ProgramMonitoring.UPVCommand("SENSe:FUNCtion RMSS")
                                If ProgramMonitoring.BreakMeasurement = True Then
                                    Call ProgramMonitoring.EndMeasuring()
                                    Return NaN
                                End If
                                Call ProgramMonitoring.UPVCommand("SENSe:BANDwidth:MODE PFAS")
                                If ProgramMonitoring.BreakMeasurement = True Then
                                    Call ProgramMonitoring.EndMeasuring()
                                    Return NaN
                                End If
                                Call ProgramMonitoring.UPVCommand("SENSe:FUNCtion:APERture:MODE AUTo")
                                If ProgramMonitoring.BreakMeasurement = True Then
                                    Call ProgramMonitoring.EndMeasuring()
                                    Return NaN
                                End If
                                Call ProgramMonitoring.UPVCommand("SENSe:FREQuency:SELect GENT")
                                If ProgramMonitoring.BreakMeasurement = True Then
                                    Call ProgramMonitoring.EndMeasuring()
                                    Return NaN
                                End If
                                Call ProgramMonitoring.UPVCommand("SENSe:NOTCh OFF")
                                If ProgramMonitoring.BreakMeasurement = True Then
                                    Call ProgramMonitoring.EndMeasuring()
                                    Return NaN
                                End If
                                Call ProgramMonitoring.UPVCommand("SENSe:FILTer2 OFF")
                                If ProgramMonitoring.BreakMeasurement = True Then
                                    Call ProgramMonitoring.EndMeasuring()
                                    Return NaN
                                End If
                                Call ProgramMonitoring.UPVCommand("SENSe:FUNCtion:SETTling:MODE OFF")
                                If ProgramMonitoring.BreakMeasurement = True Then
                                    Call ProgramMonitoring.EndMeasuring()
                                    Return NaN
                                End If
                            End If

                            ' Define Y-axis of graph window:
                            Call ProgramMonitoring.UPVCommand("DISPlay:SWEep:A:TOP " _
                              & (TargetLevel + 10).ToString() & " DBR")
                            ' The display spans TargetLevel ±10 dBR, e.g. 79 to 99 for a target of
                            ' 89.
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            Call ProgramMonitoring.UPVCommand("DISPlay:SWEep:A:BOTTom " _
                              & (TargetLevel - 10).ToString() & " DBR")
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If

                            ' Define "YSource" as reference
                            ' warning: FUNCsource is only working if REC- and Generator channel are the same, otherwise it will throw errors!!

                            Call ProgramMonitoring.UPVCommand("DISPlay:SWEep:A:YSOurce FUNC" & Mic.ToString())
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            ' The sweep display reference is set to MicCalValue in dBV, the same
                            ' value already used as the channel reference.
                            Call ProgramMonitoring.UPVCommand("DISPlay:SWEep:A:REFerence:VALue " _
                              & MicCalValue.ToString() & "DBV")
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If

                            ' Apply calculated excitation voltage:
                            Call ProgramMonitoring.UPVCommand("SOUR:VOLT " _
                              & StartVoltage.ToString("0.0000") & "MV")
                            ' The corrected voltage is sent with four decimals here, compared with
                            ' two decimals for the earlier settings.
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If

                            ' Start measurement:
                            Call ProgramMonitoring.Delay(1000)
                            ' One second after the voltage change, this single start runs the
                            ' unequalized sweep.
                            Call UPVRemote.UPVStartSingle()
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            '
                            ' Store first sweep into file 'Unequal':
                            '
                            Call ProgramMonitoring.UPVCommand("MMEMory:SWEep:STAS TRCL")
                            ' STAS TRCL followed by STORe saves the sweep trace as Unequal.trc in
                            ' the working directory.
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            Call ProgramMonitoring.UPVCommand("MMEMory:SWEep:STORe  " _
                              & "'" & ProgramMonitoring.WorkingDirectory & "\Unequal.trc'")
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            '
                            ' Generate equalization file:
                            '
                            Call ProgramMonitoring.UPVCommand("MMEMory:SWEep:STAS EQUL")
                            ' STAS EQUL switches the next STORe to write an equalization file
                            ' instead of a trace. *WAI ensures SourceEqual.veq is complete before
                            ' it is loaded below.
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            Call ProgramMonitoring.UPVCommand("MMEMory:SWEep:STORe  " _
                              & "'" & ProgramMonitoring.WorkingDirectory & "\SourceEqual.veq';*WAI")
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            '
                            ' Read results of first sweep:
                            '
                            response = ProgramMonitoring.UPVQuery("TRAC:LOAD:SWP_AY?")
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If

                            ' Despite its name, FrequencyValue holds the SWP_AY values of the
                            ' unequalized sweep. They end up in column 1 of Equal.
                            FrequencyValue = ToValField(response)

                            '
                            ' Load equalizing file:
                            '
                            Call ProgramMonitoring.UPVCommand("MMEMory:LOAD:OEQualize '" _
                            & ProgramMonitoring.WorkingDirectory & "\SourceEqual.veq';*WAI")
                            ' Loads the freshly written SourceEqual.veq; the next command turns
                            ' equalization on for the generator output.
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            '
                            ' Activate equalizing:
                            '
                            Call ProgramMonitoring.UPVCommand("SOURce:VOLTage:EQUalize:STATe ON")
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If


                            '
                            ProgramMonitoring.UpdateProgressBar(50)
                            ' Second sweep, now with the first equalization active.
                            ProgramMonitoring.MeasureBox.InfoText = "frequency response after 1st equalization"
                            Call ProgramMonitoring.Delay(10)
                            ' Measure equalized source:
                            Call UPVRemote.UPVStartSingle()
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            '
                            ' Read results of sweep:
                            '
                            response = ProgramMonitoring.UPVQuery("TRAC:LOAD:SWP_AY?")
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            '
                            Call ProgramMonitoring.UPVCommand("MMEMory:SWEep:EQUalization:MODify ON")
                            ' With MODify ON, the next store writes SourceEqual.veq again,
                            ' overwriting the file from the unequalized sweep.
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            '
                            Call ProgramMonitoring.UPVCommand("MMEMory:SWEep:STORe " _
                              & "'" & ProgramMonitoring.WorkingDirectory _
                              & "\SourceEqual.veq';*WAI")
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            '
                            Call ProgramMonitoring.UPVCommand("*CLS")
                            ' The status is cleared before the final sweep.
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If

                            ' Third and last sweep. Its SWP_AY and SWP_AX values fill the Equal
                            ' table.
                            ProgramMonitoring.MeasureBox.InfoText = "equalized frequency response"
                            ProgramMonitoring.UpdateProgressBar(70)
                            Call ProgramMonitoring.Delay(10)
                            ' Measure equalized source:
                            Call UPVRemote.UPVStartSingle()
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If

                            '
                            ' Read results of sweep:
                            '
                            response = ProgramMonitoring.UPVQuery("TRAC:LOAD:SWP_AY?")
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            ' SWP_AY values of the final equalized sweep, used as column 3 of
                            ' Equal.
                            equalArray = ToValField(response)

                            response = ProgramMonitoring.UPVQuery("TRAC:LOAD:SWP_AX?")
                            If ProgramMonitoring.BreakMeasurement = True Then
                                Call ProgramMonitoring.EndMeasuring()
                                Return NaN
                            End If
                            SignalLevel = ToValField(response)
                            ' PointCount is reset to the number of values the instrument actually
                            ' returned, not the requested count. Equal is sized from it.
                            PointCount = SignalLevel.Length

                            CalibrationSuccess = True
                            ' keepOn is set only on this full path. It is the sole condition for
                            ' computing a result after the generator is switched off.
                            keepOn = True

                            ReDim Equal(0 To PointCount - 1, 0 To 3)

                            ' FrequencyValue and equalArray are indexed up to the SWP_AX count. If
                            ' either holds fewer values, the index error is caught by the outer
                            ' handler, which also switches the generator off.
                            For i = 0 To PointCount - 1
                                Equal(i, 0) = SignalLevel(i)
                                Equal(i, 1) = FrequencyValue(i)
                                Equal(i, 2) = SignalLevel(i)
                                Equal(i, 3) = equalArray(i)
                            Next i

                            '
                            ProgramMonitoring.UpdateProgressBar(90)
                            '
                        Else
                            ' The second correction needed 3000 mV or more.
                            Call ProgramMonitoring.ProcessErrorMessage("Mouth calibration", _
                                "Source sensitivity is too low", _
                                "Check connections and retry!", _
                                "Source sens. low")
                        End If
                    Else
                        ' The first correction needed 3000 mV or more.
                        Call ProgramMonitoring.ProcessErrorMessage("Mouth calibration", _
                            "Source sensitivity is too low", _
                            "Check connections and retry!", _
                            "Source sens. low")
                    End If
                Else
                    ' The first reading at 20 mV was not strictly between 20 and 100.
                    Call ProgramMonitoring.ProcessErrorMessage("Mouth calibration", _
                        "Source sensitivity is too low", _
                        "Check connections and retry!", _
                        "Source sens. low")
                End If
                ' Switch generator off:
                Call ProgramMonitoring.UPVCommand("OUTPUT OFF")
                ' The generator is switched off on every path that got past the precondition,
                ' whether or not calibration succeeded.
                ProgramMonitoring.MeasureBox.Hide()

                ' Calculate source sensitivity:
                If keepOn = True Then
                    ' StartVoltage is in mV, so subtracting 60 gives dBV. Example: 63.25 mV gives
                    ' 36.02 - 60 = -23.98 dBV; with TargetLevel 89 the result is -112.98.
                    result = (20 * Math.Log10(StartVoltage) - TargetLevel - 60)
                End If

            Else
                ' Reached only when MicCalValue is 0. Nothing was sent to the instrument, and
                ' result stays at the sentinel.
                Call ProgramMonitoring.ProcessErrorMessage("Mouth Calibration", _
                  "Invalid microphone calibration", _
                  "Specify microphone calibration and re-try!", _
                  "Mic. cal. inv.")
            End If
            '
        Catch ex As Exception
            '
            ' Switch generator off:
            Try
                ' Nested so that a failure while switching off cannot replace the original
                ' exception being reported.
                Call ProgramMonitoring.UPVCommand("OUTPUT OFF")
            Catch
            End Try
            ProgramMonitoring.MeasureBox.Hide()
            Call ProgramMonitoring.ProcessErrorMessage("Mouth Calibration", _
              "Exception " & ex.ToString(), _
              "Mouth calibration not successful.", _
              "Exception")
            ' Recorded so the final check does not overwrite it with Completed. The sentinel
            ' result is returned.
            _Success = CompletionCode.ErrorOccurred
            '
        End Try
        '
        If _Success <> CompletionCode.ErrorOccurred Then _Success = CompletionCode.Completed
        '
        Return result
        '
    End Function

    ''' <summary>
    ''' Runs wavfilter.exe on SignalFileName.wav with EqualizationFileName to write an equalized
    ''' copy. It reads the amplitude value the tool leaves in SCALE.TXT, then writes a new
    ''' calibration file: the source file's scale factor and signal level, MouthCalValue and that
    ''' amplitude value. SignalFileName is given without extension. Returns True only when the new
    ''' calibration file was written.
    ''' </summary>
    Public Function PreFilter(ByVal SignalFileName As String, ByVal EqualizationFileName As String, _
                              ByVal MouthCalValue As Double, ByVal GeneratorChannel As Byte) As Boolean

        Dim SignalLevel As Double
        Dim ScaleFactor As Double
        Dim CalFileName As String
        Dim ExportCalFileName As String
        Dim ApplicationProcess As New Process
        Dim ExportFileName As String
        Dim Version As String

        Dim ScaleFileName As String
        Dim quoteChar = Chr(34)
        Dim PreFilterSuccess As Boolean = False

        Dim Value As Double


        Try

            ' Example: "speech" with channel 2 reads speech.wav and speech.cal and writes
            ' speech_eq2.wav and speech_eq2.cal.
            ExportFileName = SignalFileName & "_eq" & GeneratorChannel.ToString() & ".wav"
            CalFileName = SignalFileName & ".cal"
            ExportCalFileName = SignalFileName & "_eq" & GeneratorChannel.ToString() & ".cal"

            ' Any earlier output is deleted first, so its presence after the run shows that this
            ' run of the tool produced it.
            If File.Exists(ExportFileName) Then
                File.Delete(ExportFileName)
            End If

            ApplicationProcess.StartInfo.FileName = ProgramMonitoring.WorkingDirectory & "\wavfilter.exe"
            ' Every path is quoted so names containing spaces reach the tool as single arguments.
            ' The trailing options are passed unchanged on each call.
            ApplicationProcess.StartInfo.Arguments = quoteChar & SignalFileName & ".wav" & quoteChar & _
            " " & quoteChar & ExportFileName & quoteChar & " " & quoteChar & EqualizationFileName & quoteChar & " -b 16 -f 1024"
            ApplicationProcess.StartInfo.WindowStyle = ProcessWindowStyle.Minimized
            '
            ProgramMonitoring.MeasureBox.BreakButtonVisible = False

            ProgramMonitoring.MeasureBox.HeaderText = "Filtering"
            ProgramMonitoring.MeasureBox.InfoText = "'" & SignalFileName & ".wav'"
            ProgramMonitoring.MeasureBox.Show()
            Call ProgramMonitoring.Delay(10)

            ' Makes the working directory the process's current directory before the tool starts;
            ' SCALE.TXT is looked for in that directory.
            IO.Directory.SetCurrentDirectory(ProgramMonitoring.WorkingDirectory)

            ScaleFileName = ProgramMonitoring.WorkingDirectory & "\SCALE.TXT"

            ' The old SCALE.TXT is deleted for the same reason as the old output: a file found
            ' afterward must come from this run.
            If File.Exists(ScaleFileName) = True Then
                File.Delete(ScaleFileName)
            End If


            ApplicationProcess.Start()
            '
            ApplicationProcess.WaitForExit()
            ProgramMonitoring.MeasureBox.Hide()

            If Not File.Exists(ExportFileName) Then
                ProgramMonitoring.MeasureBox.Hide()
                MessageBox.Show("Equalized version of '" & SignalFileName & ".wav' has not been created." & vbCrLf _
                  & "File equalization aborted.")
                ' Exit Function returns the function's default value False. The Finally block
                ' still disposes the process.
                Exit Function
            End If

            '
            ' Determine scaling:
            '

            If File.Exists(ScaleFileName) Then
                FileOpen(1, ScaleFileName, OpenMode.Input)
                ' Only the first line of SCALE.TXT is used. Val turns it into a number, or 0 if it
                ' does not start with one.
                Value = Val(LineInput(1))

                FileClose(1)
            Else
                ProgramMonitoring.MeasureBox.Hide()
                MessageBox.Show("Amplitude scaling information has not been created." & vbCrLf _
                  & "File equalization aborted.")
                Exit Function
            End If


            ' The equalized wave file is already written at this point. A missing or invalid
            ' calibration file only prevents the new .cal file, and the function returns False.
            If File.Exists(CalFileName) Then
                If File.Exists(ExportCalFileName) = True Then
                    File.Delete(ExportCalFileName)
                End If

                ' Classic VB file numbers 1 to 3 are used one after another, and each is closed
                ' before the next is opened. The exception handler closes whatever is still open.
                FileOpen(2, CalFileName, OpenMode.Input)
                Version = LineInput(2)

                ' The first line must equal this header exactly. The scale factor and signal level
                ' are then read from lines two and three.
                If Version = "UPV_1GA62_SCL" Then ' check version of file

                    Version = LineInput(2)
                    ScaleFactor = Val(Version)

                    Version = LineInput(2)
                    SignalLevel = Val(Version)


                    FileClose(2)

                    ' The output keeps the same header and adds two lines, five in all. "#.######"
                    ' writes at most six decimals and omits a leading zero, e.g. 0.5 is written as
                    ' ".5".
                    FileOpen(3, ExportCalFileName, OpenMode.Output)
                    PrintLine(3, "UPV_1GA62_SCL")
                    PrintLine(3, ScaleFactor.ToString("#.######", CultureInfo.InvariantCulture)) ' add new file content
                    PrintLine(3, SignalLevel.ToString("#.######", CultureInfo.InvariantCulture))
                    PrintLine(3, MouthCalValue.ToString("#.######", CultureInfo.InvariantCulture)) ' source sensitivity
                    PrintLine(3, Value.ToString("#.######", CultureInfo.InvariantCulture))

                    FileClose(3)

                    ' Set only after file 3 is closed, so True means the new calibration file is
                    ' complete.
                    PreFilterSuccess = True

                Else
                    FileClose(2)
                    ProgramMonitoring.MeasureBox.Hide()
                    MessageBox.Show("Invalid content in file" & vbCrLf _
                         & "'" & CalFileName & "'", "POLQA Tests Tool", _
                         MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                ProgramMonitoring.MeasureBox.Hide()
                MessageBox.Show("File '" & CalFileName & "' not found." & vbCrLf _
                 & "File equalization aborted.")

            End If

            ProgramMonitoring.MeasureBox.Hide()

        Catch ex As Exception
            '
            ProgramMonitoring.MeasureBox.Hide()

            Call ProgramMonitoring.ProcessErrorMessage("File equalization", _
              "Exception " & ex.ToString(), _
              "File equalization not successful.", _
              "Exception")

            ' FileClose with no arguments closes every file opened with FileOpen. This releases
            ' file 2 or 3 if an exception came while one was open.
            FileClose()
            '
        Finally
            ' Runs on every exit path, including the Exit Function returns and the exception path.
            ApplicationProcess.Dispose()
        End Try

        Return PreFilterSuccess

    End Function
#End Region

#Region " Properties "
    Public ReadOnly Property ErrorMessage() As String
        Get
            Return _ErrorMessage
        End Get
    End Property

    ''' <summary>
    ''' Reflects the last MicCalibration or SourceCal call. After a user break it still reads
    ''' Running.
    ''' </summary>
    Public ReadOnly Property Success() As CompletionCode
        Get
            Return _Success
        End Get
    End Property
#End Region

#Region " Enumerations "

    ''' <summary>
    ''' MicCalibration and SourceCal move _Success from Running to either Completed or
    ''' ErrorOccurred. Idle is only the field's starting value.
    ''' </summary>
    Public Enum CompletionCode
        Idle          ' Measurement was never started or completed once it was started
        Running       ' Measurement has been started and is running
        ErrorOccurred ' An error occurred during the measurement
        Completed     ' Measurement successfully completed
        Aborted       ' Measurement was aborted by user
        Timeout       ' Operation has been canceled because of a timeout
    End Enum

#End Region
End Class
