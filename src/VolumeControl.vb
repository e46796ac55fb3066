''' <summary>
''' The small dialog shown while a degraded file plays through the analyzer's monitor: a volume
''' track bar (-120 to 0 dB), a Phones and a Speaker switch and a Play Again button. It only raises
''' events; the form that owns it sends each change to the analyzer. Close hides it, so one
''' instance serves every play.
''' </summary>
Public Class VolumeControl
    Inherits System.Windows.Forms.Form

    Public Event VolumeChanged()
    Public Event PhoneEnableChanged()
    Public Event SpeakerEnableChanged()
    Public Event PlayItAgain()

    Private WithEvents VolumeTrackBar As New TrackBar With {.Minimum = -120, .Maximum = 0, .TickFrequency = 10, .LargeChange = 10, .Left = 10, .Top = 30, .Width = 300}
    Private WithEvents PhoneCheckBox As New CheckBox With {.Text = "Phones", .Left = 10, .Top = 80, .Width = 90}
    Private WithEvents SpeakerCheckBox As New CheckBox With {.Text = "Speaker", .Checked = True, .Left = 110, .Top = 80, .Width = 90}
    Private Setting As Boolean
    Private WithEvents PlayAgainButton As New Button With {.Text = "Play Again", .Left = 140, .Top = 115, .Width = 80}

    Public Sub New()
        MyBase.New()
        Dim VolumeLabel As New Label With {.Text = "Volume", .Left = 10, .Top = 10, .Width = 300}
        Dim CloseButton As New Button With {.Text = "Close", .DialogResult = DialogResult.OK, .Left = 230, .Top = 115, .Width = 80}
        Text = "Play Degraded Signal"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(320, 150)
        Controls.AddRange(New Control() {VolumeLabel, VolumeTrackBar, PhoneCheckBox, SpeakerCheckBox, PlayAgainButton, CloseButton})
        CancelButton = CloseButton
    End Sub

    ''' <summary>
    ''' Monitor volume in dB. Setting it moves the track bar without raising VolumeChanged.
    ''' </summary>
    Public Property Volume() As Integer
        Get
            Return VolumeTrackBar.Value
        End Get
        Set(ByVal Value As Integer)
            Setting = True
            VolumeTrackBar.Value = Value
            Setting = False
        End Set
    End Property

    Public ReadOnly Property PhoneEnabled() As Boolean
        Get
            Return PhoneCheckBox.Checked
        End Get
    End Property

    Public ReadOnly Property SpeakerEnabled() As Boolean
        Get
            Return SpeakerCheckBox.Checked
        End Get
    End Property

    Private Sub VolumeTrackBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VolumeTrackBar.ValueChanged
        If Not Setting Then RaiseEvent VolumeChanged()
    End Sub

    Private Sub PhoneCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PhoneCheckBox.CheckedChanged
        RaiseEvent PhoneEnableChanged()
    End Sub

    Private Sub SpeakerCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SpeakerCheckBox.CheckedChanged
        RaiseEvent SpeakerEnableChanged()
    End Sub

    Private Sub PlayAgainButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PlayAgainButton.Click
        RaiseEvent PlayItAgain()
    End Sub

End Class
