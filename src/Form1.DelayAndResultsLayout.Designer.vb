Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'Label39
        '
        Label39.Size = New System.Drawing.Size(176, 23)
        Label39.TabIndex = 0
        Label39.Text = "Repetitions for each direction:"
        Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Label39.UseCompatibleTextRendering = True
        '
        'Label40
        '
        Label40.Location = New System.Drawing.Point(182, 45)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(383, 23)
        Label40.TabIndex = 26
        Label40.Text = "dB re nominal (-16 dBm0)"
        Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolTip1.SetToolTip(Label40, "FS output voltage of mobile phone")
        '
        'DelaydBFSUpDown
        '
        Me.DelaydBFSUpDown.DecimalPlaces = 1
        Me.DelaydBFSUpDown.Location = New System.Drawing.Point(126, 46)
        Me.DelaydBFSUpDown.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.DelaydBFSUpDown.Name = "DelaydBFSUpDown"
        Me.DelaydBFSUpDown.Size = New System.Drawing.Size(56, 21)
        Me.DelaydBFSUpDown.TabIndex = 1
        Me.DelaydBFSUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ToolTip1.SetToolTip(DelaydBFSUpDown, "FS peak voltage of signal in terms of dBFS at the encoder input")
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(6, 45)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(335, 23)
        Me.Label41.TabIndex = 24
        Me.Label41.Text = "Active speech level"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolTip1.SetToolTip(Label41, "FS output voltage of mobile phone")
        '
        'DelaySignalComboBox
        '
        Me.DelaySignalComboBox.Items.AddRange(New Object() {"CSS with 32k PN size (maximum delay 0.6 s)", "CSS with 64k PN size (maximum delay 1.2 s)", "P.501 real speech (maximum delay 1.2 s)"})
        Me.DelaySignalComboBox.Location = New System.Drawing.Point(6, 16)
        Me.DelaySignalComboBox.Name = "DelaySignalComboBox"
        Me.DelaySignalComboBox.Size = New System.Drawing.Size(335, 21)
        Me.DelaySignalComboBox.TabIndex = 0
        Me.DelaySignalComboBox.Text = "Select ..."
        ToolTip1.SetToolTip(DelaySignalComboBox, "Select test signal for delay measurement")
        '
        'DelayDownlinkCheckBox
        '
        Me.DelayDownlinkCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.DelayDownlinkCheckBox.Location = New System.Drawing.Point(120, 8)
        Me.DelayDownlinkCheckBox.Name = "DelayDownlinkCheckBox"
        Me.DelayDownlinkCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.DelayDownlinkCheckBox.TabIndex = 1
        Me.DelayDownlinkCheckBox.Text = "2 --> 1"
        ToolTip1.SetToolTip(DelayDownlinkCheckBox, "Run specified tests for downlink")
        Me.DelayDownlinkCheckBox.UseVisualStyleBackColor = False
        '
        'DelayUplinkCheckBox
        '
        Me.DelayUplinkCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.DelayUplinkCheckBox.Location = New System.Drawing.Point(8, 8)
        Me.DelayUplinkCheckBox.Name = "DelayUplinkCheckBox"
        Me.DelayUplinkCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.DelayUplinkCheckBox.TabIndex = 0
        Me.DelayUplinkCheckBox.Text = "1 --> 2"
        ToolTip1.SetToolTip(DelayUplinkCheckBox, "Run specified tests for uplink")
        Me.DelayUplinkCheckBox.UseVisualStyleBackColor = False
        '
        'DelayExportButton
        '
        Me.DelayExportButton.Location = New System.Drawing.Point(16, 8)
        Me.DelayExportButton.Name = "DelayExportButton"
        Me.DelayExportButton.Size = New System.Drawing.Size(144, 23)
        Me.DelayExportButton.TabIndex = 0
        Me.DelayExportButton.Text = "Export Results"
        ToolTip1.SetToolTip(DelayExportButton, "Save results table to ASCII file")
        Me.DelayExportButton.UseCompatibleTextRendering = True
        '
        'DelayOperatorCheckBox
        '
        Me.DelayOperatorCheckBox.Location = New System.Drawing.Point(152, 16)
        Me.DelayOperatorCheckBox.Name = "DelayOperatorCheckBox"
        Me.DelayOperatorCheckBox.Size = New System.Drawing.Size(79, 24)
        Me.DelayOperatorCheckBox.TabIndex = 2
        Me.DelayOperatorCheckBox.Text = "Operator"
        ToolTip1.SetToolTip(DelayOperatorCheckBox, "Print operator name in report")
        '
        'DelayOperatorEditButton
        '
        Me.DelayOperatorEditButton.Location = New System.Drawing.Point(224, 16)
        Me.DelayOperatorEditButton.Name = "DelayOperatorEditButton"
        Me.DelayOperatorEditButton.Size = New System.Drawing.Size(64, 23)
        Me.DelayOperatorEditButton.TabIndex = 3
        Me.DelayOperatorEditButton.Text = "Edit"
        ToolTip1.SetToolTip(DelayOperatorEditButton, "Edit operator name")
        Me.DelayOperatorEditButton.UseCompatibleTextRendering = True
        '
        'DelayPreviewCheckBox
        '
        Me.DelayPreviewCheckBox.Location = New System.Drawing.Point(448, 16)
        Me.DelayPreviewCheckBox.Name = "DelayPreviewCheckBox"
        Me.DelayPreviewCheckBox.Size = New System.Drawing.Size(72, 24)
        Me.DelayPreviewCheckBox.TabIndex = 6
        Me.DelayPreviewCheckBox.Text = "Preview"
        ToolTip1.SetToolTip(DelayPreviewCheckBox, "Show preview of report")
        '
        'DelayCommentCheckBox
        '
        Me.DelayCommentCheckBox.Location = New System.Drawing.Point(80, 16)
        Me.DelayCommentCheckBox.Name = "DelayCommentCheckBox"
        Me.DelayCommentCheckBox.Size = New System.Drawing.Size(80, 24)
        Me.DelayCommentCheckBox.TabIndex = 1
        Me.DelayCommentCheckBox.Text = "Commt."
        ToolTip1.SetToolTip(DelayCommentCheckBox, "Print comment in report")
        '
        'DelayReportAllButton
        '
        Me.DelayReportAllButton.Location = New System.Drawing.Point(656, 16)
        Me.DelayReportAllButton.Name = "DelayReportAllButton"
        Me.DelayReportAllButton.Size = New System.Drawing.Size(120, 23)
        Me.DelayReportAllButton.TabIndex = 8
        Me.DelayReportAllButton.Text = "Report All"
        ToolTip1.SetToolTip(DelayReportAllButton, "Start preview or print of report for all results")
        Me.DelayReportAllButton.UseCompatibleTextRendering = True
        '
        'DelayDetailsCheckBox
        '
        Me.DelayDetailsCheckBox.Location = New System.Drawing.Point(11, 16)
        Me.DelayDetailsCheckBox.Name = "DelayDetailsCheckBox"
        Me.DelayDetailsCheckBox.Size = New System.Drawing.Size(69, 24)
        Me.DelayDetailsCheckBox.TabIndex = 0
        Me.DelayDetailsCheckBox.Text = "Details"
        ToolTip1.SetToolTip(DelayDetailsCheckBox, "Print all detailed results in report")
        '
        'DelayDUTEditButton
        '
        Me.DelayDUTEditButton.Location = New System.Drawing.Point(376, 16)
        Me.DelayDUTEditButton.Name = "DelayDUTEditButton"
        Me.DelayDUTEditButton.Size = New System.Drawing.Size(64, 23)
        Me.DelayDUTEditButton.TabIndex = 5
        Me.DelayDUTEditButton.Text = "Edit"
        ToolTip1.SetToolTip(DelayDUTEditButton, "Edit information about device under test")
        Me.DelayDUTEditButton.UseCompatibleTextRendering = True
        '
        'DelayDUTCheckBox
        '
        Me.DelayDUTCheckBox.Location = New System.Drawing.Point(296, 16)
        Me.DelayDUTCheckBox.Name = "DelayDUTCheckBox"
        Me.DelayDUTCheckBox.Size = New System.Drawing.Size(80, 24)
        Me.DelayDUTCheckBox.TabIndex = 4
        Me.DelayDUTCheckBox.Text = "DUT Info"
        ToolTip1.SetToolTip(DelayDUTCheckBox, "Print information about device under test in report")
        '
        'DelayReportSelectedButton
        '
        Me.DelayReportSelectedButton.Location = New System.Drawing.Point(520, 16)
        Me.DelayReportSelectedButton.Name = "DelayReportSelectedButton"
        Me.DelayReportSelectedButton.Size = New System.Drawing.Size(120, 23)
        Me.DelayReportSelectedButton.TabIndex = 7
        Me.DelayReportSelectedButton.Text = "Report Selected"
        ToolTip1.SetToolTip(DelayReportSelectedButton, "Start preview or print of report for selected results")
        Me.DelayReportSelectedButton.UseCompatibleTextRendering = True
        '
        'DelayClearAllButton
        '
        Me.DelayClearAllButton.Location = New System.Drawing.Point(512, 8)
        Me.DelayClearAllButton.Name = "DelayClearAllButton"
        Me.DelayClearAllButton.Size = New System.Drawing.Size(144, 23)
        Me.DelayClearAllButton.TabIndex = 3
        Me.DelayClearAllButton.Text = "Clear All Results"
        ToolTip1.SetToolTip(DelayClearAllButton, "Delete all results")
        Me.DelayClearAllButton.UseCompatibleTextRendering = True
        '
        'DelayClearSelectedButton
        '
        Me.DelayClearSelectedButton.Location = New System.Drawing.Point(352, 8)
        Me.DelayClearSelectedButton.Name = "DelayClearSelectedButton"
        Me.DelayClearSelectedButton.Size = New System.Drawing.Size(144, 23)
        Me.DelayClearSelectedButton.TabIndex = 2
        Me.DelayClearSelectedButton.Text = "Clear Selected Results"
        ToolTip1.SetToolTip(DelayClearSelectedButton, "Remove selected results from table")
        Me.DelayClearSelectedButton.UseCompatibleTextRendering = True
        '
        'DelayClearMarkedButton8
        '
        Me.DelayClearMarkedButton8.Location = New System.Drawing.Point(192, 8)
        Me.DelayClearMarkedButton8.Name = "DelayClearMarkedButton8"
        Me.DelayClearMarkedButton8.Size = New System.Drawing.Size(144, 23)
        Me.DelayClearMarkedButton8.TabIndex = 1
        Me.DelayClearMarkedButton8.Text = "Clear Marked Result"
        ToolTip1.SetToolTip(DelayClearMarkedButton8, "Remove highlighted result from table")
        Me.DelayClearMarkedButton8.UseCompatibleTextRendering = True
        '
        'PlayContRadioButton5
        '
        Me.PlayContRadioButton5.Location = New System.Drawing.Point(72, 24)
        Me.PlayContRadioButton5.Name = "PlayContRadioButton5"
        Me.PlayContRadioButton5.Size = New System.Drawing.Size(56, 24)
        Me.PlayContRadioButton5.TabIndex = 1
        Me.PlayContRadioButton5.Text = "Cont."
        ToolTip1.SetToolTip(PlayContRadioButton5, "play test signal continuously")
        Me.PlayContRadioButton5.UseCompatibleTextRendering = True
        '
        'PlaySingleRadioButton5
        '
        Me.PlaySingleRadioButton5.Checked = True
        Me.PlaySingleRadioButton5.Location = New System.Drawing.Point(8, 24)
        Me.PlaySingleRadioButton5.Name = "PlaySingleRadioButton5"
        Me.PlaySingleRadioButton5.Size = New System.Drawing.Size(64, 24)
        Me.PlaySingleRadioButton5.TabIndex = 0
        Me.PlaySingleRadioButton5.TabStop = True
        Me.PlaySingleRadioButton5.Text = "Single"
        ToolTip1.SetToolTip(PlaySingleRadioButton5, "play test signal once")
        Me.PlaySingleRadioButton5.UseCompatibleTextRendering = True
        '
        'MOSCheckAllButton
        '
        Me.MOSCheckAllButton.Location = New System.Drawing.Point(656, 16)
        Me.MOSCheckAllButton.Name = "MOSCheckAllButton"
        Me.MOSCheckAllButton.Size = New System.Drawing.Size(120, 23)
        Me.MOSCheckAllButton.TabIndex = 9
        Me.MOSCheckAllButton.Text = "Check All"
        ToolTip1.SetToolTip(MOSCheckAllButton, "Start preview or print of report for all results")
        Me.MOSCheckAllButton.UseCompatibleTextRendering = True
        '
        'MOSCheckSelectedButton
        '
        Me.MOSCheckSelectedButton.Location = New System.Drawing.Point(520, 16)
        Me.MOSCheckSelectedButton.Name = "MOSCheckSelectedButton"
        Me.MOSCheckSelectedButton.Size = New System.Drawing.Size(120, 23)
        Me.MOSCheckSelectedButton.TabIndex = 10
        Me.MOSCheckSelectedButton.Text = "Check Selected"
        ToolTip1.SetToolTip(MOSCheckSelectedButton, "Start preview or print of report for selected results")
        Me.MOSCheckSelectedButton.UseCompatibleTextRendering = True
        '
        'MOSCheckMarkedButton
        '
        Me.MOSCheckMarkedButton.Location = New System.Drawing.Point(384, 16)
        Me.MOSCheckMarkedButton.Name = "MOSCheckMarkedButton"
        Me.MOSCheckMarkedButton.Size = New System.Drawing.Size(120, 23)
        Me.MOSCheckMarkedButton.TabIndex = 11
        Me.MOSCheckMarkedButton.Text = "Check Marked"
        ToolTip1.SetToolTip(MOSCheckMarkedButton, "Start preview or print of report for selected results")
        Me.MOSCheckMarkedButton.UseCompatibleTextRendering = True
        '
        'DelayCheckMarkedButton
        '
        Me.DelayCheckMarkedButton.Location = New System.Drawing.Point(384, 16)
        Me.DelayCheckMarkedButton.Name = "DelayCheckMarkedButton"
        Me.DelayCheckMarkedButton.Size = New System.Drawing.Size(120, 23)
        Me.DelayCheckMarkedButton.TabIndex = 11
        Me.DelayCheckMarkedButton.Text = "Check Marked"
        ToolTip1.SetToolTip(DelayCheckMarkedButton, "Start preview or print of report for selected results")
        Me.DelayCheckMarkedButton.UseCompatibleTextRendering = True
        '
        'DelayCheckSelectedButton
        '
        Me.DelayCheckSelectedButton.Location = New System.Drawing.Point(520, 16)
        Me.DelayCheckSelectedButton.Name = "DelayCheckSelectedButton"
        Me.DelayCheckSelectedButton.Size = New System.Drawing.Size(120, 23)
        Me.DelayCheckSelectedButton.TabIndex = 10
        Me.DelayCheckSelectedButton.Text = "Check Selected"
        ToolTip1.SetToolTip(DelayCheckSelectedButton, "Start preview or print of report for selected results")
        Me.DelayCheckSelectedButton.UseCompatibleTextRendering = True
        '
        'DelayCheckAllButtonButton
        '
        Me.DelayCheckAllButtonButton.Location = New System.Drawing.Point(656, 16)
        Me.DelayCheckAllButtonButton.Name = "DelayCheckAllButtonButton"
        Me.DelayCheckAllButtonButton.Size = New System.Drawing.Size(120, 23)
        Me.DelayCheckAllButtonButton.TabIndex = 9
        Me.DelayCheckAllButtonButton.Text = "Check All"
        ToolTip1.SetToolTip(DelayCheckAllButtonButton, "Start preview or print of report for all results")
        Me.DelayCheckAllButtonButton.UseCompatibleTextRendering = True
        '
        'PlaySingleRadioButton4
        '
        Me.PlaySingleRadioButton4.Checked = True
        Me.PlaySingleRadioButton4.Location = New System.Drawing.Point(8, 16)
        Me.PlaySingleRadioButton4.Name = "PlaySingleRadioButton4"
        Me.PlaySingleRadioButton4.Size = New System.Drawing.Size(64, 24)
        Me.PlaySingleRadioButton4.TabIndex = 0
        Me.PlaySingleRadioButton4.TabStop = True
        Me.PlaySingleRadioButton4.Text = "Single"
        ToolTip1.SetToolTip(PlaySingleRadioButton4, "play test signal once")
        '
        'PlayContRadioButton4
        '
        Me.PlayContRadioButton4.Location = New System.Drawing.Point(72, 16)
        Me.PlayContRadioButton4.Name = "PlayContRadioButton4"
        Me.PlayContRadioButton4.Size = New System.Drawing.Size(56, 24)
        Me.PlayContRadioButton4.TabIndex = 1
        Me.PlayContRadioButton4.Text = "Cont."
        ToolTip1.SetToolTip(PlayContRadioButton4, "play test signal continuously")
        '
        'PlaySingleRadioButton3
        '
        Me.PlaySingleRadioButton3.Checked = True
        Me.PlaySingleRadioButton3.Location = New System.Drawing.Point(8, 16)
        Me.PlaySingleRadioButton3.Name = "PlaySingleRadioButton3"
        Me.PlaySingleRadioButton3.Size = New System.Drawing.Size(64, 24)
        Me.PlaySingleRadioButton3.TabIndex = 0
        Me.PlaySingleRadioButton3.TabStop = True
        Me.PlaySingleRadioButton3.Text = "Single"
        ToolTip1.SetToolTip(PlaySingleRadioButton3, "play test signal once")
        '
        'PlayContRadioButton3
        '
        Me.PlayContRadioButton3.Location = New System.Drawing.Point(72, 16)
        Me.PlayContRadioButton3.Name = "PlayContRadioButton3"
        Me.PlayContRadioButton3.Size = New System.Drawing.Size(56, 24)
        Me.PlayContRadioButton3.TabIndex = 1
        Me.PlayContRadioButton3.Text = "Cont."
        ToolTip1.SetToolTip(PlayContRadioButton3, "play test signal continuously")
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.Label68)
        Me.GroupBox35.Controls.Add(Me.NetLevelNumericUpDown2)
        Me.GroupBox35.Location = New System.Drawing.Point(268, 72)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(128, 48)
        Me.GroupBox35.TabIndex = 11
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "Calibration Level"
        ToolTip1.SetToolTip(GroupBox35, "Select target level of calibration signal")
        Me.GroupBox35.Visible = False
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(72, 17)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(40, 23)
        Me.Label68.TabIndex = 3
        Me.Label68.Text = "dBm0"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label68.UseCompatibleTextRendering = True
        '
        'NetLevelNumericUpDown2
        '
        Me.NetLevelNumericUpDown2.DecimalPlaces = 1
        Me.NetLevelNumericUpDown2.Location = New System.Drawing.Point(6, 19)
        Me.NetLevelNumericUpDown2.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NetLevelNumericUpDown2.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.NetLevelNumericUpDown2.Name = "NetLevelNumericUpDown2"
        Me.NetLevelNumericUpDown2.Size = New System.Drawing.Size(56, 21)
        Me.NetLevelNumericUpDown2.TabIndex = 2
        Me.NetLevelNumericUpDown2.Value = New Decimal(New Integer() {16, 0, 0, -2147483648})
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(130, 72)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(128, 23)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "M. I.  Speech Cal."
        ToolTip1.SetToolTip(Button1, "Measures FS decoder output voltage")
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.Visible = False
        '
        'Mouth1CalValueTextBox2
        '
        Me.Mouth1CalValueTextBox2.Location = New System.Drawing.Point(642, 18)
        Me.Mouth1CalValueTextBox2.Name = "Mouth1CalValueTextBox2"
        Me.Mouth1CalValueTextBox2.ReadOnly = True
        Me.Mouth1CalValueTextBox2.Size = New System.Drawing.Size(112, 21)
        Me.Mouth1CalValueTextBox2.TabIndex = 4
        ToolTip1.SetToolTip(Mouth1CalValueTextBox2, "FS peak mobile input voltage")
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(538, 16)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 23)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Browse"
        ToolTip1.SetToolTip(Button3, "Load mobile input calibration from file")
        Me.Button3.UseCompatibleTextRendering = True
        Me.Button3.Visible = False
        '
        'Ear2CalValueTextBox2
        '
        Me.Ear2CalValueTextBox2.Location = New System.Drawing.Point(642, 19)
        Me.Ear2CalValueTextBox2.Name = "Ear2CalValueTextBox2"
        Me.Ear2CalValueTextBox2.ReadOnly = True
        Me.Ear2CalValueTextBox2.Size = New System.Drawing.Size(112, 21)
        Me.Ear2CalValueTextBox2.TabIndex = 4
        ToolTip1.SetToolTip(Ear2CalValueTextBox2, "FS peak mobile input voltage")
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(538, 17)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 23)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Browse"
        ToolTip1.SetToolTip(Button5, "Load mobile input calibration from file")
        Me.Button5.UseCompatibleTextRendering = True
        Me.Button5.Visible = False
        '
        'Mouth2CalValueTextBox2
        '
        Me.Mouth2CalValueTextBox2.Location = New System.Drawing.Point(642, 18)
        Me.Mouth2CalValueTextBox2.Name = "Mouth2CalValueTextBox2"
        Me.Mouth2CalValueTextBox2.ReadOnly = True
        Me.Mouth2CalValueTextBox2.Size = New System.Drawing.Size(112, 21)
        Me.Mouth2CalValueTextBox2.TabIndex = 4
        ToolTip1.SetToolTip(Mouth2CalValueTextBox2, "FS peak mobile input voltage")
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(538, 16)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(96, 23)
        Me.Button7.TabIndex = 3
        Me.Button7.Text = "Browse"
        ToolTip1.SetToolTip(Button7, "Load mobile input calibration from file")
        Me.Button7.UseCompatibleTextRendering = True
        Me.Button7.Visible = False
        '
        'Ear1CalValueTextBox2
        '
        Me.Ear1CalValueTextBox2.Location = New System.Drawing.Point(642, 19)
        Me.Ear1CalValueTextBox2.Name = "Ear1CalValueTextBox2"
        Me.Ear1CalValueTextBox2.ReadOnly = True
        Me.Ear1CalValueTextBox2.Size = New System.Drawing.Size(112, 21)
        Me.Ear1CalValueTextBox2.TabIndex = 4
        ToolTip1.SetToolTip(Ear1CalValueTextBox2, "FS peak mobile input voltage")
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(538, 17)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(96, 23)
        Me.Button9.TabIndex = 3
        Me.Button9.Text = "Browse"
        ToolTip1.SetToolTip(Button9, "Load mobile input calibration from file")
        Me.Button9.UseCompatibleTextRendering = True
        Me.Button9.Visible = False
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.Label69)
        Me.GroupBox36.Controls.Add(Me.MaxLevelNumericUpDown1)
        Me.GroupBox36.Location = New System.Drawing.Point(402, 72)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(128, 48)
        Me.GroupBox36.TabIndex = 12
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "Max. Gen Level"
        ToolTip1.SetToolTip(GroupBox36, "Select target level of calibration signal")
        Me.GroupBox36.Visible = False
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(72, 16)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(40, 23)
        Me.Label69.TabIndex = 3
        Me.Label69.Text = "dBV"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label69.UseCompatibleTextRendering = True
        '
        'MaxLevelNumericUpDown1
        '
        Me.MaxLevelNumericUpDown1.DecimalPlaces = 1
        Me.MaxLevelNumericUpDown1.Location = New System.Drawing.Point(6, 19)
        Me.MaxLevelNumericUpDown1.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.MaxLevelNumericUpDown1.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.MaxLevelNumericUpDown1.Name = "MaxLevelNumericUpDown1"
        Me.MaxLevelNumericUpDown1.Size = New System.Drawing.Size(56, 21)
        Me.MaxLevelNumericUpDown1.TabIndex = 2
        Me.MaxLevelNumericUpDown1.Value = New Decimal(New Integer() {20, 0, 0, -2147483648})
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.Label70)
        Me.GroupBox37.Controls.Add(Me.MaxLevelNumericUpDown2)
        Me.GroupBox37.Location = New System.Drawing.Point(402, 72)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(128, 48)
        Me.GroupBox37.TabIndex = 12
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "Max. Gen Level"
        ToolTip1.SetToolTip(GroupBox37, "Select target level of calibration signal")
        Me.GroupBox37.Visible = False
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(72, 17)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(40, 23)
        Me.Label70.TabIndex = 3
        Me.Label70.Text = "dBV"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label70.UseCompatibleTextRendering = True
        '
        'MaxLevelNumericUpDown2
        '
        Me.MaxLevelNumericUpDown2.DecimalPlaces = 1
        Me.MaxLevelNumericUpDown2.Location = New System.Drawing.Point(6, 19)
        Me.MaxLevelNumericUpDown2.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.MaxLevelNumericUpDown2.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.MaxLevelNumericUpDown2.Name = "MaxLevelNumericUpDown2"
        Me.MaxLevelNumericUpDown2.Size = New System.Drawing.Size(56, 21)
        Me.MaxLevelNumericUpDown2.TabIndex = 2
        Me.MaxLevelNumericUpDown2.Value = New Decimal(New Integer() {20, 0, 0, -2147483648})
        '
        'PlayContRadioButton1
        '
        Me.PlayContRadioButton1.Location = New System.Drawing.Point(76, 13)
        Me.PlayContRadioButton1.Name = "PlayContRadioButton1"
        Me.PlayContRadioButton1.Size = New System.Drawing.Size(56, 24)
        Me.PlayContRadioButton1.TabIndex = 1
        Me.PlayContRadioButton1.Text = "Cont."
        ToolTip1.SetToolTip(PlayContRadioButton1, "play test signal continuously")
        Me.PlayContRadioButton1.UseCompatibleTextRendering = True
        '
        'PlaySingleRadioButton1
        '
        Me.PlaySingleRadioButton1.Checked = True
        Me.PlaySingleRadioButton1.Location = New System.Drawing.Point(6, 13)
        Me.PlaySingleRadioButton1.Name = "PlaySingleRadioButton1"
        Me.PlaySingleRadioButton1.Size = New System.Drawing.Size(64, 24)
        Me.PlaySingleRadioButton1.TabIndex = 0
        Me.PlaySingleRadioButton1.TabStop = True
        Me.PlaySingleRadioButton1.Text = "Single"
        ToolTip1.SetToolTip(PlaySingleRadioButton1, "play test signal once")
        Me.PlaySingleRadioButton1.UseCompatibleTextRendering = True
        '
        'WavFileClearButton1
        '
        Me.WavFileClearButton1.Location = New System.Drawing.Point(550, 15)
        Me.WavFileClearButton1.Name = "WavFileClearButton1"
        Me.WavFileClearButton1.Size = New System.Drawing.Size(96, 23)
        Me.WavFileClearButton1.TabIndex = 2
        Me.WavFileClearButton1.Text = "Clear"
        ToolTip1.SetToolTip(WavFileClearButton1, "Clear signal wav file")
        Me.WavFileClearButton1.UseCompatibleTextRendering = True
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(6, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(128, 23)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Test Signal wav File"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolTip1.SetToolTip(Label14, "FS output voltage of mobile phone")
        Me.Label14.UseCompatibleTextRendering = True
        '
        'WavFileBrowseButton1
        '
        Me.WavFileBrowseButton1.Location = New System.Drawing.Point(446, 15)
        Me.WavFileBrowseButton1.Name = "WavFileBrowseButton1"
        Me.WavFileBrowseButton1.Size = New System.Drawing.Size(96, 23)
        Me.WavFileBrowseButton1.TabIndex = 1
        Me.WavFileBrowseButton1.Text = "Browse"
        ToolTip1.SetToolTip(WavFileBrowseButton1, "Load signal wav file")
        Me.WavFileBrowseButton1.UseCompatibleTextRendering = True
        '
        'WavFileTextBox1
        '
        Me.WavFileTextBox1.Location = New System.Drawing.Point(142, 17)
        Me.WavFileTextBox1.Name = "WavFileTextBox1"
        Me.WavFileTextBox1.ReadOnly = True
        Me.WavFileTextBox1.Size = New System.Drawing.Size(296, 21)
        Me.WavFileTextBox1.TabIndex = 0
        ToolTip1.SetToolTip(WavFileTextBox1, "Path name of test signal file")
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(212, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 23)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "dB re nominal (-16 dBm0)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolTip1.SetToolTip(Label8, "FS output voltage of mobile phone")
        Me.Label8.UseCompatibleTextRendering = True
        '
        'dBFSUpDown1
        '
        Me.dBFSUpDown1.DecimalPlaces = 1
        Me.dBFSUpDown1.Location = New System.Drawing.Point(142, 60)
        Me.dBFSUpDown1.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.dBFSUpDown1.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.dBFSUpDown1.Name = "dBFSUpDown1"
        Me.dBFSUpDown1.Size = New System.Drawing.Size(64, 21)
        Me.dBFSUpDown1.TabIndex = 3
        Me.dBFSUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ToolTip1.SetToolTip(dBFSUpDown1, "FS peak voltage of signal in terms of dBFS at the mobile input")
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(136, 23)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Active speech level"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolTip1.SetToolTip(Label9, "FS output voltage of mobile phone")
        Me.Label9.UseCompatibleTextRendering = True
        '
        'UplinkSetupBrowseButton
        '
        Me.UplinkSetupBrowseButton.Location = New System.Drawing.Point(446, 121)
        Me.UplinkSetupBrowseButton.Name = "UplinkSetupBrowseButton"
        Me.UplinkSetupBrowseButton.Size = New System.Drawing.Size(200, 23)
        Me.UplinkSetupBrowseButton.TabIndex = 8
        Me.UplinkSetupBrowseButton.Text = "Browse and Load Setup"
        ToolTip1.SetToolTip(UplinkSetupBrowseButton, "Loads setup for uplink and enters calibration values")
        Me.UplinkSetupBrowseButton.UseCompatibleTextRendering = True
        '
        'UplinkSetupLoadButton
        '
        Me.UplinkSetupLoadButton.Location = New System.Drawing.Point(6, 121)
        Me.UplinkSetupLoadButton.Name = "UplinkSetupLoadButton"
        Me.UplinkSetupLoadButton.Size = New System.Drawing.Size(128, 23)
        Me.UplinkSetupLoadButton.TabIndex = 6
        Me.UplinkSetupLoadButton.Text = "Load Setup"
        ToolTip1.SetToolTip(UplinkSetupLoadButton, "Loads setup for uplink and enters calibration values")
        Me.UplinkSetupLoadButton.UseCompatibleTextRendering = True
        '
        'PlayContRadioButton2
        '
        Me.PlayContRadioButton2.Location = New System.Drawing.Point(76, 13)
        Me.PlayContRadioButton2.Name = "PlayContRadioButton2"
        Me.PlayContRadioButton2.Size = New System.Drawing.Size(56, 24)
        Me.PlayContRadioButton2.TabIndex = 1
        Me.PlayContRadioButton2.Text = "Cont."
        ToolTip1.SetToolTip(PlayContRadioButton2, "play test signal continuously")
        Me.PlayContRadioButton2.UseCompatibleTextRendering = True
        '
        'PlaySingleRadioButton2
        '
        Me.PlaySingleRadioButton2.Checked = True
        Me.PlaySingleRadioButton2.Location = New System.Drawing.Point(6, 13)
        Me.PlaySingleRadioButton2.Name = "PlaySingleRadioButton2"
        Me.PlaySingleRadioButton2.Size = New System.Drawing.Size(64, 24)
        Me.PlaySingleRadioButton2.TabIndex = 0
        Me.PlaySingleRadioButton2.TabStop = True
        Me.PlaySingleRadioButton2.Text = "Single"
        ToolTip1.SetToolTip(PlaySingleRadioButton2, "play test signal once")
        Me.PlaySingleRadioButton2.UseCompatibleTextRendering = True
        '
        'WavFileClearButton2
        '
        Me.WavFileClearButton2.Location = New System.Drawing.Point(550, 15)
        Me.WavFileClearButton2.Name = "WavFileClearButton2"
        Me.WavFileClearButton2.Size = New System.Drawing.Size(96, 23)
        Me.WavFileClearButton2.TabIndex = 2
        Me.WavFileClearButton2.Text = "Clear"
        ToolTip1.SetToolTip(WavFileClearButton2, "Clear signal wav file")
        Me.WavFileClearButton2.UseCompatibleTextRendering = True
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(128, 23)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Test Signal wav File"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolTip1.SetToolTip(Label15, "FS output voltage of mobile phone")
        Me.Label15.UseCompatibleTextRendering = True
        '
        'WavFileBrowseButton2
        '
        Me.WavFileBrowseButton2.Location = New System.Drawing.Point(446, 15)
        Me.WavFileBrowseButton2.Name = "WavFileBrowseButton2"
        Me.WavFileBrowseButton2.Size = New System.Drawing.Size(96, 23)
        Me.WavFileBrowseButton2.TabIndex = 1
        Me.WavFileBrowseButton2.Text = "Browse"
        ToolTip1.SetToolTip(WavFileBrowseButton2, "Load signal wav file")
        Me.WavFileBrowseButton2.UseCompatibleTextRendering = True
        '
        'WavFileTextBox2
        '
        Me.WavFileTextBox2.Location = New System.Drawing.Point(142, 17)
        Me.WavFileTextBox2.Name = "WavFileTextBox2"
        Me.WavFileTextBox2.ReadOnly = True
        Me.WavFileTextBox2.Size = New System.Drawing.Size(296, 21)
        Me.WavFileTextBox2.TabIndex = 0
        ToolTip1.SetToolTip(WavFileTextBox2, "Path name of test signal file")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(214, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 23)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "dB re nominal (-16 dBm0)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolTip1.SetToolTip(Label7, "FS output voltage of mobile phone")
        Me.Label7.UseCompatibleTextRendering = True
        '
        'dBFSUpDown2
        '
        Me.dBFSUpDown2.DecimalPlaces = 1
        Me.dBFSUpDown2.Location = New System.Drawing.Point(142, 60)
        Me.dBFSUpDown2.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.dBFSUpDown2.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.dBFSUpDown2.Name = "dBFSUpDown2"
        Me.dBFSUpDown2.Size = New System.Drawing.Size(64, 21)
        Me.dBFSUpDown2.TabIndex = 3
        Me.dBFSUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ToolTip1.SetToolTip(dBFSUpDown2, "FS peak voltage of signal in terms of dBFS at the encoder input")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 23)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "Active speech level"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolTip1.SetToolTip(Label6, "FS output voltage of mobile phone")
        Me.Label6.UseCompatibleTextRendering = True
        '
        'DownlinkSetupBrowseButton
        '
        Me.DownlinkSetupBrowseButton.Location = New System.Drawing.Point(446, 121)
        Me.DownlinkSetupBrowseButton.Name = "DownlinkSetupBrowseButton"
        Me.DownlinkSetupBrowseButton.Size = New System.Drawing.Size(200, 23)
        Me.DownlinkSetupBrowseButton.TabIndex = 8
        Me.DownlinkSetupBrowseButton.Text = "Browse and Load Setup"
        ToolTip1.SetToolTip(DownlinkSetupBrowseButton, "Loads setup for downlink and enters calibration values")
        Me.DownlinkSetupBrowseButton.UseCompatibleTextRendering = True
        '
        'DownlinkSetupLoadButton
        '
        Me.DownlinkSetupLoadButton.Location = New System.Drawing.Point(6, 121)
        Me.DownlinkSetupLoadButton.Name = "DownlinkSetupLoadButton"
        Me.DownlinkSetupLoadButton.Size = New System.Drawing.Size(128, 23)
        Me.DownlinkSetupLoadButton.TabIndex = 6
        Me.DownlinkSetupLoadButton.Text = "Load Setup"
        ToolTip1.SetToolTip(DownlinkSetupLoadButton, "Loads setup for downlink and enters calibration values")
        Me.DownlinkSetupLoadButton.UseCompatibleTextRendering = True
        '
        'DelayNumericUpDown1
        '
        Me.DelayNumericUpDown1.DecimalPlaces = 1
        Me.DelayNumericUpDown1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.DelayNumericUpDown1.Location = New System.Drawing.Point(142, 92)
        Me.DelayNumericUpDown1.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.DelayNumericUpDown1.Name = "DelayNumericUpDown1"
        Me.DelayNumericUpDown1.Size = New System.Drawing.Size(64, 21)
        Me.DelayNumericUpDown1.TabIndex = 38
        Me.DelayNumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ToolTip1.SetToolTip(DelayNumericUpDown1, "FS peak voltage of signal in terms of dBFS at the mobile input")
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(6, 90)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(136, 23)
        Me.Label72.TabIndex = 39
        Me.Label72.Text = "Measurement Delay"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolTip1.SetToolTip(Label72, "FS output voltage of mobile phone")
        Me.Label72.UseCompatibleTextRendering = True
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(212, 90)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(68, 23)
        Me.Label73.TabIndex = 40
        Me.Label73.Text = "seconds"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolTip1.SetToolTip(Label73, "FS output voltage of mobile phone")
        Me.Label73.UseCompatibleTextRendering = True
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(214, 90)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(68, 23)
        Me.Label74.TabIndex = 43
        Me.Label74.Text = "seconds"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolTip1.SetToolTip(Label74, "FS output voltage of mobile phone")
        Me.Label74.UseCompatibleTextRendering = True
        '
        'DelayNumericUpDown2
        '
        Me.DelayNumericUpDown2.DecimalPlaces = 1
        Me.DelayNumericUpDown2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.DelayNumericUpDown2.Location = New System.Drawing.Point(142, 92)
        Me.DelayNumericUpDown2.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.DelayNumericUpDown2.Name = "DelayNumericUpDown2"
        Me.DelayNumericUpDown2.Size = New System.Drawing.Size(64, 21)
        Me.DelayNumericUpDown2.TabIndex = 41
        Me.DelayNumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ToolTip1.SetToolTip(DelayNumericUpDown2, "FS peak voltage of signal in terms of dBFS at the mobile input")
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(6, 90)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(136, 23)
        Me.Label75.TabIndex = 42
        Me.Label75.Text = "Measurement Delay"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolTip1.SetToolTip(Label75, "FS output voltage of mobile phone")
        Me.Label75.UseCompatibleTextRendering = True
        '
        'NormalizationGroupBox
        '
        Me.NormalizationGroupBox.Controls.Add(Me.AutoGainRadioButton)
        Me.NormalizationGroupBox.Controls.Add(Me.NormalizeEachRadioButton)
        Me.NormalizationGroupBox.Controls.Add(Me.NormalizeOnceRadioButton)
        Me.NormalizationGroupBox.Location = New System.Drawing.Point(8, 72)
        Me.NormalizationGroupBox.Name = "NormalizationGroupBox"
        Me.NormalizationGroupBox.Size = New System.Drawing.Size(400, 56)
        Me.NormalizationGroupBox.TabIndex = 5
        Me.NormalizationGroupBox.TabStop = False
        Me.NormalizationGroupBox.Text = "Normalization (POLQA only, PESQ is always normalized)"
        ToolTip1.SetToolTip(NormalizationGroupBox, "Method for amplitude normalization of degraded signal")
        '
        'AutoGainRadioButton
        '
        Me.AutoGainRadioButton.Checked = True
        Me.AutoGainRadioButton.Location = New System.Drawing.Point(288, 24)
        Me.AutoGainRadioButton.Name = "AutoGainRadioButton"
        Me.AutoGainRadioButton.Size = New System.Drawing.Size(104, 24)
        Me.AutoGainRadioButton.TabIndex = 3
        Me.AutoGainRadioButton.TabStop = True
        Me.AutoGainRadioButton.Text = "use Auto Gain"
        Me.AutoGainRadioButton.UseCompatibleTextRendering = True
        '
        'NormalizeEachRadioButton
        '
        Me.NormalizeEachRadioButton.Location = New System.Drawing.Point(152, 24)
        Me.NormalizeEachRadioButton.Name = "NormalizeEachRadioButton"
        Me.NormalizeEachRadioButton.Size = New System.Drawing.Size(120, 24)
        Me.NormalizeEachRadioButton.TabIndex = 2
        Me.NormalizeEachRadioButton.Text = "for each test run"
        Me.NormalizeEachRadioButton.UseCompatibleTextRendering = True
        '
        'NormalizeOnceRadioButton
        '
        Me.NormalizeOnceRadioButton.Location = New System.Drawing.Point(8, 24)
        Me.NormalizeOnceRadioButton.Name = "NormalizeOnceRadioButton"
        Me.NormalizeOnceRadioButton.Size = New System.Drawing.Size(136, 24)
        Me.NormalizeOnceRadioButton.TabIndex = 1
        Me.NormalizeOnceRadioButton.Text = "once per test signal"
        Me.NormalizeOnceRadioButton.UseCompatibleTextRendering = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ToResultsCheckBox)
        Me.Panel2.Controls.Add(Me.ToControlCheckBox)
        Me.Panel2.Controls.Add(Me.ClearButton)
        Me.Panel2.Controls.Add(Me.StartCheckBox)
        Me.Panel2.Controls.Add(Me.MinimizeCheckBox)
        Me.Panel2.Controls.Add(Me.CloseButton)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 501)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(792, 72)
        Me.Panel2.TabIndex = 6
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(552, 16)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(104, 23)
        Me.ClearButton.TabIndex = 4
        Me.ClearButton.Text = "Clear All Values"
        Me.ClearButton.UseCompatibleTextRendering = True
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(664, 16)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(104, 23)
        Me.CloseButton.TabIndex = 5
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseCompatibleTextRendering = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TabControl1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(792, 501)
        Me.Panel3.TabIndex = 7
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(792, 501)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.GroupBox17)
        Me.TabPage10.Controls.Add(Me.GroupBox18)
        Me.TabPage10.Controls.Add(Me.GroupBox5)
        Me.TabPage10.Controls.Add(Me.GroupBox4)
        Me.TabPage10.Controls.Add(Me.GroupBox30)
        Me.TabPage10.Controls.Add(Me.GroupBox28)
        Me.TabPage10.Controls.Add(Me.GroupBox27)
        Me.TabPage10.Controls.Add(Me.GroupBox26)
        Me.TabPage10.Controls.Add(Me.GroupBox23)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(784, 475)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "Acoustic Calibration"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label60)
        Me.GroupBox17.Controls.Add(Me.Mouth2CalValueTextBox)
        Me.GroupBox17.Controls.Add(Me.OpenMouth2FileButton)
        Me.GroupBox17.Controls.Add(Me.Mouth2CalibrationButton)
        Me.GroupBox17.Controls.Add(Me.Label67)
        Me.GroupBox17.Controls.Add(Me.Mouth2CalFileTextBox)
        Me.GroupBox17.Location = New System.Drawing.Point(589, 135)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(187, 187)
        Me.GroupBox17.TabIndex = 7
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Mouth Calibration"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Enabled = False
        Me.Label60.Location = New System.Drawing.Point(60, 22)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(65, 13)
        Me.Label60.TabIndex = 26
        Me.Label60.Text = "Channel 2"
        '
        'Mouth2CalValueTextBox
        '
        Me.Mouth2CalValueTextBox.Location = New System.Drawing.Point(6, 80)
        Me.Mouth2CalValueTextBox.Name = "Mouth2CalValueTextBox"
        Me.Mouth2CalValueTextBox.Size = New System.Drawing.Size(174, 21)
        Me.Mouth2CalValueTextBox.TabIndex = 1
        '
        'OpenMouth2FileButton
        '
        Me.OpenMouth2FileButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenMouth2FileButton.Location = New System.Drawing.Point(6, 121)
        Me.OpenMouth2FileButton.Name = "OpenMouth2FileButton"
        Me.OpenMouth2FileButton.Size = New System.Drawing.Size(174, 23)
        Me.OpenMouth2FileButton.TabIndex = 2
        Me.OpenMouth2FileButton.Text = "Browse"
        '
        'Mouth2CalibrationButton
        '
        Me.Mouth2CalibrationButton.Enabled = False
        Me.Mouth2CalibrationButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mouth2CalibrationButton.Location = New System.Drawing.Point(6, 49)
        Me.Mouth2CalibrationButton.Name = "Mouth2CalibrationButton"
        Me.Mouth2CalibrationButton.Size = New System.Drawing.Size(174, 23)
        Me.Mouth2CalibrationButton.TabIndex = 0
        Me.Mouth2CalibrationButton.Text = "Mouth Calibration"
        '
        'Label67
        '
        Me.Label67.Enabled = False
        Me.Label67.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(6, 100)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(174, 23)
        Me.Label67.TabIndex = 7
    End Sub

End Class
