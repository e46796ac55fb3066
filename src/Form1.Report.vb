Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The lines of the report page being printed. Each page is first built as lines of text, then
    ''' drawn.
    ''' </summary>
    Private ReportLines As List(Of String)
    Private ReportPageNumber As Integer

    ''' <summary>
    ''' The columns a report prints of each table, as "Name:Width" (width in characters).
    ''' </summary>
    Private Shared ReadOnly StatisticsColumns() As String = {"No:4", "Measurement:12", "Band:12", "Direction:10", "Signal:24", "Length:7", "MOSAverage:11", "MOSMax:7", "MOSMin:7", "DelayAverage:13", "DelayMax:9", "DelayMin:9"}
    Private Shared ReadOnly ResultColumns() As String = {"No:5", "MOS:6", "Gain:7", "RefLevel:9", "DegLevel:9", "Attenuation:12", "AvgDelay:9", "MinDelay:9", "MaxDelay:9", "SNRRef:7", "SNRDeg:7", "DegradedFile:30"}
    Private Shared ReadOnly DelayStatisticsColumns() As String = {"No:4", "Direction:10", "Signal:24", "Length:7", "SpeedFactor:12", "SubtractDelay:14", "DelayAverage:13", "DelayMax:9", "DelayMin:9", "SNMax:7", "SNMin:7"}
    Private Shared ReadOnly DelayResultColumns() As String = {"No:5", "Time:20", "Delay:9", "SignalToNoise:14", "CrossCorrelationFile:30"}

    ''' <summary>
    ''' Draws one page of a quality or delay report: the statistics rows that ChosenMode picks from
    ''' the table that ReportDataSource names, each followed by its result rows when Details is on.
    ''' The font is sized so that the widest line fits the page.
    ''' </summary>
    Private Sub RPT_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles RPT.PrintPage
        Dim Columns()() As String
        Dim PageFont As Font

        If ReportDataSource = SourceMode.Quality Then
            Columns = {StatisticsColumns, ResultColumns}
        Else
            Columns = {DelayStatisticsColumns, DelayResultColumns}
        End If
        PageFont = ReportFont(e, Math.Max(LineWidth(Columns(0)), If(Details, 4 + LineWidth(Columns(1)), 0)))
        e.HasMorePages = BuildReportPage(Columns, ReportLineCount(e, PageFont))
        DrawReportPage(e, PageFont, ReportLines, If(RPT.HasFooter, "Printed " & Now.ToString("yyyy-MM-dd HH:mm") & "    Page " & ReportPageNumber, Nothing))
        PageFont.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the lines of the next page into ReportLines, at most Capacity of them. The page
    ''' starts at the statistics row CurrentRowIndex, at line CurrentPosition of that row's lines
    ''' (its own line, then its result rows), and both are moved on to where the next page starts.
    ''' The first page carries the heading with operator, DUT and comment as the options say.
    ''' Returns True while lines remain for another page.
    ''' </summary>
    Private Function BuildReportPage(ByVal Columns()() As String, ByVal Capacity As Integer) As Boolean
        Dim Statistics As DataTable
        Dim Relation As String
        Dim Row As DataRow
        Dim Block As List(Of String)
        Dim Count As Integer

        If ReportDataSource = SourceMode.Quality Then
            Statistics = XMLData.Tables("Statistics")
            Relation = "StatisticsResult"
        Else
            Statistics = XMLData.Tables("DelayStatistics")
            Relation = "DelayStatisticsDelayResult"
        End If
        If CurrentRowIndex = 0 And CurrentPosition = 0 Then
            ReportPageNumber = 1
            If ReportDataSource = SourceMode.Quality Then
                ReportLines = ReportHeading("Speech Quality Results", IncludeOperatorCheckBox.Checked, OperatorName, IncludeDUTCheckBox.Checked, TestObject, IncludeCommentCheckBox.Checked, CommentText)
            Else
                ReportLines = ReportHeading("Delay Results", DelayOperatorCheckBox.Checked, OperatorName, DelayDUTCheckBox.Checked, TestObject, DelayCommentCheckBox.Checked, CommentText)
            End If
        Else
            ReportPageNumber += 1
            ReportLines = New List(Of String)
        End If
        ReportLines.Add(TableLine(Nothing, Columns(0)))

        Do While CurrentRowIndex < Statistics.Rows.Count
            Row = Statistics.Rows(CurrentRowIndex)
            If ChosenMode = ReportMode.All OrElse (Not IsDBNull(Row("Select")) AndAlso CBool(Row("Select"))) Then
                Block = New List(Of String) From {TableLine(Row, Columns(0))}
                If Details Then
                    Block.Add("    " & TableLine(Nothing, Columns(1)))
                    For Each Child As DataRow In Row.GetChildRows(Relation)
                        Block.Add("    " & TableLine(Child, Columns(1)))
                    Next
                End If
                Count = Math.Min(Block.Count - CurrentPosition, Capacity - ReportLines.Count)
                If Count <= 0 Then Return True
                ReportLines.AddRange(Block.GetRange(CurrentPosition, Count))
                CurrentPosition += Count
                If CurrentPosition < Block.Count Then Return True
            End If
            CurrentRowIndex += 1
            CurrentPosition = 0
        Loop
        Return False
    End Function

    ''' <summary>
    ''' The first lines of a report: title and date, then operator, DUT and comment where included.
    ''' </summary>
    Friend Shared Function ReportHeading(ByVal Title As String, ByVal IncludeOperator As Boolean, ByVal OperatorName As String, ByVal IncludeDUT As Boolean, ByVal TestObject As ObjectDescription, ByVal IncludeComment As Boolean, ByVal CommentText As String) As List(Of String)
        Dim Lines As New List(Of String) From {Title, "Date: " & Now.ToString("yyyy-MM-dd HH:mm")}
        If IncludeOperator Then Lines.Add("Operator: " & OperatorName)
        If IncludeDUT Then Lines.Add("DUT: " & TestObject.Name & ", Type: " & TestObject.Type & ", Manufacturer: " & TestObject.Manufacturer & ", Serial: " & TestObject.Serial)
        If IncludeComment And CommentText <> String.Empty Then
            Lines.Add("Comment:")
            For Each CommentLine As String In CommentText.Split(ControlChars.Lf)
                Lines.Add("  " & CommentLine.TrimEnd(ControlChars.Cr))
            Next
        End If
        Lines.Add(String.Empty)
        Return Lines
    End Function

    ''' <summary>
    ''' One report line of the given "Name:Width" columns of a row, or their names when Row is
    ''' Nothing. Numbers are printed with two decimals.
    ''' </summary>
    Friend Shared Function TableLine(ByVal Row As DataRow, ByVal Columns() As String) As String
        Dim Line As String = String.Empty
        Dim Value As Object

        For Each Column As String In Columns
            Dim Part() As String = Column.Split(":"c)
            If Row Is Nothing Then
                Value = Part(0)
            Else
                Value = Row(Part(0))
            End If
            If TypeOf Value Is Double Then Value = CDbl(Value).ToString("0.00")
            If TypeOf Value Is Date Then Value = CDate(Value).ToString("yyyy-MM-dd HH:mm:ss")
            Line &= Value.ToString().PadRight(CInt(Part(1)) - 1) & " "
        Next
        Return Line.TrimEnd()
    End Function

    Private Shared Function LineWidth(ByVal Columns() As String) As Integer
        Return Columns.Sum(Function(Column) CInt(Column.Split(":"c)(1)))
    End Function

    ''' <summary>
    ''' A fixed-pitch font of at most 9 points in which a line of the given number of characters
    ''' fits the page's width, as the page's graphics measure it.
    ''' </summary>
    Friend Shared Function ReportFont(ByVal e As PrintPageEventArgs, ByVal Characters As Integer) As Font
        Dim Size As Single = 9
        Dim Width As Single

        Using Probe As New Font(FontFamily.GenericMonospace, Size)
            Width = e.Graphics.MeasureString(New String("0"c, Characters), Probe).Width
        End Using
        If Width > e.MarginBounds.Width Then Size = Size * e.MarginBounds.Width / Width
        Return New Font(FontFamily.GenericMonospace, Size)
    End Function

    Friend Shared Function ReportLineCount(ByVal e As PrintPageEventArgs, ByVal PageFont As Font) As Integer
        Return CInt(Math.Floor(e.MarginBounds.Height / PageFont.GetHeight(e.Graphics)))
    End Function

    ''' <summary>
    ''' Draws the lines from the top of the page's margins and, unless Footer is Nothing, a rule
    ''' and the footer text below the bottom margin.
    ''' </summary>
    Friend Shared Sub DrawReportPage(ByVal e As PrintPageEventArgs, ByVal PageFont As Font, ByVal Lines As List(Of String), ByVal Footer As String)
        Dim Y As Single = e.MarginBounds.Top

        For Each Line As String In Lines
            e.Graphics.DrawString(Line, PageFont, Brushes.Black, e.MarginBounds.Left, Y)
            Y += PageFont.GetHeight(e.Graphics)
        Next
        If Footer IsNot Nothing Then
            e.Graphics.DrawLine(Pens.Black, e.MarginBounds.Left, e.MarginBounds.Bottom + 5, e.MarginBounds.Right, e.MarginBounds.Bottom + 5)
            e.Graphics.DrawString(Footer, PageFont, Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Bottom + 10)
        End If
    End Sub

End Class
