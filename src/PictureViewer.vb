Public Class PictureViewer

    Dim _PictureFile As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Sub New(ByVal CaptionText As String, ByVal PictureFile As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.Text = CaptionText
        _PictureFile = PictureFile

    End Sub

    Private Sub PictureViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A missing file shows a message and closes the form during Load, so the picture
            ' is never loaded and the window is not resized.
            If IO.File.Exists(_PictureFile) = True Then

            Else
                MessageBox.Show("Image file not found.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Close()
                Exit Sub
            End If
            ' An unreadable image throws here; the Catch shows a message and closes the
            ' form.
            Dim Picture As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(_PictureFile)))
            ' The form size includes its frame; a 400x300 image gives a 430x340 window.
            Me.Width = Picture.Width + 30
            Me.Height = Picture.Height + 40
            PictureBox1.Image = Picture
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
        End Try

    End Sub

    Private Sub PictureViewer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If PictureBox1.Image IsNot Nothing Then
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing
        End If
    End Sub

End Class
