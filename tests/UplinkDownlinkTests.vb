Imports PELLEVO.NetworkTest

Public Class UplinkDownlinkTests

    <Fact>
    Public Sub EnteredConstantIsBrowsedBackAndCancelClearsOnlyItsOwnBox()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Main.TabControl1.SelectedTab = Main.TabPage2
                         Dim CalFile As String = WorkFile(Main, "MobileOut.ccl")
                         UiThread.Answer = Function(F) Enter(123.4)(F) OrElse Choose(CalFile)(F)
                         Main.MobileOutCalEnterButton1.PerformClick()
                         Assert.Equal(CalFile, Main.MobileOutCalFileTextBox1.Text)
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
                         Assert.Equal(-12D, Main.dBFSUpDown1.Value)
                         Main.PlayContRadioButton1.Checked = True
                         Assert.True(Main.PlayContRadioButton2.Checked)
                         Main.PlaySingleRadioButton2.Checked = True
                         Assert.True(Main.PlaySingleRadioButton1.Checked)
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
                         UiThread.Wait(200)
                         Dim Viewer As PictureViewer = Application.OpenForms.OfType(Of PictureViewer).Single()
                         Assert.Equal("2 --> 1", Viewer.Text)
                         Assert.NotNull(Viewer.PictureBox1.Image)
                         Viewer.Close()
                         Main.ShowDownlinkInstructionsButton.PerformClick()
                         Assert.StartsWith("Set-up 2 --> 1: generator 2 electrical, analyzer 1 acoustic", UiThread.Messages.Last())
                         Main.Close()
                     End Sub)
    End Sub

End Class
