' Lists inventory items in a DevExpress grid and lets the user add, edit, delete, refresh, scan
' stock by barcode and print a stock-take listing. GetInventoryItems reuses or builds a DataTable,
' clears it, copies every row returned by Library.InventoryItem.SelectAll_WithDetails into it and
' binds it to gcInventoryItem. Add and edit open AddEditInventoryItemForm modally and reload the
' whole grid when it returns OK, while delete first refuses items used by a job. ControlPermission
' combines the permission flags captured at construction with the current grid selection, and is
' re-run on load, data source change, focused row change and row count change so the toolbar
' buttons follow the grid.
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports Aldatec.Library.Errors
Imports DevExpress.XtraGrid.Views.Grid

Public Class ManageInventoryItemsForm
    ''' <summary>
    ''' These field initializers run once, when the form instance is created, so a permission change
    ''' made while the form is open only takes effect after the form is reopened.
    ''' </summary>
    Dim m_HasAdd As Boolean = Aldatec.Library.NewSecurity.Security.HasAddPermission("Inventory", 0)
    Dim m_HasDelete As Boolean = Aldatec.Library.NewSecurity.Security.HasDeletePermission("Inventory", 0)


    Const OrderFieldName As String = "Order"
    Dim downHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Nothing

#Region "Private Functions"
    ''' <summary>
    ''' Create and return the inventory item data source
    ''' </summary>
    Private Function CreateInventoryItemDataSource() As DataTable

        Try
            ' Column names here must match the names AddInventoryItemToDataSource writes to; a
            ' name missing from this table makes that copy throw and stop the load.
            Dim dt As New DataTable("InventoryItems")

            dt.Columns.Add(New DataColumn("InventoryItemID", GetType(Integer)))
            dt.Columns.Add(New DataColumn("Code", GetType(String)))
            dt.Columns.Add(New DataColumn("Description", GetType(String)))
            dt.Columns.Add(New DataColumn("InventoryTypeID", GetType(Integer)))
            dt.Columns.Add(New DataColumn("ManufacturerID", GetType(Integer)))
            dt.Columns.Add(New DataColumn("MeasureUnitID", GetType(Integer)))
            dt.Columns.Add(New DataColumn("Active", GetType(Boolean)))
            dt.Columns.Add(New DataColumn("Cost", GetType(Double)))
            dt.Columns.Add(New DataColumn("TaxID", GetType(Integer)))
            dt.Columns.Add(New DataColumn("InventoryComments", GetType(String)))
            dt.Columns.Add(New DataColumn("Barcode", GetType(String)))

            ' Descriptive text carried next to the IDs above, so the grid can show readable values
            ' without further lookups.
            dt.Columns.Add(New DataColumn("ManufacturerName", GetType(String)))
            dt.Columns.Add(New DataColumn("InventoryTypeDescription", GetType(String)))
            dt.Columns.Add(New DataColumn("MeasureUnitDescription", GetType(String)))
            dt.Columns.Add(New DataColumn("TaxDescription", GetType(String)))

            ' Quantity columns; StockQuantity also drives the red highlight in
            ' gvInventoryItem_RowCellStyle.
            dt.Columns.Add(New DataColumn("StockQuantity", GetType(Double)))
            dt.Columns.Add(New DataColumn("TotalEstQty", GetType(Double)))

            Return dt

        Catch ex As Exception
            LogError.Write("System error generating inventory data source grid.", _
                           "Generating inventory data source grid - operation was interrupted due to a system error.", _
                           "Please check the error below and try again.", _
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)

            ' Nothing is the failure signal: GetInventoryItems shows a message and stops instead
            ' of binding a null source.
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Add line items to the list of items
    ''' </summary>
    Private Function AddInventoryItemToDataSource(ByRef dt As DataTable, ByVal row As DataRow) As Boolean

        Try

            ' Copies field by field by name, so every listed column must exist in the source row;
            ' a missing column throws, is logged below, and the method returns False.
            Dim newRow As DataRow = dt.NewRow()

            newRow("InventoryItemID") = row("InventoryItemID")
            newRow("Code") = row("Code")
            newRow("Description") = row("Description")

            newRow("InventoryTypeID") = row("InventoryTypeID")
            newRow("ManufacturerID") = row("ManufacturerID")
            newRow("MeasureUnitID") = row("MeasureUnitID")

            newRow("Active") = row("Active")
            newRow("Cost") = row("Cost")

            newRow("TaxID") = row("TaxID")
            newRow("InventoryComments") = row("InventoryComments")
            newRow("Barcode") = row("Barcode")
            newRow("ManufacturerName") = row("ManufacturerName")
            newRow("InventoryTypeDescription") = row("InventoryTypeDescription")
            newRow("MeasureUnitDescription") = row("MeasureUnitDescription")
            newRow("TaxDescription") = row("TaxDescription")


            newRow("StockQuantity") = row("StockQuantity")
            newRow("TotalEstQty") = row("TotalEstQty")

            dt.Rows.Add(newRow)

            Return True

        Catch ex As Exception
            LogError.Write("System error adding inventory item to grid.", _
                           "Adding inventory item to grid - operation was interrupted due to a system error.", _
                           "Please check the error below and try again.", _
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)

            ' False makes GetInventoryItems stop copying at this row and leave the method without
            ' rebinding.
            Return False
        End Try



    End Function

#End Region

#Region "Public Functions"

    Public Sub GetInventoryItems()


        Try

            ' The table already bound to the grid is reused on refresh, so the grid keeps the same
            ' data source object; only the first call, when nothing is bound yet, builds a new
            ' table.
            Dim inventoryItems As DataTable = TryCast(gcInventoryItem.DataSource, DataTable)

            If inventoryItems Is Nothing Then
                inventoryItems = CreateInventoryItemDataSource()
                If inventoryItems Is Nothing Then
                    XtraMessageBox.Show("There was an error and the inventory items data source was not created", "Inventory data source", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
            End If

            ' Clearing first keeps a refresh from appending duplicates of rows already shown.
            inventoryItems.Rows.Clear()

            Using ds As DataSet = Library.InventoryItem.SelectAll_WithDetails()
                ' A null data set, no tables or zero rows leaves the table empty; it is still
                ' bound below, so the grid shows an empty list rather than stale rows.
                If Not ds Is Nothing AndAlso ds.Tables.Count > 0 _
                AndAlso ds.Tables(0).Rows.Count > 0 Then

                    For Each row As DataRow In ds.Tables(0).Rows
                        If (Not AddInventoryItemToDataSource(inventoryItems, row)) Then
                            Return
                        End If
                    Next

                End If

            End Using
            ' On the first call this binds the new table; on later calls it assigns the same table
            ' again after its rows were replaced.
            gcInventoryItem.DataSource = inventoryItems

        Catch ex As Exception
            LogError.Write("System error populating inventory items grid.", _
           "Populating inventory items grid - operation was interrupted due to a system error.", _
           "Please check the error below and try again.", _
           ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

#End Region

#Region "Private Procedures"
    Private Sub DisplayEditForm()
        Try
            ' Needed because double-clicking the grid also calls this method, which would
            ' otherwise bypass the disabled Edit button.
            If (Not bbiEdit.Enabled) Then
                Exit Sub
            End If
            ' Only the first selected row is edited: the Exit Sub at the end of the loop body
            ' leaves after one pass, even with several rows selected.
            For Each rowHandle As Integer In gvInventoryItem.GetSelectedRows()

                Dim value = gvInventoryItem.GetRowCellValue(rowHandle, "InventoryItemID")
                Dim ID As Integer
                If (value IsNot Nothing) Then

                    ' Integer.TryParse receives the cell object converted to text; a value that is
                    ' not a whole number skips the edit silently.
                    If Integer.TryParse(value, ID) Then
                        Using addEditForm As New AddEditInventoryItemForm(AddEditInventoryItemForm.Operation.Edit, ID)
                        If addEditForm.ShowDialog() = DialogResult.OK Then
                            ' The grid is reloaded from the database after a saved edit, instead
                            ' of updating the single row.
                            GetInventoryItems()

                        End If
                        End Using
                    End If
                End If
                Exit Sub
            Next rowHandle

        Catch ex As Exception
            LogError.Write("System error displaying inventory item form.", _
                                     "Displaying inventory item form - operation was interrupted due to a system error.", _
                                     "Please check the error below and try again.", _
                                     ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub DeleteItem()
        Try
            ' As in DisplayEditForm, the Exit Sub at the end of the loop body means only the first
            ' selected row is considered for deletion.
            For Each rowHandle As Integer In gvInventoryItem.GetSelectedRows()

                Dim value = gvInventoryItem.GetRowCellValue(rowHandle, "InventoryItemID")
                Dim ID As Integer
                If (value IsNot Nothing) Then
                    If Integer.TryParse(value, ID) Then

                        If XtraMessageBox.Show("Are you sure you want to delete inventory item: " + gvInventoryItem.GetRowCellValue(rowHandle, "Description").ToString + "?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            ' Any job inventory record that references the item blocks deletion;
                            ' the user is told to mark it inactive instead.
                            Dim jobInventories As List(Of Library.JobInventory) = Library.JobInventory.getByInventoryItemId(ID)
                            If (jobInventories IsNot Nothing AndAlso jobInventories.Count > 0) Then
                                XtraMessageBox.Show("An item can not be deleted if it is part of a job. " _
                                                    + Environment.NewLine + "The item can be set to inactive if it is no longer in use!", _
                                                    "Item part of a job", _
                                                    MessageBoxButtons.OK, _
                                                    MessageBoxIcon.Exclamation)

                                Exit Sub
                            Else
                                ' The record is deleted in the database first and the grid row is
                                ' then removed directly, so no full reload is needed to reflect
                                ' the delete.
                                Library.InventoryItem.delete(ID)

                                gvInventoryItem.DeleteRow(rowHandle)
                            End If
                        End If
                    End If
                End If
                Exit Sub
            Next rowHandle

        Catch ex As Exception
            LogError.Write("System error deleting inventory item.", _
                                            "Deleting inventory item - operation was interrupted due to a system error.", _
                                            "Please check the error below and try again.", _
                                            ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)

        End Try
    End Sub

#End Region

#Region "Event Handlers"
#Region "New step events"
    Private Sub ManageInventoryItemsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Buttons are set before loading so they start in a consistent state; loading fires
            ' the grid events that call ControlPermission again.
            ControlPermission()
            GetInventoryItems()


        Catch ex As Exception
            LogError.Write("System error loading inventory items form.", _
                          "Loading inventory items form - operation was interrupted due to a system error.", _
                          "Please check the error below and try again.", _
                          ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        Finally
            ' Resets the cursor whether or not loading failed.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#End Region

    Private Sub bbiAdd_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick
        Using addEditForm As New AddEditInventoryItemForm(AddEditInventoryItemForm.Operation.Add)
        If addEditForm.ShowDialog() = DialogResult.OK Then
            GetInventoryItems()
        End If
        End Using

    End Sub

    Private Sub bbiEdit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick

        DisplayEditForm()

    End Sub

    Private Sub bbiDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick

        DeleteItem()

    End Sub

    Private Sub bbiRefresh_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        GetInventoryItems()
    End Sub

    Private Sub gvInventoryItem_DataSourceChanged(sender As Object, e As EventArgs) Handles gvInventoryItem.DataSourceChanged
        ControlPermission()

    End Sub

    ''' <summary>
    ''' Double-clicking anywhere in the view edits the first selected row, subject to the Edit
    ''' button being enabled.
    ''' </summary>
    Private Sub gcInventoryItem_DoubleClick(sender As Object, e As EventArgs) Handles gvInventoryItem.DoubleClick
        DisplayEditForm()

    End Sub

    ''' <summary>
    ''' Selection changes alter which buttons apply, so permissions are re-evaluated each time the
    ''' focused row moves.
    ''' </summary>
    Private Sub gcInventoryItem_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvInventoryItem.FocusedRowChanged
        ControlPermission()
    End Sub

    ''' <summary>
    ''' Add depends only on the add permission; Edit is enabled whenever at least one row is
    ''' selected, with no permission flag involved; Delete needs both a selected row and the delete
    ''' permission.
    ''' </summary>
    Private Sub ControlPermission()
        Try

            bbiAdd.Enabled = m_HasAdd


            ' Get the currently selected row handles.
            Dim [handles] As Integer() = gvInventoryItem.GetSelectedRows()

            If [handles].Count() > 0 Then
                bbiEdit.Enabled = True
                bbiDelete.Enabled = m_HasDelete
            Else
                bbiEdit.Enabled = False
                bbiDelete.Enabled = False

            End If


        Catch ex As Exception


            ' Uses the single-string LogError.Write overload and then shows its own message box,
            ' unlike the other handlers in this form.
            Library.Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace)

            XtraMessageBox.Show("System error enabling menu items.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub gvInventoryItem_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles gvInventoryItem.RowCellStyle
        Try
            ' Only cells in the StockQuantity column are styled; every other column keeps its
            ' default appearance.
            If (e.Column Is colStockQuantity) Then
                Dim quantity As Double

                If (Double.TryParse(gvInventoryItem.GetRowCellValue(e.RowHandle, "StockQuantity"), quantity)) Then
                    ' A negative stock quantity, for example -2.5, is painted red, while 0 or 4
                    ' keeps the default background.
                    If (quantity < 0) Then
                        e.Appearance.BackColor = Color.Red
                        ' BackColor2 is set as well so a gradient fill shows solid red instead of
                        ' blending into the default color.
                        e.Appearance.BackColor2 = Color.Red
                    End If

                End If
            End If

        Catch ex As Exception
            LogError.Write("System error ocurred during column format.", _
                     "Column format - operation was interrupted due to a system error.", _
                     "Please check the error below and try again.", _
                     ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
#End Region

    Private Sub cmdScanInv_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdScanInv.ItemClick
        Using frm = New AddStockUsingBarcode
        frm.ShowDialog()
        End Using
        ' After the modal scan dialog closes, clicking Refresh programmatically raises
        ' bbiRefresh_ItemClick, so the grid reloads and shows the stock quantities changed by the
        ' scan.
        bbiRefresh.PerformClick()
    End Sub

    Private Sub gvInventoryItem_RowCountChanged(sender As Object, e As EventArgs) Handles gvInventoryItem.RowCountChanged
        ' Adding or removing grid rows, such as after DeleteItem removes one, can change whether
        ' any row is selected, so the buttons are re-evaluated.
        ControlPermission()

    End Sub

    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        ' Printing is handed entirely to ctrStockTakeListing.printOutSide; no grid data or
        ' selection from this form is passed to it.
        Aldatec.Reporting.ctrStockTakeListing.printOutSide()

    End Sub
End Class
