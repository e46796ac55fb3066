Imports PELLEVO.NetworkTest

''' <summary>
''' Rows for the results tests put straight into the program's data set, as a measurement run
''' leaves them, and answers for the program's file dialogs.
''' </summary>
Public Module ResultData

    ''' <summary>
    ''' Reads Form1's private XMLData field, the data set holding the statistics and result tables
    ''' that the tests read and change.
    ''' </summary>
    Public Function Data(ByVal Main As Form1) As DataSet
        Return CType(ProgramForm.GetField(Main, "XMLData"), DataSet)
    End Function

    ''' <summary>
    ''' Adds a statistics row with every column filled and Count result rows with the same
    ''' AverageIdentifier, then enables the tab's buttons as a measurement run does.
    ''' </summary>
    Public Function AddRows(ByVal Main As Form1, ByVal Statistics As String, ByVal Results As String, ByVal Id As String, ByVal Count As Integer) As DataRow
        ' The statistics row is added before its results, and each Fill numbers its row from its
        ' own table's count.
        Dim Row As DataRow = Fill(Data(Main).Tables(Statistics), Id)
        For i As Integer = 1 To Count
            Fill(Data(Main).Tables(Results), Id)
        Next
        ' No arguments are passed, so the parameterless method is looked up; any table name other
        ' than "Statistics" takes the delay tab's enable method.
        ProgramForm.CallMethod(Main, If(Statistics = "Statistics", "EnableMOSResultButtons", "EnableDelayResultButtons"))
        Return Row
    End Function

    Private Function Fill(ByVal Table As DataTable, ByVal Id As String) As DataRow
        Dim Row As DataRow = Table.NewRow()
        ' Seed numbers rows per table from 1: the third row added to a table gets 3 in Long
        ' columns, 3.25 in Double columns and text such as "Signal3" in String columns.
        Dim Seed As Integer = Table.Rows.Count + 1
        ' Only Long, Double, Boolean, Date and String columns are filled; a column of any other
        ' type keeps the value NewRow gave it.
        For Each Column As DataColumn In Table.Columns
            If Column.DataType Is GetType(Long) Then Row(Column) = Seed
            If Column.DataType Is GetType(Double) Then Row(Column) = Seed + 0.25
            If Column.DataType Is GetType(Boolean) Then Row(Column) = False
            ' Seed 75 gives 03:01:15; minutes pass 59 from seed 3600, where the Date constructor
            ' throws, far above the 90 rows used here.
            If Column.DataType Is GetType(Date) Then Row(Column) = New Date(2026, 1, 2, 3, Seed \ 60, Seed Mod 60)
            If Column.DataType Is GetType(String) Then Row(Column) = Column.ColumnName & Seed
        Next
        ' AverageIdentifier replaces the text Fill gave it, so every row of one AddRows call
        ' shares Id, which the tests read to see which rows survive.
        Row("AverageIdentifier") = Id
        Table.Rows.Add(Row)
        Return Row
    End Function

    ''' <summary>Every row of the table as the text of all its cells.</summary>
    Public Function Cells(ByVal Table As DataTable, Optional ByVal FromColumn As Integer = 0) As String()
        ' DBNull cells give empty text; FromColumn skips leading cells, such as the row number
        ' that appending changes.
        Return Table.Rows.Cast(Of DataRow).Select(Function(Row) String.Join("|", Row.ItemArray.Skip(FromColumn).Select(Function(Value) Value.ToString()))).ToArray()
    End Function

    ''' <summary>Answers the next file dialog with the given file.</summary>
    Public Sub AnswerFile(ByVal FileName As String)
        ' The answer stays set after the dialog closes, so it also answers later file dialogs
        ' until another answer replaces it.
        UiThread.Answer = Function(Dialog As Form)
                              ' Dialogs without a Save or Open button are passed over by returning
                              ' False.
                              Dim Accept As Button = Dialog.Controls.OfType(Of Button).FirstOrDefault(Function(B) B.Text = "Save" OrElse B.Text = "Open")
                              If Accept Is Nothing Then Return False
                              ' The first editable combo box takes the file name, then the accept
                              ' button is pressed.
                              Dialog.Controls.OfType(Of ComboBox).First(Function(Box) Box.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                              Accept.PerformClick()
                              Return True
                          End Function
    End Sub

End Module

Public Class ResultsTests

    <Fact>
    Public Sub ResultsSavedClearedAndLoadedComeBackWhole()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Main.TabControl1.SelectedIndex = 5
                         ' NewFolder only makes a name, not a folder, so the file lands in the
                         ' temporary folder itself; Path.Combine with one part returns it
                         ' unchanged.
                         Dim FileName As String = Path.Combine(ProgramForm.NewFolder() & "-r.rlt")
                         ResultData.AddRows(Main, "Statistics", "Result", "A", 2)
                         ResultData.AddRows(Main, "Statistics", "Result", "B", 1)
                         ' The cell text of both tables is kept before saving, to compare with
                         ' what loading brings back.
                         Dim Statistics() As String = ResultData.Cells(ResultData.Data(Main).Tables("Statistics"))
                         Dim Results() As String = ResultData.Cells(ResultData.Data(Main).Tables("Result"))
                         ResultData.AnswerFile(FileName)
                         Main.MenuItem24.PerformClick()
                         Main.ClearAllButton.PerformClick()
                         Assert.Equal(0, ResultData.Data(Main).Tables("Result").Rows.Count + ResultData.Data(Main).Tables("Statistics").Rows.Count)
                         ' MenuItem25 loads; the answer AnswerFile set is still in place, so its
                         ' dialog gets the same file.
                         Main.MenuItem25.PerformClick()
                         Assert.Equal(Statistics, ResultData.Cells(ResultData.Data(Main).Tables("Statistics")))
                         Assert.Equal(Results, ResultData.Cells(ResultData.Data(Main).Tables("Result")))
                         ' Loading enables the report buttons as a measurement run does.
                         Assert.True(Main.ReportAllButton.Enabled)
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub DelayResultsSavedAppendedAndLoadedComeBackWhole()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Main.TabControl1.SelectedIndex = 7
                         Dim FileName As String = ProgramForm.NewFolder() & "-d.rld"
                         Dim Tables As DataTableCollection = ResultData.Data(Main).Tables
                         ResultData.AddRows(Main, "DelayStatistics", "DelayResult", "A", 2)
                         ResultData.AddRows(Main, "DelayStatistics", "DelayResult", "B", 1)
                         Dim Statistics() As String = ResultData.Cells(Tables("DelayStatistics"))
                         Dim Results() As String = ResultData.Cells(Tables("DelayResult"))
                         ResultData.AnswerFile(FileName)
                         ' MenuItem36 saves both delay tables to FileName.
                         Main.MenuItem36.PerformClick()
                         Main.DelayClearAllButton.PerformClick()
                         Assert.Equal(0, Tables("DelayResult").Rows.Count + Tables("DelayStatistics").Rows.Count)

                         ' Append continues the numbering of the rows there and keeps every other column.
                         ResultData.AddRows(Main, "DelayStatistics", "DelayResult", "C", 1)
                         ResultData.AnswerFile(FileName)
                         ' MenuItem38 appends the file's rows after C's rows, which Fill numbered
                         ' 1.
                         Main.MenuItem38.PerformClick()
                         ' C keeps No 1 and the file's two statistics rows become 2 and 3; C's one
                         ' result stays 1 and the file's three become 2 to 4.
                         Assert.Equal({1L, 2L, 3L}, Tables("DelayStatistics").Rows.Cast(Of DataRow).Select(Function(Row) CLng(Row("No"))).ToArray())
                         Assert.Equal({1L, 2L, 3L, 4L}, Tables("DelayResult").Rows.Cast(Of DataRow).Select(Function(Row) CLng(Row("No"))).ToArray())
                         ' Substring from the first "|" drops the old No but keeps the separator,
                         ' so the appended side, cut from column 1 and past C's row, gets "|" put
                         ' back in front.
                         Assert.Equal(Statistics.Select(Function(Line) Line.Substring(Line.IndexOf("|"))), ResultData.Cells(Tables("DelayStatistics"), 1).Skip(1).Select(Function(Line) "|" & Line))
                         Assert.Equal(Results.Select(Function(Line) Line.Substring(Line.IndexOf("|"))), ResultData.Cells(Tables("DelayResult"), 1).Skip(1).Select(Function(Line) "|" & Line))

                         ' Load replaces them all with the file's rows.
                         ResultData.AnswerFile(FileName)
                         Main.MenuItem37.PerformClick()
                         ' Load drops C and restores the file's rows with their saved numbers.
                         Assert.Equal(Statistics, ResultData.Cells(Tables("DelayStatistics")))
                         Assert.Equal(Results, ResultData.Cells(Tables("DelayResult")))
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub ExportWritesTheHeadersAndALinePerRow()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Dim Folder As String = ProgramForm.NewFolder()
                         ' Created here, unlike the names NewFolder gives elsewhere, because both
                         ' export files go inside it.
                         Directory.CreateDirectory(Folder)
                         ResultData.AddRows(Main, "Statistics", "Result", "A", 2)
                         ResultData.AddRows(Main, "DelayStatistics", "DelayResult", "B", 3)
                         Main.TabControl1.SelectedIndex = 5
                         ResultData.AnswerFile(Path.Combine(Folder, "mos.txt"))
                         Main.ExportButton.PerformClick()
                         Main.TabControl1.SelectedIndex = 7
                         ResultData.AnswerFile(Path.Combine(Folder, "delay.txt"))
                         Main.DelayExportButton.PerformClick()

                         Dim Lines() As String = File.ReadAllLines(Path.Combine(Folder, "mos.txt"))
                         ' A title, a header and one statistics row, then a title, a header and
                         ' A's two results make 7 lines.
                         Assert.Equal(7, Lines.Length)
                         Assert.Equal({"Statistics", "Result"}, {Lines(0), Lines(3)})
                         Assert.StartsWith("No." & vbTab & "Measurement" & vbTab & "Bandwidth", Lines(1))
                         Assert.StartsWith("1" & vbTab & "Measurement1" & vbTab & "Band1", Lines(2))
                         Assert.Equal(22, Lines(4).Split(vbTab).Length)
                         ' The first field of each result line is its No, counting from 1.
                         Assert.Equal({"1", "2"}, {Lines(5).Split(vbTab)(0), Lines(6).Split(vbTab)(0)})
                         Lines = File.ReadAllLines(Path.Combine(Folder, "delay.txt"))
                         ' B's one statistics row and three results give 3 + 5 = 8 lines.
                         Assert.Equal(8, Lines.Length)
                         Assert.Equal({"Delay Statistics", "Delay Result"}, {Lines(0), Lines(3)})
                         ' Data lines have as many fields as their header, for the statistics row
                         ' and for the last result.
                         Assert.Equal(Lines(1).Split(vbTab).Length, Lines(2).Split(vbTab).Length)
                         Assert.Equal(Lines(4).Split(vbTab).Length, Lines(7).Split(vbTab).Length)
                         Assert.DoesNotContain("Error during results export.", UiThread.Messages)
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub ClearSelectedAndMarkedRemoveThoseRowsWithTheirResults()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Main.TabControl1.SelectedIndex = 5
                         Dim Tables As DataTableCollection = ResultData.Data(Main).Tables
                         For Each Id As String In {"A", "B", "C"}
                             ResultData.AddRows(Main, "Statistics", "Result", Id, 2)
                         Next
                         ' With none of them checked, Clear Selected deletes nothing and reports no error.
                         Main.ClearSelectedButton.PerformClick()
                         Assert.Equal(3, Tables("Statistics").Rows.Count)
                         ' MenuItem1 checks every statistics row; MenuItem2 unchecks them again,
                         ' so only B, row 1, is checked for Clear Selected.
                         Main.MenuItem1.PerformClick()
                         Assert.All(Tables("Statistics").Rows.Cast(Of DataRow), Sub(Row) Assert.True(CBool(Row("Select"))))
                         Main.MenuItem2.PerformClick()
                         Tables("Statistics").Rows(1)("Select") = True
                         Main.ClearSelectedButton.PerformClick()
                         ' Row 0, A, is made the marked row for Clear Marked, which leaves only C.
                         Main.ResultsDataGrid.CurrentRowIndex = 0
                         Main.ClearMarkedButton.PerformClick()
                         Assert.Equal("C", Tables("Statistics").Rows(0)("AverageIdentifier"))
                         ' C is renumbered from 3 to 1 once the rows ahead of it are gone.
                         Assert.Equal(1L, Tables("Statistics").Rows(0)("No"))
                         ' The results of A and B go with their statistics rows.
                         Assert.Equal({"C", "C"}, Tables("Result").Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("AverageIdentifier"))).ToArray())
                         Assert.Empty(UiThread.Messages)
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub ClearMarkedOnTheDelayTabRemovesTheMarkedDelayRow()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Main.TabControl1.SelectedIndex = 7
                         Dim Tables As DataTableCollection = ResultData.Data(Main).Tables
                         For Each Id As String In {"A", "B", "C", "D"}
                             ResultData.AddRows(Main, "DelayStatistics", "DelayResult", Id, 2)
                         Next
                         Main.DelayClearSelectedButton.PerformClick()
                         Assert.Equal(4, Tables("DelayStatistics").Rows.Count)
                         ' MenuItem28 checks every delay row and MenuItem29 unchecks them, so only
                         ' D, checked next, is cleared.
                         Main.MenuItem28.PerformClick()
                         Main.MenuItem29.PerformClick()
                         Tables("DelayStatistics").Rows(3)("Select") = True
                         Main.DelayClearSelectedButton.PerformClick()
                         ' Row 1, B, is marked, leaving A and C, renumbered 1 and 2.
                         Main.DelayResultDataGrid.CurrentRowIndex = 1
                         Main.DelayClearMarkedButton8.PerformClick()
                         Assert.Equal({"A", "C"}, Tables("DelayStatistics").Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("AverageIdentifier"))).ToArray())
                         Assert.Equal({1L, 2L}, Tables("DelayStatistics").Rows.Cast(Of DataRow).Select(Function(Row) CLng(Row("No"))).ToArray())
                         Assert.Equal({"A", "A", "C", "C"}, Tables("DelayResult").Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("AverageIdentifier"))).ToArray())
                         Assert.Empty(UiThread.Messages)
                         Main.Close()
                     End Sub)
    End Sub

    ''' <summary>
    ''' Adds the statistics rows A, B and C with a result row each, gives A the highest Column
    ''' value, sorts the grid by a click on Column's header and marks the first row shown, B. Check
    ''' Marked must then check B, and Clear Marked remove B with its result.
    ''' </summary>
    Private Shared Sub AssertMarkedActionsTakeB(ByVal Main As Form1, ByVal Tab As Integer, ByVal Grid As DataGrid, ByVal Statistics As String, ByVal Results As String, ByVal Column As String, ByVal CheckButton As Button, ByVal CheckTable As String, ByVal ClearButton As Button)
        Dim Tables As DataTableCollection = ResultData.Data(Main).Tables
        For Each Id As String In {"A", "B", "C"}
            ResultData.AddRows(Main, Statistics, Results, Id, 1)
        Next
        ' Fill gave B and C their seeds 2 and 3 (plus 0.25 in a Double column), so with A at 99
        ' the header sort shows B first while A stays table row 0.
        Tables(Statistics).Rows(0)(Column) = 99
        Main.TabControl1.SelectedIndex = Tab
        UiThread.Wait(200)
        ProgramForm.SortByHeader(Grid, Tables(Statistics).Columns(Column).Ordinal)
        Dim Cell As Rectangle = Grid.GetCellBounds(0, 0)
        ' A click inside the first cell of the first row shown makes B the grid's current row.
        ProgramForm.ClickGrid(Grid, Cell.Left + 5, Cell.Top + Cell.Height \ 2)
        Dim Checked As String = Nothing
        UiThread.Answer = Function(Dialog As Form)
                              If Not TypeOf Dialog Is LimitCheck Then Return False
                              ' Records which rows the check table holds when the limit check
                              ' dialog opens, then closes it with OK.
                              Checked = String.Join(",", Tables(CheckTable).Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("AverageIdentifier"))))
                              Dialog.DialogResult = DialogResult.OK
                              Return True
                          End Function
        CheckButton.PerformClick()
        ' Only B, the row shown first, reaches the check, not A, which is table row 0.
        Assert.Equal("B", Checked)
        ClearButton.PerformClick()
        For Each Table As String In {Statistics, Results}
            ' Clear Marked removes B and its result from both tables.
            Assert.Equal({"A", "C"}, Tables(Table).Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("AverageIdentifier"))).ToArray())
        Next
    End Sub

    <Fact>
    Public Sub MarkedActionsTakeTheRowShownInAGridSortedByAHeader()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Dim WorkDir As String = CStr(ProgramForm.GetField(Main, "WorkingDir"))
                         ' Both limit files are pointed into the test's working folder.
                         ProgramForm.SetField(Main, "MOSLimitFile", Path.Combine(WorkDir, "MOSLimits.txt"))
                         ProgramForm.SetField(Main, "DelayLimitFile", Path.Combine(WorkDir, "DelayLimits.txt"))
                         ' Tab 5 holds the MOS results, tab 7 the delay results.
                         AssertMarkedActionsTakeB(Main, 5, Main.ResultsDataGrid, "Statistics", "Result", "MOSAverage", Main.MOSCheckMarkedButton, "MOSCheck", Main.ClearMarkedButton)
                         AssertMarkedActionsTakeB(Main, 7, Main.DelayResultDataGrid, "DelayStatistics", "DelayResult", "DelayAverage", Main.DelayCheckMarkedButton, "DelayCheck", Main.DelayClearMarkedButton8)
                         Assert.Empty(UiThread.Messages)
                         Main.Close()
                     End Sub)
    End Sub

End Class
