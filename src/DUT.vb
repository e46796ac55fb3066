''' <summary>
''' Asks for the description of the device under test that reports and limit checks print.
''' </summary>
Public Class DUT
    Inherits EntryDialog

    Private NameTextBox, TypeTextBox, ManufacturerTextBox, SerialTextBox As TextBox

    Public Sub New()
        MyBase.New()
        Text = "Device under Test"
        ' Each AddField call places its label and single-line box below the previous one and moves
        ' OK and Cancel underneath, so the order of these calls is the top-to-bottom order on
        ' screen.
        NameTextBox = AddField("Device name:")
        TypeTextBox = AddField("Type:")
        ManufacturerTextBox = AddField("Manufacturer:")
        SerialTextBox = AddField("Serial number:")
    End Sub

    ''' <summary>
    ''' Each property reads or writes its text box directly, so values set before ShowDialog prefill
    ''' the fields, and the getters return the box text whichever button closed the dialog.
    ''' </summary>
    Public Property DeviceName() As String
        Get
            Return NameTextBox.Text
        End Get
        Set(ByVal Value As String)
            NameTextBox.Text = Value
        End Set
    End Property

    Public Property Type() As String
        Get
            Return TypeTextBox.Text
        End Get
        Set(ByVal Value As String)
            TypeTextBox.Text = Value
        End Set
    End Property

    Public Property Manufacturer() As String
        Get
            Return ManufacturerTextBox.Text
        End Get
        Set(ByVal Value As String)
            ManufacturerTextBox.Text = Value
        End Set
    End Property

    Public Property Serial() As String
        Get
            Return SerialTextBox.Text
        End Get
        Set(ByVal Value As String)
            SerialTextBox.Text = Value
        End Set
    End Property

End Class
