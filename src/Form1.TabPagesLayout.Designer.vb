Option Strict Off
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()

        Me.Analyzer1ElectricRadioButton.UseCompatibleTextRendering = True
        Me.Analyzer1ElectricRadioButton.UseVisualStyleBackColor = True
        '
        'Analyzer1AcousticRadioButton
        '
        Me.Analyzer1AcousticRadioButton.AutoSize = True
        Me.Analyzer1AcousticRadioButton.Checked = True
        Me.Analyzer1AcousticRadioButton.Location = New System.Drawing.Point(6, 20)
        Me.Analyzer1AcousticRadioButton.Name = "Analyzer1AcousticRadioButton"
        Me.Analyzer1AcousticRadioButton.Size = New System.Drawing.Size(69, 19)
        Me.Analyzer1AcousticRadioButton.TabIndex = 0
        Me.Analyzer1AcousticRadioButton.TabStop = True
        Me.Analyzer1AcousticRadioButton.Text = "Acoustic"
        Me.Analyzer1AcousticRadioButton.UseCompatibleTextRendering = True
        Me.Analyzer1AcousticRadioButton.UseVisualStyleBackColor = True
        '
        'MobileOutCalEnterButton1
        '
        Me.MobileOutCalEnterButton1.Location = New System.Drawing.Point(434, 44)
        Me.MobileOutCalEnterButton1.Name = "MobileOutCalEnterButton1"
        Me.MobileOutCalEnterButton1.Size = New System.Drawing.Size(96, 23)
        Me.MobileOutCalEnterButton1.TabIndex = 7
        Me.MobileOutCalEnterButton1.Text = "Enter Value"
        Me.MobileOutCalEnterButton1.UseCompatibleTextRendering = True
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.GroupBox37)
        Me.GroupBox33.Controls.Add(Me.Button6)
        Me.GroupBox33.Controls.Add(Me.Mouth2CalFileTextBox2)
        Me.GroupBox33.Controls.Add(Me.Mouth2CalValueTextBox2)
        Me.GroupBox33.Controls.Add(Me.Button7)
        Me.GroupBox33.Controls.Add(Me.GroupBox35)
        Me.GroupBox33.Controls.Add(Me.Button1)
        Me.GroupBox33.Controls.Add(Me.Generator2ElectricRadioButton)
        Me.GroupBox33.Controls.Add(Me.Generator2AcousticRadioButton)
        Me.GroupBox33.Controls.Add(Me.EncoderCalFileTextBox1)
        Me.GroupBox33.Controls.Add(Me.EncoderCalEnterButton1)
        Me.GroupBox33.Controls.Add(Me.EncoderCalBrowseButton1)
        Me.GroupBox33.Controls.Add(Me.EncoderCalValueTextBox1)
        Me.GroupBox33.Location = New System.Drawing.Point(16, 43)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(760, 133)
        Me.GroupBox33.TabIndex = 2
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "Generator 2"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(434, 16)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(96, 23)
        Me.Button6.TabIndex = 2
        Me.Button6.Text = "Enter Value"
        Me.Button6.UseCompatibleTextRendering = True
        Me.Button6.Visible = False
        '
        'Mouth2CalFileTextBox2
        '
        Me.Mouth2CalFileTextBox2.Location = New System.Drawing.Point(130, 18)
        Me.Mouth2CalFileTextBox2.Name = "Mouth2CalFileTextBox2"
        Me.Mouth2CalFileTextBox2.ReadOnly = True
        Me.Mouth2CalFileTextBox2.Size = New System.Drawing.Size(296, 21)
        Me.Mouth2CalFileTextBox2.TabIndex = 1
        '
        'Generator2ElectricRadioButton
        '
        Me.Generator2ElectricRadioButton.AutoSize = True
        Me.Generator2ElectricRadioButton.Location = New System.Drawing.Point(6, 46)
        Me.Generator2ElectricRadioButton.Name = "Generator2ElectricRadioButton"
        Me.Generator2ElectricRadioButton.Size = New System.Drawing.Size(63, 19)
        Me.Generator2ElectricRadioButton.TabIndex = 5
        Me.Generator2ElectricRadioButton.TabStop = True
        Me.Generator2ElectricRadioButton.Text = "Electric"
        Me.Generator2ElectricRadioButton.UseCompatibleTextRendering = True
        Me.Generator2ElectricRadioButton.UseVisualStyleBackColor = True
        '
        'Generator2AcousticRadioButton
        '
        Me.Generator2AcousticRadioButton.AutoSize = True
        Me.Generator2AcousticRadioButton.Checked = True
        Me.Generator2AcousticRadioButton.Location = New System.Drawing.Point(6, 19)
        Me.Generator2AcousticRadioButton.Name = "Generator2AcousticRadioButton"
        Me.Generator2AcousticRadioButton.Size = New System.Drawing.Size(69, 19)
        Me.Generator2AcousticRadioButton.TabIndex = 0
        Me.Generator2AcousticRadioButton.TabStop = True
        Me.Generator2AcousticRadioButton.Text = "Acoustic"
        Me.Generator2AcousticRadioButton.UseCompatibleTextRendering = True
        Me.Generator2AcousticRadioButton.UseVisualStyleBackColor = True
        '
        'EncoderCalEnterButton1
        '
        Me.EncoderCalEnterButton1.Location = New System.Drawing.Point(434, 43)
        Me.EncoderCalEnterButton1.Name = "EncoderCalEnterButton1"
        Me.EncoderCalEnterButton1.Size = New System.Drawing.Size(96, 23)
        Me.EncoderCalEnterButton1.TabIndex = 7
        Me.EncoderCalEnterButton1.Text = "Enter Value"
        Me.EncoderCalEnterButton1.UseCompatibleTextRendering = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Panel7)
        Me.TabPage5.Controls.Add(Me.Panel6)
        Me.TabPage5.Controls.Add(Me.Panel5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(784, 475)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Test Control"
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabPage5.Visible = False
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.SignalDataGrid)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 200)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(784, 211)
        Me.Panel7.TabIndex = 16
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.PathGroupBox)
        Me.Panel6.Controls.Add(Me.MarkedButton)
        Me.Panel6.Controls.Add(Me.AllButton)
        Me.Panel6.Controls.Add(Me.SelectedButton)
        Me.Panel6.Controls.Add(Me.DownButton)
        Me.Panel6.Controls.Add(Me.UpButton)
        Me.Panel6.Controls.Add(Me.RemoveButton)
        Me.Panel6.Controls.Add(Me.EditButton)
        Me.Panel6.Controls.Add(Me.AddButton)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 411)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(784, 64)
        Me.Panel6.TabIndex = 15
        '
        'PathGroupBox
        '
        Me.PathGroupBox.Controls.Add(Me.DownlinkCheckBox)
        Me.PathGroupBox.Controls.Add(Me.UplinkCheckBox)
        Me.PathGroupBox.Location = New System.Drawing.Point(8, 28)
        Me.PathGroupBox.Name = "PathGroupBox"
        Me.PathGroupBox.Size = New System.Drawing.Size(640, 32)
        Me.PathGroupBox.TabIndex = 22
        Me.PathGroupBox.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.GroupBox19)
        Me.Panel5.Controls.Add(Me.GroupBox14)
        Me.Panel5.Controls.Add(Me.GroupBox2)
        Me.Panel5.Controls.Add(Me.WeightingGroupBox)
        Me.Panel5.Controls.Add(Me.NormalizationGroupBox)
        Me.Panel5.Controls.Add(Me.TestRepetitionGroupBox)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(784, 200)
        Me.Panel5.TabIndex = 14
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.PlayContRadioButton5)
        Me.GroupBox19.Controls.Add(Me.PlaySingleRadioButton5)
        Me.GroupBox19.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(136, 56)
        Me.GroupBox19.TabIndex = 32
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Play"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label19)
        Me.GroupBox14.Controls.Add(Me.MinLevelUpDown)
        Me.GroupBox14.Controls.Add(Me.MinLevelCheckBox)
        Me.GroupBox14.Location = New System.Drawing.Point(416, 72)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(232, 56)
        Me.GroupBox14.TabIndex = 8
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Minimum Degraded Level"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(204, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(24, 24)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "dB"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label19.UseCompatibleTextRendering = True
        '
        'MinLevelUpDown
        '
        Me.MinLevelUpDown.Location = New System.Drawing.Point(144, 25)
        Me.MinLevelUpDown.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.MinLevelUpDown.Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
        Me.MinLevelUpDown.Name = "MinLevelUpDown"
        Me.MinLevelUpDown.Size = New System.Drawing.Size(54, 21)
        Me.MinLevelUpDown.TabIndex = 1
        Me.MinLevelUpDown.Value = New Decimal(New Integer() {100, 0, 0, -2147483648})
        '
        'MinLevelCheckBox
        '
        Me.MinLevelCheckBox.Location = New System.Drawing.Point(8, 24)
        Me.MinLevelCheckBox.Name = "MinLevelCheckBox"
        Me.MinLevelCheckBox.Size = New System.Drawing.Size(144, 24)
        Me.MinLevelCheckBox.TabIndex = 0
        Me.MinLevelCheckBox.Text = "Abort if deg. level <"
        Me.MinLevelCheckBox.UseCompatibleTextRendering = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Panel4)
        Me.TabPage6.Controls.Add(Me.Panel1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(784, 475)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Results"
        Me.TabPage6.UseVisualStyleBackColor = True
        Me.TabPage6.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ResultsDataGrid)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(784, 347)
        Me.Panel4.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox21)
        Me.Panel1.Controls.Add(Me.ExportButton)
        Me.Panel1.Controls.Add(Me.ReportGroupBox)
        Me.Panel1.Controls.Add(Me.ClearAllButton)
        Me.Panel1.Controls.Add(Me.ClearSelectedButton)
        Me.Panel1.Controls.Add(Me.ClearMarkedButton)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 347)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 128)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.MOSCheckMarkedButton)
        Me.GroupBox21.Controls.Add(Me.MOSCheckSelectedButton)
        Me.GroupBox21.Controls.Add(Me.MOSCheckAllButton)
        Me.GroupBox21.Location = New System.Drawing.Point(0, 80)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(784, 48)
        Me.GroupBox21.TabIndex = 5
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Limit Check and Statistics"
        '
        'ReportGroupBox
        '
        Me.ReportGroupBox.Controls.Add(Me.EditOperatorButton)
        Me.ReportGroupBox.Controls.Add(Me.PreviewCheckBox)
        Me.ReportGroupBox.Controls.Add(Me.ReportAllButton)
        Me.ReportGroupBox.Controls.Add(Me.IncludeDetailsCheckBox)
        Me.ReportGroupBox.Controls.Add(Me.EditDUTButton)
        Me.ReportGroupBox.Controls.Add(Me.IncludeDUTCheckBox)
        Me.ReportGroupBox.Controls.Add(Me.ReportSelectedButton)
        Me.ReportGroupBox.Controls.Add(Me.IncludeOperatorCheckBox)
        Me.ReportGroupBox.Controls.Add(Me.IncludeCommentCheckBox)
        Me.ReportGroupBox.Location = New System.Drawing.Point(0, 32)
        Me.ReportGroupBox.Name = "ReportGroupBox"
        Me.ReportGroupBox.Size = New System.Drawing.Size(784, 48)
        Me.ReportGroupBox.TabIndex = 4
        Me.ReportGroupBox.TabStop = False
        Me.ReportGroupBox.Text = "Report"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.VolumeGroupBox)
        Me.TabPage7.Controls.Add(Me.MonitorStateGroupBox)
        Me.TabPage7.Controls.Add(Me.OutputGroupBox)
        Me.TabPage7.Controls.Add(Me.SourceGroupBox)
        Me.TabPage7.Controls.Add(Me.Label21)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(784, 475)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Monitor"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'VolumeGroupBox
        '
        Me.VolumeGroupBox.Controls.Add(Me.Label35)
        Me.VolumeGroupBox.Controls.Add(Me.Label34)
        Me.VolumeGroupBox.Controls.Add(Me.Label33)
        Me.VolumeGroupBox.Controls.Add(Me.Label32)
        Me.VolumeGroupBox.Controls.Add(Me.Label31)
        Me.VolumeGroupBox.Controls.Add(Me.Label30)
        Me.VolumeGroupBox.Controls.Add(Me.Label29)
        Me.VolumeGroupBox.Controls.Add(Me.Label28)
        Me.VolumeGroupBox.Controls.Add(Me.Label27)
        Me.VolumeGroupBox.Controls.Add(Me.Label26)
        Me.VolumeGroupBox.Controls.Add(Me.Label25)
        Me.VolumeGroupBox.Controls.Add(Me.Label24)
        Me.VolumeGroupBox.Controls.Add(Me.Label22)
        Me.VolumeGroupBox.Controls.Add(Me.VolumeTrackBar)
        Me.VolumeGroupBox.Controls.Add(Me.Label23)
        Me.VolumeGroupBox.Location = New System.Drawing.Point(8, 248)
        Me.VolumeGroupBox.Name = "VolumeGroupBox"
        Me.VolumeGroupBox.Size = New System.Drawing.Size(640, 112)
        Me.VolumeGroupBox.TabIndex = 3
        Me.VolumeGroupBox.TabStop = False
        Me.VolumeGroupBox.Text = "Volume"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(58, 88)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(32, 16)
        Me.Label35.TabIndex = 15
        Me.Label35.Text = "-120"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(99, 88)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(32, 16)
        Me.Label34.TabIndex = 14
        Me.Label34.Text = "-110"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(140, 88)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(32, 16)
        Me.Label33.TabIndex = 13
        Me.Label33.Text = "-100"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(184, 88)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(24, 16)
        Me.Label32.TabIndex = 12
        Me.Label32.Text = "-90"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(224, 88)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(24, 16)
        Me.Label31.TabIndex = 11
        Me.Label31.Text = "-80"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(264, 88)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(24, 16)
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "-70"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(305, 88)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(24, 16)
        Me.Label29.TabIndex = 9
        Me.Label29.Text = "-60"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(345, 88)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(24, 16)
        Me.Label28.TabIndex = 8
        Me.Label28.Text = "-50"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(385, 88)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(24, 16)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "-40"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(426, 88)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(24, 16)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "-30"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(467, 88)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(24, 16)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "-20"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(508, 88)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(24, 16)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "-10"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(555, 88)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(16, 16)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "0"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(624, 16)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "If you use headphones, the volume will be initially set to -20 dB."
        '
        'MonitorStateGroupBox
        '
        Me.MonitorStateGroupBox.Controls.Add(Me.KeepMonitorCheckBox)
        Me.MonitorStateGroupBox.Controls.Add(Me.MonitorOffRadioButton)
        Me.MonitorStateGroupBox.Controls.Add(Me.MonitorOnRadioButton)
        Me.MonitorStateGroupBox.Location = New System.Drawing.Point(8, 176)
        Me.MonitorStateGroupBox.Name = "MonitorStateGroupBox"
        Me.MonitorStateGroupBox.Size = New System.Drawing.Size(640, 56)
        Me.MonitorStateGroupBox.TabIndex = 2
        Me.MonitorStateGroupBox.TabStop = False
        Me.MonitorStateGroupBox.Text = "State"
        '
        'OutputGroupBox
        '
        Me.OutputGroupBox.Controls.Add(Me.AnlgAuxOutCheckBox)
        Me.OutputGroupBox.Controls.Add(Me.HeadphonesCheckBox)
        Me.OutputGroupBox.Controls.Add(Me.SpeakerCheckBox)
        Me.OutputGroupBox.Location = New System.Drawing.Point(8, 112)
        Me.OutputGroupBox.Name = "OutputGroupBox"
        Me.OutputGroupBox.Size = New System.Drawing.Size(640, 56)
        Me.OutputGroupBox.TabIndex = 1
        Me.OutputGroupBox.TabStop = False
        Me.OutputGroupBox.Text = "Output"
        '
        'AnlgAuxOutCheckBox
        '
        Me.AnlgAuxOutCheckBox.Location = New System.Drawing.Point(288, 24)
        Me.AnlgAuxOutCheckBox.Name = "AnlgAuxOutCheckBox"
        Me.AnlgAuxOutCheckBox.Size = New System.Drawing.Size(144, 24)
        Me.AnlgAuxOutCheckBox.TabIndex = 2
        Me.AnlgAuxOutCheckBox.Text = "Use ANLG AUX OUT"
        '
        'SourceGroupBox
        '
        Me.SourceGroupBox.Controls.Add(Me.AnalyzerRadioButton)
        Me.SourceGroupBox.Controls.Add(Me.GeneratorRadioButton)
        Me.SourceGroupBox.Location = New System.Drawing.Point(8, 48)
        Me.SourceGroupBox.Name = "SourceGroupBox"
        Me.SourceGroupBox.Size = New System.Drawing.Size(640, 56)
        Me.SourceGroupBox.TabIndex = 0
        Me.SourceGroupBox.TabStop = False
        Me.SourceGroupBox.Text = "Source"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(640, 32)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Before using this functionality, go to one of the first four tabs, make sure that" & _
            " all necessary calibration values are available, specify a speech signal file an" & _
            "d load a PESQ or POLQA setup."
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.GroupBox20)
        Me.TabPage8.Controls.Add(Me.GroupBox12)
        Me.TabPage8.Controls.Add(Me.GroupBox9)
        Me.TabPage8.Controls.Add(Me.GroupBox8)
        Me.TabPage8.Controls.Add(Me.GroupBox7)
        Me.TabPage8.Controls.Add(Me.GroupBox6)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(784, 475)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Delay Meas."
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.UplinkDelayButton)
        Me.GroupBox20.Controls.Add(Me.DownlinkDelayButton)
        Me.GroupBox20.Location = New System.Drawing.Point(8, 95)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(96, 207)
        Me.GroupBox20.TabIndex = 6
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Single Meas."
        '
        'UplinkDelayButton
        '
        Me.UplinkDelayButton.Location = New System.Drawing.Point(8, 40)
        Me.UplinkDelayButton.Name = "UplinkDelayButton"
        Me.UplinkDelayButton.Size = New System.Drawing.Size(72, 23)
        Me.UplinkDelayButton.TabIndex = 0
        Me.UplinkDelayButton.Text = "1 --> 2"
        Me.UplinkDelayButton.UseCompatibleTextRendering = True
        '
        'DownlinkDelayButton
        '
        Me.DownlinkDelayButton.Location = New System.Drawing.Point(8, 72)
        Me.DownlinkDelayButton.Name = "DownlinkDelayButton"
        Me.DownlinkDelayButton.Size = New System.Drawing.Size(72, 23)
        Me.DownlinkDelayButton.TabIndex = 1
        Me.DownlinkDelayButton.Text = "2 --> 1"
        Me.DownlinkDelayButton.UseCompatibleTextRendering = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.MinSNUpDown)
        Me.GroupBox12.Controls.Add(Me.Label57)
        Me.GroupBox12.Controls.Add(Me.LengthUpDown)
        Me.GroupBox12.Controls.Add(Me.Label55)
        Me.GroupBox12.Controls.Add(Me.ResolutionTextBox)
        Me.GroupBox12.Controls.Add(Me.Label45)
        Me.GroupBox12.Controls.Add(Me.SpeedFactorUpDown)
        Me.GroupBox12.Controls.Add(Me.Label44)
        Me.GroupBox12.Controls.Add(Me.ShowCurvesCheckBox)
        Me.GroupBox12.Location = New System.Drawing.Point(361, 8)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(415, 81)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Correlation"
        '
        'MinSNUpDown
        '
        Me.MinSNUpDown.DecimalPlaces = 1
        Me.MinSNUpDown.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.MinSNUpDown.Location = New System.Drawing.Point(227, 15)
        Me.MinSNUpDown.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.MinSNUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.MinSNUpDown.Name = "MinSNUpDown"
        Me.MinSNUpDown.Size = New System.Drawing.Size(48, 21)
        Me.MinSNUpDown.TabIndex = 6
        Me.MinSNUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MinSNUpDown.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(154, 14)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(64, 23)
        Me.Label57.TabIndex = 5
        Me.Label57.Text = "Min. S/N"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LengthUpDown
        '
        Me.LengthUpDown.Location = New System.Drawing.Point(80, 15)
        Me.LengthUpDown.Maximum = New Decimal(New Integer() {65536, 0, 0, 0})
        Me.LengthUpDown.Minimum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.LengthUpDown.Name = "LengthUpDown"
        Me.LengthUpDown.Size = New System.Drawing.Size(64, 21)
        Me.LengthUpDown.TabIndex = 4
        Me.LengthUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LengthUpDown.Value = New Decimal(New Integer() {1024, 0, 0, 0})
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(8, 14)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(72, 23)
        Me.Label55.TabIndex = 3
        Me.Label55.Text = "Length"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label55.UseCompatibleTextRendering = True
        '
        'ResolutionTextBox
        '
        Me.ResolutionTextBox.Location = New System.Drawing.Point(227, 46)
        Me.ResolutionTextBox.Name = "ResolutionTextBox"
        Me.ResolutionTextBox.ReadOnly = True
        Me.ResolutionTextBox.Size = New System.Drawing.Size(64, 21)
        Me.ResolutionTextBox.TabIndex = 1
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(155, 45)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(72, 23)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "Resolution"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label45.UseCompatibleTextRendering = True
        '
        'SpeedFactorUpDown
        '
        Me.SpeedFactorUpDown.Location = New System.Drawing.Point(80, 46)
        Me.SpeedFactorUpDown.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.SpeedFactorUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SpeedFactorUpDown.Name = "SpeedFactorUpDown"
        Me.SpeedFactorUpDown.Size = New System.Drawing.Size(64, 21)
        Me.SpeedFactorUpDown.TabIndex = 0
        Me.SpeedFactorUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SpeedFactorUpDown.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(8, 46)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(72, 21)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "Speed Fact."
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label44.UseCompatibleTextRendering = True
        '
        'ShowCurvesCheckBox
        '
        Me.ShowCurvesCheckBox.Location = New System.Drawing.Point(303, 45)
        Me.ShowCurvesCheckBox.Name = "ShowCurvesCheckBox"
        Me.ShowCurvesCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.ShowCurvesCheckBox.TabIndex = 5
        Me.ShowCurvesCheckBox.Text = "Show Curves"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.StoreCurvesCheckBox)
        Me.GroupBox9.Controls.Add(Me.CurvesBrowseButton1)
        Me.GroupBox9.Controls.Add(Me.CurvesFolderTextBox)
        Me.GroupBox9.Controls.Add(Me.DelayRunButton)
        Me.GroupBox9.Controls.Add(Me.GroupBox10)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 376)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(768, 96)
        Me.GroupBox9.TabIndex = 5
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Test Automation"
        '
        'StoreCurvesCheckBox
        '
        Me.StoreCurvesCheckBox.Location = New System.Drawing.Point(128, 24)
        Me.StoreCurvesCheckBox.Name = "StoreCurvesCheckBox"
        Me.StoreCurvesCheckBox.Size = New System.Drawing.Size(130, 24)
        Me.StoreCurvesCheckBox.TabIndex = 0
        Me.StoreCurvesCheckBox.Text = "Store Curves to"
        '
        'CurvesBrowseButton1
        '
        Me.CurvesBrowseButton1.Location = New System.Drawing.Point(544, 24)
        Me.CurvesBrowseButton1.Name = "CurvesBrowseButton1"
        Me.CurvesBrowseButton1.Size = New System.Drawing.Size(96, 23)
        Me.CurvesBrowseButton1.TabIndex = 2
        Me.CurvesBrowseButton1.Text = "Browse"
        Me.CurvesBrowseButton1.UseCompatibleTextRendering = True
        '
        'CurvesFolderTextBox
        '
        Me.CurvesFolderTextBox.Location = New System.Drawing.Point(264, 26)
        Me.CurvesFolderTextBox.Name = "CurvesFolderTextBox"
        Me.CurvesFolderTextBox.Size = New System.Drawing.Size(272, 21)
        Me.CurvesFolderTextBox.TabIndex = 1
        Me.CurvesFolderTextBox.Text = "D:\UPV\Curves"
        '
        'DelayRunButton
        '
        Me.DelayRunButton.Location = New System.Drawing.Point(648, 24)
        Me.DelayRunButton.Name = "DelayRunButton"
        Me.DelayRunButton.Size = New System.Drawing.Size(112, 23)
        Me.DelayRunButton.TabIndex = 3
        Me.DelayRunButton.Text = "Run Delay Tests"
        Me.DelayRunButton.UseCompatibleTextRendering = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.DelayDownlinkCheckBox)
        Me.GroupBox10.Controls.Add(Me.DelayUplinkCheckBox)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(752, 32)
        Me.GroupBox10.TabIndex = 4
        Me.GroupBox10.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.CrossCorrPictureBox)
        Me.GroupBox8.Controls.Add(Me.SNTextBox)
        Me.GroupBox8.Controls.Add(Me.Label46)
        Me.GroupBox8.Controls.Add(Me.Label42)
        Me.GroupBox8.Controls.Add(Me.DelayResultTextBox)
        Me.GroupBox8.Location = New System.Drawing.Point(110, 95)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(666, 207)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Results"
        '
        'CrossCorrPictureBox
        '
        Me.CrossCorrPictureBox.Location = New System.Drawing.Point(88, 16)
        Me.CrossCorrPictureBox.Name = "CrossCorrPictureBox"
        Me.CrossCorrPictureBox.Size = New System.Drawing.Size(570, 173)
        Me.CrossCorrPictureBox.TabIndex = 8
        Me.CrossCorrPictureBox.TabStop = False
        '
        'SNTextBox
        '
        Me.SNTextBox.Location = New System.Drawing.Point(8, 136)
        Me.SNTextBox.Name = "SNTextBox"
        Me.SNTextBox.ReadOnly = True
        Me.SNTextBox.Size = New System.Drawing.Size(72, 21)
        Me.SNTextBox.TabIndex = 5
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(8, 80)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(80, 48)
        Me.Label46.TabIndex = 7
        Me.Label46.Text = "S/N (Fact. to next lower Cc. Peak)"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(8, 16)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(80, 24)
        Me.Label42.TabIndex = 5
        Me.Label42.Text = "Delay (ms)"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DelayResultTextBox
        '
        Me.DelayResultTextBox.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DelayResultTextBox.Location = New System.Drawing.Point(8, 40)
        Me.DelayResultTextBox.Name = "DelayResultTextBox"
        Me.DelayResultTextBox.ReadOnly = True
        Me.DelayResultTextBox.Size = New System.Drawing.Size(72, 22)
        Me.DelayResultTextBox.TabIndex = 4
        Me.DelayResultTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.DelaySignalComboBox)
        Me.GroupBox7.Controls.Add(Me.Label40)
        Me.GroupBox7.Controls.Add(Me.DelaydBFSUpDown)
        Me.GroupBox7.Controls.Add(Me.Label41)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(347, 81)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Signal"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.DelayResultDataGrid)
        Me.TabPage9.Controls.Add(Me.Panel8)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(784, 475)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Delay Results"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.GroupBox22)
        Me.Panel8.Controls.Add(Me.DelayExportButton)
        Me.Panel8.Controls.Add(Me.GroupBox11)
        Me.Panel8.Controls.Add(Me.DelayClearAllButton)
        Me.Panel8.Controls.Add(Me.DelayClearSelectedButton)
        Me.Panel8.Controls.Add(Me.DelayClearMarkedButton8)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(0, 347)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(784, 128)
        Me.Panel8.TabIndex = 1
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.DelayCheckMarkedButton)
        Me.GroupBox22.Controls.Add(Me.DelayCheckSelectedButton)
        Me.GroupBox22.Controls.Add(Me.DelayCheckAllButtonButton)
        Me.GroupBox22.Location = New System.Drawing.Point(0, 80)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(784, 48)
        Me.GroupBox22.TabIndex = 6
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Limit Check and Statistics"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.DelayOperatorEditButton)
        Me.GroupBox11.Controls.Add(Me.DelayPreviewCheckBox)
        Me.GroupBox11.Controls.Add(Me.DelayReportAllButton)
        Me.GroupBox11.Controls.Add(Me.DelayDetailsCheckBox)
        Me.GroupBox11.Controls.Add(Me.DelayDUTEditButton)
        Me.GroupBox11.Controls.Add(Me.DelayDUTCheckBox)
        Me.GroupBox11.Controls.Add(Me.DelayReportSelectedButton)
        Me.GroupBox11.Controls.Add(Me.DelayOperatorCheckBox)
        Me.GroupBox11.Controls.Add(Me.DelayCommentCheckBox)
        Me.GroupBox11.Location = New System.Drawing.Point(0, 32)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(784, 48)
        Me.GroupBox11.TabIndex = 4
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Report"
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.HeaderText = "No."
        Me.DataGridTextBoxColumn1.MappingName = "No"
        Me.DataGridTextBoxColumn1.ReadOnly = True
        Me.DataGridTextBoxColumn1.Width = 25
        '
        'DataGridBoolColumn1
        '
        Me.DataGridBoolColumn1.HeaderText = "Sel."
        Me.DataGridBoolColumn1.MappingName = "Select"
        Me.DataGridBoolColumn1.Width = 15
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = ""
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        Me.DataGridTextBoxColumn2.HeaderText = "Meas."
        Me.DataGridTextBoxColumn2.MappingName = "Measurement"
        Me.DataGridTextBoxColumn2.ReadOnly = True
        Me.DataGridTextBoxColumn2.Width = 40
        '
        'DataGridTextBoxColumn3
        '
        Me.DataGridTextBoxColumn3.Format = ""
        Me.DataGridTextBoxColumn3.FormatInfo = Nothing
        Me.DataGridTextBoxColumn3.HeaderText = "Direct."
        Me.DataGridTextBoxColumn3.MappingName = "Direction"
        Me.DataGridTextBoxColumn3.ReadOnly = True
        Me.DataGridTextBoxColumn3.Width = 60
        '
        'DataGridTextBoxColumn4
        '
        Me.DataGridTextBoxColumn4.Format = ""
        Me.DataGridTextBoxColumn4.FormatInfo = Nothing
        Me.DataGridTextBoxColumn4.HeaderText = "Signal"
        Me.DataGridTextBoxColumn4.MappingName = "Signal"
        Me.DataGridTextBoxColumn4.ReadOnly = True
        Me.DataGridTextBoxColumn4.Width = 125
        '
        'DataGridTextBoxColumn5
        '
        Me.DataGridTextBoxColumn5.Format = "0.000"
        Me.DataGridTextBoxColumn5.FormatInfo = Nothing
        Me.DataGridTextBoxColumn5.HeaderText = "Length (s)"
        Me.DataGridTextBoxColumn5.MappingName = "Length"
        Me.DataGridTextBoxColumn5.ReadOnly = True
        Me.DataGridTextBoxColumn5.Width = 50
        '
        'DataGridTextBoxColumn6
        '
        Me.DataGridTextBoxColumn6.Format = "0.00"
        Me.DataGridTextBoxColumn6.FormatInfo = Nothing
        Me.DataGridTextBoxColumn6.HeaderText = "MOS"
        Me.DataGridTextBoxColumn6.MappingName = "MOSAverage"
        Me.DataGridTextBoxColumn6.ReadOnly = True
        Me.DataGridTextBoxColumn6.Width = 40
        '
        'DataGridTextBoxColumn7
        '
        Me.DataGridTextBoxColumn7.Format = ""
        Me.DataGridTextBoxColumn7.FormatInfo = Nothing
        Me.DataGridTextBoxColumn7.HeaderText = "Max. MOS"
        Me.DataGridTextBoxColumn7.MappingName = "MOSMax"
        Me.DataGridTextBoxColumn7.ReadOnly = True
        Me.DataGridTextBoxColumn7.Width = 40
        '
        'DataGridTextBoxColumn8
        '
        Me.DataGridTextBoxColumn8.Format = "0.00"
        Me.DataGridTextBoxColumn8.FormatInfo = Nothing
        Me.DataGridTextBoxColumn8.HeaderText = "Min. MOS"
        Me.DataGridTextBoxColumn8.MappingName = "MOSMin"
        Me.DataGridTextBoxColumn8.ReadOnly = True
        Me.DataGridTextBoxColumn8.Width = 40
        '
        'DataGridTextBoxColumn9
        '
        Me.DataGridTextBoxColumn9.Format = "0"
        Me.DataGridTextBoxColumn9.FormatInfo = Nothing
        Me.DataGridTextBoxColumn9.HeaderText = "Del. (ms)"
        Me.DataGridTextBoxColumn9.MappingName = "DelayAverage"
        Me.DataGridTextBoxColumn9.ReadOnly = True
        Me.DataGridTextBoxColumn9.Width = 45
        '
        'DataGridTextBoxColumn10
        '
        Me.DataGridTextBoxColumn10.Format = "0"
        Me.DataGridTextBoxColumn10.FormatInfo = Nothing
        Me.DataGridTextBoxColumn10.HeaderText = "Max. Del. (ms)"
        Me.DataGridTextBoxColumn10.MappingName = "DelayMax"
        Me.DataGridTextBoxColumn10.ReadOnly = True
        Me.DataGridTextBoxColumn10.Width = 45
        '
        'DataGridTextBoxColumn11
        '
        Me.DataGridTextBoxColumn11.Format = "0"
        Me.DataGridTextBoxColumn11.FormatInfo = Nothing
        Me.DataGridTextBoxColumn11.HeaderText = "Min. Del. (ms)"
        Me.DataGridTextBoxColumn11.MappingName = "DelayMin"
        Me.DataGridTextBoxColumn11.ReadOnly = True
        Me.DataGridTextBoxColumn11.Width = 45
        '
        'DataGridTextBoxColumn12
        '
        Me.DataGridTextBoxColumn12.Format = ""
        Me.DataGridTextBoxColumn12.FormatInfo = Nothing
        Me.DataGridTextBoxColumn12.HeaderText = "No."
        Me.DataGridTextBoxColumn12.MappingName = "No"
        Me.DataGridTextBoxColumn12.ReadOnly = True
        Me.DataGridTextBoxColumn12.Width = 25
        '
        'DataGridTextBoxColumn13
        '
        Me.DataGridTextBoxColumn13.Format = ""
        Me.DataGridTextBoxColumn13.FormatInfo = Nothing
        Me.DataGridTextBoxColumn13.HeaderText = "Meas."
        Me.DataGridTextBoxColumn13.MappingName = "Measurement"
        Me.DataGridTextBoxColumn13.ReadOnly = True
        Me.DataGridTextBoxColumn13.Width = 40
        '
        'DataGridTextBoxColumn14
        '
        Me.DataGridTextBoxColumn14.Format = ""
        Me.DataGridTextBoxColumn14.FormatInfo = Nothing
        Me.DataGridTextBoxColumn14.HeaderText = "Direction"
        Me.DataGridTextBoxColumn14.MappingName = "Direction"
        Me.DataGridTextBoxColumn14.ReadOnly = True
        Me.DataGridTextBoxColumn14.Width = 60
        '
        'DataGridTextBoxColumn15
        '
        Me.DataGridTextBoxColumn15.Format = ""
    End Sub

#End Region

End Class
