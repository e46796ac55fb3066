' Holds a share of Form1's control fields: numbered menu items, the controls of an audio monitor
' group (source choice, output choice, on/off state, volume) with a connection timer, and the
' settings, buttons, check boxes and result box of a delay measurement tab. Every field is
' declared Friend WithEvents, so any Handles clause in the partial class attaches to whatever
' instance the field currently holds, and assigning a new instance moves the handlers to it. Each
' field is Nothing until it is assigned, so code that reads a control before then fails.
Option Explicit On 

Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Threading

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These MenuItem fields are the classic Windows Forms menu type, and each raises its own Click
    ''' through its field's WithEvents binding.
    ''' </summary>
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal limited to Minimum through Maximum, and setting it outside
    ''' that range throws ArgumentOutOfRangeException, so callers convert it and clamp it before
    ''' use.
    ''' </summary>
    Friend WithEvents NetLevelNumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents SourceGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents OutputGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents AnlgAuxOutCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HeadphonesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SpeakerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MonitorStateGroupBox As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons that share a parent container clear each other automatically, so On and Off
    ''' stay exclusive only while they sit in the same container.
    ''' </summary>
    Friend WithEvents MonitorOffRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents MonitorOnRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents VolumeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents GeneratorRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents AnalyzerRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents KeepMonitorCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' TrackBar.Value is an Integer that must stay within Minimum through Maximum, and an
    ''' out-of-range assignment throws.
    ''' </summary>
    Friend WithEvents VolumeTrackBar As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch these controls
    ''' without Invoke, and it fires only after it is enabled or started.
    ''' </summary>
    Friend WithEvents UPVConnectionTimer As System.Windows.Forms.Timer
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each of these up-down controls enforces only its own limits, so any rule linking the
    ''' ignore-lowest and ignore-highest counts to the repetition count has to be checked where the
    ''' values are read.
    ''' </summary>
    Friend WithEvents DelayIgnoreLowestUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents DelayIgnoreHighestUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents DelayRepetitionUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents DelaydBFSUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 and SelectedItem is Nothing while no signal is chosen, so the code that
    ''' reads it has to handle that case.
    ''' </summary>
    Friend WithEvents DelaySignalComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents UplinkDelayButton As System.Windows.Forms.Button
    Friend WithEvents DownlinkDelayButton As System.Windows.Forms.Button
    Friend WithEvents DelayResultTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Unlike radio buttons, these check boxes are independent, so both directions or neither can
    ''' be checked at once.
    ''' </summary>
    Friend WithEvents DelayDownlinkCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DelayUplinkCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DelayRunButton As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents DelayExportButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents DelayOperatorCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DelayOperatorEditButton As System.Windows.Forms.Button
    Friend WithEvents DelayPreviewCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DelayCommentCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DelayReportAllButton As System.Windows.Forms.Button
    Friend WithEvents DelayDetailsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DelayDUTEditButton As System.Windows.Forms.Button
    Friend WithEvents DelayDUTCheckBox As System.Windows.Forms.CheckBox
End Class
