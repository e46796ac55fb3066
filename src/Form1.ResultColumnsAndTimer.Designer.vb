Imports Microsoft.Win32
Imports System.IO
Imports System.Xml.Schema

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        '
        'DataGridTextBoxColumn15
        '
        Me.DataGridTextBoxColumn15.FormatInfo = Nothing
        Me.DataGridTextBoxColumn15.HeaderText = "Signal"
        Me.DataGridTextBoxColumn15.MappingName = "Signal"
        Me.DataGridTextBoxColumn15.ReadOnly = True
        Me.DataGridTextBoxColumn15.Width = 125
        '
        'DataGridBoolColumn2
        '
        Me.DataGridBoolColumn2.AllowNull = False
        Me.DataGridBoolColumn2.HeaderText = "Normalize"
        Me.DataGridBoolColumn2.MappingName = "Normalize"
        Me.DataGridBoolColumn2.ReadOnly = True
        Me.DataGridBoolColumn2.Width = 15
        '
        'DataGridTextBoxColumn16
        '
        Me.DataGridTextBoxColumn16.Format = "0.00"
        Me.DataGridTextBoxColumn16.FormatInfo = Nothing
        Me.DataGridTextBoxColumn16.HeaderText = "MOS"
        Me.DataGridTextBoxColumn16.MappingName = "MOS"
        Me.DataGridTextBoxColumn16.ReadOnly = True
        Me.DataGridTextBoxColumn16.Width = 40
        '
        'DataGridTextBoxColumn18
        '
        Me.DataGridTextBoxColumn18.Format = "0.000"
        Me.DataGridTextBoxColumn18.FormatInfo = Nothing
        Me.DataGridTextBoxColumn18.HeaderText = "Length (s)"
        Me.DataGridTextBoxColumn18.MappingName = "Length"
        Me.DataGridTextBoxColumn18.ReadOnly = True
        Me.DataGridTextBoxColumn18.Width = 50
        '
        'DataGridTextBoxColumn19
        '
        Me.DataGridTextBoxColumn19.Format = "0.00"
        Me.DataGridTextBoxColumn19.FormatInfo = Nothing
        Me.DataGridTextBoxColumn19.HeaderText = "Ref. L (dB)"
        Me.DataGridTextBoxColumn19.MappingName = "RefLevel"
        Me.DataGridTextBoxColumn19.ReadOnly = True
        Me.DataGridTextBoxColumn19.Width = 45
        '
        'DataGridTextBoxColumn20
        '
        Me.DataGridTextBoxColumn20.Format = "0.00"
        Me.DataGridTextBoxColumn20.FormatInfo = Nothing
        Me.DataGridTextBoxColumn20.HeaderText = "Deg. L (dB)"
        Me.DataGridTextBoxColumn20.MappingName = "DegLevel"
        Me.DataGridTextBoxColumn20.ReadOnly = True
        Me.DataGridTextBoxColumn20.Width = 45
        '
        'DataGridTextBoxColumn22
        '
        Me.DataGridTextBoxColumn22.Format = "0"
        Me.DataGridTextBoxColumn22.FormatInfo = Nothing
        Me.DataGridTextBoxColumn22.HeaderText = "Del. (ms)"
        Me.DataGridTextBoxColumn22.MappingName = "AvgDelay"
        Me.DataGridTextBoxColumn22.ReadOnly = True
        Me.DataGridTextBoxColumn22.Width = 50
        '
        'DataGridTextBoxColumn27
        '
        Me.DataGridTextBoxColumn27.Format = "0"
        Me.DataGridTextBoxColumn27.FormatInfo = Nothing
        Me.DataGridTextBoxColumn27.HeaderText = "Min. Del. (ms)"
        Me.DataGridTextBoxColumn27.MappingName = "MinDelay"
        Me.DataGridTextBoxColumn27.ReadOnly = True
        Me.DataGridTextBoxColumn27.Width = 50
        '
        'DataGridTextBoxColumn28
        '
        Me.DataGridTextBoxColumn28.Format = "0"
        Me.DataGridTextBoxColumn28.FormatInfo = Nothing
        Me.DataGridTextBoxColumn28.HeaderText = "Max. Del. (ms)"
        Me.DataGridTextBoxColumn28.MappingName = "MaxDelay"
        Me.DataGridTextBoxColumn28.ReadOnly = True
        Me.DataGridTextBoxColumn28.Width = 50
        '
        'DataGridTextBoxColumn17
        '
        Me.DataGridTextBoxColumn17.Format = "0.00"
        Me.DataGridTextBoxColumn17.FormatInfo = Nothing
        Me.DataGridTextBoxColumn17.HeaderText = "Gain (dB)"
        Me.DataGridTextBoxColumn17.MappingName = "Gain"
        Me.DataGridTextBoxColumn17.ReadOnly = True
        Me.DataGridTextBoxColumn17.Width = 45
        '
        'DataGridTextBoxColumn21
        '
        Me.DataGridTextBoxColumn21.Format = "0.00"
        Me.DataGridTextBoxColumn21.FormatInfo = Nothing
        Me.DataGridTextBoxColumn21.HeaderText = "Att. (dB)"
        Me.DataGridTextBoxColumn21.MappingName = "Attenuation"
        Me.DataGridTextBoxColumn21.Width = 45
        '
        'DataGridTextBoxColumn23
        '
        Me.DataGridTextBoxColumn23.Format = "0.00"
        Me.DataGridTextBoxColumn23.FormatInfo = Nothing
        Me.DataGridTextBoxColumn23.HeaderText = "SNR Ref. (dB)"
        Me.DataGridTextBoxColumn23.MappingName = "SNRRef"
        Me.DataGridTextBoxColumn23.Width = 40
        '
        'DataGridTextBoxColumn24
        '
        Me.DataGridTextBoxColumn24.Format = "0.00"
        Me.DataGridTextBoxColumn24.FormatInfo = Nothing
        Me.DataGridTextBoxColumn24.HeaderText = "SNR Deg. (dB)"
        Me.DataGridTextBoxColumn24.MappingName = "SNRDeg"
        Me.DataGridTextBoxColumn24.ReadOnly = True
        Me.DataGridTextBoxColumn24.Width = 40
        '
        'DataGridTextBoxColumn25
        '
        Me.DataGridTextBoxColumn25.Format = "0.000"
        Me.DataGridTextBoxColumn25.FormatInfo = Nothing
        Me.DataGridTextBoxColumn25.HeaderText = "Act. Sp. Ratio (Ref.)"
        Me.DataGridTextBoxColumn25.MappingName = "RefSpRatio"
        Me.DataGridTextBoxColumn25.ReadOnly = True
        Me.DataGridTextBoxColumn25.Width = 50
        '
        'DataGridTextBoxColumn26
        '
        Me.DataGridTextBoxColumn26.Format = "0.000"
        Me.DataGridTextBoxColumn26.FormatInfo = Nothing
        Me.DataGridTextBoxColumn26.HeaderText = "Act. Sp. Ratio (Degf.)"
        Me.DataGridTextBoxColumn26.MappingName = "DegSpRatio"
        Me.DataGridTextBoxColumn26.ReadOnly = True
        Me.DataGridTextBoxColumn26.Width = 50
        '
        'DataGridTextBoxColumn29
        '
        Me.DataGridTextBoxColumn29.Format = ""
        Me.DataGridTextBoxColumn29.FormatInfo = Nothing
        Me.DataGridTextBoxColumn29.HeaderText = "Degraded File"
        Me.DataGridTextBoxColumn29.MappingName = "DegradedFile"
        Me.DataGridTextBoxColumn29.ReadOnly = True
        Me.DataGridTextBoxColumn29.Width = 250
        '
        'UPVConnectionTimer
        '
        Me.UPVConnectionTimer.Interval = 1000
        '
        'CSRadioButton3
        '
        Me.CSRadioButton3.Checked = True
        Me.CSRadioButton3.Location = New System.Drawing.Point(8, 16)
        Me.CSRadioButton3.Name = "CSRadioButton3"
        Me.CSRadioButton3.Size = New System.Drawing.Size(88, 24)
        Me.CSRadioButton3.TabIndex = 0
        Me.CSRadioButton3.TabStop = True
        Me.CSRadioButton3.Text = "CS (CMU)"
        '
        'MSRadioButton3
        '
        Me.MSRadioButton3.Location = New System.Drawing.Point(240, 16)
        Me.MSRadioButton3.Name = "MSRadioButton3"
        Me.MSRadioButton3.Size = New System.Drawing.Size(128, 24)
        Me.MSRadioButton3.TabIndex = 1
        Me.MSRadioButton3.Text = "VoLTE w. ext. MS"
        '
        'CMWRadioButton3
        '
        Me.CMWRadioButton3.Location = New System.Drawing.Point(368, 16)
        Me.CMWRadioButton3.Name = "CMWRadioButton3"
        Me.CMWRadioButton3.Size = New System.Drawing.Size(112, 24)
        Me.CMWRadioButton3.TabIndex = 2
        Me.CMWRadioButton3.Text = "VoLTE on CMW"
        '
        'CSCMWRadioButton3
        '
        Me.CSCMWRadioButton3.Location = New System.Drawing.Point(112, 16)
        Me.CSCMWRadioButton3.Name = "CSCMWRadioButton3"
        Me.CSCMWRadioButton3.Size = New System.Drawing.Size(88, 24)
        Me.CSCMWRadioButton3.TabIndex = 5
        Me.CSCMWRadioButton3.Text = "CS (CMW)"
        '
        'CSRadioButton4
        '
        Me.CSRadioButton4.Checked = True
        Me.CSRadioButton4.Location = New System.Drawing.Point(8, 16)
        Me.CSRadioButton4.Name = "CSRadioButton4"
        Me.CSRadioButton4.Size = New System.Drawing.Size(88, 24)
        Me.CSRadioButton4.TabIndex = 0
        Me.CSRadioButton4.TabStop = True
        Me.CSRadioButton4.Text = "CS (CMU)"
        '
        'MSRadioButton4
        '
        Me.MSRadioButton4.Location = New System.Drawing.Point(224, 16)
        Me.MSRadioButton4.Name = "MSRadioButton4"
        Me.MSRadioButton4.Size = New System.Drawing.Size(128, 24)
        Me.MSRadioButton4.TabIndex = 1
        Me.MSRadioButton4.Text = "VoLTE w. ext. MS"
        '
        'CMWRadioButton4
        '
        Me.CMWRadioButton4.Location = New System.Drawing.Point(360, 16)
        Me.CMWRadioButton4.Name = "CMWRadioButton4"
        Me.CMWRadioButton4.Size = New System.Drawing.Size(120, 24)
        Me.CMWRadioButton4.TabIndex = 2
        Me.CMWRadioButton4.Text = "VoLTE on CMW"
        '
        'CSCMWRadioButton4
        '
        Me.CSCMWRadioButton4.Location = New System.Drawing.Point(112, 16)
        Me.CSCMWRadioButton4.Name = "CSCMWRadioButton4"
        Me.CSCMWRadioButton4.Size = New System.Drawing.Size(88, 24)
        Me.CSCMWRadioButton4.TabIndex = 5
        Me.CSCMWRadioButton4.Text = "CS (CMW)"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Live Network POLQA and Delay Test Tool"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.NetLevelNumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelayResultDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.WeightingGroupBox.ResumeLayout(False)
        Me.TestRepetitionGroupBox.ResumeLayout(False)
        CType(Me.IgnoreLowestNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IgnoreHighestNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepetitionNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SignalDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VolumeTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.RetriesUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelayIgnoreLowestUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelayIgnoreHighestUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelayRepetitionUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelaydBFSUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox35.ResumeLayout(False)
        CType(Me.NetLevelNumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox36.ResumeLayout(False)
        CType(Me.MaxLevelNumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox37.ResumeLayout(False)
        CType(Me.MaxLevelNumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dBFSUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dBFSUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelayNumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelayNumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NormalizationGroupBox.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        CType(Me.PointCountUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpperFreqUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LowerFreqUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox39.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.PathGroupBox.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        CType(Me.MinLevelUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.ReportGroupBox.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.VolumeGroupBox.ResumeLayout(False)
        Me.VolumeGroupBox.PerformLayout()
        Me.MonitorStateGroupBox.ResumeLayout(False)
        Me.OutputGroupBox.ResumeLayout(False)
        Me.SourceGroupBox.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.MinSNUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LengthUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpeedFactorUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.CrossCorrPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
