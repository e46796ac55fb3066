' Form1 is the application's main window and entry point. Main fixes the thread culture and then
' runs the form's default instance. The constructor builds the shared data set, aliases its tables
' into list fields and creates the measuring, report and volume objects before the designer code
' runs. The rest declares the designer controls, grouped per calibration device and per signal
' set, whose Handles clauses attach through WithEvents.
Option Strict Off
Option Explicit On 

Imports SELDANOR.UPV.Internal.Comm.Transports
Imports SELDANOR.UPV.Internal.Comm.Transports.TcpIp
Imports SELDANOR.UPV.Internal.Printing
Imports SELDANOR.UPV.Internal.Comm.Packets
Imports SELDANOR.UPV.Internal.Comm.Packets.GP
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The culture must be set before the form is created, because InitializeComponent and the
    ''' constructor already parse and format numbers on this thread.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        ' Analyzer commands, the .cal files and Val all take a period as the decimal separator,
        ' whatever the system's culture.
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        ' My.Forms.Form1 creates the default instance on first use by calling New; Run blocks
        ' until that form closes, and other code that names Form1 reaches this same instance.
        Application.Run(My.Forms.Form1)
    End Sub

    ''' <summary>
    ''' Holds designer-created components for Dispose; it stays Nothing when the designer adds none.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Creates the data set, its tables and the measuring objects before InitializeComponent,
    ''' whose settings already raise handlers that use them (RetriesUpDown sets
    ''' DelayMeasurement.MaxRetry).
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' The path is only concatenated here, not created, so code that writes to WorkingDir must
        ' not assume the folder exists.
        WorkingDir = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\NetworkTest"
        XMLData = New TableCollection
        ' These list fields are read from XMLData right after it is created; assigning a new
        ' XMLData later would leave them pointing at the old tables.
        SignalList = XMLData.Signal
        ResultsList = XMLData.Result
        StatisticsList = XMLData.Statistics
        DelayResultsList = XMLData.DelayResult
        DelayStatisticsList = XMLData.DelayStatistics
        Calib = New CMUCalFunctions
        DelayMeasurement = New DelayMeasurementFunctions
        Measurements = New MeasurementFunctions
        AcousticCal = New AcousticCalFunctions
        RPT = New UPVReport
        VolControl = New VolumeControl
        ' Both two-element arrays start as NaN, so arithmetic with an unset value yields NaN; NaN
        ' never equals itself, so checks need Double.IsNaN.
        MobileInCalValue = New Double() {NaN, NaN}
        MobileOutCalValue = New Double() {NaN, NaN}
        ' ReDim with bounds (2, 1) gives indices 0 to 2 by 0 to 1, six elements in all.
        ReDim _CalibrationDevice(2, 1)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The components container is disposed only when called with disposing True; MyBase.Dispose
    ''' runs in both cases.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    'Multimedia Application Related
    Private WithEvents VolControl As VolumeControl

    ''' <summary>
    ''' Like VolControl, RPT is WithEvents, so handlers with Handles clauses follow whatever object
    ''' is assigned; the constructor assigns both before InitializeComponent.
    ''' </summary>
    Private WithEvents RPT As UPVReport


#Region " Code Added by the Designer "

    ''' <summary>
    ''' Friend WithEvents lets InitializeComponent create these controls and lets Handles clauses
    ''' wire their events.
    ''' </summary>
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each calibrated device (Ear1, Mic1, Ear2, Mic2, Mouth1, Mouth2) has the same four controls:
    ''' a value box, a calibration button, an open-file button and a file-name box.
    ''' </summary>
    Friend WithEvents Ear1CalValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Ear1CalibrationButton As System.Windows.Forms.Button
    Friend WithEvents OpenEar1FileButton As System.Windows.Forms.Button
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Ear1CalFileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents Mic1CalValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Mic1CalibrationButton As System.Windows.Forms.Button
    Friend WithEvents OpenMic1FileButton As System.Windows.Forms.Button
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Mic1CalFileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents SelectiveCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Radio buttons exclude each other only within one parent container, which InitializeComponent
    ''' assigns.
    ''' </summary>
    Friend WithEvents Frequency250HzRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Frequency1kHzRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents Level10PaRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Level1PaRadioButton As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Two parallel sets follow, told apart only by the suffix 3 or 4, since field names must be
    ''' unique.
    ''' </summary>
    Friend WithEvents CSRadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents MSRadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents CMWRadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents CSCMWRadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents PlaySingleRadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents PlayContRadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents CSRadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents MSRadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents CMWRadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents CSCMWRadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents PlaySingleRadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents PlayContRadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox30 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox31 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The downlink and uplink groups each have the same three buttons: All, Select and List.
    ''' </summary>
    Friend WithEvents DownlinkReferenceAllButton As System.Windows.Forms.Button
    Friend WithEvents DownlinkReferenceSelectButton As System.Windows.Forms.Button
    Friend WithEvents DownlinkReferenceListButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    Friend WithEvents UplinkReferenceAllButton As System.Windows.Forms.Button
    Friend WithEvents UplinkReferenceSelectButton As System.Windows.Forms.Button
    Friend WithEvents UplinkReferenceListButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Ear2CalValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Ear2CalibrationButton As System.Windows.Forms.Button
    Friend WithEvents OpenEar2FileButton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Ear2CalFileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Mic2CalValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Mic2CalibrationButton As System.Windows.Forms.Button
    Friend WithEvents OpenMic2FileButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Mic2CalFileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The Mouth2 set orders its open-file and calibration buttons differently from the Ear and Mic
    ''' sets; only the declaration order differs, not the member set.
    ''' </summary>
    Friend WithEvents Mouth2CalValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OpenMouth2FileButton As System.Windows.Forms.Button
    Friend WithEvents Mouth2CalibrationButton As System.Windows.Forms.Button
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Mouth2CalFileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents Mouth1CalValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OpenMouth1FileButton As System.Windows.Forms.Button
    Friend WithEvents Mouth1CalibrationButton As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Mouth1CalFileTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Numbered labels and group boxes carry no behaviour here; their text and placement come from
    ''' InitializeComponent.
    ''' </summary>
    Friend WithEvents Label17 As System.Windows.Forms.Label
#End Region

End Class
