' Prepares the audio analyzer for one generator-to-analyzer channel pair and keeps the list of
' test signals. For each end it first checks that an acoustic or electrical calibration value
' exists. It then reads the level calibration file next to the chosen signal, creating that file
' first when it is absent, and derives a compensation level and a conversion factor. These values
' go with the setup file to the calibration or delay-measurement helpers over a remote connection.
' BrowseSetup lets the user pick the setup file and then runs LoadSetup; LoadDelaySetup does the
' same for a fixed delay setup and three built-in test signals. The signal-list routines keep the
' No column numbered 1 to Count, so that the view sorted by No can swap neighbours.
Imports System.Math
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private WorkingDir As String
    ''' <summary>
    ''' Sentinel marking a calibration value as missing. Every check tests value &lt; NaN, so a
    ''' stored value counts as valid only when it is strictly below Single.MaxValue.
    ''' </summary>
    Private Const NaN As Double = Single.MaxValue
    ''' <summary>
    ''' Electrical calibration per generator channel, indexed by channel minus 1. A value equal to
    ''' NaN means it has not been entered or loaded yet.
    ''' </summary>
    Private MobileInCalValue() As Double
    ''' <summary>
    ''' Electrical calibration per analyzer channel, indexed by channel minus 1. LoadSetup and
    ''' LoadDelaySetup pass it on unchanged as the ear factor when the analyzer is not set to
    ''' acoustic.
    ''' </summary>
    Private MobileOutCalValue() As Double
    Private Calib As CMUCalFunctions
    Private DelayMeasurement As DelayMeasurementFunctions
    Private Measurements As MeasurementFunctions

    Private XMLData As TableCollection
    Private SignalList As TableCollection.SignalDataTable
    ''' <summary>
    ''' View over the signal table. MoveUp and MoveDown use FindRows on it, which searches the sort
    ''' key, so its Sort must stay on the No column.
    ''' </summary>
    Private SignalDataView As DataView

    ''' <summary>
    ''' Acoustic calibration records, with the second index being channel minus 1. Per the messages
    ''' that read it, row 0 belongs to the generator (mouth) side and row 2 to the analyzer (ear)
    ''' side. Its CalValue uses the NaN sentinel.
    ''' </summary>
    Private _CalibrationDevice(,) As CalibrationData
    Private SetupDir As String
    Private SignalDir As String
    Private Version As String = "1.0"
    Private ProgramDir As String
    Private CloseImmediately As Boolean
    Private MonitorControl As Boolean
    Private HasB2 As Boolean
    Private OldClipboardProfile As String
    Private PreviousTabPage As TabPage
    Private SpecialSpeedFactor(2) As Byte
    Private MOSLimitFile As String
    Private DelayLimitFile As String
    Private AnalysisSetupFile As String = "Analysis.set"
    Private Abort As Boolean
    Private AcousticCal As AcousticCalFunctions

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToControlCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MinimizeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl

#Region "Load Setup"
    ''' <summary>
    ''' Loads the setup for one channel pair through the remote connection and returns True only
    ''' when the load finished with no UPV error. Missing calibration, an invalid or missing .cal
    ''' file, a missing setup file or a remote error all show a message and give False. Channels
    ''' must be 1 or 2, because every control and calibration array is indexed by channel minus 1.
    ''' StartMeasurement starts one measurement right after a successful load.
    ''' </summary>
    Private Function LoadSetup(ByVal GeneratorChannel As Byte, ByVal AnalyzerChannel As Byte, ByVal SignalFile As String, ByVal StartMeasurement As Boolean) As Boolean
        Dim ResampleEqCalFileName As String
        Dim LoadResult As Boolean = True
        Dim CalValueLina, CalValueGae, ConversionFactor, QueveResampleCompLevel As Double
        Dim StartSetuppage As Boolean = False
        Dim RefSignalName As String
        Dim ArtificialAcoustic(1) As RadioButton
        Dim EarAcoustic(1) As RadioButton
        Dim AcousticDataNumericUpDown(1) As NumericUpDown
        Dim SetupNumericUpDown(1) As NumericUpDown
        Dim SetupFileTextBox() As TextBox = {UplinkSetupTextBox, DownlinkSetupTextBox}
        Dim ErrorSegment As String = "Load Setup for " & GeneratorChannel.ToString & " --> " & AnalyzerChannel.ToString
        Dim TextBuffer As String
        Dim EarCalFactor_V_PA As String
        Dim EarCalFactor_inV_PA As Double

        ArtificialAcoustic(0) = Generator1AcousticRadioButton
        ArtificialAcoustic(1) = Generator2AcousticRadioButton
        EarAcoustic(0) = Analyzer1AcousticRadioButton
        EarAcoustic(1) = Analyzer2AcousticRadioButton
        AcousticDataNumericUpDown(0) = DelayNumericUpDown1
        AcousticDataNumericUpDown(1) = DelayNumericUpDown2

        SetupNumericUpDown(0) = dBFSUpDown1
        SetupNumericUpDown(1) = dBFSUpDown2

        ' The ear factor depends on the analyzer mode. In acoustic mode it is derived from the ear
        ' calibration in dB; for example, a CalValue of -118.98 gives 10^((-118.98+93.98+25)/20) =
        ' 10^0 = 1. Otherwise the mobile output value is used as it stands.
        If EarAcoustic(AnalyzerChannel - 1).Checked = True Then
            EarCalFactor_V_PA = WorkingDir & "\33_DIFF.npz"
            If _CalibrationDevice(2, AnalyzerChannel - 1).CalValue < NaN Then
                EarCalFactor_inV_PA = 10 ^ ((_CalibrationDevice(2, AnalyzerChannel - 1).CalValue + 93.98 + 25) / 20)
            Else
                MessageBox.Show("Ear calibration value " & AnalyzerChannel.ToString & " missing." & ControlChars.CrLf & _
                                "Perform artificial ear calibration" & ControlChars.CrLf & _
                                "or load ear calibration file!", _
                                ErrorSegment, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                LoadResult = False
            End If
        Else
            If MobileOutCalValue(AnalyzerChannel - 1) < NaN Then
                EarCalFactor_inV_PA = MobileOutCalValue(AnalyzerChannel - 1)
            Else
                MessageBox.Show("Decoder calibration value missing." & ControlChars.CrLf & _
                                " Perform decoder calibration or uplink in/out calibration first" & ControlChars.CrLf & _
                                "or load decoder calibration value!", _
                                ErrorSegment, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                LoadResult = False
            End If
            ' Outside acoustic mode no ear file name is passed on, only an empty string.
            EarCalFactor_V_PA = String.Empty
        End If

        ' The generator mode decides which .cal file is read and which formula gives the
        ' compensation level.
        If ArtificialAcoustic(GeneratorChannel - 1).Checked = True Then
            ' With no signal file, nothing is read, no reference signal is named and the level is
            ' fixed at -60.
            If SignalFile = String.Empty Then
                RefSignalName = String.Empty
                QueveResampleCompLevel = -60
            Else
                ' The signal file name must contain a dot. Without one, LastIndexOf returns -1 and
                ' Remove throws. The base name without its extension is then combined with the
                ' channel-specific _eq suffix.
                TextBuffer = SignalFile.Remove(SignalFile.LastIndexOf("."c))
                RefSignalName = TextBuffer & "_eq" & GeneratorChannel.ToString & ".wav"
                ResampleEqCalFileName = TextBuffer & "_eq" & GeneratorChannel.ToString & ".cal"
                ' When the .cal file is absent it is generated from the signal, and existence is
                ' checked again in case it still could not be produced.
                If Not File.Exists(ResampleEqCalFileName) Then ReferenceSignalEqualization(GeneratorChannel, SignalFile, True)
                If File.Exists(ResampleEqCalFileName) = True Then
                    ' File number 5 is a shared legacy file handle, so it is closed again before
                    ' the level is computed. The file must start with the marker line, followed by
                    ' lines read as CalValueLina, CalValueGae, a level and the conversion factor.
                    FileOpen(5, ResampleEqCalFileName, OpenMode.Input)
                    TextBuffer = LineInput(5)
                    If TextBuffer = "UPV_1GA62_SCL" Then
                        TextBuffer = LineInput(5)
                        CalValueLina = Val(TextBuffer)
                        TextBuffer = LineInput(5)
                        CalValueGae = Val(TextBuffer)
                        TextBuffer = LineInput(5)
                        QueveResampleCompLevel = Val(TextBuffer)
                        TextBuffer = LineInput(5)
                        ConversionFactor = Val(TextBuffer)
                    Else
                        ProgramMonitoring.MeasureBox.Hide()
                        ProgramMonitoring.ProcessErrorMessage(ErrorSegment, "Invalid content in file" & ControlChars.CrLf & "'" & ResampleEqCalFileName & "'", String.Empty, "Error")
                        LoadResult = False
                    End If
                    FileClose(5)
                    ' Example: with CalValueLina 10, ConversionFactor 1 and a dBFS setting of -20,
                    ' the level is -10 - 4.7 + 0 - 20 = -34.7.
                    QueveResampleCompLevel = -CalValueLina - 4.7 + 20 * Log10(ConversionFactor) + CDbl(SetupNumericUpDown(GeneratorChannel - 1).Value)
                Else
                    ProgramMonitoring.MeasureBox.Hide()
                    ProgramMonitoring.ProcessErrorMessage(ErrorSegment, "File '" & ResampleEqCalFileName & "' missing.", String.Empty, "Error")
                    LoadResult = False
                End If
            End If

            ' The order matters: clear the old error state, connect, load, then check UPVError, so
            ' that the check sees only errors raised by this load.
            If LoadResult = True Then
                UPVRemote.ResetUPVErrorInfo()
                UPVRemote.InitiateUpx("localhost")
                Calib.LoadSetupAcoustic(SetupFileTextBox(GeneratorChannel - 1).Text, RefSignalName, SignalFile, GeneratorChannel, AnalyzerChannel, _
                                        _CalibrationDevice(0, GeneratorChannel - 1), QueveResampleCompLevel, EarCalFactor_inV_PA, EarCalFactor_V_PA, _
                                        PlaySingleRadioButton1.Checked, CDbl(AcousticDataNumericUpDown(GeneratorChannel - 1).Value))
                ' The connection is closed on the error path too, before returning False.
                If UPVRemote.UPVError = True Then
                    UPVRemote.CloseUpx()
                    LoadSetup = False
                    Exit Function
                End If
                If KeepMonitorCheckBox.Checked Then SetUPVMonitor()
                If StartMeasurement = True Then Calib.StartSingleMeasurement()
                If MinimizeCheckBox.Checked = True Then WindowState = FormWindowState.Minimized
                If ToControlCheckBox.Checked = True Then TabControl1.SelectedIndex = 4
                UPVRemote.CloseUpx()
                ' This is the only True result in the acoustic branch. If LoadResult is False
                ' here, the function runs to its end and returns the default value, False.
                Return True
            End If
        Else
            ' An electrical generator needs the mobile input calibration before any file is read.
            If MobileInCalValue(GeneratorChannel - 1) < NaN Then
                If SignalFile = String.Empty Then
                    RefSignalName = String.Empty
                    QueveResampleCompLevel = -60
                Else
                    TextBuffer = SignalFile.Remove(SignalFile.LastIndexOf("."c))
                    ' The electrical path uses the signal's own .cal file, without the _eq suffix.
                    ' Measurements.CalibrateSignal is called to create it when it is absent.
                    ResampleEqCalFileName = TextBuffer & ".cal"
                    If Not File.Exists(ResampleEqCalFileName) Then Measurements.CalibrateSignal(SignalFile)
                    If File.Exists(ResampleEqCalFileName) = True Then
                        FileOpen(5, ResampleEqCalFileName, OpenMode.Input)
                        TextBuffer = LineInput(5)
                        If TextBuffer = "UPV_1GA62_SCL" Then
                            TextBuffer = LineInput(5)
                            CalValueLina = Val(TextBuffer)
                            TextBuffer = LineInput(5)
                            CalValueGae = Val(TextBuffer)
                        Else
                            ProgramMonitoring.MeasureBox.Hide()
                            ProgramMonitoring.ProcessErrorMessage(ErrorSegment, "Invalid content in file" & ControlChars.CrLf & "'" & ResampleEqCalFileName & "'", String.Empty, "Error")
                            LoadResult = False
                        End If
                        FileClose(5)
                        ' Only CalValueLina and the setup level are used here. For example,
                        ' CalValueLina 10 and a setting of -20 give -10 - 22.14 - 20 = -52.14.
                        QueveResampleCompLevel = -CalValueLina - 22.14 + CDbl(SetupNumericUpDown(GeneratorChannel - 1).Value)
                    Else
                        ProgramMonitoring.MeasureBox.Hide()
                        ProgramMonitoring.ProcessErrorMessage(ErrorSegment, "File '" & ResampleEqCalFileName & "' missing.", String.Empty, "Error")
                        LoadResult = False
                    End If
                End If
            Else
                MessageBox.Show("Mobile input calibration value missing." & ControlChars.CrLf & _
                                " Perform mobile input calibration or uplink in/out calibration first" & ControlChars.CrLf & _
                                "or load mobile input calibration value!", _
                                ErrorSegment, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                LoadResult = False
            End If

            If LoadResult = True Then
                ' The electrical path requires the setup file to exist before it connects.
                If File.Exists(SetupFileTextBox(GeneratorChannel - 1).Text) = True Then
                    UPVRemote.ResetUPVErrorInfo()
                    UPVRemote.InitiateUpx("localhost")
                    ' Unlike the acoustic call, this one passes the mobile input calibration value
                    ' directly instead of the mouth calibration record.
                    StartSetuppage = Calib.LoadSetup(GeneratorChannel, AnalyzerChannel, _
                                            MobileInCalValue(GeneratorChannel - 1), EarCalFactor_inV_PA, SetupFileTextBox(GeneratorChannel - 1).Text, _
                                            SignalFile, QueveResampleCompLevel, String.Empty, EarCalFactor_V_PA, False, _
                                            PlaySingleRadioButton1.Checked, CDbl(AcousticDataNumericUpDown(GeneratorChannel - 1).Value))
                    If UPVRemote.UPVError = True Then
                        UPVRemote.CloseUpx()
                        LoadSetup = False
                        Exit Function
                    End If
                    If KeepMonitorCheckBox.Checked Then SetUPVMonitor()
                    If StartMeasurement = True Then Calib.StartSingleMeasurement()
                    If MinimizeCheckBox.Checked = True Then WindowState = FormWindowState.Minimized
                    If ToControlCheckBox.Checked = True Then TabControl1.SelectedIndex = 4
                    UPVRemote.CloseUpx()
                    ' The connection is already closed at this point; True is set only after every
                    ' step above has succeeded.
                    LoadSetup = True
                Else
                    MessageBox.Show("Setup file" & ControlChars.CrLf & "'" & SetupFileTextBox(GeneratorChannel - 1).Text & "'" & ControlChars.CrLf & "does not exist." & ControlChars.CrLf & _
                            "Open existing setup file and re-try!", _
                            "Load Setup", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    LoadSetup = False
                End If
            Else
                LoadSetup = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Validates the calibration for both ends before the file dialog opens. Every missing value
    ''' gets its own message, so the user sees all of them at once. After a file is chosen, it runs
    ''' LoadSetup, which does its own error reporting; its result is not used here.
    ''' </summary>
    Private Sub BrowseSetup(ByVal GeneratorChannel As Byte, ByVal AnalyzerChannel As Byte, ByVal SignalFile As String, ByVal StartMeasurement As Boolean)
        Dim SetupLoadResult As Boolean = True
        Dim ArtificialAcoustic(1) As RadioButton
        Dim EarAcoustic(1) As RadioButton
        Dim ErrorSegment As String = "Load Setup for " & GeneratorChannel.ToString & " --> " & AnalyzerChannel.ToString
        Dim SetupFileTextBox(1) As TextBox

        ArtificialAcoustic(0) = Generator1AcousticRadioButton
        ArtificialAcoustic(1) = Generator2AcousticRadioButton
        EarAcoustic(0) = Analyzer1AcousticRadioButton
        EarAcoustic(1) = Analyzer2AcousticRadioButton
        SetupFileTextBox(0) = UplinkSetupTextBox
        SetupFileTextBox(1) = DownlinkSetupTextBox

        If ArtificialAcoustic(GeneratorChannel - 1).Checked = True Then
            If Not (_CalibrationDevice(0, GeneratorChannel - 1).CalValue < NaN) Then
                MessageBox.Show("Artificial mouth " & GeneratorChannel.ToString & " calibration missing." & ControlChars.CrLf & _
                                "Calibrate artificial mouth first" & ControlChars.CrLf & _
                                "or load mouth calibration file!", _
                                ErrorSegment, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                SetupLoadResult = False
            End If
        Else
            If Not (MobileInCalValue(GeneratorChannel - 1) < NaN) Then
                MessageBox.Show("Mobile input " & GeneratorChannel.ToString & " calibration value missing." & ControlChars.CrLf & _
                                "Enter mobile input calibration value first" & ControlChars.CrLf & _
                                "or load mobile input calibration file!", _
                                ErrorSegment, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                SetupLoadResult = False
            End If
        End If

        ' The analyzer side is checked even when the generator side has already failed, so that
        ' all problems are reported.
        If EarAcoustic(AnalyzerChannel - 1).Checked = True Then
            If Not (_CalibrationDevice(2, AnalyzerChannel - 1).CalValue < NaN) Then
                MessageBox.Show("Calibration of artificial ear " & AnalyzerChannel.ToString & " missing." & ControlChars.CrLf & _
                                " Perform artificial ear " & AnalyzerChannel.ToString & " calibration first" & ControlChars.CrLf & _
                                "or load artificial ear " & AnalyzerChannel.ToString & " calibration file!", _
                                ErrorSegment, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                SetupLoadResult = False
            End If
        Else
            If Not (MobileOutCalValue(AnalyzerChannel - 1) < NaN) Then
                MessageBox.Show("Mobile output calibration value " & AnalyzerChannel.ToString & " missing." & ControlChars.CrLf & _
                                " Enter mobile output calibration value" & ControlChars.CrLf & _
                                "or load decoder calibration file!", _
                                ErrorSegment, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                SetupLoadResult = False
            End If
        End If

        If SetupLoadResult = True Then
            With OpenFileDialog1
                ' And evaluates both operands; for an empty name File.Exists is False, so the
                ' dialog then opens in SetupDir with no file preselected.
                If SetupFileTextBox(GeneratorChannel - 1).Text <> String.Empty And File.Exists(SetupFileTextBox(GeneratorChannel - 1).Text) Then
                    .FileName = SetupFileTextBox(GeneratorChannel - 1).Text
                Else
                    .FileName = String.Empty
                    .InitialDirectory = SetupDir
                End If
                .Filter = "UPV Setup Files (*.set)|*.set"
                If .ShowDialog = DialogResult.OK Then
                    ' The chosen path is written to the text box first, because LoadSetup reads
                    ' the setup file name from that box.
                    SetupFileTextBox(GeneratorChannel - 1).Text = .FileName
                    ' Lets pending window messages run, such as the repaint after the dialog
                    ' closes, before the remote load begins.
                    Application.DoEvents()
                    LoadSetup(GeneratorChannel, AnalyzerChannel, SignalFile, StartMeasurement)
                End If
            End With
        End If
    End Sub
#End Region

#Region "Load Delay Setup"
    ''' <summary>
    ''' Loads the fixed delay setup for one channel pair, using the reference signal chosen in
    ''' DelaySignalComboBox. Once both calibrations are present, it derives the generator factor,
    ''' the ear factor and the signal compensation level. It then passes them to
    ''' DelayMeasurement.LoadSetup and sends the trigger list that belongs to the chosen signal. It
    ''' returns False on any missing input or on a remote error.
    ''' </summary>
    Private Function LoadDelaySetup(ByVal GeneratorChannel As Byte, ByVal AnalyzerChannel As Byte) As Boolean
        Dim ResampleEqCalFileName As String
        Dim LoadResult As Boolean = True
        Dim CalValueLina, CalValueGae, ConversionFactor As Double
        Dim RefSignalName As String
        Dim SignalCompLevel As Double
        Dim ArtificialAcoustic(1) As RadioButton
        Dim EarAcoustic(1) As RadioButton
        Dim ErrorSegment As String
        Dim TextBuffer As String
        Dim EarCalFactor_V_PA As String = String.Empty
        Dim EarCalFactor_inV_PA As Double
        Dim ResampleEqWavFileName, QueveMobileLevel As Double
        Dim QueveRefWavFileName As String
        Dim StimulationTriggerList As String

        ArtificialAcoustic(0) = Generator1AcousticRadioButton
        ArtificialAcoustic(1) = Generator2AcousticRadioButton
        EarAcoustic(0) = Analyzer1AcousticRadioButton
        EarAcoustic(1) = Analyzer2AcousticRadioButton

        ErrorSegment = "Load Delay Setup for " & GeneratorChannel.ToString & " --> " & AnalyzerChannel.ToString

        ' With no selection the function stops at once. Each known index selects a base file name
        ' and the trigger list sent after the load.
        Select Case DelaySignalComboBox.SelectedIndex
            Case -1
                MessageBox.Show("Select delay test signal first!", _
                                "Load Setup for Uplink Delay", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                LoadDelaySetup = False
                Exit Function
            Case 0
                ' The base names carry no extension; the .wav, .cal and _eq suffixes are added
                ' further down.
                QueveRefWavFileName = WorkingDir & "\CSS_32k_48kHz"
                StimulationTriggerList = "1.35 S"
            Case 1
                QueveRefWavFileName = WorkingDir & "\CSS_64k_48kHz"
                StimulationTriggerList = "2.6 S"
            Case 2
                QueveRefWavFileName = WorkingDir & "\ef1_2nd_SWB"
                StimulationTriggerList = "3.1 S"
        End Select

        If ArtificialAcoustic(GeneratorChannel - 1).Checked = True Then
            If _CalibrationDevice(0, GeneratorChannel - 1).CalValue < NaN Then
                ' Despite its name, this Double holds the generator factor. For example, a mouth
                ' CalValue of -94 gives 10^((-94+94)/20) = 1.
                ResampleEqWavFileName = 10 ^ ((_CalibrationDevice(0, GeneratorChannel - 1).CalValue + 94) / 20)
                RefSignalName = QueveRefWavFileName & "_eq" & GeneratorChannel.ToString & ".wav"
                ResampleEqCalFileName = QueveRefWavFileName & "_eq" & GeneratorChannel.ToString & ".cal"
                ' Equalization is given the full .wav name, and the .cal file is checked again
                ' afterwards in case it was not created.
                If Not File.Exists(ResampleEqCalFileName) Then ReferenceSignalEqualization(GeneratorChannel, QueveRefWavFileName & ".wav", False)
                If File.Exists(ResampleEqCalFileName) = True Then
                    FileOpen(5, ResampleEqCalFileName, OpenMode.Input)
                    TextBuffer = LineInput(5)
                    If TextBuffer = "UPV_1GA62_SCL" Then
                        TextBuffer = LineInput(5)
                        CalValueLina = Val(TextBuffer)
                        TextBuffer = LineInput(5)
                        CalValueGae = Val(TextBuffer)
                        TextBuffer = LineInput(5)
                        QueveMobileLevel = Val(TextBuffer)
                        TextBuffer = LineInput(5)
                        ConversionFactor = Val(TextBuffer)
                    Else
                        ProgramMonitoring.MeasureBox.Hide()
                        ProgramMonitoring.ProcessErrorMessage(ErrorSegment, "Invalid content in file" & ControlChars.CrLf & "'" & ResampleEqCalFileName & "'", String.Empty, "Error")
                        LoadResult = False
                    End If
                    FileClose(5)
                    ' Same formula as the acoustic branch of LoadSetup, but with the level taken
                    ' from DelaydBFSUpDown.
                    SignalCompLevel = -CalValueLina - 4.7 + 20 * Log10(ConversionFactor) + CDbl(DelaydBFSUpDown.Value)
                Else
                    ProgramMonitoring.MeasureBox.Hide()
                    ProgramMonitoring.ProcessErrorMessage(ErrorSegment, "File '" & ResampleEqCalFileName & "' missing.", String.Empty, "Error")
                    LoadResult = False
                End If
            Else
                MessageBox.Show("Mouth calibration value " & GeneratorChannel.ToString & " missing." & ControlChars.CrLf & _
                                "Perform artificial mouth calibration" & ControlChars.CrLf & _
                                "or load mouth calibration file!", _
                                ErrorSegment, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                LoadResult = False
            End If
        Else
            If MobileInCalValue(GeneratorChannel - 1) < NaN Then
                ' In electrical mode the mobile input value is passed on unchanged as the
                ' generator factor.
                ResampleEqWavFileName = MobileInCalValue(GeneratorChannel - 1)
                RefSignalName = QueveRefWavFileName & ".wav"
                ResampleEqCalFileName = QueveRefWavFileName & ".cal"
                ' CalibrateSignal is expected to write the .cal file next to the .wav; its
                ' existence is tested again right after.
                If Not File.Exists(ResampleEqCalFileName) Then Measurements.CalibrateSignal(RefSignalName)
                If File.Exists(ResampleEqCalFileName) = True Then
                    FileOpen(5, ResampleEqCalFileName, OpenMode.Input)
                    TextBuffer = LineInput(5)
                    If TextBuffer = "UPV_1GA62_SCL" Then
                        TextBuffer = LineInput(5)
                        CalValueLina = Val(TextBuffer)
                        TextBuffer = LineInput(5)
                        CalValueGae = Val(TextBuffer)
                    Else
                        ProgramMonitoring.MeasureBox.Hide()
                        ProgramMonitoring.ProcessErrorMessage(ErrorSegment, "Invalid content in file" & ControlChars.CrLf & "'" & ResampleEqCalFileName & "'", String.Empty, "Error")
                        LoadResult = False
                    End If
                    FileClose(5)
                    ' Same formula as the electrical branch of LoadSetup, with the delay level
                    ' control.
                    SignalCompLevel = -CalValueLina - 22.14 + CDbl(DelaydBFSUpDown.Value)
                Else
                    ProgramMonitoring.MeasureBox.Hide()
                    ProgramMonitoring.ProcessErrorMessage(ErrorSegment, "File '" & ResampleEqCalFileName & "' missing.", String.Empty, "Error")
                    LoadResult = False
                End If
            Else
                MessageBox.Show("Mobile input calibration value " & GeneratorChannel.ToString & " missing." & ControlChars.CrLf & _
                                " Enter mobile input calibration value" & ControlChars.CrLf & _
                                "or load mobile input calibration file!", _
                                ErrorSegment, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                LoadResult = False
            End If
        End If

        ' This block only validates the analyzer-side calibration; the ear factor itself is
        ' derived in the next block.
        If EarAcoustic(AnalyzerChannel - 1).Checked = True Then
            If Not (_CalibrationDevice(2, AnalyzerChannel - 1).CalValue < NaN) Then
                MessageBox.Show("Ear calibration value " & AnalyzerChannel.ToString & " missing." & ControlChars.CrLf & _
                                "Perform artificial ear calibration" & ControlChars.CrLf & _
                                "or load ear calibration file!", _
                                ErrorSegment, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                LoadResult = False
            End If
        Else
            If Not (MobileOutCalValue(AnalyzerChannel - 1) < NaN) Then
                MessageBox.Show("Mobile output calibration value " & AnalyzerChannel.ToString & " missing." & ControlChars.CrLf & _
                                " Enter mobile output calibration value" & ControlChars.CrLf & _
                                "or load decoder calibration file!", _
                                ErrorSegment, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                LoadResult = False
            End If
        End If

        ' Derives the ear factor with the same formula and source values as LoadSetup.
        If EarAcoustic(AnalyzerChannel - 1).Checked = True Then
            If _CalibrationDevice(2, AnalyzerChannel - 1).CalValue < NaN Then
                EarCalFactor_inV_PA = 10 ^ ((_CalibrationDevice(2, AnalyzerChannel - 1).CalValue + 93.98 + 25) / 20)
            Else
                MessageBox.Show("Ear calibration value " & AnalyzerChannel.ToString & " missing." & ControlChars.CrLf & _
                                "Perform artificial ear calibration" & ControlChars.CrLf & _
                                "or load ear calibration file!", _
                                ErrorSegment, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                LoadResult = False
            End If
        Else
            If MobileOutCalValue(AnalyzerChannel - 1) < NaN Then
                EarCalFactor_inV_PA = MobileOutCalValue(AnalyzerChannel - 1)
            Else
                MessageBox.Show("Mobile output calibration value " & AnalyzerChannel.ToString & " missing." & ControlChars.CrLf & _
                                " Enter mobile output calibration value" & ControlChars.CrLf & _
                                "or load decoder calibration file!", _
                                ErrorSegment, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                LoadResult = False
            End If
            EarCalFactor_V_PA = String.Empty
        End If

        If LoadResult = True Then
            ' The delay setup is always the fixed Delay.set in WorkingDir, never a file the user
            ' has chosen.
            If File.Exists(WorkingDir & "\Delay.set") Then
                LoadDelaySetup = DelayMeasurement.LoadSetup(GeneratorChannel, AnalyzerChannel, ResampleEqWavFileName, EarCalFactor_inV_PA, _
                                                            WorkingDir & "\Delay.set", _
                                                            RefSignalName, SignalCompLevel)
                ' No connection is opened or closed in this function; only the error flag is read.
                If UPVRemote.UPVError = True Then
                    LoadDelaySetup = False
                    Exit Function
                End If
                If KeepMonitorCheckBox.Checked Then SetUPVMonitor()
                ' Sent only after a load with no remote error, so it always goes to the delay
                ' setup that has just been loaded.
                UPVCommand("SENS7:TRIG:TRCL " & StimulationTriggerList)
            Else
                MessageBox.Show("Setup file" & ControlChars.CrLf & "'" & WorkingDir & "\Delay.set'" & ControlChars.CrLf & "does not exist." & ControlChars.CrLf & _
                        "Open existing setup file and re-try!", _
                        "Load Setup", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                LoadDelaySetup = False
            End If
        Else
            LoadDelaySetup = False
        End If
    End Function
#End Region

#Region "Show Instructions"
    ''' <summary>
    ''' Shows a whole text file in a message box, with lines joined by CrLf. Any exception is
    ''' swallowed. An empty file therefore shows nothing, because the first LineInput reads past the
    ''' end.
    ''' </summary>
    Private Sub ShowInstructions(ByVal CaptionText As String, ByVal TextFileName As String)
        Dim InstructionsText As String
        Try
            If File.Exists(TextFileName) Then
                FileOpen(4, TextFileName, OpenMode.Input)
                InstructionsText = LineInput(4)
                ' The first line is read before the loop, so the joined text has no leading line
                ' break.
                Do While EOF(4) <> True
                    InstructionsText &= ControlChars.CrLf & LineInput(4)
                Loop
                FileClose(4)
            Else
                MessageBox.Show("Instructions not found.", CaptionText, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            MessageBox.Show(InstructionsText, CaptionText, MessageBoxButtons.OK)
        Catch ex As Exception
            'do nothing
        End Try
    End Sub
#End Region

#Region "Signal Setup Functions"
    ''' <summary>
    ''' Builds a new row for the dialog to fill, but adds it to the table only when the user
    ''' confirms. Cancel discards the row and leaves SignalDir unchanged.
    ''' </summary>
    Private Sub AddSignal()
        Dim AddSignalDialog As New Signal
        With AddSignalDialog
            .SignalDataRow = SignalList.NewRow()
            ' New signals are numbered Count + 1, which keeps No consecutive because they are
            ' appended at the end.
            .ItemNo = SignalList.Rows.Count + 1
            .SignalFolder = SignalDir
            ' The default level comes from the first channel's dBFS setting.
            .Level = CDbl(dBFSUpDown1.Value)
            .PeakToFS = False
            If .ShowDialog() = DialogResult.OK Then
                SignalList.Rows.Add(.SignalDataRow)
                SignalDir = .SignalFolder
            End If
        End With
        ' Runs after either result, so the button states always match the current row count.
        EnableSignalButtons()
    End Sub

    ''' <summary>
    ''' Row is a position in SignalDataView and must be in range. The dialog edits that row in
    ''' place, so nothing is added.
    ''' </summary>
    Private Sub EditSignal(ByVal Row As Integer)
        If XMLData.Tables("Signal").Rows.Count > 0 Then
            Dim EditSignalDialog As New Signal
            With EditSignalDialog
                .SignalDataRow = SignalDataView(Row).Row
                .SignalFolder = SignalDir
                ' The item number shown is the row's No value, which matches the position plus 1
                ' as long as numbering has no gaps.
                .ItemNo = CInt(SignalDataView(Row)("No"))
                If .ShowDialog = DialogResult.OK Then
                    SignalDir = .SignalFolder
                End If
            End With
        Else
            MessageBox.Show("Signal list is empty.", "Edit Signal", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, removes the row at view position Row, then renumbers the rest. Each
    ''' row gets a No that is no larger than its old one and keeps the same order, so the sorted
    ''' view does not reorder while the loop runs. Example: with No values 1, 3, 4 left after
    ''' deleting 2, the loop writes 1, 2, 3.
    ''' </summary>
    Private Sub DeleteSignal(ByVal Row As Integer)
        EndSignalEdit()
        If XMLData.Tables("Signal").Rows.Count > 0 Then
            ' The form's own title is used as the message box caption.
            If MessageBox.Show("Would you like to remove" & ControlChars.CrLf & "'" & SignalDataView(Row)("Name") & "'?", Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
                SignalList.Rows.Remove(SignalDataView(Row).Row)
                ' After a removal, No is rewritten from the view position so it stays 1 to Count
                ' without gaps. MoveUp and MoveDown rely on these consecutive numbers.
                For Index As Integer = 0 To SignalList.Rows.Count - 1
                    SignalDataView(Index)("No") = Index + 1
                Next
                EnableSignalButtons()
            End If
        Else
            MessageBox.Show("Signal list is empty.", "Delete Signal", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Before rows are removed, moves the signal grid's cursor to the first cell: its unfinished
    ''' edit, such as a Sel. box just ticked, is committed while its row is there, and the cursor
    ''' is left on no removed row, where the grid would commit into a row that is gone.
    ''' </summary>
    Private Sub EndSignalEdit()
        SignalDataGrid.CurrentCell = New DataGridCell(0, 0)
    End Sub

    ''' <summary>
    ''' Row is a No value, not a view position. The row numbered Row swaps numbers with the row
    ''' numbered Row - 1; for example, Row 3 becomes 2 and the old 2 becomes 3. For Row 1 no row
    ''' numbered 0 exists, so nothing changes.
    ''' </summary>
    Private Sub MoveUp(ByVal Row As Integer)
        ' FindRows searches the current sort key, so the view must be sorted on No for this lookup
        ' to work.
        Dim Current() As DataRowView = SignalDataView.FindRows(Row)
        Dim Previous() As DataRowView = SignalDataView.FindRows(Row - 1)
        If Current.Length > 0 And Previous.Length > 0 Then
            Current(0)("No") = (Row - 1)
            Previous(0)("No") = Row
            ' Setting the sort again rebuilds the view's order after both keys have changed, so
            ' the two rows trade places in the grid.
            SignalDataView.Sort = "No ASC"
        End If
    End Sub

    ''' <summary>
    ''' Mirror of MoveUp: the row numbered Row swaps numbers with the row numbered Row + 1. For the
    ''' last row no row numbered Row + 1 exists, so nothing changes.
    ''' </summary>
    Private Sub MoveDown(ByVal Row As Integer)
        Dim Current() As DataRowView = SignalDataView.FindRows(Row)
        Dim Following() As DataRowView = SignalDataView.FindRows(Row + 1)
        ' And evaluates both lookups; only when both rows are found are the numbers swapped.
        If Current.Length > 0 And Following.Length > 0 Then
            Current(0)("No") = Row + 1
            Following(0)("No") = Row
            SignalDataView.Sort = "No ASC"
        End If
    End Sub
#End Region

End Class
