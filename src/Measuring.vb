''' <summary>
''' Progress dialog that shows status text in four labels, a break button and a time-based progress
''' bar. The label properties switch visibility so that the info label appears alone, while the
''' measurement, signal and iteration labels can appear together. A click on the break button only
''' raises BreakMeasurement for a listener to handle. MeasurementDuration must be set before
''' StartProgressBar, because each timer tick divides the elapsed milliseconds by it.
''' </summary>
Public Class Measuring

#Region "Declarations"
    ' general variable for execution control
    Private _SequenceControl As Boolean = False
    Public Event BreakMeasurement()
    Public Property MeasurementDuration() As Double
        Get
            Return _MeasurementDuration
        End Get
        Set(ByVal value As Double)
            _MeasurementDuration = value
        End Set
    End Property
    Private _MeasurementDuration As Double
    Private StartInstance As Long

#End Region

#Region "Control Properties and Methods"
    Public Property InfoText() As String
        Get
            Return InfoLabel.Text
        End Get
        Set(ByVal Value As String)
            ' Setting info text hides the other three labels; an empty string also hides the info
            ' label itself.
            InfoLabel.Text = Value
            MeasurementLabel.Visible = False
            SignalLabel.Visible = False
            IterationLabel.Visible = False
            InfoLabel.Visible = Not (Value = String.Empty)
        End Set
    End Property
    Public Property MeasurementText() As String
        Get
            Return MeasurementLabel.Text
        End Get
        Set(ByVal Value As String)
            ' This setter and the signal and iteration setters hide only the info label, so they
            ' don't hide each other.
            MeasurementLabel.Text = Value
            InfoLabel.Visible = False
            MeasurementLabel.Visible = Not (Value = String.Empty)
        End Set
    End Property
    Public Property SignalText() As String
        Get
            Return SignalLabel.Text
        End Get
        Set(ByVal Value As String)
            SignalLabel.Text = Value
            InfoLabel.Visible = False
            SignalLabel.Visible = Not (Value = String.Empty)

        End Set
    End Property
    Public Property IterationText() As String
        Get
            Return IterationLabel.Text
        End Get
        Set(ByVal Value As String)
            IterationLabel.Text = Value
            InfoLabel.Visible = False
            IterationLabel.Visible = Not (Value = String.Empty)
        End Set
    End Property

    Public Property BreakButtonVisible() As Boolean
        Get
            Return BreakButton.Visible
        End Get
        Set(ByVal Value As Boolean)
            BreakButton.Visible = Value
        End Set

    End Property

    Public Property HeaderText() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal Value As String)
            Label1.Text = Value
        End Set

    End Property

#End Region


#Region "Progress Bar"
    Public Sub StartProgressBar()
        Timer1.Start()
        ' This start tick is the reference point for the elapsed time on every later tick.
        StartInstance = Environment.TickCount
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
    End Sub

    Private Sub BreakButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BreakButton.Click
        RaiseEvent BreakMeasurement()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim CurrentValue As Integer

        If Me.Visible Then
            ' Elapsed milliseconds divided by ten times the duration gives a percentage when the
            ' duration is in seconds; for example, a 20 s duration after 5000 ms gives 5000/200 =
            ' 25.
            CurrentValue = CInt((Environment.TickCount - StartInstance) / (10 * _MeasurementDuration))
            ' At 100 percent or more the bar is reset and hidden and the timer stops; a hidden
            ' dialog also stops the timer.
            If CurrentValue < 100 Then
                ProgressBar1.Value = CurrentValue
                Application.DoEvents()
            Else
                ProgressBar1.Value = 0
                ProgressBar1.Visible = False
                Timer1.Stop()
            End If
        Else
            Timer1.Stop()
        End If

    End Sub
#End Region

End Class
