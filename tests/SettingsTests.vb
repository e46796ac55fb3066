Imports PELLEVO.NetworkTest

''' <summary>
''' What the user set up and measured is kept in the working folder when the form closes
''' (setup.set, data.xml) and is back when a new form starts there; Clear All Values.
''' </summary>
Public Class SettingsTests

    ''' <summary>Form1's NaN: the value of a calibration that is not set.</summary>
    Private Const Unset As Double = Single.MaxValue

    ''' <summary>Types a mobile input calibration value (mV) as the user does; the file dialog after it is cancelled.</summary>
    Private Shared Sub EnterMobileInValue(ByVal Main As Form1, ByVal MilliVolt As Double)
        Main.TabControl1.SelectedTab = Main.TabPage1
        UiThread.Answer = Function(Dialog As Form)
                              Dim Entry As ValueEntry = TryCast(Dialog, ValueEntry)
                              If Entry IsNot Nothing Then Entry.Value = MilliVolt
                              Dialog.DialogResult = If(Entry Is Nothing, DialogResult.Cancel, DialogResult.OK)
                              Return True
                          End Function
        Main.MobileInCalEnterButton1.PerformClick()
        UiThread.Answer = Nothing
    End Sub

    Private Shared Function Table(ByVal Main As Form1, ByVal Name As String) As DataTable
        Return CType(ProgramForm.GetField(Main, "XMLData"), DataSet).Tables(Name)
    End Function

    ''' <summary>Adds a row to one of the form's tables; Values are column name, value, name, value...</summary>
    Private Shared Sub AddRow(ByVal Main As Form1, ByVal Name As String, ByVal ParamArray Values() As Object)
        Dim Row As DataRow = Table(Main, Name).NewRow()
        For i As Integer = 0 To Values.Length - 1 Step 2
            Row(CStr(Values(i))) = Values(i + 1)
        Next
        Table(Main, Name).Rows.Add(Row)
    End Sub

    ''' <summary>Closes the form with its Close button (Closing saves) and starts a new one in the same working folder.</summary>
    Private Shared Function Restart(ByVal Main As Form1) As Form1
        Dim WorkDir As String = CStr(ProgramForm.GetField(Main, "WorkingDir"))
        Main.CloseButton.PerformClick()
        Assert.True(Main.IsDisposed)
        Return ProgramForm.Start(WorkDir)
    End Function

    Private Shared Function MobileIn(ByVal Main As Form1) As Double()
        Return CType(ProgramForm.GetField(Main, "MobileInCalValue"), Double())
    End Function

    <Fact>
    Public Sub CloseAndStartAgainBringsBackSettingsSignalsAndResults()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Dim Minimize As Boolean = Not Main.MinimizeCheckBox.Checked
                         Main.MinimizeCheckBox.Checked = Minimize
                         Main.RepetitionNumericUpDown.Value = 7
                         EnterMobileInValue(Main, 250)
                         AddRow(Main, "Signal", "No", 1, "Name", "speech", "Level", -26)
                         AddRow(Main, "Statistics", "No", 1, "Signal", "speech", "MOSMax", 3.6, "AverageIdentifier", "run 1")
                         AddRow(Main, "Result", "No", 1, "MOS", 3.5, "AverageIdentifier", "run 1")
                         Main = Restart(Main)
                         Assert.Equal(Minimize, Main.MinimizeCheckBox.Checked)
                         Assert.Equal(7D, Main.RepetitionNumericUpDown.Value)
                         Assert.Equal(0.25, MobileIn(Main)(0), 6)
                         Assert.Equal("250 mV", Main.MobileInCalValueTextBox1.Text)
                         Assert.Equal("speech", Table(Main, "Signal").Rows(0)("Name"))
                         Assert.Equal(3.6, Table(Main, "Statistics").Rows(0)("MOSMax"))
                         Assert.Equal(3.5, Table(Main, "Result").Rows.Cast(Of DataRow).Single()("MOS"))
                         Assert.Empty(UiThread.Messages)
                         Main.Close()
                     End Sub)
    End Sub

    ''' <summary>
    ''' The last lines of setup.set (reference microphone, second delay level) and an unset
    ''' calibration value (the NaN sentinel, kept as an empty line) come back as they were.
    ''' </summary>
    <Fact>
    Public Sub RestartKeepsReferenceMicDelayLevelsAndUnsetCalibrationValues()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Main.RefMic2RadioButton.Checked = True
                         Main.DelayNumericUpDown1.Value = 1.5D
                         Main.DelayNumericUpDown2.Value = 2.5D
                         Main = Restart(Main)
                         Assert.True(Main.RefMic2RadioButton.Checked)
                         Assert.False(Main.RefMic1RadioButton.Checked)
                         Assert.Equal(1.5D, Main.DelayNumericUpDown1.Value)
                         Assert.Equal(2.5D, Main.DelayNumericUpDown2.Value)
                         Assert.Equal(Unset, MobileIn(Main)(1))
                         Assert.Equal({"", ""}, {Main.EncoderCalValueTextBox1.Text, Main.DecoderCalValueTextBox1.Text})
                         Main.Close()
                     End Sub)
    End Sub

    ''' <summary>A setup.set of fewer lines, as an older version wrote it, still lets the saved results load.</summary>
    <Fact>
    Public Sub ASetupFileThatEndsEarlyStillBringsBackTheResults()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Dim WorkDir As String = CStr(ProgramForm.GetField(Main, "WorkingDir"))
                         AddRow(Main, "Statistics", "No", 1, "Signal", "speech", "AverageIdentifier", "run 1")
                         AddRow(Main, "Result", "No", 1, "MOS", 3.5, "AverageIdentifier", "run 1")
                         Main.CloseButton.PerformClick()
                         Dim SetupFile As String = Path.Combine(WorkDir, "setup.set")
                         File.WriteAllLines(SetupFile, File.ReadAllLines(SetupFile).Take(4))
                         Main = ProgramForm.Start(WorkDir)
                         Assert.Equal(3.5, Table(Main, "Result").Rows.Cast(Of DataRow).Single()("MOS"))
                         Main.Close()
                     End Sub)
    End Sub

    ''' <summary>Cancel in the question keeps the values; OK empties the values and their boxes.</summary>
    <Fact>
    Public Sub ClearAllValuesEmptiesCalibrationValuesOnlyWhenConfirmed()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         EnterMobileInValue(Main, 250)
                         Main.UplinkSetupTextBox.Text = "uplink.set"
                         UiThread.Answer = Function(Dialog As Form)
                                               Dialog.Controls.OfType(Of Button).Single(Function(B) B.Text = "Cancel").PerformClick()
                                               Return True
                                           End Function
                         Main.ClearButton.PerformClick()
                         Assert.Equal(0.25, MobileIn(Main)(0), 6)
                         UiThread.Answer = Nothing
                         Main.ClearButton.PerformClick()
                         Assert.Equal(Unset, MobileIn(Main)(0))
                         Assert.Equal("", Main.MobileInCalValueTextBox1.Text)
                         Assert.Equal("", Main.UplinkSetupTextBox.Text)
                         Main.Close()
                     End Sub)
    End Sub

End Class
