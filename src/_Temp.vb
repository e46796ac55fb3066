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
Public Class WaveFileReader
    Public Sub OpenFile(p As String)
    End Sub
    Public Sub Reset()
    End Sub
    Public Header As WaveFile.HeaderData
    Public FileEnd As Boolean
    Public Function GetMonoSample() As Double
    End Function
    Public Sub CloseFile()
    End Sub
    Public Length As Double
End Class
Public Class WaveFile
    Public Class HeaderData
        Public DurationInSeconds As Double, SamplesPerSecond As Integer
    End Class
End Class
Public Class FastCorrelator
    Public Sub New(a As Integer, b As Integer, c As Boolean, Optional d As Integer = 0)
    End Sub
    Public Sub Update(a As Single, b As Single)
    End Sub
    Public Sub LengthUpdate(a As Single, b As Single)
    End Sub
    Public Function CorrelationResult() As Single()
    End Function
End Class
