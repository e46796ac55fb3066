Imports System.Reflection
Imports PELLEVO.NetworkTest

''' <summary>
''' Creates the program's main form as Sub Main does, with its working folder in a fresh
''' temporary folder, and reaches the form's private members by name.
''' </summary>
Public Module ProgramForm

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>A new Form1 whose Load has run, working in WorkDir (a new temporary folder if Nothing).</summary>
    Public Function Start(Optional ByVal WorkDir As String = Nothing) As Form1
        If WorkDir Is Nothing Then WorkDir = NewFolder()
        Dim Main As New Form1
        SetField(Main, "WorkingDir", WorkDir)
        Main.Show()
        UiThread.Wait(300)
        Return Main
    End Function

    Public Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "nt-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Return Folder
    End Function

    Public Function GetField(ByVal Target As Object, ByVal Name As String) As Object
        Return Target.GetType().GetField(Name, Flags).GetValue(Target)
    End Function

    Public Sub SetField(ByVal Target As Object, ByVal Name As String, ByVal Value As Object)
        Target.GetType().GetField(Name, Flags).SetValue(Target, Value)
    End Sub

    Public Function CallMethod(ByVal Target As Object, ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Try
            Return Target.GetType().GetMethod(Name, Flags, Nothing, Args.Select(Function(A) A.GetType()).ToArray(), Nothing).Invoke(Target, Args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>
    ''' Presses and releases the left mouse button on the grid at X, Y, as the user's mouse does;
    ''' the grid enters first where it has no focus.
    ''' </summary>
    Public Sub ClickGrid(ByVal Grid As DataGrid, ByVal X As Integer, ByVal Y As Integer)
        If Not Grid.ContainsFocus Then CallMethod(Grid, "OnEnter", EventArgs.Empty)
        For Each Name As String In {"OnMouseDown", "OnMouseUp"}
            CallMethod(Grid, Name, New MouseEventArgs(MouseButtons.Left, 1, X, Y, 0))
        Next
        UiThread.Wait(100)
    End Sub

    ''' <summary>Sorts the grid by Column as the user does, with a click on its header.</summary>
    Public Sub SortByHeader(ByVal Grid As DataGrid, ByVal Column As Integer)
        Dim Cell As Rectangle = Grid.GetCellBounds(0, Column)
        ClickGrid(Grid, Cell.Left + 5, Cell.Top - 5)
    End Sub

    ''' <summary>Opens the first row's child rows as the user does: a click on the "+" in its row header, one on the relation link under it.</summary>
    Public Sub OpenFirstRowsChildren(ByVal Grid As DataGrid)
        Dim Row As Rectangle = Grid.GetCellBounds(0, 0)
        ClickGrid(Grid, Row.Left - 3, Row.Top + Row.Height \ 2)
        ClickGrid(Grid, Row.Left + 20, Row.Bottom + 8)
    End Sub

    ''' <summary>
    ''' Makes the path 1 --> 2 electrical and enters its mobile input and decoder values (1000 mV
    ''' each) through their Enter Value buttons. Every later dialog gets ValueEntry 1000 and OK, any
    ''' other dialog (saving the value to a file) Cancel, until the caller sets another answer.
    ''' </summary>
    Public Sub MakeUplinkElectrical(ByVal Main As Form1)
        UiThread.Answer = Function(Dialog As Form)
                              If TypeOf Dialog Is ValueEntry Then CType(Dialog, ValueEntry).Value = 1000
                              Dialog.DialogResult = If(TypeOf Dialog Is ValueEntry, DialogResult.OK, DialogResult.Cancel)
                              Return True
                          End Function
        Main.TabControl1.SelectedTab = Main.TabPage1
        Main.Generator1ElectricRadioButton.Checked = True
        Main.Analyzer2ElectricRadioButton.Checked = True
        Main.MobileInCalEnterButton1.PerformClick()
        Main.DecoderCalEnterButton1.PerformClick()
    End Sub

    ''' <summary>
    ''' Makes 1 --> 2 electrical as MakeUplinkElectrical does, then 2 --> 1 with its encoder and
    ''' mobile output values entered (1000 mV each), and resets the answer.
    ''' </summary>
    Public Sub MakeBothPathsElectrical(ByVal Main As Form1)
        MakeUplinkElectrical(Main)
        Main.TabControl1.SelectedTab = Main.TabPage2
        Main.Generator2ElectricRadioButton.Checked = True
        Main.Analyzer1ElectricRadioButton.Checked = True
        Main.EncoderCalEnterButton1.PerformClick()
        Main.MobileOutCalEnterButton1.PerformClick()
        UiThread.Answer = Nothing
    End Sub

End Module
