Imports PELLEVO.NetworkTest

Public Class UplinkDownlinkTests

    ''' <summary>
    ''' On the tab "2 --> 1": generator 2 and analyzer 1 electrical, and the encoder constant entered
    ''' as 500 mV, its file not saved.
    ''' </summary>
    Private Shared Sub ElectricDownlink(ByVal Main As Form1)
        ' Selecting the "2 --> 1" tab comes first, so the radio buttons and the encoder entry that
        ' follow act on the downlink set-up.
        Main.TabControl1.SelectedTab = Main.TabPage2
        Main.Generator2ElectricRadioButton.Checked = True
        Main.Analyzer1ElectricRadioButton.Checked = True
        ' The answer stays set for each dialog the encoder button opens, so the value entry gets
        ' 500 and the file prompt after it is cancelled.
        UiThread.Answer = AddressOf EnterAndCancel
        Main.EncoderCalEnterButton1.PerformClick()
    End Sub

    ''' <summary>Enters 500 in a value entry and cancels any other dialog.</summary>
    Private Shared Function EnterAndCancel(ByVal Dialog As Form) As Boolean
        ' Enter(500) returns false for any dialog that is not a value entry, so only those
        ' dialogs, such as the save prompt, are cancelled and no calibration file is written.
        If Not Enter(500)(Dialog) Then Dialog.DialogResult = DialogResult.Cancel
        Return True
    End Function

    <Fact>
    Public Sub MobileOutputCalibrationOnChannelOneGivesValueAndFile()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         ElectricDownlink(Main)
                         ' The next file dialog is answered with Out1.ccl in the work folder, so
                         ' the calibration result is saved there.
                         UiThread.Answer = Choose(WorkFile(Main, "Out1.ccl"))
                         Main.MobileOutCalButton2.PerformClick()
                         Dim Value As Double = Val(Main.MobileOutCalValueTextBox1.Text)
                         Assert.True(Value > 0)
                         ' The saved file must open with these two header lines before its value
                         ' line.
                         Assert.Equal({"UPV_1GA50_CAL", "mobile_out"}, File.ReadAllLines(WorkFile(Main, "Out1.ccl")).Take(2))
                         ' The third line holds the value at one thousandth of the box's figure,
                         ' so a box showing 250 needs 0.25 in the file; the two are compared to
                         ' one decimal place.
                         Assert.Equal(Value, 1000 * Val(File.ReadAllLines(WorkFile(Main, "Out1.ccl"))(2)), 1)
                         Assert.Equal(WorkFile(Main, "Out1.ccl"), Main.MobileOutCalFileTextBox1.Text)

                         ' Twice the encoder constant gives twice the peak.
                         UiThread.Answer = Function(F)
                                               If Not Enter(1000)(F) Then F.DialogResult = DialogResult.Cancel
                                               Return True
                                           End Function
                         Main.EncoderCalEnterButton1.PerformClick()
                         Main.MobileOutCalButton2.PerformClick()
                         ' The ratio gets a 0.5 % band either way instead of exact equality,
                         ' because the result is a measured peak.
                         Assert.InRange(Val(Main.MobileOutCalValueTextBox1.Text) / Value, 1.99, 2.01)
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub LoadingTheDownlinkSetupLoadsItsFileAndLevel()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         ElectricDownlink(Main)
                         Main.MobileOutCalEnterButton1.PerformClick()
                         ' The set-up file holds a single narrow-band command, so the later query
                         ' can show it reached the instrument.
                         File.WriteAllText(WorkFile(Main, "down.set"), "SENSe:FUNCtion:POLQa:BAND NARRow" & vbCrLf)
                         ' The fixed figures in this calibration file feed the expected level
                         ' checked below.
                         File.WriteAllLines(WorkFile(Main, "CSS_32k_48kHz.cal"), {"UPV_1GA62_SCL", "-30", "50"})
                         Main.UplinkSetupTextBox.Text = WorkFile(Main, "Uplink_POLQA.set")
                         Main.dBFSUpDown2.Value = -6
                         UiThread.Answer = Choose(WorkFile(Main, "CSS_32k_48kHz.wav"))
                         Main.WavFileBrowseButton2.PerformClick()
                         UiThread.Answer = Choose(WorkFile(Main, "down.set"))
                         Main.DownlinkSetupBrowseButton.PerformClick()
                         ' The instrument is queried through its own remote link to read back what
                         ' loading the set-up sent, and the link is closed again before the form
                         ' closes.
                         UPVRemote.InitiateUpx("localhost")
                         Assert.StartsWith("NARR", UPVRemote.UPVQuery2("SENS:FUNC:POLQ:BAND?"))
                         ' The expected level is 30 − 22.14 − 6 = 1.86, checked to two decimal
                         ' places; the −6 matches the dBFSUpDown2 setting above.
                         Assert.Equal(30 - 22.14 - 6, Val(UPVRemote.UPVQuery2("SOUR:VOLT:TOT?")), 2)
                         UPVRemote.CloseUpx()
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub EnteredConstantIsBrowsedBackAndCancelClearsOnlyItsOwnBox()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Main.TabControl1.SelectedTab = Main.TabPage2
                         Dim CalFile As String = WorkFile(Main, "MobileOut.ccl")
                         ' Each dialog gets the value 123.4 if it is a value entry; otherwise it
                         ' is treated as a file chooser and given CalFile, so the entered constant
                         ' is also saved.
                         UiThread.Answer = Function(F) Enter(123.4)(F) OrElse Choose(CalFile)(F)
                         Main.MobileOutCalEnterButton1.PerformClick()
                         Assert.Equal(CalFile, Main.MobileOutCalFileTextBox1.Text)
                         ' Clearing the box means the value seen after browsing can only have come
                         ' from reading CalFile back.
                         Main.MobileOutCalValueTextBox1.Text = ""
                         UiThread.Answer = Choose(CalFile)
                         Main.MobileOutCalBrowseButton1.PerformClick()
                         Assert.Equal("123.4 mV", Main.MobileOutCalValueTextBox1.Text)

                         ' The decoder's Enter Value, its file not saved, leaves the mobile output file.
                         UiThread.Answer = Function(F)
                                               If Not Enter(50)(F) Then F.DialogResult = DialogResult.Cancel
                                               Return True
                                           End Function
                         Main.TabControl1.SelectedTab = Main.TabPage1
                         ' A stale name is placed here so the next asserts show the decoder entry
                         ' clears its own file box and no other.
                         Main.DecoderCalFileTextBox1.Text = "old.ccl"
                         Main.DecoderCalEnterButton1.PerformClick()
                         Assert.Equal("50 mV", Main.DecoderCalValueTextBox1.Text)
                         Assert.Equal("", Main.DecoderCalFileTextBox1.Text)
                         Assert.Equal(CalFile, Main.MobileOutCalFileTextBox1.Text)
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub PlayModeAndLevelStayInStepOnBothTabs()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Main.dBFSUpDown2.Value = -12
                         ' NumericUpDown.Value is Decimal, so the expected figure is written as a
                         ' Decimal literal.
                         Assert.Equal(-12D, Main.dBFSUpDown1.Value)
                         Main.PlayContRadioButton1.Checked = True
                         Assert.True(Main.PlayContRadioButton2.Checked)
                         Main.PlaySingleRadioButton2.Checked = True
                         Assert.True(Main.PlaySingleRadioButton1.Checked)
                         ' A change on one tab must also move the third single-play button, not
                         ' only its twin.
                         Assert.True(Main.PlaySingleRadioButton5.Checked)
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub DownlinkSchematicAndInstructionsShowTheirFiles()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Main.TabControl1.SelectedTab = Main.TabPage2
                         Main.Analyzer1AcousticRadioButton.Checked = True
                         Main.Generator2ElectricRadioButton.Checked = True
                         Main.ShowDownlinkSchematicButton.PerformClick()
                         ' The pause gives the viewer time to open. Single() then fails unless
                         ' exactly one PictureViewer is open, which is why it is closed before
                         ' going on.
                         UiThread.Wait(200)
                         Dim Viewer As PictureViewer = Application.OpenForms.OfType(Of PictureViewer).Single()
                         Assert.Equal("2 --> 1", Viewer.Text)
                         Assert.NotNull(Viewer.PictureBox1.Image)
                         Viewer.Close()
                         Main.ShowDownlinkInstructionsButton.PerformClick()
                         ' The instructions arrive as a message, and only the last one recorded is
                         ' checked against the current generator and analyzer choices.
                         Assert.StartsWith("Set-up 2 --> 1: generator 2 electrical, analyzer 1 acoustic", UiThread.Messages.Last())
                         Main.Close()
                     End Sub)
    End Sub

End Class
