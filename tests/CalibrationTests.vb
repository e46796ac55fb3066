Imports PELLEVO.NetworkTest

''' <summary>
''' Answers the program's dialogs as a user does: a file dialog gets a path typed into its file
''' name box and its Open or Save button pressed; a value entry gets a number and OK.
''' </summary>
Public Module DialogAnswers

    Public Function Choose(ByVal FileName As String) As Func(Of Form, Boolean)
        Return Function(Dialog As Form)
                   Dim Label As Label = Dialog.Controls.OfType(Of Label).FirstOrDefault(Function(L) L.Text = "File name:")
                   If Label Is Nothing Then Return False
                   Dialog.Controls.OfType(Of ComboBox).First(Function(C) C.Top = Label.Top OrElse Math.Abs(C.Top - Label.Top) < 8).Text = FileName
                   Dialog.Controls.OfType(Of Button).First(Function(B) B.Text = "Open" OrElse B.Text = "Save").PerformClick()
                   Return True
               End Function
    End Function

    Public Function Enter(ByVal Value As Double) As Func(Of Form, Boolean)
        Return Function(Dialog As Form)
                   If Not TypeOf Dialog Is ValueEntry Then Return False
                   CType(Dialog, ValueEntry).Value = Value
                   Dialog.DialogResult = DialogResult.OK
                   Return True
               End Function
    End Function

    ''' <summary>A file of that name in the form's working folder.</summary>
    Public Function WorkFile(ByVal Main As Form1, ByVal Name As String) As String
        Return Path.Combine(CStr(ProgramForm.GetField(Main, "WorkingDir")), Name)
    End Function

    ''' <summary>The entry of the form's calibration table for kind (0 mouth, 1 mic, 2 ear) and channel 1 or 2.</summary>
    Public Function Calibration(ByVal Main As Form1, ByVal Kind As Integer, ByVal Channel As Integer) As Form1.CalibrationData
        Return CType(ProgramForm.GetField(Main, "_CalibrationDevice"), Form1.CalibrationData(,))(Kind, Channel - 1)
    End Function

End Module

Public Class CalibrationTests

    ''' <summary>
    ''' Calibrates microphone 1 and, with it as reference, mouth 1 from their buttons, saving
    ''' Mic1.icl and Mouth1.ocl in the working folder.
    ''' </summary>
    Public Shared Sub CalibrateMouth(ByVal Main As Form1)
        ' Each Answer is set before its click, so the file dialog that click opens gets that path.
        ' The microphone is calibrated first because the mouth calibration uses it as the
        ' reference.
        UiThread.Answer = Choose(WorkFile(Main, "Mic1.icl"))
        Main.Mic1CalibrationButton.PerformClick()
        UiThread.Answer = Choose(WorkFile(Main, "Mouth1.ocl"))
        Main.Mouth1CalibrationButton.PerformClick()
    End Sub

    <Fact>
    Public Sub MicrophoneAndMouthCalibrationFilesReadBack()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         ' The lower limit is deliberately fractional, so that the read-back check
                         ' below also covers the decimal part surviving the saved file.
                         Main.LowerFreqUpDown.Value = 200.5D
                         Main.UpperFreqUpDown.Value = 5000D
                         CalibrateMouth(Main)
                         ' The displayed values are kept so they can be compared with what the
                         ' reopened form shows after loading the files.
                         Dim Mic As String = Main.Mic1CalValueTextBox.Text, Mouth As String = Main.Mouth1CalValueTextBox.Text
                         Assert.EndsWith(" dBV for 20 uPa", Mouth)
                         Assert.True(Main.UplinkReferenceSelectButton.Enabled)
                         Dim Folder As String = CStr(ProgramForm.GetField(Main, "WorkingDir"))
                         Main.Close()

                         ' The program is restarted on the same working folder, so the calibration
                         ' can only come back from Mic1.icl and Mouth1.ocl on disk.
                         Main = ProgramForm.Start(Folder)
                         UiThread.Answer = Choose(WorkFile(Main, "Mic1.icl"))
                         Main.OpenMic1FileButton.PerformClick()
                         Assert.Equal(Mic, Main.Mic1CalValueTextBox.Text)
                         ' After only the microphone file has been loaded, the mouth button must
                         ' already be usable, since its reference is back in place.
                         Assert.True(Main.Mouth1CalibrationButton.Enabled)
                         UiThread.Answer = Choose(WorkFile(Main, "Mouth1.ocl"))
                         Main.OpenMouth1FileButton.PerformClick()
                         Assert.Equal(Mouth, Main.Mouth1CalValueTextBox.Text)
                         ' Kind 0, channel 1 is the mouth 1 entry. The limits must match the 200.5
                         ' and 5000 set before calibrating.
                         Assert.Equal(200.5, Calibration(Main, 0, 1).CalLowerFrequency)
                         Assert.Equal(5000.0, Calibration(Main, 0, 1).CalUpperFrequency)
                         Assert.True(File.Exists(Calibration(Main, 0, 1).EqualizationFileName))
                         Main.Close()
                     End Sub)
    End Sub

    ''' <summary>Writes a 16-bit mono wav of a 1 kHz sine of the given peak (full scale 1), 48 kHz.</summary>
    Private Shared Sub WriteTone(ByVal FileName As String, ByVal Peak As Double, ByVal Seconds As Integer)
        ' One 16-bit sample per 1/48000 s. For example, 3 seconds gives 144000 samples, or 288000
        ' data bytes.
        Dim Count As Integer = 48000 * Seconds
        Using Writer As New BinaryWriter(File.Create(FileName))
            Writer.Write("RIFF".ToCharArray())
            ' The RIFF size is the 36 header bytes after this field plus the data bytes.
            Writer.Write(36 + 2 * Count)
            Writer.Write("WAVEfmt ".ToCharArray())
            ' Each Integer is written as 4 little-endian bytes. 16 is the fmt chunk size. &H10001
            ' packs format 1 (PCM) with 1 channel. 96000 is the byte rate, 48000 × 2 bytes.
            ' &H100002 packs a block align of 2 with 16 bits per sample.
            For Each Word As Integer In {16, &H10001, 48000, 96000, &H100002}
                Writer.Write(Word)
            Next
            Writer.Write("data".ToCharArray())
            Writer.Write(2 * Count)
            For i As Integer = 0 To Count - 1
                ' A peak of 0.1 gives an amplitude of about 3277 counts. CShort rounds to the
                ' nearest value.
                Writer.Write(CShort(32767 * Peak * Math.Sin(2 * Math.PI * 1000 * i / 48000)))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub EqualizingASignalWritesItsActiveLevelAndEqualizedFile()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         CalibrateMouth(Main)
                         WriteTone(WorkFile(Main, "tone.wav"), 0.1, 3)
                         UiThread.Answer = Choose(WorkFile(Main, "tone.wav"))
                         Main.UplinkReferenceSelectButton.PerformClick()
                         ' The level file takes the wav file's name with the .cal extension.
                         Dim Cal As String() = File.ReadAllLines(WorkFile(Main, "tone.cal"))
                         Assert.Equal("UPV_1GA62_SCL", Cal(0))
                         ' The window of ±0.3 is centred on -23.01, which is 20·log10(0.1/√2), the
                         ' RMS level in dB of a sine with peak 0.1 relative to full scale.
                         Assert.InRange(Val(Cal(1)), -23.31, -22.71)
                         Assert.InRange(Val(Cal(2)), 95, 100.5)
                         Assert.True(File.Exists(WorkFile(Main, "tone_eq1.wav")))
                         Dim EqCal As String() = File.ReadAllLines(WorkFile(Main, "tone_eq1.cal"))
                         ' The equalized file must carry the same level line as the unequalized
                         ' one.
                         Assert.Equal(Cal(1), EqCal(1))
                         ' The equalization delay line holds the analyzer's AVGDelay reply as it is, in ms.
                         UPVRemote.InitiateUpx("localhost")
                         ' The comparison is to 4 decimal places, with both sides read through
                         ' Val.
                         Assert.Equal(Val(UPVRemote.UPVQuery2("SENSe:FUNCtion:POLQa:AVGDelay?")), Val(EqCal(5)), 4)
                         UPVRemote.CloseUpx()
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub EarCalibrationFillsTheEarRowAndLeavesTheMicrophoneRow()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         UiThread.Answer = Choose(WorkFile(Main, "Ear2.icl"))
                         Main.Ear2CalibrationButton.PerformClick()
                         ' Calibrating ear 2 also fills the second set of ear 2 boxes with the
                         ' same file and value.
                         Assert.Equal(WorkFile(Main, "Ear2.icl"), Main.Ear2CalFileTextBox2.Text)
                         Assert.Equal(Main.Ear2CalValueTextBox.Text, Main.Ear2CalValueTextBox2.Text)
                         ' Single.MaxValue marks an uncalibrated entry. The ear row (kind 2) must
                         ' now hold a real value, while the microphone row (kind 1) of channel 2
                         ' keeps the marker.
                         Assert.True(Calibration(Main, 2, 2).CalValue < Single.MaxValue)
                         Assert.Equal(CDbl(Single.MaxValue), Calibration(Main, 1, 2).CalValue)
                         Main.Close()
                     End Sub)
    End Sub

End Class
