' Lists fuel brands in a DevExpress grid and lets the user add, edit, refresh and delete them
' through toolbar items. Loading and refreshing rebuild a two-column DataTable from
' Library.FuelBrand.getAllAsObjects and bind it to gcFuelBrand, reusing the table already bound
' when there is one. Add and edit open AddEditFuelBrand as a modal dialog and reload the grid only
' when it returns OK. Delete asks for confirmation and stops if asset fuel logs still use the
' brand. ControlPermission runs again on load and whenever the grid's data source, focused row or
' row count changes, combining two permission flags with whether any row is selected.
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.NewSecurity

Public Class ManageFuelBrandForm

    ''' <summary>
    ''' These field initializers run once, when the form instance is created, so a change to the
    ''' user's rights while the form is open is not seen until a new instance is made.
    ''' </summary>
    Private m_HasAdd As Boolean = Security.HasAddPermission("FuelBrand", 0)
    Private m_HasDelete As Boolean = Security.HasDeletePermission("FuelBrand", 0)

    ''' <summary>
    ''' PopulateListBox, DisplayEditForm and DeleteFuelBrand read these columns by name, so renaming
    ''' a column here means changing those string lookups too.
    ''' </summary>
    Private Function DoGridInitialization() As DataTable
        Dim dt As DataTable
        Dim inColumnNames As String
        Dim inColumn As DataColumn


        'Initiate fuel brand data table
        dt = New DataTable

        'Add columns
        inColumnNames = "FuelBrandID"
        inColumn = New DataColumn(inColumnNames, GetType(Int32))
        dt.Columns.Add(inColumn)

        inColumnNames = "FuelBrandName"
        inColumn = New DataColumn(inColumnNames, GetType(String))
        dt.Columns.Add(inColumn)

        Return dt
    End Function
    
    ''' <summary>
    ''' When getAllAsObjects returns Nothing, the grid keeps whatever rows it already shows. Any
    ''' exception is logged and shown through LogError.Write and is not rethrown, so callers carry
    ''' on after a failed load.
    ''' </summary>
    Public Sub PopulateListBox()
        Dim listOfFuelBrand As List(Of FuelBrand)
        Dim dt As DataTable
        Dim dr As DataRow

        Try
            'Retrieve list of fuel brand. Get all will return all fuel brands
            listOfFuelBrand = Library.FuelBrand.getAllAsObjects()

            If Not listOfFuelBrand Is Nothing Then
                ' TryCast gives Nothing when the grid has no source yet or the source is not a
                ' DataTable; only then is a fresh table built. Otherwise the bound table is
                ' cleared and refilled in place.
                dt = TryCast(gcFuelBrand.DataSource, DataTable)
                If dt Is Nothing Then
                    dt = DoGridInitialization()
                End If
                dt.Rows.Clear()

                'Loop through the list of fuel brands
                For Each fuelBrandItem As FuelBrand In listOfFuelBrand
                    dr = dt.NewRow()
                    dr("FuelBrandID") = fuelBrandItem.FuelBrandID
                    dr("FuelBrandName") = fuelBrandItem.FuelBrandName
                    dt.Rows.Add(dr)
                Next
                ' On the first load this binds the new table. On later loads the rows have already
                ' been replaced inside the bound table.
                gcFuelBrand.DataSource = dt
            End If
        Catch ex As Exception
            Errors.LogError.Write("System error loading fuel brands.", _
             "Loading fuel brands. - operation was interrupted due to a system error.", _
             "Please check the error below and try again.", ex, _
             MessageBoxButtons.OK, MessageBoxIcon.Error, _
             Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub
    ''' <summary>
    ''' Edits one fuel brand. The Exit For at the end of the loop means only the first handle from
    ''' GetSelectedRows is used, even when several rows are selected. If that row's ID is missing or
    ''' will not parse, no dialog opens and nothing else is tried.
    ''' </summary>
    Private Sub DisplayEditForm()
        Dim selectedRows() As Integer
        Dim addEditFuelBrandForm As AddEditFuelBrand
        Dim fuelBrandIDValue As Object
        Dim fuelBrandID As Integer

        Try
            'Retrieve fuel brandID from data table
            Dim dt As DataTable = TryCast(gcFuelBrand.DataSource, DataTable)
                If dt Is Nothing Then
                    Exit Sub
                End If

                selectedRows = gvFuelBrand.GetSelectedRows()
                For Each selectRowHandle As Integer In selectedRows
                    'Get the selected fuel brand and assign it to variable
                    fuelBrandIDValue = gvFuelBrand.GetRowCellValue(selectRowHandle, "FuelBrandID")
                    ' Reset before each parse so a value from an earlier pass can't leak. TryParse
                    ' also writes 0 when it fails.
                    fuelBrandID = -1
                    If fuelBrandIDValue IsNot Nothing AndAlso Integer.TryParse(CStr(fuelBrandIDValue), fuelBrandID) Then
                        addEditFuelBrandForm = New AddEditFuelBrand(AddEditFuelBrand.Operation.Edit, fuelBrandID)
                        If addEditFuelBrandForm.ShowDialog() = DialogResult.OK Then
                            'Redisplay grid with latest changes
                            PopulateListBox()

                        End If
                    End If
                    'Open single record
                    Exit For
                Next
        Catch ex As Exception
            Errors.LogError.Write("System error updating fuel brands.", _
             "Updating fuel brands - operation was interrupted due to a system error.", _
             "Please check the error below and try again.", ex, _
             MessageBoxButtons.OK, MessageBoxIcon.Error, _
             Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes one selected fuel brand. The first selected row must hold a positive ID, the user
    ''' must answer Yes, and no asset fuel log may reference the brand. Only the first selected row
    ''' is handled.
    ''' </summary>
    Private Sub DeleteFuelBrand()
        Dim selectedRows() As Integer
        Dim fuelBrandIDValue As Object
        Dim fuelBrandID As Integer
        'Used to delete the selecteed fuel brand
        Dim selectRowHandle As Integer
        'Used to check related asset fuel log
        Dim lstOfAssetFuelLog As List(Of AssetFuelLog)

        Try
            'Retrieve fuel brand ID from data table
            Dim dt As DataTable = TryCast(gcFuelBrand.DataSource, DataTable)
                If dt Is Nothing Then
                    Exit Sub
                End If

                selectedRows = gvFuelBrand.GetSelectedRows()
                ' The loop variable is the method-level selectRowHandle, so its value is still
                ' available after the loop.
                For Each selectRowHandle In selectedRows
                    'Get the selected fuel brand and assign it to variable
                    fuelBrandIDValue = gvFuelBrand.GetRowCellValue(selectRowHandle, "FuelBrandID")
                    fuelBrandID = -1
                    If fuelBrandIDValue IsNot Nothing AndAlso Integer.TryParse(CStr(fuelBrandIDValue), fuelBrandID) Then
                        ' IDs of zero or less are skipped without a prompt, which also covers a
                        ' failed parse that left the value at 0.
                        If fuelBrandID > 0 Then
                            'Confirm delete
                            If XtraMessageBox.Show("Are you sure you want to delete selected fuel brand: " & _
                                                   gvFuelBrand.GetRowCellValue(selectRowHandle, "FuelBrandName").ToString & "?", _
                                                   "Confirm Delete", _
                                                   MessageBoxButtons.YesNo, _
                                                   MessageBoxIcon.Question) = DialogResult.Yes Then

                                'Before delete this fuel brand. check if it has any corresponding asset fuel log
                                lstOfAssetFuelLog = AssetFuelLog.getByFuelBrandID(fuelBrandID)
                                ' If the lookup returns Nothing, it is treated as having no logs,
                                ' so the delete goes ahead.
                                If lstOfAssetFuelLog IsNot Nothing _
                                    AndAlso lstOfAssetFuelLog.Count > 0 Then
                                    XtraMessageBox.Show("There are asset fuel logs that have this fuel brand. Delete operation cannot continue.", _
                                    "Delete Fuel Brand", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    ' This leaves the whole method. Nothing is deleted, and the
                                    ' grid is left unchanged.
                                    Exit Sub
                                End If

                                'If not delete
                                FuelBrand.delete(fuelBrandID)
                                'Delete row in grid view
                                gvFuelBrand.DeleteRow(selectRowHandle)
                            End If
                        End If
                    End If
                    'Proccess only 1 selected row at this time.
                    'Only 1 row is selected at this time.
                    Exit For
                Next
        Catch ex As Exception
            Errors.LogError.Write("System error deleting selected fuel brand.", _
             "Deleting selected fuel brand - operation was interrupted due to a system error.", _
             "Please check the error below and try again.", ex, _
             MessageBoxButtons.OK, MessageBoxIcon.Error, _
             Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Permissions are applied before any data is bound, so Edit and Delete start disabled. Binding
    ''' in PopulateListBox then raises the grid events that call ControlPermission again.
    ''' </summary>
    Private Sub ManageFuelBrandForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'Assign permission
        ControlPermission()
        'Fill the list with fuel brands
        PopulateListBox()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub bbiAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick
        Dim addEditFuelBrandForm As AddEditFuelBrand

        ' The Add form is built without an ID. Only the Edit path passes one.
        addEditFuelBrandForm = New AddEditFuelBrand(AddEditFuelBrand.Operation.Add)
        If addEditFuelBrandForm.ShowDialog() = DialogResult.OK Then
            'Redisplay grid with latest changes
            PopulateListBox()

        End If

    End Sub

    Private Sub bbiEdit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick
        DisplayEditForm()
    End Sub

    Private Sub bbiDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick
        DeleteFuelBrand()
    End Sub

    ''' <summary>
    ''' Reloads from the library and replaces all grid rows. A selection that was there before may
    ''' not survive.
    ''' </summary>
    Private Sub bbiRefresh_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        PopulateListBox()
    End Sub

    ''' <summary>
    ''' This and the other grid handlers below re-evaluate the buttons whenever the rows or the
    ''' selection may have changed.
    ''' </summary>
    Private Sub gvFuelBrand_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gvFuelBrand.DataSourceChanged
        ControlPermission()
    End Sub

    ''' <summary>
    ''' A double-click follows the same single-row edit path as the Edit button.
    ''' </summary>
    Private Sub gvFuelBrand_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gvFuelBrand.DoubleClick
        DisplayEditForm()
    End Sub

    Private Sub gvFuelBrand_FocusedRowChanged(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvFuelBrand.FocusedRowChanged
        ControlPermission()
    End Sub

    ''' <summary>
    ''' Add depends only on m_HasAdd. Edit is enabled whenever any row is selected, whatever the
    ''' permissions. Delete needs both a selection and m_HasDelete. Example: m_HasDelete False with
    ''' one row selected gives Edit on and Delete off. With no rows selected, both are off.
    ''' </summary>
    Private Sub ControlPermission()
        Dim selectedRow() As Integer

        Try
            'By default, Add button always enabled. User can add one without selecting the respective items in the grid
            bbiAdd.Enabled = m_HasAdd

            ' GetSelectedRows returns row handles. An empty grid gives an empty array and takes
            ' the Else branch.
            selectedRow = gvFuelBrand.GetSelectedRows

            'Disable/enable controls based on the conditions
            If selectedRow.Count > 0 Then

                bbiEdit.Enabled = True 'If there is at least one row selected.
                bbiDelete.Enabled = m_HasDelete
            Else
                bbiEdit.Enabled = False
                bbiDelete.Enabled = False
            End If
        Catch ex As Exception
            Errors.LogError.Write("System error enabling menu items.", _
             "Enabling menu items - operation was interrupted due to a system error.", _
             "Please check the error below and try again.", ex, _
             MessageBoxButtons.OK, MessageBoxIcon.Error, _
             Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Row count changes, such as a row removed by DeleteRow or a reload, can leave the selection
    ''' empty, so the button state is refreshed here.
    ''' </summary>
    Private Sub gvFuelBrand_RowCountChanged(sender As System.Object, e As System.EventArgs) Handles gvFuelBrand.RowCountChanged
        ControlPermission()
    End Sub
End Class
