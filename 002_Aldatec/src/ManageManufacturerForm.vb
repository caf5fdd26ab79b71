Imports Aldatec.Library
Imports Aldatec.Library.Errors

Public Class ManageManufacturerForm

#Region "Class level declarations"

    ''' <summary>
    ''' Permissions are read once, when the form is created. A change made while the form is open
    ''' shows only after it is reopened.
    ''' </summary>
    Private m_HasAdd As Boolean = Aldatec.Library.NewSecurity.Security.HasAddPermission("Manufacturer", 0)
    ''' <summary>
    ''' Read once with the add permission. It gates the Delete button only, not the Edit button.
    ''' </summary>
    Private m_HasDelete As Boolean = Aldatec.Library.NewSecurity.Security.HasDeletePermission("Manufacturer", 0)

#End Region

#Region "Methods"

    ''' <summary>
    ''' Method used to initialize grid control
    ''' </summary>
    ''' <returns>The new datatable</returns>
    ''' <remarks></remarks>
    Private Function DoGridInitialization() As DataTable

        ' These column names must match the FieldName of the grid columns and the names read
        ' through GetRowCellValue.
        Dim dt As New DataTable
        dt.Columns.Add(New DataColumn("ManufacturerID", GetType(Integer)))
        dt.Columns.Add(New DataColumn("ManufacturerName", GetType(String)))

        Return dt

    End Function

    ''' <summary>
    ''' Method used to get data and populate grid control
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PopulateListBox()

        Try

            'populate Manufacturer collection
            Dim Manufacturers As List(Of Manufacturer) = Manufacturer.getAllAsObjects()

            ' A null list leaves the grid as it was. An empty list clears it.
            If Manufacturers Is Nothing Then Exit Sub

            'go get datasource datatable and make sure it is populated before using it
            '   This method will create the datatable if null
            Dim dt As DataTable = TryCast(gcManufacturer.DataSource, DataTable)

            ' The table is built on first load only. Later reloads refill the same table, so the
            ' grid stays bound to the same columns.
            If dt Is Nothing Then

                'datasource table not intialized so we will do that now
                dt = DoGridInitialization()

            End If

            'clears the datatable before reloading it
            dt.Rows.Clear()

            Dim dr As DataRow
            'loop over collection adding rows to datatable
            For Each c As Manufacturer In Manufacturers
                dr = dt.NewRow
                dr("ManufacturerID") = c.ManufacturerID
                dr("ManufacturerName") = c.ManufacturerName
                dt.Rows.Add(dr)
            Next

            'set the updated datatable into grid again
            gcManufacturer.DataSource = dt

        Catch ex As Exception
            ' The error is logged and shown to the user, and the grid keeps its previous contents.
            LogError.Write("System error loading manufacturers.", "Loading manufacturers - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

    ''' <summary>
    ''' Method used to trigger the display of edit form for selected manufacturer
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DisplayEditForm()

        Try

            Dim dt As DataTable = TryCast(gcManufacturer.DataSource, DataTable)

                'exit if invalid datasource
                If dt Is Nothing Then Exit Sub

                ' With no selection the loop does not run and nothing happens.
                Dim entries() As Integer = gvManufacturer.GetSelectedRows()
                For Each row As Integer In entries
                    Dim oId As Object = gvManufacturer.GetRowCellValue(row, "ManufacturerID")
                    ' Stays -1 when the id cannot be parsed, and no edit dialog opens in that
                    ' case.
                    Dim iId As Integer = -1
                    If Not oId Is Nothing Then
                        If Integer.TryParse(oId, iId) Then

                            'set defaults
                            Using dlg As New AddEditManufacturer(AddEditManufacturer.Operation.Edit, iId)
                                ' The list is reloaded only on OK. Cancelling the dialog leaves it as
                                ' shown.
                                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                    PopulateListBox()
                                End If
                            End Using
                        End If
                    End If
                    ' Only the first selected row is edited, even when several rows are selected.
                    Exit For
                Next


        Catch ex As Exception
            LogError.Write("System error updating manufacturer.", "Updating manufacturer - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

    ''' <summary>
    ''' Method used to delete selected manufacturer
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DeleteManufacturer()

        Try

            Dim dt As DataTable = TryCast(gcManufacturer.DataSource, DataTable)

                'exit if invalid datasource
                If dt Is Nothing Then Exit Sub

                ' With no selection the loop does not run and nothing happens.
                Dim entries() As Integer = gvManufacturer.GetSelectedRows()
                For Each row As Integer In entries
                    Dim oId As Object = gvManufacturer.GetRowCellValue(row, "ManufacturerID")
                    Dim iId As Integer = -1
                    If Not oId Is Nothing Then
                        If Integer.TryParse(oId, iId) Then
                            ' Ids of zero or below are skipped without asking for confirmation.
                            If iId > 0 Then
                                ' Choosing No leaves both the database and the grid unchanged.
                                If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to delete selected manufacturer: " & gvManufacturer.GetRowCellValue(row, "ManufacturerName").ToString() & "?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                    Manufacturer.delete(iId)
                                    ' The row is removed from the grid only after the delete call
                                    ' returns. If that call throws, the row stays and the error is
                                    ' logged.
                                    gvManufacturer.DeleteRow(row)
                                End If
                            End If
                        End If
                    End If
                    ' Only the first selected row is deleted, even when several rows are selected.
                    Exit For
                Next


        Catch ex As Exception
            LogError.Write("System error deleting selected manufacturer.", "Deleting selected manufacturer - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

#End Region

#Region "Control events"

    ''' <summary>
    ''' Method used by the Load event to populate the grid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ManageManufacturer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'get permissions
        ControlPermission()

        'then load the panel.
        PopulateListBox()

    End Sub

    ''' <summary>
    ''' Method used to simply cloe the form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Method used to display add frm when Add toolbar item i clicked
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bbiAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick

        'Display add dialog
        Using dlg As New AddEditManufacturer(AddEditManufacturer.Operation.Add)
            ' The list is reloaded only on OK, so cancelling the add dialog costs no database round
            ' trip.
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                PopulateListBox()
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Method used to display edit form when Edit toolbar item is clicked
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bbiEdit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick

        DisplayEditForm()

    End Sub

    ''' <summary>
    ''' Method used to delete selected entry when Delete toolbar item is clicked
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bbiDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick

        DeleteManufacturer()

    End Sub

    ''' <summary>
    ''' Method used to refresh the list
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bbiRefresh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick

        'refresh list on button click
        PopulateListBox()

    End Sub

    ''' <summary>
    ''' Method used to call permissions 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub gvManufacturer_DataSourceChanged(sender As Object, e As EventArgs) Handles gvManufacturer.DataSourceChanged

        ' Rerun whenever the data source changes so the buttons match the new rows.
        ControlPermission()

    End Sub

    ''' <summary>
    ''' Method used to edit form  when user double clicked a manufacturer
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub gvManufacturer_DoubleClick(sender As Object, e As EventArgs) Handles gvManufacturer.DoubleClick

        DisplayEditForm()

    End Sub

    ''' <summary>
    ''' Method used to call permission when a manufacturer is selected
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub gvManufacturer_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvManufacturer.FocusedRowChanged
        ' Rerun when focus moves so Edit and Delete follow the current selection.
        ControlPermission()
    End Sub


    ''' <summary>
    ''' Method used to check permission for edit and delete
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlPermission()

        Try

            'first check permission for just to display menu items add permission.
            bbiAdd.Enabled = m_HasAdd

            Dim entries() As Integer = gvManufacturer.GetSelectedRows()

            ' Edit needs only a selection. Delete also needs the delete permission, and Add does
            ' not depend on the selection.
            If entries.Count > 0 Then
                bbiEdit.Enabled = True
                bbiDelete.Enabled = m_HasDelete
            Else
                bbiEdit.Enabled = False
                bbiDelete.Enabled = False
            End If

        Catch ex As Exception
            ' A failure here leaves the buttons in their previous state. At design time Edit and
            ' Delete start disabled.
            LogError.Write("System error enabling menu items.", "Enabling menu items - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

    ''' <summary>
    ''' Method used to enable menu items when list data change
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub gvManufacturer_RowCountChanged(sender As Object, e As EventArgs) Handles gvManufacturer.RowCountChanged

        ' Rerun when rows are added or removed. Deleting the last row leaves no selection, which
        ' disables Edit and Delete.
        ControlPermission()

    End Sub

#End Region

End Class
