Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports Aldatec.Library.NewSecurity
Imports DevExpress.XtraEditors
Imports Excel
Imports System.IO

Public Class ManageAssetFuelLogForm

#Region " Private Variables "

    ''' <summary>
    ''' Permission checks run once, when the form instance is created, with 0 passed as the second
    ''' argument. The results are cached, so controlBtt reads these fields instead of asking again,
    ''' and a permission change only shows on a new instance of the form.
    ''' </summary>
    Private m_HasAdd As Boolean = Security.HasAddPermission("FuelLog", 0)
    ''' <summary>
    ''' Delete permission is cached the same way. It gates only the Delete button; Edit is enabled
    ''' whenever a row is selected.
    ''' </summary>
    Private m_HasDelete As Boolean = Security.HasDeletePermission("FuelLog", 0)

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Builds the empty grid schema used when the grid has no DataTable yet. The column names must
    ''' match those written in AddAssetFuelLogRowToDataSource and the "AssetFuelLogID" cell read
    ''' back in DisplayEditForm and DeleteAssetFuelLog, because all of them look values up by name.
    ''' </summary>
    Private Function DoGridInitialization() As DataTable
        Dim _dt As New DataTable

        _dt.Columns.Add(New DataColumn("AssetFuelLogID", GetType(Integer)))
        _dt.Columns.Add(New DataColumn("MachineName", GetType(String)))
        _dt.Columns.Add(New DataColumn("AssetName", GetType(String)))
        _dt.Columns.Add(New DataColumn("FuelDate", GetType(Date)))
        _dt.Columns.Add(New DataColumn("LastReading", GetType(Double)))
        _dt.Columns.Add(New DataColumn("CurrentReading", GetType(Double)))
        _dt.Columns.Add(New DataColumn("ReadingCalc", GetType(Double)))
        _dt.Columns.Add(New DataColumn("Litres", GetType(Double)))
        _dt.Columns.Add(New DataColumn("TotalCost", GetType(Double)))
        _dt.Columns.Add(New DataColumn("FuelBrandName", GetType(String)))
        _dt.Columns.Add(New DataColumn("FuelTypeName", GetType(String)))

        Return _dt
    End Function

    ''' <summary>
    ''' Copies one query result row into the grid table. A missing source column or a value that
    ''' does not fit the target column type returns False instead of throwing, and PopulateListBox
    ''' stops loading on the first False.
    ''' </summary>
    Private Function AddAssetFuelLogRowToDataSource(ByRef dt As DataTable, ByVal row As DataRow) As Boolean
        Dim _ReturnValue As Boolean
        Try

            'Create new data row
            Dim NewRow As DataRow = dt.NewRow()

            'Populate the row
            NewRow.Item("AssetFuelLogID") = row.Item("AssetFuelLogID")
            NewRow.Item("MachineName") = row.Item("MachineName")
            ' AssetName is a composed display string. For example, the values 12, "MakeX",
            ' "ModelY" and 7 give "12, MakeX, ModelY, 7". A DBNull part turns into an empty
            ' segment, which leaves two commas side by side.
            NewRow.Item("AssetName") = String.Concat(New Object() {row.Item("AssetID"), ", ", row.Item("MakeName"), ", ", row.Item("ModelName"), ", ", row.Item("Year")})
            NewRow.Item("FuelDate") = row.Item("FuelDate")
            NewRow.Item("LastReading") = row.Item("LastReading")
            NewRow.Item("CurrentReading") = row.Item("CurrentReading")
            NewRow.Item("ReadingCalc") = row.Item("ReadingCalc")
            NewRow.Item("Litres") = row.Item("Litres")
            NewRow.Item("TotalCost") = row.Item("TotalCost")
            NewRow.Item("FuelBrandName") = row.Item("FuelBrandName")
            NewRow.Item("FuelTypeName") = row.Item("FuelTypeName")

            'Add the new row to the data table
            dt.Rows.Add(NewRow)

            'Set our return value
            _ReturnValue = True
        Catch ex As Exception
            _ReturnValue = False
        End Try
        Return _ReturnValue
    End Function

    ''' <summary>
    ''' Reloads the grid from AssetFuelLog.SelectAll_WithAssetDetails. If the grid already has a
    ''' table, that table is reused and its rows are cleared; otherwise a fresh schema is built.
    ''' This runs on load, on Refresh, and after a successful add, edit or import.
    ''' </summary>
    Public Sub PopulateListBox()
        Try
            Dim dt As DataTable = TryCast(gcFuelLog.DataSource, DataTable)
            If dt Is Nothing Then
                dt = DoGridInitialization()
            End If

            ' Rows are cleared before the query runs, so a failed query leaves a reused grid empty
            ' rather than showing the old rows.
            dt.Rows.Clear()

            ' The results table is disposed when the Using block ends, after its rows have been
            ' copied into dt.
            Using results As DataTable = AssetFuelLog.SelectAll_WithAssetDetails
                If results IsNot Nothing Then
                    For Each row As DataRow In results.Rows
                        If Not AddAssetFuelLogRowToDataSource(dt, row) Then
                            XtraMessageBox.Show("There was an error and the asset fuel log was not added to the data source", "Add asset fuel log to data source", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Leaving here skips the binding below. Rows copied before the failure
                            ' stay in dt: they are visible if dt was already bound, and never
                            ' shown if dt was just created.
                            Exit Sub
                        End If
                    Next
                End If
            End Using
            ' Binding matters on the first load, when dt was newly built; on later loads the same
            ' table is assigned again.
            gcFuelLog.DataSource = dt


        Catch ex As Exception
            LogError.Write("System error loading asset fuel log.", _
                 "Loading asset fuel log - operation was interrupted due to a system error.", _
                 "Please check the error below and try again.", ex, _
                 MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for a selected fuel log. The loop ends with an unconditional Exit For,
    ''' so only the first selected row is handled. The ID is read from the grid and loaded through
    ''' AssetFuelLog.GetObject to get the owning AssetID for the dialog. An unparsable ID or a
    ''' missing record does nothing.
    ''' </summary>
    Private Sub DisplayEditForm()
        Try
            Dim dt As DataTable = TryCast(gcFuelLog.DataSource, DataTable)
                If dt IsNot Nothing Then
                    For Each iRow As Integer In gvFuelLog.GetSelectedRows()
                        Dim assetFuelLogIDValue As Object = gvFuelLog.GetRowCellValue(iRow, "AssetFuelLogID")
                        Dim assetFuelLogID As Integer = -1

                        ' On failure, TryParse writes 0 over the -1 default. That is why the
                        ' branch condition, not the variable's value, guards the failure case.
                        If assetFuelLogIDValue IsNot Nothing AndAlso Integer.TryParse(CStr(assetFuelLogIDValue), assetFuelLogID) Then
                            Dim xAssetFuelLog As AssetFuelLog = AssetFuelLog.GetObject(assetFuelLogID)
                            If xAssetFuelLog IsNot Nothing Then
                                Using frmEditAsset As New AddEditAssetFuelLogForm(AddEditAssetFuelLogForm.Operation.Edit, CInt(xAssetFuelLog.AssetID), assetFuelLogID)
                                ' The list reloads only when the dialog returns OK; cancelling
                                ' leaves the grid as it was.
                                If frmEditAsset.ShowDialog() = DialogResult.OK Then
                                    'Reload 
                                    PopulateListBox()
                                End If
                                End Using
                            End If
                        End If
                        Exit For
                    Next
                End If
        Catch ex As Exception
            LogError.Write("System error updating asset fuel log.", _
                 "Updating asset fuel log - operation was interrupted due to a system error.", _
                 "Please check the error below and try again.", ex, _
                 MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the first selected fuel log after the user answers Yes. IDs of zero or less are
    ''' never sent for deletion. The record is removed from the data store before the grid row, so
    ''' if the delete call throws, the catch reports it and the row stays visible.
    ''' </summary>
    Private Sub DeleteAssetFuelLog()
        Try
            Dim dt As DataTable = TryCast(gcFuelLog.DataSource, DataTable)
                If dt IsNot Nothing Then
                    For Each iRow As Integer In gvFuelLog.GetSelectedRows()
                        Dim assetFuelLogIDValue As Object = gvFuelLog.GetRowCellValue(iRow, "AssetFuelLogID")
                        Dim assetFuelLogID As Integer = -1
                        If assetFuelLogIDValue IsNot Nothing AndAlso Integer.TryParse(CStr(assetFuelLogIDValue), assetFuelLogID) Then
                            If assetFuelLogID > 0 Then
                                If XtraMessageBox.Show("Are you sure you want to delete selected asset fuel log: ?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                                    AssetFuelLog.delete(assetFuelLogID)
                                    ' The row handle from GetSelectedRows is still valid here
                                    ' because no reload happens in between. The row is removed
                                    ' from the grid without reloading the whole list.
                                    gvFuelLog.DeleteRow(iRow)
                                    Exit Sub
                                End If
                            End If
                        End If
                        ' Answering No, or having an ID that fails the checks, also ends here
                        ' after the first row.
                        Exit For
                    Next
                End If
        Catch ex As Exception
            LogError.Write("System error deleting selected asset fuel log.", _
                 "Deleting selected asset fuel log - operation was interrupted due to a system error.", _
                 "Please check the error below and try again.", ex, _
                 MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#End Region

#Region " Control Methods "

    Private Sub ManageAssetFuelLogForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The toolbar state is set before loading, so the buttons reflect permissions even if the
        ' load fails.
        controlBtt()
        PopulateListBox()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub bbiAdd_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick
        ' Add mode passes -1 in the position where Edit passes a real AssetID.
        Using frmAddAsset As New AddEditAssetFuelLogForm(AddEditAssetFuelLogForm.Operation.Add, -1)
        If frmAddAsset.ShowDialog = DialogResult.OK Then
            PopulateListBox()
        End If
        End Using
    End Sub

    Private Sub bbiEdit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick
        DisplayEditForm()
    End Sub

    Private Sub bbiDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick
        DeleteAssetFuelLog()
    End Sub

    Private Sub bbiRefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        PopulateListBox()
    End Sub

    Private Sub gvFuelLog_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gvFuelLog.DoubleClick
        DisplayEditForm()
    End Sub

    Private Sub gvFuelLog_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvFuelLog.FocusedRowChanged
        ' Re-evaluates the toolbar whenever focus moves, so Edit and Delete follow the selection.
        controlBtt()
    End Sub

    ''' <summary>
    ''' Add depends only on permission, Edit only on a selection, and Delete on both a selection and
    ''' m_HasDelete. For example, a user with delete permission and nothing selected sees Delete
    ''' disabled.
    ''' </summary>
    Private Sub controlBtt()
        Try

            'Enable the Toolbar buttons based on permissions and whether items are selected.
            bbiAdd.Enabled = m_HasAdd

            If gvFuelLog.GetSelectedRows().Count > 0 Then
                'Enable the Edit and Delete buttons when a row is selected and Permitted
                bbiEdit.Enabled = True
                bbiDelete.Enabled = m_HasDelete
            Else
                'Nothing selected, so nothing to Edit or Delete
                bbiEdit.Enabled = False
                bbiDelete.Enabled = False

            End If
        Catch ex As Exception
            LogError.Write("System error enabling menu items.", _
                 "Enabling menu items - operation was interrupted due to a system error.", _
                 "Please check the error below and try again.", ex, _
                 MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Only one .xls or .xlsx file can be chosen, and the import runs only if the user confirms the
    ''' dialog.
    ''' </summary>
    Private Sub cmdImport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdImport.ItemClick
        Dim openFile As New OpenFileDialog
        openFile.Filter = "Excel|*.xls;*.xlsx"
        openFile.Multiselect = False
        openFile.Title = "Select a excel file to import"

        If openFile.ShowDialog = DialogResult.OK Then
            Import(openFile.FileName)
            openFile = Nothing
        End If
        openFile = Nothing
    End Sub

    ''' <summary>
    ''' Imports a spreadsheet. The extension picks the reader, the first row becomes the column
    ''' names, and the first sheet must contain all seven required headings before its table is
    ''' handed to Asset.ImportFuelLog. Any failure, including a missing heading, is shown as a plain
    ''' message box instead of going through LogError. The grid reloads only after a successful
    ''' import.
    ''' </summary>
    Private Sub Import(ByVal filename As String)
        Dim excelStream As FileStream = Nothing
        Dim excelReader As IExcelDataReader = Nothing
        Try
            excelStream = File.Open(filename, FileMode.Open, FileAccess.Read)
            Dim ext As String = Path.GetExtension(filename)

            ' The comparison ignores case, so ".XLS" still gets the binary reader. Any other
            ' extension, including ".xlsx", goes to the Open XML reader.
            If String.Equals(ext, ".xls", StringComparison.OrdinalIgnoreCase) Then
                excelReader = ExcelReaderFactory.CreateBinaryReader(excelStream)
            Else
                excelReader = ExcelReaderFactory.CreateOpenXmlReader(excelStream)
            End If

            'Taking the columns from the first row
            excelReader.IsFirstRowAsColumnNames = True

            ' Tables(0) is the first worksheet; any other sheets are ignored.
            Dim resultData As DataSet = excelReader.AsDataSet()

            'Check the First tables.
            If Not resultData.Tables(0).Columns.Contains("Rego") Then
                Throw New Exception("Cannot find column 'Rego' in the file")
            End If

            If Not resultData.Tables(0).Columns.Contains("Date") Then
                Throw New Exception("Cannot find column 'Date' in the file")
            End If

            If Not resultData.Tables(0).Columns.Contains("Reading") Then
                Throw New Exception("Cannot find column 'Reading' in the file")
            End If

            If Not resultData.Tables(0).Columns.Contains("Litres") Then
                Throw New Exception("Cannot find column 'Litres' in the file")
            End If

            If Not resultData.Tables(0).Columns.Contains("Cost") Then
                Throw New Exception("Cannot find column 'Cost' in the file")
            End If

            If Not resultData.Tables(0).Columns.Contains("Brand") Then
                Throw New Exception("Cannot find column 'Brand' in the file")
            End If

            If Not resultData.Tables(0).Columns.Contains("Fuel Type") Then
                Throw New Exception("Cannot find column 'Fuel Type' in the file")
            End If

            ' Only the presence of the columns is checked; their values are passed on unchecked.
            Asset.ImportFuelLog(resultData.Tables(0))

            PopulateListBox()

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This runs whether or not the import succeeded. Both objects are checked for Nothing
            ' because opening the file or creating the reader can throw before they are assigned.
            If excelStream IsNot Nothing Then
                excelStream.Close()
                excelStream.Dispose()
            End If

            excelStream = Nothing

            If excelReader IsNot Nothing Then
                excelReader.Close()
                excelReader.Dispose()
            End If
            excelReader = Nothing
        End Try
    End Sub

#End Region

End Class
