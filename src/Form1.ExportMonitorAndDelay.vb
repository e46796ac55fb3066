' Exports the measurement and delay tables to tab- or comma-separated text, drives the UPV audio
' monitor and speaker volume over its remote connection, plays a file through the instrument and
' runs single delay measurements. The three SetUPVMonitor overloads share one pattern: stop
' UPVConnectionTimer, reuse an open connection or open one to localhost, send commands, then close
' the connection only if they opened it. MeasureUplinkDelay and MeasureDownlinkDelay open the
' connection, load a delay setup, optionally route the monitor with a fixed channel pair, then
' call SingleDelayMeasurement, which fills the result text boxes and writes Curve.txt. Both export
' methods and SingleDelayMeasurement write through VB file number 1.
Imports System.IO
Imports RS.RSODevices.RSOComm.TMCImplementations
Imports PELLEVO.NetworkTest.CMUCalFunctions
Imports PELLEVO.NetworkTest.Headsets5


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows written to the "Result" section of ExportResults; the column one before the last is not
    ''' exported.
    ''' </summary>
    Private ResultsList As TableCollection.ResultDataTable
    ''' <summary>
    ''' Rows written to the "Statistics" section of ExportResults; column 1 and the last column are
    ''' skipped on export.
    ''' </summary>
    Private StatisticsList As TableCollection.StatisticsDataTable
    ''' <summary>
    ''' Rows written to the "Delay Result" section of ExportDelayResults; every column is exported.
    ''' </summary>
    Private DelayResultsList As TableCollection.DelayResultDataTable
    ''' <summary>
    ''' Rows written to the "Delay Statistics" section; column 1 is skipped on export.
    ''' </summary>
    Private DelayStatisticsList As TableCollection.DelayStatisticsDataTable
    ''' <summary>
    ''' Passed unchanged to LengthDelayMeasurement on every single delay measurement.
    ''' </summary>
    Private MinSN As Double
    ''' <summary>
    ''' Reset to zero with CurrentRowIndex when a print job ends, so the next print starts again
    ''' from the beginning.
    ''' </summary>
    Private CurrentPosition As Integer
    Private CurrentRowIndex As Integer

    ''' <summary>
    ''' Folder of the last successful export, offered as the starting folder in the next save
    ''' dialog. It is Nothing until the first export succeeds.
    ''' </summary>
    Private ExportDir As String

    ''' <summary>
    ''' Writes two sections to one file: a "Statistics" header line and rows, then a "Result" header
    ''' line and rows. The save dialog's filter choice sets the separator. Cancelling the dialog
    ''' writes nothing and leaves ExportDir unchanged.
    ''' </summary>
    Private Sub ExportResults()
        Try
            With SaveFileDialog1
                .Title = "Results File"
                .FileName = "Curve"
                .Filter = "Tab Separated Text File (*.txt)|*.txt|" & _
                                            "Comma Separated File (*.csv)|*.csv"
                .InitialDirectory = ExportDir
                If .ShowDialog = DialogResult.OK Then
                    FileOpen(1, .FileName, OpenMode.Output)
                    Dim sep As Char
                    ' FilterIndex is 1-based, so 1 is the .txt entry (tab) and anything else, here
                    ' only the .csv entry, gives a comma.
                    If .FilterIndex = 1 Then
                        sep = Microsoft.VisualBasic.ControlChars.Tab
                    Else
                        sep = CChar(",")
                    End If
                    Dim i, j As Integer
                    Dim line As String

                    PrintLine(1, "Statistics")
                    line = "No." & sep & _
                           "Measurement" & sep & _
                           "Bandwidth" & sep & _
                           "Direction" & sep & _
                           "Signal" & sep & _
                           "Length" & sep & _
                           "Avg. MOS" & sep & _
                           "Max. MOS" & sep & _
                           "Min. MOS" & sep & _
                           "Avg. delay" & sep & _
                           "Max. delay" & sep & _
                           "Min. delay" & sep & _
                           "Identifier"
                    PrintLine(1, line)
                    ' Each row starts with column 0, then columns 2 to Count-2. With 15 columns
                    ' that is 0 plus 2..13, dropping column 1 and column 14.
                    For i = 0 To StatisticsList.Rows.Count - 1
                        line = StatisticsList.Rows(i).Item(0).ToString
                        For j = 2 To StatisticsList.Columns.Count - 2
                            line &= sep & StatisticsList.Rows(i).Item(j).ToString
                        Next
                        PrintLine(1, line)
                    Next

                    PrintLine(1, "Result")
                    line = "No." & sep & _
                           "Measurement" & sep & _
                           "Bandwidth" & sep & _
                           "Direction" & sep & _
                           "Signal" & sep & _
                           "Normalized" & sep & _
                           "MOS" & sep & _
                           "Gain" & sep & _
                           "Length" & sep & _
                           "Ref. level" & sep & _
                           "Deg. level" & sep & _
                           "Attenuation" & sep & _
                           "Avg. delay" & sep & _
                           "S/N ref." & sep & _
                           "S/N deg." & sep & _
                           "Act. speech ratio ref." & sep & _
                           "Act. speech ratio deg." & sep & _
                           "Min. delay" & sep & _
                           "Max. delay" & sep & _
                           "Deg. file" & sep & _
                           "Identifier" & sep & _
                           "Elapsed Time"
                    PrintLine(1, line)
                    ' Columns 0 to Count-2 are written, so only the last column of each result row
                    ' is left out.
                    For i = 0 To ResultsList.Rows.Count - 1
                        line = ResultsList.Rows(i).Item(0).ToString
                        For j = 1 To ResultsList.Columns.Count - 2
                            line &= sep & ResultsList.Rows(i).Item(j).ToString
                        Next
                        PrintLine(1, line)
                    Next

                    ' The file must be closed before ExportDir is updated. If a later step throws,
                    ' the Catch block's argument-less FileClose closes every open VB file number.
                    FileClose(1)
                    ' Cuts the path at the last backslash or slash, keeping the folder without its
                    ' trailing separator: "C:\data\Curve.txt" becomes "C:\data".
                    ExportDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}), .FileName.Length - .FileName.LastIndexOfAny({"\"c, "/"c}))
                End If
            End With
        Catch ex As Exception
            FileClose()
            MessageBox.Show("Error during results export.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as ExportResults, but for the delay tables: a "Delay Statistics" section, then a
    ''' "Delay Result" section, in the separator chosen by the dialog filter.
    ''' </summary>
    Private Sub ExportDelayResults()
        Try
            With SaveFileDialog1
                .Title = "Results File"
                .FileName = "Curve"
                .Filter = "Tab Separated Text File (*.txt)|*.txt|" & _
                                            "Comma Separated File (*.csv)|*.csv"
                .InitialDirectory = ExportDir
                If .ShowDialog = DialogResult.OK Then
                    FileOpen(1, .FileName, OpenMode.Output)
                    Dim sep As Char
                    If .FilterIndex = 1 Then
                        sep = Microsoft.VisualBasic.ControlChars.Tab
                    Else
                        sep = CChar(",")
                    End If
                    Dim i, j As Integer
                    Dim line As String

                    PrintLine(1, "Delay Statistics")
                    line = "No." & sep & _
                           "Direction" & sep & _
                           "Signal" & sep & _
                           "Length" & sep & _
                           "Speed Factor" & sep & _
                           "Subtract" & sep & _
                           "Start Time" & sep & _
                           "End Time" & sep & _
                           "Avg. delay" & sep & _
                           "Max. delay" & sep & _
                           "Min. delay" & sep & _
                           "Max. S/N Factor" & sep & _
                           "Min. S/N Factor" & sep & _
                           "Identifier"
                    PrintLine(1, line)
                    ' Each statistics row writes column 0, then columns 2 to the last. Only column
                    ' 1 is left out.
                    For i = 0 To DelayStatisticsList.Rows.Count - 1
                        line = DelayStatisticsList.Rows(i).Item(0).ToString
                        For j = 2 To DelayStatisticsList.Columns.Count - 1
                            line &= sep & DelayStatisticsList.Rows(i).Item(j).ToString
                        Next
                        PrintLine(1, line)
                    Next

                    PrintLine(1, "Delay Result")
                    line = "No." & sep & _
                           "Direction" & sep & _
                           "Signal" & sep & _
                           "Length" & sep & _
                           "Speed Factor" & sep & _
                           "Subtract" & sep & _
                           "Time" & sep & _
                           "Delay" & sep & _
                           "S/N Factor" & sep & _
                           "Curve File" & sep & _
                           "Identifier" & sep & _
                           "Elapsed Time"
                    PrintLine(1, line)
                    ' Every column of each delay result row is written, from 0 to Count-1.
                    For i = 0 To DelayResultsList.Rows.Count - 1
                        line = DelayResultsList.Rows(i).Item(0).ToString
                        For j = 1 To DelayResultsList.Columns.Count - 1
                            line &= sep & DelayResultsList.Rows(i).Item(j).ToString
                        Next
                        PrintLine(1, line)
                    Next

                    FileClose(1)
                    ExportDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}), .FileName.Length - .FileName.LastIndexOfAny({"\"c, "/"c}))
                End If
            End With
        Catch ex As Exception
            FileClose()
            MessageBox.Show("Error during results export.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the print cursor fields once a print run finishes, so that a second print of the same
    ''' report does not continue from where the first stopped.
    ''' </summary>
    Private Sub RPT_EndPrint() Handles RPT.EndPrint
        CurrentPosition = 0
        CurrentRowIndex = 0
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        SaveResults()
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        LoadResults()
    End Sub

    ''' <summary>
    ''' Returns False and clears StoreCheckBox only in one case: a connected UPV running the one
    ''' firmware version checked here, in POLQA mode with a band reply starting "NARR". If the UPV
    ''' is not connected, the result is True. Any exception from the queries also gives False.
    ''' </summary>
    Private Function ConfirmSaveDegraded() As Boolean
        Dim OK As Boolean
        Dim ret As String
        OK = True
        Try
            ' Without an existing connection no queries are sent and saving stays allowed.
            If UPVRemote.UPVConnected Then
                Dim FwVer As Integer
                FwVer = Calib.FirmwareVersion
                If FwVer = 3003001 Then
                    ret = UPVQuery("SENSe:FUNCtion?")
                    If ret = "POLQA" Then
                        ret = UPVQuery("SENSe:FUNCtion:POLQa:BAND?")
                        ' StartsWith lets any reply beginning with "NARR" match, whether short or
                        ' long.
                        If ret.StartsWith("NARR") Then
                            MessageBox.Show("Saving a degraded file is not possible in POLQA Narrowband" & ControlChars.CrLf & _
                                            "with UPV firmware version 3.3.1." & ControlChars.CrLf & _
                                            "Saving of degraded signal disabled.")
                            StoreCheckBox.Checked = False
                            OK = False
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            OK = False
        End Try
        Return OK
    End Function

    ''' <summary>
    ''' Routes the UPV audio monitor from the form controls. The channel is read back from the
    ''' generator or analyzer output. With MonitorOnRadioButton unchecked, only AUX:AUDM OFF is
    ''' sent. UPVConnectionTimer is left stopped on exit.
    ''' </summary>
    Private Sub SetUPVMonitor()
        Dim Channel As Byte
        Dim Success As Boolean
        Dim ret As String
        Dim ConnectActive As Boolean

        ' The timer is stopped first so that its own connection handling cannot run while this
        ' method sends commands.
        UPVConnectionTimer.Enabled = False
        UPVConnectionTimer.Stop()
        ' Remembers whether a connection already existed, so that only a connection opened here is
        ' closed at the end.
        ConnectActive = UPVRemote.UPVConnected
        If ConnectActive Then
            Success = True
        Else
            Success = UPVRemote.InitiateUpx("localhost")
        End If
        If Success Then
            If MonitorOnRadioButton.Checked Then
                UPVCommand("AUXiliaries:SPEaker:VOLume " & VolumeTrackBar.Value.ToString)
                If GeneratorRadioButton.Checked Then
                    UPVCommand("AUX:SPE:SOUR GEN")
                    ret = UPVQuery("OUTP:CHAN?")
                    ' Drops the first two characters of the reply and Val reads the leading
                    ' number, so a reply such as "CH2" yields channel 2.
                    Channel = CByte(Val(ret.Substring(2)))
                Else
                    UPVCommand("AUX:SPE:SOUR INP")
                    ret = UPVQuery("INP:CHAN?")
                    Channel = CByte(Val(ret.Substring(2)))
                End If
                UPVCommand("AUX:SPE:CHAN CH" & Channel.ToString)
                If SpeakerCheckBox.Checked Then
                    UPVCommand("AUX:SPE ON")
                Else
                    UPVCommand("AUX:SPE OFF")
                End If
                If HeadphonesCheckBox.Checked Then
                    UPVCommand("AUX:PHON ON")
                Else
                    UPVCommand("AUX:PHON OFF")
                End If
                ' The analog aux output is switched on only when checked. An unchecked box sends
                ' no command, so its previous routing stays as it was.
                If AnlgAuxOutCheckBox.Checked Then
                    UPVCommand("AUXiliaries:AAUXout AUDM" & Channel.ToString)
                End If
                UPVCommand("AUX:AUDM ON")
            Else
                UPVCommand("AUX:AUDM OFF")
            End If
            If Not ConnectActive Then
                UPVRemote.CloseUpx()
            End If
        Else
            MessageBox.Show("No connection to UPV firmware." & ControlChars.CrLf & _
                "Check whether UPV firmware is running and try again!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Same routing as the parameterless overload, but the caller supplies the generator and
    ''' analyzer channels instead of querying them. The uplink measurement passes (1, 2) and the
    ''' downlink measurement passes (2, 1).
    ''' </summary>
    Private Sub SetUPVMonitor(ByVal GenChannel As Byte, ByVal AnaChannel As Byte)
        Dim Channel As Byte
        Dim Success As Boolean
        Dim ConnectActive As Boolean

        UPVConnectionTimer.Enabled = False
        UPVConnectionTimer.Stop()
        ConnectActive = UPVRemote.UPVConnected
        If ConnectActive Then
            Success = True
        Else
            Success = UPVRemote.InitiateUpx("localhost")
        End If
        If Success Then
            If MonitorOnRadioButton.Checked Then
                UPVCommand("AUXiliaries:SPEaker:VOLume " & VolumeTrackBar.Value.ToString)
                If GeneratorRadioButton.Checked Then
                    UPVCommand("AUX:SPE:SOUR GEN")
                    Channel = GenChannel
                Else
                    UPVCommand("AUX:SPE:SOUR INP")
                    Channel = AnaChannel
                End If
                UPVCommand("AUX:SPE:CHAN CH" & Channel.ToString)
                If SpeakerCheckBox.Checked Then
                    UPVCommand("AUX:SPE ON")
                Else
                    UPVCommand("AUX:SPE OFF")
                End If
                If HeadphonesCheckBox.Checked Then
                    UPVCommand("AUX:PHON ON")
                Else
                    UPVCommand("AUX:PHON OFF")
                End If
                If AnlgAuxOutCheckBox.Checked Then
                    UPVCommand("AUXiliaries:AAUXout AUDM" & Channel.ToString)
                End If
                UPVCommand("AUX:AUDM ON")
            Else
                UPVCommand("AUX:AUDM OFF")
            End If
            ' When called from the delay measurements the connection is already open, so it stays
            ' open for the measurement that follows.
            If Not ConnectActive Then
                UPVRemote.CloseUpx()
            End If
        Else
            MessageBox.Show("No connection to UPV firmware." & ControlChars.CrLf & _
                "Check whether UPV firmware is running and try again!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Only the exact string "off" sends a command (monitor off). Any other value just connects,
    ''' and disconnects again if the connection was opened here.
    ''' </summary>
    Private Sub SetUPVMonitor(ByVal Command As String)
        Dim Success As Boolean
        Dim ConnectActive As Boolean

        UPVConnectionTimer.Enabled = False
        UPVConnectionTimer.Stop()
        ConnectActive = UPVRemote.UPVConnected
        If ConnectActive Then
            Success = True
        Else
            Success = UPVRemote.InitiateUpx("localhost")
        End If
        If Success Then
            Select Case Command
                Case "off"
                    UPVCommand("AUX:AUDM OFF")
            End Select
            If Not ConnectActive Then
                UPVRemote.CloseUpx()
            End If
        Else
            MessageBox.Show("No connection to UPV firmware." & ControlChars.CrLf & _
                "Check whether UPV firmware is running and try again!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless the monitor is switched on. Unlike SetUPVMonitor, it does not close a
    ''' connection it opened. Instead it restarts UPVConnectionTimer when the timer had been running
    ''' or when the connection was new.
    ''' </summary>
    Private Sub SetUPVVolume(ByVal Value As Integer)
        If MonitorOnRadioButton.Checked Then
            Dim TimerActive As Boolean
            Dim Success As Boolean
            Dim ConnectActive As Boolean

            ' The timer state is captured before it is disabled, because it decides afterwards
            ' whether the timer runs again.
            TimerActive = UPVConnectionTimer.Enabled
            UPVConnectionTimer.Enabled = False
            UPVConnectionTimer.Stop()
            ConnectActive = UPVRemote.UPVConnected
            If ConnectActive Then
                Success = True
            Else
                Success = UPVRemote.InitiateUpx("localhost")
            End If
            If Success Then
                UPVCommand("AUXiliaries:SPEaker:VOLume " & Value.ToString)
                If TimerActive = True Or ConnectActive = False Then
                    UPVConnectionTimer.Start()
                    UPVConnectionTimer.Enabled = True
                End If
            Else
                MessageBox.Show("No connection to UPV firmware." & ControlChars.CrLf & _
                    "Check whether UPV firmware is running and try again!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Plays a file through the UPV. It saves the current instrument state to previous.set, loads
    ''' PLAY.set, loads the file as an arbitrary signal, and shows the VolControl dialog preset to
    ''' the current speaker volume. After that it restores the saved state.
    ''' </summary>
    Private Sub PlayFile(ByVal FilePath As String)
        Try
            If File.Exists(FilePath) Then
                ' A missing connection is not reported here; the method simply skips playback.
                If UPVRemote.InitiateUpx("localhost") Then
                    UPVCommand("MMEMory:STORe:STATe '" & WorkingDir & "/previous.set'")
                    UPVCommand("MMEMory:LOAD:STATe '" & WorkingDir & "/PLAY.set'")
                    UPVCommand("AUXiliaries:AUDMonitor ON")
                    UPVCommand("MMEMory:LOAD:ARBitrary '" & FilePath & "'")
                    Dim ret As String
                    Dim vol As Integer
                    ret = UPVQuery("AUXiliaries:SPEaker:VOLume?")
                    vol = CInt(Val(ret))
                    VolControl.Volume = vol
                    ' ShowDialog blocks until the user closes the volume dialog, so playback lasts
                    ' until then. Only after that are the monitor and the previous state restored.
                    VolControl.ShowDialog()
                    UPVCommand("AUXiliaries:AUDMonitor OFF")
                    UPVCommand("MMEMory:LOAD:STATe '" & WorkingDir & "/previous.set'")
                End If
            Else
                MessageBox.Show("File ' " & FilePath & "' not found.", "Play File", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show("Play error.", "Play File", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Runs after success, a missing file or an error alike, and closes the connection even if
        ' it was open before the call.
        If UPVRemote.UPVConnected Then UPVRemote.CloseUpx()
    End Sub

    ''' <summary>
    ''' Runs one delay measurement using the signal selected in DelaySignalComboBox. It returns the
    ''' delay minus Subtract and shows it in DelayResultTextBox. It returns NaN if no signal is
    ''' selected or the measurement call fails. It also writes the curve and envelope,
    ''' tab-separated, to WorkingDir\Curve.txt.
    ''' </summary>
    Private Function SingleDelayMeasurement(ByVal MinDelay As Double, ByVal Subtract As Double) As Double
        Dim SampleRate As Integer
        Dim Duration As Integer
        Dim Length As Integer
        Dim i As Integer
        Dim AvgDelay As Double = NaN
        Dim Curve As Double()
        Dim Envelope As Double()
        Dim Delay, SN As Double

        ' These starting values stay in effect only when the selected index is above 2. Indices 0
        ' to 2 overwrite them.
        SampleRate = 32768
        Duration = 725
        Try
            If DelaySignalComboBox.SelectedIndex = -1 Then
                MessageBox.Show("Select delay test signal first!", "Load Setup for Uplink Delay", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return AvgDelay
            End If
            ' CByte throws if the up-down value is outside 0 to 255; the outer Catch then reports
            ' a calculation error.
            DelayMeasurement.SpeedFactor = CByte(SpeedFactorUpDown.Value)
            Select Case DelaySignalComboBox.SelectedIndex
                Case 0
                    SampleRate = 28800
                    Duration = 725
                Case 1
                    SampleRate = 57600
                    Duration = 1450
                Case 2
                    SampleRate = 57600
                    Duration = 1450
            End Select
            Length = CInt(LengthUpDown.Value)

            If DelayMeasurement.LengthDelayMeasurement(MinDelay, SampleRate, Duration, Length, MinSN, False, Curve, Envelope, Delay, SN) Then
                ' The delay is used only when it compares below NaN. Otherwise dashes are shown,
                ' and the error message is shown unless it is "Aborted". Example: Delay 0.150 with
                ' Subtract 0.020 gives 0.130, displayed as "0.130".
                If Delay < NaN Then
                    AvgDelay = Delay - Subtract
                    DelayResultTextBox.Text = AvgDelay.ToString("0.000")
                Else
                    DelayResultTextBox.Text = " - - - "
                    If DelayMeasurement.ErrorMessage <> "Aborted" Then
                        MessageBox.Show(DelayMeasurement.ErrorMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
                ' The S/N value is shown in both branches, including when the delay was rejected.
                SNTextBox.Text = SN.ToString("0.000")

                If ShowCurvesCheckBox.Checked Then
                    ' Errors while drawing the diagram are swallowed, so a failed picture does not
                    ' stop Curve.txt from being written.
                    Try
                        DelayMeasurement.SetScreenshot(WorkingDir, CrossCorrPictureBox.Width, CrossCorrPictureBox.Height)
                        CrossCorrPictureBox.Image = DelayMeasurement.CurveDiagram(Curve, Envelope)
                    Catch ex As Exception
                    End Try
                End If
            Else
                If DelayMeasurement.ErrorMessage <> "Aborted" Then
                    MessageBox.Show(DelayMeasurement.ErrorMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Return NaN
            End If
            ' Reached whenever LengthDelayMeasurement returned True, even with a rejected delay.
            ' Each line pairs Curve(i) with Envelope(i), and the loop length comes from Curve.
            If File.Exists(WorkingDir & "\Curve.txt") Then File.Delete(WorkingDir & "\Curve.txt")
            FileOpen(1, WorkingDir & "\Curve.txt", OpenMode.Output)
            For i = 0 To Curve.Length - 1
                PrintLine(1, Curve(i).ToString & ControlChars.Tab & Envelope(i).ToString)
            Next
            FileClose(1)

        Catch ex As Exception
            ' If writing Curve.txt fails after a valid delay, the error is shown but AvgDelay
            ' still holds that delay and is returned.
            FileClose()
            MessageBox.Show("Error in delay calculation", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return AvgDelay
    End Function

    ''' <summary>
    ''' Opens the connection itself, ignoring the result, so that SetUPVMonitor(1, 2) and the
    ''' measurement reuse it. It closes the connection afterwards. The returned delay is discarded;
    ''' the result is only visible in the form's text boxes.
    ''' </summary>
    Private Sub MeasureUplinkDelay()
        UPVRemote.ResetUPVErrorInfo()
        UPVRemote.InitiateUpx("localhost")
        If LoadDelaySetup(1, 2) Then
            If KeepMonitorCheckBox.Checked Then
                SetUPVMonitor(1, 2)
            End If
            Call SingleDelayMeasurement(0.0, 0.0)
        End If
        UPVRemote.CloseUpx()
    End Sub

    ''' <summary>
    ''' Mirror of MeasureUplinkDelay with the channel pair reversed, (2, 1), for both the setup and
    ''' the monitor routing.
    ''' </summary>
    Private Sub MeasureDownlinkDelay()
        UPVRemote.ResetUPVErrorInfo()
        UPVRemote.InitiateUpx("localhost")
        If LoadDelaySetup(2, 1) Then
            If KeepMonitorCheckBox.Checked Then
                SetUPVMonitor(2, 1)
            End If
            Call SingleDelayMeasurement(0.0, 0.0)
        End If
        UPVRemote.CloseUpx()
    End Sub

    ''' <summary>
    ''' Sets each row's ElapsedTime to the seconds since the first row's Time, so the first row gets
    ''' 0. For example, a start of 10:00:00 and a row at 10:01:30 give 90. A single row is left
    ''' unchanged, and rows earlier than the first get negative values.
    ''' </summary>
    Private Sub CalculateElapsedTime(ByRef ResultRows As DataRow())
        Dim CurrentTime As DateTime
        Dim Start As DateTime
        Dim Elapsed As TimeSpan
        Dim ElapsedSec As Double
        Dim i As Integer
        ' Any failure, such as an unparsable Time, is swallowed. Rows processed before the failing
        ' one keep their new values, and later rows keep their old ones.
        Try
            If ResultRows IsNot Nothing AndAlso ResultRows.Length > 0 Then
                Start = CDate(ResultRows(0).Item("Time"))
                If ResultRows.Length > 1 Then
                    For i = 0 To ResultRows.Length - 1
                        CurrentTime = CDate(ResultRows(i).Item("Time"))

                        Elapsed = CurrentTime.Subtract(Start)
                        ElapsedSec = Elapsed.TotalSeconds
                        ResultRows(i).Item("ElapsedTime") = ElapsedSec
                    Next
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
