Imports PELLEVO.NetworkTest

''' <summary>
''' The Monitor tab: the analyzer's monitor follows the tab's controls, and leaving the tab
''' switches it off unless "Keep Monitor on when Leaving this Tab" is checked.
''' </summary>
Public Class MonitorTests

    ''' <summary>The analyzer's answers to the queries, asked through the program's own connection.</summary>
    Private Shared Function Ask(ByVal ParamArray Queries() As String) As String()
        UPVRemote.InitiateUpx("localhost")
        Dim Answers As String() = Queries.Select(Function(Q) UPVRemote.UPVQuery2(Q)).ToArray()
        UPVRemote.CloseUpx()
        Return Answers
    End Function

    ''' <summary>The speaker listens to the generator's channel as the analyzer reports it (OUTP:CHAN?).</summary>
    <Fact>
    Public Sub MonitorOnSwitchesSpeakerAndSourceAsChosen()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         UPVRemote.UPVCommand2("OUTP:CHAN CH2")
                         Main.TabControl1.SelectedTab = Main.TabPage7
                         Main.AnalyzerRadioButton.Checked = True
                         Main.GeneratorRadioButton.Checked = True
                         Main.SpeakerCheckBox.Checked = True
                         Main.MonitorOnRadioButton.Checked = True
                         Assert.Equal({"ON", "ON", "GEN", "CH2"}, Ask("AUX:AUDM?", "AUX:SPE?", "AUX:SPE:SOUR?", "AUX:SPE:CHAN?"))
                         UPVRemote.UPVCommand2("OUTP:CHAN CH1")
                         Assert.Empty(UiThread.Messages)
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub LeavingTheTabSwitchesTheMonitorOffUnlessKept()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Main.TabControl1.SelectedTab = Main.TabPage7
                         Main.MonitorOnRadioButton.Checked = True
                         Main.KeepMonitorCheckBox.Checked = True
                         Main.TabControl1.SelectedTab = Main.TabPage5
                         Assert.Equal({"ON"}, Ask("AUX:AUDM?"))
                         Assert.False(Main.ClearButton.Visible)
                         Main.TabControl1.SelectedTab = Main.TabPage7
                         Main.KeepMonitorCheckBox.Checked = False
                         Main.TabControl1.SelectedTab = Main.TabPage1
                         Assert.Equal({"OFF"}, Ask("AUX:AUDM?"))
                         Assert.True(Main.MonitorOffRadioButton.Checked)
                         Assert.True(Main.ClearButton.Visible)
                         Main.Close()
                     End Sub)
    End Sub

End Class
