''' <summary>
''' Base of the small OK/Cancel entry dialogs (TextEntry, Comment, DUT, ValueEntry): a column of
''' labelled text boxes above an OK and a Cancel button. OK returns DialogResult.OK, Cancel and
''' the close box return DialogResult.Cancel.
''' </summary>
Public Class EntryDialog
    Inherits System.Windows.Forms.Form

    Private NextTop As Integer = 10
    Protected ButtonOK As Button
    Protected ButtonCancel As Button

    Public Sub New()
        MyBase.New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ButtonOK = New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Width = 80}
        ButtonCancel = New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Width = 80}
        Controls.Add(ButtonOK)
        Controls.Add(ButtonCancel)
        AcceptButton = ButtonOK
        CancelButton = ButtonCancel
        ClientSize = New Size(320, 60)
    End Sub

    ''' <summary>
    ''' Adds a label and a text box below the previous ones and moves the buttons under them.
    ''' </summary>
    Protected Function AddField(ByVal Caption As String, Optional ByVal Lines As Integer = 1) As TextBox
        Dim FieldLabel As New Label With {.Text = Caption, .Left = 10, .Top = NextTop, .Width = 300}
        Dim Field As New TextBox With {.Left = 10, .Top = NextTop + 20, .Width = 300, .Multiline = Lines > 1}
        If Lines > 1 Then
            Field.Height = 16 * Lines
            Field.ScrollBars = ScrollBars.Vertical
            Field.AcceptsReturn = True
        End If
        Controls.Add(FieldLabel)
        Controls.Add(Field)
        NextTop = Field.Bottom + 10
        ButtonOK.Location = New Point(140, NextTop)
        ButtonCancel.Location = New Point(230, NextTop)
        ClientSize = New Size(320, ButtonOK.Bottom + 10)
        Return Field
    End Function

End Class
