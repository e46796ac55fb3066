''' <summary>
''' Asks for one line of text, such as the operator's name. The caller sets the title through
''' Text and reads the entry from Textstring after OK.
''' </summary>
Public Class TextEntry
    Inherits EntryDialog

    Private EntryTextBox As TextBox

    Public Sub New()
        MyBase.New()
        EntryTextBox = AddField("Name:")
    End Sub

    Public Property Textstring() As String
        Get
            Return EntryTextBox.Text
        End Get
        Set(ByVal Value As String)
            EntryTextBox.Text = Value
        End Set
    End Property

End Class
