' Stand-in for the DevExpress PDF document API (DevExpress.Pdf.PdfDocumentProcessor), as used to
' merge several PDF files into one, through PDFsharp; and for DevExpress.Office.Utils.Units.
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Namespace DevExpress.Pdf

    ''' <summary>Collects the pages of PDF files into a new document, written to its file on Dispose.</summary>
    Public Class PdfDocumentProcessor
        Implements IDisposable
        Private m_doc As PdfDocument, m_path As String

        Public Sub CreateEmptyDocument(path As String)
            m_doc = New PdfDocument() : m_path = path
        End Sub

        Public Sub AppendDocument(path As String)
            Using src = PdfReader.Open(path, PdfDocumentOpenMode.Import)
                For Each p As PdfPage In src.Pages
                    m_doc.AddPage(p)
                Next
            End Using
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If m_doc Is Nothing Then Return
            If m_doc.PageCount > 0 Then m_doc.Save(m_path)
            m_doc.Dispose()
            m_doc = Nothing
        End Sub
    End Class

End Namespace

Namespace DevExpress.Office.Utils
    Public NotInheritable Class Units
        ''' <summary>Inches to document units of 1/300 inch.</summary>
        Public Shared Function InchesToDocumentsF(value As Single) As Single
            Return value * 300.0F
        End Function
    End Class
End Namespace
