Imports PELLEVO.NetworkTest

''' <summary>
''' The Results tab's "Play Degraded Signal" and "Analyze Degraded Signal" for a result row whose
''' degraded file a MOS run stored.
''' </summary>
Public Class PlayAnalyzeTests

    ''' <summary>
    ''' Runs All on the signals alpha and beta with their degraded recordings stored, and on the
    ''' Results tab opens the result rows of alpha's statistics row as the user does: a click on the
    ''' "+" in its row header, one on the StatisticsResult link under it, one on its result row.
    ''' </summary>
    Private Shared Function StartAtResult(ByRef DegradedFile As String) As Form1
        Dim Main As Form1 = TestControlTests.StartWithSignals(1)
        Main.StoreCheckBox.Checked = True
        Main.DegradedFolderTextBox.Text = Path.Combine(Directory.GetCurrentDirectory(), "Degraded")
        Main.AllButton.PerformClick()
        DegradedFile = CStr(ResultData.Data(Main).Tables("Result").Rows(0)("DegradedFile"))
        Assert.False(Main.MenuItem27.Enabled Or Main.MenuItem45.Enabled)
        Main.TabControl1.SelectedIndex = 5
        UiThread.Wait(200)
        ProgramForm.OpenFirstRowsChildren(Main.ResultsDataGrid)
        Dim Row As Rectangle = Main.ResultsDataGrid.GetCellBounds(0, 2)
        ProgramForm.ClickGrid(Main.ResultsDataGrid, Row.Left + 5, Row.Top + Row.Height \ 2)
        Return Main
    End Function

    ''' <summary>Answers the dialogs of type T with Act, which closes them when done.</summary>
    Private Shared Sub Answer(Of T As Form)(ByVal Act As Action(Of T))
        UiThread.Answer = Function(Dialog As Form)
                              If Not TypeOf Dialog Is T Then Return False
                              Act(CType(Dialog, T))
                              Return True
                          End Function
    End Sub

    ''' <summary>Chooses Analyze and gives the text its dialog shows once the MOS is in.</summary>
    Private Shared Function Analyze(ByVal Main As Form1) As String
        Dim Shown As String = Nothing
        Answer(Of Analysis)(Sub(Dialog)
                                Shown = Dialog.Controls.OfType(Of TextBox).Single().Text
                                If Shown.Contains("MOS") Then Dialog.DialogResult = DialogResult.OK
                            End Sub)
        Main.MenuItem45.PerformClick()
        Return Shown
    End Function

    <Fact>
    Public Sub ResultRowEnablesPlayWhichSendsTheFileAndTheVolume()
        UiThread.Run(Sub()
                         Dim DegradedFile As String = Nothing
                         Dim Main As Form1 = StartAtResult(DegradedFile)
                         Assert.True(Main.MenuItem27.Enabled And Main.MenuItem45.Enabled)
                         Dim Heard As String() = Nothing
                         Answer(Of VolumeControl)(Sub(Dialog)
                                                      Dialog.Controls.OfType(Of TrackBar).Single().Value = -35
                                                      Dialog.Controls.OfType(Of CheckBox).Single(Function(Box) Box.Text = "Phones").Checked = True
                                                      Heard = {"MMEM:LOAD:ARB?", "AUX:SPE:VOL?", "AUX:PHON?", "AUX:AUDM?"}.Select(Function(Q) UPVRemote.UPVQuery2(Q)).ToArray()
                                                      Dialog.DialogResult = DialogResult.OK
                                                  End Sub)
                         Main.MenuItem27.PerformClick()
                         Assert.Equal({"'" & DegradedFile & "'", "-35", "ON", "ON"}, Heard)
                         Assert.Empty(UiThread.Messages)
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub AnalyzeOfTheFirstSignalsResultGivesItsRunsDelayAndMOS()
        UiThread.Run(Sub()
                         Dim DegradedFile As String = Nothing
                         Dim Main As Form1 = StartAtResult(DegradedFile)
                         Dim Shown As String = Analyze(Main)
                         Assert.Contains(DegradedFile, Shown)
                         ' Analysed against alpha, the signal of its run, not beta, played last.
                         Dim Run As DataRow = ResultData.Data(Main).Tables("Result").Rows(0)
                         Assert.InRange(Val(Shown.Substring(Shown.IndexOf("Average delay: ") + 15)), CDbl(Run("AvgDelay")) - 1, CDbl(Run("AvgDelay")) + 1)
                         Assert.InRange(Val(Shown.Substring(Shown.IndexOf("POLQA MOS: ") + 11)), CDbl(Run("MOS")) - 0.25, CDbl(Run("MOS")) + 0.25)
                         Assert.Empty(UiThread.Messages)
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub PlayOfAFileTheAnalyzerRejectsReportsTheErrorOnce()
        UiThread.Run(Sub()
                         Dim DegradedFile As String = Nothing
                         Dim Main As Form1 = StartAtResult(DegradedFile)
                         File.WriteAllText(DegradedFile, "not a wav")
                         Dim Errors As New List(Of String)
                         UiThread.Answer = Function(Dialog As Form)
                                               If TypeOf Dialog Is UPVErrorMessage Then Errors.Add(Dialog.Controls(0).Text)
                                               Return False
                                           End Function
                         Main.MenuItem27.PerformClick()
                         Assert.Equal({"Command: MMEMory:LOAD:ARBitrary '" & DegradedFile & "'"}, Errors)
                         Main.Close()
                     End Sub)
    End Sub

    ''' <summary>
    ''' Play and Analyze take the result row that the grid shows where clicks on column headers
    ''' have sorted the statistics rows and the result rows out of their table order.
    ''' </summary>
    <Fact>
    Public Sub PlayAndAnalyzeTakeTheRowShownAfterAHeaderSortedTheRows()
        UiThread.Run(Sub()
                         Dim Main As Form1 = TestControlTests.StartWithSignals(2)
                         Main.StoreCheckBox.Checked = True
                         Main.DegradedFolderTextBox.Text = Path.Combine(Directory.GetCurrentDirectory(), "Degraded")
                         Main.AllButton.PerformClick()
                         ' Sorted by MOSAverage and MOS, beta's statistics row and its second run come first.
                         Dim Tables As DataTableCollection = ResultData.Data(Main).Tables
                         Tables("Statistics").Select("Signal = 'beta'")(0)("MOSAverage") = 0
                         Dim Run As DataRow = Tables("Result").Select("Signal = 'beta'")(1)
                         Run("MOS") = 0
                         Main.TabControl1.SelectedIndex = 5
                         UiThread.Wait(200)
                         Dim Grid As DataGrid = Main.ResultsDataGrid
                         ProgramForm.SortByHeader(Grid, Tables("Statistics").Columns("MOSAverage").Ordinal)
                         ProgramForm.OpenFirstRowsChildren(Grid)
                         ProgramForm.SortByHeader(Grid, Tables("Result").Columns("MOS").Ordinal)
                         Dim Cell As Rectangle = Grid.GetCellBounds(0, 2)
                         ProgramForm.ClickGrid(Grid, Cell.Left + 5, Cell.Top + Cell.Height \ 2)
                         Dim Heard As String = Nothing
                         Answer(Of VolumeControl)(Sub(Dialog)
                                                      Heard = UPVRemote.UPVQuery2("MMEM:LOAD:ARB?")
                                                      Dialog.DialogResult = DialogResult.OK
                                                  End Sub)
                         Main.MenuItem27.PerformClick()
                         Assert.Equal("'" & CStr(Run("DegradedFile")) & "'", Heard)
                         Dim Shown As String = Analyze(Main)
                         Assert.Contains(CStr(Run("DegradedFile")), Shown)
                         Assert.Empty(UiThread.Messages)
                         Main.Close()
                     End Sub)
    End Sub

End Class
