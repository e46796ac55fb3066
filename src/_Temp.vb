Public Class Analysis
    Inherits Form
    Public Sub New(a As String, b As String, c As String, d As Boolean)
    End Sub
End Class
