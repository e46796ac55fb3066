Imports System.IO

''' <summary>
''' Holds the header type of a wave file read by WaveFileReader.
''' </summary>
Public Class WaveFile
    ''' <summary>
    ''' What the callers need from a wave file header: the sample rate and the duration. For
    ''' example, 96000 frames at 48000 Hz give a duration of 2.0 s.
    ''' </summary>
    Public Class HeaderData
        Public SamplesPerSecond As Integer
        Public DurationInSeconds As Double
    End Class
End Class

''' <summary>
''' Reads an uncompressed wave file one frame at a time, each frame mixed down to one mono value.
''' Supported are PCM with 8, 16, 24 or 32 bits and IEEE float with 32 or 64 bits, also in the
''' WAVE_FORMAT_EXTENSIBLE wrapper. Chunks may come in any order, and chunks other than "fmt " and
''' "data" are skipped. OpenFile loads the sample data into memory and closes the file at once, so
''' a reader that is never closed does not keep the file locked.
''' </summary>
Public Class WaveFileReader
    Private _Header As New WaveFile.HeaderData
    Private _Data() As Byte = New Byte() {}
    Private _FormatTag As Integer
    Private _Channels As Integer
    Private _BytesPerSample As Integer
    Private _BlockAlign As Integer
    Private _FrameCount As Long
    Private _Position As Long

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Reads the header and the sample data of PathName and sets the position to the first
    ''' frame. Throws an IOException or InvalidDataException for a file that is missing, not a
    ''' RIFF/WAVE file, lacks a "fmt " or "data" chunk, or has an unsupported format.
    ''' </summary>
    Public Sub OpenFile(ByVal PathName As String)
        Dim ChunkId As String
        Dim ChunkSize, ChunkStart, FileLength As Long
        Dim FormatFound As Boolean = False
        Dim DataFound As Boolean = False
        Dim BitsPerSample As Integer
        Dim SampleRate As Long
        Dim DataStart, DataLength As Long

        CloseFile()
        Using Stream As New FileStream(PathName, FileMode.Open, FileAccess.Read, FileShare.Read)
            Dim Reader As New BinaryReader(Stream)
            FileLength = Stream.Length
            If FileLength < 12 Then Throw New InvalidDataException("'" & PathName & "' is not a wave file.")
            If ChunkName(Reader) <> "RIFF" Then Throw New InvalidDataException("'" & PathName & "' is not a RIFF file.")
            Reader.ReadUInt32()
            If ChunkName(Reader) <> "WAVE" Then Throw New InvalidDataException("'" & PathName & "' is not a WAVE file.")
            ' Walks the chunks up to the end of the file; a RIFF size that is wrong does not matter.
            Do While Stream.Position + 8 <= FileLength
                ChunkId = ChunkName(Reader)
                ChunkSize = Reader.ReadUInt32()
                ChunkStart = Stream.Position
                ' A size beyond the end, as some recorders leave it, is cut to the file.
                If ChunkSize > FileLength - ChunkStart Then ChunkSize = FileLength - ChunkStart
                Select Case ChunkId
                    Case "fmt "
                        If ChunkSize < 16 Then Throw New InvalidDataException("'" & PathName & "' has a short fmt chunk.")
                        _FormatTag = Reader.ReadUInt16()
                        _Channels = Reader.ReadUInt16()
                        SampleRate = Reader.ReadUInt32()
                        Reader.ReadUInt32()
                        _BlockAlign = Reader.ReadUInt16()
                        BitsPerSample = Reader.ReadUInt16()
                        ' WAVE_FORMAT_EXTENSIBLE: the real format is the first two bytes of the
                        ' sub-format GUID, 24 bytes into the extension.
                        If _FormatTag = &HFFFE And ChunkSize >= 40 Then
                            Stream.Position = ChunkStart + 24
                            _FormatTag = Reader.ReadUInt16()
                        End If
                        FormatFound = True
                    Case "data"
                        DataStart = ChunkStart
                        DataLength = ChunkSize
                        DataFound = True
                End Select
                ' Chunks are padded to an even length.
                Stream.Position = ChunkStart + ChunkSize + (ChunkSize And 1)
            Loop
            If Not FormatFound Then Throw New InvalidDataException("'" & PathName & "' has no fmt chunk.")
            If Not DataFound Then Throw New InvalidDataException("'" & PathName & "' has no data chunk.")
            If _Channels < 1 Or SampleRate < 1 Then Throw New InvalidDataException("'" & PathName & "' has an invalid format.")
            ' The container size counts, so 24 valid bits in 32-bit words are read as 32-bit
            ' samples; their low byte is zero.
            _BytesPerSample = (BitsPerSample + 7) \ 8
            If _BlockAlign < _Channels * _BytesPerSample Then _BlockAlign = _Channels * _BytesPerSample
            If Not ((_FormatTag = 1 And _BytesPerSample >= 1 And _BytesPerSample <= 4) Or (_FormatTag = 3 And (_BytesPerSample = 4 Or _BytesPerSample = 8))) Then
                Throw New InvalidDataException("'" & PathName & "' has an unsupported format (tag " & _FormatTag.ToString & ", " & BitsPerSample.ToString & " bits).")
            End If
            _FrameCount = DataLength \ _BlockAlign
            Stream.Position = DataStart
            _Data = Reader.ReadBytes(CInt(_FrameCount * _BlockAlign))
            _FrameCount = _Data.Length \ _BlockAlign
        End Using
        _Header = New WaveFile.HeaderData
        _Header.SamplesPerSecond = CInt(SampleRate)
        _Header.DurationInSeconds = _FrameCount / SampleRate
        _Position = 0
    End Sub

    ''' <summary>
    ''' Four bytes read as an ASCII chunk name.
    ''' </summary>
    Private Shared Function ChunkName(ByVal Reader As BinaryReader) As String
        Return System.Text.Encoding.ASCII.GetString(Reader.ReadBytes(4))
    End Function

    ''' <summary>
    ''' Back to the first frame.
    ''' </summary>
    Public Sub Reset()
        _Position = 0
    End Sub

    ''' <summary>
    ''' Releases the sample data. Afterwards FileEnd is True and Length is 0 until the next
    ''' OpenFile.
    ''' </summary>
    Public Sub CloseFile()
        _Data = New Byte() {}
        _FrameCount = 0
        _Position = 0
        _Header = New WaveFile.HeaderData
    End Sub

    Public ReadOnly Property Header() As WaveFile.HeaderData
        Get
            Return _Header
        End Get
    End Property

    ''' <summary>
    ''' True once every frame has been read, and for a reader without a file.
    ''' </summary>
    Public ReadOnly Property FileEnd() As Boolean
        Get
            Return _Position >= _FrameCount
        End Get
    End Property

    ''' <summary>
    ''' Duration in seconds.
    ''' </summary>
    Public ReadOnly Property Length() As Double
        Get
            Return _Header.DurationInSeconds
        End Get
    End Property

    ''' <summary>
    ''' Returns the next frame as the mean of its channels, full scale being ±1 (16-bit -32768
    ''' gives -1.0, 8-bit 255 gives 0.992), and moves on by one frame. Float samples are passed
    ''' as they are. Past the end it returns 0.
    ''' </summary>
    Public Function GetMonoSample() As Double
        Dim Channel As Integer
        Dim Offset As Integer
        Dim Sum As Double = 0.0
        If _Position >= _FrameCount Then Return 0.0
        Offset = CInt(_Position * _BlockAlign)
        For Channel = 0 To _Channels - 1
            Sum += SampleValue(Offset + Channel * _BytesPerSample)
        Next
        _Position += 1
        Return Sum / _Channels
    End Function

    Private Function SampleValue(ByVal Offset As Integer) As Double
        If _FormatTag = 3 Then
            If _BytesPerSample = 4 Then Return BitConverter.ToSingle(_Data, Offset)
            Return BitConverter.ToDouble(_Data, Offset)
        End If
        Select Case _BytesPerSample
            Case 1
                ' 8-bit samples are unsigned with 128 as zero.
                Return (CInt(_Data(Offset)) - 128) / 128.0
            Case 2
                Return BitConverter.ToInt16(_Data, Offset) / 32768.0
            Case 3
                ' Shifting the three bytes into the top of an Integer keeps the sign.
                Return ((CInt(_Data(Offset)) << 8) Or (CInt(_Data(Offset + 1)) << 16) Or (CInt(_Data(Offset + 2)) << 24)) / 2147483648.0
            Case Else
                Return BitConverter.ToInt32(_Data, Offset) / 2147483648.0
        End Select
    End Function
End Class
