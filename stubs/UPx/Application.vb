' STAND-IN, not the real product: the analyzer maker's remote-control library (UPx) together with
' the audio analyzer it drives, both simulated inside this process. No device and no network are
' involved: InitTCP only accepts the local host, Write hands SCPI text to the simulated analyzer
' (Device.vb, Simulation.vb), and Read returns the reply to the oldest unanswered query, waiting
' while that reply is held back by a running measurement (*WAI).
Imports System.IO
Imports System.Threading

Namespace UPx

    Public Class Application
        Private ReadOnly _dev As New Device()
        Private _timeout As Integer = 5000

        Public Sub New()
        End Sub

        ' Milliseconds Read waits at most for a held-back reply.
        Public Property Timeout As Integer
            Get
                Return _timeout
            End Get
            Set(value As Integer)
                _timeout = value
            End Set
        End Property

        Public Sub InitTCP(ByVal Host As String)
            Dim h As String = If(Host, "").Trim().ToLowerInvariant()
            If h <> "localhost" AndAlso h <> "127.0.0.1" AndAlso h <> "::1" Then
                Throw New IOException("UPx stand-in: no analyzer at '" & Host & "'; only localhost is simulated")
            End If
        End Sub

        Public Sub Write(ByVal Message As String)
            SyncLock _dev
                _dev.Write(Message)
            End SyncLock
        End Sub

        Public Function Read() As String
            Dim due As DateTime
            SyncLock _dev
                If Not _dev.HasReply Then Throw New IOException("UPx stand-in: Read without an unanswered query")
                due = _dev.NextDue
            End SyncLock
            Dim limit As DateTime = DateTime.Now.AddMilliseconds(Math.Max(_timeout, 1))
            While DateTime.Now < due
                If DateTime.Now > limit Then Throw New TimeoutException("UPx stand-in: reply not ready within Timeout")
                Thread.Sleep(10)
            End While
            SyncLock _dev
                Return _dev.ReadReply()
            End SyncLock
        End Function

        ' The simulated analyzer keeps its state; later Write/Read calls go on working.
        Public Sub Close()
        End Sub
    End Class

End Namespace
