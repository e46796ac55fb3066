' Runs MOS measurements over the rows of the signal list and keeps the resulting statistics
' tables. RunMarked, RunSelected and RunAll set Calib.MinimumDegradedLevel, load the uplink setup
' and then the downlink setup for each path that is ticked, and pass that path's acoustic flag to
' the Test routines. The Test routines open the instrument connection and call MeasureSignal for
' the marked, selected or all rows. MeasureSignal reads the signal's calibration file, derives a
' level offset and hands it to Calib.RunMultipleOnSingle, which fills ResultsList;
' Calib.SingleSignalStatistics then condenses each signal and MultipleSignalStatistics combines a
' run. The Clear routines delete statistics rows together with the result rows that share their
' AverageIdentifier, then renumber what is left.
Imports PELLEVO.NetworkTest.UPVRemote
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "   Data "
#Region "   Variables "
#End Region
#End Region

    ''' <summary>
    ''' Its Checked state and that of AutoGainRadioButton are passed to Calib.RunMultipleOnSingle as
    ''' two of its switches for every measurement.
    ''' </summary>
    Friend WithEvents NormalizeEachRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents AutoGainRadioButton As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' When checked, the Test routines switch TabControl1 to index 5 during a run.
    ''' </summary>
    Friend WithEvents ToResultsCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' After each signal, its current row is moved to the last row of StatisticsList.
    ''' </summary>
    Friend WithEvents ResultsDataGrid As System.Windows.Forms.DataGrid

#Region "   MOS Functions "
    ''' <summary>
    ''' Measures one row of SignalDataGrid, where column 6 is the folder, column 2 the file name
    ''' without extension, column 4 a level added to the offset and column 5 a tri-state level flag.
    ''' It returns False on a missing or malformed calibration file, on an exception, or when
    ''' UPVError is set after the run. Otherwise it returns what RunMultipleOnSingle returned.
    ''' Direction, NewRows and Break come back filled by RunMultipleOnSingle, and ResultsTable
    ''' receives its rows.
    ''' </summary>
    Private Function MeasureSignal(ByVal SignalTableRow As Integer, ByVal Identifier As String, ByRef ResultsTable As TableCollection.ResultDataTable, _
                                   ByRef Direction As String, ByRef NewRows() As DataRow, ByRef Break As Boolean, ByVal Acoustic As Boolean) As Boolean
        Dim Offset As Double
        Dim IEC As Double
        Dim Gain As Double
        Dim Generator As Double
        Dim ReferenceSignal As String
        Dim EqualizedSignal As String
        Dim ProcessSignal As String
        Dim DegradedFolder As String
        Dim EqualizedWav As String
        Dim CalibFile As String
        Dim LineContents As String
        Dim Channel As Byte
        ' ProgramStep is the caption handed to ProcessErrorMessage for every failure reported
        ' here.
        Dim ProgramStep As String = "Measure Signal"
        ' Despite its name, True means no problem so far. It is set False only when the
        ' calibration file is missing or its first line is not the expected header.
        Dim ErrorFlag As Boolean = True
        ' This stays 0 unless the acoustic calibration file has a fifth line.
        Dim ReferenceLevel As Double = 0
        Dim CurrentRow As Integer = SignalDataGrid.CurrentRowIndex
        Dim SignalLevel As Integer
        Dim Result As Boolean
        Dim SignalPath As String
        Try
            ' For folder "Sig" and name "abc" this gives "Sig\abc.wav".
            ReferenceSignal = SignalDataGrid.Item(SignalTableRow, 6) & "\" & _
                              SignalDataGrid.Item(SignalTableRow, 2) & _
                              ".wav"
            ' An empty folder is what RunMultipleOnSingle receives when degraded files are not to
            ' be stored.
            If StoreCheckBox.Checked Then
                DegradedFolder = DegradedFolderTextBox.Text
            Else
                DegradedFolder = String.Empty
            End If
            ResetUPVErrorInfo()
            ' Connects only if no connection is open. Every normal exit below calls CloseUpx, so
            ' the connection ends with this call either way.
            If Not UPVConnected Then
                InitiateUpx("localhost")
            End If
            ' Maps the tri-state column 5 to a number: DBNull gives -1, True gives 1 and False
            ' gives 0.
            If IsDBNull(SignalDataGrid.Item(SignalTableRow, 5)) Then
                SignalLevel = -1
            ElseIf CType(SignalDataGrid.Item(SignalTableRow, 5), Boolean) Then
                SignalLevel = 1
            Else
                SignalLevel = 0
            End If
            ' In the acoustic case the equalized files carry the generator channel in their names.
            ' For example, folder "Sig", name "abc" and channel 2 give "Sig\abc_eq2.wav" and
            ' "Sig\abc_eq2.cal".
            If Acoustic Then
                Channel = Calib.GetChannel()
                EqualizedWav = ReferenceSignal.Remove(ReferenceSignal.LastIndexOf("."c)) & "_eq" & Channel.ToString & ".wav"
                SignalPath = SignalDataGrid.Item(SignalTableRow, 6) & "\" & _
                             SignalDataGrid.Item(SignalTableRow, 2)
                EqualizedSignal = SignalPath & "_eq" & Channel.ToString & ".wav"
                ProcessSignal = SignalPath & "_eq" & Channel.ToString & ".cal"
                ' Creates the calibration file on demand. The existence test is repeated next
                ' because the equalization may not produce the file.
                If Not File.Exists(ProcessSignal) Then
                    ReferenceSignalEqualization(Channel, ReferenceSignal, True)
                End If
                If File.Exists(ProcessSignal) Then
                    ' Uses legacy file number 5. The Finally block closes it even when LineInput
                    ' throws on a file that ends early.
                    FileOpen(5, ProcessSignal, OpenMode.Input)
                    Try
                        LineContents = LineInput(5)
                        ' The header line must match exactly. The next four lines hold IEC, Gain,
                        ' Offset and Generator in that order. Val turns non-numeric text into 0.
                        If LineContents = "UPV_1GA62_SCL" Then
                            LineContents = LineInput(5)
                            IEC = Val(LineContents)
                            LineContents = LineInput(5)
                            Gain = Val(LineContents)
                            LineContents = LineInput(5)
                            Offset = Val(LineContents)
                            LineContents = LineInput(5)
                            Generator = Val(LineContents)
                            ' The reference level line is optional, so older calibration files
                            ' with only four values still load.
                            If Not EOF(5) Then
                                LineContents = LineInput(5)
                                ReferenceLevel = Val(LineContents)
                            End If
                        Else
                            MeasureBox.Hide()
                            ProcessErrorMessage(ProgramStep, "Invalid content in file" & vbNewLine & "'" & ProcessSignal _
                                                & "'", String.Empty, "Error")
                            ErrorFlag = False
                        End If
                    Finally
                        FileClose(5)
                    End Try
                    ' The Offset read from the file is replaced here. For example, IEC = 10,
                    ' Generator = 1 and column 4 = 0 give -10 - 4.7 + 0 + 0 = -14.7. After a bad
                    ' header, Generator is 0 and Log10 yields negative infinity, but ErrorFlag
                    ' ends the call before Offset is used.
                    Offset = -IEC - 4.7 + 20 * Math.Log10(Generator) + SignalDataGrid.Item(SignalTableRow, 4)
                Else
                    MeasureBox.Hide()
                    ProcessErrorMessage(ProgramStep, "File '" & ProcessSignal & "' missing.", String.Empty, "Error")
                    ErrorFlag = False
                End If
            Else
                ' The electric path has no equalized file. An empty EqualizedWav is passed on, and
                ' the calibration file is simply "<folder>\<name>.cal".
                EqualizedWav = String.Empty
                SignalPath = SignalDataGrid.Item(SignalTableRow, 6) & "\" & _
                             SignalDataGrid.Item(SignalTableRow, 2)
                ProcessSignal = SignalPath & ".cal"
                ' Measurements.CalibrateSignal is expected to write the .cal file next to the
                ' reference wav. The following existence check catches the case where it did not.
                If Not File.Exists(ProcessSignal) Then
                    Measurements.CalibrateSignal(ReferenceSignal)
                End If
                If File.Exists(ProcessSignal) Then
                    FileOpen(5, ProcessSignal, OpenMode.Input)
                    Try
                        LineContents = LineInput(5)
                        ' Only the header, IEC and Gain are read in this case.
                        If LineContents = "UPV_1GA62_SCL" Then
                            LineContents = LineInput(5)
                            IEC = Val(LineContents)
                            LineContents = LineInput(5)
                            Gain = Val(LineContents)
                        Else
                            MeasureBox.Hide()
                            ProcessErrorMessage(ProgramStep, "Invalid content in file" & vbNewLine & "'" & ProcessSignal _
                                                & "'", String.Empty, "Error")
                            ErrorFlag = False
                        End If
                    Finally
                        FileClose(5)
                    End Try
                    ' For example, IEC = 3 and column 4 = -1 give -3 - 22.14 - 1 = -26.14.
                    Offset = -IEC - 22.14 + SignalDataGrid.Item(SignalTableRow, 4)
                Else
                    MeasureBox.Hide()
                    ProcessErrorMessage(ProgramStep, "File '" & ProcessSignal & "' missing.", String.Empty, "Error")
                    ErrorFlag = False
                End If
            End If
            ' Errors have already been reported to the user, so this only closes the connection
            ' and reports failure.
            If Not ErrorFlag Then
                CloseUpx()
                Return False
            End If
            ' Passes the repetition count, both level switches, the degraded folder and the
            ' identifier. ResultsTable, Direction, NewRows and Break are filled in by this call.
            Result = Calib.RunMultipleOnSingle(ReferenceSignal, EqualizedWav, Offset, SignalLevel, _
                                               CInt(RepetitionNumericUpDown.Value), AutoGainRadioButton.Checked, _
                                               NormalizeEachRadioButton.Checked, DegradedFolder, Identifier, 0, _
                                               ResultsTable, Direction, NewRows, Break, ReferenceLevel)
            CloseUpx()
            ' Runs on the rows RunMultipleOnSingle returned in NewRows, before the UPVError check.
            Call CalculateElapsedTime(NewRows)
            ' When UPVError is set, control falls to the end of the function, which returns the
            ' default False.
            If Not UPVError Then
                Return Result
            End If
        Catch ex As Exception
            ' Any exception, including a bad cast of a grid cell, ends up here. The connection is
            ' not closed on this path.
            MessageBox.Show("Error in measurement.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Uses the channel reported by Calib to choose which generator's acoustic radio button
    ''' applies. Channel 1 maps to index 0. A channel outside 1 or 2 raises an index exception.
    ''' </summary>
    Private Sub TestMarkedSignal()
        Dim ParameterSets() As RadioButton = {Generator1AcousticRadioButton, Generator2AcousticRadioButton}
        Dim Channel As Byte
        Dim Acoustic As Boolean
        If InitiateUpx("localhost") Then
            Channel = Calib.GetChannel
            Acoustic = ParameterSets(Channel - 1).Checked
            Call TestMarkedSignal(Acoustic)
            CloseUpx()
        Else
            MessageBox.Show("No connection to UPV firmware." & vbNewLine & _
                            "Check whether UPV firmware is running and try again!", _
                            Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Measures only the row under the SignalDataGrid cursor. The identifier is the current time
    ''' to the tick (round-trip format), as for every identifier of a MOS run.
    ''' </summary>
    Private Sub TestMarkedSignal(ByVal Acoustic As Boolean)
        Dim MeasureIdentifier As String = Date.Now.ToString("o")
        Dim Direction As String
        Dim Break As Boolean = False
        Dim NewRows() As DataRow
        If InitiateUpx("localhost") Then
            If StoreCheckBox.Checked Then
                ' Asks about saving degraded files once, before the measurement starts.
                Call ConfirmSaveDegraded()
            End If
            ' Statistics are computed only when the measurement succeeded. A failed measurement
            ' leaves the results grid and buttons untouched.
            If MeasureSignal(SignalDataGrid.CurrentRowIndex, MeasureIdentifier, ResultsList, Direction, NewRows, Break, Acoustic) Then
                ResetUPVErrorInfo()
                ' Summarises the new rows under the same identifier, dropping the number of
                ' highest and lowest results set in the two up-down controls.
                Call Calib.SingleSignalStatistics(Direction, CStr(SignalDataGrid.Item(SignalDataGrid.CurrentRowIndex, 2)), _
                                                  CInt(IgnoreHighestNumericUpDown.Value), _
                                                  CInt(IgnoreLowestNumericUpDown.Value), MeasureIdentifier, _
                                                  ResultsList, StatisticsList, NewRows)
                ResultsDataGrid.CurrentRowIndex = StatisticsList.Rows.Count - 1
                EnableMOSResultButtons()
                If ToResultsCheckBox.Checked Then
                    TabControl1.SelectedIndex = 5
                End If
            End If
            CloseUpx()
        Else
            MessageBox.Show("No connection to UPV firmware." & vbNewLine & _
                            "Check whether UPV firmware is running and try again!", _
                            Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Measures the marked row once per ticked path, uplink first. If no path is ticked, the user
    ''' may measure with whatever setup is loaded.
    ''' </summary>
    Private Sub RunMarked()
        Dim ToResultsPathCheckBoxes() As CheckBox = {UplinkCheckBox, DownlinkCheckBox}
        Dim ToResultsParameterSets() As RadioButton = {Generator1AcousticRadioButton, Generator2AcousticRadioButton}
        Dim Index As Integer
        Dim Result As Boolean
        Dim Acoustic As Boolean
        ' Only this entry point checks for an empty signal list before measuring.
        If XMLData.Tables.Item("Signal").Rows.Count > 0 Then
            If Not UplinkCheckBox.Checked And Not DownlinkCheckBox.Checked Then
                If MessageBox.Show("No path selected." & vbNewLine & _
                                "Measure with currently loaded setup?", "Run Marked", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Call TestMarkedSignal()
                End If
            Else
                If MinLevelCheckBox.Checked Then
                    ' When the minimum-level check box is cleared, -250 is used as the threshold.
                    Calib.MinimumDegradedLevel = CDbl(MinLevelUpDown.Value)
                Else
                    Calib.MinimumDegradedLevel = -250
                End If
                For Index = 0 To 1
                    If ToResultsPathCheckBoxes(Index).Checked Then
                        Select Case Index
                            Case 0
                                ' For the uplink path LoadSetup receives 1 and 2; for the downlink
                                ' path the arguments are swapped.
                                Result = LoadSetup(1, 2, String.Empty, False)
                            Case 1
                                Result = LoadSetup(2, 1, String.Empty, False)
                        End Select
                        If Result Then
                            ' The acoustic flag is taken from the radio button of the same index
                            ' as the path, so uplink uses generator 1's button.
                            Acoustic = ToResultsParameterSets(Index).Checked
                            Call TestMarkedSignal(Acoustic)
                            ' An abort in the first path also skips the second path.
                            If Calib.ErrorMessage = "Aborted" Then
                                Exit Sub
                            End If
                        End If
                    End If
                Next
            End If
        Else
            MessageBox.Show("Signal list is empty.", "Run Marked", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub TestSelectedSignals()
        Dim ParameterSets() As RadioButton = {Generator1AcousticRadioButton, Generator2AcousticRadioButton}
        Dim Channel As Byte
        Dim Acoustic As Boolean
        If InitiateUpx("localhost") Then
            Channel = Calib.GetChannel
            Acoustic = ParameterSets(Channel - 1).Checked
            Call TestSelectedSignals(Acoustic)
            CloseUpx()
        Else
            System.Windows.Forms.MessageBox.Show("No connection to UPV firmware." & vbNewLine & _
                            "Check whether UPV firmware is running and try again!", _
                            Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Measures every row whose column 1 is checked. Each measured row gets its own time-stamp
    ''' identifier, and the per-signal statistics rows are combined at the end.
    ''' </summary>
    Private Sub TestSelectedSignals(ByVal Acoustic As Boolean)
        Dim Index As Integer = 0
        Dim MeasureIdentifier() As String
        Dim ErrorFlag As Boolean = True
        Dim Direction As String
        Dim Break As Boolean = False
        Dim NewRows() As DataRow
        Dim StatisticsRows() As DataRow
        If InitiateUpx("localhost") Then
            If StoreCheckBox.Checked Then
                ConfirmSaveDegraded()
            End If
            Do
                If ToResultsCheckBox.Checked Then
                    TabControl1.SelectedIndex = 5
                End If
                ' Lets the form repaint and process the tab switch between signals.
                Application.DoEvents()
                If CType(SignalDataGrid.Item(Index, 1), Boolean) Then
                    ' Grows the identifier array by one for each measured row. For example, the
                    ' third selected row raises its length to 3 and writes index 2.
                    If MeasureIdentifier Is Nothing Then
                        ReDim Preserve MeasureIdentifier(0)
                    Else
                        ReDim Preserve MeasureIdentifier(MeasureIdentifier.Length)
                    End If
                    MeasureIdentifier(MeasureIdentifier.Length - 1) = Date.Now.ToString("o")
                    ' The And keeps ErrorFlag False once any signal has failed, which ends the
                    ' loop below.
                    ErrorFlag = ErrorFlag And MeasureSignal(Index, MeasureIdentifier(MeasureIdentifier.Length - 1), ResultsList, Direction, NewRows, Break, Acoustic)
                    ' Break and an abort both leave the routine at once, so neither the combined
                    ' statistics nor CloseUpx below run.
                    If Break Then
                        Exit Sub
                    End If
                    If Calib.ErrorMessage = "Aborted" Then
                        Exit Sub
                    End If
                    If ErrorFlag Then
                        If StatisticsRows Is Nothing Then
                            ' The upper bound comes from MeasureIdentifier. Since a failure ends
                            ' the loop, both arrays have the same length and the same index for a
                            ' signal.
                            ReDim Preserve StatisticsRows(0)
                        Else
                            ReDim Preserve StatisticsRows(MeasureIdentifier.Length - 1)
                        End If
                        Call ResetUPVErrorInfo()
                        StatisticsRows(StatisticsRows.Length - 1) = Calib.SingleSignalStatistics(Direction, CStr(SignalDataGrid.Item(Index, 2)), _
                                                                                                CInt(IgnoreHighestNumericUpDown.Value), _
                                                                          CInt(IgnoreLowestNumericUpDown.Value), _
                                                                          MeasureIdentifier(MeasureIdentifier.Length - 1), _
                                                                          ResultsList, StatisticsList, NewRows)
                        ' An instrument error during the statistics call stops the whole run
                        ' without combining the results.
                        If UPVError Then
                            Exit Sub
                        End If
                        ' Settings are saved after every signal, so finished work is kept if a
                        ' later signal stops the run.
                        Call SaveSettings()
                    End If
                    ResultsDataGrid.CurrentRowIndex = StatisticsList.Rows.Count - 1
                    EnableMOSResultButtons()
                End If
                Index += 1
            Loop Until Index = SignalDataGrid.DataSource.Count Or Not ErrorFlag
            If ErrorFlag Then
                ' Combines the per-signal statistics rows of this run, weighting by length when
                ' that radio button is checked.
                Call Calib.MultipleSignalStatistics(StatisticsRows, LengthWeightRadioButton.Checked, StatisticsList)
                ResultsDataGrid.CurrentRowIndex = StatisticsList.Rows.Count - 1
                Call SaveSettings()
            End If
            CloseUpx()
        Else
            MessageBox.Show("No connection to UPV firmware." & vbNewLine & _
                            "Check whether UPV firmware is running and try again!", _
                            Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Runs the selected signals for each ticked path in the same order and with the same
    ''' minimum-level handling as RunMarked.
    ''' </summary>
    Private Sub RunSelected()
        Dim PathCheckBoxes() As CheckBox = {UplinkCheckBox, DownlinkCheckBox}
        Dim ParameterSets() As RadioButton = {Generator1AcousticRadioButton, Generator2AcousticRadioButton}
        Dim Index As Integer
        Dim Result As Boolean
        Dim Acoustic As Boolean
        If Not UplinkCheckBox.Checked And Not DownlinkCheckBox.Checked Then
            If MessageBox.Show("No path selected." & vbNewLine & _
                            "Measure with currently loaded setup?", "Run Marked", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Call TestSelectedSignals()
            End If
        Else
            If MinLevelCheckBox.Checked Then
                Calib.MinimumDegradedLevel = CDbl(MinLevelUpDown.Value)
            Else
                Calib.MinimumDegradedLevel = -250
            End If
            For Index = 0 To 1
                If PathCheckBoxes(Index).Checked Then
                    Select Case Index
                        Case 0
                            Result = LoadSetup(1, 2, String.Empty, False)
                        Case 1
                            Result = LoadSetup(2, 1, String.Empty, False)
                    End Select
                    If Result Then
                        Acoustic = ParameterSets(Index).Checked
                        Call TestSelectedSignals(Acoustic)
                        If Calib.ErrorMessage = "Aborted" Then
                            Exit Sub
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub TestAllSignals()
        Dim ParameterSets() As RadioButton = {Generator1AcousticRadioButton, Generator2AcousticRadioButton}
        Dim Channel As Byte
        Dim Acoustic As Boolean
        If InitiateUpx("localhost") Then
            Channel = Calib.GetChannel
            Acoustic = ParameterSets(Channel - 1).Checked
            Call TestAllSignals(Acoustic)
            CloseUpx()
        Else
            MessageBox.Show("No connection to UPV firmware." & vbNewLine & _
                            "Check whether UPV firmware is running and try again!", _
                            Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Measures every row of the grid in order, without looking at the selection column. One
    ''' AverageIdentifier taken at the start is shared by all signals of the run.
    ''' </summary>
    Private Sub TestAllSignals(ByVal Acoustic As Boolean)
        Dim Index As Integer = 0
        Dim Signals As Integer = 0
        Dim MeasureIdentifier() As String
        Dim AverageIdentifier As String
        Dim ErrorFlag As Boolean = True
        Dim Direction As String
        Dim Break As Boolean = False
        Dim NewRows() As DataRow
        Dim StatisticsRows() As DataRow
        ' Unlike the other Test routines, this switches the tab once before connecting rather than
        ' once per signal.
        If ToResultsCheckBox.Checked Then
            TabControl1.SelectedIndex = 5
        End If
        Application.DoEvents()
        If InitiateUpx("localhost") Then
            If StoreCheckBox.Checked Then
                Call ConfirmSaveDegraded()
            End If
            AverageIdentifier = Date.Now.ToString("o")
            Do
                If MeasureIdentifier Is Nothing Then
                    ReDim Preserve MeasureIdentifier(0)
                Else
                    ReDim Preserve MeasureIdentifier(MeasureIdentifier.Length)
                End If
                ' Each signal still gets its own identifier, distinct from the run's
                ' AverageIdentifier.
                MeasureIdentifier(MeasureIdentifier.Length - 1) = Date.Now.ToString("o")
                ErrorFlag = ErrorFlag And MeasureSignal(Index, MeasureIdentifier(MeasureIdentifier.Length - 1), ResultsList, Direction, NewRows, Break, Acoustic)
                If Break Then
                    Exit Sub
                End If
                If Calib.ErrorMessage = "Aborted" Then
                    Exit Sub
                End If
                If ErrorFlag Then
                    If StatisticsRows Is Nothing Then
                        ReDim Preserve StatisticsRows(0)
                    Else
                        ' As in TestSelectedSignals, this keeps StatisticsRows the same length as
                        ' MeasureIdentifier.
                        ReDim Preserve StatisticsRows(MeasureIdentifier.Length - 1)
                    End If
                    Call ResetUPVErrorInfo()
                    StatisticsRows(StatisticsRows.Length - 1) = Calib.SingleSignalStatistics(Direction, CStr(SignalDataGrid.Item(Index, 2)), _
                                                              CInt(IgnoreHighestNumericUpDown.Value), _
                                                              CInt(IgnoreLowestNumericUpDown.Value), _
                                                              MeasureIdentifier(MeasureIdentifier.Length - 1), _
                                                              ResultsList, StatisticsList, NewRows)
                    ' Tags the statistics row with the run identifier, so all signals of one Run
                    ' All can be found together.
                    StatisticsRows(StatisticsRows.Length - 1).Item("SignalAverageIdentifier") = AverageIdentifier
                    If UPVError Then
                        Exit Sub
                    End If
                    Call SaveSettings()
                End If
                ResultsDataGrid.CurrentRowIndex = StatisticsList.Rows.Count - 1
                EnableMOSResultButtons()
                Index += 1
            Loop Until Index = SignalDataGrid.DataSource.Count Or Not ErrorFlag
            If ErrorFlag Then
                Call Calib.MultipleSignalStatistics(StatisticsRows, LengthWeightRadioButton.Checked, StatisticsList)
                ResultsDataGrid.CurrentRowIndex = StatisticsList.Rows.Count - 1
                Call Delay(100)
                Call SaveSettings()
            End If
            CloseUpx()
        Else
            MessageBox.Show("No connection to UPV firmware." & vbNewLine & _
                            "Check whether UPV firmware is running and try again!", "1GA68", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Measures all signals for each ticked path, uplink first. An abort skips the remaining path.
    ''' </summary>
    Private Sub RunAll()
        Dim PathCheckBoxes() As CheckBox = {UplinkCheckBox, DownlinkCheckBox}
        Dim ParameterSets() As RadioButton = {Generator1AcousticRadioButton, Generator2AcousticRadioButton}
        Dim Index As Integer
        Dim Result As Boolean
        Dim Acoustic As Boolean
        If Not UplinkCheckBox.Checked And Not DownlinkCheckBox.Checked Then
            If MessageBox.Show("No path selected." & vbNewLine & _
                            "Measure with currently loaded setup?", "Run All", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Call TestAllSignals()
            End If
        Else
            If MinLevelCheckBox.Checked Then
                Calib.MinimumDegradedLevel = CDbl(MinLevelUpDown.Value)
            Else
                Calib.MinimumDegradedLevel = -250
            End If
            For Index = 0 To 1
                If PathCheckBoxes(Index).Checked Then
                    Select Case Index
                        Case 0
                            Result = LoadSetup(1, 2, String.Empty, False)
                        Case 1
                            Result = LoadSetup(2, 1, String.Empty, False)
                    End Select
                    If Result Then
                        Acoustic = ParameterSets(Index).Checked
                        Call TestAllSignals(Acoustic)
                        If Calib.ErrorMessage = "Aborted" Then
                            Exit Sub
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Deletes the current statistics row and all Result rows that share its AverageIdentifier,
    ''' then renumbers the "No" column from 1.
    ''' </summary>
    Private Sub ClearMarkedResult()
        Dim ResultsView As DataView = XMLData.DefaultViewManager.CreateDataView(XMLData.Tables.Item("Result"))
        Dim Position As Integer
        Dim Index As Integer
        Dim MarkedRow As DataRow
        If XMLData.Tables.Item("Statistics").Rows.Count > 0 Then
            ' DataView.Find searches on the sort key, so the sort must be set before any lookup.
            ResultsView.Sort = "AverageIdentifier"
            ' The grid's current row as it is shown, in whatever order a column header sorted it.
            MarkedRow = CurrentDataRow(XMLData, "Statistics")
            Position = ResultsView.Find(MarkedRow.Item("AverageIdentifier"))
            ' Each deletion shifts the positions in the view, so Find is repeated until no
            ' matching row is left.
            While Position <> -1
                ResultsView.Delete(Position)
                Position = ResultsView.Find(MarkedRow.Item("AverageIdentifier"))
            End While
            MarkedRow.Delete()
            ' Renumbers the remaining rows 1, 2, 3 in table order, so the numbering has no gaps
            ' after the deletion.
            For Index = 0 To XMLData.Tables.Item("Statistics").Rows.Count - 1
                XMLData.Tables.Item("Statistics").Rows(Index).Item("No") = Index + 1
            Next
            Call EnableMOSResultButtons()
        Else
            MessageBox.Show("Results list is empty.", "Clear Marked Result", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as ClearMarkedResult, applied to the delay tables DelayStatistics and
    ''' DelayResult.
    ''' </summary>
    Private Sub ClearMarkedDelayResult()
        Dim ResultsView As DataView = XMLData.DefaultViewManager.CreateDataView(XMLData.Tables.Item("DelayResult"))
        Dim Position As Integer
        Dim Index As Integer
        Dim MarkedRow As DataRow
        If XMLData.Tables.Item("DelayStatistics").Rows.Count > 0 Then
            ResultsView.Sort = "AverageIdentifier"
            ' The delay statistics row that is current in the grid's parent view, in whatever order
            ' a column header sorted it.
            MarkedRow = CurrentDataRow(XMLData, "DelayStatistics")
            Position = ResultsView.Find(MarkedRow.Item("AverageIdentifier"))
            While Position <> -1
                ResultsView.Delete(Position)
                Position = ResultsView.Find(MarkedRow.Item("AverageIdentifier"))
            End While
            MarkedRow.Delete()
            For Index = 0 To XMLData.Tables.Item("DelayStatistics").Rows.Count - 1
                XMLData.Tables.Item("DelayStatistics").Rows(Index).Item("No") = Index + 1
            Next
            Call EnableDelayResultButtons()
        Else
            MessageBox.Show("Results list is empty.", "Clear Marked result", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Deletes every statistics row whose Select cell is True, along with its Result rows, then
    ''' renumbers the rest. A DBNull Select cell counts as not selected.
    ''' </summary>
    Private Sub ClearSelectedResults()
        Dim ResultsView As DataView = XMLData.DefaultViewManager.CreateDataView(XMLData.Tables.Item("Result"))
        Dim Position As Integer
        Dim Index As Integer
        ' Starting from an empty array rather than Nothing, each ReDim below grows it by one. For
        ' example, length 0 becomes 1, and index 0 receives the first row.
        Dim DeleteRows() As Integer = {}
        Try
            If XMLData.Tables.Item("Statistics").Rows.Count > 0 Then
                ResultsView.Sort = "AverageIdentifier"
                For Index = 0 To XMLData.Tables.Item("Statistics").Rows.Count - 1
                    If Not IsDBNull(XMLData.Tables.Item("Statistics").Rows(Index).Item("Select")) Then
                        If CType(XMLData.Tables.Item("Statistics").Rows(Index).Item("Select"), Boolean) Then
                            ' Result rows are removed while scanning, but the statistics rows are
                            ' only noted here so that indices stay valid during the loop.
                            Position = ResultsView.Find(XMLData.Tables.Item("Statistics").Rows(Index).Item("AverageIdentifier"))
                            While Position <> -1
                                ResultsView.Delete(Position)
                                Position = ResultsView.Find(XMLData.Tables.Item("Statistics").Rows(Index).Item("AverageIdentifier"))
                            End While
                            If DeleteRows Is Nothing Then
                                ReDim Preserve DeleteRows(0)
                            Else
                                ReDim Preserve DeleteRows(DeleteRows.Length)
                            End If
                            DeleteRows(DeleteRows.Length - 1) = Index
                        End If
                    End If
                Next
                ' Deleting from the highest index down keeps the noted lower indices pointing at
                ' the same rows.
                For Index = DeleteRows.Length - 1 To 0 Step -1
                    XMLData.Tables.Item("Statistics").Rows(DeleteRows(Index)).Delete()
                Next
                For Index = 0 To XMLData.Tables.Item("Statistics").Rows.Count - 1
                    XMLData.Tables.Item("Statistics").Rows(Index).Item("No") = Index + 1
                Next
                Call EnableMOSResultButtons()
            Else
                MessageBox.Show("Results list is empty.", "Clear Selected Results", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' Any failure while deleting or renumbering ends here with a single message. Rows
            ' deleted before the failure stay deleted.
            MessageBox.Show("Error deleting selected table rows.", "Clear Selected Results", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

End Class
