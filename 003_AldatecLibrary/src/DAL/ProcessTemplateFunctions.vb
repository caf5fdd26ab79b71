' Turns the stored worksheet template into a PDF for one job. The template bytes and file name are
' read through ProcessTemplateUtils and written to a working folder. The file is loaded into a
' DevExpress RichEditControl, handed with the job id to BookingTagsTranslation.Translate, and
' exported to PDF. The return value doubles as a status: the PDF path on success, an empty string
' when there is no template row or the save dialog is cancelled, or "ERROR:" plus the exception
' message after logging.
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Windows.Forms
Namespace DAL
Public Class ProcessTemplateFunctions
 
    ''' <summary>
    ''' Output naming has a fixed priority: AskSavePDF shows a dialog and ignores both naming flags.
    ''' Otherwise useBookingIDAsFileName beats UseTemplateFileNameForPDF, and with neither flag set
    ''' a generated unique name is used.
    ''' </summary>
    Public Shared Function processWorksheetTemplate(ByVal JobId As Long, Optional ByVal AskSavePDF As Boolean = False, Optional ByVal ExportPath As String = "", _
                                                    Optional ByVal UseTemplateFileNameForPDF As Boolean = False, Optional ByVal useBookingIDAsFileName As Boolean = False) As String
        Try
            Dim dt As DataTable = Nothing
            Dim bytes As Byte() = Nothing
            Dim FileName As String = ""
            dt = ProcessTemplateUtils.getWorksheetTemplateContent
            ' Only the first settings row is used; with no row there is nothing to render, so an
            ' empty string comes back rather than an error.
            If dt.Rows.Count = 0 Then Return ""
            bytes = DirectCast(dt.Rows(0)("WorksheetTemplateContent"), Byte())
            FileName = dt.Rows(0)("WorksheetTemplate").ToString
            Dim outputFile As String = ""
            Dim Ext As String = Path.GetExtension(FileName).ToLower
            Dim TempFolder As String = ""
            If ExportPath.Length = 0 Then
                TempFolder = Path.Combine(Utils.getAppPath, "TMP")
            Else
                TempFolder = ExportPath
            End If
            If Not System.IO.Directory.Exists(TempFolder) Then System.IO.Directory.CreateDirectory(TempFolder)
            ' The working copy is named after the job id with the template's lowered extension,
            ' e.g. template "Sheet.DOCX" for job 42 becomes "42.docx" in the working folder.
            Dim TemplateFilePath = System.IO.Path.Combine(TempFolder, JobId.ToString & Ext)
            If AskSavePDF Then
                Dim SaveFileDialog As New SaveFileDialog()
                SaveFileDialog.DefaultExt = "pdf"
                SaveFileDialog.Filter = "PDF|*.pdf"
                SaveFileDialog.FileName = Path.GetFileNameWithoutExtension(FileName)
                If SaveFileDialog.ShowDialog() = DialogResult.OK Then
                    outputFile = SaveFileDialog.FileName
                    SaveFileDialog = Nothing
                Else
                    Return ""
                End If
            Else
                If useBookingIDAsFileName Then
                    outputFile = System.IO.Path.Combine(TempFolder, String.Format("Worksheet {0}.pdf", JobId))
                ElseIf UseTemplateFileNameForPDF Then
                    Dim fileNameOutPut As String = Path.GetFileNameWithoutExtension(FileName)
                    fileNameOutPut = Utils.MakeSureFileNameIsValid(fileNameOutPut, "")

                    outputFile = String.Format("{0}.pdf", fileNameOutPut)
                Else
                    outputFile = String.Format("{0}.pdf", Utils.generateUniqueFileName())
                End If
                ' Every non-dialog name goes through EnsureFileNameDoesNotExist for the working
                ' folder, and a file already at the resulting path is deleted before export.
                outputFile = Utils.EnsureFileNameDoesNotExist(TempFolder, outputFile, True)
                If System.IO.File.Exists(outputFile) Then System.IO.File.Delete(outputFile)
            End If


            Dim richEditControl1 As DevExpress.XtraRichEdit.RichEditControl = Nothing
            Try
                Using fs As New FileStream(TemplateFilePath, FileMode.Create, FileAccess.Write)
                    fs.Write(bytes, 0, bytes.Length)
                End Using
                richEditControl1 = New DevExpress.XtraRichEdit.RichEditControl()
                ' BeginUpdate and EndUpdate bracket both the load and the tag translation, so the
                ' control defers its updates until the document is complete.
                richEditControl1.BeginUpdate()
                richEditControl1.LoadDocument(TemplateFilePath)

                Dim whsEmail As BookingMessage = Nothing
                BookingTagsTranslation.Translate(JobId, whsEmail, richEditControl1.Document, False)

                richEditControl1.EndUpdate()
                ' The template copy is removed once translation is done; the export that follows
                ' works from the document held by the control.
                If System.IO.File.Exists(TemplateFilePath) Then System.IO.File.Delete(TemplateFilePath)
                Dim options As New DevExpress.XtraPrinting.PdfExportOptions()
                options.Compressed = True
                options.ImageQuality = DevExpress.XtraPrinting.PdfJpegImageQuality.High
                options.ConvertImagesToJpeg = False
                richEditControl1.ExportToPdf(outputFile, options)
                richEditControl1.Dispose()
                richEditControl1 = Nothing
                Return outputFile

            Catch ex As Exception
                ' Failures while writing, loading, translating or exporting are logged in full,
                ' the control is disposed if it was created, and the message is returned with the
                ' ERROR: prefix.
                Aldatec.Library.Errors.LogError.Write("TEMPLATE WORKSHEET ERROR :: " & ex.ToString)
                If richEditControl1 IsNot Nothing Then richEditControl1.Dispose()
                Return "ERROR:" & ex.Message
            End Try
        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write("TEMPLATE WORKSHEET OUTER ERROR :: " & ex.ToString)
            Return "ERROR:" & ex.Message
        End Try
    End Function

End Class
End Namespace
