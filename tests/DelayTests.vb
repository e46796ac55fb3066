Imports System.Globalization
Imports PELLEVO.NetworkTest

''' <summary>
''' The "Delay Meas." tab: single measurements and test series against the analyzer stand-in,
''' whose path delay comes from UPX_PATH_DELAY_MS.
''' </summary>
Public Class DelayTests
    Implements IDisposable

    ''' <summary>Other tests get the stand-in's default path delay again.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("UPX_PATH_DELAY_MS", Nothing)
    End Sub

    ''' <summary>
    ''' Starts the program with the stand-in's path delay set, makes both paths electrical with
    ''' entered mobile input and output values (1000 mV each, no file saved), and selects the
    ''' delay signal on the "Delay Meas." tab.
    ''' </summary>
    Private Function StartPaths(ByVal PathDelay As String, ByVal SignalIndex As Integer) As Form1
        Environment.SetEnvironmentVariable("UPX_PATH_DELAY_MS", PathDelay)
        Dim Main As Form1 = ProgramForm.Start()
        ProgramForm.MakeBothPathsElectrical(Main)
        Main.TabControl1.SelectedTab = Main.TabPage8
        Main.DelaySignalComboBox.SelectedIndex = SignalIndex
        Return Main
    End Function

    ''' <summary>Asserts that a delay lies within the resolution the tab shows of the path delay.</summary>
    Private Sub AssertDelay(ByVal Main As Form1, ByVal Expected As Double, ByVal Measured As Double)
        Dim Resolution As Double = Double.Parse(Main.ResolutionTextBox.Text.Replace(" ms", ""), CultureInfo.InvariantCulture)
        Assert.InRange(Measured, Expected - Resolution, Expected + Resolution)
    End Sub

    <Fact>
    Public Sub SingleUplinkMeasurementShowsThePathDelayAndTheCurve()
        UiThread.Run(Sub()
                         Dim Main As Form1 = StartPaths("123.4", 0)
                         Dim WorkDir As String = CStr(ProgramForm.GetField(Main, "WorkingDir"))
                         Main.ShowCurvesCheckBox.Checked = True
                         Main.UplinkDelayButton.PerformClick()
                         Assert.Empty(UiThread.Messages)
                         AssertDelay(Main, 123.4, Double.Parse(Main.DelayResultTextBox.Text, CultureInfo.InvariantCulture))
                         Assert.True(Double.Parse(Main.SNTextBox.Text, CultureInfo.InvariantCulture) >= Main.MinSNUpDown.Value)
                         Assert.True(File.ReadAllLines(Path.Combine(WorkDir, "Curve.txt")).Length > 100)
                         Assert.NotNull(Main.CrossCorrPictureBox.Image)
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub TwoRunSeriesOnBothPathsStoresRowsStatisticsAndCurvesOfThePathDelay()
        UiThread.Run(Sub()
                         Dim Main As Form1 = StartPaths("123.4", 1)
                         Main.DelayUplinkCheckBox.Checked = True
                         Main.DelayDownlinkCheckBox.Checked = True
                         Main.DelayRepetitionUpDown.Value = 2
                         Main.StoreCurvesCheckBox.Checked = True
                         Main.CurvesFolderTextBox.Text = ProgramForm.NewFolder()
                         Main.DelayRunButton.PerformClick()
                         Assert.Empty(UiThread.Messages)
                         Dim Data As TableCollection = CType(ProgramForm.GetField(Main, "XMLData"), TableCollection)
                         Assert.Equal(4, Data.DelayResult.Rows.Count)
                         For Each Row As TableCollection.DelayResultRow In Data.DelayResult.Rows
                             Assert.Equal("CSS_64k_48kHz.wav", Row.Signal)
                             AssertDelay(Main, 123.4, Row.Delay)
                             ' The curve file is named by the run's time on a 24-hour clock.
                             Dim Named As Date = Date.ParseExact(Path.GetFileNameWithoutExtension(Row.CrossCorrelationFile), "yyMMdd-HHmmss", CultureInfo.InvariantCulture)
                             Assert.InRange((Named - Row.Time).TotalSeconds, -1, 10)
                             Assert.True(File.Exists(Row.CrossCorrelationFile))
                         Next
                         Assert.Equal({"1 --> 2", "2 --> 1"}, Data.DelayStatistics.Rows.Cast(Of TableCollection.DelayStatisticsRow).Select(Function(Row) Row.Direction).ToArray())
                         For Each Row As TableCollection.DelayStatisticsRow In Data.DelayStatistics.Rows
                             AssertDelay(Main, 123.4, Row.DelayAverage)
                             Assert.Equal(2, Row.GetChildRows("DelayStatisticsDelayResult").Length)
                         Next
                         ' The Delay Results tab's buttons serve the new rows.
                         Assert.True(Main.DelayExportButton.Enabled)
                         Main.Close()
                     End Sub)
    End Sub

    ''' <summary>A click on the series' "+" and then on its link shows its single measurements.</summary>
    <Fact>
    Public Sub SeriesStatisticsRowOpensItsMeasurementsByItsPlusAndLink()
        UiThread.Run(Sub()
                         Dim Main As Form1 = StartPaths("123.4", 0)
                         Main.DelayUplinkCheckBox.Checked = True
                         Main.DelayRepetitionUpDown.Value = 3
                         Main.DelayRunButton.PerformClick()
                         Main.TabControl1.SelectedTab = CType(Main.DelayResultDataGrid.Parent, TabPage)
                         UiThread.Wait(200)
                         ProgramForm.OpenFirstRowsChildren(Main.DelayResultDataGrid)
                         Assert.Equal("DelayStatistics.DelayStatisticsDelayResult", Main.DelayResultDataGrid.DataMember)
                         Assert.Equal(3, Main.DelayResultDataGrid.BindingContext(Main.DelayResultDataGrid.DataSource, Main.DelayResultDataGrid.DataMember).Count)
                         Assert.Empty(UiThread.Messages)
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub SignalChoiceKeepsItsOwnSpeedFactorAndResolution()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Main.TabControl1.SelectedTab = Main.TabPage8
                         Main.DelaySignalComboBox.SelectedIndex = 1
                         Assert.Equal(8D, Main.SpeedFactorUpDown.Value)
                         Assert.Equal("0.167 ms", Main.ResolutionTextBox.Text)
                         Main.SpeedFactorUpDown.Value = 12
                         Main.DelaySignalComboBox.SelectedIndex = 0
                         Assert.Equal("0.083 ms", Main.ResolutionTextBox.Text)
                         Main.DelaySignalComboBox.SelectedIndex = 1
                         Assert.Equal("0.250 ms", Main.ResolutionTextBox.Text)
                         Main.Close()
                     End Sub)
    End Sub

    ''' <summary>
    ''' Lag 0 is never taken, so a path without delay leaves only the signal's own side peaks:
    ''' the S/N lies below the minimum, no delay is shown and the warning comes (the "no result"
    ''' sentinel must be the same in the form and the delay functions).
    ''' </summary>
    <Fact>
    Public Sub SignalToNoiseBelowMinimumShowsNoDelayAndWarns()
        UiThread.Run(Sub()
                         Dim Main As Form1 = StartPaths("0", 0)
                         Main.UplinkDelayButton.PerformClick()
                         Assert.Equal(" - - - ", Main.DelayResultTextBox.Text)
                         Assert.Contains("S/N in delay measurement below specified minimum.", UiThread.Messages)
                         Main.Close()
                     End Sub)
    End Sub

    ''' <summary>
    ''' Speed factor 14 gives 2057 correlation points, which the display curve does not divide
    ''' evenly into its groups; the curve must stay within the result.
    ''' </summary>
    <Fact>
    Public Sub DownlinkWithUnevenCurveGroupsStillMeasures()
        UiThread.Run(Sub()
                         Dim Main As Form1 = StartPaths("123.4", 0)
                         Main.SpeedFactorUpDown.Value = 14
                         Main.DownlinkDelayButton.PerformClick()
                         Assert.Empty(UiThread.Messages)
                         AssertDelay(Main, 123.4, Double.Parse(Main.DelayResultTextBox.Text, CultureInfo.InvariantCulture))
                         Main.Close()
                     End Sub)
    End Sub

End Class
