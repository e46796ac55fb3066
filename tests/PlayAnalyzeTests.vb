Imports PELLEVO.NetworkTest

''' <summary>
''' The Results tab's "Play Degraded Signal" and "Analyze Degraded Signal" for a result row whose
''' degraded file a MOS run stored.
''' </summary>
Public Class PlayAnalyzeTests

    ''' <summary>
    ''' Puts two statistics rows with two result rows each into the data set as a MOS run leaves
    ''' them, the second row's first result's degraded file a wav made here, and moves the results
    ''' grid on screen into that row's result rows and onto the first, as the user does.
    ''' </summary>
    Private Shared Function StartAtResult(ByRef DegradedFile As String) As Form1
        Dim Main As Form1 = ProgramForm.Start()
        DegradedFile = Path.Combine(CStr(ProgramForm.GetField(Main, "WorkingDir")), "alpha_1.wav")
        TestControlTests.MakeWav(DegradedFile, 2.0)
        ResultData.AddRows(Main, "Statistics", "Result", "A", 2)
        ResultData.AddRows(Main, "Statistics", "Result", "B", 2)
        ResultData.Data(Main).Tables("Result").Rows(2)("DegradedFile") = DegradedFile
        Assert.False(Main.MenuItem27.Enabled Or Main.MenuItem45.Enabled)
        Main.TabControl1.SelectedIndex = 5
        UiThread.Wait(200)
        Main.ResultsDataGrid.CurrentRowIndex = 1
        Main.ResultsDataGrid.NavigateTo(1, "StatisticsResult")
        Main.ResultsDataGrid.CurrentCell = New DataGridCell(0, 1)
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
    Public Sub AnalyzeShowsTheAnalyzersResultForTheFile()
        UiThread.Run(Sub()
                         Dim DegradedFile As String = Nothing
                         Dim Main As Form1 = StartAtResult(DegradedFile)
                         Dim Shown As String = Nothing
                         Answer(Of Analysis)(Sub(Dialog)
                                                 Shown = Dialog.Controls.OfType(Of TextBox).Single().Text
                                                 If Shown.Contains("MOS") Then Dialog.DialogResult = DialogResult.OK
                                             End Sub)
                         Main.MenuItem45.PerformClick()
                         Assert.Contains(DegradedFile, Shown)
                         Dim Score As Double = Val(Shown.Substring(Shown.IndexOf("POLQA MOS: ") + 11))
                         Assert.InRange(Score, 1.0, 4.75)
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

End Class
