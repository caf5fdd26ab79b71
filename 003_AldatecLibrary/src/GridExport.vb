' Exports a grid view to a file in a format the user picks. Each public ExportToXxx method passes
' an extension and a save-dialog filter to ExportTo. ExportTo asks for a path with GetFileName,
' writes the file through ExportToCore and then offers to open it. The view comes from a
' constructor or the ExportView property, and while it is unset ExportTo shows the error message
' and exports nothing. StartExport and EndExport are overridable hooks around the write.
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors

Public Class GridExport
    Private Const ExportFileOpen = "Do you want to open this file?"
    Private Const Export = "Export"
    Private Const ExportError = "An error occured while exporting"
    Private Const PDFOpenFileFilter = "PDF document (*.pdf)|*.pdf"
    Private Const HTMLOpenFileFilter = "HTML document (*.html)|*.html"
    Private Const MHTOpenFileFilter = "MHT document (*.mht)|*.mht"
    Private Const XLSOpenFileFilter = "XLS document (*.xls)|*.xls"
    Private Const PNGOpenFileFilter = "PNG image (*.png)|*.png"
    ''' <summary>
    ''' Backing store of ExportView. It stays Nothing until a constructor or the property sets it,
    ''' and both ExportTo and ExportToCore check it first.
    ''' </summary>
    Private MainView As DevExpress.XtraGrid.Views.Base.ColumnView = Nothing
    Private m_mainform As Form = Nothing
    Public Sub New()

    End Sub
    Public Sub New(ByVal _form As Form)
        m_mainform = _form
    End Sub
    Public Sub New(ByVal _gridView As DevExpress.XtraGrid.Views.Base.ColumnView)
        MainView = _gridView
    End Sub
    Public Property ExportView As DevExpress.XtraGrid.Views.Base.ColumnView
        Get
            Return MainView
        End Get
        Set(ByVal value As DevExpress.XtraGrid.Views.Base.ColumnView)
            MainView = value
        End Set
    End Property


    ''' <summary>
    ''' Common path for every export command. An empty file name means the dialog was cancelled, so
    ''' nothing is written and no message appears. If the write or the open prompt throws, the
    ''' exception is discarded, EndExport is called and the generic error message is shown.
    ''' EndExport can therefore run twice when the exception comes from the prompt after
    ''' ExportToCore has finished.
    ''' </summary>
    Private Sub ExportTo(ByVal ext As String, ByVal filter As String)
        If IsNothing(MainView) Then
            ShowExportErrorMessage()
            Return
        End If
        ' For "pdf" the dialog's default extension becomes "*.pdf".
        Dim fileName As String = GetFileName(String.Format("*.{0}", ext), filter)
        If Not String.IsNullOrEmpty(fileName) Then
            Try
                ExportToCore(fileName, ext)
                OpenExportedFile(fileName)
            Catch
                EndExport()
                ShowExportErrorMessage()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Chooses the writer by exact, case-sensitive comparison with seven extension strings. Any
    ''' other string writes no file but still runs both hooks and the cursor swap. The current
    ''' cursor is saved before the wait cursor is shown and is put back after the write.
    ''' </summary>
    Private Sub ExportToCore(ByVal filename As String, ByVal ext As String)
        If IsNothing(MainView) Then Return
        StartExport()
        Dim watchCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        ' Asks the view to show its own progress display while the file is written.
        ExportView.OptionsPrint.ShowPrintExportProgress = True
        If ext = "rtf" Then ExportView.ExportToRtf(filename)
        If ext = "pdf" Then ExportView.ExportToPdf(filename)
        If ext = "mht" Then ExportView.ExportToMht(filename)
        If ext = "html" Then ExportView.ExportToHtml(filename)
        If ext = "txt" Then ExportView.ExportToText(filename)
        If ext = "xls" Then ExportView.ExportToXls(filename)
        If ext = "xlsx" Then ExportView.ExportToXlsx(filename)
        Cursor.Current = watchCursor
        EndExport()

    End Sub

    ''' <summary>
    ''' Empty hooks that a subclass can override to prepare for an export or tidy up after one.
    ''' </summary>
    Protected Overridable Sub StartExport()
    End Sub

    Protected Overridable Sub EndExport()

    End Sub

    Protected Overridable Sub Export_Progress(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.ChangeEventArgs)

    End Sub

    Public Sub ExportToPDF()
        ExportTo("pdf", PDFOpenFileFilter)
    End Sub

    Public Sub ExportToHTML()
        ExportTo("html", HTMLOpenFileFilter)
    End Sub

    Public Sub ExportToMHT()
        ExportTo("mht", MHTOpenFileFilter)
    End Sub

    Public Sub ExportToXLS()
        ExportTo("xls", XLSOpenFileFilter)
    End Sub

    Public Sub ExportToXLSX()
        ExportTo("xlsx", "XLSX document (*.xlsx)|*.xlsx")
    End Sub

    Public Sub ExportToRTF()
        ExportTo("rtf", "RTF document (*.rtf)|*.rtf")
    End Sub

    Public Sub ExportToText()
        ExportTo("txt", "Text document (*.txt)|*.txt")
    End Sub

    ''' <summary>
    ''' Shared, so it can be used without a view. It returns the chosen path, or an empty string
    ''' when the dialog ends with anything other than OK. The Using block disposes the dialog on
    ''' both paths.
    ''' </summary>
    Public Shared Function GetFileName(ByVal extension As String, ByVal filter As String) As String
        Using dialog As New SaveFileDialog
            dialog.Filter = filter
            dialog.DefaultExt = extension
            If dialog.ShowDialog() = DialogResult.OK Then
                Return dialog.FileName
            End If
        End Using
        Return String.Empty
    End Function

    ''' <summary>
    ''' Asks a Yes/No question before handing the file to Utils.OpenWithDefaultProgram. Any failure
    ''' to open is swallowed, so no error message follows a successful write.
    ''' </summary>
    Public Shared Sub OpenExportedFile(ByVal fileName As String)
        If XtraMessageBox.Show(ExportFileOpen, Export, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Try
                Utils.OpenWithDefaultProgram(fileName)
            Catch

            End Try
        End If
    End Sub

    Public Shared Sub ShowExportErrorMessage()
        XtraMessageBox.Show(ExportError, Export, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Class
