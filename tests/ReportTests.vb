Imports System.Drawing.Printing
Imports PELLEVO.NetworkTest

Public Class ReportTests

    ''' <summary>
    ''' Prints the report that Click starts through a preview print controller, answering the
    ''' comment, operator and print dialogs, and returns the lines of each page as Form1 built them.
    ''' </summary>
    Private Shared Function PrintedPages(ByVal Main As Form1, ByVal Click As Action) As List(Of List(Of String))
        ' _RPT comes back as Object, so Report.Document below is resolved late-bound; the
        ' PrintDocument it gives is the one Form1's report prints through.
        Dim Report As Object = ProgramForm.GetField(Main, "_RPT")
        Dim Document As PrintDocument = CType(Report.Document, PrintDocument)
        Dim Pages As New List(Of List(Of String))
        ' Each PrintPage adds a copy of ReportLines as it stands at that moment, so a collected
        ' page keeps its own lines whatever happens to the list afterwards.
        Dim Collect As PrintPageEventHandler = Sub(sender, e) Pages.Add(New List(Of String)(CType(ProgramForm.GetField(Main, "ReportLines"), List(Of String))))
        ' PreviewPrintController renders the pages in memory, so the report runs through every
        ' page without a printer.
        Document.PrintController = New PreviewPrintController
        AddHandler Document.PrintPage, Collect
        ' Fills the operator, DUT and two-line comment dialogs with the values the tests look for,
        ' and returns False for every dialog, so none counts as answered here.
        UiThread.Answer = Function(Dialog As Form)
                              If TypeOf Dialog Is Comment Then CType(Dialog, Comment).Comment = "Line one" & vbCrLf & "Line two"
                              If TypeOf Dialog Is TextEntry Then CType(Dialog, TextEntry).Textstring = "Alice"
                              If TypeOf Dialog Is DUT Then CType(Dialog, DUT).DeviceName = "Phone X"
                              Return False
                          End Function
        Click()
        ' Detached again so that later prints of the same document don't append pages to this
        ' list.
        RemoveHandler Document.PrintPage, Collect
        Return Pages
    End Function

    ''' <summary>Starts on the Results tab with three statistics rows of 30 results each, Details on.</summary>
    Private Shared Function StartWithResults() As Form1
        Dim Main As Form1 = ProgramForm.Start()
        Main.TabControl1.SelectedIndex = 5
        For Each Id As String In {"A", "B", "C"}
            ' Three calls of 30 give 90 result rows, enough to spread the detailed report over
            ' more than one page, as the first test asserts.
            ResultData.AddRows(Main, "Statistics", "Result", Id, 30)
        Next
        Main.IncludeDetailsCheckBox.Checked = True
        Return Main
    End Function

    <Fact>
    Public Sub ReportAllWithDetailsPrintsEveryRowOperatorDUTAndComment()
        UiThread.Run(Sub()
                         Dim Main As Form1 = StartWithResults()
                         Main.IncludeOperatorCheckBox.Checked = True
                         Main.IncludeCommentCheckBox.Checked = True
                         Main.IncludeDUTCheckBox.Checked = True
                         ' With Preview off, Report All prints straight through the document's
                         ' controller instead of opening a preview.
                         Main.PreviewCheckBox.Checked = False
                         Dim Pages = PrintedPages(Main, Sub()
                                                            ' The DUT dialog opened here is filled with "Phone
                                                            ' X" by the answer that PrintedPages sets.
                                                            Main.EditDUTButton.PerformClick()
                                                            Main.ReportAllButton.PerformClick()
                                                        End Sub)
                         Dim Lines As List(Of String) = Pages.SelectMany(Function(Page) Page).ToList()

                         Assert.True(Pages.Count > 1)
                         Assert.Contains("Operator: Alice", Lines)
                         Assert.Contains(Lines, Function(Line) Line.StartsWith("DUT: Phone X,"))
                         ' The comment's two lines, split at the line break, follow the "Comment:"
                         ' line, each indented by two spaces.
                         Assert.Equal({"Comment:", "  Line one", "  Line two"}, Lines.SkipWhile(Function(Line) Line <> "Comment:").Take(3))
                         For Each Row As DataRow In ResultData.Data(Main).Tables("Statistics").Rows
                             ' Fill named the Signal values Signal1 to Signal3; each must print on
                             ' exactly one line, so no statistics row is dropped or repeated
                             ' across a page break.
                             Assert.Single(Lines, Function(Line) Line.Contains(" " & CStr(Row("Signal")) & " "))
                         Next
                         For Each Row As DataRow In ResultData.Data(Main).Tables("Result").Rows
                             ' Each of the 90 DegradedFile values must end exactly one line; the
                             ' leading space makes it match only a whole last field.
                             Assert.Single(Lines, Function(Line) Line.EndsWith(" " & CStr(Row("DegradedFile"))))
                         Next
                         ' The report's row cursor is back at 0 once printing ends, so the next
                         ' report starts with the first row.
                         Assert.Equal(0, ProgramForm.GetField(Main, "CurrentRowIndex"))
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub DelayReportSelectedPrintsOnlyTheSelectedRows()
        UiThread.Run(Sub()
                         Dim Main As Form1 = ProgramForm.Start()
                         Main.TabControl1.SelectedIndex = 7
                         For Each Id As String In {"A", "B", "C"}
                             ResultData.AddRows(Main, "DelayStatistics", "DelayResult", Id, 2)
                         Next
                         ' Only the second statistics row, Signal2, is checked; Fill left Select
                         ' False on the others.
                         ResultData.Data(Main).Tables("DelayStatistics").Rows(1)("Select") = True
                         Main.DelayDetailsCheckBox.Checked = False
                         Main.DelayOperatorCheckBox.Checked = False
                         Main.DelayCommentCheckBox.Checked = False
                         Main.DelayPreviewCheckBox.Checked = False
                         Dim Lines = PrintedPages(Main, Sub() Main.DelayReportSelectedButton.PerformClick()).SelectMany(Function(Page) Page).ToList()

                         Assert.Contains(Lines, Function(Line) Line.Contains(" Signal2 "))
                         Assert.DoesNotContain(Lines, Function(Line) Line.Contains(" Signal1 ") OrElse Line.Contains(" Signal3 ") OrElse Line.Contains("Operator"))
                         Main.Close()
                     End Sub)
    End Sub

    <Fact>
    Public Sub PreviewAfterAPrintShowsTheReport()
        UiThread.Run(Sub()
                         Dim Main As Form1 = StartWithResults()
                         Main.IncludeOperatorCheckBox.Checked = False
                         Main.IncludeCommentCheckBox.Checked = False
                         ' This test doesn't go through PrintedPages, so it sets the preview
                         ' controller itself to keep the first print off a printer.
                         CType(ProgramForm.GetField(Main, "_RPT").Document, PrintDocument).PrintController = New PreviewPrintController
                         Dim SecondPage As Integer = -1
                         ' The print dialog's own OK button; in the preview, the page shown when asked for the second.
                         UiThread.Answer = Function(Dialog As Form)
                                               ' Any other dialog, such as the print dialog, is
                                               ' accepted through its AcceptButton.
                                               If TypeOf Dialog IsNot PrintPreviewDialog Then Dialog.AcceptButton.PerformClick() : Return True
                                               Dim Control As PrintPreviewControl = CType(Dialog, PrintPreviewDialog).PrintPreviewControl
                                               Control.Refresh()
                                               ' StartPage is zero-based, so 1 asks for the second
                                               ' page; reading it back gives what the control
                                               ' accepted.
                                               Control.StartPage = 1
                                               SecondPage = Control.StartPage
                                               Return False
                                           End Function
                         Main.PreviewCheckBox.Checked = False
                         Main.ReportAllButton.PerformClick()
                         ' The second Report All, now with Preview on, runs after a print has
                         ' already used the same document.
                         Main.PreviewCheckBox.Checked = True
                         Main.ReportAllButton.PerformClick()

                         ' SecondPage stays -1 if no preview dialog appeared.
                         Assert.Equal(1, SecondPage)
                         Main.Close()
                     End Sub)
    End Sub

End Class
