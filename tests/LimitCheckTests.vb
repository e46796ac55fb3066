Imports PELLEVO.NetworkTest

''' <summary>
''' Each test fills result and statistics rows directly, points the form at a limit file, clicks a
''' check button and reads the verdicts from the check table while the check dialog is open.
''' </summary>
Public Class LimitCheckTests

    ''' <summary>A limit file in a new folder with the given lines.</summary>
    Private Shared Function LimitFile(ByVal ParamArray Lines() As String) As String
        Dim FileName As String = ProgramForm.NewFolder() & "-limits.txt"
        File.WriteAllLines(FileName, Lines)
        Return FileName
    End Function

    ''' <summary>Sets a statistics row's values and those of its result rows.</summary>
    Private Shared Sub SetValues(ByVal Row As DataRow, ByVal Extreme As String, ByVal ExtremeValue As Double, ByVal Average As String, ByVal AverageValue As Double, ByVal Relation As String, ByVal Column As String, ByVal ParamArray Values() As Double)
        ' The statistics row gets its extreme and average values. The child rows then take Values
        ' in GetChildRows order, so Values needs at least one entry per child. A row without
        ' children accepts no values.
        Row(Extreme) = ExtremeValue
        Row(Average) = AverageValue
        Dim Children() As DataRow = Row.GetChildRows(Relation)
        For i As Integer = 0 To Children.Length - 1
            Children(i)(Column) = Values(i)
        Next
    End Sub

    ''' <summary>
    ''' Shared, so a test can read the options of the last LimitCheck dialog after it has been
    ''' closed.
    ''' </summary>
    Private Shared LastDialog As LimitCheck

    ''' <summary>Clicks the check button, reads the check table while the dialog is open and closes it.</summary>
    Private Shared Function CheckVerdicts(ByVal Main As Form1, ByVal Check As Button, ByVal Table As String) As String()
        ' Stays Nothing unless a LimitCheck form is answered during the click.
        Dim Verdicts() As String = Nothing
        UiThread.Answer = Function(Dialog As Form)
                              ' Returning False leaves forms other than the check dialog
                              ' unanswered by this handler.
                              If Not TypeOf Dialog Is LimitCheck Then Return False
                              LastDialog = CType(Dialog, LimitCheck)
                              ' The check table is read while the dialog is still open. It yields
                              ' one TotalVerdict per row, in table order.
                              Verdicts = ResultData.Data(Main).Tables(Table).Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("TotalVerdict"))).ToArray()
                              Dialog.DialogResult = DialogResult.OK
                              Return True
                          End Function
        Check.PerformClick()
        Return Verdicts
    End Function

    <Fact>
    Public Sub MOSRowsOnBothSidesOfALimitPassAndFail()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Main.TabControl1.SelectedIndex = 5
                         ' The limit file includes a whole-line comment and a trailing comment, so
                         ' the verdicts also depend on both being ignored.
                         Dim Limits As String = LimitFile("# MOS limits", "Minimum = 2.5", "Average = 3.0  # lower limit", "Pct = 50", "Percentile = 3.2")
                         ' Row A has MOS values 3.0, 3.5 and 4.0. Its minimum 3.0 ≥ 2.5, average
                         ' 3.5 ≥ 3.0 and 50th percentile 3.5 ≥ 3.2, so it passes.
                         SetValues(ResultData.AddRows(Main, "Statistics", "Result", "A", 3), "MOSMin", 3.0, "MOSAverage", 3.5, "StatisticsResult", "MOS", 3.0, 3.5, 4.0)
                         ' Row B has sorted values 3.0, 3.1 and 4.2. Its minimum and average pass,
                         ' but its 50th percentile of 3.1 is below 3.2, so only that check fails.
                         SetValues(ResultData.AddRows(Main, "Statistics", "Result", "B", 3), "MOSMin", 3.0, "MOSAverage", 3.4, "StatisticsResult", "MOS", 4.2, 3.0, 3.1)
                         ProgramForm.SetField(Main, "MOSLimitFile", Limits)
                         Assert.Equal({"Passed", "Failed"}, CheckVerdicts(Main, Main.MOSCheckAllButton, "MOSCheck"))
                         Dim Failed As DataRow = ResultData.Data(Main).Tables("MOSCheck").Rows(1)
                         Assert.Equal({"Passed", "Passed", "Failed"}, {Failed("MinimumVerdict"), Failed("AverageVerdict"), Failed("PercentileVerdict")})
                         Assert.Equal(3.1, Failed("Percentile"))
                         ' Running the check must leave the configured limit file unchanged.
                         Assert.Equal(Limits, ProgramForm.GetField(Main, "MOSLimitFile"))
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub AnAverageRowsPercentileIsTakenOverItsSignalsResults()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Main.TabControl1.SelectedIndex = 5
                         Dim Rows() As DataRow = {ResultData.AddRows(Main, "Statistics", "Result", "A", 3), ResultData.AddRows(Main, "Statistics", "Result", "B", 3), ResultData.AddRows(Main, "Statistics", "Result", "Avg", 0)}
                         SetValues(Rows(0), "MOSMin", 3.0, "MOSAverage", 3.5, "StatisticsResult", "MOS", 3.0, 3.5, 4.0)
                         SetValues(Rows(1), "MOSMin", 3.0, "MOSAverage", 3.4, "StatisticsResult", "MOS", 4.2, 3.0, 3.1)
                         ' The average row has no result rows of its own, so no values are given.
                         SetValues(Rows(2), "MOSMin", 3.0, "MOSAverage", 3.45, "StatisticsResult", "MOS")
                         For Each Row As DataRow In Rows
                             ' The shared identifier groups the three rows, so the average row's
                             ' percentile is taken over the six results of A and B. With a 50 %
                             ' limit it is expected to be 3.1.
                             Row("SignalAverageIdentifier") = "Run"
                         Next
                         ProgramForm.SetField(Main, "MOSLimitFile", LimitFile("Minimum = 2.5", "Average = 3.0", "Pct = 50", "Percentile = 3.1"))
                         ' With a limit of 3.1, B's and the average row's percentiles of exactly
                         ' 3.1 pass, so a value equal to the limit passes.
                         Assert.Equal({"Passed", "Passed", "Passed"}, CheckVerdicts(Main, Main.MOSCheckAllButton, "MOSCheck"))
                         Assert.Equal(3.1, ResultData.Data(Main).Tables("MOSCheck").Rows(2)("Percentile"))
                         ProgramForm.SetField(Main, "MOSLimitFile", LimitFile("Minimum = 2.5", "Average = 3.0", "Pct = 50", "Percentile = 3.2"))
                         ' Raising the limit to 3.2 fails both rows whose percentile is 3.1, while
                         ' A at 3.5 still passes.
                         Assert.Equal({"Passed", "Failed", "Failed"}, CheckVerdicts(Main, Main.MOSCheckAllButton, "MOSCheck"))
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub DelayRowsOnBothSidesOfALimitPassAndFailWithTheDelayTabsOptions()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Main.TabControl1.SelectedIndex = 7
                         ' For A, the maximum 310 exceeds 300 while the average 200 ≤ 250, so it
                         ' fails. For B, the maximum 290 passes and the average 250 equals the
                         ' limit, so it passes.
                         SetValues(ResultData.AddRows(Main, "DelayStatistics", "DelayResult", "A", 2), "DelayMax", 310, "DelayAverage", 200, "DelayStatisticsDelayResult", "Delay", 190, 310)
                         SetValues(ResultData.AddRows(Main, "DelayStatistics", "DelayResult", "B", 2), "DelayMax", 290, "DelayAverage", 250, "DelayStatisticsDelayResult", "Delay", 210, 290)
                         ResultData.AddRows(Main, "DelayStatistics", "DelayResult", "C", 2)
                         For Each Row As DataRow In ResultData.Data(Main).Tables("DelayStatistics").Rows
                             ' Only A and B are selected. The check of selected rows must
                             ' therefore give two verdicts and leave out C, which has no values.
                             Row("Select") = Row("AverageIdentifier") <> "C"
                         Next
                         ' The file has no percentile lines, so the check row must show
                         ' CheckPercentile as False.
                         ProgramForm.SetField(Main, "DelayLimitFile", LimitFile("Maximum = 300", "Average = 250"))
                         ' The general options and the delay tab's options are set opposite to
                         ' each other. The dialog must follow the delay tab: details on, comment
                         ' off.
                         Main.IncludeDetailsCheckBox.Checked = False
                         Main.DelayDetailsCheckBox.Checked = True
                         Main.IncludeCommentCheckBox.Checked = True
                         Main.DelayCommentCheckBox.Checked = False
                         Assert.Equal({"Failed", "Passed"}, CheckVerdicts(Main, Main.DelayCheckSelectedButton, "DelayCheck"))
                         Dim Check As DataRow = ResultData.Data(Main).Tables("DelayCheck").Rows(0)
                         Assert.Equal({"Failed", "Passed"}, {Check("MaximumVerdict"), Check("AverageVerdict")})
                         Assert.Equal(False, Check("CheckPercentile"))
                         Assert.Equal({True, False}, {LastDialog.IncludeDetails, LastDialog.IncludeComment})
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub AMissingLimitFileIsReported()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Main.TabControl1.SelectedIndex = 5
                         ResultData.AddRows(Main, "Statistics", "Result", "A", 1)
                         ' The name of a file that is never created.
                         ProgramForm.SetField(Main, "MOSLimitFile", ProgramForm.NewFolder() & "-missing.txt")
                         ' A limit file that cannot be read gives no verdict rows and a message
                         ' beginning "Cannot read the limit file".
                         Assert.Empty(CheckVerdicts(Main, Main.MOSCheckMarkedButton, "MOSCheck"))
                         Assert.Contains(UiThread.Messages, Function(Text) Text.StartsWith("Cannot read the limit file"))
                         Main.Close()
                     End Sub)
    End Sub

End Class
