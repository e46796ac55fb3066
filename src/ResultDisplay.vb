' Shows one result as text boxes, two labels and a curve picture, each reached through a string or
' Image property. ResultType relabels the two result fields for MOS or Delay output and hides the
' control for any other value. The control's height is the only record of whether the picture is
' shown: 336 means shown, 136 means hidden.
Option Strict On
Option Explicit On 

Public Class ResultDisplay

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Properties"
    Public Property Direction() As String
        Get
            Direction = DirectionTextBox.Text
        End Get
        Set(ByVal Value As String)
            DirectionTextBox.Text = CStr(Value)
        End Set
    End Property
    Public Property Signal() As String
        Get
            Signal = SignalTextBox.Text
        End Get
        Set(ByVal Value As String)
            SignalTextBox.Text = CStr(Value)
        End Set
    End Property
    Public Property MainResult() As String
        Get
            MainResult = MOSTextBox.Text
        End Get
        Set(ByVal Value As String)
            MOSTextBox.Text = CStr(Value)
        End Set
    End Property
    Public Property SecondaryResult() As String
        Get
            SecondaryResult = LevelTextBox.Text
        End Get
        Set(ByVal Value As String)
            LevelTextBox.Text = CStr(Value)
        End Set
    End Property
    ''' <summary>
    ''' Only the stored value; the labels change only when the setter runs.
    ''' </summary>
    Private _ResultType As String = "MOS"
    Public Property ResultType() As String
        Get
            ResultType = _ResultType
        End Get
        Set(ByVal strValue As String)
            _ResultType = strValue
            Select Case _ResultType
                Case "MOS"
                    Label3.Text = "MOS"
                    Label4.Text = "Deg. Level"
                Case "Delay"
                    Label3.Text = "Delay"
                    Label4.Text = "S/N Factor"
                Case Else
                    ' Visible is not set back to True here, so a later switch to "MOS" or "Delay"
                    ' leaves the control hidden.
                    Visible = False
            End Select
        End Set
    End Property
    Public Property CurvePicture() As Image
        Get
            CurvePicture = CurvePictureBox.Image
        End Get
        Set(ByVal Value As Image)
            CurvePictureBox.Image = Value
            ' Setting any image, even Nothing, expands the height, so PictureVisible then reads
            ' True.
            Size = New Size(Width, 336)
        End Set
    End Property
    Public Property PictureVisible() As Boolean
        Get
            ' Any other height, such as 200 after a manual resize, reads as False.
            PictureVisible = (Height = 336)
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                Height = 336
            Else
                Height = 136
            End If
        End Set
    End Property
#End Region
End Class
