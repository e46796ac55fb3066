''' <summary>
''' Has the analyzer analyze a stored degraded file and shows the result. When the dialog is shown
''' the analyzer state is stored, the analysis setup is loaded, the signal the file was measured
''' with becomes the play file and so the reference, the file becomes the recording to analyze,
''' and one measurement runs. The stored state is then loaded again and the connection closed.
''' </summary>
Public Class Analysis
    Inherits System.Windows.Forms.Form

    Private _FileName As String
    Private _SetupName As String
    Private _WorkingDir As String
    Private _ReferenceName As String
    Private ResultTextBox As New TextBox With {.Multiline = True, .ReadOnly = True, .Left = 10, .Top = 10, .Width = 400, .Height = 100}

    ''' <summary>
    ''' FileName is the degraded file, SetupName the analysis setup file, WorkingDir the folder
    ''' where the analyzer state is kept meanwhile and ReferenceName the signal the file was
    ''' measured with. The analysis needs no option, so HasB2 changes nothing.
    ''' </summary>
    Public Sub New(ByVal FileName As String, ByVal SetupName As String, ByVal WorkingDir As String, ByVal HasB2 As Boolean, ByVal ReferenceName As String)
        MyBase.New()
        Dim CloseButton As New Button With {.Text = "Close", .DialogResult = DialogResult.OK, .Left = 330, .Top = 120}
        _FileName = FileName
        _SetupName = SetupName
        _WorkingDir = WorkingDir
        _ReferenceName = ReferenceName
        Text = "Analyze Degraded Signal"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 155)
        Controls.AddRange(New Control() {ResultTextBox, CloseButton})
        CancelButton = CloseButton
    End Sub

    Private Sub Analysis_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Dim Function_V As String
        ResultTextBox.Text = "Analyzing '" & _FileName & "' ..."
        Application.DoEvents()
        If Not UPVRemote.InitiateUpx("localhost") Then
            ResultTextBox.Text = "No connection to UPV firmware."
            Exit Sub
        End If
        UPVCommand("MMEMory:STORe:STATe '" & _WorkingDir & "/previous.set'")
        UPVCommand("MMEMory:LOAD:STATe '" & _SetupName & "'")
        UPVCommand("MMEMory:LOAD:ARBitrary '" & _ReferenceName & "'")
        UPVCommand("MMEMory:LOAD:PWAVeform '" & _FileName & "'")
        UPVStartSingle()
        Function_V = UPVQuery("SENSe:FUNCtion?")
        ResultTextBox.Text = "File: " & _FileName & ControlChars.CrLf & _
                             Function_V & " MOS: " & Val(UPVQuery("SENSe:DATA1?")).ToString("0.00") & ControlChars.CrLf & _
                             "Degraded level: " & Val(UPVQuery("SENSe:FUNCtion:" & Function_V & ":DEGLevel?")).ToString("0.00 dB") & ControlChars.CrLf & _
                             "Average delay: " & Val(UPVQuery("SENSe:FUNCtion:" & Function_V & ":AVGDelay?")).ToString("0.0 ms")
        UPVCommand("MMEMory:LOAD:STATe '" & _WorkingDir & "/previous.set'")
        UPVRemote.CloseUpx()
    End Sub

End Class
