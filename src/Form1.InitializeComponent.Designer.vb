Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form-Designer generierter Code "

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.UplinkIOSpeechCalButton = New System.Windows.Forms.Button
        Me.MISpeechCalButton = New System.Windows.Forms.Button
        Me.ShowUplinkInstructionsButton = New System.Windows.Forms.Button
        Me.ShowUplinkSchematicButton = New System.Windows.Forms.Button
        Me.MobileInCalBrowseButton1 = New System.Windows.Forms.Button
        Me.MobileOutputCalButton1 = New System.Windows.Forms.Button
        Me.DecoderCalValueTextBox1 = New System.Windows.Forms.TextBox
        Me.DecoderCalBrowseButton1 = New System.Windows.Forms.Button
        Me.MobileInCalValueTextBox1 = New System.Windows.Forms.TextBox
        Me.DownlinkIOSpeechCalButton = New System.Windows.Forms.Button
        Me.MobileOutCalButton2 = New System.Windows.Forms.Button
        Me.ShowDownlinkInstructionsButton = New System.Windows.Forms.Button
        Me.ShowDownlinkSchematicButton = New System.Windows.Forms.Button
        Me.MobileOutCalFileTextBox1 = New System.Windows.Forms.TextBox
        Me.MobileOutCalValueTextBox1 = New System.Windows.Forms.TextBox
        Me.EncoderCalValueTextBox1 = New System.Windows.Forms.TextBox
        Me.MobileOutCalBrowseButton1 = New System.Windows.Forms.Button
        Me.EncoderCalBrowseButton1 = New System.Windows.Forms.Button
        Me.EncoderCalFileTextBox1 = New System.Windows.Forms.TextBox
        Me.ToResultsCheckBox = New System.Windows.Forms.CheckBox
        Me.ToControlCheckBox = New System.Windows.Forms.CheckBox
        Me.StartCheckBox = New System.Windows.Forms.CheckBox
        Me.MinimizeCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.NetLevelNumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.ResultsDataGrid = New System.Windows.Forms.DataGrid
        Me.ResultsContextMenu = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem41 = New System.Windows.Forms.MenuItem
        Me.MenuItem39 = New System.Windows.Forms.MenuItem
        Me.MenuItem40 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.MenuItem45 = New System.Windows.Forms.MenuItem
        Me.DataGridTableStyle2 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumn50 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridBoolColumn4 = New System.Windows.Forms.DataGridBoolColumn
        Me.DataGridTextBoxColumn51 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn52 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn53 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn54 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn55 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn56 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn57 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn58 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn64 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn65 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn66 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTableStyle5 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumn67 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn68 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn69 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn70 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn71 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridBoolColumn7 = New System.Windows.Forms.DataGridBoolColumn
        Me.DataGridTextBoxColumn72 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn73 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn74 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn75 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn76 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn77 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn78 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn79 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn80 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn81 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn82 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn83 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn84 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn85 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DelayResultDataGrid = New System.Windows.Forms.DataGrid
        Me.DelayResultsContextMenu = New System.Windows.Forms.ContextMenu
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.MenuItem42 = New System.Windows.Forms.MenuItem
        Me.MenuItem43 = New System.Windows.Forms.MenuItem
        Me.MenuItem44 = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.MenuItem34 = New System.Windows.Forms.MenuItem
        Me.MenuItem35 = New System.Windows.Forms.MenuItem
        Me.MenuItem36 = New System.Windows.Forms.MenuItem
        Me.MenuItem37 = New System.Windows.Forms.MenuItem
        Me.MenuItem38 = New System.Windows.Forms.MenuItem
        Me.DataGridTableStyle4 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumn30 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridBoolColumn3 = New System.Windows.Forms.DataGridBoolColumn
        Me.DataGridTextBoxColumn31 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn32 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn88 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn35 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn36 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn37 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn38 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn39 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn40 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn41 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn42 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn43 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumn33 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn34 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn44 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn86 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn45 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn46 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn47 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn48 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn49 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn87 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.ExportButton = New System.Windows.Forms.Button
        Me.IncludeOperatorCheckBox = New System.Windows.Forms.CheckBox
        Me.EditOperatorButton = New System.Windows.Forms.Button
        Me.PreviewCheckBox = New System.Windows.Forms.CheckBox
        Me.IncludeCommentCheckBox = New System.Windows.Forms.CheckBox
        Me.ReportAllButton = New System.Windows.Forms.Button
        Me.IncludeDetailsCheckBox = New System.Windows.Forms.CheckBox
        Me.EditDUTButton = New System.Windows.Forms.Button
        Me.IncludeDUTCheckBox = New System.Windows.Forms.CheckBox
        Me.ReportSelectedButton = New System.Windows.Forms.Button
        Me.ClearAllButton = New System.Windows.Forms.Button
        Me.ClearSelectedButton = New System.Windows.Forms.Button
        Me.ClearMarkedButton = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.StoreCheckBox = New System.Windows.Forms.CheckBox
        Me.DegradedBrowseButton = New System.Windows.Forms.Button
        Me.DegradedFolderTextBox = New System.Windows.Forms.TextBox
        Me.WeightingGroupBox = New System.Windows.Forms.GroupBox
        Me.EqualWeightRadioButton = New System.Windows.Forms.RadioButton
        Me.LengthWeightRadioButton = New System.Windows.Forms.RadioButton
        Me.TestRepetitionGroupBox = New System.Windows.Forms.GroupBox
        Me.IgnoreLowestNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.IgnoreHighestNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.RepetitionNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.DownlinkCheckBox = New System.Windows.Forms.CheckBox
        Me.UplinkCheckBox = New System.Windows.Forms.CheckBox
        Me.MarkedButton = New System.Windows.Forms.Button
        Me.AllButton = New System.Windows.Forms.Button
        Me.SelectedButton = New System.Windows.Forms.Button
        Me.DownButton = New System.Windows.Forms.Button
        Me.UpButton = New System.Windows.Forms.Button
        Me.RemoveButton = New System.Windows.Forms.Button
        Me.EditButton = New System.Windows.Forms.Button
        Me.AddButton = New System.Windows.Forms.Button
        Me.SignalDataGrid = New System.Windows.Forms.DataGrid
        Me.SignalContextMenu = New System.Windows.Forms.ContextMenu
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.DataGridTableStyle3 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumn59 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridBoolColumn5 = New System.Windows.Forms.DataGridBoolColumn
        Me.DataGridTextBoxColumn60 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn61 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn62 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridBoolColumn6 = New System.Windows.Forms.DataGridBoolColumn
        Me.DataGridTextBoxColumn63 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.HeadphonesCheckBox = New System.Windows.Forms.CheckBox
        Me.SpeakerCheckBox = New System.Windows.Forms.CheckBox
        Me.MonitorOffRadioButton = New System.Windows.Forms.RadioButton
        Me.MonitorOnRadioButton = New System.Windows.Forms.RadioButton
        Me.GeneratorRadioButton = New System.Windows.Forms.RadioButton
        Me.AnalyzerRadioButton = New System.Windows.Forms.RadioButton
        Me.KeepMonitorCheckBox = New System.Windows.Forms.CheckBox
        Me.VolumeTrackBar = New System.Windows.Forms.TrackBar
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.RetriesUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label36 = New System.Windows.Forms.Label
        Me.DelayIgnoreLowestUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label37 = New System.Windows.Forms.Label
        Me.DelayIgnoreHighestUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label38 = New System.Windows.Forms.Label
        Me.DelayRepetitionUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.DelaydBFSUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label41 = New System.Windows.Forms.Label
        Me.DelaySignalComboBox = New System.Windows.Forms.ComboBox
        Me.DelayDownlinkCheckBox = New System.Windows.Forms.CheckBox
        Me.DelayUplinkCheckBox = New System.Windows.Forms.CheckBox
        Me.DelayExportButton = New System.Windows.Forms.Button
        Me.DelayOperatorCheckBox = New System.Windows.Forms.CheckBox
        Me.DelayOperatorEditButton = New System.Windows.Forms.Button
        Me.DelayPreviewCheckBox = New System.Windows.Forms.CheckBox
        Me.DelayCommentCheckBox = New System.Windows.Forms.CheckBox
        Me.DelayReportAllButton = New System.Windows.Forms.Button
        Me.DelayDetailsCheckBox = New System.Windows.Forms.CheckBox
        Me.DelayDUTEditButton = New System.Windows.Forms.Button
        Me.DelayDUTCheckBox = New System.Windows.Forms.CheckBox
        Me.DelayReportSelectedButton = New System.Windows.Forms.Button
        Me.DelayClearAllButton = New System.Windows.Forms.Button
        Me.DelayClearSelectedButton = New System.Windows.Forms.Button
        Me.DelayClearMarkedButton8 = New System.Windows.Forms.Button
        Me.PlayContRadioButton5 = New System.Windows.Forms.RadioButton
        Me.PlaySingleRadioButton5 = New System.Windows.Forms.RadioButton
        Me.MOSCheckAllButton = New System.Windows.Forms.Button
        Me.MOSCheckSelectedButton = New System.Windows.Forms.Button
        Me.MOSCheckMarkedButton = New System.Windows.Forms.Button
        Me.DelayCheckMarkedButton = New System.Windows.Forms.Button
        Me.DelayCheckSelectedButton = New System.Windows.Forms.Button
        Me.DelayCheckAllButtonButton = New System.Windows.Forms.Button
        Me.PlaySingleRadioButton4 = New System.Windows.Forms.RadioButton
        Me.PlayContRadioButton4 = New System.Windows.Forms.RadioButton
        Me.PlaySingleRadioButton3 = New System.Windows.Forms.RadioButton
        Me.PlayContRadioButton3 = New System.Windows.Forms.RadioButton
        Me.GroupBox35 = New System.Windows.Forms.GroupBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.NetLevelNumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.Button1 = New System.Windows.Forms.Button
        Me.Mouth1CalValueTextBox2 = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Ear2CalValueTextBox2 = New System.Windows.Forms.TextBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Mouth2CalValueTextBox2 = New System.Windows.Forms.TextBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Ear1CalValueTextBox2 = New System.Windows.Forms.TextBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.GroupBox36 = New System.Windows.Forms.GroupBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.MaxLevelNumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox37 = New System.Windows.Forms.GroupBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.MaxLevelNumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.PlayContRadioButton1 = New System.Windows.Forms.RadioButton
        Me.PlaySingleRadioButton1 = New System.Windows.Forms.RadioButton
        Me.WavFileClearButton1 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.WavFileBrowseButton1 = New System.Windows.Forms.Button
        Me.WavFileTextBox1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.dBFSUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.UplinkSetupBrowseButton = New System.Windows.Forms.Button
        Me.UplinkSetupLoadButton = New System.Windows.Forms.Button
        Me.PlayContRadioButton2 = New System.Windows.Forms.RadioButton
        Me.PlaySingleRadioButton2 = New System.Windows.Forms.RadioButton
        Me.WavFileClearButton2 = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.WavFileBrowseButton2 = New System.Windows.Forms.Button
        Me.WavFileTextBox2 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.dBFSUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.DownlinkSetupBrowseButton = New System.Windows.Forms.Button
        Me.DownlinkSetupLoadButton = New System.Windows.Forms.Button
        Me.DelayNumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.DelayNumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.Label75 = New System.Windows.Forms.Label
        Me.NormalizationGroupBox = New System.Windows.Forms.GroupBox
        Me.AutoGainRadioButton = New System.Windows.Forms.RadioButton
        Me.NormalizeEachRadioButton = New System.Windows.Forms.RadioButton
        Me.NormalizeOnceRadioButton = New System.Windows.Forms.RadioButton
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ClearButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.Mouth2CalValueTextBox = New System.Windows.Forms.TextBox
        Me.OpenMouth2FileButton = New System.Windows.Forms.Button
        Me.Mouth2CalibrationButton = New System.Windows.Forms.Button
        Me.Label67 = New System.Windows.Forms.Label
        Me.Mouth2CalFileTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Mouth1CalValueTextBox = New System.Windows.Forms.TextBox
        Me.OpenMouth1FileButton = New System.Windows.Forms.Button
        Me.Mouth1CalibrationButton = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.Mouth1CalFileTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Ear2CalValueTextBox = New System.Windows.Forms.TextBox
        Me.Ear2CalibrationButton = New System.Windows.Forms.Button
        Me.OpenEar2FileButton = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Ear2CalFileTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Mic2CalValueTextBox = New System.Windows.Forms.TextBox
        Me.Mic2CalibrationButton = New System.Windows.Forms.Button
        Me.OpenMic2FileButton = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Mic2CalFileTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.GroupBox31 = New System.Windows.Forms.GroupBox
        Me.DownlinkReferenceDelayButton = New System.Windows.Forms.Button
        Me.DownlinkReferenceAllButton = New System.Windows.Forms.Button
        Me.DownlinkReferenceSelectButton = New System.Windows.Forms.Button
        Me.DownlinkReferenceListButton = New System.Windows.Forms.Button
        Me.GroupBox32 = New System.Windows.Forms.GroupBox
        Me.UplinkReferenceDelayButton = New System.Windows.Forms.Button
        Me.UplinkReferenceAllButton = New System.Windows.Forms.Button
        Me.UplinkReferenceSelectButton = New System.Windows.Forms.Button
        Me.UplinkReferenceListButton = New System.Windows.Forms.Button
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.RefMic2RadioButton = New System.Windows.Forms.RadioButton
        Me.RefMic1RadioButton = New System.Windows.Forms.RadioButton
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.MouthSelectiveCheckBox = New System.Windows.Forms.CheckBox
        Me.PointCountUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.UpperFreqUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.LowerFreqUpDown = New System.Windows.Forms.NumericUpDown
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Ear1CalValueTextBox = New System.Windows.Forms.TextBox
        Me.Ear1CalibrationButton = New System.Windows.Forms.Button
        Me.OpenEar1FileButton = New System.Windows.Forms.Button
        Me.Label61 = New System.Windows.Forms.Label
        Me.Ear1CalFileTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Mic1CalValueTextBox = New System.Windows.Forms.TextBox
        Me.Mic1CalibrationButton = New System.Windows.Forms.Button
        Me.OpenMic1FileButton = New System.Windows.Forms.Button
        Me.Label59 = New System.Windows.Forms.Label
        Me.Mic1CalFileTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.SelectiveCheckBox = New System.Windows.Forms.CheckBox
        Me.Frequency250HzRadioButton = New System.Windows.Forms.RadioButton
        Me.Frequency1kHzRadioButton = New System.Windows.Forms.RadioButton
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.Level10PaRadioButton = New System.Windows.Forms.RadioButton
        Me.Level1PaRadioButton = New System.Windows.Forms.RadioButton
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox38 = New System.Windows.Forms.GroupBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.UplinkSetupTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox29 = New System.Windows.Forms.GroupBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Ear2CalFileTextBox2 = New System.Windows.Forms.TextBox
        Me.Analyzer2ElectricRadioButton = New System.Windows.Forms.RadioButton
        Me.Analyzer2AcousticRadioButton = New System.Windows.Forms.RadioButton
        Me.DecoderCalFileTextBox1 = New System.Windows.Forms.TextBox
        Me.DecoderCalEnterButton1 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Mouth1CalFileTextBox2 = New System.Windows.Forms.TextBox
        Me.Generator1ElectricRadioButton = New System.Windows.Forms.RadioButton
        Me.Generator1AcousticRadioButton = New System.Windows.Forms.RadioButton
        Me.MobileInCalEnterButton1 = New System.Windows.Forms.Button
        Me.MobileInCalFileTextBox1 = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox39 = New System.Windows.Forms.GroupBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.DownlinkSetupTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox34 = New System.Windows.Forms.GroupBox
        Me.Button8 = New System.Windows.Forms.Button
        Me.Ear1CalFileTextBox2 = New System.Windows.Forms.TextBox
        Me.Analyzer1ElectricRadioButton = New System.Windows.Forms.RadioButton
        Me.Analyzer1AcousticRadioButton = New System.Windows.Forms.RadioButton
        Me.MobileOutCalEnterButton1 = New System.Windows.Forms.Button
        Me.GroupBox33 = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Mouth2CalFileTextBox2 = New System.Windows.Forms.TextBox
        Me.Generator2ElectricRadioButton = New System.Windows.Forms.RadioButton
        Me.Generator2AcousticRadioButton = New System.Windows.Forms.RadioButton
        Me.EncoderCalEnterButton1 = New System.Windows.Forms.Button
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.PathGroupBox = New System.Windows.Forms.GroupBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.MinLevelUpDown = New System.Windows.Forms.NumericUpDown
        Me.MinLevelCheckBox = New System.Windows.Forms.CheckBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.ReportGroupBox = New System.Windows.Forms.GroupBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.VolumeGroupBox = New System.Windows.Forms.GroupBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.MonitorStateGroupBox = New System.Windows.Forms.GroupBox
        Me.OutputGroupBox = New System.Windows.Forms.GroupBox
        Me.AnlgAuxOutCheckBox = New System.Windows.Forms.CheckBox
        Me.SourceGroupBox = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.UplinkDelayButton = New System.Windows.Forms.Button
        Me.DownlinkDelayButton = New System.Windows.Forms.Button
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.MinSNUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label57 = New System.Windows.Forms.Label
        Me.LengthUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label55 = New System.Windows.Forms.Label
        Me.ResolutionTextBox = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.SpeedFactorUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label44 = New System.Windows.Forms.Label
        Me.ShowCurvesCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.StoreCurvesCheckBox = New System.Windows.Forms.CheckBox
        Me.CurvesBrowseButton1 = New System.Windows.Forms.Button
        Me.CurvesFolderTextBox = New System.Windows.Forms.TextBox
        Me.DelayRunButton = New System.Windows.Forms.Button
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.CrossCorrPictureBox = New System.Windows.Forms.PictureBox
        Me.SNTextBox = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.DelayResultTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridBoolColumn1 = New System.Windows.Forms.DataGridBoolColumn
        Me.DataGridTextBoxColumn2 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn3 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn4 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn5 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn6 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn7 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn8 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn9 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn10 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn11 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn12 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn13 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn14 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn15 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridBoolColumn2 = New System.Windows.Forms.DataGridBoolColumn
        Me.DataGridTextBoxColumn16 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn18 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn19 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn20 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn22 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn27 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn28 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn17 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn21 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn23 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn24 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn25 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn26 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn29 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.UPVConnectionTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CSRadioButton3 = New System.Windows.Forms.RadioButton
        Me.MSRadioButton3 = New System.Windows.Forms.RadioButton
        Me.CMWRadioButton3 = New System.Windows.Forms.RadioButton
        Me.CSCMWRadioButton3 = New System.Windows.Forms.RadioButton
        Me.CSRadioButton4 = New System.Windows.Forms.RadioButton
        Me.MSRadioButton4 = New System.Windows.Forms.RadioButton
        Me.CMWRadioButton4 = New System.Windows.Forms.RadioButton
        Me.CSCMWRadioButton4 = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        CType(Me.NetLevelNumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelayResultDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.WeightingGroupBox.SuspendLayout()
        Me.TestRepetitionGroupBox.SuspendLayout()
        CType(Me.IgnoreLowestNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IgnoreHighestNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepetitionNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SignalDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VolumeTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.RetriesUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelayIgnoreLowestUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelayIgnoreHighestUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelayRepetitionUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelaydBFSUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox35.SuspendLayout()
        CType(Me.NetLevelNumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox36.SuspendLayout()
        CType(Me.MaxLevelNumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox37.SuspendLayout()
        CType(Me.MaxLevelNumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dBFSUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dBFSUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelayNumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelayNumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NormalizationGroupBox.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        CType(Me.PointCountUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpperFreqUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LowerFreqUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.PathGroupBox.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        CType(Me.MinLevelUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.ReportGroupBox.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.VolumeGroupBox.SuspendLayout()
        Me.MonitorStateGroupBox.SuspendLayout()
        Me.OutputGroupBox.SuspendLayout()
        Me.SourceGroupBox.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.MinSNUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LengthUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpeedFactorUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.CrossCorrPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.SuspendLayout()
        '
        'UplinkIOSpeechCalButton
        '
        Me.UplinkIOSpeechCalButton.Location = New System.Drawing.Point(544, 73)
        Me.UplinkIOSpeechCalButton.Name = "UplinkIOSpeechCalButton"
        Me.UplinkIOSpeechCalButton.Size = New System.Drawing.Size(65, 23)
        Me.UplinkIOSpeechCalButton.TabIndex = 12
        Me.UplinkIOSpeechCalButton.Text = "In/Out Speech Cal."
        Me.ToolTip1.SetToolTip(Me.UplinkIOSpeechCalButton, "Alternative method using the input/output-curve")
        Me.UplinkIOSpeechCalButton.UseCompatibleTextRendering = True
        Me.UplinkIOSpeechCalButton.Visible = False
        '
        'MISpeechCalButton
        '
        Me.MISpeechCalButton.Location = New System.Drawing.Point(130, 72)
        Me.MISpeechCalButton.Name = "MISpeechCalButton"
        Me.MISpeechCalButton.Size = New System.Drawing.Size(128, 23)
        Me.MISpeechCalButton.TabIndex = 10
        Me.MISpeechCalButton.Text = "M. I.  Speech Cal."
        Me.ToolTip1.SetToolTip(Me.MISpeechCalButton, "Measures FS decoder output voltage")
        Me.MISpeechCalButton.UseCompatibleTextRendering = True
        Me.MISpeechCalButton.Visible = False
        '
        'ShowUplinkInstructionsButton
        '
        Me.ShowUplinkInstructionsButton.Location = New System.Drawing.Point(152, 13)
        Me.ShowUplinkInstructionsButton.Name = "ShowUplinkInstructionsButton"
        Me.ShowUplinkInstructionsButton.Size = New System.Drawing.Size(128, 23)
        Me.ShowUplinkInstructionsButton.TabIndex = 1
        Me.ShowUplinkInstructionsButton.Text = "Show Instructions"
        Me.ToolTip1.SetToolTip(Me.ShowUplinkInstructionsButton, "Instructions for uplink calibration and test")
        Me.ShowUplinkInstructionsButton.UseCompatibleTextRendering = True
        '
        'ShowUplinkSchematicButton
        '
        Me.ShowUplinkSchematicButton.Location = New System.Drawing.Point(16, 13)
        Me.ShowUplinkSchematicButton.Name = "ShowUplinkSchematicButton"
        Me.ShowUplinkSchematicButton.Size = New System.Drawing.Size(128, 23)
        Me.ShowUplinkSchematicButton.TabIndex = 0
        Me.ShowUplinkSchematicButton.Text = "Show Schematic"
        Me.ToolTip1.SetToolTip(Me.ShowUplinkSchematicButton, "Schematic for uplink test")
        Me.ShowUplinkSchematicButton.UseCompatibleTextRendering = True
        '
        'MobileInCalBrowseButton1
        '
        Me.MobileInCalBrowseButton1.Location = New System.Drawing.Point(538, 43)
        Me.MobileInCalBrowseButton1.Name = "MobileInCalBrowseButton1"
        Me.MobileInCalBrowseButton1.Size = New System.Drawing.Size(96, 23)
        Me.MobileInCalBrowseButton1.TabIndex = 8
        Me.MobileInCalBrowseButton1.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.MobileInCalBrowseButton1, "Load mobile input calibration from file")
        Me.MobileInCalBrowseButton1.UseCompatibleTextRendering = True
        '
        'MobileOutputCalButton1
        '
        Me.MobileOutputCalButton1.Location = New System.Drawing.Point(130, 73)
        Me.MobileOutputCalButton1.Name = "MobileOutputCalButton1"
        Me.MobileOutputCalButton1.Size = New System.Drawing.Size(128, 23)
        Me.MobileOutputCalButton1.TabIndex = 10
        Me.MobileOutputCalButton1.Text = "Mobile Outp. Cal."
        Me.ToolTip1.SetToolTip(Me.MobileOutputCalButton1, "Measures FS output voltage of system simulator")
        Me.MobileOutputCalButton1.UseCompatibleTextRendering = True
        '
        'DecoderCalValueTextBox1
        '
        Me.DecoderCalValueTextBox1.Location = New System.Drawing.Point(642, 46)
        Me.DecoderCalValueTextBox1.Name = "DecoderCalValueTextBox1"
        Me.DecoderCalValueTextBox1.ReadOnly = True
        Me.DecoderCalValueTextBox1.Size = New System.Drawing.Size(112, 21)
        Me.DecoderCalValueTextBox1.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.DecoderCalValueTextBox1, "FS peak decoder output voltage")
        '
        'DecoderCalBrowseButton1
        '
        Me.DecoderCalBrowseButton1.Location = New System.Drawing.Point(538, 44)
        Me.DecoderCalBrowseButton1.Name = "DecoderCalBrowseButton1"
        Me.DecoderCalBrowseButton1.Size = New System.Drawing.Size(96, 23)
        Me.DecoderCalBrowseButton1.TabIndex = 8
        Me.DecoderCalBrowseButton1.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.DecoderCalBrowseButton1, "Load decoder calibration from file")
        Me.DecoderCalBrowseButton1.UseCompatibleTextRendering = True
        '
        'MobileInCalValueTextBox1
        '
        Me.MobileInCalValueTextBox1.Location = New System.Drawing.Point(642, 45)
        Me.MobileInCalValueTextBox1.Name = "MobileInCalValueTextBox1"
        Me.MobileInCalValueTextBox1.ReadOnly = True
        Me.MobileInCalValueTextBox1.Size = New System.Drawing.Size(112, 21)
        Me.MobileInCalValueTextBox1.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.MobileInCalValueTextBox1, "FS peak mobile input voltage")
        '
        'DownlinkIOSpeechCalButton
        '
        Me.DownlinkIOSpeechCalButton.Location = New System.Drawing.Point(544, 73)
        Me.DownlinkIOSpeechCalButton.Name = "DownlinkIOSpeechCalButton"
        Me.DownlinkIOSpeechCalButton.Size = New System.Drawing.Size(73, 23)
        Me.DownlinkIOSpeechCalButton.TabIndex = 12
        Me.DownlinkIOSpeechCalButton.Text = "In/Out Speech Cal."
        Me.ToolTip1.SetToolTip(Me.DownlinkIOSpeechCalButton, "Alternative method using the input/output-curve")
        Me.DownlinkIOSpeechCalButton.UseCompatibleTextRendering = True
        Me.DownlinkIOSpeechCalButton.Visible = False
        '
        'MobileOutCalButton2
        '
        Me.MobileOutCalButton2.Location = New System.Drawing.Point(130, 73)
        Me.MobileOutCalButton2.Name = "MobileOutCalButton2"
        Me.MobileOutCalButton2.Size = New System.Drawing.Size(128, 23)
        Me.MobileOutCalButton2.TabIndex = 10
        Me.MobileOutCalButton2.Text = "Mobile Outp. Cal."
        Me.ToolTip1.SetToolTip(Me.MobileOutCalButton2, "Determines FS input voltage of system simulator and mobile output voltage")
        Me.MobileOutCalButton2.UseCompatibleTextRendering = True
        '
        'ShowDownlinkInstructionsButton
        '
        Me.ShowDownlinkInstructionsButton.Location = New System.Drawing.Point(152, 13)
        Me.ShowDownlinkInstructionsButton.Name = "ShowDownlinkInstructionsButton"
        Me.ShowDownlinkInstructionsButton.Size = New System.Drawing.Size(128, 23)
        Me.ShowDownlinkInstructionsButton.TabIndex = 1
        Me.ShowDownlinkInstructionsButton.Text = "Show Instructions"
        Me.ToolTip1.SetToolTip(Me.ShowDownlinkInstructionsButton, "Instructions for downlink calibration and test")
        Me.ShowDownlinkInstructionsButton.UseCompatibleTextRendering = True
        '
        'ShowDownlinkSchematicButton
        '
        Me.ShowDownlinkSchematicButton.Location = New System.Drawing.Point(16, 13)
        Me.ShowDownlinkSchematicButton.Name = "ShowDownlinkSchematicButton"
        Me.ShowDownlinkSchematicButton.Size = New System.Drawing.Size(128, 23)
        Me.ShowDownlinkSchematicButton.TabIndex = 0
        Me.ShowDownlinkSchematicButton.Text = "Show Schematic"
        Me.ToolTip1.SetToolTip(Me.ShowDownlinkSchematicButton, "Schematic for downlink")
        Me.ShowDownlinkSchematicButton.UseCompatibleTextRendering = True
        '
        'MobileOutCalFileTextBox1
        '
        Me.MobileOutCalFileTextBox1.Location = New System.Drawing.Point(130, 46)
        Me.MobileOutCalFileTextBox1.Name = "MobileOutCalFileTextBox1"
        Me.MobileOutCalFileTextBox1.ReadOnly = True
        Me.MobileOutCalFileTextBox1.Size = New System.Drawing.Size(296, 21)
        Me.MobileOutCalFileTextBox1.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.MobileOutCalFileTextBox1, "Path name for mobile output calibration file")
        '
        'MobileOutCalValueTextBox1
        '
        Me.MobileOutCalValueTextBox1.Location = New System.Drawing.Point(642, 46)
        Me.MobileOutCalValueTextBox1.Name = "MobileOutCalValueTextBox1"
        Me.MobileOutCalValueTextBox1.ReadOnly = True
        Me.MobileOutCalValueTextBox1.Size = New System.Drawing.Size(112, 21)
        Me.MobileOutCalValueTextBox1.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.MobileOutCalValueTextBox1, "FS peak mobile output voltage")
        '
        'EncoderCalValueTextBox1
        '
        Me.EncoderCalValueTextBox1.Location = New System.Drawing.Point(642, 45)
        Me.EncoderCalValueTextBox1.Name = "EncoderCalValueTextBox1"
        Me.EncoderCalValueTextBox1.ReadOnly = True
        Me.EncoderCalValueTextBox1.Size = New System.Drawing.Size(112, 21)
        Me.EncoderCalValueTextBox1.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.EncoderCalValueTextBox1, "FS peak encoder input voltage")
        '
        'MobileOutCalBrowseButton1
        '
        Me.MobileOutCalBrowseButton1.Location = New System.Drawing.Point(538, 44)
        Me.MobileOutCalBrowseButton1.Name = "MobileOutCalBrowseButton1"
        Me.MobileOutCalBrowseButton1.Size = New System.Drawing.Size(96, 23)
        Me.MobileOutCalBrowseButton1.TabIndex = 8
        Me.MobileOutCalBrowseButton1.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.MobileOutCalBrowseButton1, "Load mobile output calibration from file")
        Me.MobileOutCalBrowseButton1.UseCompatibleTextRendering = True
        '
        'EncoderCalBrowseButton1
        '
        Me.EncoderCalBrowseButton1.Location = New System.Drawing.Point(538, 43)
        Me.EncoderCalBrowseButton1.Name = "EncoderCalBrowseButton1"
        Me.EncoderCalBrowseButton1.Size = New System.Drawing.Size(96, 23)
        Me.EncoderCalBrowseButton1.TabIndex = 8
        Me.EncoderCalBrowseButton1.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.EncoderCalBrowseButton1, "Load encoder calibration from file")
        Me.EncoderCalBrowseButton1.UseCompatibleTextRendering = True
        '
        'EncoderCalFileTextBox1
        '
        Me.EncoderCalFileTextBox1.Location = New System.Drawing.Point(130, 45)
        Me.EncoderCalFileTextBox1.Name = "EncoderCalFileTextBox1"
        Me.EncoderCalFileTextBox1.ReadOnly = True
        Me.EncoderCalFileTextBox1.Size = New System.Drawing.Size(296, 21)
        Me.EncoderCalFileTextBox1.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.EncoderCalFileTextBox1, "Path name for encoder calibration file")
        '
        'ToResultsCheckBox
        '
        Me.ToResultsCheckBox.Checked = True
        Me.ToResultsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToResultsCheckBox.Location = New System.Drawing.Point(288, 40)
        Me.ToResultsCheckBox.Name = "ToResultsCheckBox"
        Me.ToResultsCheckBox.Size = New System.Drawing.Size(192, 24)
        Me.ToResultsCheckBox.TabIndex = 3
        Me.ToResultsCheckBox.Text = "Change to results for test"
        Me.ToolTip1.SetToolTip(Me.ToResultsCheckBox, "Changes to ""Results"" tab when test sequence is started")
        Me.ToResultsCheckBox.UseCompatibleTextRendering = True
        '
        'ToControlCheckBox
        '
        Me.ToControlCheckBox.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToControlCheckBox.Checked = True
        Me.ToControlCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToControlCheckBox.Location = New System.Drawing.Point(288, 8)
        Me.ToControlCheckBox.Name = "ToControlCheckBox"
        Me.ToControlCheckBox.Size = New System.Drawing.Size(160, 40)
        Me.ToControlCheckBox.TabIndex = 1
        Me.ToControlCheckBox.Text = "Change to test control  after loading setup"
        Me.ToControlCheckBox.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.ToControlCheckBox, "Changes to ""Test Control"" tab after setup is loaded")
        Me.ToControlCheckBox.UseCompatibleTextRendering = True
        '
        'StartCheckBox
        '
        Me.StartCheckBox.Location = New System.Drawing.Point(24, 40)
        Me.StartCheckBox.Name = "StartCheckBox"
        Me.StartCheckBox.Size = New System.Drawing.Size(256, 24)
        Me.StartCheckBox.TabIndex = 2
        Me.StartCheckBox.Text = "Start measurement after loading setup"
        Me.ToolTip1.SetToolTip(Me.StartCheckBox, "Starts single measurement after setup is loaded")
        Me.StartCheckBox.UseCompatibleTextRendering = True
        '
        'MinimizeCheckBox
        '
        Me.MinimizeCheckBox.Location = New System.Drawing.Point(24, 8)
        Me.MinimizeCheckBox.Name = "MinimizeCheckBox"
        Me.MinimizeCheckBox.Size = New System.Drawing.Size(192, 24)
        Me.MinimizeCheckBox.TabIndex = 0
        Me.MinimizeCheckBox.Text = "Minimize after loading setup"
        Me.ToolTip1.SetToolTip(Me.MinimizeCheckBox, "Minimizes this window after setup is loaded")
        Me.MinimizeCheckBox.UseCompatibleTextRendering = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.NetLevelNumericUpDown1)
        Me.GroupBox1.Location = New System.Drawing.Point(268, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(128, 48)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Calibration Level"
        Me.ToolTip1.SetToolTip(Me.GroupBox1, "Select target level of calibration signal")
        Me.GroupBox1.Visible = False
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(72, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 23)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "dBm0"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label20.UseCompatibleTextRendering = True
        '
        'NetLevelNumericUpDown1
        '
        Me.NetLevelNumericUpDown1.DecimalPlaces = 1
        Me.NetLevelNumericUpDown1.Location = New System.Drawing.Point(6, 19)
        Me.NetLevelNumericUpDown1.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NetLevelNumericUpDown1.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.NetLevelNumericUpDown1.Name = "NetLevelNumericUpDown1"
        Me.NetLevelNumericUpDown1.Size = New System.Drawing.Size(56, 21)
        Me.NetLevelNumericUpDown1.TabIndex = 2
        Me.NetLevelNumericUpDown1.Value = New Decimal(New Integer() {16, 0, 0, -2147483648})
        '
        'ResultsDataGrid
        '
        Me.ResultsDataGrid.CaptionText = "Results"
        Me.ResultsDataGrid.ContextMenu = Me.ResultsContextMenu
        Me.ResultsDataGrid.DataMember = ""
        Me.ResultsDataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsDataGrid.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultsDataGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.ResultsDataGrid.Location = New System.Drawing.Point(0, 0)
        Me.ResultsDataGrid.Name = "ResultsDataGrid"
        Me.ResultsDataGrid.Size = New System.Drawing.Size(784, 347)
        Me.ResultsDataGrid.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.ResultsDataGrid, "List of results")
        '
        'ResultsContextMenu
        '
        Me.ResultsContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem41, Me.MenuItem39, Me.MenuItem40, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem24, Me.MenuItem25, Me.MenuItem26, Me.MenuItem27, Me.MenuItem45})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Select All"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "Deselect All"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "Export Results"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "Report Selected Results"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "Report All Results"
        '
        'MenuItem41
        '
        Me.MenuItem41.Index = 5
        Me.MenuItem41.Text = "Limit Check on Marked Result"
        '
        'MenuItem39
        '
        Me.MenuItem39.Index = 6
        Me.MenuItem39.Text = "Limit Check on Selected Results"
        '
        'MenuItem40
        '
        Me.MenuItem40.Index = 7
        Me.MenuItem40.Text = "Limit Check on All Results"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 8
        Me.MenuItem6.Text = "Clear Marked Result"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 9
        Me.MenuItem7.Text = "Clear Selected Results"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 10
        Me.MenuItem8.Text = "Clear All Results"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 11
        Me.MenuItem24.Text = "Save Results ..."
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 12
        Me.MenuItem25.Text = "Load Results ..."
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 13
        Me.MenuItem26.Text = "Append Results"
        Me.MenuItem26.Visible = False
        '
        'MenuItem27
        '
        Me.MenuItem27.Enabled = False
        Me.MenuItem27.Index = 14
        Me.MenuItem27.Text = "Play Degraded Signal of Marked Result"
        '
        'MenuItem45
        '
        Me.MenuItem45.Enabled = False
        Me.MenuItem45.Index = 15
        Me.MenuItem45.Text = "Analyze Degraded Signal of Marked Result"
        '
        'DataGridTableStyle2
        '
        Me.DataGridTableStyle2.DataGrid = Me.ResultsDataGrid
        Me.DataGridTableStyle2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxColumn50, Me.DataGridBoolColumn4, Me.DataGridTextBoxColumn51, Me.DataGridTextBoxColumn52, Me.DataGridTextBoxColumn53, Me.DataGridTextBoxColumn54, Me.DataGridTextBoxColumn55, Me.DataGridTextBoxColumn56, Me.DataGridTextBoxColumn57, Me.DataGridTextBoxColumn58, Me.DataGridTextBoxColumn64, Me.DataGridTextBoxColumn65, Me.DataGridTextBoxColumn66})
        Me.DataGridTableStyle2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle2.MappingName = "Statistics"
        '
        'DataGridTextBoxColumn50
        '
        Me.DataGridTextBoxColumn50.Format = ""
        Me.DataGridTextBoxColumn50.FormatInfo = Nothing
        Me.DataGridTextBoxColumn50.HeaderText = "No."
        Me.DataGridTextBoxColumn50.MappingName = "No"
        Me.DataGridTextBoxColumn50.ReadOnly = True
        Me.DataGridTextBoxColumn50.Width = 20
        '
        'DataGridBoolColumn4
        '
        Me.DataGridBoolColumn4.AllowNull = False
        Me.DataGridBoolColumn4.HeaderText = "Sel."
        Me.DataGridBoolColumn4.MappingName = "Select"
        Me.DataGridBoolColumn4.NullValue = CType("False", Object)
        Me.DataGridBoolColumn4.Width = 15
        '
        'DataGridTextBoxColumn51
        '
        Me.DataGridTextBoxColumn51.Format = ""
        Me.DataGridTextBoxColumn51.FormatInfo = Nothing
        Me.DataGridTextBoxColumn51.HeaderText = "Measurement"
        Me.DataGridTextBoxColumn51.MappingName = "Measurement"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

#End Region

End Class
