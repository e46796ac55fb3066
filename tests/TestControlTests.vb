Imports PELLEVO.NetworkTest

''' <summary>
''' The "Test Control" tab: the signal list with its buttons and menu, and the MOS runs.
''' </summary>
Public Class TestControlTests

    ''' <summary>
    ''' Writes a mono 48 kHz 16-bit wav of the given length: noise of its own for each length, so
    ''' that a delay found in it is unambiguous and a file of another length doesn't match it.
    ''' </summary>
    Public Shared Sub MakeWav(ByVal FileName As String, ByVal Seconds As Double)
        ' Length in samples at 48000 per second: 3.0 s gives 144000 and 0.5 s gives 24000.
        Dim Samples As Integer = CInt(48000 * Seconds)
        ' The sample count is the seed, so files of equal length hold the same noise and files of
        ' different length hold different noise; alpha at 3.0 s and beta at 2.0 s can't be taken
        ' for each other.
        Dim Noise As New Random(Samples)
        Using Writer As New BinaryWriter(File.Create(FileName))
            ' RIFF header: the size after the first eight bytes is 36 header bytes plus two bytes
            ' per sample. The char arrays go out as one byte per ASCII letter, and each Integer as
            ' four little-endian bytes.
            Writer.Write("RIFF".ToCharArray()) : Writer.Write(36 + 2 * Samples) : Writer.Write("WAVEfmt ".ToCharArray())
            ' The fmt chunk is 16 bytes long: PCM format 1, one channel, 48000 samples per second,
            ' and 96000 bytes per second, which is 48000 samples of two bytes each.
            Writer.Write(16) : Writer.Write(CShort(1)) : Writer.Write(CShort(1)) : Writer.Write(48000) : Writer.Write(96000)
            ' Block align 2 and 16 bits per sample fit the mono 16-bit data. The data size is
            ' again two bytes per sample, so 24000 samples give 48000 here and 48036 as the RIFF
            ' size above.
            Writer.Write(CShort(2)) : Writer.Write(CShort(16)) : Writer.Write("data".ToCharArray()) : Writer.Write(2 * Samples)
            For i As Integer = 0 To Samples - 1
                ' NextDouble in [0, 1) maps to [-1, 1), so every sample lies between -8000 and
                ' 8000, well inside the Short range.
                Writer.Write(CShort(8000 * (2 * Noise.NextDouble() - 1)))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Answers the Signal dialog as a user does: Browse, choose the file, Save. Browse is clicked
    ''' after the answer returns, so that its file dialog gets answered in turn.
    ''' </summary>
    Private Shared Function PickWav(ByVal FileName As String) As Func(Of Form, Boolean)
        ' Set the first time the Signal dialog is seen. The timer keeps ticking while that dialog
        ' stays open, and without this flag each tick would post another Browse and Save.
        Dim Busy As Boolean = False
        ResultData.AnswerFile(FileName)
        ' Whatever answer is in UiThread.Answer after ResultData.AnswerFile is kept here. It gets
        ' every dialog that is not the Signal dialog, such as the file dialog that Browse opens.
        Dim FileAnswer As Func(Of Form, Boolean) = UiThread.Answer
        Return Function(Dialog As Form)
                   Dim SignalDialog As Signal = TryCast(Dialog, Signal)
                   If SignalDialog Is Nothing Then Return FileAnswer(Dialog)
                   If Busy Then Return True
                   Busy = True
                   ' Save follows Browse in the same posted call, so it runs only after Browse's
                   ' file dialog has closed and the chosen file is in the dialog.
                   SignalDialog.BeginInvoke(Sub()
                                                SignalDialog.BrowseButton.PerformClick()
                                                SignalDialog.SaveButton.PerformClick()
                                            End Sub)
                   ' True makes the answerer skip its default, so the Signal dialog isn't given
                   ' DialogResult OK and closed before Save runs.
                   Return True
               End Function
    End Function

    ''' <summary>Adds each wav through the Add button and the Signal dialog.</summary>
    Private Shared Sub AddSignals(ByVal Main As Form1, ByVal ParamArray FileNames() As String)
        For Each FileName As String In FileNames
            ' Each file gets a fresh answer with its own Busy flag, so the second file's Signal
            ' dialog is not skipped as one already answered.
            UiThread.Answer = PickWav(FileName)
            Main.AddButton.PerformClick()
        Next
        ' Cleared so that dialogs after the adds get the default handling again.
        UiThread.Answer = Nothing
    End Sub

    ''' <summary>
    ''' Starts the program with two signals in the list and only the path 1 --> 2 checked, made
    ''' electrical with entered mobile input and output values, the uplink setup shipped in Files/
    ''' chosen, the repetitions per signal set, and the current folder set to the working folder,
    ''' where the analyzer's degraded recording lands.
    ''' </summary>
    Friend Shared Function StartWithSignals(ByVal Repetitions As Integer) As Form1
        Dim Main As Form1 = ProgramForm.Start()
        Dim WorkDir As String = CStr(ProgramForm.GetField(Main, "WorkingDir"))
        ' Set first, because later paths such as the Degraded folder, the downlink setup and a
        ' signal's .cal file are built from Directory.GetCurrentDirectory().
        Directory.SetCurrentDirectory(WorkDir)
        ProgramForm.MakeUplinkElectrical(Main)
        Main.UplinkSetupTextBox.Text = Path.Combine(WorkDir, "Uplink_POLQA.set")
        Main.TabControl1.SelectedTab = Main.TabPage5
        For Each Name As String In {"alpha", "beta"}
            ' Each wav is written and added at once, so the list order is alpha, beta.
            MakeWav(Path.Combine(WorkDir, Name & ".wav"), If(Name = "alpha", 3.0, 2.0))
            AddSignals(Main, Path.Combine(WorkDir, Name & ".wav"))
        Next
        Main.UplinkCheckBox.Checked = True
        ' Only path 1 --> 2 is measured. The both-paths test turns the downlink on again after
        ' making both paths electrical.
        Main.DownlinkCheckBox.Checked = False
        ' Repetitions per signal: 3 gives six result rows for the two signals in the Run All test.
        Main.RepetitionNumericUpDown.Value = Repetitions
        Return Main
    End Function

    <Fact>
    Public Sub RunAllGivesRowsPerRepetitionTrimmedStatisticsAndAnAverage()
        UiThread.Run(Sub()
                         Dim Main As Form1 = StartWithSignals(3)
                         ' With three repetitions and one highest and one lowest score ignored,
                         ' only the middle score is left. For scores 3.1, 3.4 and 3.9, MOSAverage
                         ' must be 3.4.
                         Main.IgnoreHighestNumericUpDown.Value = 1
                         Main.IgnoreLowestNumericUpDown.Value = 1
                         ' Each run normalizes, and each stores its own degraded recording.
                         Main.NormalizeEachRadioButton.Checked = True
                         Main.StoreCheckBox.Checked = True
                         ' Lies under the current folder, which StartWithSignals made the working
                         ' folder.
                         Main.DegradedFolderTextBox.Text = Path.Combine(Directory.GetCurrentDirectory(), "Degraded")
                         Main.AllButton.PerformClick()
                         Dim Data As DataSet = ResultData.Data(Main)
                         Dim Results As DataRow() = Data.Tables("Result").Rows.Cast(Of DataRow).ToArray()
                         Dim Statistics As DataRow() = Data.Tables("Statistics").Rows.Cast(Of DataRow).ToArray()
                         Assert.Empty(UiThread.Messages)
                         ' Results come in run order, with every repetition of one signal before
                         ' the next signal.
                         Assert.Equal({"alpha", "alpha", "alpha", "beta", "beta", "beta"}, Results.Select(Function(Row) CStr(Row("Signal"))).ToArray())
                         ' One statistics row per signal, then the overall row, named by its count
                         ' of signals.
                         Assert.Equal({"alpha", "beta", "2 signals average"}, Statistics.Select(Function(Row) CStr(Row("Signal"))).ToArray())
                         For Each Row As DataRow In Statistics.Take(2)
                             ' A signal's result rows are found by the AverageIdentifier they
                             ' share with its statistics row, then sorted so that Scores(1) is the
                             ' middle one.
                             Dim Scores As Double() = Results.Where(Function(R) R("AverageIdentifier").Equals(Row("AverageIdentifier"))).Select(Function(R) CDbl(R("MOS"))).OrderBy(Function(V) V).ToArray()
                             Assert.Equal(3, Scores.Length)
                             Assert.Equal(Scores(1), CDbl(Row("MOSAverage")), 6)
                             Assert.Equal("1 --> 2", CStr(Row("Direction")))
                         Next
                         ' The overall row is the mean of the two signal averages, not of the six
                         ' scores: 3.4 and 3.8 give 3.6.
                         Assert.Equal((CDbl(Statistics(0)("MOSAverage")) + CDbl(Statistics(1)("MOSAverage"))) / 2, CDbl(Statistics(2)("MOSAverage")), 6)
                         Assert.True(Main.ExportButton.Enabled And Main.ReportAllButton.Enabled)
                         ' Stored paths use backslashes. Turning them into slashes lets
                         ' File.Exists and the comparison below work with paths built by
                         ' Path.Combine.
                         Assert.True(Results.All(Function(Row) CBool(Row("Normalize")) And File.Exists(CStr(Row("DegradedFile")).Replace("\", "/"))))
                         ' Results(5) is beta's third run, and its recording is named after the
                         ' signal and the repetition number.
                         Assert.Equal(Path.Combine(Main.DegradedFolderTextBox.Text, "beta_3.wav"), CStr(Results(5)("DegradedFile")).Replace("\", "/"))
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub RunMarkedMeasuresTheMarkedSignalAndShowsTheResults()
        UiThread.Run(Sub()
                         Dim Main As Form1 = StartWithSignals(1)
                         ' Row 1 is beta. Run Marked measures only that row, and the statistics
                         ' get no average row for it.
                         Main.SignalDataGrid.CurrentRowIndex = 1
                         Main.MarkedButton.PerformClick()
                         Assert.Equal({"beta"}, ResultData.Data(Main).Tables("Statistics").Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("Signal"))).ToArray())
                         Assert.Same(Main.TabPage6, Main.TabControl1.SelectedTab)
                         Assert.True(Main.ExportButton.Enabled)
                         Assert.Empty(UiThread.Messages)
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub RunSelectedMeasuresOnlySelectedSignals()
        UiThread.Run(Sub()
                         Dim Main As Form1 = StartWithSignals(1)
                         ' Item takes row, then column: this unticks column 1, the Sel. box, of
                         ' row 0, which is alpha, so only beta runs.
                         Main.SignalDataGrid.Item(0, 1) = False
                         Main.SelectedButton.PerformClick()
                         ' Unlike Run Marked, running the selected signals adds an average row
                         ' even for a single signal.
                         Assert.Equal({"beta", "1 signals average"}, ResultData.Data(Main).Tables("Statistics").Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("Signal"))).ToArray())
                         Assert.Empty(UiThread.Messages)
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub RunAllOnBothPathsGivesEachPathItsRowsWithUniqueIdentifiersAndItsOwnDelay()
        UiThread.Run(Sub()
                         Dim Main As Form1 = StartWithSignals(1)
                         ProgramForm.MakeBothPathsElectrical(Main)
                         Main.DownlinkSetupTextBox.Text = Path.Combine(Directory.GetCurrentDirectory(), "Downlink_POLQA.set")
                         ' The downlink is checked only after both paths are electrical and the
                         ' downlink setup is chosen.
                         Main.DownlinkCheckBox.Checked = True
                         ' Each tab's Measurement Delay: 0.7 s on 1 --> 2, 1.5 s on 2 --> 1, which loads last.
                         Main.DelayNumericUpDown1.Value = 0.7D
                         Main.DelayNumericUpDown2.Value = 1.5D
                         Main.TabControl1.SelectedTab = Main.TabPage5
                         Main.AllButton.PerformClick()
                         Assert.Empty(UiThread.Messages)
                         Dim Statistics As DataRow() = ResultData.Data(Main).Tables("Statistics").Rows.Cast(Of DataRow).ToArray()
                         ' Rows are grouped by path, each path's signals followed by its own
                         ' average, with 1 --> 2 first.
                         Assert.Equal({"1 --> 2 alpha", "1 --> 2 beta", "1 --> 2 2 signals average", "2 --> 1 alpha", "2 --> 1 beta", "2 --> 1 2 signals average"},
                                      Statistics.Select(Function(Row) Row("Direction") & " " & Row("Signal")).ToArray())
                         ' Six distinct identifiers: alpha on 1 --> 2 and alpha on 2 --> 1 must
                         ' not share one, or a lookup of results by identifier would mix the two
                         ' paths.
                         Assert.Equal(6, Statistics.Select(Function(Row) Row("AverageIdentifier")).Distinct().Count())
                         UPVRemote.InitiateUpx("localhost")
                         ' A separate connection reads the analyzer's trigger delay after the run.
                         ' Val takes the leading number of the answer, and 1.5 shows that the
                         ' delay of 2 --> 1 was the last one set.
                         Assert.Equal(1.5, Val(UPVRemote.UPVQuery2("TRIG:DEL?")), 3)
                         UPVRemote.CloseUpx()
                         Main.Close()
                     End Sub)
    End Sub

    ''' <summary>
    ''' A signal's .cal file that ends after its header, or has another header, stops that run with a
    ''' message and no rows, and is left closed: once the file is gone, the next run makes it again.
    ''' </summary>
    <Fact>
    Public Sub ABrokenCalFileStopsItsRunAndNotTheNextOne()
        UiThread.Run(Sub()
                         Dim Main As Form1 = StartWithSignals(1)
                         ' alpha's .cal file lies in the working folder, next to alpha.wav.
                         Dim CalFile As String = Path.Combine(Directory.GetCurrentDirectory(), "alpha.cal")
                         ' Fetched once, so every count below reads this same DataTable across the
                         ' three runs.
                         Dim Statistics As DataTable = ResultData.Data(Main).Tables("Statistics")
                         ' Three cases: a file of only a header line, a file with another header
                         ' and two values, and no file at all (Nothing deletes it). The
                         ' parentheses make each array literal one element of the outer array.
                         For Each Lines As String() In {({"UPV_1GA62_SCL"}), ({"UPV_OTHER", "-20", "0"}), Nothing}
                             If Lines Is Nothing Then File.Delete(CalFile) Else File.WriteAllLines(CalFile, Lines)
                             Main.TabControl1.SelectedTab = Main.TabPage5
                             Main.SignalDataGrid.CurrentRowIndex = 0
                             Main.MarkedButton.PerformClick()
                             ' Only the last case, where the run makes the file again, gives a
                             ' row; both broken files leave the table empty.
                             Assert.Equal(If(Lines Is Nothing, 1, 0), Statistics.Rows.Count)
                         Next
                         ' One message for each broken file. Only the second one, for the other
                         ' header, has its text checked.
                         Assert.Equal(2, UiThread.Messages.Count)
                         Assert.StartsWith("Invalid content in file", UiThread.Messages(1))
                         Main.Close()
                     End Sub)
    End Sub

    ''' <summary>Starts the program with alpha, beta, gamma in the list and gamma moved up before beta.</summary>
    Private Shared Function StartWithMovedList(Optional ByVal WorkDir As String = Nothing) As Form1
        ' Start gets the optional folder as it is. The folder for the wavs is read back from the
        ' form, so it is right either way.
        Dim Main As Form1 = ProgramForm.Start(WorkDir)
        Dim Folder As String = CStr(ProgramForm.GetField(Main, "WorkingDir"))
        Main.TabControl1.SelectedTab = Main.TabPage5
        For Each Name As String In {"alpha", "beta", "gamma"}
            ' Equal lengths are enough here, since these tests only work on the list and never
            ' measure the files.
            MakeWav(Path.Combine(Folder, Name & ".wav"), 0.5)
            AddSignals(Main, Path.Combine(Folder, Name & ".wav"))
        Next
        ' Row 2 is gamma, and Up moves it to index 1, giving alpha, gamma, beta.
        Main.SignalDataGrid.CurrentRowIndex = 2
        Main.UpButton.PerformClick()
        Return Main
    End Function

    <Fact>
    Public Sub SavedListAppendsAndLoadsInTheListsOrder()
        UiThread.Run(Sub()
                         Dim Main As Form1 = StartWithMovedList()
                         ' A new folder away from the working folder, so SignalListDir below can
                         ' only come from the file that was chosen.
                         Dim ListFile As String = Path.Combine(ProgramForm.NewFolder(), "signals.sgn")
                         Directory.CreateDirectory(Path.GetDirectoryName(ListFile))
                         ' An answer is set before each menu click, one for the file dialog of
                         ' each click.
                         ResultData.AnswerFile(ListFile)
                         Main.MenuItem18.PerformClick()
                         ResultData.AnswerFile(ListFile)
                         Main.MenuItem20.PerformClick()
                         ' After MenuItem20, the three saved names follow the three already in the
                         ' list, in the moved order.
                         Assert.Equal({"alpha", "gamma", "beta", "alpha", "gamma", "beta"}, Names(Main))
                         ResultData.AnswerFile(ListFile)
                         Main.MenuItem19.PerformClick()
                         ' MenuItem19 replaced the six with the saved three, after its question
                         ' got the default leftmost button.
                         Assert.Equal({"alpha", "gamma", "beta"}, Names(Main))
                         Assert.Equal(Path.GetDirectoryName(ListFile), CStr(ProgramForm.GetField(Main, "SignalListDir")))
                         ' Only one message box appears in the whole test: the replace question.
                         Assert.Equal({"Replace all signals currently in the list?"}, UiThread.Messages)
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub RemoveSelectedKeepsTheOrderAndWorksOnAListFromTheLastSession()
        UiThread.Run(Sub()
                         Dim Main As Form1 = StartWithMovedList()
                         Dim WorkDir As String = CStr(ProgramForm.GetField(Main, "WorkingDir"))
                         Main.MenuItem22.PerformClick()
                         ' After MenuItem22, this click removes nothing, so no Sel. box is ticked.
                         Main.MenuItem23.PerformClick()
                         Assert.Equal({"alpha", "gamma", "beta"}, Names(Main))
                         ' Ticks alpha's Sel. box, at row 0 and column 1.
                         Main.SignalDataGrid.Item(0, 1) = True
                         Main.MenuItem23.PerformClick()
                         Assert.Equal({"gamma", "beta"}, Names(Main))
                         Main.Close()
                         ' A new start in the same folder brings back the list as it was when the
                         ' form closed.
                         Main = ProgramForm.Start(WorkDir)
                         Assert.Equal({"gamma", "beta"}, Names(Main))
                         ' After MenuItem21 both remaining rows are taken by MenuItem23, so the
                         ' list ends empty.
                         Main.MenuItem21.PerformClick()
                         Main.MenuItem23.PerformClick()
                         Assert.Empty(Names(Main))
                         Assert.Empty(UiThread.Messages)
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub RemoveAndRemoveSelectedRightAfterAClickInSelSurviveTheNextClick()
        UiThread.Run(Sub()
                         Dim Main As Form1 = StartWithMovedList()
                         Dim Grid As DataGrid = Main.SignalDataGrid
                         ' Clicks the centre of a cell through ProgramForm.ClickGrid. The centre
                         ' comes from GetCellBounds, using integer halves of the width and height.
                         Dim ClickCell = Sub(Row As Integer, Column As Integer)
                                             Dim Cell As Rectangle = Grid.GetCellBounds(Row, Column)
                                             ProgramForm.ClickGrid(Grid, Cell.Left + Cell.Width \ 2, Cell.Top + Cell.Height \ 2)
                                         End Sub
                         ' MenuItem22 first, so no Sel. box is ticked before the clicks start.
                         Main.MenuItem22.PerformClick()
                         ' The cursor into beta's Sel. box, the last row; Remv., OK; a click on alpha.
                         ClickCell(2, 1)
                         Main.RemoveButton.PerformClick()
                         ' This click lands on a grid whose edited row is gone. The test passes
                         ' only if the click does not fail and alpha and gamma are left.
                         ClickCell(0, 2)
                         Assert.Equal({"alpha", "gamma"}, Names(Main))
                         ' gamma's Sel. box ticked (a second click toggles it); Remove Selected takes it.
                         ClickCell(1, 1)
                         ClickCell(1, 1)
                         Main.MenuItem23.PerformClick()
                         ' The same holds after Remove Selected: the next click must leave only
                         ' alpha.
                         ClickCell(0, 2)
                         Assert.Equal({"alpha"}, Names(Main))
                         Main.Close()
                     End Sub)
    End Sub

    Private Shared Function Names(ByVal Main As Form1) As String()
        ' The count comes from the grid's binding manager, so rows are read in the order the grid
        ' shows them. Column 2 holds the name.
        Return Enumerable.Range(0, Main.SignalDataGrid.BindingContext(Main.SignalDataGrid.DataSource).Count).Select(Function(i) CStr(Main.SignalDataGrid.Item(i, 2))).ToArray()
    End Function

    <Fact>
    Public Sub AddEnablesButtonsAndEditAndRemoveAfterUpActOnTheMarkedSignal()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         ' A folder of its own, not the working folder, so column 6 must show the
                         ' folder the wav came from.
                         Dim Folder As String = ProgramForm.NewFolder()
                         Directory.CreateDirectory(Folder)
                         For Each Name As String In {"alpha", "beta", "gamma"}
                             MakeWav(Path.Combine(Folder, Name & ".wav"), 0.5)
                         Next
                         Main.TabControl1.SelectedTab = Main.TabPage5
                         ' Edit stays off while the list is empty.
                         Assert.False(Main.EditButton.Enabled)
                         AddSignals(Main, Path.Combine(Folder, "alpha.wav"))
                         ' And evaluates all four, so one disabled button fails the check.
                         Assert.True(Main.EditButton.Enabled And Main.RemoveButton.Enabled And Main.MarkedButton.Enabled And Main.SelectedButton.Enabled)
                         AddSignals(Main, Path.Combine(Folder, "beta.wav"), Path.Combine(Folder, "gamma.wav"))
                         Assert.Equal({"alpha", "beta", "gamma"}, Names(Main))
                         ' Column 6 holds the wav's folder, and column 3 its length in seconds,
                         ' 0.5 to three digits.
                         Assert.Equal(Folder, CStr(Main.SignalDataGrid.Item(0, 6)))
                         Assert.Equal(0.5, CDbl(Main.SignalDataGrid.Item(0, 3)), 3)

                         ' gamma moves up to the second place; Edit then opens gamma.
                         Main.SignalDataGrid.CurrentRowIndex = 0
                         Assert.False(Main.UpButton.Enabled)
                         Main.SignalDataGrid.CurrentRowIndex = 2
                         ' Up is off on the first row and Down on the last.
                         Assert.False(Main.DownButton.Enabled)
                         Main.UpButton.PerformClick()
                         Assert.Equal({"alpha", "gamma", "beta"}, Names(Main))
                         ' The current row follows gamma to index 1, so Edit opens gamma.
                         Assert.Equal(1, Main.SignalDataGrid.CurrentRowIndex)
                         Dim Edited As String = Nothing
                         UiThread.Answer = Function(Dialog As Form)
                                               Dim SignalDialog As Signal = TryCast(Dialog, Signal)
                                               ' False for any other dialog leaves that dialog to
                                               ' the default handling.
                                               If SignalDialog Is Nothing Then Return False
                                               Edited = SignalDialog.NameTextBox.Text
                                               SignalDialog.LevelNumericUpDown.Value = -7
                                               SignalDialog.SaveButton.PerformClick()
                                               Return True
                                           End Function
                         Main.EditButton.PerformClick()
                         Assert.Equal("gamma", Edited)
                         ' Only gamma's level in column 4 changes; beta, now row 2, keeps 0.
                         Assert.Equal(-7.0, CDbl(Main.SignalDataGrid.Item(1, 4)))
                         Assert.Equal(0.0, CDbl(Main.SignalDataGrid.Item(2, 4)))

                         ' Remove takes gamma away and keeps the others in their order.
                         UiThread.Answer = Nothing
                         Main.RemoveButton.PerformClick()
                         Assert.Equal({"alpha", "beta"}, Names(Main))
                         ' Column 0 numbers the rows from 1 and is renumbered after a removal:
                         ' alpha 1, beta 2.
                         Assert.Equal({1, 2}, Enumerable.Range(0, 2).Select(Function(i) CInt(Main.SignalDataGrid.Item(i, 0))).ToArray())
                         Main.SignalDataGrid.CurrentRowIndex = 0
                         ' Two removes from row 0 empty the list, and the buttons that need a
                         ' signal turn off again.
                         Main.RemoveButton.PerformClick()
                         Main.RemoveButton.PerformClick()
                         Assert.False(Main.EditButton.Enabled Or Main.RemoveButton.Enabled Or Main.MarkedButton.Enabled)
                         Main.Close()
                     End Sub)
    End Sub

End Class
