' Reads and writes the small text files the form depends on: calibration files made of a header
' line, a type line and a value, an X,Y curve export, and a version marker in the working
' directory. At load the form refuses to run beside another instance, orders its tabs, brings the
' working directory in line with the program's Files folder using the version marker, binds the
' grids to the settings data, and queries the analyzer in a remote session that is opened and
' closed around each use. The clipboard profile read at load is written back at closing unless the
' load stopped early. Every file routine here uses file number 4, so their calls must not overlap.
Imports UPVProjekt.UPVSerie.BasicTypes
Imports UPVProjekt.UPVSerie.UPVRemote
Imports UPVProjekt.UPVSerie.BasicFunctions
Imports UPVProjekt.UPVSerie.Calibration
Imports SELDANOR.SystemBase.Situation
Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports SELDANOR.SystemBase.TableCollection


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a three-line calibration file: the header tag, the calibration type, then the value.
    ''' LoadCalFile reads the same layout back and checks the first two lines. A value of 0.5 is
    ''' written as ".5", and Val reads that back as 0.5. A value of 0 is written as an empty line,
    ''' and Val reads that as 0.
    ''' </summary>
    Private Sub StoreCalFile(ByVal FileName As String, ByVal CalValue As Double, ByVal CalType As String)

        Dim ex As Exception

        Try
            If File.Exists(FileName) Then
                File.Delete(FileName)
            End If

            ' Deleting first and opening for output means any earlier content is replaced, not
            ' appended to.
            FileOpen(4, FileName, OpenMode.Output)

            PrintLine(4, "UPV_1GA50_CAL")
            PrintLine(4, CalType)
            PrintLine(4, CalValue.ToString("#.######"))
            FileClose(4)

        Catch ex

            ' Any failure (delete, open or write) is swallowed after the handle is closed, so the
            ' caller gets no sign that the file was not written.
            FileClose(4)

        End Try

    End Sub

    ''' <summary>
    ''' Same layout as the three-argument overload, plus an optional fourth line naming a filter
    ''' file. LoadCalFile reads that fourth line only for the types "mobile_in" and "mobile_out".
    ''' </summary>
    Private Sub StoreCalFile(ByVal FileName As String, ByVal CalValue As Double, ByVal CalType As String, ByVal FilterFile As String)

        Dim ex As Exception

        Try
            If File.Exists(FileName) Then
                File.Delete(FileName)
            End If

            FileOpen(4, FileName, OpenMode.Output)

            PrintLine(4, "UPV_1GA50_CAL")
            PrintLine(4, CalType)
            PrintLine(4, CalValue.ToString("#.######"))

            ' An empty FilterFile leaves the file at three lines, the same as the shorter
            ' overload.
            If FilterFile <> String.Empty Then
                PrintLine(4, FilterFile)
            End If

            FileClose(4)

        Catch ex

            FileClose(4)

        End Try

    End Sub

    ''' <summary>
    ''' Exports paired samples as text: a title line, an "X,Y" header, then one "x,y" line per
    ''' index. Each value is rounded to three decimals, so 1.23456 becomes "1.235".
    ''' </summary>
    Private Sub StoreCurve(ByVal FileName As String, ByVal XValues() As Double, ByVal YValues() As Double)

        Dim i As Integer
        Dim ex As Exception

        Try
            If File.Exists(FileName) Then
                File.Delete(FileName)
            End If

            FileOpen(4, FileName, OpenMode.Output)

            PrintLine(4, "I/O Curve")
            PrintLine(4, "X,Y")

            ' The loop length comes from XValues. If YValues is shorter, indexing throws, the
            ' catch closes the file, and the lines already written stay in it.
            For i = 0 To XValues.Length - 1
                PrintLine(4, XValues(i).ToString("0.###") & "," & YValues(i).ToString("0.###"))
            Next

            FileClose(4)

        Catch ex

            FileClose(4)

        End Try

    End Sub

    ''' <summary>
    ''' Returns the stored value, or NaN when the file is missing, has the wrong header or has a
    ''' different type. A header or type mismatch also shows a warning. For the mobile types the
    ''' fourth line is read into FilterFile.
    ''' </summary>
    Private Function LoadCalFile(ByVal FileName As String, ByVal CalType As String, ByRef FilterFile As String) As Double

        Dim DummyLine As String
        Dim CalValue As Double = NaN
        Dim ex As Exception

        Try
            If File.Exists(FileName) Then
                FileOpen(4, FileName, OpenMode.Input)

                ' Each LineInput consumes one line, so the header check must come before the type
                ' check to match the order StoreCalFile writes them.
                If LineInput(4) = "UPV_1GA50_CAL" Then
                    If LineInput(4) = CalType Then

                        DummyLine = LineInput(4)
                        CalValue = Val(DummyLine)

                        ' A mobile file written by the three-argument overload has no fourth line.
                        ' Reading past its end throws into the catch, but CalValue is already set,
                        ' so the value is still returned and FilterFile is left unchanged.
                        If CalType = "mobile_in" Or CalType = "mobile_out" Then
                            FilterFile = LineInput(4)
                        End If
                    Else
                        MessageBox.Show("This file does not match the type of calibration value.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Else
                    MessageBox.Show("This file is not a valid calibration file.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                FileClose(4)
            End If

        Catch ex

            FileClose(4)

        End Try

        Return CalValue

    End Function

    ''' <summary>
    ''' Returns the second line of Version.Inf when its first line is the version tag. Otherwise it
    ''' returns an empty string, which Form1_Load treats as an out-of-date directory.
    ''' </summary>
    Private Function ReadVersionFile() As String

        Dim LoadedVersion As String = String.Empty
        Dim ex As Exception

        Try
            If File.Exists(WorkingDir & "\Version.Inf") Then
                FileOpen(4, WorkingDir & "\Version.Inf", OpenMode.Input)

                If LineInput(4) = "UPV_1GA68_VER" Then
                    LoadedVersion = LineInput(4)
                End If

                FileClose(4)
            End If

        Catch ex

            MessageBox.Show("Error while reading version file.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

        Return LoadedVersion

    End Function

    ''' <summary>
    ''' Replaces Version.Inf with the tag and the current Version, which marks the working directory
    ''' as matching this program build for the next start.
    ''' </summary>
    Private Sub WriteVersionFile()

        Dim ex As Exception

        Try

            If File.Exists(WorkingDir & "\Version.Inf") Then
                File.Delete(WorkingDir & "\Version.Inf")
            End If

            FileOpen(4, WorkingDir & "\Version.Inf", OpenMode.Output)
            PrintLine(4, "UPV_1GA68_VER")
            PrintLine(4, Version)
            FileClose(4)

        Catch ex

            MessageBox.Show("Error while writing version file.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

    End Sub

    ''' <summary>
    ''' Compares each file in the program's Files folder with the same-named file in the working
    ''' directory. On any difference it asks through RepairFile whether to restore it. ApplyToAll
    ''' turns a single answer into a decision for every file.
    ''' </summary>
    Private Sub CheckFileIntegrity()

        Dim ProgramDirInfo As DirectoryInfo
        Dim WorkingDirInfo As DirectoryInfo
        Dim ProgramDirFiles() As FileInfo
        Dim WorkingDirFiles() As FileInfo
        Dim ProgramFile As FileInfo
        Dim ProgramDirFile As FileInfo
        Dim WorkingDirFile As String
        Dim SourceFile As String
        Dim FrmRepair As RepairFile

        ProgramDirInfo = New DirectoryInfo(ProgramDir & "\Files")
        WorkingDirInfo = New DirectoryInfo(WorkingDir)

        ProgramDirFiles = ProgramDirInfo.GetFiles
        WorkingDirFiles = WorkingDirInfo.GetFiles

        For Each ProgramFile In ProgramDirFiles
            For Each ProgramDirFile In WorkingDirFiles
                If ProgramFile.Name = ProgramDirFile.Name Then
                    ' A file counts as changed when its size differs or its last write time
                    ' differs. DateTime.Compare returns a nonzero value for any difference, and
                    ' CBool turns that into True.
                    If ((ProgramDirFile.Length <> ProgramFile.Length) Or CBool(DateTime.Compare(ProgramDirFile.LastWriteTime, ProgramFile.LastWriteTime))) Then
                        FrmRepair = New RepairFile
                        FrmRepair.FileName = ProgramFile.Name
                        If FrmRepair.ShowDialog = Windows.Forms.DialogResult.Yes Then
                            ' Yes with ApplyToAll overwrites every working copy from the Files
                            ' folder and ends the check. Without ApplyToAll, only this one file is
                            ' restored.
                            If FrmRepair.ApplyToAll Then
                                For Each SourceFile In Directory.GetFiles(ProgramDir & "\Files")
                                    WorkingDirFile = WorkingDir & "\" & SourceFile.Substring(SourceFile.LastIndexOfAny({"\"c, "/"c}) + 1)
                                    File.Copy(SourceFile, WorkingDirFile, True)
                                Next
                                Exit Sub
                            Else
                                File.Copy(ProgramDir & "\Files\" & ProgramFile.Name, WorkingDir & "\" & ProgramDirFile.Name, True)
                            End If
                        Else
                            ' No with ApplyToAll ends the whole check, so no further differences
                            ' are reported.
                            If FrmRepair.ApplyToAll Then
                                Exit Sub
                            End If
                        End If
                        FrmRepair.Dispose()
                        FrmRepair = Nothing
                    End If
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Startup order matters. ProgramDir has to be set before the directory sync, and the sync has
    ''' to finish before LoadSettings reads from the working directory.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim TargetFile As String
        Dim i, j As Integer
        Dim SourceFile As String
        Dim IsNewDir As Boolean = True

        Dim RunningInstance() As System.Diagnostics.Process
        Dim ReloadResults As Boolean = False

        'Test if NetworkTest is already running
        RunningInstance = Diagnostics.Process.GetProcessesByName("NetworkTest")

        ' The process list also contains this instance, so a count above one means another copy is
        ' already running.
        If RunningInstance.Length > 1 Then
            MessageBox.Show("Another instance of NetworkTest.exe is already running." & ControlChars.CrLf & "Cannot run two instances of NetworkTest.exe", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' CloseImmediately makes Form1_Closing skip restoring the clipboard profile and saving
            ' settings, since neither was loaded.
            CloseImmediately = True
            Close()
            Exit Sub
        End If

        '*********************************************************************************************
        'Set window positions and perform some initialization
        PreviousTabPage = TabPage1
        SortTabs()
        ProgramMonitoring.WorkingDirectory = WorkingDir

        'Set program directory
        ProgramDir = ApplicationFolder()

        '*********************************************************************************************
        'Check version of working directory, update if necessary
        If Not Directory.Exists(WorkingDir) Then
            ' A newly created directory gets a full copy of the Files folder and a version marker,
            ' so the next start takes the integrity-check path.
            Directory.CreateDirectory(WorkingDir)
            'Copy Files to working directory
            For Each SourceFile In Directory.GetFiles(ProgramDir & "\Files")
                TargetFile = WorkingDir & "\" & SourceFile.Substring(SourceFile.LastIndexOfAny({"\"c, "/"c}) + 1)
                File.Copy(SourceFile, TargetFile)
            Next
            WriteVersionFile()
        Else
            If File.Exists(WorkingDir & "\Version.Inf") Then
                ' Only an exact match with the current Version counts as up to date. A missing or
                ' unreadable marker leaves IsNewDir True.
                If ReadVersionFile() = Version Then
                    IsNewDir = False
                End If
            End If
            If IsNewDir Then
                ' Yes overwrites every working file and stamps the version. No only copies files
                ' that are absent and writes no marker, so the same question comes back at the
                ' next start.
                If MessageBox.Show("Old version of working directory detected. Do you want to update (recommended)?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If Directory.Exists(ProgramDir & "\Files") Then
                        'Copy Files
                        For Each SourceFile In Directory.GetFiles(ProgramDir & "\Files")
                            TargetFile = WorkingDir & "\" & SourceFile.Substring(SourceFile.LastIndexOfAny({"\"c, "/"c}) + 1)
                            File.Copy(SourceFile, TargetFile, True)
                        Next
                        WriteVersionFile()
                    Else
                        MessageBox.Show("Source directory '" & ProgramDir & "\Files' not found.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Else
                    'Copy missing files
                    If Directory.Exists(ProgramDir & "\Files") Then
                        'Copy Files
                        For Each SourceFile In Directory.GetFiles(ProgramDir & "\Files")
                            TargetFile = WorkingDir & "\" & SourceFile.Substring(SourceFile.LastIndexOfAny({"\"c, "/"c}) + 1)
                            If Not File.Exists(TargetFile) Then
                                File.Copy(SourceFile, TargetFile)
                            End If
                        Next
                    End If
                End If
            Else
                ' The integrity check runs only when the version already matches. After an update
                ' the copies are fresh anyway.
                CheckFileIntegrity()
            End If
        End If

        ' Fixed factors for three indices, set before settings load. This is also where all six
        ' calibration-device values are reset to NaN, meaning no value yet.
        SpecialSpeedFactor(0) = 4
        SpecialSpeedFactor(1) = 8
        SpecialSpeedFactor(2) = 8
        For i = 0 To 2
            For j = 0 To 1
                _CalibrationDevice(i, j).CalValue = NaN
            Next
        Next i

        '*********************************************************************************************
        'Load Settings
        LoadSettings()
        ' The calibration object writes its results straight into the "Result" table of the shared
        ' settings data. The signal view is sorted by its "No" column.
        Calib.ResultTable = XMLData.Tables("Result")
        SignalDataView = XMLData.DefaultViewManager.CreateDataView(XMLData.Tables("Signal"))
        SignalDataView.Sort = "No ASC"
        SignalDataGrid.DataSource = SignalDataView
        ResultsDataGrid.SetDataBinding(XMLData, "Statistics")
        DelayResultDataGrid.SetDataBinding(XMLData, "DelayStatistics")
        ' Mono's DataGrid takes a CurrentRowIndex only once it has a window handle, and the runs set
        ' it also while the results tabs were never shown.
        Dim GridHandles() As IntPtr = {ResultsDataGrid.Handle, DelayResultDataGrid.Handle}

        'Disable signal items if table is empty
        EnableSignalButtons()
        ' These calls enable or disable the buttons based on the tables just bound, so they must
        ' come after the bindings.
        EnableMOSResultButtons()
        EnableDelayResultButtons()

        ' The remote session is opened only long enough to read the firmware version and save the
        ' current clipboard profile. Form1_Closing later restores that profile.
        UPVRemote.InitiateUpx("localhost")
        Dim FirmwareVers As Integer
        FirmwareVers = Calib.FirmwareVersion()
        OldClipboardProfile = UPVRemote.UPVQuery2("SYSTem:PROFile:CLIPboard?")
        UPVRemote.CloseUpx()

        ' Below 3003001 the automatic gain option is switched off. If it was selected, the choice
        ' moves to normalise-once first, so no disabled option stays checked.
        If FirmwareVers < 3003001 Then
            'acivate a MessageBox to inform the user to upgrade the UPV firmware to 3.3.
            MessageBox.Show("For analyzer function POLQA," & vbCrLf & "Firmware version 3.3.1. or higher" & vbCrLf & "is recommended.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            If AutoGainRadioButton.Checked Then _
                NormalizeOnceRadioButton.Checked = True
            AutoGainRadioButton.Enabled = False
        End If

        HasB2 = CheckOption("B2")

        MonitorControl = True

    End Sub

    ''' <summary>
    ''' Skipped when the load stopped early. Otherwise it puts back the clipboard profile saved at
    ''' load and persists the settings.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If Not CloseImmediately Then

            UPVRemote.InitiateUpx("localhost")
            UPVRemote.UPVCommand2("SYSTem:PROFile:CLIPboard " & OldClipboardProfile)
            UPVRemote.CloseUpx()

            SaveSettings()
        End If

    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click

        Close()

    End Sub

    ''' <summary>
    ''' Removing pages and adding them again sets the tab order to 10, 1, 2, 7, 5, 6, 8, 9 at the
    ''' end of the control. Pages not in this list keep their place ahead of them.
    ''' </summary>
    Private Sub SortTabs()

        With TabControl1
            .TabPages.Remove(TabPage10)
            .TabPages.Remove(TabPage1)
            .TabPages.Remove(TabPage2)
            .TabPages.Remove(TabPage5)
            .TabPages.Remove(TabPage6)
            .TabPages.Remove(TabPage7)
            .TabPages.Remove(TabPage8)
            .TabPages.Remove(TabPage9)
            .TabPages.Add(TabPage10)
            .TabPages.Add(TabPage1)
            .TabPages.Add(TabPage2)
            .TabPages.Add(TabPage7)
            .TabPages.Add(TabPage5)
            .TabPages.Add(TabPage6)
            .TabPages.Add(TabPage8)
            .TabPages.Add(TabPage9)
        End With

    End Sub

    ''' <summary>
    ''' Hands the wait to ProgramMonitoring, which gets its working directory during Form1_Load.
    ''' </summary>
    Private Sub Delay(ByVal DelayTime As Long)
        ProgramMonitoring.Delay(DelayTime)
    End Sub

    'Hilfsfunktionen zum Lesen und Schreiben von Strings
    Private Sub StringPut(ByVal FileNum As Integer, ByVal Outstring As String)

        Dim len As Integer

        ' The length is written ahead of the text so StringGet knows how many characters to read
        ' back.
        len = Outstring.Length
        FilePut(FileNum, len)
        FilePut(FileNum, Outstring, , False)

    End Sub

    ''' <summary>
    ''' Reads the length written by StringPut, then fills a buffer of that size. A zero length
    ''' returns an empty string without reading any text.
    ''' </summary>
    Private Function StringGet(ByVal FileNum As Integer) As String

        Dim Len As Integer
        Dim Outstring As String

        FileGet(FileNum, Len)
        Outstring = New String(" "c, Len)
        If Len > 0 Then
            FileGet(FileNum, Outstring, , False)
        Else
            Outstring = String.Empty
        End If
        Return Outstring

    End Function

    ''' <summary>
    ''' Channel is 1 or 2 and selects the first or second textbox pair. The loaded value is kept in
    ''' volts and shown in millivolts, so 0.25 is shown as "250 mV".
    ''' </summary>
    Private Sub MobileInCalBrowse(ByVal Channel As Byte)

        Dim TextBoxes() As TextBox = {MobileInCalFileTextBox1, EncoderCalFileTextBox1}
        Dim ValueBoxes() As TextBox = {MobileInCalValueTextBox1, EncoderCalValueTextBox1}
        Dim LoadedValue As Double
        Dim FilterFile As String
        Dim ex As Exception

        Try
            With OpenFileDialog1
                ' Opening the dialog on the file used before lets the user confirm it quickly.
                ' Otherwise the dialog starts in the last calibration folder.
                If File.Exists(TextBoxes(Channel - 1).Text) Then
                    .FileName = TextBoxes(Channel - 1).Text
                Else
                    .FileName = String.Empty
                    .InitialDirectory = CalibDir
                End If
                .Title = "Load Mobile Input Calibration"
                .Filter = "UPV Calibration Files (*.ccl)|*.ccl"
                If .ShowDialog() = DialogResult.OK Then
                    LoadedValue = LoadCalFile(.FileName, "mobile_in", FilterFile)
                    If LoadedValue < NaN Then
                        MobileInCalValue(Channel - 1) = LoadedValue
                        TextBoxes(Channel - 1).Text = .FileName
                        ValueBoxes(Channel - 1).Text = (1000 * MobileInCalValue(Channel - 1)).ToString("#.## mV")
                    End If
                    ' Keeps only the folder of the chosen file, so "C:\Cal\a.ccl" becomes
                    ' "C:\Cal". This runs even when the value is not taken.
                    CalibDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}), .FileName.Length - .FileName.LastIndexOfAny({"\"c, "/"c}))
                End If
            End With
        Catch ex
            MessageBox.Show("Mobile input calibration could not be loaded.", "Browse Mobile Input Calibration", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' The user types a millivolt value. It is stored divided by 1000, so an entry of 250 is stored
    ''' as 0.25 and shown as "250 mV". Saving it to a file is optional.
    ''' </summary>
    Private Sub MobileInCalEnter(ByVal Channel As Byte)

        Dim TextBoxes() As TextBox = {MobileInCalFileTextBox1, EncoderCalFileTextBox1}
        Dim ValueBoxes() As TextBox = {MobileInCalValueTextBox1, EncoderCalValueTextBox1}
        Dim MyValueEntry As ValueEntry

        MyValueEntry = New ValueEntry
        MyValueEntry.HeadingText = "FS Peak Mobile Input (mV)"
        If MyValueEntry.ShowDialog() = DialogResult.OK Then
            MobileInCalValue(Channel - 1) = MyValueEntry.Value / 1000
            ValueBoxes(Channel - 1).Text = (1000 * MobileInCalValue(Channel - 1)).ToString("#.## mV")
            With SaveFileDialog1
                .Title = "Save Mobile Input Calibration"
                .InitialDirectory = CalibDir
                .Filter = "UPV Calibration Files (*.ccl)|*.ccl"
                If .ShowDialog() = DialogResult.OK Then
                    ' The empty FilterFile means the file gets no fourth line.
                    StoreCalFile(.FileName, MobileInCalValue(Channel - 1), "mobile_in", String.Empty)
                    TextBoxes(Channel - 1).Text = .FileName
                    CalibDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}), .FileName.Length - .FileName.LastIndexOfAny({"\"c, "/"c}))
                Else
                    ' Cancelling the save clears the file name, but the entered value stays in
                    ' MobileInCalValue.
                    TextBoxes(Channel - 1).Text = ""
                End If
            End With
        End If
        MyValueEntry.Dispose()
        MyValueEntry = Nothing

    End Sub

    ''' <summary>
    ''' Mirrors MobileInCalBrowse for the output side and reads files of type "mobile_out".
    ''' </summary>
    Private Sub MobileOutCalBrowse(ByVal Channel As Byte)

        Dim TextBoxes() As TextBox = {MobileOutCalFileTextBox1, DecoderCalFileTextBox1}
        Dim ValueBoxes() As TextBox = {MobileOutCalValueTextBox1, DecoderCalValueTextBox1}
        Dim LoadedValue As Double
        Dim FilterFile As String
        Dim ex As Exception

        Try
            With OpenFileDialog1
                If File.Exists(TextBoxes(Channel - 1).Text) Then
                    .FileName = TextBoxes(Channel - 1).Text
                Else
                    .FileName = String.Empty
                    .InitialDirectory = CalibDir
                End If
                .Title = "Load Mobile Output Calibration"
                .Filter = "UPV Calibration Files (*.ccl)|*.ccl"
                If .ShowDialog() = DialogResult.OK Then
                    LoadedValue = LoadCalFile(.FileName, "mobile_out", FilterFile)
                    If LoadedValue < NaN Then
                        MobileOutCalValue(Channel - 1) = LoadedValue
                        TextBoxes(Channel - 1).Text = .FileName
                        ValueBoxes(Channel - 1).Text = (1000 * MobileOutCalValue(Channel - 1)).ToString("#.## mV")
                    End If
                    CalibDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}), .FileName.Length - .FileName.LastIndexOfAny({"\"c, "/"c}))
                End If
            End With
        Catch ex
            MessageBox.Show("Mobile output calibration could not be loaded.", "Browse Mobile Output Calibration", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors MobileInCalEnter for the output side and saves through the three-argument
    ''' StoreCalFile, so the file has no filter line.
    ''' </summary>
    Private Sub MobileOutCalEnter(ByVal Channel As Byte)

        Dim TextBoxes() As TextBox = {MobileOutCalFileTextBox1, DecoderCalFileTextBox1}
        Dim ValueBoxes() As TextBox = {MobileOutCalValueTextBox1, DecoderCalValueTextBox1}
        Dim MyValueEntry As ValueEntry

        MyValueEntry = New ValueEntry
        MyValueEntry.HeadingText = "FS Peak Mobile Output (mV)"
        If MyValueEntry.ShowDialog() = DialogResult.OK Then
            MobileOutCalValue(Channel - 1) = MyValueEntry.Value / 1000
            ValueBoxes(Channel - 1).Text = (1000 * MobileOutCalValue(Channel - 1)).ToString("#.## mV")
            With SaveFileDialog1
                .Title = "Save Mobile Output Calibration"
                .InitialDirectory = CalibDir
                .Filter = "UPV Calibration Files (*.ccl)|*.ccl"
                If .ShowDialog() = DialogResult.OK Then
                    StoreCalFile(.FileName, MobileOutCalValue(Channel - 1), "mobile_out")
                    TextBoxes(Channel - 1).Text = .FileName
                    CalibDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}), .FileName.Length - .FileName.LastIndexOfAny({"\"c, "/"c}))
                Else
                    TextBoxes(Channel - 1).Text = ""
                End If
            End With
        End If
        MyValueEntry.Dispose()
        MyValueEntry = Nothing

    End Sub

    ''' <summary>
    ''' Both boxes hold the same wav path, so they are cleared together.
    ''' </summary>
    Private Sub ClearWavFileTextBoxes()

        WavFileTextBox1.Text = ""
        WavFileTextBox2.Text = ""

    End Sub

    ''' <summary>
    ''' The chosen file is copied into both wav boxes, and its folder becomes the starting folder
    ''' for the next browse.
    ''' </summary>
    Private Sub WavFileBrowse()

        With OpenFileDialog1
            .Title = "Load Test Signal wav File"
            If File.Exists(WavFileTextBox1.Text) Then
                .FileName = WavFileTextBox1.Text
            Else
                .FileName = String.Empty
                .InitialDirectory = SignalDir
            End If
            .Filter = "Wave Files (*.wav)|*.wav"
            If .ShowDialog() = DialogResult.OK Then
                WavFileTextBox1.Text = .FileName
                WavFileTextBox2.Text = .FileName
                SignalDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}), .FileName.Length - .FileName.LastIndexOfAny({"\"c, "/"c}))
            End If
        End With

    End Sub

    ''' <summary>
    ''' Measures the peak output for one analyzer channel, using the input calibration of the other
    ''' channel. The result is shown, stored and can be saved to a file.
    ''' </summary>
    Private Sub MobileOutputCalibration(ByVal AnalyzerChannel As Byte)

        Dim AcousticRadioButtons(), AnalyzerRadioButtons() As RadioButton
        Dim MobileOutTextBoxes(), MobileOutValueTextBoxes() As TextBox
        Dim LocalCalValue As Double
        ' Maps channel 1 to 2 and channel 2 to 1.
        Dim OppositeChannel As Byte = Convert.ToByte(3 - AnalyzerChannel)

        MobileOutTextBoxes = New TextBox() {MobileOutCalFileTextBox1, DecoderCalFileTextBox1}
        MobileOutValueTextBoxes = New TextBox() {MobileOutCalValueTextBox1, DecoderCalValueTextBox1}
        AcousticRadioButtons = New RadioButton() {Generator1AcousticRadioButton, Generator2AcousticRadioButton}
        AnalyzerRadioButtons = New RadioButton() {Analyzer1AcousticRadioButton, Analyzer2AcousticRadioButton}

        ' When the opposite generator is set to acoustic, the method returns without doing
        ' anything.
        If AcousticRadioButtons(OppositeChannel - 1).Checked Then
        Else
            If MobileInCalValue(OppositeChannel - 1) < NaN Then

                UPVRemote.ResetUPVErrorInfo()
                UPVRemote.InitiateUpx("localhost")
                ' The measurement runs in its own remote session, and any remote error ends the
                ' method before a value is stored.
                LocalCalValue = Calib.MobileOutputCal(WorkingDir & "\DownlinkCal.set", MobileInCalValue(OppositeChannel - 1))
                UPVRemote.CloseUpx()
                If UPVRemote.UPVError Then
                    Exit Sub
                End If

                ' Only a result below 3.0E+38 is accepted. Anything larger leaves the stored value
                ' and the textboxes unchanged.
                If LocalCalValue < 3.0E+38 Then
                    MobileOutCalValue(AnalyzerChannel - 1) = LocalCalValue
                    MessageBox.Show("Maximum peak mobile output voltage = " & (1000 * MobileOutCalValue(AnalyzerChannel - 1)).ToString("#.## mV"), "Encoder Calibration", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    MobileOutValueTextBoxes(AnalyzerChannel - 1).Text = (1000 * MobileOutCalValue(AnalyzerChannel - 1)).ToString("#.## mV")
                    With SaveFileDialog1
                        .Title = "Save Mobile Output Calibration"
                        .InitialDirectory = CalibDir
                        .Filter = "UPV Calibration Files (*.ccl)|*.ccl"
                        If .ShowDialog() = DialogResult.OK Then
                            StoreCalFile(.FileName, MobileOutCalValue(AnalyzerChannel - 1), "mobile_out")
                            MobileOutTextBoxes(AnalyzerChannel - 1).Text = .FileName
                            CalibDir = .FileName.Remove(.FileName.LastIndexOfAny({"\"c, "/"c}), .FileName.Length - .FileName.LastIndexOfAny({"\"c, "/"c}))
                        Else
                            ' Cancelling the save clears the file name, but the measured value
                            ' stays in MobileOutCalValue.
                            MobileOutTextBoxes(AnalyzerChannel - 1).Text = ""

                        End If
                    End With
                End If

            Else
                MessageBox.Show("Encoder calibration value missing." & ControlChars.CrLf & " Perform decoder calibration first!", "Encoder Calibration", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

    End Sub

End Class
