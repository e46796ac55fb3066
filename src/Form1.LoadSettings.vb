' Restores the user's last settings when the form loads. It reads a plain-text setup file from
' WorkingDir, one value per line in a fixed order, into form controls and fields. It then loads an
' XML data file into XMLData. The sequence of LineInput calls is the file layout, so adding,
' removing or reordering a read shifts every field after it. Calibration file paths found in the
' setup are passed to ReadCalibration, and the values it produces decide the displayed
' sensitivities and which calibration and reference buttons become enabled.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Run Setup"

    ''' <summary>
    ''' The file handle number 1 is used by FileOpen, LineInput and FileClose alike. Any other code
    ''' that holds file number 1 open while this runs would clash with it. Numeric lines go through
    ''' Val, so an empty or non-numeric line reads as 0 instead of failing.
    ''' </summary>
    Private Sub LoadSettings()
        ' Restores form-settings, and shows user defined paths and files for the last run.

        Dim FNam As String = WorkingDir + "\setup.set"

        ' Each pair below is indexed by Chan1 (0 or 1), so one loop can fill the two related
        ' controls in order. Index 0 comes from the first of the two lines and index 1 from the
        ' second.
        Dim CalibFile1 As TextBox() = {MobileInCalFileTextBox1, EncoderCalFileTextBox1}
        Dim CalibVal1 As TextBox() = {MobileInCalValueTextBox1, EncoderCalValueTextBox1}
        Dim CalibFile2 As TextBox() = {MobileOutCalFileTextBox1, DecoderCalFileTextBox1}
        Dim CalibVal2 As TextBox() = {MobileOutCalValueTextBox1, DecoderCalValueTextBox1}

        ' For each channel, a stored 1 picks the acoustic radio button and anything else picks the
        ' electric one.
        Dim AcGenerator As RadioButton() = {Generator1AcousticRadioButton, Generator2AcousticRadioButton}
        Dim ElGenerator As RadioButton() = {Generator1ElectricRadioButton, Generator2ElectricRadioButton}
        Dim AcAnalyzer As RadioButton() = {Analyzer1AcousticRadioButton, Analyzer2AcousticRadioButton}
        Dim ElAnalyzer As RadioButton() = {Analyzer1ElectricRadioButton, Analyzer2ElectricRadioButton}

        Dim InputLine, XMLFileName As String
        Dim Ix, Chan1 As Integer
        ' Stays False unless the unit line is actually reached, which matters for the net-level
        ' choice made after reading.
        Dim BenU2000 As Boolean

        ' This path is used at the end of the method, independently of whether setup.set exists.
        XMLFileName = WorkingDir + "\data.xml"

        ' Any control that gets an out-of-range value (a NumericUpDown Value outside
        ' Minimum..Maximum, a SelectedIndex past the item count, or a CByte outside 0..255)
        ' throws, as does reading past the end of a short file. Control then jumps to the inner
        ' Catch, and the rest of the file is skipped.
        Try
            ' When setup.set is absent, every control keeps its designer or current value and only
            ' the XML step runs.
            If File.Exists(FNam) Then

                ' ----- Read settings from file -----

                FileOpen(1, FNam, OpenMode.Input)

                Try
                    ' The first line is a signature. A file that starts with anything else is
                    ' skipped entirely, apart from the net-level default applied after this block.
                    If LineInput(1) = "UPV_NTEST_SETUP" Then

                        ' Reads two lines, one for each channel's generator type.
                        For Chan1 = 0 To 1
                            InputLine = LineInput(1)
                            ' Val("1") and Val("1.0") both give 1, while an empty line gives 0 and
                            ' so selects the electric option.
                            If Val(InputLine) = 1 Then
                                AcGenerator(Chan1).Checked = True
                            Else
                                ElGenerator(Chan1).Checked = True
                            End If
                        Next

                        ' Same two-line pattern as above, for the analyzer type of each channel.
                        For Chan1 = 0 To 1
                            InputLine = LineInput(1)
                            If Val(InputLine) = 1 Then
                                AcAnalyzer(Chan1).Checked = True
                            Else
                                ElAnalyzer(Chan1).Checked = True
                            End If
                        Next

                        ' Read Calibration Files and Values:

                        For Chan1 = 0 To 1
                            InputLine = LineInput(1)
                            CalibFile1(Chan1).Text = InputLine
                        Next

                        ' An empty line leaves both the stored calibration value and its text box
                        ' untouched, so earlier values survive.
                        For Chan1 = 0 To 1
                            InputLine = LineInput(1)
                            If InputLine <> String.Empty Then
                                MobileInCalValue(Chan1) = Val(InputLine)
                                ' Example: the line "0.0123" gives 0.0123, and times 1000 that is
                                ' 12.3. The "#.##" format then shows "12.3 mV", dropping trailing
                                ' zeros and rounding to two decimals.
                                CalibVal1(Chan1).Text = (1000 * MobileInCalValue(Chan1)).ToString("#.## mV")
                            End If
                        Next


                        For Chan1 = 0 To 1
                            InputLine = LineInput(1)
                            CalibFile2(Chan1).Text = InputLine
                        Next


                        ' Same handling as the first calibration values, but stored in
                        ' MobileOutCalValue and shown in the second set of value boxes.
                        For Chan1 = 0 To 1
                            InputLine = LineInput(1)
                            If InputLine <> String.Empty Then
                                MobileOutCalValue(Chan1) = Val(InputLine)
                                CalibVal2(Chan1).Text = (1000 * MobileOutCalValue(Chan1)).ToString("#.## mV")
                            End If
                        Next

                        ' The two setup-file lines go straight into the text boxes with no check
                        ' that the files exist.
                        UplinkSetupTextBox.Text = LineInput(1)  ' UplinkSetupFile
                        DownlinkSetupTextBox.Text = LineInput(1)  ' DownlinkSetupFile
                        WavFileTextBox1.Text = LineInput(1)  ' CalibrationFile
                        ' One stored line feeds both WAV file boxes, so the second box always
                        ' mirrors the first after loading.
                        WavFileTextBox2.Text = WavFileTextBox1.Text
                        InputLine = LineInput(1)  ' NetLevelFile
                        ' The same stored level is applied to both dBFS controls.
                        dBFSUpDown1.Value = CDec(Val(InputLine))
                        dBFSUpDown2.Value = CDec(Val(InputLine))
                        InputLine = LineInput(1)  ' MinimizeFile
                        MinimizeCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' StartFile
                        StartCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' UnitFile
                        ' Only recorded here; the flag takes effect after the reading block ends.
                        BenU2000 = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' TabFile
                        ' CInt rounds to the nearest even integer on a half, so a line of "1.5" or
                        ' "2.5" selects tab 2.
                        TabControl1.SelectedIndex = CInt(Val(InputLine))
                        InputLine = LineInput(1)  ' RepetitionNumericUpDown
                        RepetitionNumericUpDown.Value = CDec(Val(InputLine))
                        InputLine = LineInput(1)  ' IgnoreHighestNumericUpDown
                        IgnoreHighestNumericUpDown.Value = CDec(Val(InputLine))
                        InputLine = LineInput(1)  ' IgnoreLowestNumericUpDown
                        IgnoreLowestNumericUpDown.Value = CDec(Val(InputLine))
                        InputLine = LineInput(1)  ' NormalizeEachRadioButton
                        NormalizeEachRadioButton.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' LengthWeightRadioButton
                        LengthWeightRadioButton.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' StoreCheckBox
                        StoreCheckBox.Checked = (Val(InputLine) = 1)
                        DegradedFolderTextBox.Text = LineInput(1)  ' DegradedFolder
                        InputLine = LineInput(1)  ' ToControlCheckBox
                        ToControlCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' AutoGainRadioButton
                        AutoGainRadioButton.Checked = (Val(InputLine) = 1)
                        ' NormalizeOnce is not stored in the file but derived. It is checked only
                        ' when both NormalizeEach and AutoGain came back unchecked, for example
                        ' lines "0" and "0".
                        NormalizeOnceRadioButton.Checked = (NormalizeEachRadioButton.Checked = False And AutoGainRadioButton.Checked = False)
                        InputLine = LineInput(1)  ' IncludeDetailsCheckBox
                        IncludeDetailsCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' IncludeCommentCheckBox
                        IncludeCommentCheckBox.Checked = (Val(InputLine) = 1)
                        ' The comment text is kept in a field, not a control, and is read whether
                        ' or not its include box is checked. The operator name and DUT details
                        ' below follow the same pattern.
                        CommentText = LineInput(1)
                        InputLine = LineInput(1)  ' IncludeOperatorCheckBox
                        IncludeOperatorCheckBox.Checked = (Val(InputLine) = 1)
                        OperatorName = LineInput(1)
                        InputLine = LineInput(1)  ' IncludeDUTCheckBox
                        IncludeDUTCheckBox.Checked = (Val(InputLine) = 1)
                        ' Four consecutive lines fill the test object's name, type, manufacturer
                        ' and serial in that fixed order.
                        TestObject.Name = LineInput(1)
                        TestObject.Type = LineInput(1)
                        TestObject.Manufacturer = LineInput(1)
                        TestObject.Serial = LineInput(1)
                        InputLine = LineInput(1)  ' PreviewCheckBox
                        PreviewCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' UplinkCheckBox
                        UplinkCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' DownlinkCheckBox
                        DownlinkCheckBox.Checked = (Val(InputLine) = 1)
                        ' Four folder paths follow in a fixed order: setup, signal, calibration,
                        ' export.
                        SetupDir = LineInput(1)
                        SignalDir = LineInput(1)
                        CalibDir = LineInput(1)
                        ExportDir = LineInput(1)
                        InputLine = LineInput(1)  ' NetLevelNumericUpDown1
                        NetLevelNumericUpDown1.Value = CDec(Val(InputLine))
                        InputLine = LineInput(1)  ' VolumeTrackBar
                        VolumeTrackBar.Value = CInt(Val(InputLine))
                        InputLine = LineInput(1)  ' AnalyzerRadioButton
                        ' A 1 selects the generator mode and a 2 selects the analyzer mode. Any
                        ' other value leaves whichever button was checked before.
                        Select Case Val(InputLine)
                            Case 1
                                GeneratorRadioButton.Checked = True
                            Case 2
                                AnalyzerRadioButton.Checked = True
                        End Select
                        InputLine = LineInput(1)  ' SpeakerCheckBox
                        SpeakerCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' HeadphonesCheckBox
                        HeadphonesCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' AnlgAuxOutCheckBox
                        AnlgAuxOutCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' DelaySignalComboBox
                        DelaySignalComboBox.SelectedIndex = CInt(Val(InputLine))
                        InputLine = LineInput(1)  ' DelaydBFSUpDown
                        DelaydBFSUpDown.Value = CDec(Val(InputLine))
                        InputLine = LineInput(1)  ' SpecialSpeedFactor(0)
                        ' CByte rounds like CInt, so "2.5" is stored as 2.
                        SpecialSpeedFactor(0) = CByte(Val(InputLine))
                        InputLine = LineInput(1)  ' SpecialSpeedFactor(1)
                        SpecialSpeedFactor(1) = CByte(Val(InputLine))
                        ' At this point only speed factors 0 and 1 have been read. If the selected
                        ' delay signal is index 2, this line uses whatever SpecialSpeedFactor(2)
                        ' held before loading, and the later repeat after factor 2 is read
                        ' corrects it. An index beyond the array's bounds throws and ends reading.
                        If DelaySignalComboBox.SelectedIndex > -1 Then SpeedFactorUpDown.Value = CInt(SpecialSpeedFactor(DelaySignalComboBox.SelectedIndex))
                        InputLine = LineInput(1)  ' DelayRepetitionUpDown
                        DelayRepetitionUpDown.Value = CDec(Val(InputLine))
                        InputLine = LineInput(1)  ' DelayIgnoreHighestUpDown
                        DelayIgnoreHighestUpDown.Value = CDec(Val(InputLine))
                        InputLine = LineInput(1)  ' DelayIgnoreLowestUpDown
                        DelayIgnoreLowestUpDown.Value = CDec(Val(InputLine))
                        InputLine = LineInput(1)  ' StoreCurvesCheckBox
                        StoreCurvesCheckBox.Checked = (Val(InputLine) = 1)
                        CurvesFolderTextBox.Text = LineInput(1)  ' CurvesFolder
                        InputLine = LineInput(1)  ' DelayUplinkCheckBox
                        DelayUplinkCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' DelayDownlinkCheckBox
                        DelayDownlinkCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' DelayDetailsCheckBox
                        DelayDetailsCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' DelayCommentCheckBox
                        DelayCommentCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' DelayOperatorCheckBox
                        DelayOperatorCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' DelayDUTCheckBox
                        DelayDUTCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' DelayPreviewCheckBox
                        DelayPreviewCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' MinLevelCheckBox.Checked
                        MinLevelCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' MinLevelUpDown.Value
                        MinLevelUpDown.Value = CDec(Val(InputLine))
                        InputLine = LineInput(1)  ' PlaySingleRadioButton1.Checked
                        ' Only a stored 1 picks single play; every other value, including an empty
                        ' line, picks continuous play.
                        If Val(InputLine) = 1 Then
                            PlaySingleRadioButton1.Checked = True
                        Else
                            PlayContRadioButton1.Checked = True
                        End If
                        InputLine = LineInput(1)  ' ShowCurvesCheckBox.Checked
                        ShowCurvesCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' LengthUpDown.Value
                        LengthUpDown.Value = CDec(Val(InputLine))
                        InputLine = LineInput(1)  ' MinSNUpDown.Value
                        MinSNUpDown.Value = CDec(Val(InputLine))
                        InputLine = LineInput(1)  ' RetriesUpDown.Value
                        RetriesUpDown.Value = CDec(Val(InputLine))
                        ' The two limit-file paths are kept in fields without being opened here.
                        MOSLimitFile = LineInput(1)
                        DelayLimitFile = LineInput(1)
                        InputLine = LineInput(1)  ' SpecialSpeedFactor(2)
                        SpecialSpeedFactor(2) = CByte(Val(InputLine))
                        ' Repeats the speed-factor update now that SpecialSpeedFactor(2) is
                        ' loaded, so all three delay signals get their stored factor.
                        If DelaySignalComboBox.SelectedIndex > -1 Then SpeedFactorUpDown.Value = CInt(SpecialSpeedFactor(DelaySignalComboBox.SelectedIndex))

                        InputLine = LineInput(1)  ' Mouth1CalFileTextBox.Text
                        Mouth1CalFileTextBox.Text = InputLine
                        Mouth1CalFileTextBox2.Text = InputLine

                        ' The stored value line is read only to keep the file position. The
                        ' displayed value is recalculated from the calibration file instead.
                        InputLine = LineInput(1)  ' Mouth1CalValueTextBox.Text
                        If Mouth1CalFileTextBox.Text <> String.Empty Then
                            ' If ReadCalibration throws, the outer inner Catch ends reading, so
                            ' every setting after this line keeps its current value.
                            ReadCalibration(Mouth1CalFileTextBox.Text, 0, 1)
                            ' The value shown is read from _CalibrationDevice(0, 0) straight after
                            ' ReadCalibration(..., 0, 1), so it reflects whatever that call left
                            ' in that slot. The copy on the second tab is kept identical.
                            Mouth1CalValueTextBox.Text = _CalibrationDevice(0, 0).CalValue.ToString("#.##") + " dBV for 20 uPa"    'dBV 
                            Mouth1CalValueTextBox2.Text = Mouth1CalValueTextBox.Text
                            ' The uplink reference buttons are only ever enabled here. With an
                            ' empty path they keep whatever state they already had.
                            UplinkReferenceAllButton.Enabled = True
                            UplinkReferenceDelayButton.Enabled = True
                            UplinkReferenceListButton.Enabled = True
                            UplinkReferenceSelectButton.Enabled = True
                        End If

                        InputLine = LineInput(1)  ' Mouth2CalFileTextBox.Text
                        Mouth2CalFileTextBox.Text = InputLine
                        Mouth2CalFileTextBox2.Text = InputLine
                        InputLine = LineInput(1)  ' Mouth2CalValueTextBox.Text
                        ' Mirrors the mouth 1 block. It reads into slot (0, 1) and enables the
                        ' downlink reference buttons instead.
                        If Mouth2CalFileTextBox.Text <> String.Empty Then
                            ReadCalibration(Mouth2CalFileTextBox.Text, 0, 2)
                            Mouth2CalValueTextBox.Text = _CalibrationDevice(0, 1).CalValue.ToString("#.##") + " dBV for 20 uPa"    'dBV 
                            Mouth2CalValueTextBox2.Text = Mouth2CalValueTextBox.Text
                            DownlinkReferenceAllButton.Enabled = True
                            DownlinkReferenceDelayButton.Enabled = True
                            DownlinkReferenceListButton.Enabled = True
                            DownlinkReferenceSelectButton.Enabled = True
                        End If

                        InputLine = LineInput(1)  ' Mic1CalFileTextBox.Text
                        Mic1CalFileTextBox.Text = InputLine
                        InputLine = LineInput(1)  ' Mic1CalValueTextBox.Text
                        If Mic1CalFileTextBox.Text <> String.Empty Then
                            ReadCalibration(Mic1CalFileTextBox.Text, 1, 1)
                            ' Converts the stored level to a linear sensitivity. Example: a
                            ' CalValue of -113.98 gives (-113.98 + 93.98) / 20 = -1, then 10^-1 =
                            ' 0.1, and times 1000 the box shows "100.00 mV/Pa".
                            Mic1CalValueTextBox.Text = (1000 * (10 ^ ((_CalibrationDevice(1, 0).CalValue + 93.98) / 20))).ToString("0.00") + " mV/Pa"
                            RefMic1RadioButton.Enabled = True
                            Mouth1CalibrationButton.Enabled = True
                            ' Both microphone blocks enable the two mouth calibration buttons, so
                            ' a path for either microphone is enough to enable them.
                            Mouth2CalibrationButton.Enabled = True
                        End If

                        InputLine = LineInput(1)  ' Mic2CalFileTextBox.Text
                        Mic2CalFileTextBox.Text = InputLine
                        InputLine = LineInput(1)  ' Mic2CalValueTextBox.Text
                        If Mic2CalFileTextBox.Text <> String.Empty Then
                            ReadCalibration(Mic2CalFileTextBox.Text, 1, 2)
                            ' Same conversion as microphone 1, using slot (1, 1).
                            Mic2CalValueTextBox.Text = (1000 * (10 ^ ((_CalibrationDevice(1, 1).CalValue + 93.98) / 20))).ToString("0.00") + " mV/Pa"
                            RefMic2RadioButton.Enabled = True
                            Mouth1CalibrationButton.Enabled = True
                            Mouth2CalibrationButton.Enabled = True
                        End If

                        InputLine = LineInput(1)  ' Ear1CalFileTextBox.Text
                        Ear1CalFileTextBox.Text = InputLine
                        Ear1CalFileTextBox2.Text = InputLine
                        InputLine = LineInput(1)  ' Ear1CalValueTextBox.Text
                        ' The ear blocks use ReadCalibration slot row 2 and the same mV/Pa
                        ' conversion, but they enable no buttons.
                        If Ear1CalFileTextBox.Text <> String.Empty Then
                            ReadCalibration(Ear1CalFileTextBox.Text, 2, 1)
                            Ear1CalValueTextBox.Text = (1000 * (10 ^ ((_CalibrationDevice(2, 0).CalValue + 93.98) / 20))).ToString("0.00") + " mV/Pa"
                            Ear1CalValueTextBox2.Text = Ear1CalValueTextBox.Text
                        End If

                        InputLine = LineInput(1)  ' Ear2CalFileTextBox.Text
                        Ear2CalFileTextBox.Text = InputLine
                        Ear2CalFileTextBox2.Text = InputLine
                        InputLine = LineInput(1)  ' Ear2CalValueTextBox.Text
                        If Ear2CalFileTextBox.Text <> String.Empty Then
                            ReadCalibration(Ear2CalFileTextBox.Text, 2, 2)
                            Ear2CalValueTextBox.Text = (1000 * (10 ^ ((_CalibrationDevice(2, 1).CalValue + 93.98) / 20))).ToString("0.00") + " mV/Pa"
                            Ear2CalValueTextBox2.Text = Ear2CalValueTextBox.Text
                        End If

                        InputLine = LineInput(1)  ' Level1PaRadioButton.Checked
                        ' Only 0 or 1 change the level selection; any other stored number leaves
                        ' the radio buttons as they were.
                        Ix = CInt(Val(InputLine))
                        Select Case Ix
                            Case 0 : Level1PaRadioButton.Checked = True
                            Case 1 : Level10PaRadioButton.Checked = True
                        End Select

                        InputLine = LineInput(1)  ' Frequency1kHzRadioButton.Checked
                        ' As with the level, 0 selects 1 kHz, 1 selects 250 Hz, and other values
                        ' change nothing.
                        Ix = CInt(Val(InputLine))
                        Select Case Ix
                            Case 0 : Frequency1kHzRadioButton.Checked = True
                            Case 1 : Frequency250HzRadioButton.Checked = True
                        End Select

                        InputLine = LineInput(1)  ' SelectiveCheckBox.Checked
                        SelectiveCheckBox.Checked = (Val(InputLine) = 1)
                        InputLine = LineInput(1)  ' LowerFreqUpDown.Value
                        ' The lower and upper frequency limits are set one after the other. A
                        ' stored pair outside each control's own range throws and stops reading.
                        LowerFreqUpDown.Value = CDec(Val(InputLine))
                        InputLine = LineInput(1)  ' UpperFreqUpDown.Value
                        UpperFreqUpDown.Value = CDec(Val(InputLine))
                        InputLine = LineInput(1)  ' PointCountUpDown.Value
                        PointCountUpDown.Value = CDec(Val(InputLine))
                        InputLine = LineInput(1)  ' MouthSelectiveCheckBox.Checked
                        MouthSelectiveCheckBox.Checked = (Val(InputLine) = 1)
                        ' Both lines are applied in turn, so if both are 0 the later assignment
                        ' decides the final state.
                        InputLine = LineInput(1)  ' RefMic1RadioButton.Checked
                        ' These two flags are inverted compared with the rest of the file: a
                        ' stored 0 means checked.
                        RefMic1RadioButton.Checked = (Val(InputLine) = 0)
                        InputLine = LineInput(1)  ' RefMic2RadioButton.Checked
                        RefMic2RadioButton.Checked = (Val(InputLine) = 0)
                        InputLine = LineInput(1)  ' DelayNumericUpDown1.Value
                        DelayNumericUpDown1.Value = CDec(Val(InputLine))
                        InputLine = LineInput(1)  ' DelayNumericUpDown2.Value
                        DelayNumericUpDown2.Value = CDec(Val(InputLine))
                    End If
                Catch
                    ' A short setup file or an out-of-range value ends reading here. Fields after
                    ' the failing line keep their current values, and loading continues below.
                End Try

                ' Runs after the reading block, so it decides the final net level. A stored unit
                ' flag of 1 gives -26, and a missing or non-1 flag, a wrong header or an early
                ' stop gives -16.
                If BenU2000 Then NetLevelNumericUpDown1.Value = CDec(-26) Else NetLevelNumericUpDown1.Value = CDec(-16)

                ' Closes the setup file on the normal path, including after an early stop caught
                ' by the inner handler.
                FileClose(1)
            End If

            ' The XML data is read even when setup.set is missing or reading the setup stopped
            ' early.
            If File.Exists(XMLFileName) Then
                ' Only attempted when the file exists. A failure here is caught by the outer
                ' handler and is not reported.
                XMLData.ReadXml(XMLFileName)
            End If

        Catch ex As Exception
            ' FileClose without arguments closes every file opened with FileOpen, so file 1 is
            ' released after a failure at any point. The exception is swallowed, so an open or XML
            ' read failure leaves the remaining data as it is.
            FileClose()
        End Try

    End Sub

#End Region

End Class
