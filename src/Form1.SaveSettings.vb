' Saves the form's settings to two files in the working directory, and reads binary calibration
' files into the shared _CalibrationDevice table. SaveSettings writes setup.set as plain text, one
' value per line in a fixed order after a marker line. Because that order is the file's only
' structure, any code that reads setup.set back must take the lines in exactly the same sequence.
' SaveSettings then writes XMLData to data.xml. ReadCalibration checks a nine-character header,
' then fills the table entry chosen by Kind and Channel. The two methods use VB file numbers 2 and
' 51, so neither number may already be open through FileOpen when these methods run.
Imports System.IO
Imports System.Threading.Thread

Imports RohdeSchwarz.UPx.UPAFCTRLLib
Imports RohdeSchwarz.UPx.UPAMODLib
Imports RohdeSchwarz.UPx.UPVSETLib
Imports RohdeSchwarz.UPx.SESSIONMNGRLib

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Storing data"
    ''' <summary>
    ''' The result is positional: each control or field adds exactly one line. Check boxes and radio
    ''' buttons become "1" or "0", numeric controls are written as text, and missing calibration
    ''' values become empty lines. Adding, removing or reordering a PrintLine shifts every later
    ''' value for the reader, so new entries belong at the end.
    ''' </summary>
    Private Sub SaveSettings()
        Dim SetupFile As String = WorkingDir & "\setup.set"
        Dim DataFile As String = WorkingDir & "\data.xml"

        ' Each array pairs two controls so the loops below can write index 0 and then index 1. For
        ' example, the mobile-in loop writes MobileInCalFileTextBox1 and then
        ' EncoderCalFileTextBox1 on two consecutive lines.
        Dim MobileInCalFileTextBox() As TextBox = {MobileInCalFileTextBox1, EncoderCalFileTextBox1}
        Dim MobileInCalValueTextBox() As TextBox = {MobileInCalValueTextBox1, EncoderCalValueTextBox1}
        Dim MobileOutCalFileTextBox() As TextBox = {MobileOutCalFileTextBox1, DecoderCalFileTextBox1}
        Dim MobileOutCalValueTextBox() As TextBox = {MobileOutCalValueTextBox1, DecoderCalValueTextBox1}
        Dim GeneratorAcousticRadioButton() As RadioButton = {Generator1AcousticRadioButton, Generator2AcousticRadioButton}
        Dim AnalyzerAcousticRadioButton() As RadioButton = {Analyzer1AcousticRadioButton, Analyzer2AcousticRadioButton}

        Try
            ' Any existing setup.set is deleted first so the file is rebuilt from scratch on every
            ' save.
            If File.Exists(WorkingDir & "\setup.set") = True Then
                IO.File.Delete(WorkingDir & "\setup.set")
            End If
            FileOpen(2, SetupFile, OpenMode.Output)
            ' The marker line comes first and identifies the file before any setting values.
            PrintLine(2, "UPV_NTEST_SETUP")

            For n As Integer = 0 To 1
                If GeneratorAcousticRadioButton(n).Checked = True Then
                    PrintLine(2, "1")
                Else
                    PrintLine(2, "0")
                End If
            Next

            For n As Integer = 0 To 1
                If AnalyzerAcousticRadioButton(n).Checked = True Then
                    PrintLine(2, "1")
                Else
                    PrintLine(2, "0")
                End If
            Next

            For n As Integer = 0 To 1
                PrintLine(2, MobileInCalFileTextBox(n).Text)
            Next

            For n As Integer = 0 To 1
                ' The value is written only when it compares below NaN. In every other case an
                ' empty line is written, so the file keeps the same number of lines either way.
                If MobileInCalValue(n) < NaN Then
                    PrintLine(2, MobileInCalValue(n).ToString)
                Else
                    PrintLine(2, "")
                End If
            Next

            For n As Integer = 0 To 1
                PrintLine(2, MobileOutCalFileTextBox(n).Text)
            Next

            For n As Integer = 0 To 1
                If MobileOutCalValue(n) < NaN Then
                    PrintLine(2, MobileOutCalValue(n).ToString)
                Else
                    PrintLine(2, "")
                End If
            Next

            PrintLine(2, UplinkSetupTextBox.Text)
            PrintLine(2, DownlinkSetupTextBox.Text)
            PrintLine(2, WavFileTextBox1.Text)
            PrintLine(2, dBFSUpDown1.Value.ToString)

            If MinimizeCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If StartCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            ' A constant "1" fills this position on every save, which keeps all later lines at
            ' their usual offsets.
            PrintLine(2, "1")

            PrintLine(2, TabControl1.SelectedIndex.ToString)

            PrintLine(2, RepetitionNumericUpDown.Value.ToString)

            PrintLine(2, IgnoreHighestNumericUpDown.Value.ToString)
            PrintLine(2, IgnoreLowestNumericUpDown.Value.ToString)

            If NormalizeEachRadioButton.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If LengthWeightRadioButton.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If StoreCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            PrintLine(2, DegradedFolderTextBox.Text)

            If ToControlCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If AutoGainRadioButton.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If IncludeDetailsCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If IncludeCommentCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            ' CommentText and OperatorName are written directly, whatever their content. A value
            ' that contains a line break would add extra lines and shift every setting after it.
            PrintLine(2, CommentText)

            If IncludeOperatorCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            PrintLine(2, OperatorName)

            If IncludeDUTCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If
            ' The four test-object fields always take four lines, in this order, whether or not
            ' IncludeDUTCheckBox is checked.
            PrintLine(2, TestObject.Name)
            PrintLine(2, TestObject.Type)
            PrintLine(2, TestObject.Manufacturer)
            PrintLine(2, TestObject.Serial)

            If PreviewCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If UplinkCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If DownlinkCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            PrintLine(2, SetupDir)
            PrintLine(2, SignalDir)
            PrintLine(2, CalibDir)
            PrintLine(2, ExportDir)
            PrintLine(2, NetLevelNumericUpDown1.Value.ToString)

            ' The track bar value is an integer, and PrintLine writes it in its ordinary text
            ' form.
            PrintLine(2, VolumeTrackBar.Value)

            ' This pair is encoded as "1" and "2" rather than "1" and "0". A reader that expects
            ' 0/1 here would misread the unchecked case.
            If GeneratorRadioButton.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "2")
            End If

            If SpeakerCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If HeadphonesCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If AnlgAuxOutCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            PrintLine(2, DelaySignalComboBox.SelectedIndex.ToString)

            PrintLine(2, DelaydBFSUpDown.Value.ToString)

            ' SpecialSpeedFactor(0) and (1) are stored here, but (2) is stored much later in the
            ' file. A reader must take each one from its own position.
            PrintLine(2, SpecialSpeedFactor(0).ToString)
            PrintLine(2, SpecialSpeedFactor(1).ToString)

            PrintLine(2, DelayRepetitionUpDown.Value.ToString)
            PrintLine(2, DelayIgnoreHighestUpDown.Value.ToString)
            PrintLine(2, DelayIgnoreLowestUpDown.Value.ToString)

            If StoreCurvesCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            PrintLine(2, CurvesFolderTextBox.Text)

            If DelayUplinkCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If DelayDownlinkCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If DelayDetailsCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If DelayCommentCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If DelayOperatorCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If DelayDUTCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If DelayPreviewCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If MinLevelCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If
            PrintLine(2, MinLevelUpDown.Value.ToString)

            If PlaySingleRadioButton1.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If ShowCurvesCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            PrintLine(2, LengthUpDown.Value.ToString)
            PrintLine(2, MinSNUpDown.Value.ToString)
            PrintLine(2, RetriesUpDown.Value.ToString)
            PrintLine(2, MOSLimitFile)
            PrintLine(2, DelayLimitFile)

            PrintLine(2, SpecialSpeedFactor(2).ToString)

            ' Each calibration device takes two lines: the file name from its text box, then the
            ' CalValue of the matching table entry. The first index of the table is the kind and
            ' the second is the channel, so Mouth1 pairs with (0, 0) and Mic2 pairs with (1, 1).
            PrintLine(2, Mouth1CalFileTextBox.Text)
            If _CalibrationDevice(0, 0).CalValue < NaN Then
                PrintLine(2, _CalibrationDevice(0, 0).CalValue.ToString)
            Else
                PrintLine(2, "")
            End If

            PrintLine(2, Mouth2CalFileTextBox.Text)
            If _CalibrationDevice(0, 1).CalValue < NaN Then
                PrintLine(2, _CalibrationDevice(0, 1).CalValue.ToString)
            Else
                PrintLine(2, "")
            End If

            PrintLine(2, Mic1CalFileTextBox.Text)
            If _CalibrationDevice(1, 0).CalValue < NaN Then
                PrintLine(2, _CalibrationDevice(1, 0).CalValue.ToString)
            Else
                PrintLine(2, "")
            End If

            PrintLine(2, Mic2CalFileTextBox.Text)
            If _CalibrationDevice(1, 1).CalValue < NaN Then
                PrintLine(2, _CalibrationDevice(1, 1).CalValue.ToString)
            Else
                PrintLine(2, "")
            End If

            PrintLine(2, Ear1CalFileTextBox.Text)
            If _CalibrationDevice(2, 0).CalValue < NaN Then
                PrintLine(2, _CalibrationDevice(2, 0).CalValue.ToString)
            Else
                PrintLine(2, "")
            End If

            PrintLine(2, Ear2CalFileTextBox.Text)
            If _CalibrationDevice(2, 1).CalValue < NaN Then
                PrintLine(2, _CalibrationDevice(2, 1).CalValue.ToString)
            Else
                PrintLine(2, "")
            End If

            ' The encoding is inverted here: a checked button writes "0" and an unchecked one
            ' writes "1". The same holds for Frequency1kHzRadioButton and both RefMic buttons.
            If Level1PaRadioButton.Checked = True Then
                PrintLine(2, "0")
            Else
                PrintLine(2, "1")
            End If

            If Frequency1kHzRadioButton.Checked = True Then
                PrintLine(2, "0")
            Else
                PrintLine(2, "1")
            End If

            If SelectiveCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            PrintLine(2, LowerFreqUpDown.Value.ToString)
            PrintLine(2, UpperFreqUpDown.Value.ToString)
            PrintLine(2, PointCountUpDown.Value.ToString)

            If MouthSelectiveCheckBox.Checked = True Then
                PrintLine(2, "1")
            Else
                PrintLine(2, "0")
            End If

            If RefMic1RadioButton.Checked = True Then
                PrintLine(2, "0")
            Else
                PrintLine(2, "1")
            End If

            If RefMic2RadioButton.Checked = True Then
                PrintLine(2, "0")
            Else
                PrintLine(2, "1")
            End If

            PrintLine(2, DelayNumericUpDown1.Value.ToString)
            PrintLine(2, DelayNumericUpDown2.Value.ToString)

            ' setup.set is closed before the XML is written. If the XML step fails, the new
            ' setup.set is already complete on disk.
            FileClose(2)

            ' The old data.xml is removed before writing. If the delete succeeds but WriteXml then
            ' fails, no data.xml is left.
            If File.Exists(DataFile) = True Then
                IO.File.Delete(DataFile)
            End If


            XMLData.WriteXml(DataFile)

        Catch ex As Exception
            ' FileClose with no argument closes every file opened through FileOpen. The error is
            ' shown to the user, and if writing failed before this point, data.xml is left as it was.
            FileClose()
            MsgBox("Settings could not be saved: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

#End Region

#Region "Reading Data"

    ''' <summary>
    ''' Reads one binary calibration file into _CalibrationDevice(Kind, Channel - 1), so Channel
    ''' counts from 1. For example, Kind 2 with Channel 1 fills entry (2, 0). A file whose header
    ''' does not match is closed without changing the table and without any message.
    ''' </summary>
    Private Sub ReadCalibration(ByVal PathName As String, ByVal Kind As Byte, ByVal Channel As Byte)

        ' In Binary mode, FileGet into a string reads as many characters as the string currently
        ' holds. Filling the string with nine spaces therefore makes the next read take exactly
        ' the nine header characters.
        Dim CalFileHeadline As String = New String(" "c, 9)
        Dim CalDate(1) As Date

        Try
            ' The file is opened read-only in Binary mode, so each FileGet below reads a value of
            ' its target's type at the current position.
            FileOpen(51, PathName, OpenMode.Binary, OpenAccess.Read)
            FileGet(51, CalFileHeadline)

            If CalFileHeadline = "RS_UPV_CL" Then

                Dim KindValue As Byte
                Dim K As Integer
                Dim C As Integer

                ' After the header, the fields come in this order: the usage byte, then CalValue.
                ' When usage is 1, they are followed by the target level, the lower and upper
                ' calibration frequencies, and the equalization file name. The reads must follow
                ' this order exactly.
                FileGet(51, KindValue)
                K = CInt(Kind)
                ' A Channel of 0 produces index -1. Indexing with -1 raises an exception, which
                ' the handler below shows to the user.
                C = Channel - 1
                _CalibrationDevice(K, C).Usage = KindValue
                FileGet(51, _CalibrationDevice(K, C).CalValue)
                ' Only usage 1 carries the extra fields. For any other usage, just the
                ' equalization name is cleared, and TargetLevel and the frequency limits keep
                ' whatever values the entry held before.
                If _CalibrationDevice(K, C).Usage = 1 Then
                    FileGet(51, _CalibrationDevice(K, C).TargetLevel)
                    FileGet(51, _CalibrationDevice(K, C).CalLowerFrequency)
                    FileGet(51, _CalibrationDevice(K, C).CalUpperFrequency)
                    _CalibrationDevice(K, C).EqualizationFileName = StringGet(51)
                Else
                    _CalibrationDevice(K, C).EqualizationFileName = String.Empty
                End If
            End If

            ' File number 51 is released on the normal path here, and on the error path in the
            ' handler.
            FileClose(51)

        Catch ex As Exception
            ' Any read error is shown to the user here. The caller gets no sign that the file was
            ' not loaded.
            FileClose(51)
            MsgBox("Calibration file could not be read: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

#End Region

End Class
