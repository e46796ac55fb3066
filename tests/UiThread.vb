Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs each test body on one thread of its own that stays for the whole run, as the program's
''' single UI thread would, and answers the modal dialogs that the program opens while the body
''' runs: a timer on that thread finds each modal form and hands it to the test's answer, or, by
''' default, presses a message box's first button and closes any other dialog with OK. The text of every message box is kept in Messages.
''' </summary>
Public Module UiThread

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private Worker As Thread
    Public ReadOnly Messages As New List(Of String)
    Public Answer As Func(Of Form, Boolean)

    Public Sub Run(ByVal Body As Action)
        Dim Failure As Exception = Nothing
        Dim Done As New ManualResetEventSlim(False)
        SyncLock Work
            If Worker Is Nothing Then
                Worker = New Thread(Sub()
                                        For Each Item In Work.GetConsumingEnumerable()
                                            Item()
                                        Next
                                    End Sub)
                Worker.SetApartmentState(ApartmentState.STA)
                Worker.IsBackground = True
                Worker.Start()
            End If
        End SyncLock
        Work.Add(Sub()
                     Dim Answerer As New System.Windows.Forms.Timer With {.Interval = 200}
                     AddHandler Answerer.Tick, AddressOf AnswerDialogs
                     Messages.Clear()
                     Answerer.Start()
                     Try
                         Body()
                     Catch ex As Exception
                         Failure = ex
                     Finally
                         Answerer.Stop()
                         Answerer.Dispose()
                         Answer = Nothing
                         Done.Set()
                     End Try
                 End Sub)
        Done.Wait()
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
    End Sub

    ''' <summary>Lets the UI thread work for the given time, as a waiting user would.</summary>
    Public Sub Wait(ByVal Milliseconds As Integer)
        Dim Until As Date = Date.Now.AddMilliseconds(Milliseconds)
        Do While Date.Now < Until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    Public Function MessageText(ByVal Dialog As Form) As String
        Dim Field As FieldInfo = Dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If Field Is Nothing Then Return Dialog.Text
        Return CStr(Field.GetValue(Dialog))
    End Function

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not Dialog.Modal OrElse Not Dialog.Visible Then Continue For
            Dim IsMessage As Boolean = Dialog.GetType().Name = "MessageBoxForm"
            If IsMessage Then Messages.Add(MessageText(Dialog))
            If Answer IsNot Nothing AndAlso Answer(Dialog) Then Continue For
            Dim Buttons As List(Of Button) = Dialog.Controls.OfType(Of Button).ToList()
            If IsMessage AndAlso Buttons.Count > 0 Then
                Buttons.OrderBy(Function(B) B.Left).First().PerformClick()
            Else
                Dialog.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

End Module
