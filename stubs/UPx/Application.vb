Namespace UPx
    Public Class Application
        Public Property Timeout As Integer
        Public Sub InitTCP(ByVal Host As String)
        End Sub
        Public Sub Write(ByVal Message As String)
        End Sub
        Public Function Read() As String
            Return "0,""No error"""
        End Function
        Public Sub Close()
        End Sub
    End Class
End Namespace
