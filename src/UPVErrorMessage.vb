''' <summary>
''' Shows an error that the analyzer reported for a command. Abort returns DialogResult.Abort,
''' which stops the running measurement; Continue returns DialogResult.Ignore and lets it go on.
''' </summary>
Public Class UPVErrorMessage
    Inherits System.Windows.Forms.Form

    Private CommandLabel As New Label With {.Left = 10, .Top = 10, .Width = 400, .Height = 40}
    Private MessageLabel As New Label With {.Left = 10, .Top = 55, .Width = 400, .Height = 40}

    Public Sub New()
        MyBase.New()
        Dim AbortButton As New Button With {.Text = "Abort", .DialogResult = DialogResult.Abort, .Left = 240, .Top = 105}
        Dim ContinueButton As New Button With {.Text = "Continue", .DialogResult = DialogResult.Ignore, .Left = 330, .Top = 105}
        Text = "Analyzer Error"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 140)
        Controls.AddRange(New Control() {CommandLabel, MessageLabel, AbortButton, ContinueButton})
        CancelButton = ContinueButton
    End Sub

    Public WriteOnly Property CommandText() As String
        Set(ByVal Value As String)
            CommandLabel.Text = "Command: " & Value
        End Set
    End Property

    Public WriteOnly Property MessageText() As String
        Set(ByVal Value As String)
            MessageLabel.Text = "Error: " & Value
        End Set
    End Property

End Class
