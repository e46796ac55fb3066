Imports System.IO
Imports UPx_FLEXDLL

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '''<summary>
    ''' Item #3.2.1 (2.2)
    ''' Initialize the Component for the Graphical User Interface (GUI)
    ''' Form1: Network Test GUI - DRAROTIA-NET
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'Label67
        '
        Me.Label67.Text = "Calibration File"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Mouth2CalFileTextBox
        '
        Me.Mouth2CalFileTextBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mouth2CalFileTextBox.Location = New System.Drawing.Point(6, 153)
        Me.Mouth2CalFileTextBox.Name = "Mouth2CalFileTextBox"
        Me.Mouth2CalFileTextBox.Size = New System.Drawing.Size(174, 21)
        Me.Mouth2CalFileTextBox.TabIndex = 3
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label17)
        Me.GroupBox18.Controls.Add(Me.Mouth1CalValueTextBox)
        Me.GroupBox18.Controls.Add(Me.OpenMouth1FileButton)
        Me.GroupBox18.Controls.Add(Me.Mouth1CalibrationButton)
        Me.GroupBox18.Controls.Add(Me.Label16)
        Me.GroupBox18.Controls.Add(Me.Mouth1CalFileTextBox)
        Me.GroupBox18.Location = New System.Drawing.Point(397, 135)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(187, 187)
        Me.GroupBox18.TabIndex = 6
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Mouth Calibration"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Enabled = False
        Me.Label17.Location = New System.Drawing.Point(60, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 13)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "Channel 1"
        '
        'Mouth1CalValueTextBox
        '
        Me.Mouth1CalValueTextBox.Location = New System.Drawing.Point(6, 80)
        Me.Mouth1CalValueTextBox.Name = "Mouth1CalValueTextBox"
        Me.Mouth1CalValueTextBox.Size = New System.Drawing.Size(174, 21)
        Me.Mouth1CalValueTextBox.TabIndex = 1
        '
        'OpenMouth1FileButton
        '
        Me.OpenMouth1FileButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenMouth1FileButton.Location = New System.Drawing.Point(6, 121)
        Me.OpenMouth1FileButton.Name = "OpenMouth1FileButton"
        Me.OpenMouth1FileButton.Size = New System.Drawing.Size(174, 23)
        Me.OpenMouth1FileButton.TabIndex = 2
        Me.OpenMouth1FileButton.Text = "Browse"
        '
        'Mouth1CalibrationButton
        '
        Me.Mouth1CalibrationButton.Enabled = False
        Me.Mouth1CalibrationButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mouth1CalibrationButton.Location = New System.Drawing.Point(6, 49)
        Me.Mouth1CalibrationButton.Name = "Mouth1CalibrationButton"
        Me.Mouth1CalibrationButton.Size = New System.Drawing.Size(174, 23)
        Me.Mouth1CalibrationButton.TabIndex = 0
        Me.Mouth1CalibrationButton.Text = "Mouth Calibration"
        '
        'Label16
        '
        Me.Label16.Enabled = False
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(6, 100)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(174, 23)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Calibration File"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Mouth1CalFileTextBox
        '
        Me.Mouth1CalFileTextBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mouth1CalFileTextBox.Location = New System.Drawing.Point(6, 153)
        Me.Mouth1CalFileTextBox.Name = "Mouth1CalFileTextBox"
        Me.Mouth1CalFileTextBox.Size = New System.Drawing.Size(174, 21)
        Me.Mouth1CalFileTextBox.TabIndex = 3
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Ear2CalValueTextBox)
        Me.GroupBox5.Controls.Add(Me.Ear2CalibrationButton)
        Me.GroupBox5.Controls.Add(Me.OpenEar2FileButton)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.Ear2CalFileTextBox)
        Me.GroupBox5.Location = New System.Drawing.Point(201, 285)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(187, 187)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Artificial Ear Calibration"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Enabled = False
        Me.Label13.Location = New System.Drawing.Point(60, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Channel 2"
        '
        'Ear2CalValueTextBox
        '
        Me.Ear2CalValueTextBox.Location = New System.Drawing.Point(7, 80)
        Me.Ear2CalValueTextBox.Name = "Ear2CalValueTextBox"
        Me.Ear2CalValueTextBox.Size = New System.Drawing.Size(173, 21)
        Me.Ear2CalValueTextBox.TabIndex = 1
        '
        'Ear2CalibrationButton
        '
        Me.Ear2CalibrationButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ear2CalibrationButton.Location = New System.Drawing.Point(6, 49)
        Me.Ear2CalibrationButton.Name = "Ear2CalibrationButton"
        Me.Ear2CalibrationButton.Size = New System.Drawing.Size(174, 23)
        Me.Ear2CalibrationButton.TabIndex = 0
        Me.Ear2CalibrationButton.Text = "Ear Calibration"
        '
        'OpenEar2FileButton
        '
        Me.OpenEar2FileButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenEar2FileButton.Location = New System.Drawing.Point(6, 121)
        Me.OpenEar2FileButton.Name = "OpenEar2FileButton"
        Me.OpenEar2FileButton.Size = New System.Drawing.Size(174, 23)
        Me.OpenEar2FileButton.TabIndex = 2
        Me.OpenEar2FileButton.Text = "Browse"
        '
        'Label3
        '
        Me.Label3.Enabled = False
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 23)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Calibration File"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ear2CalFileTextBox
        '
        Me.Ear2CalFileTextBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ear2CalFileTextBox.Location = New System.Drawing.Point(6, 153)
        Me.Ear2CalFileTextBox.Name = "Ear2CalFileTextBox"
        Me.Ear2CalFileTextBox.Size = New System.Drawing.Size(174, 21)
        Me.Ear2CalFileTextBox.TabIndex = 3
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Mic2CalValueTextBox)
        Me.GroupBox4.Controls.Add(Me.Mic2CalibrationButton)
        Me.GroupBox4.Controls.Add(Me.OpenMic2FileButton)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Mic2CalFileTextBox)
        Me.GroupBox4.Location = New System.Drawing.Point(201, 91)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(187, 187)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Reference Mic. Calibration"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Enabled = False
        Me.Label12.Location = New System.Drawing.Point(60, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Channel 2"
        '
        'Mic2CalValueTextBox
        '
        Me.Mic2CalValueTextBox.Location = New System.Drawing.Point(10, 80)
        Me.Mic2CalValueTextBox.Name = "Mic2CalValueTextBox"
        Me.Mic2CalValueTextBox.Size = New System.Drawing.Size(173, 21)
        Me.Mic2CalValueTextBox.TabIndex = 1
        '
        'Mic2CalibrationButton
        '
        Me.Mic2CalibrationButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mic2CalibrationButton.Location = New System.Drawing.Point(9, 49)
        Me.Mic2CalibrationButton.Name = "Mic2CalibrationButton"
        Me.Mic2CalibrationButton.Size = New System.Drawing.Size(174, 23)
        Me.Mic2CalibrationButton.TabIndex = 0
        Me.Mic2CalibrationButton.Text = "Mic Calibration"
        '
        'OpenMic2FileButton
        '
        Me.OpenMic2FileButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenMic2FileButton.Location = New System.Drawing.Point(9, 121)
        Me.OpenMic2FileButton.Name = "OpenMic2FileButton"
        Me.OpenMic2FileButton.Size = New System.Drawing.Size(174, 23)
        Me.OpenMic2FileButton.TabIndex = 2
        Me.OpenMic2FileButton.Text = "Browse"
        '
        'Label2
        '
        Me.Label2.Enabled = False
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 23)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Calibration File"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Mic2CalFileTextBox
        '
        Me.Mic2CalFileTextBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mic2CalFileTextBox.Location = New System.Drawing.Point(10, 153)
        Me.Mic2CalFileTextBox.Name = "Mic2CalFileTextBox"
        Me.Mic2CalFileTextBox.Size = New System.Drawing.Size(174, 21)
        Me.Mic2CalFileTextBox.TabIndex = 3
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.GroupBox31)
        Me.GroupBox30.Controls.Add(Me.GroupBox32)
        Me.GroupBox30.Location = New System.Drawing.Point(397, 328)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(379, 144)
        Me.GroupBox30.TabIndex = 8
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "Test Signal Equalization"
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.DownlinkReferenceDelayButton)
        Me.GroupBox31.Controls.Add(Me.DownlinkReferenceAllButton)
        Me.GroupBox31.Controls.Add(Me.DownlinkReferenceSelectButton)
        Me.GroupBox31.Controls.Add(Me.DownlinkReferenceListButton)
        Me.GroupBox31.Location = New System.Drawing.Point(6, 80)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(366, 52)
        Me.GroupBox31.TabIndex = 1
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "Channel 2"
        '
        'DownlinkReferenceDelayButton
        '
        Me.DownlinkReferenceDelayButton.Enabled = False
        Me.DownlinkReferenceDelayButton.Location = New System.Drawing.Point(185, 20)
        Me.DownlinkReferenceDelayButton.Name = "DownlinkReferenceDelayButton"
        Me.DownlinkReferenceDelayButton.Size = New System.Drawing.Size(85, 23)
        Me.DownlinkReferenceDelayButton.TabIndex = 2
        Me.DownlinkReferenceDelayButton.Text = "Delay"
        Me.DownlinkReferenceDelayButton.UseVisualStyleBackColor = True
        '
        'DownlinkReferenceAllButton
        '
        Me.DownlinkReferenceAllButton.Enabled = False
        Me.DownlinkReferenceAllButton.Location = New System.Drawing.Point(277, 20)
        Me.DownlinkReferenceAllButton.Name = "DownlinkReferenceAllButton"
        Me.DownlinkReferenceAllButton.Size = New System.Drawing.Size(85, 23)
        Me.DownlinkReferenceAllButton.TabIndex = 3
        Me.DownlinkReferenceAllButton.Text = "All Available Files"
        Me.DownlinkReferenceAllButton.UseVisualStyleBackColor = True
        '
        'DownlinkReferenceSelectButton
        '
        Me.DownlinkReferenceSelectButton.Enabled = False
        Me.DownlinkReferenceSelectButton.Location = New System.Drawing.Point(94, 20)
        Me.DownlinkReferenceSelectButton.Name = "DownlinkReferenceSelectButton"
        Me.DownlinkReferenceSelectButton.Size = New System.Drawing.Size(85, 23)
        Me.DownlinkReferenceSelectButton.TabIndex = 1
        Me.DownlinkReferenceSelectButton.Text = "Select ..."
        Me.DownlinkReferenceSelectButton.UseVisualStyleBackColor = True
        '
        'DownlinkReferenceListButton
        '
        Me.DownlinkReferenceListButton.Enabled = False
        Me.DownlinkReferenceListButton.Location = New System.Drawing.Point(3, 20)
        Me.DownlinkReferenceListButton.Name = "DownlinkReferenceListButton"
        Me.DownlinkReferenceListButton.Size = New System.Drawing.Size(85, 23)
        Me.DownlinkReferenceListButton.TabIndex = 0
        Me.DownlinkReferenceListButton.Text = "From List"
        Me.DownlinkReferenceListButton.UseVisualStyleBackColor = True
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.UplinkReferenceDelayButton)
        Me.GroupBox32.Controls.Add(Me.UplinkReferenceAllButton)
        Me.GroupBox32.Controls.Add(Me.UplinkReferenceSelectButton)
        Me.GroupBox32.Controls.Add(Me.UplinkReferenceListButton)
        Me.GroupBox32.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(367, 52)
        Me.GroupBox32.TabIndex = 0
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "Channel 1"
        '
        'UplinkReferenceDelayButton
        '
        Me.UplinkReferenceDelayButton.Enabled = False
        Me.UplinkReferenceDelayButton.Location = New System.Drawing.Point(185, 20)
        Me.UplinkReferenceDelayButton.Name = "UplinkReferenceDelayButton"
        Me.UplinkReferenceDelayButton.Size = New System.Drawing.Size(85, 23)
        Me.UplinkReferenceDelayButton.TabIndex = 2
        Me.UplinkReferenceDelayButton.Text = "Delay"
        Me.UplinkReferenceDelayButton.UseVisualStyleBackColor = True
        '
        'UplinkReferenceAllButton
        '
        Me.UplinkReferenceAllButton.Enabled = False
        Me.UplinkReferenceAllButton.Location = New System.Drawing.Point(276, 19)
        Me.UplinkReferenceAllButton.Name = "UplinkReferenceAllButton"
        Me.UplinkReferenceAllButton.Size = New System.Drawing.Size(85, 23)
        Me.UplinkReferenceAllButton.TabIndex = 3
        Me.UplinkReferenceAllButton.Text = "All Available Files"
        Me.UplinkReferenceAllButton.UseVisualStyleBackColor = True
        '
        'UplinkReferenceSelectButton
        '
        Me.UplinkReferenceSelectButton.Enabled = False
        Me.UplinkReferenceSelectButton.Location = New System.Drawing.Point(94, 20)
        Me.UplinkReferenceSelectButton.Name = "UplinkReferenceSelectButton"
        Me.UplinkReferenceSelectButton.Size = New System.Drawing.Size(85, 23)
        Me.UplinkReferenceSelectButton.TabIndex = 1
        Me.UplinkReferenceSelectButton.Text = "Select ..."
        Me.UplinkReferenceSelectButton.UseVisualStyleBackColor = True
        '
        'UplinkReferenceListButton
        '
        Me.UplinkReferenceListButton.Enabled = False
        Me.UplinkReferenceListButton.Location = New System.Drawing.Point(3, 20)
        Me.UplinkReferenceListButton.Name = "UplinkReferenceListButton"
        Me.UplinkReferenceListButton.Size = New System.Drawing.Size(85, 23)
        Me.UplinkReferenceListButton.TabIndex = 0
        Me.UplinkReferenceListButton.Text = "From List"
        Me.UplinkReferenceListButton.UseVisualStyleBackColor = True
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.RefMic2RadioButton)
        Me.GroupBox28.Controls.Add(Me.RefMic1RadioButton)
        Me.GroupBox28.Controls.Add(Me.Label71)
        Me.GroupBox28.Controls.Add(Me.Label62)
        Me.GroupBox28.Controls.Add(Me.MouthSelectiveCheckBox)
        Me.GroupBox28.Controls.Add(Me.PointCountUpDown)
        Me.GroupBox28.Controls.Add(Me.Label63)
        Me.GroupBox28.Controls.Add(Me.Label64)
        Me.GroupBox28.Controls.Add(Me.UpperFreqUpDown)
        Me.GroupBox28.Controls.Add(Me.Label65)
        Me.GroupBox28.Controls.Add(Me.Label66)
        Me.GroupBox28.Controls.Add(Me.LowerFreqUpDown)
        Me.GroupBox28.Location = New System.Drawing.Point(397, 3)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(379, 123)
        Me.GroupBox28.TabIndex = 5
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Artificial Mouth Calibration"
        '
        'RefMic2RadioButton
        '
        Me.RefMic2RadioButton.AutoSize = True
        Me.RefMic2RadioButton.Enabled = False
        Me.RefMic2RadioButton.Location = New System.Drawing.Point(295, 78)
        Me.RefMic2RadioButton.Name = "RefMic2RadioButton"
        Me.RefMic2RadioButton.Size = New System.Drawing.Size(52, 17)
        Me.RefMic2RadioButton.TabIndex = 18
        Me.RefMic2RadioButton.TabStop = True
        Me.RefMic2RadioButton.Text = "Ch 2"
        Me.RefMic2RadioButton.UseVisualStyleBackColor = True
        '
        'RefMic1RadioButton
        '
        Me.RefMic1RadioButton.AutoSize = True
        Me.RefMic1RadioButton.Enabled = False
        Me.RefMic1RadioButton.Location = New System.Drawing.Point(210, 78)
        Me.RefMic1RadioButton.Name = "RefMic1RadioButton"
        Me.RefMic1RadioButton.Size = New System.Drawing.Size(52, 17)
        Me.RefMic1RadioButton.TabIndex = 17
        Me.RefMic1RadioButton.TabStop = True
        Me.RefMic1RadioButton.Text = "Ch 1"
        Me.RefMic1RadioButton.UseVisualStyleBackColor = True
        '
        'Label71
        '
        Me.Label71.Enabled = False
        Me.Label71.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(6, 80)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(270, 23)
        Me.Label71.TabIndex = 16
        Me.Label71.Text = "Reference mic. connected to"
        '
        'Label62
        '
        Me.Label62.Enabled = False
        Me.Label62.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(207, 17)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(80, 23)
        Me.Label62.TabIndex = 2
        Me.Label62.Text = "Point Count"
        '
        'MouthSelectiveCheckBox
        '
        Me.MouthSelectiveCheckBox.Checked = True
        Me.MouthSelectiveCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MouthSelectiveCheckBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MouthSelectiveCheckBox.Location = New System.Drawing.Point(210, 44)
        Me.MouthSelectiveCheckBox.Name = "MouthSelectiveCheckBox"
        Me.MouthSelectiveCheckBox.Size = New System.Drawing.Size(80, 24)
        Me.MouthSelectiveCheckBox.TabIndex = 7
        Me.MouthSelectiveCheckBox.Text = "Selective"
        '
        'PointCountUpDown
        '
        Me.PointCountUpDown.Location = New System.Drawing.Point(295, 15)
        Me.PointCountUpDown.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.PointCountUpDown.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.PointCountUpDown.Name = "PointCountUpDown"
        Me.PointCountUpDown.Size = New System.Drawing.Size(55, 21)
        Me.PointCountUpDown.TabIndex = 6
        Me.PointCountUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PointCountUpDown.Value = New Decimal(New Integer() {121, 0, 0, 0})
        '
        'Label63
        '
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(178, 47)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(24, 23)
        Me.Label63.TabIndex = 15
        Me.Label63.Text = "Hz"
        '
        'Label64
        '
        Me.Label64.Enabled = False
        Me.Label64.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(6, 49)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(80, 23)
        Me.Label64.TabIndex = 14
        Me.Label64.Text = "Upper Limit"
        '
        'UpperFreqUpDown
        '
        Me.UpperFreqUpDown.DecimalPlaces = 2
        Me.UpperFreqUpDown.Location = New System.Drawing.Point(94, 47)
        Me.UpperFreqUpDown.Maximum = New Decimal(New Integer() {80000, 0, 0, 0})
        Me.UpperFreqUpDown.Name = "UpperFreqUpDown"
        Me.UpperFreqUpDown.Size = New System.Drawing.Size(78, 21)
        Me.UpperFreqUpDown.TabIndex = 5
        Me.UpperFreqUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UpperFreqUpDown.Value = New Decimal(New Integer() {8000, 0, 0, 0})
        '
        'Label65
        '
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(178, 15)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(24, 23)
        Me.Label65.TabIndex = 12
        Me.Label65.Text = "Hz"
        '
        'Label66
        '
        Me.Label66.Enabled = False
        Me.Label66.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(6, 17)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(80, 23)
        Me.Label66.TabIndex = 9
        Me.Label66.Text = "Lower Limit"
        '
        'LowerFreqUpDown
        '
        Me.LowerFreqUpDown.DecimalPlaces = 2
        Me.LowerFreqUpDown.Location = New System.Drawing.Point(94, 17)
        Me.LowerFreqUpDown.Maximum = New Decimal(New Integer() {80000, 0, 0, 0})
        Me.LowerFreqUpDown.Name = "LowerFreqUpDown"
        Me.LowerFreqUpDown.Size = New System.Drawing.Size(78, 21)
        Me.LowerFreqUpDown.TabIndex = 4
        Me.LowerFreqUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LowerFreqUpDown.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.Label11)
        Me.GroupBox27.Controls.Add(Me.Ear1CalValueTextBox)
        Me.GroupBox27.Controls.Add(Me.Ear1CalibrationButton)
        Me.GroupBox27.Controls.Add(Me.OpenEar1FileButton)
        Me.GroupBox27.Controls.Add(Me.Label61)
        Me.GroupBox27.Controls.Add(Me.Ear1CalFileTextBox)
        Me.GroupBox27.Location = New System.Drawing.Point(8, 285)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(187, 187)
        Me.GroupBox27.TabIndex = 3
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Artificial Ear Calibration"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Enabled = False
        Me.Label11.Location = New System.Drawing.Point(60, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 13)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Channel 1"
        '
        'Ear1CalValueTextBox
        '
        Me.Ear1CalValueTextBox.Location = New System.Drawing.Point(7, 80)
        Me.Ear1CalValueTextBox.Name = "Ear1CalValueTextBox"
        Me.Ear1CalValueTextBox.Size = New System.Drawing.Size(173, 21)
        Me.Ear1CalValueTextBox.TabIndex = 1
        '
        'Ear1CalibrationButton
        '
        Me.Ear1CalibrationButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ear1CalibrationButton.Location = New System.Drawing.Point(6, 49)
        Me.Ear1CalibrationButton.Name = "Ear1CalibrationButton"
        Me.Ear1CalibrationButton.Size = New System.Drawing.Size(174, 23)
        Me.Ear1CalibrationButton.TabIndex = 0
        Me.Ear1CalibrationButton.Text = "Ear Calibration"
        '
        'OpenEar1FileButton
        '
        Me.OpenEar1FileButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenEar1FileButton.Location = New System.Drawing.Point(6, 121)
        Me.OpenEar1FileButton.Name = "OpenEar1FileButton"
        Me.OpenEar1FileButton.Size = New System.Drawing.Size(174, 23)
        Me.OpenEar1FileButton.TabIndex = 2
        Me.OpenEar1FileButton.Text = "Browse"
        '
        'Label61
        '
        Me.Label61.Enabled = False
        Me.Label61.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(3, 100)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(95, 23)
        Me.Label61.TabIndex = 23
        Me.Label61.Text = "Calibration File"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ear1CalFileTextBox
        '
        Me.Ear1CalFileTextBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ear1CalFileTextBox.Location = New System.Drawing.Point(6, 153)
        Me.Ear1CalFileTextBox.Name = "Ear1CalFileTextBox"
        Me.Ear1CalFileTextBox.Size = New System.Drawing.Size(174, 21)
        Me.Ear1CalFileTextBox.TabIndex = 3
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.Label10)
        Me.GroupBox26.Controls.Add(Me.Mic1CalValueTextBox)
        Me.GroupBox26.Controls.Add(Me.Mic1CalibrationButton)
        Me.GroupBox26.Controls.Add(Me.OpenMic1FileButton)
        Me.GroupBox26.Controls.Add(Me.Label59)
        Me.GroupBox26.Controls.Add(Me.Mic1CalFileTextBox)
        Me.GroupBox26.Location = New System.Drawing.Point(8, 91)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(187, 187)
        Me.GroupBox26.TabIndex = 1
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Reference Mic. Calibration"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Enabled = False
        Me.Label10.Location = New System.Drawing.Point(60, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Channel 1"
        '
        'Mic1CalValueTextBox
        '
        Me.Mic1CalValueTextBox.Location = New System.Drawing.Point(10, 80)
        Me.Mic1CalValueTextBox.Name = "Mic1CalValueTextBox"
        Me.Mic1CalValueTextBox.Size = New System.Drawing.Size(173, 21)
        Me.Mic1CalValueTextBox.TabIndex = 1
        '
        'Mic1CalibrationButton
        '
        Me.Mic1CalibrationButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mic1CalibrationButton.Location = New System.Drawing.Point(9, 49)
        Me.Mic1CalibrationButton.Name = "Mic1CalibrationButton"
        Me.Mic1CalibrationButton.Size = New System.Drawing.Size(174, 23)
        Me.Mic1CalibrationButton.TabIndex = 0
        Me.Mic1CalibrationButton.Text = "Mic Calibration"
        '
        'OpenMic1FileButton
        '
        Me.OpenMic1FileButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenMic1FileButton.Location = New System.Drawing.Point(9, 121)
        Me.OpenMic1FileButton.Name = "OpenMic1FileButton"
        Me.OpenMic1FileButton.Size = New System.Drawing.Size(174, 23)
        Me.OpenMic1FileButton.TabIndex = 2
        Me.OpenMic1FileButton.Text = "Browse"
        '
        'Label59
        '
        Me.Label59.Enabled = False
        Me.Label59.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(6, 100)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(95, 23)
        Me.Label59.TabIndex = 23
        Me.Label59.Text = "Calibration File"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Mic1CalFileTextBox
        '
        Me.Mic1CalFileTextBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mic1CalFileTextBox.Location = New System.Drawing.Point(10, 153)
        Me.Mic1CalFileTextBox.Name = "Mic1CalFileTextBox"
        Me.Mic1CalFileTextBox.Size = New System.Drawing.Size(174, 21)
        Me.Mic1CalFileTextBox.TabIndex = 3
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.GroupBox24)
        Me.GroupBox23.Controls.Add(Me.GroupBox25)
        Me.GroupBox23.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(380, 82)
        Me.GroupBox23.TabIndex = 0
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Microphone / ear calibration"
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.SelectiveCheckBox)
        Me.GroupBox24.Controls.Add(Me.Frequency250HzRadioButton)
        Me.GroupBox24.Controls.Add(Me.Frequency1kHzRadioButton)
        Me.GroupBox24.Location = New System.Drawing.Point(136, 15)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(236, 44)
        Me.GroupBox24.TabIndex = 1
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Frequency"
        '
        'SelectiveCheckBox
        '
        Me.SelectiveCheckBox.Checked = True
        Me.SelectiveCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SelectiveCheckBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectiveCheckBox.Location = New System.Drawing.Point(150, 16)
        Me.SelectiveCheckBox.Name = "SelectiveCheckBox"
        Me.SelectiveCheckBox.Size = New System.Drawing.Size(80, 24)
        Me.SelectiveCheckBox.TabIndex = 2
        Me.SelectiveCheckBox.Text = "Selective"
        '
        'Frequency250HzRadioButton
        '
        Me.Frequency250HzRadioButton.AutoSize = True
        Me.Frequency250HzRadioButton.Location = New System.Drawing.Point(65, 19)
        Me.Frequency250HzRadioButton.Name = "Frequency250HzRadioButton"
        Me.Frequency250HzRadioButton.Size = New System.Drawing.Size(64, 17)
        Me.Frequency250HzRadioButton.TabIndex = 1
        Me.Frequency250HzRadioButton.Text = "250 Hz"
        Me.Frequency250HzRadioButton.UseVisualStyleBackColor = True
        '
        'Frequency1kHzRadioButton
        '
        Me.Frequency1kHzRadioButton.AutoSize = True
        Me.Frequency1kHzRadioButton.Checked = True
        Me.Frequency1kHzRadioButton.Location = New System.Drawing.Point(6, 19)
        Me.Frequency1kHzRadioButton.Name = "Frequency1kHzRadioButton"
        Me.Frequency1kHzRadioButton.Size = New System.Drawing.Size(57, 17)
        Me.Frequency1kHzRadioButton.TabIndex = 0
        Me.Frequency1kHzRadioButton.TabStop = True
        Me.Frequency1kHzRadioButton.Text = "1 kHz"
        Me.Frequency1kHzRadioButton.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Level10PaRadioButton)
        Me.GroupBox25.Controls.Add(Me.Level1PaRadioButton)
        Me.GroupBox25.Location = New System.Drawing.Point(7, 15)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(123, 45)
        Me.GroupBox25.TabIndex = 0
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Level"
        '
        'Level10PaRadioButton
        '
        Me.Level10PaRadioButton.AutoSize = True
        Me.Level10PaRadioButton.Location = New System.Drawing.Point(59, 19)
        Me.Level10PaRadioButton.Name = "Level10PaRadioButton"
        Me.Level10PaRadioButton.Size = New System.Drawing.Size(57, 17)
        Me.Level10PaRadioButton.TabIndex = 1
        Me.Level10PaRadioButton.Text = "10 Pa"
        Me.Level10PaRadioButton.UseVisualStyleBackColor = True
        '
        'Level1PaRadioButton
        '
        Me.Level1PaRadioButton.AutoSize = True
        Me.Level1PaRadioButton.Checked = True
        Me.Level1PaRadioButton.Location = New System.Drawing.Point(6, 19)
        Me.Level1PaRadioButton.Name = "Level1PaRadioButton"
        Me.Level1PaRadioButton.Size = New System.Drawing.Size(50, 17)
        Me.Level1PaRadioButton.TabIndex = 0
        Me.Level1PaRadioButton.TabStop = True
        Me.Level1PaRadioButton.Text = "1 Pa"
        Me.Level1PaRadioButton.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox38)
        Me.TabPage1.Controls.Add(Me.GroupBox29)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.ShowUplinkInstructionsButton)
        Me.TabPage1.Controls.Add(Me.ShowUplinkSchematicButton)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(784, 475)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "1 --> 2"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.Label73)
        Me.GroupBox38.Controls.Add(Me.DelayNumericUpDown1)
        Me.GroupBox38.Controls.Add(Me.Label72)
        Me.GroupBox38.Controls.Add(Me.GroupBox15)
        Me.GroupBox38.Controls.Add(Me.WavFileClearButton1)
        Me.GroupBox38.Controls.Add(Me.Label14)
        Me.GroupBox38.Controls.Add(Me.WavFileBrowseButton1)
        Me.GroupBox38.Controls.Add(Me.WavFileTextBox1)
        Me.GroupBox38.Controls.Add(Me.Label8)
        Me.GroupBox38.Controls.Add(Me.dBFSUpDown1)
        Me.GroupBox38.Controls.Add(Me.Label9)
        Me.GroupBox38.Controls.Add(Me.UplinkSetupBrowseButton)
        Me.GroupBox38.Controls.Add(Me.UplinkSetupTextBox)
        Me.GroupBox38.Controls.Add(Me.UplinkSetupLoadButton)
        Me.GroupBox38.Location = New System.Drawing.Point(16, 310)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(760, 150)
        Me.GroupBox38.TabIndex = 4
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "Setup"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.PlayContRadioButton1)
        Me.GroupBox15.Controls.Add(Me.PlaySingleRadioButton1)
        Me.GroupBox15.Location = New System.Drawing.Point(446, 44)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(152, 43)
        Me.GroupBox15.TabIndex = 5
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Play"
        '
        'UplinkSetupTextBox
        '
        Me.UplinkSetupTextBox.Location = New System.Drawing.Point(142, 123)
        Me.UplinkSetupTextBox.Name = "UplinkSetupTextBox"
        Me.UplinkSetupTextBox.ReadOnly = True
        Me.UplinkSetupTextBox.Size = New System.Drawing.Size(296, 21)
        Me.UplinkSetupTextBox.TabIndex = 7
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.Button4)
        Me.GroupBox29.Controls.Add(Me.Ear2CalFileTextBox2)
        Me.GroupBox29.Controls.Add(Me.Ear2CalValueTextBox2)
        Me.GroupBox29.Controls.Add(Me.Button5)
        Me.GroupBox29.Controls.Add(Me.UplinkIOSpeechCalButton)
        Me.GroupBox29.Controls.Add(Me.Analyzer2ElectricRadioButton)
        Me.GroupBox29.Controls.Add(Me.Analyzer2AcousticRadioButton)
        Me.GroupBox29.Controls.Add(Me.DecoderCalFileTextBox1)
        Me.GroupBox29.Controls.Add(Me.DecoderCalEnterButton1)
        Me.GroupBox29.Controls.Add(Me.DecoderCalBrowseButton1)
        Me.GroupBox29.Controls.Add(Me.DecoderCalValueTextBox1)
        Me.GroupBox29.Controls.Add(Me.MobileOutputCalButton1)
        Me.GroupBox29.Location = New System.Drawing.Point(16, 190)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(760, 103)
        Me.GroupBox29.TabIndex = 3
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "Analyzer 2"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(434, 17)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 23)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "Enter Value"
        Me.Button4.UseCompatibleTextRendering = True
        Me.Button4.Visible = False
        '
        'Ear2CalFileTextBox2
        '
        Me.Ear2CalFileTextBox2.Location = New System.Drawing.Point(130, 19)
        Me.Ear2CalFileTextBox2.Name = "Ear2CalFileTextBox2"
        Me.Ear2CalFileTextBox2.ReadOnly = True
        Me.Ear2CalFileTextBox2.Size = New System.Drawing.Size(296, 21)
        Me.Ear2CalFileTextBox2.TabIndex = 1
        '
        'Analyzer2ElectricRadioButton
        '
        Me.Analyzer2ElectricRadioButton.AutoSize = True
        Me.Analyzer2ElectricRadioButton.Location = New System.Drawing.Point(6, 47)
        Me.Analyzer2ElectricRadioButton.Name = "Analyzer2ElectricRadioButton"
        Me.Analyzer2ElectricRadioButton.Size = New System.Drawing.Size(63, 19)
        Me.Analyzer2ElectricRadioButton.TabIndex = 5
        Me.Analyzer2ElectricRadioButton.TabStop = True
        Me.Analyzer2ElectricRadioButton.Text = "Electric"
        Me.Analyzer2ElectricRadioButton.UseCompatibleTextRendering = True
        Me.Analyzer2ElectricRadioButton.UseVisualStyleBackColor = True
        '
        'Analyzer2AcousticRadioButton
        '
        Me.Analyzer2AcousticRadioButton.AutoSize = True
        Me.Analyzer2AcousticRadioButton.Checked = True
        Me.Analyzer2AcousticRadioButton.Location = New System.Drawing.Point(6, 20)
        Me.Analyzer2AcousticRadioButton.Name = "Analyzer2AcousticRadioButton"
        Me.Analyzer2AcousticRadioButton.Size = New System.Drawing.Size(69, 19)
        Me.Analyzer2AcousticRadioButton.TabIndex = 0
        Me.Analyzer2AcousticRadioButton.TabStop = True
        Me.Analyzer2AcousticRadioButton.Text = "Acoustic"
        Me.Analyzer2AcousticRadioButton.UseCompatibleTextRendering = True
        Me.Analyzer2AcousticRadioButton.UseVisualStyleBackColor = True
        '
        'DecoderCalFileTextBox1
        '
        Me.DecoderCalFileTextBox1.Location = New System.Drawing.Point(130, 46)
        Me.DecoderCalFileTextBox1.Name = "DecoderCalFileTextBox1"
        Me.DecoderCalFileTextBox1.ReadOnly = True
        Me.DecoderCalFileTextBox1.Size = New System.Drawing.Size(296, 21)
        Me.DecoderCalFileTextBox1.TabIndex = 6
        '
        'DecoderCalEnterButton1
        '
        Me.DecoderCalEnterButton1.Location = New System.Drawing.Point(434, 44)
        Me.DecoderCalEnterButton1.Name = "DecoderCalEnterButton1"
        Me.DecoderCalEnterButton1.Size = New System.Drawing.Size(96, 23)
        Me.DecoderCalEnterButton1.TabIndex = 7
        Me.DecoderCalEnterButton1.Text = "Enter Value"
        Me.DecoderCalEnterButton1.UseCompatibleTextRendering = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox36)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.Mouth1CalFileTextBox2)
        Me.GroupBox3.Controls.Add(Me.Mouth1CalValueTextBox2)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.Generator1ElectricRadioButton)
        Me.GroupBox3.Controls.Add(Me.Generator1AcousticRadioButton)
        Me.GroupBox3.Controls.Add(Me.MobileInCalEnterButton1)
        Me.GroupBox3.Controls.Add(Me.MobileInCalFileTextBox1)
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Controls.Add(Me.MobileInCalValueTextBox1)
        Me.GroupBox3.Controls.Add(Me.MobileInCalBrowseButton1)
        Me.GroupBox3.Controls.Add(Me.MISpeechCalButton)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 43)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(760, 133)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Generator 1"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(434, 16)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Enter Value"
        Me.Button2.UseCompatibleTextRendering = True
        Me.Button2.Visible = False
        '
        'Mouth1CalFileTextBox2
        '
        Me.Mouth1CalFileTextBox2.Location = New System.Drawing.Point(130, 18)
        Me.Mouth1CalFileTextBox2.Name = "Mouth1CalFileTextBox2"
        Me.Mouth1CalFileTextBox2.ReadOnly = True
        Me.Mouth1CalFileTextBox2.Size = New System.Drawing.Size(296, 21)
        Me.Mouth1CalFileTextBox2.TabIndex = 1
        '
        'Generator1ElectricRadioButton
        '
        Me.Generator1ElectricRadioButton.AutoSize = True
        Me.Generator1ElectricRadioButton.Location = New System.Drawing.Point(6, 46)
        Me.Generator1ElectricRadioButton.Name = "Generator1ElectricRadioButton"
        Me.Generator1ElectricRadioButton.Size = New System.Drawing.Size(63, 19)
        Me.Generator1ElectricRadioButton.TabIndex = 5
        Me.Generator1ElectricRadioButton.TabStop = True
        Me.Generator1ElectricRadioButton.Text = "Electric"
        Me.Generator1ElectricRadioButton.UseCompatibleTextRendering = True
        Me.Generator1ElectricRadioButton.UseVisualStyleBackColor = True
        '
        'Generator1AcousticRadioButton
        '
        Me.Generator1AcousticRadioButton.AutoSize = True
        Me.Generator1AcousticRadioButton.Checked = True
        Me.Generator1AcousticRadioButton.Location = New System.Drawing.Point(6, 19)
        Me.Generator1AcousticRadioButton.Name = "Generator1AcousticRadioButton"
        Me.Generator1AcousticRadioButton.Size = New System.Drawing.Size(69, 19)
        Me.Generator1AcousticRadioButton.TabIndex = 0
        Me.Generator1AcousticRadioButton.TabStop = True
        Me.Generator1AcousticRadioButton.Text = "Acoustic"
        Me.Generator1AcousticRadioButton.UseCompatibleTextRendering = True
        Me.Generator1AcousticRadioButton.UseVisualStyleBackColor = True
        '
        'MobileInCalEnterButton1
        '
        Me.MobileInCalEnterButton1.Location = New System.Drawing.Point(434, 43)
        Me.MobileInCalEnterButton1.Name = "MobileInCalEnterButton1"
        Me.MobileInCalEnterButton1.Size = New System.Drawing.Size(96, 23)
        Me.MobileInCalEnterButton1.TabIndex = 7
        Me.MobileInCalEnterButton1.Text = "Enter Value"
        Me.MobileInCalEnterButton1.UseCompatibleTextRendering = True
        '
        'MobileInCalFileTextBox1
        '
        Me.MobileInCalFileTextBox1.Location = New System.Drawing.Point(130, 45)
        Me.MobileInCalFileTextBox1.Name = "MobileInCalFileTextBox1"
        Me.MobileInCalFileTextBox1.ReadOnly = True
        Me.MobileInCalFileTextBox1.Size = New System.Drawing.Size(296, 21)
        Me.MobileInCalFileTextBox1.TabIndex = 6
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox39)
        Me.TabPage2.Controls.Add(Me.GroupBox34)
        Me.TabPage2.Controls.Add(Me.GroupBox33)
        Me.TabPage2.Controls.Add(Me.ShowDownlinkInstructionsButton)
        Me.TabPage2.Controls.Add(Me.ShowDownlinkSchematicButton)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(784, 475)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "2 --> 1"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.Visible = False
        '
        'GroupBox39
        '
        Me.GroupBox39.Controls.Add(Me.Label74)
        Me.GroupBox39.Controls.Add(Me.DelayNumericUpDown2)
        Me.GroupBox39.Controls.Add(Me.Label75)
        Me.GroupBox39.Controls.Add(Me.GroupBox16)
        Me.GroupBox39.Controls.Add(Me.WavFileClearButton2)
        Me.GroupBox39.Controls.Add(Me.Label15)
        Me.GroupBox39.Controls.Add(Me.WavFileBrowseButton2)
        Me.GroupBox39.Controls.Add(Me.WavFileTextBox2)
        Me.GroupBox39.Controls.Add(Me.Label7)
        Me.GroupBox39.Controls.Add(Me.dBFSUpDown2)
        Me.GroupBox39.Controls.Add(Me.Label6)
        Me.GroupBox39.Controls.Add(Me.DownlinkSetupBrowseButton)
        Me.GroupBox39.Controls.Add(Me.DownlinkSetupTextBox)
        Me.GroupBox39.Controls.Add(Me.DownlinkSetupLoadButton)
        Me.GroupBox39.Location = New System.Drawing.Point(16, 310)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(760, 150)
        Me.GroupBox39.TabIndex = 4
        Me.GroupBox39.TabStop = False
        Me.GroupBox39.Text = "Setup"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.PlayContRadioButton2)
        Me.GroupBox16.Controls.Add(Me.PlaySingleRadioButton2)
        Me.GroupBox16.Location = New System.Drawing.Point(446, 44)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(152, 43)
        Me.GroupBox16.TabIndex = 5
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Play"
        '
        'DownlinkSetupTextBox
        '
        Me.DownlinkSetupTextBox.Location = New System.Drawing.Point(142, 123)
        Me.DownlinkSetupTextBox.Name = "DownlinkSetupTextBox"
        Me.DownlinkSetupTextBox.ReadOnly = True
        Me.DownlinkSetupTextBox.Size = New System.Drawing.Size(296, 21)
        Me.DownlinkSetupTextBox.TabIndex = 7
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.Button8)
        Me.GroupBox34.Controls.Add(Me.Ear1CalFileTextBox2)
        Me.GroupBox34.Controls.Add(Me.Ear1CalValueTextBox2)
        Me.GroupBox34.Controls.Add(Me.DownlinkIOSpeechCalButton)
        Me.GroupBox34.Controls.Add(Me.Button9)
        Me.GroupBox34.Controls.Add(Me.Analyzer1ElectricRadioButton)
        Me.GroupBox34.Controls.Add(Me.Analyzer1AcousticRadioButton)
        Me.GroupBox34.Controls.Add(Me.MobileOutCalEnterButton1)
        Me.GroupBox34.Controls.Add(Me.MobileOutCalValueTextBox1)
        Me.GroupBox34.Controls.Add(Me.MobileOutCalBrowseButton1)
        Me.GroupBox34.Controls.Add(Me.MobileOutCalButton2)
        Me.GroupBox34.Controls.Add(Me.MobileOutCalFileTextBox1)
        Me.GroupBox34.Location = New System.Drawing.Point(16, 190)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(760, 103)
        Me.GroupBox34.TabIndex = 3
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "Analyzer 1"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(434, 17)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(96, 23)
        Me.Button8.TabIndex = 2
        Me.Button8.Text = "Enter Value"
        Me.Button8.UseCompatibleTextRendering = True
        Me.Button8.Visible = False
        '
        'Ear1CalFileTextBox2
        '
        Me.Ear1CalFileTextBox2.Location = New System.Drawing.Point(130, 19)
        Me.Ear1CalFileTextBox2.Name = "Ear1CalFileTextBox2"
        Me.Ear1CalFileTextBox2.ReadOnly = True
        Me.Ear1CalFileTextBox2.Size = New System.Drawing.Size(296, 21)
        Me.Ear1CalFileTextBox2.TabIndex = 1
        '
        'Analyzer1ElectricRadioButton
        '
        Me.Analyzer1ElectricRadioButton.AutoSize = True
        Me.Analyzer1ElectricRadioButton.Location = New System.Drawing.Point(6, 47)
        Me.Analyzer1ElectricRadioButton.Name = "Analyzer1ElectricRadioButton"
        Me.Analyzer1ElectricRadioButton.Size = New System.Drawing.Size(63, 19)
        Me.Analyzer1ElectricRadioButton.TabIndex = 5
        Me.Analyzer1ElectricRadioButton.TabStop = True
        Me.Analyzer1ElectricRadioButton.Text = "Electric"
    End Sub
End Class
