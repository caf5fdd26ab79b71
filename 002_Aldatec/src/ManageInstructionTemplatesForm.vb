Imports Excel
Imports System.Data.SqlClient
Imports Aldatec.Library
Imports Aldatec.Library.NewSecurity
Imports DevExpress.XtraBars
Imports Aldatec.Library.Errors
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraEditors
Imports System.IO
Imports Microsoft.ApplicationBlocks.Data

''' <summary>
''' Lists job instruction templates in a DevExpress grid and lets the user add, edit, duplicate,
''' delete, refresh and bulk-import them from Excel workbooks. On load, the grid is bound to a
''' locally built DataTable, and every later refresh clears and refills that same table from
''' JobInstructionTemplate.SelectAll_WithDetails. Add, edit and duplicate open
''' AddEditJobInstructionTemplateForm as a modal dialog and then reload the grid. Delete removes
''' each linked instruction and its link record before removing the template itself.
''' ControlBttStatus recomputes toolbar availability from the current selection and from the two
''' permission flags read when the form is created. Import reads each valid sheet into a staging
''' structure, bulk-copies it to a per-user temporary table and hands off to a stored procedure.
''' </summary>
Public Class ManageInstructionTemplatesForm

#Region "Class Scoped Variables"

    ''' <summary>
    ''' Permission flags are evaluated once, when the form instance is constructed, so a permission
    ''' change while the form is open is not reflected until it is reopened.
    ''' </summary>
    Dim m_HasAdd As Boolean = Security.HasAddPermission("Templates", 0)
    Dim m_HasDelete As Boolean = Security.HasDeletePermission("Templates", 0)
#End Region

#Region "Get/Set Methods"
    Const OrderFieldName As String = "Order"
    Dim downHitInfo As GridHitInfo = Nothing
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Builds the empty schema the grid binds to; the grid's columns and
    ''' AddInstructionTemplateToDataSource both address these six column names, so renaming one here
    ''' means changing both. On failure it logs the error and returns Nothing.
    ''' </summary>
    Private Function CreateInstructionTemplateDataSource() As DataTable
        Try
            Dim dt As New DataTable("JobInstructionTemplate")

            dt.Columns.Add(New DataColumn("JitID", GetType(Int32)))
            dt.Columns.Add(New DataColumn("TemplateName", GetType(String)))
            dt.Columns.Add(New DataColumn("AssetType", GetType(Int32)))
            dt.Columns.Add(New DataColumn("JobTypeID", GetType(Int32)))
            dt.Columns.Add(New DataColumn("MachineName", GetType(String)))
            dt.Columns.Add(New DataColumn("TypeDescription", GetType(String)))

            Return dt
        Catch ex As Exception
            LogError.Write(ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Binds a fresh table only when the grid has no DataTable yet, so calling it again keeps the
    ''' existing rows. GetTemplates relies on this having run first, because it casts the grid's
    ''' DataSource and clears its rows without a null check.
    ''' </summary>
    Private Function DoGridInitialization() As Boolean
        Try
            Dim dtTemplates As DataTable = TryCast(gcTemplates.DataSource, DataTable)
            If dtTemplates Is Nothing Then
                dtTemplates = CreateInstructionTemplateDataSource()
                gcTemplates.DataSource = dtTemplates
            End If
            Return True
        Catch ex As Exception
            LogError.Write("System error generating template data source grid.", _
                "Generating template data source grid - operation was interrupted due to a system error.", _
                   "Please check the error below and try again.", ex, _
                   MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Copies one source row field by field into the grid table. If the source lacks any of the six
    ''' columns, the exception is logged and False is returned, and the caller's loop simply moves
    ''' on to the next row.
    ''' </summary>
    Private Function AddInstructionTemplateToDataSource(ByRef dt As DataTable, _
    ByVal dRow As DataRow) As Boolean
        Try
            Dim dr As DataRow = dt.NewRow
            dr("JitID") = dRow("JitID")
            dr("TemplateName") = dRow("TemplateName")
            dr("AssetType") = dRow("AssetType")
            dr("JobTypeID") = dRow("JobTypeID")
            dr("MachineName") = dRow("MachineName")
            dr("TypeDescription") = dRow("TypeDescription")
            dt.Rows.Add(dr)
            Return True
        Catch ex As Exception
            LogError.Write(ex)
        End Try
        Return False
    End Function

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Reuses the bound table rather than creating a new one, so grid settings tied to the
    ''' DataSource survive a refresh. If the grid has no table yet, the Clear call throws and the
    ''' error dialog is shown instead.
    ''' </summary>
    Public Sub GetTemplates()
        Dim dt As DataTable
        Try
            dt = TryCast(gcTemplates.DataSource, DataTable)
            dt.Rows.Clear()

            ' Each nesting level guards one possible empty result, covering no DataSet, no tables
            ' and no rows; in every one of those cases the grid simply stays empty.
            Using dts As DataSet = JobInstructionTemplate.SelectAll_WithDetails()
                If dts IsNot Nothing Then
                    If dts.Tables.Count > 0 Then
                        If dts.Tables(0).Rows.Count > 0 Then
                            For Each dRow As DataRow In dts.Tables(0).Rows
                                AddInstructionTemplateToDataSource(dt, dRow)
                            Next
                        End If
                    End If
                End If
            End Using

            ' Assigns the same table object back to the grid, then recomputes button states
            ' because the selection may have vanished with the old rows.
            gcTemplates.DataSource = dt

            Call ControlBttStatus()

        Catch ex As Exception
            LogError.Write("System error populating template grid.", _
                           "Populating template grid - operation was interrupted due to a system error.", _
                                "Please check the error below and try again.", ex, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the editor for the first selected row only, since the unconditional Exit For ends the
    ''' loop after one pass whether or not that row held a usable JitID. The grid is reloaded only
    ''' when the dialog returns OK.
    ''' </summary>
    Private Sub DisplayEditForm()
        Try
            ' Both the Edit button and a grid double-click route here, so this guard stops a
            ' double-click from opening the editor when nothing is selected.
            If (Not bbiEdit.Enabled) Then Exit Sub
            Dim rowHandles() As Integer = gvTemplates.GetSelectedRows()
            For Each r As Integer In rowHandles
                Dim cv As Object = gvTemplates.GetRowCellValue(r, "JitID")
                Dim value As Integer
                ' With no selection, GetSelectedRows returns an empty array and nothing happens; a
                ' null or non-numeric JitID also skips the dialog.
                If cv IsNot Nothing AndAlso Int32.TryParse(cv, value) Then
                    Using editForm As New AddEditJobInstructionTemplateForm(AddEditJobInstructionTemplateForm.Operation.Edit, value)
                        If editForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            GetTemplates()
                        End If
                    End Using
                End If
                Exit For
            Next

        Catch ex As Exception
            LogError.Write("System error displaying job instruction template form.", _
                "Displaying job instruction template form - operation was interrupted due to a system error.", _
                   "Please check the error below and try again.", ex, _
                   MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#End Region

#Region "Private Methods"
    ''' <summary>
    ''' The order matters: GetTemplates needs the DataTable created by DoGridInitialization.
    ''' ControlBttStatus runs first so the buttons start disabled before any rows exist.
    ''' </summary>
    Private Sub ManageInstructionTemplatesForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Call ControlBttStatus()
            DoGridInitialization()
            GetTemplates()
        Catch ex As Exception
            LogError.Write("System error loading instruction templates form.", _
                "Loading instruction templates form - operation was interrupted due to a system error.", _
                   "Please check the error below and try again.", ex, _
                   MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A new template is only picked up by the grid when the dialog closes with OK; any other
    ''' result leaves the list as it was.
    ''' </summary>
    Private Sub bbiAdd_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAdd.ItemClick
        Dim frm As New AddEditJobInstructionTemplateForm()
        If frm.ShowDialog() = DialogResult.OK Then
            GetTemplates()
        End If
    End Sub

    Private Sub bbiEdit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick
        DisplayEditForm()
    End Sub

    ''' <summary>
    ''' Only the first selected template is handled, because of the Exit For. Answering No leaves
    ''' through Exit Sub, and the Finally block still refreshes the button states.
    ''' </summary>
    Private Sub bbiDelete_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDelete.ItemClick

        Try
            Dim rowHandles() As Integer = gvTemplates.GetSelectedRows()
            For Each r As Integer In rowHandles
                Dim cv As Object = gvTemplates.GetRowCellValue(r, "JitID")
                Dim value As Integer
                If cv IsNot Nothing AndAlso Int32.TryParse(cv, value) Then

                    If XtraMessageBox.Show("Are you sure you want to delete this job instruction template?", _
                                                           "Delete job instruction template", _
                                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then

                        Exit Sub
                    Else
                        ' Children are removed before the parent. For each link, the instruction
                        ' it points to is deleted first, then the link row, and only after all of
                        ' them the template, so no link is left pointing at a missing template.
                        Dim infoLinks = JobInstructionTemplateLink.getAllByJitID(value)
                        If infoLinks IsNot Nothing AndAlso infoLinks.Count > 0 Then
                            For Each il In infoLinks
                                Instruction.delete(il.InstructionID)
                                JobInstructionTemplateLink.delete(il.JitLinkID)
                            Next
                        End If

                        JobInstructionTemplate.delete(value)

                        GetTemplates()

                    End If

                End If
                Exit For
            Next
        Catch ex As Exception
            LogError.Write("System error deleting machine.", _
                 "Deleting machine - operation was interrupted due to a system error.", _
                    "Please check the error below and try again.", ex, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        Finally
            Call ControlBttStatus()
        End Try

    End Sub

    Private Sub bbiRefresh_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiRefresh.ItemClick
        GetTemplates()
    End Sub

    ''' <summary>
    ''' The DataSourceChanged, FocusedRowChanged and RowCountChanged handlers all recompute the
    ''' buttons, keeping them in step with the selection however the grid contents change.
    ''' </summary>
    Private Sub gvTemplates_DataSourceChanged(sender As Object, e As EventArgs) Handles gvTemplates.DataSourceChanged
        ControlBttStatus()
    End Sub

    Private Sub gvTemplates_DoubleClick(sender As Object, e As EventArgs) Handles gvTemplates.DoubleClick
        DisplayEditForm()
    End Sub

    Private Sub gvTemplates_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvTemplates.FocusedRowChanged
        ControlBttStatus()
    End Sub

    ''' <summary>
    ''' Edit is allowed whenever at least one row is selected, with no permission check. Duplicate
    ''' requires add permission, and Delete requires delete permission. Add depends on permission
    ''' alone. Errors are logged with the stack trace and reported in a plain message box.
    ''' </summary>
    Private Sub ControlBttStatus()
        Try
            bbiAdd.Enabled = m_HasAdd
            Dim rowHandles() As Integer = gvTemplates.GetSelectedRows()
            If rowHandles.Count > 0 Then
                bbiEdit.Enabled = True
                cmdDuplicate.Enabled = m_HasAdd
                bbiDelete.Enabled = m_HasDelete
            Else
                bbiEdit.Enabled = False
                cmdDuplicate.Enabled = False
                bbiDelete.Enabled = False
            End If
        Catch ex As Exception
            Library.Errors.LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
            XtraMessageBox.Show("System error enabling menu items.", "Error", MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the editor in Duplicate mode for the first selected row. The grid is reloaded whatever
    ''' the dialog result, and the dialog is disposed explicitly instead of inside a Using block.
    ''' </summary>
    Private Sub cmdDuplicate_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdDuplicate.ItemClick
        Try
            If (Not bbiEdit.Enabled) Then Exit Sub
            Dim rowHandles() As Integer = gvTemplates.GetSelectedRows()
            For Each r As Integer In rowHandles
                Dim cv As Object = gvTemplates.GetRowCellValue(r, "JitID")
                Dim value As Integer
                If cv IsNot Nothing AndAlso Int32.TryParse(cv, value) Then
                    Dim editForm As New AddEditJobInstructionTemplateForm(AddEditJobInstructionTemplateForm.Operation.Duplicate, value)
                    editForm.ShowDialog()
                    GetTemplates()
                    Call ControlBttStatus()
                    editForm.Dispose()
                    editForm = Nothing
                End If
                Exit For
            Next

        Catch ex As Exception
            LogError.Write("System error displaying job instruction template form.", _
                "Displaying job instruction template form - operation was interrupted due to a system error.", _
                   "Please check the error below and try again.", ex, _
                   MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' A right-click is only acted on when the hit test lands on a data row, so clicks on headers
    ''' or empty space show no menu. The popup opens at the cursor's screen position.
    ''' </summary>
    Private Sub gvTemplates_MouseDown(sender As Object, e As MouseEventArgs) Handles gvTemplates.MouseDown
        Try
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
            If e.Button = MouseButtons.Right AndAlso info.InRow Then
                ' Duplicate in the context menu is made to match the Edit button's current state,
                ' which replaces the permission-based value set by ControlBttStatus until it next
                ' runs.
                cmdDuplicate.Enabled = bbiEdit.Enabled
                PopupMenu1.ShowPopup(MousePosition)
            End If
        Catch ex As Exception
            LogError.Write("System error showing quote context menu.", _
                "Showing quote context menu - operation was interrupted due to a system error.", _
                   "Please check the error below and try again.", ex, _
                   MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub gvTemplates_RowCountChanged(sender As Object, e As EventArgs) Handles gvTemplates.RowCountChanged
        ControlBttStatus()
    End Sub

    ''' <summary>
    ''' Tells the user which header names are expected before the file picker opens. The extension
    ''' check is an exact match, so only the lower-case .xls and .xlsx forms lead to importExcel.
    ''' </summary>
    Private Sub cmdImport_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdImport.ItemClick
        Try
            Dim info As String = "Please ensure your sheets contain these columns:"
            info &= vbNewLine & "Template Name"
            info &= vbNewLine & "Asset Type"
            info &= vbNewLine & "Job Type"
            info &= vbNewLine & "SEQ"
            info &= vbNewLine & "Description"
            XtraMessageBox.Show(info, "Import Template", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim dialog As New OpenFileDialog()
            dialog.Filter = "Excel files|*.xls;*.xlsx"
            If dialog.ShowDialog() = DialogResult.OK Then
                Dim extname As String = Path.GetExtension(dialog.FileName)
                If extname = ".xls" Or extname = ".xlsx" Then
                    importExcel(dialog.FileName)
                End If
            End If
            dialog = Nothing
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' A sheet missing any one of the five header columns is skipped without any message, so a
    ''' workbook with no valid sheets imports nothing.
    ''' </summary>
    Private Function isSheetValid(ByVal data As DataTable) As Boolean
        If Not data.Columns.Contains("Template Name") Then Return False
        If Not data.Columns.Contains("Asset Type") Then Return False
        If Not data.Columns.Contains("Job Type") Then Return False
        If Not data.Columns.Contains("SEQ") Then Return False
        If Not data.Columns.Contains("Description") Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Each column name here is also used as the bulk-copy destination column, so the staging table
    ''' must have columns with exactly these names. Seq and userid are Int16, so assigning a value
    ''' above 32767 throws and aborts the whole import.
    ''' </summary>
    Private Function createImportStructure() As DataTable
        Dim tmp As New DataTable()
        tmp.Columns.Add("TemplateName", GetType(String))
        tmp.Columns.Add("AssetType", GetType(String))
        tmp.Columns.Add("JobType", GetType(String))
        tmp.Columns.Add("Seq", GetType(Int16))
        tmp.Columns.Add("Description", GetType(String))
        tmp.Columns.Add("userid", GetType(Int16))
        Return tmp
    End Function

    ''' <summary>
    ''' Turns a sheet into flat staging rows, with the template header carried downward. A row that
    ''' has a Template Name starts a new group, and later rows with a blank name inherit that name
    ''' along with its asset type and job type. For example, row one is "A", seq 1, "Check oil" and
    ''' row two has a blank name, seq 2, "Check belts"; both rows become template "A". Rows with a
    ''' blank Description are skipped, and five blank descriptions in a row end the sheet.
    ''' </summary>
    Private Sub processOneSheet(ByVal sheet As DataTable, ByRef result As DataTable)
        Dim rCount = 0
        Dim templateName = ""
        Dim assetType = ""
        Dim jobType = ""
        Dim userid = GlobalApp.UsUserID
        Dim seq As Integer = 0
        For Each r As DataRow In sheet.Rows
            ' rCount counts consecutive blank descriptions only; any non-blank row resets it to
            ' zero, so isolated blank rows inside a template do not stop processing.
            If DBNull.Value.Equals(r("Description")) OrElse r("Description").ToString.Trim.Length = 0 Then
                rCount += 1
            Else
                rCount = 0
                If Not DBNull.Value.Equals(r("Template Name")) AndAlso r("Template Name").ToString.Trim.Length > 0 Then
                    templateName = r("Template Name").ToString
                    assetType = r("Asset Type").ToString
                    jobType = r("Job Type").ToString
                End If
                ' DataTable column lookup falls back to a case-insensitive match, so "Seq" reads
                ' the sheet's "SEQ" column. An empty cell keeps the previous row's sequence, while
                ' a non-numeric value makes TryParse set seq to 0.
                If Not DBNull.Value.Equals(r("Seq")) Then
                    Integer.TryParse(r("Seq"), seq)
                End If
                Dim nr As DataRow = result.NewRow()
                nr("TemplateName") = templateName
                nr("AssetType") = assetType
                nr("JobType") = jobType
                nr("Description") = r("Description")
                nr("Seq") = seq
                nr("userid") = userid
                result.Rows.Add(nr)
            End If
            If rCount >= 5 Then
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the whole workbook into memory, then releases the file before any database work. The
    ''' .xls format uses the binary reader and anything else uses the Open XML reader. The first row
    ''' of every sheet becomes the column names that isSheetValid checks.
    ''' </summary>
    Private Sub importExcel(ByVal fileName As String)
        Try
            Dim stream As FileStream = Nothing
            Dim excelReader As Excel.IExcelDataReader = Nothing
            Try

                stream = File.Open(fileName, FileMode.Open, FileAccess.Read)
                If Path.GetExtension(fileName).ToLower = ".xls" Then
                    excelReader = ExcelReaderFactory.CreateBinaryReader(stream)
                Else
                    excelReader = ExcelReaderFactory.CreateOpenXmlReader(stream)
                End If
                excelReader.IsFirstRowAsColumnNames = True
                Dim workbook As DataSet = excelReader.AsDataSet()
                ' Setting the reader and stream to Nothing after closing them makes the Finally
                ' block skip them, so they are not closed twice on the success path.
                stream.Close()
                stream = Nothing
                excelReader.Close()
                excelReader = Nothing
                Dim result As DataTable = createImportStructure()
                For Each sheet As DataTable In workbook.Tables
                    If (isSheetValid(sheet)) Then
                        processOneSheet(sheet, result)
                    End If
                Next
                ' Clears this user's earlier rows from the staging table before loading. Because
                ' this happens even when no rows were parsed, a failed or empty import still
                ' leaves the user's staging data empty.
                Dim deleteUserId As New SqlParameter("@UserId", SqlDbType.Int)
                deleteUserId.Value = GlobalApp.UsUserID
                SqlHelper.ExecuteScalar(GlobalApp.ConnectionString, CommandType.Text, "delete from Tmp_TemplateImport where userId=@UserId", deleteUserId)
                If (result.Rows.Count > 0) Then
                    Dim bulkCopy As New SqlHelper.BulkCopy(GlobalApp.ActiveConnection.ConnectionString)
                    bulkCopy.BulkCopyTimeout = 9999999
                    bulkCopy.DestinationTableName = "Tmp_TemplateImport"
                    ' Source and destination columns are mapped by identical names, which ties the
                    ' staging table's schema to createImportStructure.
                    For Each col As DataColumn In result.Columns
                        bulkCopy.ColumnMappings.Add(col.ColumnName, col.ColumnName)
                    Next
                    bulkCopy.WriteToServer(result)

                    Dim parameters As SqlParameter() = New SqlParameter(1) {}
                    Dim importUserId As New SqlParameter("@UserId", SqlDbType.Int)
                    importUserId.Direction = ParameterDirection.Input
                    importUserId.Value = GlobalApp.UsUserID
                    parameters(0) = importUserId
                    ' The stored procedure receives the current user id so it processes only the
                    ' rows just staged for that user. The grid is reloaded afterwards so imported
                    ' templates appear.
                    SqlHelper.ExecuteScalar(GlobalApp.ConnectionString, CommandType.StoredProcedure, "spImportTemplates", parameters)
                    GetTemplates()
                End If
            Catch ex As Exception
                ' Any failure while reading, staging or importing is shown as a bare message box,
                ' and the Finally block still releases the reader and the file.
                XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                If excelReader IsNot Nothing Then excelReader.Close()
                excelReader = Nothing
                If stream IsNot Nothing Then stream.Close()
                stream = Nothing
            End Try

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        Finally
        End Try
    End Sub

#End Region

End Class
