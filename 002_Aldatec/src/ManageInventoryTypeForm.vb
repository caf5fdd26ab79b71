' Shows inventory types in a grid and lets the user add, edit, delete and refresh them. Loading
' binds the table from InventoryType.getAll to the grid. After an add or edit dialog returns OK,
' only the affected record is reloaded, merged into the bound table and focused. ControlPermission
' runs on load and whenever the view's data source, focused row or row count changes, so the menu
' buttons follow the current selection. Each action catches its errors and passes them to
' LogError.Write.
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.Errors

Public Class ManageInventoryTypeForm

    ''' <summary>
    ''' Table bound to the grid by the full load; delete accepts changes on it directly.
    ''' </summary>
    Private mList As DataTable
    ''' <summary>
    ''' Both flags are read once, when the form is constructed, so permission changes made while the
    ''' form is open are not seen.
    ''' </summary>
    Private m_HasAdd As Boolean = NewSecurity.Security.HasAddPermission("InventoryType", 0)
    Private m_HasDelete As Boolean = NewSecurity.Security.HasDeletePermission("InventoryType", 0)

#Region "Update List"

    Public Sub PopulateListBox()

        Try
            mList = InventoryType.getAll()
            griList.DataSource = mList

        Catch ex As Exception
            LogError.Write("System error loading inventory types.", "Loading inventory types - operation was interrupted due to a system error.",
            "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try


    End Sub

    ''' <summary>
    ''' Merges one reloaded record into the bound table instead of reloading everything. If the
    ''' table already has the Id, each column is copied by name; otherwise the row is imported.
    ''' Either way the record is then focused.
    ''' </summary>
    Public Sub PopulateListBox(ByVal Id As Long)
        Try

            Dim row = InventoryType.getRow(Id)
            ' An Id with no stored record leaves the grid unchanged.
            If row Is Nothing Then Exit Sub

            ' If the grid was never loaded, load it fully first. The record is then usually
            ' already present and gets overwritten below.
            If griList.DataSource Is Nothing Then
                PopulateListBox()
            End If

            Dim table As DataTable = griList.DataSource
            ' The filter is built from the numeric Id, e.g. Id 5 gives "InventoryTypeID=5". At
            ' most one match is expected, and only the first one is updated.
            Dim rows = table.Select("InventoryTypeID=" & Id)

            If rows.Length > 0 Then
                For Each column As DataColumn In table.Columns
                    ' Copies by the grid table's column names, so the reloaded row must contain
                    ' every one of them.
                    rows(0)(column.ColumnName) = row(column.ColumnName)
                Next
            Else
                table.ImportRow(row)
            End If
            ' Marks the merged values as unchanged, so the table holds no pending edits.
            table.AcceptChanges()

            Dim locatedRecord As Integer = vwList.LocateByValue("InventoryTypeID", Id)
            ' Integer.MinValue is treated as "not found"; focusing is then skipped.
            If locatedRecord <> Integer.MinValue Then
                vwList.MakeRowVisible(locatedRecord)
                vwList.FocusedRowHandle = locatedRecord
            End If


        Catch ex As Exception
            LogError.Write("System error loading inventory types.", "Loading inventory types - operation was interrupted due to a system error.",
               "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub DisplayEditForm()
        Try
            Dim selectedRow As DataRow = vwList.GetDataRow(vwList.FocusedRowHandle)

            ' No focused data row means there is nothing to edit.
            If selectedRow Is Nothing Then Exit Sub

            Using f As New AddEditInventoryType(AddEditInventoryType.Operation.Edit, CType(selectedRow("InventoryTypeID"), Integer))

                If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The Id is read again from the still-referenced row so the edited record is
                    ' reloaded and refocused.
                    PopulateListBox(CLng(selectedRow("InventoryTypeID")))
                End If
            End Using
        Catch ex As Exception
            LogError.Write("System error updating inventory type.", "Updating inventory type - operation was interrupted due to a system error.",
            "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub DeleteInventoryType()
        Try
            Dim selectedRows() As Integer = vwList.GetSelectedRows()

            ' Although several rows may be selected, only the first selected one is deleted below.
            If selectedRows.Count = 0 Then Exit Sub

            If XtraMessageBox.Show("Are you sure you want to delete selected inventory type?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim selectedRow As DataRow = vwList.GetDataRow(selectedRows(0))
                ' Refuse deletion while any inventory item still references this type.
                If InventoryItem.countByInventoryTypeID(CType(selectedRow("InventoryTypeID"), Long)) > 0 Then
                    XtraMessageBox.Show($"Cannot delete {selectedRow("Code")} because it is linked in inventory items",
                                        "Cannot Delete",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' The store delete runs before the grid row is removed, so a failure here leaves
                ' the grid showing the record.
                InventoryType.delete(CLng(selectedRow("InventoryTypeID")))
                vwList.DeleteRow(selectedRows(0))
                ' Accepts the grid deletion so the removed row is not kept as a pending change.
                mList.AcceptChanges()

            End If

        Catch ex As Exception
            LogError.Write("System error deleting selected inventory type.", "Deleting selected inventory type - operation was interrupted due to a system error.",
                           "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#End Region

#Region "Form Event"

    Private Sub ManageInventoryType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ControlPermission()
        PopulateListBox()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#End Region

#Region "Menu Events"

    Private Sub bbiAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick

        Using f As New AddEditInventoryType(AddEditInventoryType.Operation.Add)
            If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' A non-positive Id means no new record to show, so the list is left as is.
                If f.InventoryTypeID > 0 Then
                    PopulateListBox(f.InventoryTypeID)
                End If
            End If
        End Using
    End Sub

    Private Sub bbiEdit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick
        DisplayEditForm()
    End Sub

    Private Sub bbiDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick
        DeleteInventoryType()
    End Sub

    Private Sub bbiRefresh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        PopulateListBox()
    End Sub

#End Region

#Region "View Event"

    Private Sub gvInventoryType_DataSourceChanged(sender As Object, e As EventArgs) Handles vwList.DataSourceChanged
        ControlPermission()
    End Sub

    Private Sub gvInventoryType_DoubleClick(sender As Object, e As EventArgs) Handles vwList.DoubleClick
        DisplayEditForm()
    End Sub

    Private Sub gvInventoryType_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles vwList.FocusedRowChanged
        ControlPermission()
    End Sub

    ''' <summary>
    ''' Add follows the add permission only. Edit is enabled whenever a data row is focused, with no
    ''' permission check. Delete needs both a focused row and the delete permission.
    ''' </summary>
    Private Sub ControlPermission()
        Try
            bbiAdd.Enabled = m_HasAdd

            Dim selectedRow As DataRow = vwList.GetDataRow(vwList.FocusedRowHandle)
            If selectedRow IsNot Nothing Then
                bbiEdit.Enabled = True
                bbiDelete.Enabled = m_HasDelete
            Else
                bbiEdit.Enabled = False
                bbiDelete.Enabled = False
            End If
        Catch ex As Exception
            LogError.Write("System error enabling menu items.", "Enabling menu items - operation was interrupted due to a system error.",
           "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Deleting or importing rows changes the count, which may clear or set the focused row, so
    ''' button state is recomputed.
    ''' </summary>
    Private Sub gvInventoryType_RowCountChanged(sender As Object, e As EventArgs) Handles vwList.RowCountChanged
        ControlPermission()
    End Sub

End Class
