''' <summary>
''' Asks for a comment of several lines for a report. The caller prefills Comment and reads it
''' back after OK.
''' </summary>
Public Class Comment
    Inherits EntryDialog

    Private CommentTextBox As TextBox

    Public Sub New()
        MyBase.New()
        CommentTextBox = AddField("Comment:", 6)
        AcceptButton = Nothing
    End Sub

    Public Property Comment() As String
        Get
            Return CommentTextBox.Text
        End Get
        Set(ByVal Value As String)
            CommentTextBox.Text = Value
        End Set
    End Property

End Class
