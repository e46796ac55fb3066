''' <summary>
''' Shared state and helpers for a measurement run, with Curve as a plain pair of X and Y arrays.
''' ProgramMonitoring keeps the current status, the working directory, a progress pair and a break
''' flag in shared fields. It reports status, errors, progress and trace text through shared events,
''' then pumps the message loop so listeners can redraw. Analyzer commands and queries go through
''' UPVCommand and UPVQuery, which set the break flag when the user picks Abort after an analyzer
''' error. WorkingDirectory must be set before any trace or SCPI logging, because both logs are
''' written under it.
''' </summary>
Public Class Curve
    Public Property XArray() As Double() = New Double() {}
    Public Property YArray() As Double() = New Double() {}
End Class

Public Class ProgramMonitoring

#Region " declarations "

    ''' <summary>
    ''' A finite Double used under the name NaN, so Double.IsNaN returns False for it; test for it
    ''' by equality.
    ''' </summary>
    Public Const NaN As Double = 3.402823466385E+38

#Region " enum statements "
    Public Enum RANDescription
        Undefined = 0
        GSM = 1
        WCDMA = 2
        CDMA2000 = 3
        VoLTE = 4
    End Enum

    Public Enum CodecBandwidth
        Undefined = 0
        Narrowband = 1
        Wideband = 2
        Superwideband = 3
        Fullband = 4
    End Enum

    Public Enum Channels
        Off = 0
        Channel1 = 1
        Channel2 = 2
        Channel2is1 = 3
        Channel1and2 = 4
    End Enum

    Public Enum CompletionCode
        Idle = 0
        Running = 1
        ErrorOccurred = 2
        Completed = 3
        Aborted = 4
        Timeout = 5
        WaitingForTrigger = 6
    End Enum

    Public Enum PathDescription
        Sending = 0
        Receiving = 1
        SendingAndReceiving = 2
        NetworkLoop = 3
        MobileLoop = 4
        Sidetone = 5
        BinauralDifference = 6
    End Enum
#End Region

    Private Shared _CurrentStatus As CompletionCode = CompletionCode.Idle
    Private Shared _WorkingDirectory As String
    ''' <summary>
    ''' Created when the class is first used; one measuring box serves every run, and its
    ''' BreakMeasurement event is handled below.
    ''' </summary>
    Private Shared WithEvents _MeasureBox As New PELLEVO.NetworkTest.Measuring
    Private Shared _BreakMeasurement As Boolean = False

    ''' <summary>
    ''' The flag stays set until EndMeasuring clears it, so loops that poll BreakMeasurement stop at
    ''' their next check.
    ''' </summary>
    Private Shared Sub _MeasureBox_BreakMeasurement() Handles _MeasureBox.BreakMeasurement
        _BreakMeasurement = True
        UPVRemote.EndSweep()
    End Sub

    Private Shared _Progress As Integer
    Private Shared _MaxProgress As Integer

#End Region

#Region " events "

    Public Shared Event ErrorChanged(ByVal ErrorString As String)
    Public Shared Event StatusChanged(ByVal StatusString As String)
    Public Shared Event ProgressBarStateChanged(ByVal State As Double)
    Public Shared Event TraceAppended(ByVal TraceString As String)

#End Region

#Region " methods "

    ''' <summary>
    ''' Waits in 50 ms steps while pumping messages, so it always waits at least one step, even for
    ''' a DelayTime of 0. The modulus gives the elapsed milliseconds across the wrap of TickCount.
    ''' For example, a start of 2147483600 and a current value of -2147483596 differ by -4294967196,
    ''' and adding 4294967296 gives 100 ms.
    ''' </summary>
    Public Shared Sub Sleep(ByVal DelayTime As Long)
        Dim StartTime As Long = Environment.TickCount
        Do
            Threading.Thread.Sleep(50)
            Application.DoEvents()
        Loop Until (Environment.TickCount - StartTime + 4294967296L) Mod 4294967296L > DelayTime
    End Sub

    Public Shared Sub EndMeasuring()
        UPVRemote.EndSweep()
        MeasureBox.Hide()
        _BreakMeasurement = False
    End Sub

    ''' <summary>
    ''' The status is stored before the event is raised; an exception from a handler is written to
    ''' the trace, not rethrown.
    ''' </summary>
    Public Shared Sub WriteStatus(ByVal MyStatus As CompletionCode)
        Try
            _CurrentStatus = MyStatus
            Select Case MyStatus
                Case CompletionCode.Aborted
                    RaiseEvent StatusChanged("Aborted")

                Case CompletionCode.Completed
                    RaiseEvent StatusChanged("Completed")

                Case CompletionCode.ErrorOccurred
                    RaiseEvent StatusChanged("Error")

                Case CompletionCode.Idle
                    RaiseEvent StatusChanged("Idle")

                Case CompletionCode.Running
                    RaiseEvent StatusChanged("Running")

                Case CompletionCode.Timeout
                    RaiseEvent StatusChanged("Timeout")

                Case CompletionCode.WaitingForTrigger
                    RaiseEvent StatusChanged("Waiting for trigger")
            End Select
            Application.DoEvents()
        Catch ex As Exception
            AppendTrace(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' File number 11 is shared with logScpiCommand. TraceAppended is raised only after FileClose,
    ''' so a handler may call AppendTrace again without colliding with the open file.
    ''' </summary>
    Public Shared Sub AppendTrace(ByVal Message As String)
        'Opens the file if it exists or creates a new file if it does not.
        FileOpen(11, WorkingDirectory & "\Trace.log", OpenMode.Append)

        'Writes the value of the variable (Message) to the file. 
        PrintLine(11, Message)

        'Closes the file 
        FileClose(11)
        RaiseEvent TraceAppended(Message)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The log line holds the connection and message separated by a tab, while the trace event gets
    ''' only the message.
    ''' </summary>
    Public Shared Sub logScpiCommand(ByVal Connection As String, ByVal Message As String)
        FileOpen(11, WorkingDirectory & "\SCPI.log", OpenMode.Append)
        PrintLine(11, Connection & vbTab & Message)
        FileClose(11)
        RaiseEvent TraceAppended(Message)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The trace is written before the message box, and the modal box blocks until the user
    ''' confirms it.
    ''' </summary>
    Public Shared Sub ProcessErrorMessage(ByVal Caption As String, ByVal MessageText1 As String, ByVal MessageText2 As String, ByVal StatusText As String)
        MeasureBox.Hide()
        RaiseEvent ErrorChanged(StatusText)
        Application.DoEvents()
        AppendTrace("Error occurred: " & MessageText1)
        MessageBox.Show(MessageText1 & vbCrLf & MessageText2, Caption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Public Shared Sub ChangeError(ByVal StatusText As String)
        RaiseEvent ErrorChanged(StatusText)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Values outside 0 to 100 are dropped without any event.
    ''' </summary>
    Public Shared Sub UpdateProgressBar(ByVal Value As Double)
        If Value >= 0 And Value <= 100 Then
            RaiseEvent ProgressBarStateChanged(Value)
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Same wrap-safe timing as Sleep, but without sleeping, so the loop keeps a processor busy for
    ''' the whole delay.
    ''' </summary>
    Public Shared Sub Delay(ByVal DelayTime As Long)
        Dim StartTime As Long = Environment.TickCount
        Do
            Application.DoEvents()
        Loop Until (Environment.TickCount - StartTime + 4294967296L) Mod 4294967296L > DelayTime
    End Sub

    ''' <summary>
    ''' After an analyzer error, Abort sets the break flag and Continue leaves it unchanged. The
    ''' error info is reset only in this branch.
    ''' </summary>
    Public Shared Sub UPVCommand(ByVal Command As String)
        UPVRemote.UPVCommand2(Command)
        Application.DoEvents()
        If UPVRemote.UPVError = True Then
            ChangeError("UPV Error")
            Dim EM As New UPVErrorMessage
            EM.CommandText = Command
            EM.MessageText = UPVRemote.UPVErrorString
            If EM.ShowDialog() = Windows.Forms.DialogResult.Abort Then
                _BreakMeasurement = True
            End If
            EM.Dispose()
            EM = Nothing
            UPVRemote.ResetUPVErrorInfo()
        End If
    End Sub

    ''' <summary>
    ''' The reply is returned even when an error occurred, and the error info is reset on every
    ''' call.
    ''' </summary>
    Public Shared Function UPVQuery(ByVal Command As String) As String
        Dim RetVal As String = UPVRemote.UPVQuery2(Command)
        Application.DoEvents()
        If UPVRemote.UPVError = True Then
            ChangeError("UPV Error")
            Dim EM As New UPVErrorMessage
            EM.CommandText = Command
            EM.MessageText = UPVRemote.UPVErrorString
            If EM.ShowDialog() = Windows.Forms.DialogResult.Abort Then
                _BreakMeasurement = True
            End If
            EM.Dispose()
            EM = Nothing
        End If
        UPVRemote.ResetUPVErrorInfo()
        Return RetVal
    End Function

#End Region

#Region " properties "

    Public Shared Property WorkingDirectory() As String
        Get
            Return _WorkingDirectory
        End Get
        Set(ByVal Value As String)
            _WorkingDirectory = Value
        End Set
    End Property

    Public Shared ReadOnly Property MeasureBox() As Measuring
        Get
            Return _MeasureBox
        End Get
    End Property

    ''' <summary>
    ''' Set by the measuring box event or by Abort in the error dialog; only EndMeasuring clears it.
    ''' </summary>
    Public Shared ReadOnly Property BreakMeasurement() As Boolean
        Get
            Return _BreakMeasurement
        End Get
    End Property

    ''' <summary>
    ''' Only stored here; setting it raises no event, so a bar changes only through
    ''' UpdateProgressBar.
    ''' </summary>
    Public Shared Property Progress() As Integer
        Set(ByVal Value As Integer)
            _Progress = Value
        End Set
        Get
            Return _Progress
        End Get
    End Property

    Public Shared Property MaxProgress() As Integer
        Set(ByVal Value As Integer)
            _MaxProgress = Value
        End Set
        Get
            Return _MaxProgress
        End Get
    End Property

#End Region

End Class

Public Class AbortException
    Inherits System.Exception

End Class
