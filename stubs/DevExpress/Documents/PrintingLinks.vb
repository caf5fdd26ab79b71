' Stand-in for the DevExpress printing system and component links (DevExpress.XtraPrinting
' PrintingSystem/PrintingSystemBase, DevExpress.XtraPrintingLinks PrintableComponentLinkBase):
' a link lays the rows its grid shows out on pages under the report header area it is given,
' and the printing system exports, previews or prints those pages.
Imports System.Drawing.Printing

Namespace DevExpress.XtraPrinting

    Public Delegate Sub CreateAreaEventHandler(sender As Object, e As CreateAreaEventArgs)

    Public Class PrintingSystemBase
        Inherits System.ComponentModel.Component
        ''' <summary>The pages of the document built last.</summary>
        Public ReadOnly Property Pages As New List(Of Page)

        Public Sub ExportToPdf(path As String, Optional options As PdfExportOptions = Nothing)
            PageRenderer.SavePdf(Pages, path, options)
        End Sub
    End Class

    Public Class PrintingSystem
        Inherits PrintingSystemBase
        Private m_preview As PrintPreviewFormEx

        Public ReadOnly Property PreviewFormEx As PrintPreviewFormEx
            Get
                If m_preview Is Nothing OrElse m_preview.IsDisposed Then m_preview = New PrintPreviewFormEx(Me)
                Return m_preview
            End Get
        End Property
    End Class

    ''' <summary>The preview window of a printing system's pages.</summary>
    Public Class PrintPreviewFormEx
        Inherits Form
        Public Sub New(ps As PrintingSystemBase)
            PageRenderer.PreviewForm(ps.Pages, Me)
        End Sub
    End Class

    Public Class PrintableComponentLink
        Inherits DevExpress.XtraPrintingLinks.PrintableComponentLinkBase
        Public Sub New(ps As PrintingSystem)
            MyBase.New(ps)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraPrintingLinks

    Public Class PrintableComponentLinkBase
        Implements IDisposable

        Public Sub New(ps As DevExpress.XtraPrinting.PrintingSystemBase)
            PrintingSystemBase = ps
        End Sub

        Public ReadOnly Property PrintingSystemBase As DevExpress.XtraPrinting.PrintingSystemBase
        ''' <summary>The grid to print: a DataGridView or a control that holds one.</summary>
        Public Property Component As Object
        ''' <summary>In hundredths of an inch.</summary>
        Public Property Margins As New Margins(100, 100, 100, 100)
        Public Property Landscape As Boolean
        Public Property PaperKind As DevExpress.Drawing.Printing.DXPaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Public Property EnablePageDialog As Boolean

        Public Event CreateReportHeaderArea As DevExpress.XtraPrinting.CreateAreaEventHandler

        ''' <summary>Builds the pages: the report header area, then the rows of the component.</summary>
        Public Sub CreateDocument()
            Dim g As New DevExpress.XtraPrinting.BrickGraphics()
            RaiseEvent CreateReportHeaderArea(Me, New DevExpress.XtraPrinting.CreateAreaEventArgs(g))
            Dim headers As IList(Of String) = New List(Of String), rows As IList(Of String()) = New List(Of String())
            DevExpress.XtraPrinting.TableExport.GridTable(Component, headers, rows)
            PrintingSystemBase.Pages.Clear()
            PrintingSystemBase.Pages.AddRange(DevExpress.XtraPrinting.TableExport.TablePages("", headers, rows, PaperKind, Landscape, 0, g, Margins))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
