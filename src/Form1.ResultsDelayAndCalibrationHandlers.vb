' Event handlers that connect the delay and MOS result menus and buttons to their worker routines,
' edit the operator name and device-under-test data, and run or load the microphone, artificial
' ear and mouth calibrations. Calibration is staged. A successful microphone measurement or file
' load enables the mouth calibration buttons. A mouth 1 or mouth 2 calibration enables the uplink
' or downlink reference equalization buttons, which call ReferenceSignalEqualization with 1 or 2.
' The signals come from the signal list, a file dialog, the working directory or three fixed
' timing files. The handlers share OpenFileDialog1, the CalibDir and SignalDir folders, TestObject
' and the _CalibrationDevice table filled by ReadCalibration. The Enable routines at the end
' switch result and signal buttons on or off according to whether the matching XMLData table has
' rows.
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Text
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Groups one calibration record: a usage code, the calibration value, a target level, a lower
    ''' and upper frequency limit, and the name of an equalization file.
    ''' </summary>
    Public Structure CalibrationData
        Dim Usage As Byte
        Dim CalValue As Double
        Dim TargetLevel As Double
        Dim CalLowerFrequency As Double
        Dim CalUpperFrequency As Double
        Dim EqualizationFileName As String
    End Structure
    ''' <summary>
    ''' Describes the device under test; TestObject holds the single instance, which
    ''' DelayDUTEditButton_Click copies into the DUT dialog and back.
    ''' </summary>
    Public Structure ObjectDescription
        Dim Name As String
        Dim Type As String
        Dim Manufacturer As String
        Dim Serial As String
    End Structure
    ''' <summary>
    ''' Because this is a structure held directly in a field, its members can be assigned one at a
    ''' time in place, as the DUT editor handler does; copying it into a local variable first would
    ''' change only the copy.
    ''' </summary>
    Private TestObject As ObjectDescription
    Private Enum ReportMode
        Marked
        Selected
        All
    End Enum
    Private Enum SourceMode
        Quality
        Delay
    End Enum
    ''' <summary>
    ''' Starting folder shared by all six calibration file dialogs. Each successful load replaces it
    ''' with the folder of the chosen file, e.g. C:\Cal\Mic1Cal.icl leaves C:\Cal, so the next
    ''' calibration dialog opens where the last file was found.
    ''' </summary>
    Private CalibDir As String

    ''' <summary>
    ''' Switched on and off by the analyzer electric radio buttons further down, crosswise:
    ''' Analyzer2 drives MobileOutputCalButton1 and Analyzer1 drives MobileOutCalButton2.
    ''' </summary>
    Friend WithEvents MobileOutputCalButton1 As System.Windows.Forms.Button
    Friend WithEvents MobileOutCalButton2 As System.Windows.Forms.Button
    ''' <summary>
    ''' These result buttons are switched together by EnableMOSResultButtons, depending on whether
    ''' the Statistics table has rows.
    ''' </summary>
    Friend WithEvents ClearMarkedButton As System.Windows.Forms.Button
    Friend WithEvents ClearSelectedButton As System.Windows.Forms.Button
    Friend WithEvents ReportAllButton As System.Windows.Forms.Button
    Friend WithEvents ReportSelectedButton As System.Windows.Forms.Button

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        'delay results grid
        'unmark all selected results
        Dim i As Integer
        ' Clears the Select flag on every row of DelayStatisticsList so no result stays marked;
        ' with no rows the loop body never runs.
        For i = 0 To DelayStatisticsList.Rows.Count - 1
            DelayStatisticsList.Rows(i).Item("Select") = False
        Next
    End Sub

    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        'delay results grid
        'export marked result
        ExportDelayResults()
    End Sub

    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        'delay results grid
        'report selected result
        DelayResultDataGrid.NavigateBack()
        ' NavigateBack returns the DataGrid to the table it showed before, so if child rows were
        ' on display, the selection again refers to the top-level delay results before
        ' ReportSelectedDelay reads it; the matching toolbar button does not take this step.
        ReportSelectedDelay()
    End Sub

    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        'delay results grid
        'report all results
        ReportAllDelay()
    End Sub

    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        'delay results grid
        'clear marked results
        ClearMarkedDelayResult()
    End Sub

    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        'delay results grid
        'clear selected results
        DelayResultDataGrid.NavigateBack()
        ' Same NavigateBack step as the report menu item, so the clear works on the parent delay
        ' results rather than a child view.
        ClearSelectedDelayResults()
    End Sub

    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        'delay results grid
        'clear all results
        ClearAllDelayResults()
    End Sub

    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        'delay results grid
        'save delay results
        SaveDelayResults()
    End Sub

    Private Sub MenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        'delay results grid
        'load delay results
        LoadDelayResults()
    End Sub

    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        'delay results grid
        'append delay results
        AppendDelayResults()
    End Sub

    ''' <summary>
    ''' The toolbar buttons from here on duplicate the delay grid menu items and call the same
    ''' worker routines, so a behaviour change belongs in those routines rather than in each
    ''' handler.
    ''' </summary>
    Private Sub DelayExportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayExportButton.Click
        'export marked results
        ExportDelayResults()
    End Sub

    Private Sub DelayClearMarkedButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayClearMarkedButton8.Click
        'clear marked results
        ClearMarkedDelayResult()
    End Sub

    Private Sub DelayClearSelectedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayClearSelectedButton.Click
        'clear selected results
        ClearSelectedDelayResults()
    End Sub

    Private Sub DelayClearAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayClearAllButton.Click
        'clear all results
        ClearAllDelayResults()
    End Sub

    Private Sub DelayReportSelectedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayReportSelectedButton.Click
        'report selected results
        ReportSelectedDelay()
    End Sub

    Private Sub DelayReportAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayReportAllButton.Click
        'report all results
        ReportAllDelay()
    End Sub

    ''' <summary>
    ''' Edits OperatorName through a modal TextEntry dialog; Cancel or closing the dialog leaves the
    ''' stored name untouched.
    ''' </summary>
    Private Sub DelayOperatorEditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayOperatorEditButton.Click
        'let the user alter the operator name
        Dim Editor As New TextEntry
        Editor.Text = "Operator Name"
        Editor.Textstring = OperatorName

        Dim Result As DialogResult = Editor.ShowDialog()

        If Result = Windows.Forms.DialogResult.OK Then
            'accept updated operator name
            OperatorName = Editor.Textstring
        End If

        ' A form shown with ShowDialog is only hidden, not disposed, when it closes, so it is
        ' disposed explicitly once its value has been copied out.
        Editor.Dispose()
        Editor = Nothing
    End Sub

    ''' <summary>
    ''' Copies the four TestObject fields into the DUT dialog and copies all four back only when OK
    ''' is returned; any other result discards the edits.
    ''' </summary>
    Private Sub DelayDUTEditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayDUTEditButton.Click
        'let the user alter the device data
        Dim Editor As New DUT

        Editor.DeviceName = TestObject.Name
        Editor.Type = TestObject.Type
        Editor.Manufacturer = TestObject.Manufacturer
        Editor.Serial = TestObject.Serial

        Dim Result As DialogResult = Editor.ShowDialog()

        If Result = Windows.Forms.DialogResult.OK Then
            'accept updated device data 
            TestObject.Name = Editor.DeviceName
            TestObject.Type = Editor.Type
            TestObject.Manufacturer = Editor.Manufacturer
            TestObject.Serial = Editor.Serial
        End If

        Editor.Dispose()
        Editor = Nothing
    End Sub

    Private Sub RetriesUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RetriesUpDown.ValueChanged
        'delay measurement (start of record retry counter)
        DelayMeasurement.MaxRetry = Convert.ToInt32(RetriesUpDown.Value)
    End Sub

    ''' <summary>
    ''' Decoder and encoder entries reuse the mobile sender and receiver routines with argument 2,
    ''' while the mobile sender and receiver buttons pass 1.
    ''' </summary>
    Private Sub DecoderCalEnterButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DecoderCalEnterButton1.Click
        'enter decoder calibration constant
        MobileOutCalEnter(2)
    End Sub

    Private Sub MobileInCalEnterButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MobileInCalEnterButton1.Click
        'enter mobile receiver calibration constant
        MobileInCalEnter(1)
    End Sub

    Private Sub EncoderCalEnterButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncoderCalEnterButton1.Click
        'enter encoder calibration constant
        MobileInCalEnter(2)
    End Sub

    Private Sub MobileOutCalEnterButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MobileOutCalEnterButton1.Click
        'enter mobile sender calibration constant
        MobileOutCalEnter(1)
    End Sub

    ''' <summary>
    ''' Updates MinSN on every change of the spin box, so MinSN holds the box's current value
    ''' without a separate apply step.
    ''' </summary>
    Private Sub MinSNUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinSNUpDown.ValueChanged
        'update min. SN
        MinSN = MinSNUpDown.Value
    End Sub

    ''' <summary>
    ''' MOS check commands: the menu items and buttons below map onto the same three routines for
    ''' marked, selected and all results.
    ''' </summary>
    Private Sub MenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        'mos results grid
        'check selected results
        CheckSelectedMOSResults()
    End Sub

    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        'mos results grid
        'check marked result
        CheckMarkedMOSResult()
    End Sub

    Private Sub MenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        'mos results grid
        'check all results
        CheckAllMOSResults()
    End Sub

    Private Sub MOSCheckMarkedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MOSCheckMarkedButton.Click
        'check marked result 
        CheckMarkedMOSResult()
    End Sub

    Private Sub MOSCheckSelectedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MOSCheckSelectedButton.Click
        'check selected results 
        CheckSelectedMOSResults()
    End Sub

    Private Sub MOSCheckAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MOSCheckAllButton.Click
        'check all results 
        CheckAllMOSResults()
    End Sub

    ''' <summary>
    ''' Delay check commands follow the same pattern, with menu items and buttons sharing the
    ''' marked, selected and all routines.
    ''' </summary>
    Private Sub DelayCheckMarkedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayCheckMarkedButton.Click
        'check marked result 
        CheckMarkedDelayResult()
    End Sub

    Private Sub DelayCheckSelectedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayCheckSelectedButton.Click
        'check selected results 
        CheckSelectedDelayResults()
    End Sub

    Private Sub DelayCheckAllButtonButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayCheckAllButtonButton.Click
        'check all results 
        CheckAllDelayResults()
    End Sub

    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        'delay results grid
        'check marked result
        CheckMarkedDelayResult()
    End Sub

    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem43.Click
        'delay results grid
        'check selected result
        CheckSelectedDelayResults()
    End Sub

    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        'delay results grid
        'check all results
        CheckAllDelayResults()
    End Sub

    ''' <summary>
    ''' MicCalibration reports success as True. Only then are both mouth calibration buttons enabled
    ''' and microphone 1 made the chosen reference, which opens the mouth calibration step. A failed
    ''' run changes no controls.
    ''' </summary>
    Private Sub Mic1CalibrationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mic1CalibrationButton.Click
        If MicCalibration(1) Then
            Mouth1CalibrationButton.Enabled = True
            Mouth2CalibrationButton.Enabled = True
            RefMic1RadioButton.Enabled = True
            RefMic1RadioButton.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Microphone 2 counterpart: the same mouth buttons are enabled, but RefMic2RadioButton becomes
    ''' the chosen reference.
    ''' </summary>
    Private Sub Mic2CalibrationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mic2CalibrationButton.Click
        If MicCalibration(2) Then
            Mouth1CalibrationButton.Enabled = True
            Mouth2CalibrationButton.Enabled = True
            RefMic2RadioButton.Enabled = True
            RefMic2RadioButton.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' No controls depend on the ear calibration outcome here, unlike the microphone and mouth
    ''' calibrations.
    ''' </summary>
    Private Sub Ear1CalibrationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ear1CalibrationButton.Click
        EarCalibration(1)
    End Sub

    Private Sub Ear2CalibrationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ear2CalibrationButton.Click
        EarCalibration(2)
    End Sub

    ''' <summary>
    ''' Mouth 1 success unlocks the uplink reference equalization buttons, whose handlers pass 1 to
    ''' ReferenceSignalEqualization; mouth 2 likewise unlocks the downlink set, which passes 2.
    ''' </summary>
    Private Sub Mouth1CalibrationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mouth1CalibrationButton.Click
        If MouthCalibration(1) Then
            UplinkReferenceAllButton.Enabled = True
            UplinkReferenceDelayButton.Enabled = True
            UplinkReferenceListButton.Enabled = True
            UplinkReferenceSelectButton.Enabled = True
        End If
    End Sub

    Private Sub Mouth2CalibrationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mouth2CalibrationButton.Click
        If MouthCalibration(2) Then
            DownlinkReferenceAllButton.Enabled = True
            DownlinkReferenceDelayButton.Enabled = True
            DownlinkReferenceListButton.Enabled = True
            DownlinkReferenceSelectButton.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Loads a microphone calibration file instead of measuring. OpenFileDialog1 is shared by many
    ''' handlers, so its title, filter, start folder and suggested name are reset on every use.
    ''' </summary>
    Private Sub OpenMic1FileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenMic1FileButton.Click
        With OpenFileDialog1
            .Title = "Microphone calibration file"
            .Filter = "Microphone calibration files (*.icl)|*.icl"
            .InitialDirectory = CalibDir
            .FileName = "Mic1Cal.icl"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                'load calibration file 
                Mic1CalFileTextBox.Text = .FileName
                ' ReadCalibration gets device group 1 and index 1, and the result is read back
                ' from _CalibrationDevice(1, 0), so the second array index is one lower than the
                ' index passed in.
                ReadCalibration(Mic1CalFileTextBox.Text, 1, 1)
                ' Converts CalValue from decibels to millivolts per pascal as 1000 × 10^((CalValue
                ' + 93.98) / 20). For example, CalValue −120 gives −26.02 / 20 = −1.301, and
                ' 10^−1.301 ≈ 0.0500, shown as 50.00 mV/Pa.
                Mic1CalValueTextBox.Text = (1000 * (10 ^ ((_CalibrationDevice(1, 0).CalValue + 93.98) / 20))).ToString("0.00") & " mV/Pa"
                Mouth1CalibrationButton.Enabled = True
                Mouth2CalibrationButton.Enabled = True
                RefMic1RadioButton.Enabled = True
                RefMic1RadioButton.Checked = True
                ' LastIndexOfAny finds the last separator of either kind, and Remove drops
                ' everything from that separator onward, so only the folder path is kept.
                CalibDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same as the microphone 1 loader but for index 2, read back from _CalibrationDevice(1, 1) and
    ''' selecting RefMic2RadioButton.
    ''' </summary>
    Private Sub OpenMic2FileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenMic2FileButton.Click
        With OpenFileDialog1
            .Title = "Microphone calibration file"
            .Filter = "Microphone calibration files (*.icl)|*.icl"
            .InitialDirectory = CalibDir
            .FileName = "Mic2Cal.icl"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                'load calibration file
                Mic2CalFileTextBox.Text = .FileName
                ReadCalibration(Mic2CalFileTextBox.Text, 1, 2)
                Mic2CalValueTextBox.Text = (1000 * (10 ^ ((_CalibrationDevice(1, 1).CalValue + 93.98) / 20))).ToString("0.00") & " mV/Pa"
                Mouth1CalibrationButton.Enabled = True
                Mouth2CalibrationButton.Enabled = True
                CalibDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}))
                RefMic2RadioButton.Enabled = True
                RefMic2RadioButton.Checked = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Ear files use device group 2, and both text box pairs receive the path and value, so both
    ''' displays of ear 1 agree.
    ''' </summary>
    Private Sub OpenEar1FileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenEar1FileButton.Click
        With OpenFileDialog1
            .Title = "Art. ear calibration file"
            .Filter = "Ear calibration files (*.icl)|*.icl"
            .InitialDirectory = CalibDir
            .FileName = "Ear1Cal.icl"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                'load calibration file
                Ear1CalFileTextBox.Text = .FileName
                Ear1CalFileTextBox2.Text = .FileName
                ReadCalibration(Ear1CalFileTextBox.Text, 2, 1)
                ' Uses the same decibel to mV/Pa conversion as the microphone loaders, reading
                ' slot (2, 0).
                Ear1CalValueTextBox.Text = (1000 * (10 ^ ((_CalibrationDevice(2, 0).CalValue + 93.98) / 20))).ToString("0.00") & " mV/Pa"
                Ear1CalValueTextBox2.Text = Ear1CalValueTextBox.Text
                CalibDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Ear 2 loader: group 2, index 2, read back from slot (2, 1) and mirrored into both ear 2
    ''' displays.
    ''' </summary>
    Private Sub OpenEar2FileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenEar2FileButton.Click
        With OpenFileDialog1
            .Title = "Art. ear calibration file"
            .Filter = "Ear calibration files (*.icl)|*.icl"
            .InitialDirectory = CalibDir
            .FileName = "Ear2Cal.icl"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                'load calibration file
                Ear2CalFileTextBox.Text = .FileName
                Ear2CalFileTextBox2.Text = .FileName
                ReadCalibration(Ear2CalFileTextBox.Text, 2, 2)
                Ear2CalValueTextBox.Text = (1000 * (10 ^ ((_CalibrationDevice(2, 1).CalValue + 93.98) / 20))).ToString("0.00") & " mV/Pa"
                Ear2CalValueTextBox2.Text = Ear2CalValueTextBox.Text
                CalibDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Mouth files use device group 0 and the .ocl extension; unlike microphones and ears, CalValue
    ''' is shown directly in decibels, without conversion.
    ''' </summary>
    Private Sub OpenMouth1FileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenMouth1FileButton.Click
        With OpenFileDialog1
            .Title = "Mouth calibration file"
            .Filter = "Mouth calibration files (*.ocl)|*.ocl"
            .InitialDirectory = CalibDir
            .FileName = "Mouth1Cal.ocl"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                'load calibration file
                Mouth1CalFileTextBox.Text = .FileName
                Mouth1CalFileTextBox2.Text = .FileName
                ReadCalibration(Mouth1CalFileTextBox.Text, 0, 1)
                ' The "#.##" format drops trailing zeros and shows a value of exactly 0 as an
                ' empty number, e.g. −3.456 displays as −3.46 and 12.5 as 12.5.
                Mouth1CalValueTextBox.Text = _CalibrationDevice(0, 0).CalValue.ToString("#.##") & " dBV for 20 uPa"
                Mouth1CalValueTextBox2.Text = Mouth1CalValueTextBox.Text
                CalibDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}))
                ' Loading a mouth 1 file unlocks the same uplink buttons as a successful mouth 1
                ' measurement.
                UplinkReferenceAllButton.Enabled = True
                UplinkReferenceDelayButton.Enabled = True
                UplinkReferenceListButton.Enabled = True
                UplinkReferenceSelectButton.Enabled = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Mouth 2 loader: group 0, index 2, read back from slot (0, 1); it unlocks the downlink
    ''' reference buttons.
    ''' </summary>
    Private Sub OpenMouth2FileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenMouth2FileButton.Click
        With OpenFileDialog1
            .Title = "Mouth calibration file"
            .Filter = "Mouth calibration files (*.ocl)|*.ocl"
            .InitialDirectory = CalibDir
            .FileName = "Mouth2Cal.ocl"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                'load calibration file
                Mouth2CalFileTextBox.Text = .FileName
                Mouth2CalFileTextBox2.Text = .FileName
                ReadCalibration(Mouth2CalFileTextBox.Text, 0, 2)
                Mouth2CalValueTextBox.Text = _CalibrationDevice(0, 1).CalValue.ToString("#.##") & " dBV for 20 uPa"
                Mouth2CalValueTextBox2.Text = Mouth2CalValueTextBox.Text
                CalibDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}))
                DownlinkReferenceAllButton.Enabled = True
                DownlinkReferenceDelayButton.Enabled = True
                DownlinkReferenceListButton.Enabled = True
                DownlinkReferenceSelectButton.Enabled = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Walks every row of the Signal table, builds each path from FolderPath and Name, and
    ''' equalizes it for the uplink with argument 1.
    ''' </summary>
    Private Sub UplinkReferenceListButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UplinkReferenceListButton.Click
        'add all signals in the signal list not present in the target directory
        Dim i As Integer
        Dim FileName As String
        Dim ReferencedSignals As String() = {}

        If (XMLData.Tables("Signal").Rows.Count > 0) Then
            For i = 0 To XMLData.Tables("Signal").Rows.Count - 1
                ' The key kept for duplicate detection has no extension, while the path handed to
                ' ReferenceSignalEqualization gets ".wav" appended; rows with the same folder and
                ' name therefore share one key.
                FileName = XMLData.Tables("Signal").Rows(i).Item("FolderPath") & "\" & XMLData.Tables("Signal").Rows(i).Item("Name")
                If Not IsContained(FileName, ReferencedSignals) Then 'process each unique entry only once
                    ReferenceSignalEqualization(1, FileName & ".wav", True)
                    ' ReDim Preserve grows the array by one: with Length n the new upper bound is
                    ' n, giving n + 1 slots, and the new last slot receives the name.
                    ReDim Preserve ReferencedSignals(ReferencedSignals.Length)
                    ReferencedSignals(ReferencedSignals.Length - 1) = FileName
                End If
            Next
        Else
            MessageBox.Show("Signal list is empty.", "DL Ref. Spec. Cal.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick wave files and equalizes each for the uplink. WriteStatus brackets the
    ''' whole interaction, so the status returns to Idle even when the dialog is cancelled.
    ''' </summary>
    Private Sub UplinkReferenceSelectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UplinkReferenceSelectButton.Click
        'add all selected signals not present in the target directory
        Dim ReferenceList As String()
        Dim FileName As String
        Dim ReferencedSignals As String() = {}

        WriteStatus(CompletionCode.Running)

        With OpenFileDialog1
            .Title = "Speech signal"
            .Filter = "Wave files (*.wav)|*.wav"
            .InitialDirectory = SignalDir

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' FileNames holds every chosen path; with a single choice it has one entry, equal
                ' to FileName.
                ReferenceList = .FileNames
                For Each FileName In ReferenceList
                    If Not IsContained(FileName, ReferencedSignals) Then 'process each unique entry only once
                        ReferenceSignalEqualization(1, FileName, True)
                        ReDim Preserve ReferencedSignals(ReferencedSignals.Length)
                        ReferencedSignals(ReferencedSignals.Length - 1) = FileName
                    End If
                Next
                ' The signal folder follows the first chosen file, so the next selection dialog
                ' opens there; this runs only after OK, so ReferenceList is always assigned when
                ' read.
                SignalDir = ReferenceList(0).Remove(ReferenceList(0).LastIndexOfAny({"\"c, "/"c}))
            End If
        End With
        WriteStatus(CompletionCode.Idle)
    End Sub

    ''' <summary>
    ''' Equalizes three fixed timing signals from WorkingDir for the uplink, passing False as the
    ''' third argument where the list, select and all handlers pass True.
    ''' </summary>
    Private Sub UplinkReferenceDelayButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UplinkReferenceDelayButton.Click
        'add the timing signals CSS_32k_48kHz.wav, CSS_64k_48kHz.wav and ef1_2nd_SWB.wav if not present in the target directory
        WriteStatus(CompletionCode.Running)
        ReferenceSignalEqualization(1, WorkingDir & "\CSS_32k_48kHz.wav", False)
        ReferenceSignalEqualization(1, WorkingDir & "\CSS_64k_48kHz.wav", False)
        ReferenceSignalEqualization(1, WorkingDir & "\ef1_2nd_SWB.wav", False)
        WriteStatus(CompletionCode.Idle)
    End Sub

    ''' <summary>
    ''' Collects every wave file in WorkingDir except those whose names mark them as equalized
    ''' outputs, then equalizes each remaining file for the uplink.
    ''' </summary>
    Private Sub UplinkReferenceAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UplinkReferenceAllButton.Click
        'add all signals in the working directory, except those postfixed '_eq', if not present in the target directory
        Dim ReferenceList As String() = {}
        Dim FileName As String
        Dim ReferencedSignals As String() = {}
        Dim DirEntries As String()

        WriteStatus(CompletionCode.Running)
        DirEntries = Directory.GetFiles(WorkingDir, "*.wav")
        For Each FileName In DirEntries
            ' The extension is cut at the last dot before the suffix test. For example,
            ' C:\Work\talk_eq1.wav becomes C:\Work\talk_eq1 and is skipped, while talk.wav is
            ' kept. Names matched by the *.wav pattern always contain a dot, and Or evaluates all
            ' three tests.
            If Not (FileName.Remove(FileName.LastIndexOf("."c)).EndsWith("_eq") Or _
                    FileName.Remove(FileName.LastIndexOf("."c)).EndsWith("_eq1") Or _
                    FileName.Remove(FileName.LastIndexOf("."c)).EndsWith("_eq2")) Then
                ReDim Preserve ReferenceList(ReferenceList.Length)
                ReferenceList(ReferenceList.Length - 1) = FileName
            End If
        Next
        ' A directory with no usable wave files produces a warning instead of an empty run, and
        ' the status is still set back to Idle afterwards.
        If ReferenceList.Length > 0 Then
            For Each FileName In ReferenceList
                If Not IsContained(FileName, ReferencedSignals) Then 'process each unique entry only once
                    ReferenceSignalEqualization(1, FileName, True)
                    ReDim Preserve ReferencedSignals(ReferencedSignals.Length)
                    ReferencedSignals(ReferencedSignals.Length - 1) = FileName
                End If
            Next
        Else
            MessageBox.Show("No wav files found in directory '" & WorkingDir & "'.", "UL Ref. Spec. Cal.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        WriteStatus(CompletionCode.Idle)
    End Sub

    ''' <summary>
    ''' Downlink counterpart of the list handler, passing 2 to ReferenceSignalEqualization with the
    ''' same extension-free duplicate key.
    ''' </summary>
    Private Sub DownlinkReferenceListButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownlinkReferenceListButton.Click
        'add all signals in the signal list not present in the target directory
        Dim i As Integer
        Dim FileName As String
        Dim ReferencedSignals As String() = {}

        If (XMLData.Tables("Signal").Rows.Count > 0) Then
            For i = 0 To XMLData.Tables("Signal").Rows.Count - 1
                FileName = XMLData.Tables("Signal").Rows(i).Item("FolderPath") & "\" & XMLData.Tables("Signal").Rows(i).Item("Name")
                If Not IsContained(FileName, ReferencedSignals) Then 'process each unique entry only once
                    ReferenceSignalEqualization(2, FileName & ".wav", True)
                    ReDim Preserve ReferencedSignals(ReferencedSignals.Length)
                    ReferencedSignals(ReferencedSignals.Length - 1) = FileName
                End If
            Next
        Else
            MessageBox.Show("Signal list is empty.", "DL Ref. Spec. Cal.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Downlink counterpart of the select handler: argument 2, with the same status bracketing and
    ''' SignalDir update.
    ''' </summary>
    Private Sub DownlinkReferenceSelectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownlinkReferenceSelectButton.Click
        'add all selected signals not present in the target directory
        Dim ReferenceList As String()
        Dim FileName As String
        Dim ReferencedSignals As String() = {}

        WriteStatus(CompletionCode.Running)

        With OpenFileDialog1
            .Title = "Speech signal"
            .Filter = "Wave files (*.wav)|*.wav"
            .InitialDirectory = SignalDir

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ReferenceList = .FileNames
                For Each FileName In ReferenceList
                    If Not IsContained(FileName, ReferencedSignals) Then 'process each unique entry only once
                        ReferenceSignalEqualization(2, FileName, True)
                        ReDim Preserve ReferencedSignals(ReferencedSignals.Length)
                        ReferencedSignals(ReferencedSignals.Length - 1) = FileName
                    End If
                Next
                SignalDir = ReferenceList(0).Remove(ReferenceList(0).LastIndexOfAny({"\"c, "/"c}))
            End If
        End With
        WriteStatus(CompletionCode.Idle)
    End Sub

    ''' <summary>
    ''' Downlink counterpart of the timing signal handler, passing 2 and False for the same three
    ''' files.
    ''' </summary>
    Private Sub DownlinkReferenceDelayButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownlinkReferenceDelayButton.Click
        'add the timing signals CSS_32k_48kHz.wav, CSS_64k_48kHz.wav and ef1_2nd_SWB.wav if not present in the target directory
        WriteStatus(CompletionCode.Running)
        ReferenceSignalEqualization(2, WorkingDir & "\CSS_32k_48kHz.wav", False)
        ReferenceSignalEqualization(2, WorkingDir & "\CSS_64k_48kHz.wav", False)
        ReferenceSignalEqualization(2, WorkingDir & "\ef1_2nd_SWB.wav", False)
        WriteStatus(CompletionCode.Idle)
    End Sub

    ''' <summary>
    ''' Downlink counterpart of the working directory handler, with the same _eq, _eq1 and _eq2
    ''' filter and argument 2.
    ''' </summary>
    Private Sub DownlinkReferenceAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownlinkReferenceAllButton.Click
        'add all signals in the working directory, except those postfixed '_eq', if not present in the target directory
        Dim ReferenceList As String() = {}
        Dim FileName As String
        Dim ReferencedSignals As String() = {}
        Dim DirEntries As String()

        WriteStatus(CompletionCode.Running)
        DirEntries = Directory.GetFiles(WorkingDir, "*.wav")
        For Each FileName In DirEntries
            If Not (FileName.Remove(FileName.LastIndexOf("."c)).EndsWith("_eq") Or _
                    FileName.Remove(FileName.LastIndexOf("."c)).EndsWith("_eq1") Or _
                    FileName.Remove(FileName.LastIndexOf("."c)).EndsWith("_eq2")) Then
                ReDim Preserve ReferenceList(ReferenceList.Length)
                ReferenceList(ReferenceList.Length - 1) = FileName
            End If
        Next
        If ReferenceList.Length > 0 Then
            For Each FileName In ReferenceList
                If Not IsContained(FileName, ReferencedSignals) Then 'process each unique entry only once
                    ReferenceSignalEqualization(2, FileName, True)
                    ReDim Preserve ReferencedSignals(ReferencedSignals.Length)
                    ReferencedSignals(ReferencedSignals.Length - 1) = FileName
                End If
            Next
        Else
            MessageBox.Show("No wav files found in directory '" & WorkingDir & "'.", "UL Ref. Spec. Cal.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        WriteStatus(CompletionCode.Idle)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when the radio button becomes checked and when it is cleared, so
    ''' copying Checked keeps the calibration button in step with the selection in both directions.
    ''' </summary>
    Private Sub Analyzer2ElectricRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Analyzer2ElectricRadioButton.CheckedChanged
        'enable mobile output calibration button
        MobileOutputCalButton1.Enabled = Analyzer2ElectricRadioButton.Checked
    End Sub

    Private Sub Analyzer1ElectricRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Analyzer1ElectricRadioButton.CheckedChanged
        'enable mobile output calibration button
        MobileOutCalButton2.Enabled = Analyzer1ElectricRadioButton.Checked
    End Sub

    ''' <summary>
    ''' Both browse buttons share WavFileBrowse, and both clear buttons empty both text boxes, so
    ''' the two wave file fields stay identical.
    ''' </summary>
    Private Sub WavFileBrowseButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WavFileBrowseButton1.Click
        WavFileBrowse()
    End Sub

    Private Sub WavFileClearButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WavFileClearButton1.Click
        WavFileTextBox1.Text = String.Empty
        WavFileTextBox2.Text = String.Empty
    End Sub

    Private Sub WavFileBrowseButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WavFileBrowseButton2.Click
        WavFileBrowse()
    End Sub

    Private Sub WavFileClearButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WavFileClearButton2.Click
        WavFileTextBox1.Text = String.Empty
        WavFileTextBox2.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Edit, Remove, Marked and Selected need at least one signal. Up needs a current row after the
    ''' first, and Down one before the last; with 3 rows and row 2 current, Up is on and Down is
    ''' off.
    ''' </summary>
    Private Sub EnableSignalButtons()
        'enable buttons only if there are results to process
        Dim DataSourceNotEmpty As Boolean
        DataSourceNotEmpty = (XMLData.Tables("Signal").Rows.Count > 0)
        EditButton.Enabled = DataSourceNotEmpty
        RemoveButton.Enabled = DataSourceNotEmpty
        MarkedButton.Enabled = DataSourceNotEmpty
        SelectedButton.Enabled = DataSourceNotEmpty
        UpButton.Enabled = (SignalDataGrid.CurrentRowIndex > 0)
        ' Down compares against SignalList's row count, while emptiness is judged from the Signal
        ' table in XMLData.
        DownButton.Enabled = (SignalDataGrid.CurrentRowIndex < (SignalList.Rows.Count - 1))
    End Sub

    ''' <summary>
    ''' Gates the MOS result buttons on whether the Statistics table holds any row; with an empty
    ''' table all eight are disabled.
    ''' </summary>
    Private Sub EnableMOSResultButtons()
        'enable buttons only if there are results to process
        Dim DataSourceNotEmpty As Boolean
        DataSourceNotEmpty = (XMLData.Tables("Statistics").Rows.Count > 0)
        ExportButton.Enabled = DataSourceNotEmpty
        ClearMarkedButton.Enabled = DataSourceNotEmpty
        ClearSelectedButton.Enabled = DataSourceNotEmpty
        ReportSelectedButton.Enabled = DataSourceNotEmpty
        ReportAllButton.Enabled = DataSourceNotEmpty
        MOSCheckMarkedButton.Enabled = DataSourceNotEmpty
        MOSCheckSelectedButton.Enabled = DataSourceNotEmpty
        MOSCheckAllButton.Enabled = DataSourceNotEmpty
    End Sub

    ''' <summary>
    ''' Same gating for the delay result buttons using the DelayStatistics table; all eight follow
    ''' the single flag.
    ''' </summary>
    Private Sub EnableDelayResultButtons()
        'enable buttons only if there are results to process
        Dim DataSourceNotEmpty As Boolean

        DataSourceNotEmpty = (XMLData.Tables("DelayStatistics").Rows.Count > 0)
        DelayExportButton.Enabled = DataSourceNotEmpty
        DelayClearMarkedButton8.Enabled = DataSourceNotEmpty
        DelayClearSelectedButton.Enabled = DataSourceNotEmpty
        DelayReportSelectedButton.Enabled = DataSourceNotEmpty
        DelayReportAllButton.Enabled = DataSourceNotEmpty
        DelayCheckMarkedButton.Enabled = DataSourceNotEmpty
        DelayCheckSelectedButton.Enabled = DataSourceNotEmpty
        DelayCheckAllButtonButton.Enabled = DataSourceNotEmpty
    End Sub

End Class
