' Provides a query window where SQL text is typed or loaded from a script file, run against the
' application database, and its first result table shown in a grid that can be printed or
' exported. The form's Load handler builds m_FileLocation, the scripts folder under the attachment
' location; load and save refuse to work while it is empty and create the folder on demand.
' Running a query goes through RunSelect via SqlHelper and Utils.ConnectionString, and every
' status or error line is written to memoResult through SetMessageToScreen. Export handlers read
' the grid's current contents, so they reflect the last successful query.
Imports DevExpress.XtraGrid
Imports System.IO
Imports Aldatec.Library
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils

Public Class QueryAnalyzerForm

    ''' <summary>
    ''' Shared export helper, created with this form; each export handler points its ExportView at
    ''' the grid's main view before calling an export method.
    ''' </summary>
    Dim m_gridExport As New GridExport(Me)
    ''' <summary>
    ''' Full path of the scripts folder, ending with a directory separator; it stays empty when the
    ''' attachment location is unset or building the path fails.
    ''' </summary>
    Dim m_FileLocation As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Private Methods"

    ''' <summary>
    ''' Steps run in order: require a configured location, create the folder if absent, confirm
    ''' before replacing non-empty command text, then let the user pick a file. Cancelling either
    ''' prompt leaves the current text untouched.
    ''' </summary>
    Private Sub LoadCommand()

        'Check the file location has been set in Administration -> Systems Settings
        If (String.IsNullOrEmpty(m_FileLocation) = True) Then
            'Inform the user that file location is not set
            XtraMessageBox.Show("Please set the File Location in system settings.", "File location")
            Exit Sub
        End If

        Try
            ' CreateDirectory builds any missing parent folders too, so the dialog can open in the
            ' scripts folder on first use.
            If (System.IO.Directory.Exists(m_FileLocation) = False) Then
                'Directory doesn't exist
                System.IO.Directory.CreateDirectory(m_FileLocation)
            End If

            'Check if there is already some script written in the memo edit
            If (String.IsNullOrEmpty(memoExecuteScript.Text) = False) Then
                If (XtraMessageBox.Show("You currently have some script in the Command Text. By continuing, that script will be overwritten." & vbCrLf &
                                "Do you want to proceed?",
                                "Overwrite script",
                                MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then

                    Return

                End If
            End If

            Dim dlg As New OpenFileDialog()

            'Set fileDialog properties
            dlg.InitialDirectory = m_FileLocation
            ' Only text and .sql files are offered by default (FilterIndex 1 selects the .txt
            ' entry), but any file can be chosen through the last filter.
            dlg.Filter = "Text File (*.txt) |*.txt|SQL File (*.sql)|*.sql|All Files|*.*"
            dlg.FilterIndex = 1
            dlg.RestoreDirectory = True
            dlg.CheckFileExists = True
            dlg.Multiselect = False
            dlg.Title = "Select a script file to run"
            dlg.FileName = String.Empty 'Setting it to an empty string does not display the last used filename

            If (dlg.ShowDialog() = DialogResult.OK) Then

                'Show the script file name selected
                txtScriptFileName.Text = Path.GetFileName(dlg.FileName)
                ' Text shows only the file name, while Tag keeps the full path.
                txtScriptFileName.Tag = dlg.FileName

                'Read the file
                Dim sr As New StreamReader(dlg.FileName)

                ' The inner handler keeps a read failure from skipping the close, so the file is
                ' released whether or not reading succeeds.
                Try
                    'Display the select script file in the memo edit
                    memoExecuteScript.Text = sr.ReadToEnd()
                Catch ex As Exception
                    SetMessageToScreen(("An error occurred loading the file: " + ex.Message), True)
                Finally
                    'Error occurred or not, dispose the stream reader
                    sr.Close()
                    sr.Dispose()
                End Try

            End If

        Catch ex As Exception
            SetMessageToScreen(("An error occurred loading the file: " + ex.Message), True)
        End Try


    End Sub

    ''' <summary>
    ''' Executes a statement that returns no rows and reports the affected count. The result is
    ''' turned back into an Integer through CStr and TryParse, so the two messages appear only when
    ''' that parse succeeds, for example "Rows affected: 3.".
    ''' </summary>
    Private Sub RunInsertUpdate(ByVal sql As String)
        'Reset the grid datasource and clear columns
        ResetGridDataSource()

        Dim result As Object = SqlHelper.ExecuteNonQuery( _
            Utils.ConnectionString, _
            CommandType.Text, _
            sql)

        Dim resultRowCount As Integer

        If (result IsNot Nothing AndAlso _
            Integer.TryParse(CStr(result), resultRowCount) = True) Then

            SetMessageToScreen("Query executed successfully.", True)
            SetMessageToScreen(String.Format("Rows affected: {0}.", resultRowCount), False)

        End If

    End Sub

    ''' <summary>
    ''' Runs the text as a query and binds the first returned table to the grid. When that table has
    ''' no rows, or no table comes back, only the success message is shown and the grid stays empty
    ''' from the reset.
    ''' </summary>
    Private Sub RunSelect(ByVal sql As String)

        'Reset the grid datasource and clear columns
        ResetGridDataSource()

        Using ds As DataSet = SqlHelper.ExecuteDataset( _
            Utils.ConnectionString, _
            CommandType.Text, _
            sql)

            SetMessageToScreen("Query executed successfully.", True)

            If ds.Tables.Count > 0 Then
                If (ds IsNot Nothing AndAlso _
                    ds.Tables.Count > 0 AndAlso _
                    ds.Tables(0).Rows.Count > 0) Then

                    ' Binding uses the whole DataSet plus DataMember set to the first table's
                    ' name, so the grid shows Tables(0) even when the batch returned several
                    ' tables.
                    gcResult.DataSource = ds
                    gcResult.DataMember = ds.Tables(0).TableName
                    ' Sizes each column to fit its header and cell contents once the data is
                    ' bound.
                    gvResult.BestFitColumns()

                    SetMessageToScreen(String.Format("Grid contains {0} row(s).", ds.Tables(0).Rows.Count), False)

                End If

            End If

        End Using

    End Sub

    ''' <summary>
    ''' Every command is routed through RunSelect, so non-query statements still run and simply
    ''' produce no grid rows. Any database or connection error is caught here and written to the
    ''' result memo.
    ''' </summary>
    Private Sub RunScript()
        Try
            'Check if any query is written in the Command Text
            Dim sql As String = memoExecuteScript.Text.TrimStart()

            ' TrimStart above turns whitespace-only text into an empty string, so a blank editor
            ' clears the grid and asks for a query instead of sending an empty command.
            If (String.IsNullOrEmpty(sql) = True) Then
                'Reset the grid datasource and clear columns
                ResetGridDataSource()

                SetMessageToScreen("Please write a query to be executed against current database.", True)
                Return
            End If

            'Run the query and show the returned rows in the grid
            RunSelect(sql)

        Catch ex As Exception
            SetMessageToScreen(("System error running SQL Command!" + vbNewLine + ex.Message), True)
        End Try

    End Sub

    ''' <summary>
    ''' Like LoadCommand, this needs a configured scripts folder and creates it if missing, and it
    ''' accepts only files saved directly in that folder.
    ''' </summary>
    Private Sub SaveCommand()

        'Check the file location has been set in Administration -> Systems Settings
        If (String.IsNullOrEmpty(m_FileLocation) = True) Then
            'Inform the user that file location is not set
            XtraMessageBox.Show("Please set the File Location in system settings.", "File location")
            Exit Sub
        End If

        Try
            If (System.IO.Directory.Exists(m_FileLocation) = False) Then
                'Directory doesn't exist
                System.IO.Directory.CreateDirectory(m_FileLocation)
            End If

            Using sfd As New SaveFileDialog()

                'Set fileDialog properties
                sfd.Filter = "Text File (*.txt) |*.txt|SQL File (*.sql)|*.sql|All Files|*.*"
                sfd.DefaultExt = "*.txt"
                ' CreatePrompt asks before creating a new file, and OverwritePrompt asks before
                ' replacing an existing one.
                sfd.CreatePrompt = True
                sfd.OverwritePrompt = True
                sfd.InitialDirectory = m_FileLocation
                sfd.RestoreDirectory = False

                If (sfd.ShowDialog() = Windows.Forms.DialogResult.OK) Then

                    Dim filename As String = sfd.FileName
                    Dim dir As String = IO.Path.GetDirectoryName(filename)

                    'Check if file is save in the main file location
                    If (dir.Trim.ToLower.Equals(IO.Path.GetDirectoryName(m_FileLocation).ToLower) = False) Then
                        'Warn the user to save the script in the correct folder
                        XtraMessageBox.Show(String.Format("Current selected path is not in the system file location [{0}].{1}" &
                                                          "Please save the script in that location.",
                                                          m_FileLocation,
                                                          Environment.NewLine),
                                            "File location",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Warning)
                        ' Leaves the Try block without writing, and the Using still disposes the
                        ' dialog.
                        Exit Try

                    End If

                    'Delete file if already exists
                    If (File.Exists(filename) = True) Then
                        ' Removed first so StreamWriter writes the file fresh.
                        File.Delete(filename)
                    End If

                    'Write the text file
                    Dim sw As New StreamWriter(filename)

                    sw.Write(memoExecuteScript.Text)
                    sw.Close()
                    sw.Dispose()

                End If
            End Using

        Catch ex As Exception
            SetMessageToScreen(("An error occurred saving the file: " + ex.Message), True)
        End Try


    End Sub

    ''' <summary>
    ''' With clearText True the memo is replaced; with False the message is appended on a new line.
    ''' Callers first pass True to start a fresh report, then False for detail lines such as row
    ''' counts.
    ''' </summary>
    Private Sub SetMessageToScreen(ByVal message As String, ByVal clearText As Boolean)
        If clearText = True Then
            memoResult.Text = message
        Else
            memoResult.Text = memoResult.Text + vbNewLine + message
        End If

        'Allow the form to be redrawn with the new text
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Clearing the columns as well as the data source lets the next result set build columns from
    ''' its own schema rather than keep the previous query's layout.
    ''' </summary>
    Private Sub ResetGridDataSource()
        'Reset the grid datasource and clear columns
        gcResult.DataSource = Nothing
        gvResult.Columns.Clear()
    End Sub

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Builds the scripts folder path, for example attachment location "D:\Data" becomes
    ''' "D:\Data\Scripts\". Any error is ignored and leaves m_FileLocation empty, which load and
    ''' save then report as an unset location.
    ''' </summary>
    Private Sub QueryAnalyzerForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim fileLocation As String = GlobalApp.AttachmentLocation
            If (String.IsNullOrEmpty(fileLocation) = False AndAlso _
                fileLocation.Length > 0) Then

                'Scripts will be saved in the main file location directory in a folder called "Scripts\"
                m_FileLocation = Path.GetFullPath(Path.Combine(fileLocation, "Scripts" & Path.DirectorySeparatorChar))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnLoadScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadScript.Click
        LoadCommand()
    End Sub

    Private Sub btnRunCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunCommand.Click
        RunScript()
    End Sub

    Private Sub btnSaveCommand_Click(sender As Object, e As EventArgs) Handles btnSaveCommand.Click
        SaveCommand()
    End Sub

#Region "Export Methods"

    ''' <summary>
    ''' Builds a printable document from the grid, landscape on A4 with margins of 25 on each side,
    ''' and shows it in a modal preview that allows page setup. Errors are silently ignored.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            If (Not gcResult Is Nothing) Then
                ' Turning AutoWidth off keeps the columns at their on-screen widths instead of
                ' squeezing them to the page width.
                gvResult.OptionsPrint.AutoWidth = False
                Dim ps As New DevExpress.XtraPrinting.PrintingSystem()

                Dim pcl As New DevExpress.XtraPrinting.PrintableComponentLink(ps)
                pcl.Component = gcResult

                pcl.Margins.Left = 25
                pcl.Margins.Right = 25
                pcl.Margins.Top = 25
                pcl.Margins.Bottom = 25

                pcl.Landscape = True

                pcl.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4

                pcl.EnablePageDialog = True

                pcl.CreateDocument()
                ps.PreviewFormEx.ShowDialog(Me)

            End If

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Builds the document with the non-visual printing system before asking for a file name, then
    ''' writes the PDF and opens it. An empty file name from ExportTo.GetFileName means the user
    ''' cancelled, and export or open errors are ignored.
    ''' </summary>
    Private Sub bbiExportToPDF_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick
        If (Not gcResult Is Nothing) Then
            gvResult.OptionsPrint.AutoWidth = False
            Dim ps As New PrintingSystemBase()

            Dim pcl As New PrintableComponentLinkBase(ps)
            pcl.Component = gcResult

            pcl.Margins.Left = 25
            pcl.Margins.Right = 25
            pcl.Margins.Top = 25
            pcl.Margins.Bottom = 25

            pcl.Landscape = True

            pcl.CreateDocument()

            Dim fileName As String = ExportTo.GetFileName( _
                String.Format("*.{0}", "pdf"), _
                "PDF document (*.pdf)|*.pdf")

            If (String.IsNullOrEmpty(fileName) = False) Then
                Try
                    pcl.PrintingSystemBase.ExportToPdf(fileName)
                    ExportTo.OpenExportedFile(fileName)
                Catch
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the DataSet bound to the grid as XML; DataSet.WriteXml with only a file name writes
    ''' the data without an inline schema.
    ''' </summary>
    Private Sub bbiExportToXML_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToXML.ItemClick
        If (Not gcResult Is Nothing) Then
            Dim fileName As String = ExportTo.GetFileName( _
                String.Format("*.{0}", "xml"), _
                "XML document (*.xml)|*.xml")

            If (String.IsNullOrEmpty(fileName) = False) Then
                Try
                    ' The cast relies on RunSelect having bound a DataSet; errors in the cast, the
                    ' write or the open are swallowed by the empty Catch.
                    CType(gcResult.DataSource, DataSet).WriteXml(fileName)
                    ExportTo.OpenExportedFile(fileName)
                Catch
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exports the grid view through the shared helper; ExportView must be set before the export
    ''' call so the helper works on this grid.
    ''' </summary>
    Private Sub bbiExportToHTML_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick
        If (Not gcResult Is Nothing) Then
            gvResult.OptionsPrint.AutoWidth = False

            m_gridExport.ExportView = CType(gcResult.MainView, DevExpress.XtraGrid.Views.Base.ColumnView)
            m_gridExport.ExportToHTML()

        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the HTML export, producing a single-file MHT archive.
    ''' </summary>
    Private Sub bbiExportToMHT_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToMHT.ItemClick
        If (Not gcResult Is Nothing) Then
            gvResult.OptionsPrint.AutoWidth = False

            m_gridExport.ExportView = CType(gcResult.MainView, DevExpress.XtraGrid.Views.Base.ColumnView)
            m_gridExport.ExportToMHT()

        End If
    End Sub

    ''' <summary>
    ''' Same pattern, producing the older Excel format.
    ''' </summary>
    Private Sub bbiExportToXLS_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToXLS.ItemClick
        If (Not gcResult Is Nothing) Then
            gvResult.OptionsPrint.AutoWidth = False

            m_gridExport.ExportView = CType(gcResult.MainView, DevExpress.XtraGrid.Views.Base.ColumnView)
            m_gridExport.ExportToXLS()

        End If
    End Sub

    ''' <summary>
    ''' Same pattern, producing the Open XML Excel format.
    ''' </summary>
    Private Sub bbiExportToXLSX_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToXLSX.ItemClick
        If (Not gcResult Is Nothing) Then
            gvResult.OptionsPrint.AutoWidth = False

            m_gridExport.ExportView = CType(gcResult.MainView, DevExpress.XtraGrid.Views.Base.ColumnView)
            m_gridExport.ExportToXLSX()

        End If
    End Sub

    ''' <summary>
    ''' Same pattern, producing an RTF document.
    ''' </summary>
    Private Sub bbiExportToRTF_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToRTF.ItemClick
        If (Not gcResult Is Nothing) Then
            gvResult.OptionsPrint.AutoWidth = False

            m_gridExport.ExportView = CType(gcResult.MainView, DevExpress.XtraGrid.Views.Base.ColumnView)
            m_gridExport.ExportToRTF()

        End If
    End Sub

    Private Sub bbiExportToImage_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToImage.ItemClick

    End Sub

    ''' <summary>
    ''' Same pattern, producing a plain text export of the grid view.
    ''' </summary>
    Private Sub bbiExportToText_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToText.ItemClick
        If (Not gcResult Is Nothing) Then
            gvResult.OptionsPrint.AutoWidth = False

            m_gridExport.ExportView = CType(gcResult.MainView, DevExpress.XtraGrid.Views.Base.ColumnView)
            m_gridExport.ExportToText()

        End If
    End Sub

#End Region

#End Region

End Class
