' Maintains the form's signal, quality-result and delay-result lists in XMLData, moves them to and
' from XML files, and sets up reports before handing off to RPT for preview or printing. Quality
' results are a Statistics table paired with a Result table, and delay results are DelayStatistics
' paired with DelayResult. Each pair is cleared, saved, loaded and appended together. Files are
' written and read by copying rows column by column, by position, between XMLData and a fresh
' DataSet of the matching structure, so both sides must keep the same column order. The folder of
' the last chosen file is kept in SignalListDir or ResultDir so the next dialog opens there.
' Report methods store the mode, data source, detail flag, comment and operator name in form
' fields before printing starts.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Kept for the form's lifetime. An empty value is what makes the report methods ask for a
    ''' name, so once a name is entered it is reused by every later report, quality or delay.
    ''' </summary>
    Dim OperatorName As String
    ''' <summary>
    ''' Offered as the starting text of the comment dialog in each report, so a comment typed for
    ''' one report carries over to the next unless it is edited.
    ''' </summary>
    Dim CommentText As String
    ''' <summary>
    ''' Written by the report methods just before RPT is asked to preview or print, together with
    ''' ReportDataSource and Details.
    ''' </summary>
    Dim ChosenMode As ReportMode
    Dim ReportDataSource As SourceMode
    Dim Details As Boolean
    ''' <summary>
    ''' Folder that the signal list dialogs open in. It is updated only after a save, load or append
    ''' where the user confirmed the dialog.
    ''' </summary>
    Dim SignalListDir As String
    ''' <summary>
    ''' Shared by the quality (.rlt) and delay (.rld) result dialogs, so choosing a folder for one
    ''' kind also moves the starting folder for the other.
    ''' </summary>
    Dim ResultDir As String

#Region " Manual Editing of Tests "

    ''' <summary>
    ''' Deletes each selected delay statistic together with every DelayResult row that carries the
    ''' same AverageIdentifier, then renumbers the remaining statistics. An empty statistics list
    ''' only shows a message. Any exception during the deletions is reported with one generic
    ''' message box.
    ''' </summary>
    Private Sub ClearSelectedDelayResults()
        Dim CheckRow As Integer
        Dim i As Integer
        Dim DelayDV As DataView
        Dim DeleteRows() As Integer = {}
        Dim DeleteRow As Integer

        ' A separate view over DelayResult is used so that it can be sorted for Find without
        ' changing the order of any view bound to the grid.
        DelayDV = XMLData.DefaultViewManager.CreateDataView(XMLData.Tables("DelayResult"))
        Try
            If XMLData.Tables("DelayStatistics").Rows.Count > 0 Then
                ' Find searches on the sort key, so this sort must be in place before the lookups
                ' below.
                DelayDV.Sort = "AverageIdentifier"
                For CheckRow = 0 To XMLData.Tables("DelayStatistics").Rows.Count - 1
                    ' A Select cell may be DBNull on rows that were never ticked, and such rows
                    ' count as not selected.
                    If Not IsDBNull(XMLData.Tables("DelayStatistics").Rows(CheckRow)("Select")) Then
                        If XMLData.Tables("DelayStatistics").Rows(CheckRow)("Select") Then
                            DeleteRow = DelayDV.Find(XMLData.Tables("DelayStatistics").Rows(CheckRow)("AverageIdentifier"))
                            ' An identifier can match several detail rows. After a delete, the
                            ' view's default row-state filter drops the deleted row, so the next
                            ' Find reaches the following match or returns -1, which ends the loop.
                            While DeleteRow <> -1
                                DelayDV(DeleteRow).Delete()
                                DeleteRow = DelayDV.Find(XMLData.Tables("DelayStatistics").Rows(CheckRow)("AverageIdentifier"))
                            End While
                            ' DeleteRows starts as an empty array rather than Nothing, so the
                            ' growth normally goes through ReDim Preserve. For example, a length
                            ' of 2 becomes an upper bound of 2 and a length of 3, and the new
                            ' index goes into the last slot.
                            If DeleteRows Is Nothing Then
                                ReDim DeleteRows(0)
                            Else
                                ReDim Preserve DeleteRows(DeleteRows.Length)
                            End If
                            DeleteRows(DeleteRows.Length - 1) = CheckRow
                        End If
                    End If
                Next
                ' Deleting from the highest collected index down keeps the lower indexes pointing
                ' at the same rows, even if a deletion shifts the rows after it.
                For i = DeleteRows.Length - 1 To 0 Step -1
                    XMLData.Tables("DelayStatistics").Rows(DeleteRows(i)).Delete()
                Next
                ' Renumbers "No" as 1, 2, 3 … in the table's current row order, closing any gaps
                ' left by the deleted entries.
                For i = 0 To XMLData.Tables("DelayStatistics").Rows.Count - 1
                    XMLData.Tables("DelayStatistics").Rows(i)("No") = i + 1
                Next i
                EnableDelayResultButtons()
            Else
                MessageBox.Show("Results list is empty.", "Clear Selected Results", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("Error deleting selected table rows.", "Clear Selected Results", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Clears both quality tables together, only after the user confirms. The detail rows in Result
    ''' are cleared along with the summaries.
    ''' </summary>
    Private Sub ClearAllResults()
        If MessageBox.Show("Delete all results of PESQ and POLQA measurements?", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            XMLData.Tables("Result").Clear()
            XMLData.Tables("Statistics").Clear()
            EnableMOSResultButtons()
        End If
    End Sub
    ''' <summary>
    ''' Clears both delay tables together, only after the user confirms, and then refreshes the
    ''' delay buttons.
    ''' </summary>
    Private Sub ClearAllDelayResults()
        If MessageBox.Show("Delete all results of delay measurements?", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            XMLData.Tables("DelayResult").Clear()
            XMLData.Tables("DelayStatistics").Clear()
            EnableDelayResultButtons()
        End If
    End Sub

    ''' <summary>
    ''' Same two-pass scheme as the delay results: collect the selected indexes first, delete them
    ''' from the highest down, then renumber "No" from 1 in the list's order.
    ''' </summary>
    Private Sub ClearSelectedSignals()
        Dim CheckRow As Integer
        Dim DeleteRows() As Integer = {}
        Dim i As Integer

        ' EndSignalEdit runs before the Select flags are read.
        EndSignalEdit()
        Try
            For CheckRow = 0 To XMLData.Tables("Signal").Rows.Count - 1
                If Not IsDBNull(XMLData.Tables("Signal").Rows(CheckRow)("Select")) Then
                    ' For example, with rows 1 and 3 ticked, DeleteRows becomes {1, 3}.
                    If XMLData.Tables("Signal").Rows(CheckRow)("Select") Then
                        If DeleteRows Is Nothing Then
                            ReDim DeleteRows(0)
                        Else
                            ReDim Preserve DeleteRows(DeleteRows.Length)
                        End If
                        DeleteRows(DeleteRows.Length - 1) = CheckRow
                    End If
                End If
            Next
            For i = DeleteRows.Length - 1 To 0 Step -1
                ' RemoveAt takes the row out of the collection at once. In the example above, row
                ' 3 goes first and row 1 second; the other order would shift old row 3 to index 2
                ' and remove the wrong row.
                XMLData.Tables("Signal").Rows.RemoveAt(DeleteRows(i))
            Next
            For i = 0 To XMLData.Tables("Signal").Rows.Count - 1
                ' Numbers are written through SignalDataView rather than the table, so they follow
                ' the order the view presents.
                SignalDataView(i)("No") = i + 1
            Next i
            EnableSignalButtons()
        Catch ex As Exception
            MessageBox.Show("Error deleting selected table rows.", "Remove Selected Signals", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' EnableSignalButtons runs whether or not the user confirmed, so the buttons match the list in
    ''' both cases.
    ''' </summary>
    Private Sub ClearAllSignals()
        EndSignalEdit()
        If MessageBox.Show("Remove all signals?", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            XMLData.Tables("Signal").Clear()
        End If
        EnableSignalButtons()
    End Sub

    ''' <summary>
    ''' Copies every signal row into a fresh SignalStructure and writes that DataSet as XML to the
    ''' chosen .sgn file. Values are copied by column index, including the existing "No" numbers.
    ''' Nothing is written if the dialog is cancelled.
    ''' </summary>
    Private Sub SaveSignalList()
        Dim SaveFile As SaveFileDialog
        Dim Data As New SignalStructure
        Dim NewRow As DataRow
        Dim oldRow As DataRow
        Dim i As Integer

        ' SaveFileDialog1 is shared by every save method, which is why the starting folder and
        ' filter are set again each time before it is shown.
        SaveFile = SaveFileDialog1
        SaveFile.InitialDirectory = SignalListDir
        SaveFile.Filter = "Signal list files (*.sgn)|*.sgn"
        If SaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For Each oldRow In XMLData.Tables("Signal").Rows
                NewRow = Data.Tables("Signal").NewRow()
                For i = 0 To oldRow.ItemArray.Length - 1
                    NewRow(i) = oldRow(i)
                Next i
                Data.Tables("Signal").Rows.Add(NewRow)
            Next
            Data.WriteXml(SaveFile.FileName)
            ' Keep only the folder so the next dialog opens there. For example, "C:\Lists\a.sgn"
            ' becomes "C:\Lists" by removing everything from the last backslash or slash.
            SignalListDir = SaveFile.FileName.Remove(SaveFile.FileName.LastIndexOfAny({"\"c, "/"c}), SaveFile.FileName.Length - SaveFile.FileName.LastIndexOfAny({"\"c, "/"c}))
        End If
        SaveFile = Nothing
    End Sub
    ''' <summary>
    ''' Replaces the signal list with the contents of a .sgn file. It asks for confirmation first,
    ''' then clears the list and reads the file. Rows are copied by column index, so "No" values
    ''' come over exactly as saved, without renumbering.
    ''' </summary>
    Private Sub LoadSignalList()
        Dim LoadFile As OpenFileDialog
        Dim Data As New SignalStructure
        Dim NewRow As DataRow
        Dim oldRow As DataRow
        Dim i As Integer

        EndSignalEdit()
        If MessageBox.Show("Replace all signals currently in the list?", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            LoadFile = OpenFileDialog1
            LoadFile.InitialDirectory = SignalListDir
            LoadFile.Filter = "Signal list files (*.sgn)|*.sgn"
            If LoadFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The list is emptied before the file is read.
                XMLData.Tables("Signal").Clear()
                Data.ReadXml(LoadFile.FileName)
                For Each oldRow In Data.Tables("Signal").Rows
                    NewRow = XMLData.Tables("Signal").NewRow()
                    For i = 0 To oldRow.ItemArray.Length - 1
                        NewRow(i) = oldRow(i)
                    Next i
                    XMLData.Tables("Signal").Rows.Add(NewRow)
                Next
                EnableSignalButtons()
                ' Same folder extraction as in SaveSignalList, for example "C:\Lists\a.sgn" gives
                ' "C:\Lists".
                SignalListDir = LoadFile.FileName.Remove(LoadFile.FileName.LastIndexOfAny({"\"c, "/"c}), LoadFile.FileName.Length - LoadFile.FileName.LastIndexOfAny({"\"c, "/"c}))
            End If
            LoadFile = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Adds the signals of a .sgn file after those already in the list, without asking for
    ''' confirmation, and numbers them on from the current row count.
    ''' </summary>
    Private Sub AppendSignalList()
        Dim LoadFile As OpenFileDialog
        Dim Data As New SignalStructure
        Dim NewRow As DataRow
        Dim oldRow As DataRow
        Dim i As Integer
        Dim n As Integer

        LoadFile = OpenFileDialog1
        LoadFile.InitialDirectory = SignalListDir
        LoadFile.Filter = "Signal list files (*.sgn)|*.sgn"
        If LoadFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Data.ReadXml(LoadFile.FileName)
            n = XMLData.Tables("Signal").Rows.Count
            ' Rows are taken in ascending "No" order, so the appended block keeps the file's
            ' numbering order even if the file stores rows differently. For example, with 3
            ' signals present and a file holding numbers 5 and 2, the row numbered 2 becomes 4 and
            ' the row numbered 5 becomes 5.
            For Each oldRow In Data.Tables("Signal").Select("", "No ASC")
                NewRow = XMLData.Tables("Signal").NewRow()
                n = n + 1
                ' Column 0 receives the new number, and the copy below starts at column 1 so that
                ' this number is not overwritten by the file's value.
                NewRow(0) = n
                For i = 1 To oldRow.ItemArray.Length - 1
                    NewRow(i) = oldRow(i)
                Next i
                XMLData.Tables("Signal").Rows.Add(NewRow)
            Next
            EnableSignalButtons()
            SignalListDir = LoadFile.FileName.Remove(LoadFile.FileName.LastIndexOfAny({"\"c, "/"c}), LoadFile.FileName.Length - LoadFile.FileName.LastIndexOfAny({"\"c, "/"c}))
        End If
        LoadFile = Nothing
    End Sub

    ''' <summary>
    ''' Writes the quality results to an .rlt file, Statistics first and then Result, both copied by
    ''' column index into a fresh TableCollection. The check looks only at Statistics, so an empty
    ''' summary table blocks the save even if Result holds rows.
    ''' </summary>
    Private Sub SaveResults()
        Dim SaveFile As SaveFileDialog
        Dim Data As New TableCollection
        Dim NewRow As DataRow
        Dim oldRow As DataRow
        Dim i As Integer

        If XMLData.Tables("Statistics").Rows.Count > 0 Then
            SaveFile = SaveFileDialog1
            SaveFile.InitialDirectory = ResultDir
            SaveFile.Filter = "Results files (*.rlt)|*.rlt"
            If SaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                For Each oldRow In XMLData.Tables("Statistics").Rows
                    NewRow = Data.Tables("Statistics").NewRow()
                    For i = 0 To oldRow.ItemArray.Length - 1
                        NewRow(i) = oldRow(i)
                    Next i
                    Data.Tables("Statistics").Rows.Add(NewRow)
                Next
                For Each oldRow In XMLData.Tables("Result").Rows
                    NewRow = Data.Tables("Result").NewRow()
                    For i = 0 To oldRow.ItemArray.Length - 1
                        NewRow(i) = oldRow(i)
                    Next i
                    Data.Tables("Result").Rows.Add(NewRow)
                Next
                ' WriteXml writes the whole TableCollection, so both tables end up in one file
                ' that LoadResults and AppendResults read back.
                Data.WriteXml(SaveFile.FileName)
                ResultDir = SaveFile.FileName.Remove(SaveFile.FileName.LastIndexOfAny({"\"c, "/"c}), SaveFile.FileName.Length - SaveFile.FileName.LastIndexOfAny({"\"c, "/"c}))
            End If
            SaveFile = Nothing
        Else
            MessageBox.Show("Results list is empty.", "Save Results", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    ''' <summary>
    ''' The delay counterpart of SaveResults. It uses DelayStatistics and DelayResult and the .rld
    ''' extension, and it also starts in the shared ResultDir folder.
    ''' </summary>
    Private Sub SaveDelayResults()
        Dim SaveFile As SaveFileDialog
        Dim Data As New TableCollection
        Dim NewRow As DataRow
        Dim oldRow As DataRow
        Dim i As Integer

        If XMLData.Tables("DelayStatistics").Rows.Count > 0 Then
            SaveFile = SaveFileDialog1
            SaveFile.InitialDirectory = ResultDir
            SaveFile.Filter = "Results files (*.rld)|*.rld"
            If SaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                For Each oldRow In XMLData.Tables("DelayStatistics").Rows
                    NewRow = Data.Tables("DelayStatistics").NewRow()
                    For i = 0 To oldRow.ItemArray.Length - 1
                        NewRow(i) = oldRow(i)
                    Next i
                    Data.Tables("DelayStatistics").Rows.Add(NewRow)
                Next
                For Each oldRow In XMLData.Tables("DelayResult").Rows
                    NewRow = Data.Tables("DelayResult").NewRow()
                    For i = 0 To oldRow.ItemArray.Length - 1
                        NewRow(i) = oldRow(i)
                    Next i
                    Data.Tables("DelayResult").Rows.Add(NewRow)
                Next
                Data.WriteXml(SaveFile.FileName)
                ResultDir = SaveFile.FileName.Remove(SaveFile.FileName.LastIndexOfAny({"\"c, "/"c}), SaveFile.FileName.Length - SaveFile.FileName.LastIndexOfAny({"\"c, "/"c}))
            End If
            SaveFile = Nothing
        Else
            MessageBox.Show("Results list is empty.", "Save Results", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    ''' <summary>
    ''' Replaces the quality results with the contents of an .rlt file. Both tables are cleared
    ''' before the file is read, and rows are copied by column index with their saved numbers.
    ''' </summary>
    Private Sub LoadResults()
        Dim LoadFile As OpenFileDialog
        Dim Data As New TableCollection
        Dim NewRow As DataRow
        Dim oldRow As DataRow
        Dim i As Integer

        If MessageBox.Show("Replace all results currently in the list?", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            LoadFile = OpenFileDialog1
            LoadFile.InitialDirectory = ResultDir
            LoadFile.Filter = "Results files (*.rlt)|*.rlt"
            If LoadFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                XMLData.Tables("Result").Clear()
                XMLData.Tables("Statistics").Clear()
                Data.ReadXml(LoadFile.FileName)
                For Each oldRow In Data.Tables("Statistics").Rows
                    NewRow = XMLData.Tables("Statistics").NewRow()
                    For i = 0 To oldRow.ItemArray.Length - 1
                        NewRow(i) = oldRow(i)
                    Next i
                    XMLData.Tables("Statistics").Rows.Add(NewRow)
                Next
                For Each oldRow In Data.Tables("Result").Rows
                    NewRow = XMLData.Tables("Result").NewRow()
                    For i = 0 To oldRow.ItemArray.Length - 1
                        NewRow(i) = oldRow(i)
                    Next i
                    XMLData.Tables("Result").Rows.Add(NewRow)
                Next
                ResultDir = LoadFile.FileName.Remove(LoadFile.FileName.LastIndexOfAny({"\"c, "/"c}), LoadFile.FileName.Length - LoadFile.FileName.LastIndexOfAny({"\"c, "/"c}))
            End If
            LoadFile = Nothing
            ' This runs after the confirmation even when the file dialog was cancelled, so the
            ' buttons are refreshed in that case too.
            EnableMOSResultButtons()
        End If
    End Sub
    ''' <summary>
    ''' The delay counterpart of LoadResults. Unlike LoadResults, the buttons are refreshed only
    ''' when a file was actually chosen.
    ''' </summary>
    Private Sub LoadDelayResults()
        Dim LoadFile As OpenFileDialog
        Dim Data As New TableCollection
        Dim NewRow As DataRow
        Dim oldRow As DataRow
        Dim i As Integer

        If MessageBox.Show("Replace all delay results currently in the list?", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            LoadFile = OpenFileDialog1
            LoadFile.InitialDirectory = ResultDir
            LoadFile.Filter = "Results files (*.rld)|*.rld"
            If LoadFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                XMLData.Tables("DelayResult").Clear()
                XMLData.Tables("DelayStatistics").Clear()
                Data.ReadXml(LoadFile.FileName)
                For Each oldRow In Data.Tables("DelayStatistics").Rows
                    NewRow = XMLData.Tables("DelayStatistics").NewRow()
                    For i = 0 To oldRow.ItemArray.Length - 1
                        NewRow(i) = oldRow(i)
                    Next i
                    XMLData.Tables("DelayStatistics").Rows.Add(NewRow)
                Next
                For Each oldRow In Data.Tables("DelayResult").Rows
                    NewRow = XMLData.Tables("DelayResult").NewRow()
                    For i = 0 To oldRow.ItemArray.Length - 1
                        NewRow(i) = oldRow(i)
                    Next i
                    XMLData.Tables("DelayResult").Rows.Add(NewRow)
                Next
                EnableDelayResultButtons()
                ResultDir = LoadFile.FileName.Remove(LoadFile.FileName.LastIndexOfAny({"\"c, "/"c}), LoadFile.FileName.Length - LoadFile.FileName.LastIndexOfAny({"\"c, "/"c}))
            End If
            LoadFile = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Appends an .rlt file's quality results to the current lists. The file is read into a
    ''' ResultStructure rather than a TableCollection, and rows are taken in file order without
    ''' sorting. Each table is numbered on from its own current count. For example, with 2
    ''' statistics and 10 results present, a file with 1 statistic and 4 results gives the statistic
    ''' the number 3 and the results 11 to 14.
    ''' </summary>
    Private Sub AppendResults()
        Dim LoadFile As OpenFileDialog
        Dim Data As New ResultStructure
        Dim NewRow As DataRow
        Dim oldRow As DataRow
        Dim i As Integer
        Dim n As Integer

        LoadFile = OpenFileDialog1
        LoadFile.InitialDirectory = ResultDir
        LoadFile.Filter = "Results files (*.rlt)|*.rlt"
        If LoadFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Data.ReadXml(LoadFile.FileName)
            n = XMLData.Tables("Statistics").Rows.Count
            For Each oldRow In Data.Tables("Statistics").Rows
                NewRow = XMLData.Tables("Statistics").NewRow()
                n = n + 1
                ' Only column 0 is replaced with the continuing number; every other column keeps
                ' the value read from the file.
                NewRow(0) = n
                For i = 1 To oldRow.ItemArray.Length - 1
                    NewRow(i) = oldRow(i)
                Next i
                XMLData.Tables("Statistics").Rows.Add(NewRow)
            Next
            ' The counter restarts from the Result table's own count, because the two tables are
            ' numbered independently.
            n = XMLData.Tables("Result").Rows.Count
            For Each oldRow In Data.Tables("Result").Rows
                NewRow = XMLData.Tables("Result").NewRow()
                n = n + 1
                NewRow(0) = n
                For i = 1 To oldRow.ItemArray.Length - 1
                    NewRow(i) = oldRow(i)
                Next i
                XMLData.Tables("Result").Rows.Add(NewRow)
            Next
            EnableMOSResultButtons()
            ResultDir = LoadFile.FileName.Remove(LoadFile.FileName.LastIndexOfAny({"\"c, "/"c}), LoadFile.FileName.Length - LoadFile.FileName.LastIndexOfAny({"\"c, "/"c}))
        End If
        LoadFile = Nothing
    End Sub
    ''' <summary>
    ''' The delay counterpart of AppendResults. It reads into a TableCollection, and DelayStatistics
    ''' and DelayResult are each numbered on from their own current row count.
    ''' </summary>
    Private Sub AppendDelayResults()
        Dim LoadFile As OpenFileDialog
        Dim Data As New TableCollection
        Dim NewRow As DataRow
        Dim oldRow As DataRow
        Dim i As Integer
        Dim n As Integer

        LoadFile = OpenFileDialog1
        LoadFile.InitialDirectory = ResultDir
        LoadFile.Filter = "Results files (*.rld)|*.rld"
        If LoadFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Data.ReadXml(LoadFile.FileName)
            n = XMLData.Tables("DelayStatistics").Rows.Count
            For Each oldRow In Data.Tables("DelayStatistics").Rows
                NewRow = XMLData.Tables("DelayStatistics").NewRow()
                n = n + 1
                ' As in AppendResults, only column 0 is renumbered, and the remaining columns are
                ' copied unchanged from the file.
                NewRow(0) = n
                For i = 1 To oldRow.ItemArray.Length - 1
                    NewRow(i) = oldRow(i)
                Next i
                XMLData.Tables("DelayStatistics").Rows.Add(NewRow)
            Next
            n = XMLData.Tables("DelayResult").Rows.Count
            For Each oldRow In Data.Tables("DelayResult").Rows
                NewRow = XMLData.Tables("DelayResult").NewRow()
                n = n + 1
                NewRow(0) = n
                For i = 1 To oldRow.ItemArray.Length - 1
                    NewRow(i) = oldRow(i)
                Next i
                XMLData.Tables("DelayResult").Rows.Add(NewRow)
            Next
            EnableDelayResultButtons()
            ResultDir = LoadFile.FileName.Remove(LoadFile.FileName.LastIndexOfAny({"\"c, "/"c}), LoadFile.FileName.Length - LoadFile.FileName.LastIndexOfAny({"\"c, "/"c}))
        End If
        LoadFile = Nothing
    End Sub

#End Region

#Region " Tab Reporting "

    ''' <summary>
    ''' Starts a quality report covering all results. It records the mode, source and detail flag,
    ''' optionally asks for a comment and an operator name, and then opens either the preview or the
    ''' print dialog.
    ''' </summary>
    Private Sub ReportAll()
        Dim CommentDialog As Comment
        Dim NameDialog As TextEntry

        ChosenMode = ReportMode.All
        ReportDataSource = SourceMode.Quality
        Details = IncludeDetailsCheckBox.Checked

        ' Detailed quality reports are printed in landscape and plain ones in portrait.
        RPT.Landscape = Details
        RPT.HasFooter = True

        If IncludeCommentCheckBox.Checked Then
            CommentDialog = New Comment
            CommentDialog.Text = "Comment"
            ' The dialog opens with the previous comment. Cancelling keeps that comment unchanged
            ' rather than clearing it.
            CommentDialog.Comment = CommentText
            If CommentDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                CommentText = CommentDialog.Comment
            End If
            ' Forms shown with ShowDialog are not disposed when closed, so each dialog is disposed
            ' explicitly.
            CommentDialog.Dispose()
            CommentDialog = Nothing
        End If

        ' The name is asked for only while OperatorName is empty. A cancelled entry leaves it
        ' empty, so the question comes up again on the next report.
        If IncludeOperatorCheckBox.Checked And OperatorName = String.Empty Then
            NameDialog = New TextEntry
            NameDialog.Text = "Operator Name"
            If NameDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                OperatorName = NameDialog.Textstring
            End If
            NameDialog.Dispose()
            NameDialog = Nothing
        End If

        ' The preview checkbox decides between an on-screen preview and going straight to the
        ' print dialog.
        If PreviewCheckBox.Checked Then
            RPT.PrintPreview()
        Else
            RPT.PrintDialog()
        End If

    End Sub
    ''' <summary>
    ''' Same flow as ReportAll, but with ReportMode.Selected, so only the mode written for RPT
    ''' differs.
    ''' </summary>
    Private Sub ReportSelected()
        Dim CommentDialog As Comment
        Dim NameDialog As TextEntry

        ChosenMode = ReportMode.Selected
        ReportDataSource = SourceMode.Quality
        Details = IncludeDetailsCheckBox.Checked

        RPT.Landscape = Details
        RPT.HasFooter = True

        If IncludeCommentCheckBox.Checked Then
            CommentDialog = New Comment
            CommentDialog.Text = "Comment"
            CommentDialog.Comment = CommentText
            If CommentDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                CommentText = CommentDialog.Comment
            End If
            CommentDialog.Dispose()
            CommentDialog = Nothing
        End If

        If IncludeOperatorCheckBox.Checked And OperatorName = String.Empty Then
            NameDialog = New TextEntry
            NameDialog.Text = "Operator Name"
            If NameDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                OperatorName = NameDialog.Textstring
            End If
            NameDialog.Dispose()
            NameDialog = Nothing
        End If

        If PreviewCheckBox.Checked Then
            RPT.PrintPreview()
        Else
            RPT.PrintDialog()
        End If

    End Sub

#End Region

#Region " Tab Delay Reporting "

    ''' <summary>
    ''' The delay version of ReportAll. It reads the delay tab's own checkboxes but shares
    ''' CommentText and OperatorName with the quality reports.
    ''' </summary>
    Private Sub ReportAllDelay()
        Dim CommentDialog As Comment
        Dim NameDialog As TextEntry

        ChosenMode = ReportMode.All
        ReportDataSource = SourceMode.Delay
        Details = DelayDetailsCheckBox.Checked

        ' Delay reports are always portrait, whatever the detail setting.
        RPT.Landscape = False
        RPT.HasFooter = True

        If DelayCommentCheckBox.Checked Then
            CommentDialog = New Comment
            CommentDialog.Text = "Comment"
            CommentDialog.Comment = CommentText
            If CommentDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                CommentText = CommentDialog.Comment
            End If
            CommentDialog.Dispose()
            CommentDialog = Nothing
        End If

        ' A name entered for a quality report already satisfies this check, so no second prompt
        ' appears here.
        If DelayOperatorCheckBox.Checked And OperatorName = String.Empty Then
            NameDialog = New TextEntry
            NameDialog.Text = "Operator Name"
            If NameDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                OperatorName = NameDialog.Textstring
            End If
            NameDialog.Dispose()
            NameDialog = Nothing
        End If

        If DelayPreviewCheckBox.Checked Then
            RPT.PrintPreview()
        Else
            RPT.PrintDialog()
        End If

    End Sub
    ''' <summary>
    ''' Same as ReportAllDelay except for ReportMode.Selected. The data source is assigned after the
    ''' detail flag here, and nothing in between reads it.
    ''' </summary>
    Private Sub ReportSelectedDelay()
        Dim CommentDialog As Comment
        Dim NameDialog As TextEntry

        ChosenMode = ReportMode.Selected
        Details = DelayDetailsCheckBox.Checked
        ReportDataSource = SourceMode.Delay
        RPT.Landscape = False
        RPT.HasFooter = True

        If DelayCommentCheckBox.Checked Then
            CommentDialog = New Comment
            CommentDialog.Text = "Comment"
            CommentDialog.Comment = CommentText
            If CommentDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                CommentText = CommentDialog.Comment
            End If
            CommentDialog.Dispose()
            CommentDialog = Nothing
        End If

        If DelayOperatorCheckBox.Checked And OperatorName = String.Empty Then
            NameDialog = New TextEntry
            NameDialog.Text = "Operator Name"
            If NameDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                OperatorName = NameDialog.Textstring
            End If
            NameDialog.Dispose()
            NameDialog = Nothing
        End If

        If DelayPreviewCheckBox.Checked Then
            RPT.PrintPreview()
        Else
            RPT.PrintDialog()
        End If

    End Sub

#End Region

    ''' <summary>
    ''' SaveFileDialog1 is one dialog instance reused by all save methods. Each caller sets its own
    ''' filter and starting folder before showing it.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents IncludeDetailsCheckBox As System.Windows.Forms.CheckBox

End Class
