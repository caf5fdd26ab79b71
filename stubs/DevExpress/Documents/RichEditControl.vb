' Stand-in for the DevExpress rich-text editor (DevExpress.XtraRichEdit.RichEditControl): a
' RichTextBox that shows and edits a Document (DevExpress.XtraRichEdit.API.Native), loads RTF,
' HTML or text files, gives and takes HTML, and exports the document to PDF.
Imports System.IO
Imports DevExpress.XtraRichEdit.API.Native

Namespace DevExpress.XtraRichEdit

    Public Enum RichEditViewType
        PrintLayout
        Draft
        Simple
    End Enum

    Public Enum DocumentLayoutUnit
        Document
        Twip
        Pixel
    End Enum

    Public Enum RichEditRulerVisibility
        Auto
        Visible
        Hidden
    End Enum

    Public Enum PrintPreviewFormKind
        Bars
        Ribbon
    End Enum

    Public Class RulerOptions
        Public Property Visibility As RichEditRulerVisibility = RichEditRulerVisibility.Auto
    End Class

    Public Class PrintingOptions
        Public Property PrintPreviewFormKind As PrintPreviewFormKind = PrintPreviewFormKind.Ribbon
    End Class

    Public Class RichEditControlOptions
        Public ReadOnly Property HorizontalRuler As New RulerOptions()
        Public ReadOnly Property VerticalRuler As New RulerOptions()
        Public ReadOnly Property Printing As New PrintingOptions()
    End Class

    Public Class RichEditControl
        Inherits RichTextBox

        Private ReadOnly m_doc As New Document()
        Private m_edited, m_showing As Boolean
        Private m_updates As Integer

        ''' <summary>
        ''' Setting ActiveViewType changes nothing shown in this stub, which always draws one
        ''' RichTextBox view; in DevExpress it switches the control between the print layout, draft
        ''' and simple views.
        ''' </summary>
        Public Property ActiveViewType As RichEditViewType = RichEditViewType.PrintLayout
        Public Property LayoutUnit As DocumentLayoutUnit = DocumentLayoutUnit.Document
        ''' <summary>The bar manager whose menus the editor would use; kept only.</summary>
        Public Property MenuManager As Object
        ''' <summary>
        ''' The ruler visibility and print preview settings held here are only stored by the stub
        ''' and never change what is shown, unlike DevExpress, where they show or hide the rulers
        ''' and choose the preview window.
        ''' </summary>
        Public ReadOnly Property Options As New RichEditControlOptions()

        ''' <summary>The document shown, including what the user typed.</summary>
        Public ReadOnly Property Document As Document
            Get
                If m_edited Then
                    RichTextFormats.ReadRtf(Rtf, m_doc)
                    m_edited = False
                End If
                Return m_doc
            End Get
        End Property

        Public Sub BeginUpdate()
            m_updates += 1
        End Sub

        Public Sub EndUpdate()
            m_updates = Math.Max(0, m_updates - 1)
            If m_updates = 0 Then ShowDocument()
        End Sub

        Private Sub ShowDocument()
            If m_updates > 0 Then Return
            m_showing = True
            Try
                Rtf = RichTextFormats.WriteRtf(m_doc)
            Catch
                Text = m_doc.PlainText().Replace(DocItem.ParaEnd, ControlChars.Lf).Replace(DocItem.Obj, " "c)
            Finally
                m_showing = False
                m_edited = False
            End Try
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not m_showing Then m_edited = True
        End Sub

        ''' <summary>Loads an RTF, HTML or plain-text file, told apart by content and extension.</summary>
        Public Sub LoadDocument(fileName As String)
            Dim raw = File.ReadAllText(fileName, System.Text.Encoding.GetEncoding(28591))
            Dim ext = Path.GetExtension(fileName).ToLowerInvariant()
            m_edited = False
            If raw.TrimStart().StartsWith("{\rtf") Then
                RichTextFormats.ReadRtf(raw, m_doc)
            ElseIf ext = ".htm" OrElse ext = ".html" Then
                RichTextFormats.ReadHtml(File.ReadAllText(fileName), m_doc)
            Else
                m_doc.Clear()
                m_doc.Items.AddRange(m_doc.TextItems(File.ReadAllText(fileName), m_doc.DefaultFormat))
                m_doc.Items.Add(New DocItem With {.Ch = DocItem.ParaEnd, .Fmt = m_doc.DefaultFormat})
            End If
            ShowDocument()
        End Sub

        Public Property HtmlText As String
            Get
                Return RichTextFormats.WriteHtml(Document)
            End Get
            Set(value As String)
                RichTextFormats.ReadHtml(value, m_doc)
                m_edited = False
                ShowDocument()
            End Set
        End Property

        Public Sub ExportToPdf(fileName As String, Optional options As DevExpress.XtraPrinting.PdfExportOptions = Nothing)
            DevExpress.XtraPrinting.PageRenderer.SavePdf(RichTextLayout.Pages(Document), fileName, options)
        End Sub
    End Class

End Namespace
