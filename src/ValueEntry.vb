''' <summary>
''' Asks for one number; HeadingText names it and its unit (the callers ask in mV). Value reads
''' the entry as Val does, so "." is the decimal separator and text that is not a number gives 0.
''' </summary>
Public Class ValueEntry
    Inherits EntryDialog

    Private ValueTextBox As TextBox

    Public Sub New()
        MyBase.New()
        Text = "Enter Value"
        ValueTextBox = AddField("Value:")
    End Sub

    Public WriteOnly Property HeadingText() As String
        Set(ByVal Value As String)
            Text = Value
        End Set
    End Property

    Public Property Value() As Double
        Get
            Return Val(ValueTextBox.Text)
        End Get
        Set(ByVal NewValue As Double)
            ValueTextBox.Text = NewValue.ToString(Globalization.CultureInfo.InvariantCulture)
        End Set
    End Property

End Class
