Public Class RepairFile

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public WriteOnly Property FileName() As String
        Set(ByVal Value As String)
            ' There is no getter, so the form never keeps the name; it only appears, quoted on
            ' its own line, in the label.
            Label1.Text = "The file" & vbCrLf & "'" & Value & "'" & vbCrLf & "has been modified in the working directory. Do you want to restore the original content?"
        End Set
    End Property

    ''' <summary>
    ''' This wraps the check box directly, so it can be preset before showing the dialog and
    ''' read after it closes.
    ''' </summary>
    Public Property ApplyToAll() As Boolean
        Get
            Return ApplyToAllCheckBox.Checked
        End Get
        Set(ByVal Value As Boolean)
            ApplyToAllCheckBox.Checked = Value
        End Set
    End Property

End Class
