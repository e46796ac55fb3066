Imports PELLEVO.NetworkTest

''' <summary>
''' Checks a fresh start: the tab pages in their exact order, Version.Inf and Delay.set written to
''' the working folder, and the fields that start-up fills from the analyzer, all with no message
''' box shown.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartPutsTabsInOrderAndFillsTheWorkingFolder()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Dim WorkDir As String = CStr(ProgramForm.GetField(Main, "WorkingDir"))
                         Dim Titles = Main.TabControl1.TabPages.Cast(Of TabPage).Select(Function(T) T.Text).ToArray()
                         Assert.Equal({"Acoustic Calibration", "1 --> 2", "2 --> 1", "Monitor", "Test Control", "Results", "Delay Meas.", "Delay Results"}, Titles)
                         Assert.True(File.Exists(Path.Combine(WorkDir, "Version.Inf")))
                         Assert.True(File.Exists(Path.Combine(WorkDir, "Delay.set")))
                         ' Start-up asked the analyzer for its options and clipboard profile without an error dialog.
                         Assert.True(CBool(ProgramForm.GetField(Main, "HasB2")))
                         ' OldClipboardProfile must hold some text after start-up; an empty string
                         ' fails here just as Nothing would.
                         Assert.NotEmpty(CStr(ProgramForm.GetField(Main, "OldClipboardProfile")))
                         Assert.Empty(UiThread.Messages)
                         Main.Close()
                     End Sub)
    End Sub

End Class
