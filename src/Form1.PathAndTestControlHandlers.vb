' Routes the main form's buttons, menu items and value changes to form methods that do the actual
' work, such as LoadSetup, the Run, Report and Clear families, and SetUPVMonitor. Some groups of
' controls on different tabs mirror each other. Their handlers copy a value only when it differs,
' so each change settles after one pass. Runs started from buttons save the settings, turn monitor
' control off while the run executes and turn it back on afterwards. The results grid's menu items
' are enabled depending on whether the grid shows statistics rows or their child StatisticsResult
' rows. Instrument commands are sent only while UPVRemote reports a connection.
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "DefaultProcedures"

    ''' <summary>
    ''' Builds the schematic file name from the two path ends and shows it under the title "2 --&gt;
    ''' 1". For example, analyzer 1 acoustic and generator 2 electrical gives "2-1-a-e.png" in
    ''' ProgramDir.
    ''' </summary>
    Private Sub ShowDownlinkSchematicButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowDownlinkSchematicButton.Click
        Dim SystemSchematic As String

        SystemSchematic = "2-1-"

        ' Analyzer 1 supplies the first letter and generator 2 the second. Any state other than
        ' the acoustic button being checked, including neither button checked, yields "e".
        If Analyzer1AcousticRadioButton.Checked Then
            SystemSchematic &= "a-"
        Else
            SystemSchematic &= "e-"
        End If

        If Generator2AcousticRadioButton.Checked Then
            SystemSchematic &= "a.png"
        Else
            SystemSchematic &= "e.png"
        End If

        ShowSchematic("2 --> 1", ProgramDir & "\" & SystemSchematic)
    End Sub

    ''' <summary>
    ''' Uses the same naming scheme as the schematic handler but with a ".txt" extension and
    ''' ShowInstructions. Both handlers must change together if the file naming changes.
    ''' </summary>
    Private Sub ShowDownlinkInstructionsButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowDownlinkInstructionsButton.Click
        Dim SystemSchematic As String

        SystemSchematic = "2-1-"

        If Analyzer1AcousticRadioButton.Checked Then
            SystemSchematic &= "a-"
        Else
            SystemSchematic &= "e-"
        End If

        If Generator2AcousticRadioButton.Checked Then
            SystemSchematic &= "a.txt"
        Else
            SystemSchematic &= "e.txt"
        End If

        ShowInstructions("2 --> 1", ProgramDir & "\" & SystemSchematic)
    End Sub

#End Region

    ''' <summary>
    ''' Keeps the two dB up-downs equal. Setting dBFSUpDown2 runs its own handler, which finds the
    ''' values equal and stops, so the exchange ends after one round.
    ''' </summary>
    Private Sub dBFSUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dBFSUpDown1.ValueChanged
        If dBFSUpDown2.Value <> dBFSUpDown1.Value Then dBFSUpDown2.Value = dBFSUpDown1.Value
    End Sub

    Private Sub dBFSUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dBFSUpDown2.ValueChanged
        If dBFSUpDown1.Value <> dBFSUpDown2.Value Then dBFSUpDown1.Value = dBFSUpDown2.Value
    End Sub

    ''' <summary>
    ''' None of these clear handlers or the browse handlers below has a Handles clause. They run
    ''' only where attached with AddHandler or called directly. All four clear handlers share
    ''' ClearWavFileTextBoxes, and all four browse handlers share WavFileBrowse.
    ''' </summary>
    Private Sub WavFileClearButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClearWavFileTextBoxes()
    End Sub

    Private Sub WavFileClearButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClearWavFileTextBoxes()
    End Sub

    Private Sub WavFileClearButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClearWavFileTextBoxes()
    End Sub

    Private Sub WavFileClearButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClearWavFileTextBoxes()
    End Sub

    Private Sub WavFileBrowseButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        WavFileBrowse()
    End Sub

    Private Sub WavFileBrowseButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        WavFileBrowse()
    End Sub

    Private Sub WavFileBrowseButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        WavFileBrowse()
    End Sub

    Private Sub WavFileBrowseButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        WavFileBrowse()
    End Sub

    ''' <summary>
    ''' The handler for MobileOutCalButton2 passes 1, and the handler for MobileOutputCalButton1
    ''' below passes 2. Keep this pairing in mind when adding or renaming buttons.
    ''' </summary>
    Private Sub MobileOutCalButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MobileOutCalButton2.Click
        MobileOutputCalibration(1)
    End Sub

    Private Sub MobileOutputCalButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MobileOutputCalButton1.Click
        MobileOutputCalibration(2)
    End Sub

    ''' <summary>
    ''' The uplink path is passed as 1 then 2, and the downlink handlers pass 2 then 1, matching the
    ''' "2 --&gt; 1" downlink titles above. Each path takes its own WAV box but shares
    ''' StartCheckBox.
    ''' </summary>
    Private Sub UplinkSetupLoadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UplinkSetupLoadButton.Click
        LoadSetup(1, 2, WavFileTextBox1.Text, StartCheckBox.Checked)
    End Sub

    Private Sub DownlinkSetupLoadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownlinkSetupLoadButton.Click
        LoadSetup(2, 1, WavFileTextBox2.Text, StartCheckBox.Checked)
    End Sub

    ''' <summary>
    ''' Browsing uses the same direction pairing and arguments as the load handlers above, so a
    ''' setup found by browsing is applied to the same path as a loaded one.
    ''' </summary>
    Private Sub UplinkSetupBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UplinkSetupBrowseButton.Click
        BrowseSetup(1, 2, WavFileTextBox1.Text, StartCheckBox.Checked)
    End Sub

    Private Sub DownlinkSetupBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownlinkSetupBrowseButton.Click
        BrowseSetup(2, 1, WavFileTextBox2.Text, StartCheckBox.Checked)
    End Sub

    ''' <summary>
    ''' Nothing is reset unless the user confirms with OK. Cancel leaves every value and text box as
    ''' it was.
    ''' </summary>
    Private Sub ClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        If MessageBox.Show("Do you really want to clear all values?", "Clear All Values", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
            ' Both slots, 0 and 1, of each mobile calibration array are set to NaN rather than
            ' zero, so a cleared value cannot be mistaken for a measured 0.
            MobileInCalValue(0) = NaN
            MobileOutCalValue(0) = NaN
            MobileInCalValue(1) = NaN
            MobileOutCalValue(1) = NaN
            DecoderCalFileTextBox1.Text = ""
            EncoderCalFileTextBox1.Text = ""
            MobileInCalFileTextBox1.Text = ""
            MobileOutCalFileTextBox1.Text = ""
            DecoderCalValueTextBox1.Text = ""
            EncoderCalValueTextBox1.Text = ""
            MobileInCalValueTextBox1.Text = ""
            MobileOutCalValueTextBox1.Text = ""
            UplinkSetupTextBox.Text = ""
            DownlinkSetupTextBox.Text = ""
            WavFileTextBox1.Text = ""
            WavFileTextBox2.Text = ""
            ' Setting dBFSUpDown1 already mirrors 0 into dBFSUpDown2 through its ValueChanged
            ' handler, so the next line finds the value equal. Zero must lie within both controls'
            ' Minimum and Maximum, or NumericUpDown throws ArgumentOutOfRangeException.
            dBFSUpDown1.Value = 0
            dBFSUpDown2.Value = 0

        End If
    End Sub

    Private Sub MISpeechCalButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub UplinkIOSpeechCalButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DownlinkIOSpeechCalButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The five PlaySingle buttons are kept in one shared state. Each handler copies its own
    ''' Checked to the other four, and only where it differs. Trace for checking button 3: handler 3
    ''' sets button 1, and handler 1 then sets 2, 4 and 5 in turn. When control returns to handler
    ''' 3, its remaining comparisons are equal, so the cascade stops.
    ''' </summary>
    Private Sub PlaySingleRadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlaySingleRadioButton1.CheckedChanged
        If PlaySingleRadioButton2.Checked <> PlaySingleRadioButton1.Checked Then PlaySingleRadioButton2.Checked = PlaySingleRadioButton1.Checked
        If PlaySingleRadioButton3.Checked <> PlaySingleRadioButton1.Checked Then PlaySingleRadioButton3.Checked = PlaySingleRadioButton1.Checked
        If PlaySingleRadioButton4.Checked <> PlaySingleRadioButton1.Checked Then PlaySingleRadioButton4.Checked = PlaySingleRadioButton1.Checked
        If PlaySingleRadioButton5.Checked <> PlaySingleRadioButton1.Checked Then PlaySingleRadioButton5.Checked = PlaySingleRadioButton1.Checked

    End Sub

    Private Sub PlaySingleRadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlaySingleRadioButton2.CheckedChanged
        If PlaySingleRadioButton1.Checked <> PlaySingleRadioButton2.Checked Then PlaySingleRadioButton1.Checked = PlaySingleRadioButton2.Checked
        If PlaySingleRadioButton3.Checked <> PlaySingleRadioButton2.Checked Then PlaySingleRadioButton3.Checked = PlaySingleRadioButton2.Checked
        If PlaySingleRadioButton4.Checked <> PlaySingleRadioButton2.Checked Then PlaySingleRadioButton4.Checked = PlaySingleRadioButton2.Checked
        If PlaySingleRadioButton5.Checked <> PlaySingleRadioButton2.Checked Then PlaySingleRadioButton5.Checked = PlaySingleRadioButton2.Checked

    End Sub

    Private Sub PlaySingleRadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlaySingleRadioButton3.CheckedChanged
        If PlaySingleRadioButton1.Checked <> PlaySingleRadioButton3.Checked Then PlaySingleRadioButton1.Checked = PlaySingleRadioButton3.Checked
        If PlaySingleRadioButton2.Checked <> PlaySingleRadioButton3.Checked Then PlaySingleRadioButton2.Checked = PlaySingleRadioButton3.Checked
        If PlaySingleRadioButton4.Checked <> PlaySingleRadioButton3.Checked Then PlaySingleRadioButton4.Checked = PlaySingleRadioButton3.Checked
        If PlaySingleRadioButton5.Checked <> PlaySingleRadioButton3.Checked Then PlaySingleRadioButton5.Checked = PlaySingleRadioButton3.Checked
    End Sub

    Private Sub PlaySingleRadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlaySingleRadioButton4.CheckedChanged
        If PlaySingleRadioButton1.Checked <> PlaySingleRadioButton4.Checked Then PlaySingleRadioButton1.Checked = PlaySingleRadioButton4.Checked
        If PlaySingleRadioButton2.Checked <> PlaySingleRadioButton4.Checked Then PlaySingleRadioButton2.Checked = PlaySingleRadioButton4.Checked
        If PlaySingleRadioButton3.Checked <> PlaySingleRadioButton4.Checked Then PlaySingleRadioButton3.Checked = PlaySingleRadioButton4.Checked
        If PlaySingleRadioButton5.Checked <> PlaySingleRadioButton4.Checked Then PlaySingleRadioButton5.Checked = PlaySingleRadioButton4.Checked
    End Sub

    Private Sub PlaySingleRadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlaySingleRadioButton5.CheckedChanged
        If PlaySingleRadioButton1.Checked <> PlaySingleRadioButton5.Checked Then PlaySingleRadioButton1.Checked = PlaySingleRadioButton5.Checked
        If PlaySingleRadioButton2.Checked <> PlaySingleRadioButton5.Checked Then PlaySingleRadioButton2.Checked = PlaySingleRadioButton5.Checked
        If PlaySingleRadioButton3.Checked <> PlaySingleRadioButton5.Checked Then PlaySingleRadioButton3.Checked = PlaySingleRadioButton5.Checked
        If PlaySingleRadioButton4.Checked <> PlaySingleRadioButton5.Checked Then PlaySingleRadioButton4.Checked = PlaySingleRadioButton5.Checked
    End Sub

    ''' <summary>
    ''' The PlayCont buttons are mirrored the same way as the PlaySingle ones. Each assignment fires
    ''' the target's handler, and the inequality guards make sure every button is written at most
    ''' once per change.
    ''' </summary>
    Private Sub PlayContRadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayContRadioButton1.CheckedChanged
        If PlayContRadioButton2.Checked <> PlayContRadioButton1.Checked Then PlayContRadioButton2.Checked = PlayContRadioButton1.Checked
        If PlayContRadioButton3.Checked <> PlayContRadioButton1.Checked Then PlayContRadioButton3.Checked = PlayContRadioButton1.Checked
        If PlayContRadioButton4.Checked <> PlayContRadioButton1.Checked Then PlayContRadioButton4.Checked = PlayContRadioButton1.Checked
        If PlayContRadioButton5.Checked <> PlayContRadioButton1.Checked Then PlayContRadioButton5.Checked = PlayContRadioButton1.Checked

    End Sub

    Private Sub PlayContRadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayContRadioButton2.CheckedChanged
        If PlayContRadioButton1.Checked <> PlayContRadioButton2.Checked Then PlayContRadioButton1.Checked = PlayContRadioButton2.Checked
        If PlayContRadioButton3.Checked <> PlayContRadioButton2.Checked Then PlayContRadioButton3.Checked = PlayContRadioButton2.Checked
        If PlayContRadioButton4.Checked <> PlayContRadioButton2.Checked Then PlayContRadioButton4.Checked = PlayContRadioButton2.Checked
        If PlayContRadioButton5.Checked <> PlayContRadioButton2.Checked Then PlayContRadioButton5.Checked = PlayContRadioButton2.Checked

    End Sub

    Private Sub PlayContRadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayContRadioButton3.CheckedChanged
        If PlayContRadioButton1.Checked <> PlayContRadioButton3.Checked Then PlayContRadioButton1.Checked = PlayContRadioButton3.Checked
        If PlayContRadioButton2.Checked <> PlayContRadioButton3.Checked Then PlayContRadioButton2.Checked = PlayContRadioButton3.Checked
        If PlayContRadioButton4.Checked <> PlayContRadioButton3.Checked Then PlayContRadioButton4.Checked = PlayContRadioButton3.Checked
        If PlayContRadioButton5.Checked <> PlayContRadioButton3.Checked Then PlayContRadioButton5.Checked = PlayContRadioButton3.Checked
    End Sub

    Private Sub PlayContRadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayContRadioButton4.CheckedChanged
        If PlayContRadioButton1.Checked <> PlayContRadioButton4.Checked Then PlayContRadioButton1.Checked = PlayContRadioButton4.Checked
        If PlayContRadioButton2.Checked <> PlayContRadioButton4.Checked Then PlayContRadioButton2.Checked = PlayContRadioButton4.Checked
        If PlayContRadioButton3.Checked <> PlayContRadioButton4.Checked Then PlayContRadioButton3.Checked = PlayContRadioButton4.Checked
        If PlayContRadioButton5.Checked <> PlayContRadioButton4.Checked Then PlayContRadioButton5.Checked = PlayContRadioButton4.Checked
    End Sub

    Private Sub PlayContRadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayContRadioButton5.CheckedChanged
        If PlayContRadioButton1.Checked <> PlayContRadioButton5.Checked Then PlayContRadioButton1.Checked = PlayContRadioButton5.Checked
        If PlayContRadioButton2.Checked <> PlayContRadioButton5.Checked Then PlayContRadioButton2.Checked = PlayContRadioButton5.Checked
        If PlayContRadioButton3.Checked <> PlayContRadioButton5.Checked Then PlayContRadioButton3.Checked = PlayContRadioButton5.Checked
        If PlayContRadioButton4.Checked <> PlayContRadioButton5.Checked Then PlayContRadioButton4.Checked = PlayContRadioButton5.Checked
    End Sub

    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        AddSignal()
    End Sub

    Private Sub EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditButton.Click
        ' Edit and Remove pass the grid's row position, while Up and Down pass the value in column
        ' 0 of the current row converted to Integer. The two kinds of argument are not
        ' interchangeable.
        EditSignal(SignalDataGrid.CurrentRowIndex)
    End Sub

    Private Sub RemoveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        DeleteSignal(SignalDataGrid.CurrentRowIndex)
    End Sub

    Private Sub SignalDataGrid_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SignalDataGrid.CurrentCellChanged
        ' Up is enabled only past the first row, and Down only before the last. For example, with
        ' 3 signals, row 0 gives Up off and Down on, row 1 gives both on, and row 2 gives Down off
        ' because 2 < 2 is false.
        UpButton.Enabled = (SignalDataGrid.CurrentRowIndex > 0)
        DownButton.Enabled = (SignalDataGrid.CurrentRowIndex < SignalList.Rows.Count - 1)
    End Sub

    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
        Dim row As Integer

        ' The row is read before MoveUp reorders the list. The selection is then put on row - 1 so
        ' it stays on the moved signal. The Up button is enabled only when row > 0, so row - 1 is
        ' never negative from here.
        row = SignalDataGrid.CurrentRowIndex
        MoveUp(CInt(SignalDataGrid.Item(SignalDataGrid.CurrentRowIndex, 0)))
        SignalDataGrid.CurrentRowIndex = row - 1

    End Sub

    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click
        Dim row As Integer

        ' Mirrors UpButton_Click. The Down button is enabled only before the last row, so row + 1
        ' stays inside the list.
        row = SignalDataGrid.CurrentRowIndex
        MoveDown(CInt(SignalDataGrid.Item(SignalDataGrid.CurrentRowIndex, 0)))
        SignalDataGrid.CurrentRowIndex = row + 1
    End Sub

    Private Sub DegradedBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DegradedBrowseButton.Click
        ' The dialog opens at the folder already in the text box. Only OK replaces the text, so
        ' Cancel keeps the previous path. The same dialog instance is shared with
        ' CurvesBrowseButton1_Click.
        With FolderBrowserDialog1
            .SelectedPath = DegradedFolderTextBox.Text
            If .ShowDialog = DialogResult.OK Then DegradedFolderTextBox.Text = .SelectedPath
        End With
    End Sub

    Private Sub MarkedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkedButton.Click
        ' Settings are saved before the run starts. Monitor control is switched off for the run's
        ' duration and switched back on after RunMarked returns.
        SaveSettings()
        EnableMonitorControl(False)
        RunMarked()
        EnableMonitorControl(True)

    End Sub

    Private Sub SelectedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectedButton.Click
        SaveSettings()
        EnableMonitorControl(False)
        RunSelected()
        EnableMonitorControl(True)
    End Sub


    ''' <summary>
    ''' Runs every signal using the same save and monitor bracket as the marked and selected runs.
    ''' </summary>
    Private Sub AllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllButton.Click
        SaveSettings()
        EnableMonitorControl(False)
        RunAll()
        EnableMonitorControl(True)
    End Sub

    Private Sub ClearAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllButton.Click
        ClearAllResults()
    End Sub

    Private Sub CloseButton_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub ExportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportButton.Click
        ExportResults()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' This fires only when leaving TabPage7 for another tab, with monitor control active, the
        ' monitor on and KeepMonitorCheckBox cleared. In that case the connection timer is
        ' stopped, any open instrument connection is closed, and the monitor is switched off both
        ' in the UI and on the instrument. All operands use And, so every condition is evaluated.
        If MonitorControl And MonitorOnRadioButton.Checked And KeepMonitorCheckBox.Checked = False And Not TabControl1.SelectedTab Is TabPage7 And PreviousTabPage Is TabPage7 Then
            UPVConnectionTimer.Enabled = False
            UPVConnectionTimer.Stop()
            If UPVRemote.UPVConnected Then

                UPVRemote.CloseUpx()
            End If
            MonitorOffRadioButton.Checked = True
            SetUPVMonitor("off")
        End If
        ' PreviousTabPage is updated after the check above, so the next change compares against
        ' the tab being left at that point.
        PreviousTabPage = TabControl1.SelectedTab

        ' The Clear button is shown only on the first four tabs, indices 0 to 3.
        ClearButton.Visible = TabControl1.SelectedIndex < 4
    End Sub

    Private Sub AutoGainRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoGainRadioButton.CheckedChanged
        ' Auto gain opens a connection to localhost only to read the firmware version. If the
        ' version is below the threshold, a message is shown and the option is unchecked again.
        ' Unchecking re-raises this event with Checked False, which the If skips. The connection
        ' is closed in both outcomes.
        If AutoGainRadioButton.Checked Then
            UPVRemote.InitiateUpx("localhost")
            If Calib.FirmwareVersion() < 3003001 Then
                MessageBox.Show("Auto Gain requires FW version 3.3.1 or higher.")
                AutoGainRadioButton.Checked = False
            End If
            UPVRemote.CloseUpx()
        End If

    End Sub

    Private Sub ClearMarkedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearMarkedButton.Click
        ClearMarkedResult()
    End Sub

    Private Sub ClearSelectedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearSelectedButton.Click
        ClearSelectedResults()
    End Sub

    Private Sub EditOperatorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditOperatorButton.Click
        ' The dialog is seeded with the current name, and OperatorName changes only on OK. Dispose
        ' is called explicitly because a form shown with ShowDialog is not disposed when it
        ' closes.
        Dim OperatorEntry As New TextEntry
        With OperatorEntry
            .Text = "Operator Name"
            .Textstring = OperatorName
            If .ShowDialog() = DialogResult.OK Then OperatorName = .Textstring
            .Dispose()
        End With
    End Sub

    Private Sub EditDUTButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditDUTButton.Click
        ' The four TestObject fields are copied into the dialog and written back only on OK. On
        ' Cancel, TestObject is left unchanged.
        Dim DUTEntry As New DUT
        With DUTEntry
            .DeviceName = TestObject.Name
            .Type = TestObject.Type
            .Manufacturer = TestObject.Manufacturer
            .Serial = TestObject.Serial
            If .ShowDialog() = DialogResult.OK Then
                TestObject.Name = .DeviceName
                TestObject.Type = .Type
                TestObject.Manufacturer = .Manufacturer
                TestObject.Serial = .Serial
            End If
            .Dispose()
        End With
    End Sub

    Private Sub ReportSelectedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportSelectedButton.Click
        ReportSelected()
    End Sub

    Private Sub ReportAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportAllButton.Click
        ReportAll()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim i As Integer

        ' Marks every row of the underlying StatisticsList table. This covers all rows in the
        ' table, not only those the grid currently shows. MenuItem2 below clears the same column.
        For i = 0 To StatisticsList.Rows.Count - 1
            StatisticsList.Rows(i)("Select") = True
        Next
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim i As Integer

        For i = 0 To StatisticsList.Rows.Count - 1
            StatisticsList.Rows(i)("Select") = False
        Next
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ExportResults()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' The grid is returned from a child view to the statistics rows before reporting. In the
        ' child view, ResultsDataGrid_Navigate disables this item anyway.
        ResultsDataGrid.NavigateBack()
        ReportSelected()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ReportAll()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ClearMarkedResult()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        ' As with MenuItem4, the grid is navigated back to the parent statistics rows before the
        ' selected results are cleared.
        ResultsDataGrid.NavigateBack()
        ClearSelectedResults()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ClearAllResults()
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        AddSignal()
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' The signal-list menu items repeat the Edit, Remove, Up and Down buttons, including the
        ' difference between a row position and a column-0 value.
        EditSignal(SignalDataGrid.CurrentRowIndex)
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        DeleteSignal(SignalDataGrid.CurrentRowIndex)
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim row As Integer

        ' Unlike UpButton, this menu path has no enabled-state check here, so the current row is
        ' used as it stands.
        row = SignalDataGrid.CurrentRowIndex
        MoveUp(CInt(SignalDataGrid.Item(SignalDataGrid.CurrentRowIndex, 0)))
        SignalDataGrid.CurrentRowIndex = row - 1
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim row As Integer

        row = SignalDataGrid.CurrentRowIndex
        MoveDown(CInt(SignalDataGrid.Item(SignalDataGrid.CurrentRowIndex, 0)))
        SignalDataGrid.CurrentRowIndex = row + 1
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        ' These menu runs save settings like the buttons do, but call the run without the
        ' EnableMonitorControl off/on bracket.
        SaveSettings()
        RunMarked()
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        SaveSettings()
        ' SignalDataGrid is taken back to its parent view before RunSelected.
        Me.SignalDataGrid.NavigateBack()
        RunSelected()
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        SaveSettings()
        RunAll()
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        ClearAllSignals()
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        SaveSignalList()
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        LoadSignalList()
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        AppendSignalList()
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Dim i As Integer

        ' Marks every signal in SignalList, and MenuItem22 below clears the same "Select" column.
        For i = 0 To SignalList.Rows.Count - 1
            SignalList.Rows(i)("Select") = True
        Next
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Dim i As Integer

        For i = 0 To SignalList.Rows.Count - 1
            SignalList.Rows(i)("Select") = False
        Next
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        ' The signal grid returns to its parent view before the selected signals are cleared.
        SignalDataGrid.NavigateBack()
        ClearSelectedSignals()
    End Sub

    Private Sub GeneratorRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneratorRadioButton.CheckedChanged
        ' Monitor routing is re-sent to the instrument only while MonitorControl is true.
        ' Otherwise the checkbox change waits until the next SetUPVMonitor call.
        If MonitorControl Then SetUPVMonitor()
    End Sub

    Private Sub SpeakerCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeakerCheckBox.CheckedChanged
        If MonitorControl Then SetUPVMonitor()

    End Sub

    Private Sub HeadphonesCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadphonesCheckBox.CheckedChanged
        ' Checking headphones presets the track bar to -20, so its range must include -20 or
        ' TrackBar throws ArgumentOutOfRangeException. Setting Value in code does not raise
        ' Scroll, so VolumeTrackBar_Scroll does not run from this line.
        If HeadphonesCheckBox.Checked Then VolumeTrackBar.Value = -20
        If MonitorControl Then SetUPVMonitor()
    End Sub

    Private Sub AnlgAuxOutCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnlgAuxOutCheckBox.CheckedChanged
        If MonitorControl Then SetUPVMonitor()
    End Sub

    Private Sub MonitorOnRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonitorOnRadioButton.CheckedChanged
        ' Unlike the other monitor handlers, this one ignores MonitorControl. It runs both when
        ' the button becomes checked and when it becomes unchecked.
        SetUPVMonitor()
    End Sub

    Private Sub VolumeTrackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VolumeTrackBar.Scroll
        ' Scroll is raised by user moves of the track bar. The volume is sent only while
        ' MonitorControl is true.
        If MonitorControl Then SetUPVVolume(VolumeTrackBar.Value)
    End Sub

    Private Sub UPVConnectionTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UPVConnectionTimer.Tick
        ' The timer acts once: it closes any open connection and then stops itself. It stays
        ' stopped until it is restarted.
        If UPVRemote.UPVConnected Then
            UPVRemote.CloseUpx()
        End If
        UPVConnectionTimer.Stop()
        UPVConnectionTimer.Enabled = False

    End Sub

    Private Sub ResultsDataGrid_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResultsDataGrid.CurrentCellChanged

        ' Play and Analyze are available only while the grid shows the child StatisticsResult
        ' rows. ResultsDataGrid_Navigate narrows this further to rows that have a degraded file.
        MenuItem27.Enabled = ResultsDataGrid.DataMember = "Statistics.StatisticsResult"
        MenuItem45.Enabled = ResultsDataGrid.DataMember = "Statistics.StatisticsResult"
    End Sub

    Private Sub ResultsDataGrid_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles ResultsDataGrid.Navigate
        ' In the child view, the parent-level selection, report and clear items are switched off.
        ' Play and Analyze are then enabled only if the current child row's DegradedFile is
        ' neither missing nor empty. For example, with three child rows and the cell on row 1
        ' holding "", both items stay disabled.
        If ResultsDataGrid.DataMember = "Statistics.StatisticsResult" Then
            MenuItem1.Enabled = False
            MenuItem2.Enabled = False
            MenuItem3.Enabled = False
            MenuItem4.Enabled = False
            MenuItem5.Enabled = False
            MenuItem6.Enabled = False
            MenuItem7.Enabled = False
            MenuItem8.Enabled = False
            MenuItem24.Enabled = False
            MenuItem25.Enabled = False
            MenuItem39.Enabled = False
            MenuItem40.Enabled = False
            MenuItem41.Enabled = False
            Dim ChildRows() As DataRow
            ' The Statistics binding's current row is the parent row, since in the child view the
            ' grid's CurrentRowIndex is a child row. CurrentCell.RowNumber indexes its children.
            ChildRows = CurrentDataRow(XMLData, "Statistics").GetChildRows(XMLData.Relations("StatisticsResult"))
            If ChildRows.Length = 0 Then
                MenuItem27.Enabled = False
                MenuItem45.Enabled = False
            ElseIf ChildRows(ResultsDataGrid.CurrentCell.RowNumber)("DegradedFile") Is Nothing Or IsDBNull(ChildRows(ResultsDataGrid.CurrentCell.RowNumber)("DegradedFile")) Then
                MenuItem27.Enabled = False
                MenuItem45.Enabled = False
            Else
                MenuItem27.Enabled = (ChildRows(ResultsDataGrid.CurrentCell.RowNumber)("DegradedFile") <> String.Empty)
                MenuItem45.Enabled = (ChildRows(ResultsDataGrid.CurrentCell.RowNumber)("DegradedFile") <> String.Empty)
            End If
        Else
            ' Back on the parent statistics rows, the parent-level items return, and Play and
            ' Analyze are disabled because no result row is current.
            MenuItem1.Enabled = True
            MenuItem2.Enabled = True
            MenuItem3.Enabled = True
            MenuItem4.Enabled = True
            MenuItem5.Enabled = True
            MenuItem6.Enabled = True
            MenuItem7.Enabled = True
            MenuItem8.Enabled = True
            MenuItem24.Enabled = True
            MenuItem25.Enabled = True
            MenuItem27.Enabled = False
            MenuItem45.Enabled = False
            MenuItem39.Enabled = True
            MenuItem40.Enabled = True
            MenuItem41.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The data row that is current in the binding of DataMember on DataSource: the row a grid
    ''' shows marked there, in whatever order a column header sorted it.
    ''' </summary>
    Private Function CurrentDataRow(ByVal DataSource As Object, ByVal DataMember As String) As DataRow
        ' Looks up the form's BindingContext with the same DataSource and DataMember pair the grid
        ' uses, so it gets the grid's own CurrencyManager. Current is a DataRowView, and its Row
        ' is the underlying table row. With no current item, Current throws, and both callers
        ' below catch that.
        Return CType(BindingContext(DataSource, DataMember).Current, DataRowView).Row
    End Function

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        Dim ResultRow As DataRow
        Try
            ' The grid's current row as it is shown, in whatever order a column header sorted it.
            ResultRow = CurrentDataRow(ResultsDataGrid.DataSource, ResultsDataGrid.DataMember)
            ' CStr throws on a DBNull DegradedFile. That failure, a missing current row, or a
            ' playback error all end in the same generic message.
            PlayFile(CStr(ResultRow("DegradedFile")))
        Catch ex As Exception
            MessageBox.Show("Unspecified error.", "Play Degraded File", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub MenuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem45.Click
        Dim ResultRow As DataRow
        Dim StatisticsRow As DataRow
        Try
            ResultRow = CurrentDataRow(ResultsDataGrid.DataSource, ResultsDataGrid.DataMember)
            ' The parent statistics row is reached through the StatisticsResult relation, which
            ' gives access to the signal name the results were measured with.
            StatisticsRow = ResultRow.GetParentRow(XMLData.Relations("StatisticsResult"))
            ' The reference is the file the row's run played (its Signal, e.g. "speech_eq1" for an
            ' acoustic run), in the folder of the signal that the statistics row names.
            FT_Analysis(CStr(ResultRow("DegradedFile")), WorkingDir & "\" & AnalysisSetupFile, _
                        SignalList.Rows.Cast(Of DataRow).First(Function(Row) Row("Name").Equals(StatisticsRow("Signal")))("FolderPath") & "\" & ResultRow("Signal") & ".wav")
        Catch ex As Exception
            MessageBox.Show("Unspecified error.", "Analyze Degraded File", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub VolControl_VolumeChanged() Handles VolControl.VolumeChanged
        ' Changes from the volume control are sent only while connected. When there is no
        ' connection, the change is dropped rather than stored for later.
        If UPVRemote.UPVConnected Then UPVCommand("AUX:SPE:VOL " & VolControl.Volume.ToString)
    End Sub

    Private Sub VolControl_PhoneEnableChanged() Handles VolControl.PhoneEnableChanged
        If UPVRemote.UPVConnected Then
            If VolControl.PhoneEnabled Then
                UPVCommand("AUX:PHON ON")
            Else
                UPVCommand("AUX:PHON OFF")
            End If
        End If
    End Sub

    Private Sub VolControl_SpeakerEnableChanged() Handles VolControl.SpeakerEnableChanged
        If UPVRemote.UPVConnected Then
            If VolControl.SpeakerEnabled Then
                UPVCommand("AUX:SPE ON")
            Else
                UPVCommand("AUX:SPE OFF")
            End If
        End If
    End Sub

    Private Sub VolControl_PlayItAgain() Handles VolControl.PlayItAgain
        ' Sends "INIT:CONT RST" so the instrument plays the signal again. Nothing happens while
        ' disconnected.
        If UPVRemote.UPVConnected Then UPVCommand("INIT:CONT RST")
    End Sub

    Private Sub UplinkDelayButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UplinkDelayButton.Click
        SaveSettings()
        EnableMonitorControl(False)
        ' Earlier delay results are cleared before the uplink measurement starts. The whole step
        ' runs inside the same save and monitor bracket as the other runs.
        ClearDelayResults()
        MeasureUplinkDelay()
        EnableMonitorControl(True)
    End Sub

    Private Sub DownlinkDelayButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownlinkDelayButton.Click
        SaveSettings()
        EnableMonitorControl(False)
        ' The downlink measurement follows the same sequence as the uplink one: save, monitor off,
        ' clear delay results, measure, monitor on.
        ClearDelayResults()
        MeasureDownlinkDelay()
        EnableMonitorControl(True)
    End Sub

    Private Sub SpeedFactorUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedFactorUpDown.ValueChanged
        ' The resolution shown is the factor divided by 48, formatted to three decimals. For
        ' example, 24 shows "0.500 ms" and 48 shows "1.000 ms". The factor is stored per selected
        ' signal only when a signal is selected. CByte throws OverflowException above 255 and
        ' rounds fractional values.
        ResolutionTextBox.Text = (SpeedFactorUpDown.Value / 48).ToString("0.000 ms")
        If DelaySignalComboBox.SelectedIndex > -1 Then SpecialSpeedFactor(DelaySignalComboBox.SelectedIndex) = CByte(SpeedFactorUpDown.Value)
    End Sub

    Private Sub DelaySignalComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelaySignalComboBox.SelectedIndexChanged
        ' Loading the selected signal's stored factor raises ValueChanged when the value differs.
        ' That writes the same value back and refreshes the resolution text. The stored value must
        ' lie within the up-down's range, or NumericUpDown throws.
        If DelaySignalComboBox.SelectedIndex > -1 Then SpeedFactorUpDown.Value = SpecialSpeedFactor(DelaySignalComboBox.SelectedIndex)
    End Sub

    Private Sub DelayRunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayRunButton.Click
        ' At least one of the uplink or downlink paths must be checked. Otherwise only a warning
        ' is shown, and no settings are saved and no results are cleared.
        If Not DelayUplinkCheckBox.Checked And Not DelayDownlinkCheckBox.Checked Then
            MessageBox.Show("No path selected.", "Run Delay Tests", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            SaveSettings()
            EnableMonitorControl(False)
            ClearDelayResults()
            RunDelayMeasurements()
            EnableMonitorControl(True)
        End If
    End Sub

    Private Sub CurvesBrowseButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurvesBrowseButton1.Click
        ' Uses the same shared folder dialog as DegradedBrowseButton_Click. The curves folder text
        ' changes only on OK.
        With FolderBrowserDialog1
            .SelectedPath = CurvesFolderTextBox.Text
            If .ShowDialog = DialogResult.OK Then CurvesFolderTextBox.Text = .SelectedPath
        End With
    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        Dim i As Integer

        ' Marks every row of DelayStatisticsList for selection, in the same way MenuItem1 does for
        ' StatisticsList.
        For i = 0 To DelayStatisticsList.Rows.Count - 1
            DelayStatisticsList.Rows(i)("Select") = True
        Next
    End Sub
End Class
