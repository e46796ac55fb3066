Public Class VolumeControl
    Inherits Form
    Public Event VolumeChanged()
    Public Event PhoneEnableChanged()
    Public Event SpeakerEnableChanged()
    Public Event PlayItAgain()
    Public Property Volume As Integer
    Public ReadOnly Property PhoneEnabled As Boolean
    Public ReadOnly Property SpeakerEnabled As Boolean
End Class
Public Class Analysis
    Inherits Form
    Public Sub New(a As String, b As String, c As String, d As Boolean)
    End Sub
End Class
