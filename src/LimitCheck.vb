Imports System.IO
Imports System.Drawing.Printing
Imports SELDANOR.UPV.Internal.Printing

''' <summary>
''' Base of the limit check dialogs MOSLimitCheck and DelayLimitCheck. It reads a limit file,
''' checks the statistics rows of XMLData that SelectedIndex names against it into the check table
''' of XMLData, shows each row passed or failed, exports the check to a text file and prints it.
''' A limit file is plain text, one "Name = Value" a line, "#" starts a comment; the names are the
''' extreme value (Minimum or Maximum), Average, Percentile and Pct (the percentage of the
''' percentile). A limit that the file leaves out is not checked.
''' </summary>
Public Class LimitCheck
    Inherits System.Windows.Forms.Form

    Public IncludeComment, IncludeDetails, IncludeDUT, IncludeOperator, Preview As Boolean
    Public CommentText, OperatorName, ExportDirectory As String
    Public TestObject As Form1.ObjectDescription
    Public XMLData As TableCollection
    ''' <summary>The statistics rows to check; Nothing or {-1} when there are none.</summary>
    Public SelectedIndex() As Integer
    ''' <summary>The limit file, MOSLimitFile or DelayLimitFile of the derived dialog.</summary>
    Protected LimitFile As String

    Private ReadOnly Kind, StatisticsTable, CheckTable, Relation, ValueColumn, ExtremeName, ExtremeColumn, AverageColumn As String
    ''' <summary>True when the limits are lower limits (MOS), False for upper limits (delay).</summary>
    Private ReadOnly Lower As Boolean
    Private ReadOnly Columns(), DetailColumns() As String
    Private ReadOnly Limits As New Dictionary(Of String, Double)(StringComparer.OrdinalIgnoreCase)
    Private WithEvents RPT As New UPVReport
    Private ReportLines As List(Of String)
    Private PrintedLines As Integer

    Private FileTextBox As New TextBox With {.Left = 80, .Top = 10, .Width = 490, .ReadOnly = True}
    Private WithEvents BrowseButton As New Button With {.Text = "Browse...", .Left = 580, .Top = 9, .Width = 90}
    Private CheckGrid As New DataGridView With {.Left = 10, .Top = 40, .Width = 660, .Height = 300, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}
    Private WithEvents ExportButton As New Button With {.Text = "Export...", .Left = 400, .Top = 350, .Width = 85}
    Private WithEvents PrintButton As New Button With {.Text = "Print", .Left = 493, .Top = 350, .Width = 85}

    Public Sub New(ByVal Kind As String, ByVal StatisticsTable As String, ByVal CheckTable As String, ByVal Relation As String, ByVal ValueColumn As String, ByVal ExtremeName As String, ByVal ExtremeColumn As String, ByVal AverageColumn As String, ByVal Lower As Boolean, ByVal Columns() As String, ByVal DetailColumns() As String)
        MyBase.New()
        Me.Kind = Kind
        Me.StatisticsTable = StatisticsTable
        Me.CheckTable = CheckTable
        Me.Relation = Relation
        Me.ValueColumn = ValueColumn
        Me.ExtremeName = ExtremeName
        Me.ExtremeColumn = ExtremeColumn
        Me.AverageColumn = AverageColumn
        Me.Lower = Lower
        Me.Columns = Columns
        Me.DetailColumns = DetailColumns
        Dim CloseButton As New Button With {.Text = "Close", .DialogResult = DialogResult.OK, .Left = 586, .Top = 350, .Width = 85}
        Text = Kind & " Limit Check"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(680, 385)
        Controls.AddRange(New Control() {New Label With {.Text = "Limit file:", .Left = 10, .Top = 13, .Width = 70}, FileTextBox, BrowseButton, CheckGrid, ExportButton, PrintButton, CloseButton})
        CancelButton = CloseButton
    End Sub

    ''' <summary>
    ''' Shows the check table and checks the chosen rows against the limit file set by the caller.
    ''' </summary>
    Private Sub LimitCheck_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        XMLData.Tables(CheckTable).Clear()
        CheckGrid.DataSource = XMLData.Tables(CheckTable)
        CheckGrid.Columns("TotalVerdict").DisplayIndex = 0
        FileTextBox.Text = LimitFile
        If LimitFile <> String.Empty AndAlso ReadLimits() Then CheckRows()
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseButton.Click
        Using LoadFile As New OpenFileDialog With {.Title = Kind & " Limit File", .Filter = "Limit files (*.txt)|*.txt|All files (*.*)|*.*"}
            If LimitFile <> String.Empty Then LoadFile.InitialDirectory = Path.GetDirectoryName(LimitFile)
            If LoadFile.ShowDialog() = DialogResult.OK Then
                LimitFile = LoadFile.FileName
                FileTextBox.Text = LimitFile
                XMLData.Tables(CheckTable).Clear()
                If ReadLimits() Then CheckRows()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Reads the limit file into Limits. A file that is missing or can't be read is reported and
    ''' leaves the rows unchecked.
    ''' </summary>
    Private Function ReadLimits() As Boolean
        Limits.Clear()
        Try
            For Each Line As String In File.ReadAllLines(LimitFile)
                Line = Line.Split("#"c)(0).Trim()
                If Line <> String.Empty Then Limits(Line.Split("="c)(0).Trim()) = Val(Line.Split("="c)(1))
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show("Cannot read the limit file """ & LimitFile & """: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the check table with one row per chosen statistics row: the columns both tables have,
    ''' the number of result rows, the extreme value, the average and the Pct percentile of the
    ''' result values, each with its limit and verdict, and the total verdict.
    ''' </summary>
    Private Sub CheckRows()
        Dim Statistics As DataTable = XMLData.Tables(StatisticsTable)
        Dim Check As DataTable = XMLData.Tables(CheckTable)
        Dim Row, CheckRow As DataRow
        Dim Family() As DataRow
        Dim Values() As Double
        Dim Percentile As Object

        If SelectedIndex Is Nothing Then Exit Sub
        For Each Index As Integer In SelectedIndex
            If Index >= 0 And Index < Statistics.Rows.Count Then
                Row = Statistics.Rows(Index)
                CheckRow = Check.NewRow()
                For Each Column As DataColumn In Check.Columns
                    If Statistics.Columns.Contains(Column.ColumnName) Then CheckRow(Column.ColumnName) = Row(Column.ColumnName)
                Next
                ' An average row has no result rows of its own; it takes those of the signal rows sharing its SignalAverageIdentifier.
                Family = {Row}
                If Row.GetChildRows(Relation).Length = 0 AndAlso Statistics.Columns.Contains("SignalAverageIdentifier") AndAlso Not IsDBNull(Row("SignalAverageIdentifier")) Then Family = Statistics.Rows.Cast(Of DataRow).Where(Function(Other) Other("SignalAverageIdentifier").Equals(Row("SignalAverageIdentifier"))).ToArray()
                Values = Family.SelectMany(Function(Member) Member.GetChildRows(Relation)).Where(Function(Child) Not IsDBNull(Child(ValueColumn))).Select(Function(Child) CDbl(Child(ValueColumn))).OrderBy(Function(Value) Value).ToArray()
                CheckRow("Count") = Values.Length
                Percentile = DBNull.Value
                If Limits.ContainsKey("Pct") Then
                    CheckRow("Pct") = Limits("Pct")
                    If Values.Length > 0 Then Percentile = Values(Math.Max(0, CInt(Math.Ceiling(Limits("Pct") / 100 * Values.Length)) - 1))
                End If
                CheckValue(CheckRow, ExtremeName, Row(ExtremeColumn))
                CheckValue(CheckRow, "Average", Row(AverageColumn))
                CheckValue(CheckRow, "Percentile", Percentile)
                CheckRow("TotalVerdict") = If({ExtremeName, "Average", "Percentile"}.Any(Function(Name) CheckRow(Name & "Verdict").Equals("Failed")), "Failed", "Passed")
                Check.Rows.Add(CheckRow)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Puts a value into the check row and, when the limit file has a limit of that name, the
    ''' limit and the verdict: "Passed" when the value lies on the right side of the limit or on
    ''' it, "Failed" otherwise or when there is no value.
    ''' </summary>
    Private Sub CheckValue(ByVal CheckRow As DataRow, ByVal Name As String, ByVal Value As Object)
        CheckRow(Name) = Value
        CheckRow("Check" & Name) = Limits.ContainsKey(Name)
        If Limits.ContainsKey(Name) Then
            CheckRow(Name & If(Lower, "LowerLimit", "UpperLimit")) = Limits(Name)
            If Not IsDBNull(Value) AndAlso If(Lower, CDbl(Value) >= Limits(Name), CDbl(Value) <= Limits(Name)) Then
                CheckRow(Name & "Verdict") = "Passed"
            Else
                CheckRow(Name & "Verdict") = "Failed"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the check table as tab separated text, a line of column names first, to a file
    ''' chosen in ExportDirectory, whose folder becomes the new ExportDirectory.
    ''' </summary>
    Private Sub ExportButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportButton.Click
        Dim Check As DataTable = XMLData.Tables(CheckTable)
        Using SaveFile As New SaveFileDialog With {.Title = Kind & " Limit Check", .FileName = Kind & "Check", .Filter = "Tab Separated Text File (*.txt)|*.txt", .InitialDirectory = ExportDirectory}
            If SaveFile.ShowDialog() = DialogResult.OK Then
                Try
                    File.WriteAllLines(SaveFile.FileName, {String.Join(ControlChars.Tab, Check.Columns.Cast(Of DataColumn).Select(Function(Column) Column.ColumnName))}.Concat(Check.Rows.Cast(Of DataRow).Select(Function(Row) String.Join(ControlChars.Tab, Row.ItemArray))))
                    ExportDirectory = Path.GetDirectoryName(SaveFile.FileName)
                Catch ex As Exception
                    MessageBox.Show("Error during check export.", Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Prints the check, or previews it, with heading, limits, a line per checked row and, when
    ''' IncludeDetails is set, the row's result values.
    ''' </summary>
    Private Sub PrintButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintButton.Click
        ReportLines = Form1.ReportHeading(Text, IncludeOperator, OperatorName, IncludeDUT, TestObject, IncludeComment, CommentText)
        ReportLines.Add("Limit file: " & LimitFile)
        ReportLines.Add("Limits: " & String.Join(", ", Limits.Select(Function(Limit) Limit.Key & " = " & Limit.Value)))
        ReportLines.Add(String.Empty)
        ReportLines.Add(Form1.TableLine(Nothing, Columns))
        For Each CheckRow As DataRow In XMLData.Tables(CheckTable).Rows
            ReportLines.Add(Form1.TableLine(CheckRow, Columns))
            If IncludeDetails Then
                For Each Child As DataRow In XMLData.Tables(StatisticsTable).Rows.Cast(Of DataRow).First(Function(Row) Row("AverageIdentifier").Equals(CheckRow("AverageIdentifier"))).GetChildRows(Relation)
                    ReportLines.Add("    " & Form1.TableLine(Child, DetailColumns))
                Next
            End If
        Next
        PrintedLines = 0
        RPT.Landscape = True
        If Preview Then
            RPT.PrintPreview()
        Else
            RPT.PrintDialog()
        End If
    End Sub

    Private Sub RPT_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles RPT.PrintPage
        Dim PageFont As Font = Form1.ReportFont(e, ReportLines.Max(Function(Line) Line.Length))
        Dim Count As Integer = Math.Min(Form1.ReportLineCount(e, PageFont), ReportLines.Count - PrintedLines)
        Form1.DrawReportPage(e, PageFont, ReportLines.GetRange(PrintedLines, Count), "Printed " & Now.ToString("yyyy-MM-dd HH:mm"))
        PageFont.Dispose()
        PrintedLines += Count
        e.HasMorePages = PrintedLines < ReportLines.Count
    End Sub

    Private Sub RPT_EndPrint() Handles RPT.EndPrint
        PrintedLines = 0
    End Sub

End Class
