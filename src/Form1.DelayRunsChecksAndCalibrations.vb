' Runs the delay measurements and the acoustic calibrations on a UPx audio analyzer, and opens the
' limit-check, analysis and schematic windows for stored results. Each measurement or calibration
' routine opens the device connection on localhost, does its work through UPVRemote,
' DelayMeasurement, AcousticCal or Measurements, and then closes the connection. Calibration
' values are kept in the shared _CalibrationDevice table, whose first index picks the device kind:
' 0 for mouths, 1 for microphones and 2 for ears. The mouth calibration reads the microphone row,
' so a reference microphone must be calibrated or loaded first. The limit-check routines pass
' XMLData and a set of row indices to a modal dialog, then read the limit file and export
' directory back from it so the user's choices are kept.
Imports System.IO
Imports SELDANOR.XMLTools.MeasResult
Imports SELDANOR.XMLTools.Additions
Imports SELDANOR.XMLTools.BaseTypeExtensions
Imports SELDANOR.XMLTools.Security
Imports ShowInstructionsClass.ShowInstructionsApplication

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Measures delay in up to two directions, "1 --&gt; 2" for uplink and then "2 --&gt; 1" for
    ''' downlink, each when its check box is ticked. Both runs add to the same DelayResultsList and
    ''' DelayStatisticsList. When all runs finish, the grid moves to the last statistics row and the
    ''' settings are saved.
    ''' </summary>
    Private Sub RunDelayMeasurements()
        Dim Length As Integer
        Dim LoudSpeed As Integer
        Dim LoudOutput As Integer
        Dim SignalSampleRate As Integer
        Dim SourceAttenuator As Double
        Dim NetSignal As String
        Dim Result As String
        Dim CurveFolder As String
        Dim AbortDelayMeasurement As Boolean
        Dim LengthTable() As DataRow

        ' CurveFolder stays empty unless curve storing is on, and AbortDelayMeasurement is handed
        ' to LengthRunMultiple so that it can report an abort back to this method.
        CurveFolder = String.Empty
        AbortDelayMeasurement = False

        ' Switches to the results tab at a fixed index only when the user asked for it.
        If ToResultsCheckBox.Checked Then TabControl1.SelectedIndex = 7
        ' Clears any error left over from an earlier command before the device is opened, so that
        ' old errors are not reported against this run.
        UPVRemote.ResetUPVErrorInfo()
        UPVRemote.InitiateUpx("localhost")
        If StoreCurvesCheckBox.Checked Then CurveFolder = CurvesFolderTextBox.Text
        DelayMeasurement.MaxRetry = RetriesUpDown.Value
        DelayMeasurement.ShowCurve = ShowCurvesCheckBox.Checked

        ' Cases 1 and 2 set the same sample rate and length. Any other index leaves both at zero.
        Select Case DelaySignalComboBox.SelectedIndex
            Case 0 'Voice 8 kHz
                SignalSampleRate = 28800
                Length = 725
            Case 1 'Voice 16 kHz
                SignalSampleRate = 57600
                Length = 1450
            Case 2 'Voice 32 kHz
                SignalSampleRate = 57600
                Length = 1450
        End Select

        'Uplink delay
        If DelayUplinkCheckBox.Checked = True Then
            ' The current time, as a string, tags this run. The same value goes to both
            ' LengthRunMultiple and Statistics, which ties the statistics row to its results.
            NetSignal = DateTime.Now.ToString
            ' The setup is loaded with generator 1 and analyzer 2. If loading fails, the whole
            ' uplink block is skipped and the downlink still runs.
            If LoadDelaySetup(1, 2) Then
                If KeepMonitorCheckBox.Checked = True Then SetUPVMonitor(1, 2)
                If DelayMeasurement.LengthRunMultiple("1 --> 2", SpeedFactorUpDown.Value, SignalSampleRate, Length, LengthUpDown.Value, MinSN, 0, 0, DelayRepetitionUpDown.Value, CurveFolder, WorkingDir, NetSignal, DelayResultsList, LengthTable, AbortDelayMeasurement) Then
                    CalculateElapsedTime(LengthTable)
                    ' Statistics runs only after a successful run. The two UpDown values give how
                    ' many of the highest and lowest results to leave out.
                    DelayMeasurement.Statistics("1 --> 2", DelayIgnoreHighestUpDown.Value, DelayIgnoreLowestUpDown.Value, NetSignal, DelayResultsList, DelayStatisticsList, LengthTable)
                Else
                    ' A user abort returns at once and skips every later step, including closing
                    ' the device, updating the grid and saving settings. Any other failure goes on
                    ' to the downlink.
                    If DelayMeasurement.ErrorMessage = "Aborted" Then Exit Sub
                End If
                If AbortDelayMeasurement = True Then Exit Sub
            End If
        End If

        'Downlink delay
        If DelayDownlinkCheckBox.Checked = True Then
            NetSignal = DateTime.Now.ToString
            ' Mirrors the uplink block with generator 2 and analyzer 1 and its own time tag.
            If LoadDelaySetup(2, 1) Then
                If KeepMonitorCheckBox.Checked = True Then SetUPVMonitor(2, 1)
                If DelayMeasurement.LengthRunMultiple("2 --> 1", SpeedFactorUpDown.Value, SignalSampleRate, Length, LengthUpDown.Value, MinSN, 0, 0, DelayRepetitionUpDown.Value, CurveFolder, WorkingDir, NetSignal, DelayResultsList, LengthTable, AbortDelayMeasurement) Then
                    CalculateElapsedTime(LengthTable)
                    DelayMeasurement.Statistics("2 --> 1", DelayIgnoreHighestUpDown.Value, DelayIgnoreLowestUpDown.Value, NetSignal, DelayResultsList, DelayStatisticsList, LengthTable)
                Else
                    If DelayMeasurement.ErrorMessage = "Aborted" Then Exit Sub
                End If
                If AbortDelayMeasurement = True Then Exit Sub
            End If
            If AbortDelayMeasurement = True Then Exit Sub
        End If

        UPVRemote.CloseUpx()

        ' Selects the newest statistics row only if there is one, because CurrentRowIndex would be
        ' -1 on an empty list.
        If DelayStatisticsList.Rows.Count > 0 Then
            DelayResultDataGrid.CurrentRowIndex = DelayStatisticsList.Rows.Count - 1
        End If
        EnableDelayResultButtons()

        ' The short delay runs before SaveSettings and is kept at the end of the run.
        Delay(100)
        SaveSettings()
    End Sub
    'Send a command to the UPx device and retrieve the error status
    '(errors will be handled/ checking one of the boolean variables after the command
    '  was being sent
    Private Sub UPVCommand(ByVal Command As String)
        ' UPVRemote sets UPVError and UPVErrorString, so the UI messages are pumped before the
        ' flag is read.
        UPVRemote.UPVCommand2(Command)
        Application.DoEvents()
        If UPVError = True Then
            Dim UPVErrorWindow As New UPVErrorMessage
            UPVErrorWindow.CommandText = Command
            UPVErrorWindow.MessageText = UPVErrorString
            ' Choosing Abort in the dialog only sets the shared Abort flag. Callers must check
            ' that flag themselves to stop their sequence.
            If UPVErrorWindow.ShowDialog = System.Windows.Forms.DialogResult.Abort Then
                Abort = True
            End If
            UPVErrorWindow.Dispose()
            UPVErrorWindow = Nothing
            ' Resets the error state so that the next command does not show the same error again.
            UPVRemote.ResetUPVErrorInfo()
        End If
    End Sub

    'Send a command to the UPx device and retrieve the error status
    '(errors will be handled/ checking one of the boolean variables after the command
    '  was being sent
    Private Function UPVQuery(ByVal Command As String) As String
        Dim ReturnValue As String
        ' The reply is kept and returned even when an error is reported. Callers get whatever
        ' UPVQuery2 returned, along with the dialog.
        ReturnValue = UPVRemote.UPVQuery2(Command)
        Application.DoEvents()
        If UPVError = True Then
            Dim UPVErrorWindow As New UPVErrorMessage
            UPVErrorWindow.CommandText = Command
            UPVErrorWindow.MessageText = UPVErrorString
            If UPVErrorWindow.ShowDialog = System.Windows.Forms.DialogResult.Abort Then
                Abort = True
            End If
            UPVErrorWindow.Dispose()
            UPVErrorWindow = Nothing
            UPVRemote.ResetUPVErrorInfo()
        End If
        Return ReturnValue
    End Function

    Private Sub ClearDelayResults()
        DelayResultTextBox.Clear()
        SNTextBox.Clear()
    End Sub

    Private Sub EnableMonitorControl(ByVal Enabled As Boolean)
        SourceGroupBox.Enabled = Enabled
        OutputGroupBox.Enabled = Enabled
        MonitorStateGroupBox.Enabled = Enabled
        VolumeGroupBox.Enabled = Enabled
    End Sub

    ''' <summary>
    ''' Sends the single row under the grid cursor to the MOS limit check. The cursor index is first
    ''' turned into an index in the underlying table.
    ''' </summary>
    Private Sub CheckMarkedMOSResult()
        Dim Selection(0) As Integer, MOSWindow As MOSLimitCheck
        ' When no row is current this stays at -1, and it is passed on as is.
        Selection(0) = ResultsDataGrid.CurrentRowIndex
        ' The table index of the row the grid shows there, in whatever order a header sorted it.
        If Selection(0) >= 0 Then Selection(0) = XMLData.Tables("Statistics").Rows.IndexOf(CurrentDataRow(XMLData, "Statistics"))
        MOSWindow = New MOSLimitCheck
        MOSWindow.IncludeComment = IncludeCommentCheckBox.Checked
        MOSWindow.CommentText = CommentText
        MOSWindow.IncludeDetails = IncludeDetailsCheckBox.Checked
        MOSWindow.IncludeDUT = IncludeDUTCheckBox.Checked
        MOSWindow.TestObject = TestObject
        MOSWindow.IncludeOperator = IncludeOperatorCheckBox.Checked
        MOSWindow.OperatorName = OperatorName
        MOSWindow.Preview = PreviewCheckBox.Checked
        MOSWindow.MOSLimitFile = MOSLimitFile
        MOSWindow.XMLData = XMLData
        MOSWindow.SelectedIndex = Selection
        MOSWindow.ExportDirectory = ExportDir
        MOSWindow.ShowDialog()
        ' Reads these back after the dialog closes, so a limit file or export folder chosen in the
        ' dialog is used next time.
        MOSLimitFile = MOSWindow.MOSLimitFile
        ExportDir = MOSWindow.ExportDirectory
        MOSWindow.Dispose()
        MOSWindow = Nothing
    End Sub

    ''' <summary>
    ''' Sends every Statistics row, as indices 0 to Count-1, to the MOS limit check. With 3 rows the
    ''' array is {0, 1, 2}.
    ''' </summary>
    Private Sub CheckAllMOSResults()
        Dim Selection() As Integer, MOSWindow As MOSLimitCheck
        Dim Counter As Integer
        ' With zero rows this creates an empty array. That case never reaches the dialog, because
        ' the check below shows a message instead.
        ReDim Selection(XMLData.Tables("Statistics").Rows.Count - 1)
        If XMLData.Tables("Statistics").Rows.Count > 0 Then
            For Counter = 0 To Selection.Length - 1
                Selection(Counter) = Counter
            Next
            MOSWindow = New MOSLimitCheck
            MOSWindow.IncludeComment = IncludeCommentCheckBox.Checked
            MOSWindow.CommentText = CommentText
            MOSWindow.IncludeDetails = IncludeDetailsCheckBox.Checked
            MOSWindow.IncludeDUT = IncludeDUTCheckBox.Checked
            MOSWindow.TestObject = TestObject
            MOSWindow.IncludeOperator = IncludeOperatorCheckBox.Checked
            MOSWindow.OperatorName = OperatorName
            MOSWindow.Preview = PreviewCheckBox.Checked
            MOSWindow.MOSLimitFile = MOSLimitFile
            MOSWindow.XMLData = XMLData
            MOSWindow.SelectedIndex = Selection
            MOSWindow.ExportDirectory = ExportDir
            MOSWindow.ShowDialog()
            MOSLimitFile = MOSWindow.MOSLimitFile
            ExportDir = MOSWindow.ExportDirectory
            MOSWindow.Dispose()
            MOSWindow = Nothing
        Else
            MessageBox.Show("Results list is empty.", "Check All Results", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Hand)
        End If
    End Sub

    ''' <summary>
    ''' Collects the indices of the Statistics rows whose "Select" column is true and passes them to
    ''' the MOS limit check. A DBNull in that column counts as not selected.
    ''' </summary>
    Private Sub CheckSelectedMOSResults()
        Dim Selection() As Integer, MOSWindow As MOSLimitCheck
        Dim Counter As Integer
        If XMLData.Tables("Statistics").Rows.Count > 0 Then
            For Counter = 0 To XMLData.Tables("Statistics").Rows.Count - 1
                If Not IsDBNull(XMLData.Tables("Statistics").Rows(Counter)("Select")) Then
                    If CBool(XMLData.Tables("Statistics").Rows(Counter)("Select")) Then
                        ' The array grows by one element for each hit. If no row is selected,
                        ' Selection stays Nothing when it is handed to the window.
                        If Selection Is Nothing Then
                            ReDim Selection(0)
                        Else
                            ReDim Preserve Selection(Selection.Length)
                        End If
                        Selection(Selection.Length - 1) = Counter
                    End If
                End If
            Next
            MOSWindow = New MOSLimitCheck
            MOSWindow.IncludeComment = IncludeCommentCheckBox.Checked
            MOSWindow.CommentText = CommentText
            MOSWindow.IncludeDetails = IncludeDetailsCheckBox.Checked
            MOSWindow.IncludeDUT = IncludeDUTCheckBox.Checked
            MOSWindow.TestObject = TestObject
            MOSWindow.IncludeOperator = IncludeOperatorCheckBox.Checked
            MOSWindow.OperatorName = OperatorName
            MOSWindow.Preview = PreviewCheckBox.Checked
            MOSWindow.MOSLimitFile = MOSLimitFile
            MOSWindow.XMLData = XMLData
            MOSWindow.SelectedIndex = Selection
            MOSWindow.ExportDirectory = ExportDir
            MOSWindow.ShowDialog()
            MOSLimitFile = MOSWindow.MOSLimitFile
            ExportDir = MOSWindow.ExportDirectory
            MOSWindow.Dispose()
            MOSWindow = Nothing
        Else
            MessageBox.Show("Results list is empty.", "Check Selected Results", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Hand)
        End If
    End Sub

    ''' <summary>
    ''' Works like CheckMarkedMOSResult, but on the DelayStatistics table, the delay grid, the delay
    ''' option check boxes and DelayLimitFile.
    ''' </summary>
    Private Sub CheckMarkedDelayResult()
        Dim Selection(0) As Integer, DelayWindow As DelayLimitCheck
        Selection(0) = DelayResultDataGrid.CurrentRowIndex
        ' Maps the grid cursor to the table row index, so a sorted grid still points at the right
        ' row.
        If Selection(0) >= 0 Then Selection(0) = XMLData.Tables("DelayStatistics").Rows.IndexOf(CurrentDataRow(XMLData, "DelayStatistics"))
        DelayWindow = New DelayLimitCheck
        DelayWindow.IncludeComment = DelayCommentCheckBox.Checked
        DelayWindow.CommentText = CommentText
        DelayWindow.IncludeDetails = DelayDetailsCheckBox.Checked
        DelayWindow.IncludeDUT = DelayDUTCheckBox.Checked
        DelayWindow.TestObject = TestObject
        DelayWindow.IncludeOperator = DelayOperatorCheckBox.Checked
        DelayWindow.OperatorName = OperatorName
        DelayWindow.Preview = DelayPreviewCheckBox.Checked
        DelayWindow.DelayLimitFile = DelayLimitFile
        DelayWindow.XMLData = XMLData
        DelayWindow.SelectedIndex = Selection
        DelayWindow.ExportDirectory = ExportDir
        DelayWindow.ShowDialog()
        DelayLimitFile = DelayWindow.DelayLimitFile
        ExportDir = DelayWindow.ExportDirectory
        DelayWindow.Dispose()
        DelayWindow = Nothing
    End Sub

    ''' <summary>
    ''' Passes every DelayStatistics row, as the indices 0 to Count-1, to the delay limit check. An
    ''' empty table shows a message instead.
    ''' </summary>
    Private Sub CheckAllDelayResults()
        Dim Selection() As Integer, DelayWindow As DelayLimitCheck
        Dim Counter As Integer
        ReDim Selection(XMLData.Tables("DelayStatistics").Rows.Count - 1)
        If XMLData.Tables("DelayStatistics").Rows.Count > 0 Then
            For Counter = 0 To Selection.Length - 1
                Selection(Counter) = Counter
            Next
            DelayWindow = New DelayLimitCheck
            DelayWindow.IncludeComment = DelayCommentCheckBox.Checked
            DelayWindow.CommentText = CommentText
            DelayWindow.IncludeDetails = DelayDetailsCheckBox.Checked
            DelayWindow.IncludeDUT = DelayDUTCheckBox.Checked
            DelayWindow.TestObject = TestObject
            DelayWindow.IncludeOperator = DelayOperatorCheckBox.Checked
            DelayWindow.OperatorName = OperatorName
            DelayWindow.Preview = DelayPreviewCheckBox.Checked
            DelayWindow.DelayLimitFile = DelayLimitFile
            DelayWindow.XMLData = XMLData
            DelayWindow.SelectedIndex = Selection
            DelayWindow.ExportDirectory = ExportDir
            DelayWindow.ShowDialog()
            DelayLimitFile = DelayWindow.DelayLimitFile
            ExportDir = DelayWindow.ExportDirectory
            DelayWindow.Dispose()
            DelayWindow = Nothing
        Else
            MessageBox.Show("Results list is empty.", "Check All Results", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Hand)
        End If
    End Sub

    ''' <summary>
    ''' Passes only the DelayStatistics rows whose "Select" value is true. Rows with DBNull are
    ''' skipped, and the result stays Nothing if none match.
    ''' </summary>
    Private Sub CheckSelectedDelayResults()
        Dim Selection() As Integer, DelayWindow As DelayLimitCheck
        Dim Counter As Integer
        If XMLData.Tables("DelayStatistics").Rows.Count > 0 Then
            For Counter = 0 To XMLData.Tables("DelayStatistics").Rows.Count - 1
                If Not IsDBNull(XMLData.Tables("DelayStatistics").Rows(Counter)("Select")) Then
                    If CBool(XMLData.Tables("DelayStatistics").Rows(Counter)("Select")) Then
                        If Selection Is Nothing Then
                            ReDim Selection(0)
                        Else
                            ReDim Preserve Selection(Selection.Length)
                        End If
                        Selection(Selection.Length - 1) = Counter
                    End If
                End If
            Next
            DelayWindow = New DelayLimitCheck
            DelayWindow.IncludeComment = DelayCommentCheckBox.Checked
            DelayWindow.CommentText = CommentText
            DelayWindow.IncludeDetails = DelayDetailsCheckBox.Checked
            DelayWindow.IncludeDUT = DelayDUTCheckBox.Checked
            DelayWindow.TestObject = TestObject
            DelayWindow.IncludeOperator = DelayOperatorCheckBox.Checked
            DelayWindow.OperatorName = OperatorName
            DelayWindow.Preview = DelayPreviewCheckBox.Checked
            DelayWindow.DelayLimitFile = DelayLimitFile
            DelayWindow.XMLData = XMLData
            DelayWindow.SelectedIndex = Selection
            DelayWindow.ExportDirectory = ExportDir
            DelayWindow.ShowDialog()
            DelayLimitFile = DelayWindow.DelayLimitFile
            ExportDir = DelayWindow.ExportDirectory
            DelayWindow.Dispose()
            DelayWindow = Nothing
        Else
            MessageBox.Show("Results list is empty.", "Check Selected Results", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Hand)
        End If
    End Sub
    ''' <summary>
    ''' Finds the program's install folder under Program Files. It first uses the folder the system
    ''' reports, then tries the 64-bit and 32-bit default paths. If none of them exists, or an
    ''' exception occurs, it shows a warning and returns an empty string.
    ''' </summary>
    Private Function ApplicationFolder() As String
        Dim AppFolder As String
        Dim ApplFolder As String
        ApplFolder = "\Bellefen&Prisator\1GA68 Live Network Test"
        Try
            AppFolder = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & ApplFolder
            If Directory.Exists(AppFolder) = False Then
                If Directory.Exists("C:\Program Files" & ApplFolder) Then
                    AppFolder = "C:\Program Files" & ApplFolder
                ElseIf Directory.Exists("C:\Program Files (x86)" & ApplFolder) Then
                    AppFolder = "C:\Program Files (x86)" & ApplFolder
                Else
                    AppFolder = String.Empty
                    MessageBox.Show("Program files directory not found." & ControlChars.NewLine & "'" & AppFolder & "'", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Catch ex As Exception
            AppFolder = String.Empty
            MessageBox.Show("Error during determination of program files directory.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        Return AppFolder
    End Function
    ''' <summary>
    ''' Opens the analysis window modally for the given file, setup and reference, together with
    ''' WorkingDir and the HasB2 flag, and disposes of it when it closes.
    ''' </summary>
    Private Sub FT_Analysis(ByVal FileName As String, ByVal SetupName As String, ByVal ReferenceName As String)

        Dim AnalysisWindow As Analysis
        AnalysisWindow = New Analysis(FileName, SetupName, WorkingDir, HasB2, ReferenceName)
        AnalysisWindow.ShowDialog()
        AnalysisWindow.Dispose()
        AnalysisWindow = Nothing
    End Sub

    ''' <summary>
    ''' Finds out whether the analyzer reports an installed option whose name begins with Name. It
    ''' sends the IEEE 488.2 "*OPT?" query and splits the reply at commas.
    ''' </summary>
    Private Function CheckOption(ByVal Name As String) As Boolean
        Dim OptionList As String
        Dim ResultList() As String
        Dim Counter As String
        Dim OptionFound As Boolean
        OptionFound = False
        ' If the connection cannot be opened, no query is sent and the result is False.
        If UPVRemote.InitiateUpx("localhost") Then
            OptionList = UPVQuery("*OPT?")
            ResultList = Split(OptionList, ",")
            For Each Counter In ResultList
                ' Uses a prefix match. Name "B2" matches an entry "B2" and also "B21", while a
                ' shorter entry is skipped so that Substring does not throw. Entries are not
                ' trimmed, so a space after a comma stops a match.
                If Counter.Length >= Name.Length Then
                    If Counter.Substring(0, Name.Length) = Name Then OptionFound = True
                End If
            Next
            UPVRemote.CloseUpx()
        End If
        Return OptionFound
    End Function

    ''' <summary>
    ''' Calibrates microphone 1 or 2 against an acoustic calibrator and shows its sensitivity. If
    ''' the user picks a file, it also saves the value to an .icl file and loads it back through
    ''' ReadCalibration. Channel must be 1 or 2, because it indexes two-element arrays at Channel -
    ''' 1.
    ''' </summary>
    Private Function MicCalibration(ByVal Channel As Byte) As Boolean
        Dim CalValueControl() As TextBox = {Mic1CalValueTextBox, Mic2CalValueTextBox}
        Dim CalFileControl() As TextBox = {Mic1CalFileTextBox, Mic2CalFileTextBox}
        Dim FileName As String
        Dim CalValue As Double
        Dim RefLevel As Double
        Dim CalFrequency As Double
        Dim Dim1 As String, Dim2 As Long
        Dim FreeField As Byte
        FreeField = 0
        Dim CalOK As Boolean
        CalOK = False
        Try
            ' 93.98 dB SPL is 1 Pa re 20 µPa, and the 10 Pa choice adds 20 dB. The level must
            ' match the calibrator setting in the UI.
            If Level10PaRadioButton.Checked Then
                RefLevel = 113.98
            Else
                RefLevel = 93.98
            End If
            If Frequency250HzRadioButton.Checked Then
                CalFrequency = 250
            Else
                CalFrequency = 1000
            End If
            UPVRemote.ResetUPVErrorInfo()
            UPVRemote.InitiateUpx("localhost")
            CalValue = AcousticCal.MicCalibration(WorkingDir & "\MicCal.SET", Channel, SelectiveCheckBox.Checked, RefLevel, CalFrequency)
            ' A result of 2.0E+38 or more counts as a failed calibration. Nothing is shown or
            ' saved, and the function returns False.
            If CalValue < 2.0E+38 Then
                ' Turns the dB value into mV/Pa. For example, CalValue = -120 gives 10^((-120 +
                ' 93.98) / 20) ≈ 0.0500, which is shown as "50.00 mV/Pa".
                CalValueControl(Channel - 1).Text = (1000 * 10 ^ ((CalValue + 93.98) / 20)).ToString("0.00") & " mV/Pa"

                With SaveFileDialog1
                    .Title = "Save microphone calibration as"
                    .FileName = "Mic" & Channel.ToString & "Cal.icl"
                    .Filter = "Microphone calibration files (*.icl)|*.icl"
                    .InitialDirectory = CalibDir
                    If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        CalFileControl(Channel - 1).Text = .FileName
                        FileName = .FileName

                        ' Row 1 of the table holds microphones. The mouth calibration later reads
                        ' this value as its reference.
                        _CalibrationDevice(1, Channel - 1).CalValue = CalValue
                        ' File number 4 is fixed. The .icl file holds the header string, one zero
                        ' byte and the value as a Double, in that order.
                        FileOpen(4, FileName, OpenMode.Binary)
                        Dim1 = "RS_UPV_CL"
                        FilePut(4, Dim1, , False)
                        FilePut(4, FreeField)
                        FilePut(4, CalValue)
                        FileClose(4)
                        ' Cuts the name at its last slash to keep only the folder.
                        ' "...\Cal\Mic1Cal.icl" becomes "...\Cal", which is the next dialog's
                        ' start folder.
                        CalibDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}), .FileName.Length - .FileName.LastIndexOfAny({"\"c, "/"c}))
                        ReadCalibration(.FileName, 1, Channel)
                    End If
                End With
                ' Set once the measurement succeeds, even if the user cancels the save dialog.
                CalOK = True
            End If
        Catch ex As Exception
            MessageBox.Show("Error in microphone calibration", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Runs after both success and a caught exception, so the connection is closed in either
        ' case.
        UPVRemote.CloseUpx()
        Return CalOK
    End Function

    ''' <summary>
    ''' Calibrates artificial ear 1 or 2 through the same microphone routine, with a higher
    ''' reference level. It writes the same .icl layout into row 2 of the table and mirrors the
    ''' value and file name into a second pair of text boxes. No result is returned.
    ''' </summary>
    Private Sub EarCalibration(ByVal Channel As Byte)
        Dim CalValueControl() As TextBox = {Ear1CalValueTextBox, Ear2CalValueTextBox}
        Dim CalFileControl() As TextBox = {Ear1CalFileTextBox, Ear2CalFileTextBox}
        Dim CalValueControl2() As TextBox = {Ear1CalValueTextBox2, Ear2CalValueTextBox2}
        Dim CalFileControl2() As TextBox = {Ear1CalFileTextBox2, Ear2CalFileTextBox2}
        Dim FileName As String
        Dim RefValue As Double
        Dim RefLevel As Double
        Dim CalFrequency As Double
        Dim Dim1 As String, Dim2 As Long
        Dim FreeField As Byte
        FreeField = 0
        Try
            RefLevel = 97.1 'Coupler with ~17 dB gain
            If Level10PaRadioButton.Checked Then
                ' Adds the same 20 dB step as the microphone path when the 10 Pa level is chosen.
                RefLevel += 20
            End If
            If Frequency250HzRadioButton.Checked Then
                CalFrequency = 250
            Else
                CalFrequency = 1000
            End If
            UPVRemote.ResetUPVErrorInfo()
            UPVRemote.InitiateUpx("localhost")
            RefValue = AcousticCal.MicCalibration(WorkingDir & "\MicCal.SET", Channel, SelectiveCheckBox.Checked, RefLevel, CalFrequency)
            If RefValue < 2.0E+38 Then
                CalValueControl(Channel - 1).Text = (1000 * 10 ^ ((RefValue + 93.98) / 20)).ToString("0.00") & " mV/Pa"
                ' The second set of text boxes always shows the same text as the first.
                CalValueControl2(Channel - 1).Text = CalValueControl(Channel - 1).Text
                With SaveFileDialog1
                    .Title = "Save ear calibration as"
                    .FileName = "Ear" & Channel.ToString & "Cal.icl"
                    .Filter = "Ear calibration files (*.icl)|*.icl"
                    .InitialDirectory = CalibDir
                    If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        CalFileControl(Channel - 1).Text = .FileName
                        CalFileControl2(Channel - 1).Text = .FileName
                        FileName = .FileName
                        _CalibrationDevice(2, Channel - 1).CalValue = RefValue
                        FileOpen(4, FileName, OpenMode.Binary)
                        Dim1 = "RS_UPV_CL"
                        FilePut(4, Dim1, , False)
                        FilePut(4, FreeField)
                        FilePut(4, RefValue)
                        FileClose(4)
                        CalibDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}), .FileName.Length - .FileName.LastIndexOfAny({"\"c, "/"c}))
                        ReadCalibration(.FileName, 2, Channel)
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Error in artificial ear calibration", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        UPVRemote.CloseUpx()
    End Sub

    ''' <summary>
    ''' Calibrates mouth 1 or 2 against the chosen reference microphone at a 89.3 target level over
    ''' the UpDown frequency range. It returns True only when the result was saved to an .ocl file
    ''' with its equalization file next to it.
    ''' </summary>
    Private Function MouthCalibration(ByVal Channel As Byte) As Boolean
        Dim SainLocation1() As TextBox = {Mouth1CalValueTextBox, Mouth2CalValueTextBox}
        Dim SainLocation2() As TextBox = {Mouth1CalFileTextBox, Mouth2CalFileTextBox}
        Dim SainLocation3() As TextBox = {Mouth1CalValueTextBox2, Mouth2CalValueTextBox2}
        Dim SainLocation4() As TextBox = {Mouth1CalFileTextBox2, Mouth2CalFileTextBox2}
        Dim FileName As String
        Dim SourceEqualFile As String
        Dim RefMic As Byte, ResultFile As Byte
        Dim RefValue As Double
        Dim StoreOK As Boolean
        StoreOK = False
        Dim Dim1 As String, Dim2 As Long
        ResultFile = 1
        Try
            ' Exiting here, before the device is opened, returns False, because StoreOK has not
            ' changed yet.
            If RefMic1RadioButton.Checked Then
                RefMic = 1
            ElseIf RefMic2RadioButton.Checked Then
                RefMic = 2
            Else
                MessageBox.Show("No calibrated reference microphone" & ControlChars.NewLine & _
                    "available for source calibration." & ControlChars.NewLine & _
                    "Calibrate reference microphone" & ControlChars.NewLine & _
                    "and try again!", _
                    Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Function
            End If
            UPVRemote.ResetUPVErrorInfo()
            UPVRemote.InitiateUpx("localhost")
            ' Uses the stored sensitivity of the reference microphone. If that microphone was
            ' never calibrated or loaded, the value it holds is whatever _CalibrationDevice
            ' contains.
            RefValue = AcousticCal.SourceCal(WorkingDir & "\SourceCal.SET", Channel, _
                                             RefMic, MouthSelectiveCheckBox.Checked, _CalibrationDevice(1, RefMic - 1).CalValue, _
                                             89.3, LowerFreqUpDown.Value, UpperFreqUpDown.Value, PointCountUpDown.Value)
            ' The same 2.0E+38 failure limit as the microphone path applies. On failure nothing is
            ' saved and the function returns False.
            If RefValue < 2.0E+38 Then
                SainLocation1(Channel - 1).Text = RefValue.ToString("#.##") & " dBV for 20 uPa"
                SainLocation3(Channel - 1).Text = SainLocation1(Channel - 1).Text

                With SaveFileDialog1
                    .Title = "Save mouth calibration as"
                    .FileName = "Mouth" & Channel.ToString & "Cal.ocl"
                    .Filter = "Mouth calibration files (*.ocl)|*.ocl"
                    .InitialDirectory = CalibDir
                    If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        SainLocation2(Channel - 1).Text = .FileName
                        SainLocation4(Channel - 1).Text = .FileName
                        FileName = .FileName
                        ' Swaps the last three characters for "veq", so "Mouth1Cal.ocl" gives
                        ' "Mouth1Cal.veq" in the same folder.
                        SourceEqualFile = FileName.Substring(0, FileName.Length - 3) & "veq"
                        ' File.Copy does not overwrite, so any older equalization file is deleted
                        ' first.
                        If File.Exists(SourceEqualFile) Then File.Delete(SourceEqualFile)
                        File.Copy(WorkingDir & "\SourceEqual.veq", SourceEqualFile)

                        ' Row 0 holds mouths. ReferenceSignalEqualization later reads CalValue and
                        ' EqualizationFileName from here.
                        _CalibrationDevice(0, Channel - 1).CalValue = RefValue
                        _CalibrationDevice(0, Channel - 1).TargetLevel = 89.3
                        _CalibrationDevice(0, Channel - 1).CalLowerFrequency = LowerFreqUpDown.Value
                        _CalibrationDevice(0, Channel - 1).CalUpperFrequency = UpperFreqUpDown.Value
                        _CalibrationDevice(0, Channel - 1).EqualizationFileName = SourceEqualFile

                        ' The .ocl layout is: header, one byte (1), the value as Double, the 89.3
                        ' target as Double, the lower and upper frequency as Doubles from the
                        ' UpDown values, then the equalization path. A reader must follow this
                        ' order.
                        FileOpen(4, FileName, OpenMode.Binary)
                        FilePut(4, "RS_UPV_CL", , False)
                        FilePut(4, ResultFile)
                        FilePut(4, RefValue)
                        FilePut(4, 89.3)
                        FilePut(4, CDbl(LowerFreqUpDown.Value))
                        FilePut(4, CDbl(UpperFreqUpDown.Value))
                        StringPut(4, SourceEqualFile)
                        FileClose(4)
                        ' Remembers the folder of the saved file as the start folder for the next
                        ' calibration dialog.
                        CalibDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}), .FileName.Length - .FileName.LastIndexOfAny({"\"c, "/"c}))
                        StoreOK = True
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Error in source calibration", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        UPVRemote.CloseUpx()
        Return StoreOK
    End Function

    ''' <summary>
    ''' Does an exact, case-sensitive linear search that always runs to the end of the list. An
    ''' empty list gives False.
    ''' </summary>
    Private Function IsContained(ByVal CheckString As String, ByVal StringList() As String) As Boolean
        Dim Counter As Integer
        Dim Found As Boolean
        Found = False
        For Counter = 0 To StringList.Length - 1
            If CheckString = StringList(Counter) Then
                Found = True
            End If
        Next
        Return Found
    End Function

    ''' <summary>
    ''' Prepares a test signal for playback through mouth GenChannel. It first creates the signal's
    ''' .cal file if it is missing, then prefilters the signal with that mouth's stored equalization
    ''' file and calibration value. Exceptions are not shown but written to the trace.
    ''' </summary>
    Private Sub ReferenceSignalEqualization(ByVal GenChannel As Byte, ByVal SignalFile As String, ByVal CalibDelay As Boolean)
        Dim AnyReader As New WaveFileReader
        Try
            ' Builds the .cal name by replacing the extension, so "Speech.wav" gives "Speech.cal".
            ' A name with no dot makes Remove throw, and that lands in the catch.
            If File.Exists(SignalFile.Remove(SignalFile.LastIndexOf("."c)) & ".cal") = False Then
                Measurements.CalibrateSignal(SignalFile)
            End If
            Application.DoEvents()
            UPVRemote.InitiateUpx("localhost")
            ' Requires a mouth calibration for GenChannel in row 0. Otherwise the equalization
            ' file name and value are whatever the table holds.
            Measurements.PreFilter(SignalFile, _CalibrationDevice(0, GenChannel - 1).EqualizationFileName, _CalibrationDevice(0, GenChannel - 1).CalValue, GenChannel, CalibDelay)
            UPVRemote.CloseUpx()
        Catch ex As Exception
            ' Closes every file opened with FileOpen, so a failure during file work leaves no file
            ' number locked.
            FileClose()
            ProgramMonitoring.AppendTrace(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The decoder and encoder buttons are the channel-2 counterparts of the mobile out and mobile
    ''' in buttons below.
    ''' </summary>
    Private Sub DecoderCalBrowseButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DecoderCalBrowseButton1.Click
        MobileOutCalBrowse(2)
    End Sub

    Private Sub EncoderCalBrowseButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncoderCalBrowseButton1.Click
        MobileInCalBrowse(2)
    End Sub

    Private Sub MobileInCalBrowseButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MobileInCalBrowseButton1.Click
        MobileInCalBrowse(1)
    End Sub

    Private Sub MobileOutCalBrowseButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MobileOutCalBrowseButton1.Click
        MobileOutCalBrowse(1)
    End Sub

    ''' <summary>
    ''' Shows the picture window without blocking, and the window is not disposed here, so several
    ''' schematics can be open at once.
    ''' </summary>
    Private Sub ShowSchematic(ByVal CaptionText As String, ByVal PictureFileName As String)
        Dim SchematicWindow As New PictureViewer(CaptionText, PictureFileName)
        SchematicWindow.Show()

    End Sub

    ''' <summary>
    ''' Builds the uplink picture name from the generator 1 and analyzer 2 modes, with "a" for
    ''' acoustic and "e" otherwise. An acoustic generator with an electrical analyzer gives
    ''' "1-2-a-e.png" in ProgramDir.
    ''' </summary>
    Private Sub ShowUplinkSchematicButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowUplinkSchematicButton.Click
        Dim PictureFilename As String
        PictureFilename = "1-2-"
        If Generator1AcousticRadioButton.Checked Then PictureFilename &= "a-" Else PictureFilename &= "e-"
        If Analyzer2AcousticRadioButton.Checked Then PictureFilename &= "a.png" Else PictureFilename &= "e.png"
        ShowSchematic("1 --> 2", ProgramDir & "\" & PictureFilename)
    End Sub

    ''' <summary>
    ''' Uses the same naming as the schematic button, with a .txt extension. The picture and the
    ''' instructions for a setup therefore always share a base name.
    ''' </summary>
    Private Sub ShowUplinkInstructionsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowUplinkInstructionsButton.Click
        Dim FileName As String
        FileName = "1-2-"
        If Generator1AcousticRadioButton.Checked Then FileName &= "a-" Else FileName &= "e-"
        If Analyzer2AcousticRadioButton.Checked Then FileName &= "a.txt" Else FileName &= "e.txt"
        ShowInstructions("1 --> 2", ProgramDir & "\" & FileName)
    End Sub

End Class
