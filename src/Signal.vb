''' <summary>
''' Edits one signal row in a Windows Forms dialog. Setting SignalDataRow loads its non-null columns
''' into the controls. Browse picks a wave file and fills in its name, folder and length. Save
''' checks the name, length and folder, writes them back into the same row object and closes with
''' OK. Cancel or an error closes with Cancel. The caller must assign SignalDataRow, and usually
''' ItemNo and SignalFolder, before the user can save.
''' </summary>
Public Class Signal
    ''' <summary>
    ''' Save writes into this same row object, so it must be set first; if it is Nothing, Save takes
    ''' the error path and cancels.
    ''' </summary>
    Private _SignalDataRow As TableCollection.SignalRow
    Private _ItemNo As Integer
    Private _SignalFolder As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property SignalDataRow() As TableCollection.SignalRow
        Get
            Return _SignalDataRow
        End Get
        Set(ByVal Value As TableCollection.SignalRow)
            _SignalDataRow = Value
            ' Each column is copied only when it is not DBNull, so a fresh row leaves the controls
            ' at their designer defaults.
            If IsDBNull(SignalDataRow("Name")) = False Then
                NameTextBox.Text = CStr(SignalDataRow("Name"))
            End If
            If IsDBNull(SignalDataRow("Length")) = False Then
                LengthTextBox.Text = CStr(SignalDataRow("Length"))
            End If
            If IsDBNull(SignalDataRow("Level")) = False Then
                ' NumericUpDown.Value is Decimal and throws if the stored level lies outside the
                ' control's Minimum and Maximum.
                LevelNumericUpDown.Value = CDec(SignalDataRow("Level"))
            End If
            If IsDBNull(SignalDataRow("FolderPath")) = False Then
                FolderPathTextBox.Text = CStr(SignalDataRow("FolderPath"))
            End If
        End Set
    End Property

    Public Property ItemNo() As Integer
        Get
            Return _ItemNo
        End Get
        Set(ByVal Value As Integer)
            _ItemNo = Value
            ' The number is only shown here; Save writes it to the "No" column.
            ItemTextBox.Text = Value.ToString
        End Set
    End Property

    Public Property Level() As Double
        Get
            ' Converts the control's Decimal to Double and back; the setter has the same range
            ' limit as the control.
            Return LevelNumericUpDown.Value
        End Get
        Set(ByVal Value As Double)
            LevelNumericUpDown.Value = Value
        End Set
    End Property

    Public Property PeakToFS() As Boolean
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Property SignalFolder() As String
        Get
            ' Used as the browse dialog's starting directory, and replaced by the chosen file's
            ' folder after a successful pick.
            Return _SignalFolder
        End Get
        Set(ByVal Value As String)
            _SignalFolder = Value
        End Set
    End Property

    Private Function GetLength(ByVal PathName As String) As Double
        ' Opens the picked file with WaveFileReader and returns its Length, which is shown as
        ' seconds.
        Dim tempfilereader As New WaveFileReader
        tempfilereader.OpenFile(PathName)
        Return tempfilereader.Length
    End Function

    Private Function FolderPath(ByVal TotalPath As String) As String
        'find the file folder path
        Dim PathEndPos As Integer
        Dim mysignalfolder As String
        PathEndPos = TotalPath.LastIndexOfAny({"\"c, "/"c})
        ' Keeps everything before the last backslash or slash, e.g. "C:\sig\tone.wav" gives "C:\sig";
        ' the path needs at least one of them.
        mysignalfolder = TotalPath.Remove(PathEndPos, TotalPath.Length - PathEndPos)
        Return mysignalfolder
    End Function

    Private Function FileName(ByVal TotalPath As String) As String
        Dim FileNameStartPos As Integer
        Dim FileNameEndPos As Integer
        FileNameStartPos = TotalPath.LastIndexOfAny({"\"c, "/"c})
        FileNameEndPos = TotalPath.LastIndexOf("."c)
        ' Text between the last backslash or slash and the last dot, e.g. "C:\sig\tone.v2.wav" gives
        ' "tone.v2".
        Return TotalPath.Substring(FileNameStartPos + 1, FileNameEndPos - FileNameStartPos - 1)
    End Function

    Private Sub BrowseButton_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles BrowseButton.Click
        With OpenFileDialog1
            .InitialDirectory = _SignalFolder
            .Filter = "Wave Files (*.wav)|*.wav"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                NameTextBox.Text = FileName(.FileName)
                FolderPathTextBox.Text = FolderPath(.FileName)
                _SignalFolder = FolderPathTextBox.Text
                ' Invariant culture always gives a period as the decimal mark, e.g. 2.5 becomes
                ' "2.500 s", which Save can read back with Val.
                LengthTextBox.Text = GetLength(.FileName).ToString("0.000 s", Globalization.CultureInfo.InvariantCulture)
            End If
        End With
    End Sub

    Private Sub CclButton_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles CclButton.Click
        ' Closes without touching the row.
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles SaveButton.Click
        ' Columns are written as each check passes, so a later failed check leaves the earlier
        ' columns already set while the form stays open for correction.
        Try
            'Save user input in data rows and close the form
            'The name cannot be empty
            If Not NameTextBox.Text = String.Empty Then
                _SignalDataRow("Name") = NameTextBox.Text
            Else
                MessageBox.Show("No signal file selected.", Me.Text, _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            'The signal length also cannot be empty
            If Not LengthTextBox.Text = String.Empty Then
                ' Val reads leading numeric text with a period decimal and stops at the first
                ' other character, so "2.500 s" stores 2.5.
                _SignalDataRow("Length") = Val(LengthTextBox.Text)
            Else
                MessageBox.Show("Signal length not specified.", Me.Text, _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Select is always set True and PeakToFS always False, whatever was in the row before.
            _SignalDataRow("No") = _ItemNo
            _SignalDataRow("Select") = True
            _SignalDataRow("Level") = LevelNumericUpDown.Value
            _SignalDataRow("PeakToFS") = False

            If Not FolderPathTextBox.Text = String.Empty Then
                _SignalDataRow("FolderPath") = FolderPathTextBox.Text
            Else
                MessageBox.Show("Signal folder path not specified.", Me.Text, _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception while writing, such as a value the column cannot take, closes the
            ' dialog with Cancel.
            MessageBox.Show("Error when saving signal data.", Me.Text, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            DialogResult = DialogResult.Cancel
            Me.Close()
            Exit Sub
        End Try
        ' Reached only when all three text checks pass and no exception was thrown.
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
