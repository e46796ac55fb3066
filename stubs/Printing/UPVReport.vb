' Stand-in for the print component of the analyzer maker's library (SELDANOR.UPV.Internal.Printing),
' which cannot be had. It is a small working replacement over System.Drawing.Printing: the owner
' draws each page in the PrintPage event and sets e.HasMorePages while rows remain.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace SELDANOR.UPV.Internal.Printing

    Public Class UPVReport

        ''' <summary>Raised for every page; the owner draws it and sets e.HasMorePages.</summary>
        Public Event PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ''' <summary>Raised when a print or preview run has drawn its last page.</summary>
        Public Event EndPrint()

        Public ReadOnly Document As New PrintDocument

        Public Sub New()
            AddHandler Document.PrintPage, AddressOf DrawPage
            AddHandler Document.EndPrint, Sub(sender, e) RaiseEvent EndPrint()
        End Sub

        ''' <summary>
        ''' Lets the owner draw the page. Mono's printer graphics place and size text in points
        ''' where lines and pages are in hundredths of an inch, so under Mono a printed page is
        ''' drawn into a picture of 100 dots per inch (one dot a page unit) first, and the picture
        ''' is printed.
        ''' </summary>
        Private Sub DrawPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            If Type.GetType("Mono.Runtime") Is Nothing OrElse Document.PrintController.IsPreview Then
                RaiseEvent PrintPage(Me, e)
                Return
            End If
            Dim Bounds As Rectangle = e.PageBounds
            Using Page As New Bitmap(Bounds.Width, Bounds.Height)
                Page.SetResolution(100, 100)
                Using PageGraphics As Graphics = Graphics.FromImage(Page)
                    PageGraphics.Clear(Color.White)
                    Dim PageArgs As New PrintPageEventArgs(PageGraphics, e.MarginBounds, Bounds, e.PageSettings)
                    RaiseEvent PrintPage(Me, PageArgs)
                    e.HasMorePages = PageArgs.HasMorePages
                End Using
                e.Graphics.DrawImage(Page, Bounds)
            End Using
        End Sub

        Public Property Landscape() As Boolean
            Get
                Return Document.DefaultPageSettings.Landscape
            End Get
            Set(ByVal Value As Boolean)
                Document.DefaultPageSettings.Landscape = Value
            End Set
        End Property

        ''' <summary>When set, the owner draws a footer below the bottom margin of each page.</summary>
        Public Property HasFooter() As Boolean

        Public Sub PrintPreview()
            Dim Controller As PrintController = Document.PrintController
            Using Preview As New PrintPreviewDialog
                Preview.Document = Document
                Preview.Bounds = Screen.PrimaryScreen.WorkingArea
                Preview.WindowState = FormWindowState.Maximized
                Upright(Sub() Preview.ShowDialog())
            End Using
            ' Mono's preview leaves a controller of its own on the document, with which a later
            ' Print would only preview again.
            Document.PrintController = Controller
        End Sub

        Public Sub PrintDialog()
            Dim Controller As PrintController = Document.PrintController
            Using Dialog As New System.Windows.Forms.PrintDialog
                Dialog.Document = Document
                If Dialog.ShowDialog() = DialogResult.OK Then Upright(AddressOf Document.Print)
            End Using
            ' Mono's print dialog wraps the document's controller in one with a status dialog, with
            ' which a later preview makes no page.
            Document.PrintController = Controller
        End Sub

        ''' <summary>
        ''' Runs a preview or print of a landscape report as upright pages of the turned size: Mono's
        ''' preview draws every page upright, and CUPS turns the later pages of a landscape print.
        ''' </summary>
        Private Sub Upright(ByVal Run As Action)
            Dim Paper As PaperSize = Document.DefaultPageSettings.PaperSize
            Dim WasLandscape As Boolean = Landscape
            If WasLandscape Then
                Document.DefaultPageSettings.PaperSize = New PaperSize(Paper.PaperName, Paper.Height, Paper.Width)
                Landscape = False
            End If
            Run()
            Document.DefaultPageSettings.PaperSize = Paper
            Landscape = WasLandscape
        End Sub

    End Class

End Namespace
