' Wraps one shared UPx.Application connection in shared methods that send SCPI text commands and
' then check the instrument's error queue. InitiateUpx opens the TCP link and must run before the
' others, and CloseUpx clears the connected flag so that a later InitiateUpx reconnects. The start
' and wait methods poll STAT:OPER:COND? every 200 ms until bits &H18 read clear twice in a row, or
' until EndSweep raises the shared stop flag. Instrument errors do not raise exceptions: they set
' a shared error flag and message, which stay set until ResetUPVErrorInfo. UPVStartPlayMeas also
' records two overload flags.
Imports System.Threading

Public Class UPVRemote
    'Variablen
    Shared UPV As New UPx.Application
    ''' <summary>
    ''' Milliseconds. Handed to UPV.Timeout, and with 1000 added it becomes the per-attempt deadline
    ''' in UPVCommand2 and UPVQuery2, so each attempt there can wait about 51 s.
    ''' </summary>
    Private Shared _UPVTimeout As Integer = 50000
    ''' <summary>
    ''' Sticky: methods here only ever set this to True, and only ResetUPVErrorInfo clears it.
    ''' Callers reset it before a sequence so that they see only that sequence's errors.
    ''' </summary>
    Private Shared _UPVError As Boolean = False
    Private Shared _UPVErrorMessage As String
    Private Shared _UPVConnected As Boolean = False
    ''' <summary>
    ''' Set by EndSweep and checked by every polling loop. UPVStartSingle, UPVStartPlayMeas and
    ''' UPVStartRestart clear it when they start, but UPVWaitForTermination does not.
    ''' </summary>
    Private Shared _EndSweep As Boolean = False
    ''' <summary>
    ''' UPVStartPlayMeas recomputes these on each poll and leaves them at their last value
    ''' afterwards. No other method changes them.
    ''' </summary>
    Private Shared _Overload As Boolean = False
    Private Shared _Overload2 As Boolean = False

    Public Sub New()
    End Sub

    'Verz√∂gerung******************************************************************************************************************
    Private Shared Sub Delay(ByVal DelayTime As Long)
        ProgramMonitoring.Delay(DelayTime)
    End Sub

    'Verz√∂gerung******************************************************************************************************************
    Private Shared Sub Snooze(ByVal DelayTime As Long)
        ProgramMonitoring.Sleep(DelayTime)
    End Sub

    'Initialisieren und √∂ffnen***************************************************************************************************
    Public Shared Function InitiateUpx(ByVal Input As String) As Boolean
        Dim ErrorAnswer As String = String.Empty
        Dim Initiated As Boolean = False
        Dim Counter As Integer = 0
        Dim ErrorValue As String
        Try
            'Abbrechen wenn Verbindung schon besteht
            If _UPVConnected Then Return True

            ' Timeout is set only after InitTCP. Any exception from either call or from the loop
            ' below is caught, reported through the error flag, and gives a False return.
            UPV.InitTCP(Input)
            UPV.Timeout = _UPVTimeout
            'Warten bis System ready ist
            Do
                ' Readiness is judged from the error-queue reply, where a leading "0" means no
                ' error is pending. After 10001 tries the loop gives up: False is returned and
                ' _UPVConnected stays False, but the error flag is not set.
                UPV.Write("SYST:ERR?")
                ErrorValue = UPV.Read()
                If ErrorValue.StartsWith("0") Then
                    Initiated = True
                End If
                Counter += 1
            Loop Until Initiated Or Counter > 10000
            _UPVConnected = Initiated
        Catch ex As Exception
            _UPVError = True
            _UPVErrorMessage = "Initialization of UPV remote control failed."
        End Try
        Return Initiated
    End Function

    'Verbindung schliessen*******************************************************************************************************
    Public Shared Sub CloseUpx()
        ' _UPVConnected is not checked here, so UPV.Close is called even when no link is open.
        UPV.Close()
        Delay(200)
        _UPVConnected = False
    End Sub

    'Error Queue clearen*********************************************************************************************************
    Public Shared Sub ClearErrorQueue()
        Dim ErrorCode As String
        ' Reads entries until a reply starts with "0" or comes back empty. The loop has no count
        ' limit.
        Do
            UPV.Write("SYST:ERR?")
            ErrorCode = UPV.Read()
        Loop While ErrorCode <> String.Empty AndAlso Not ErrorCode.StartsWith("0")
    End Sub

    Public Shared Sub UPVCommand2(ByVal CommandString As String)
        Dim Counter As Integer = 0
        Dim TimeOut As Long
        Dim ErrorString As String
        ' The command's own reply is never read; success is judged only from the error queue
        ' below.
        UPV.Write(CommandString)

        ' Makes up to four attempts (Counter 1 to 4). Each re-sends the error query and keeps
        ' reading until it gets a non-empty reply or _UPVTimeout + 1000 ms pass, so the worst case
        ' is about 4 x 51 s.
        Do
            Counter += 1
            TimeOut = Environment.TickCount + _UPVTimeout + 1000
            UPV.Write("Syst:Err?")
            Do
                ErrorString = UPV.Read()
            Loop Until ErrorString <> String.Empty Or Environment.TickCount > TimeOut
        Loop Until ErrorString <> String.Empty Or Counter > 3
        ' An empty reply after all attempts is treated as a lost link rather than as an instrument
        ' error.
        If ErrorString = String.Empty Then
            _UPVError = True
            _UPVErrorMessage = "TCP Connection Fail"
            Return
        End If
        ' A reply passes if it starts with 0 or if it ends with the quoted text No error.
        If Not (ErrorString.StartsWith("0") Or ErrorString.EndsWith("""No error""")) Then
            _UPVError = True
            _UPVErrorMessage = ErrorString
        End If
    End Sub

    Public Shared Sub UPVStartSingle()
        Dim ErrorString, Condition As String
        Dim LastCondition As Integer = 24
        _EndSweep = False

        UPV.Write("*CLS")
        UPV.Write("INIT:CONT OFF")

        ' Exits only once two consecutive readings both have bits &H18 clear, because
        ' LastCondition starts at 24 (&H18). Example: readings 24, 0, 0 are checked as pairs
        ' (24,24), (0,24) and (0,0), so the loop exits on the third poll. Even a first reading of
        ' 0 needs a second poll.
        Do
            Snooze(200)
            ' Condition starts as Nothing, which VB treats as equal to an empty string, so
            ' LastCondition keeps 24 on the first pass.
            If Condition <> String.Empty Then LastCondition = Val(Condition)
            UPV.Write("STAT:OPER:COND?")
            Condition = UPV.Read()
        Loop Until ((Val(Condition) And &H18) = 0 And (LastCondition And &H18) = 0) Or _EndSweep

        ' This read loop has no timeout; it repeats until the instrument sends a non-empty reply.
        UPV.Write("Syst:Err?")
        Do
            ErrorString = UPV.Read()
        Loop Until ErrorString <> String.Empty
        If Not ErrorString.StartsWith("0") Then
            _UPVError = True
            _UPVErrorMessage = ErrorString
        End If


    End Sub

    ''' <summary>
    ''' Waits on a run that was already started; it sends no start command. Because _EndSweep is not
    ''' cleared here, a stop flag left set by an earlier EndSweep ends the wait after the first
    ''' poll.
    ''' </summary>
    Public Shared Sub UPVWaitForTermination()
        Dim ErrorString As String
        Dim Condition As String = String.Empty
        Dim LastCondition As Integer = 24

        Do
            Snooze(200)
            If Condition <> String.Empty Then LastCondition = Val(Condition)
            UPV.Write("STAT:OPER:COND?")
            Condition = UPV.Read()
        Loop Until ((Val(Condition) And &H18) = 0 And (LastCondition And &H18) = 0) Or _EndSweep

        UPV.Write("Syst:Err?")
        Do
            ErrorString = UPV.Read()
        Loop Until ErrorString <> String.Empty

        ' The error reply is logged whether or not it reports an error.
        ProgramMonitoring.logScpiCommand("<- UPV ", "Err = " & ErrorString)
        If Not ErrorString.StartsWith("0") Then
            _UPVError = True
            _UPVErrorMessage = ErrorString
        End If
    End Sub

    Public Shared Sub UPVStartPlayMeas()
        Dim ErrorString As String
        Dim Condition, EventReply As String
        Dim LatchedEvents As Integer
        Condition = String.Empty
        Dim LastCondition As Integer = 24
        _EndSweep = False

        UPV.Write("*CLS")
        UPV.Write("*ESE 1")
        ' These are SCPI transition filters on STAT:OPER: rising edges of bits &H3C (60) are
        ' latched, and falling edges are not.
        UPV.Write("STAT:OPER:NTR 0")
        UPV.Write("STAT:OPER:PTR 60")
        ' In SCPI, reading an event register clears it. So events latched by an earlier run are
        ' discarded before this run starts.
        UPV.Write("STAT:XQUE:EVEN?")
        EventReply = UPV.Read()
        UPV.Write("INIT:CONT RST;*OPC")

        Do
            Snooze(200)
            If Condition <> String.Empty Then LastCondition = Val(Condition)
            UPV.Write("STAT:OPER:COND?")
            Condition = UPV.Read()
            ' This reply is overwritten by the next read and never used.
            UPV.Write("STAT:XQUE:COND?")
            EventReply = UPV.Read()
            UPV.Write("STAT:XQUE:EVEN?")
            EventReply = UPV.Read()
            ' Event bits are ORed into LatchedEvents, so a bit reported on one poll stays counted
            ' on later polls. Example: replies 4 then 8 give 12, and 12 And &HC = &HC, which sets
            ' _Overload; bit 4 alone does not. _Overload2 likewise needs both &H10 and &H20.
            LatchedEvents = LatchedEvents Or Val(EventReply)
            _Overload = ((LatchedEvents And &HC) = &HC)
            _Overload2 = ((LatchedEvents And &H30) = &H30)
        Loop Until ((Val(Condition) And &H18) = 0 And (LastCondition And &H18) = 0) Or _EndSweep Or _Overload Or _Overload2

        ' A normal finish needs no stop. An overload or a requested end forces the run to stop
        ' before the error queue is read.
        If _Overload Or _Overload2 Or _EndSweep Then
            UPV.Write("INIT:FORCE STOP")
        End If

        UPV.Write("Syst:Err?")
        Do
            ErrorString = UPV.Read()
        Loop Until ErrorString <> String.Empty

        If Not ErrorString.StartsWith("0") Then
            _UPVError = True
            _UPVErrorMessage = ErrorString
        End If
        Snooze(200)

    End Sub

    ''' <summary>
    ''' Uses the same start command and polling as UPVStartPlayMeas, without the transition setup or
    ''' the overload tracking.
    ''' </summary>
    Public Shared Sub UPVStartRestart()
        Dim ErrorString As String
        Dim Condition As String
        Dim LastCondition As Integer = 24
        _EndSweep = False

        UPV.Write("*CLS")
        UPV.Write("*ESE 1")
        UPV.Write("INIT:CONT RST;*OPC")
        Do
            Snooze(200)
            If Condition <> String.Empty Then LastCondition = Val(Condition)
            UPV.Write("STAT:OPER:COND?")
            Condition = UPV.Read()
        Loop Until ((Val(Condition) And &H18) = 0 And (LastCondition And &H18) = 0) Or _EndSweep

        UPV.Write("Syst:Err?")
        Do
            ErrorString = UPV.Read()
        Loop Until ErrorString <> String.Empty

        If Not ErrorString.StartsWith("0") Then
            _UPVError = True
            _UPVErrorMessage = ErrorString
        End If


    End Sub

    'UPV-Query*******************************************************************************************************************
    Public Shared Function UPVQuery2(ByVal QueryString As String) As String
        Dim QueryAnswer As String
        Dim ErrorAnswer As String
        Dim Counter As Integer = 0
        Dim TimeOut As Long

        Try
            ' Makes up to four attempts. Each sends the query, waits 50 ms and reads; an empty
            ' read re-sends the query at once, until a reply arrives or _UPVTimeout + 1000 ms
            ' elapse.
            Do
                Counter += 1
                TimeOut = Environment.TickCount + _UPVTimeout + 1000
                UPV.Write(QueryString)
                Delay(50)
                Do
                    QueryAnswer = UPV.Read()
                    If QueryAnswer = String.Empty Then
                        UPV.Write(QueryString)
                    End If
                Loop Until QueryAnswer <> String.Empty Or Environment.TickCount > TimeOut
            Loop Until QueryAnswer <> String.Empty Or Counter > 3
            If QueryAnswer = String.Empty Then
                _UPVError = True
                _UPVErrorMessage = "TCP Connection Fail"
                ' Returns Nothing when the link is lost. The exception path below also ends with
                ' Nothing, because the function has no Return there.
                Return Nothing
            End If

            Counter = 0
            Do
                Counter += 1
                TimeOut = Environment.TickCount + _UPVTimeout + 1000
                UPV.Write("Syst:Err?")
                Do
                    ErrorAnswer = UPV.Read()
                Loop Until ErrorAnswer <> String.Empty Or Environment.TickCount > TimeOut
            Loop Until ErrorAnswer <> String.Empty Or Counter > 3
            If ErrorAnswer = String.Empty Then
                _UPVError = True
                _UPVErrorMessage = "TCP Connection Fail"
                Return Nothing
            End If

            ' An instrument error is flagged, but the answer is still returned. Callers check
            ' UPVError to decide whether to use it.
            If Not ErrorAnswer.StartsWith("0") Then
                _UPVError = True
                _UPVErrorMessage = ErrorAnswer
            End If

            Return QueryAnswer

        Catch ex As Exception
            _UPVError = True
            _UPVErrorMessage = "UPV query error"
        End Try
    End Function

    ''' <summary>
    ''' Count only sizes the array returned when an exception occurs before parsing, which is then
    ''' Count zeros. On success the length follows the reply: "1.5,2,-3" gives {1.5, 2, -3} whatever
    ''' Count is.
    ''' </summary>
    Public Shared Function UPVRealQuery(ByVal QueryString As String, ByVal Count As Integer) As Single()
        Dim ErrorAnswer As String
        Dim i As Integer
        Dim Result As String
        Dim Values(Count - 1) As Single
        Try
            UPV.Write(QueryString)
            Delay(50)
            ' Unlike UPVQuery2, this makes a single read with no retry, so an empty reply parses
            ' to one element of 0.
            Result = UPV.Read()

            UPV.Write("Syst:Err?")
            Do
                ErrorAnswer = UPV.Read()
            Loop Until ErrorAnswer <> String.Empty

            If Not ErrorAnswer.StartsWith("0") Then
                _UPVError = True
                _UPVErrorMessage = ErrorAnswer
            End If

            Dim Result2() As String = Result.Split(CChar(","))
            ReDim Values(Result2.Length - 1)
            For i = 0 To Result2.Length - 1
                ' Val reads the leading number of each field and gives 0 for a field that does not
                ' start with a number.
                Values(i) = CSng(Val(Result2(i)))
            Next
            Return Values
        Catch ex As Exception
            _UPVError = True
            _UPVErrorMessage = "UPVRealQuery Error"
            Return Values
        End Try
    End Function

    Public Shared Sub ResetUPVErrorInfo()
        _UPVError = False
        _UPVErrorMessage = String.Empty
    End Sub

    ''' <summary>
    ''' The stop command is sent only when connected, but the flag is set either way, so a running
    ''' poll loop ends at its next check.
    ''' </summary>
    Public Shared Sub EndSweep()
        If _UPVConnected Then UPV.Write("INIT:FORCE STOP")
        _EndSweep = True
    End Sub

    ''' <summary>
    ''' No reply is read and the error queue is not checked. An error this causes is seen by
    ''' whichever method next queries Syst:Err?.
    ''' </summary>
    Public Shared Sub UPVWrite(ByVal Command As String)
        UPV.Write(Command)
    End Sub

    Public Shared ReadOnly Property UPVError() As Boolean
        Get
            Return _UPVError
        End Get
    End Property

    ''' <summary>
    ''' Holds only the most recent message; each new error overwrites the one before.
    ''' </summary>
    Public Shared ReadOnly Property UPVErrorString() As String
        Get
            Return _UPVErrorMessage
        End Get
    End Property

    Public Shared ReadOnly Property UPVConnected() As Boolean
        Get
            Return _UPVConnected
        End Get
    End Property

    Public Shared ReadOnly Property Overload() As Boolean
        Get
            Return _Overload
        End Get
    End Property

    Public Shared ReadOnly Property Overload2() As Boolean
        Get
            Return _Overload2
        End Get
    End Property

End Class
