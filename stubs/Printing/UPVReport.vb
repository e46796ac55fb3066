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
            AddHandler Document.PrintPage, Sub(sender, e) RaiseEvent PrintPage(Me, e)
            AddHandler Document.EndPrint, Sub(sender, e) RaiseEvent EndPrint()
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
            Using Preview As New PrintPreviewDialog
                Preview.Document = Document
                Preview.WindowState = FormWindowState.Maximized
                Preview.ShowDialog()
            End Using
        End Sub

        Public Sub PrintDialog()
            Using Dialog As New System.Windows.Forms.PrintDialog
                Dialog.Document = Document
                If Dialog.ShowDialog() = DialogResult.OK Then Document.Print()
            End Using
        End Sub

    End Class

End Namespace
