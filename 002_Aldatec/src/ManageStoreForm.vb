' Lists stores in a DevExpress grid and lets the user add, edit, delete and refresh them.
' Permission flags are read once when the form is created. On load the toolbar state is set first,
' then the grid is filled from a DataTable built from Store objects. Add and Edit open
' AddEditStore as a modal dialog and reload the whole grid only when it returns OK. Delete removes
' the record through Store.delete and then drops the row from the view. Grid events for data
' source, focused row and row count changes each re-run ControlPermission, so Edit and Delete
' follow whether any row is selected.
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports Aldatec.Library.NewSecurity

Public Class ManageStoreForm

    ''' <summary>
    ''' Add and delete rights are read once, at construction, for "Store" with 0, so a change in
    ''' rights shows only when the form is opened again.
    ''' </summary>
    Private m_HasAdd As Boolean = Security.HasAddPermission("Store", 0)
    Private m_HasDelete As Boolean = Security.HasDeletePermission("Store", 0)

#Region "Business Logic"

    ''' <summary>
    ''' The column names here are the keys that PopulateListBox writes and that DisplayEditForm and
    ''' DeleteStore read back through the grid view, so renaming one means changing all of them.
    ''' </summary>
    Private Function DoGridInitialization() As DataTable
        Dim dt As DataTable = New DataTable()

        dt.Columns.Add(New DataColumn("StoreID", GetType(Int32)))
        dt.Columns.Add(New DataColumn("StoreCode", GetType(String)))
        dt.Columns.Add(New DataColumn("StoreDescription", GetType(String)))
        dt.Columns.Add(New DataColumn("StreetAddress", GetType(String)))
        dt.Columns.Add(New DataColumn("StreetSuburb", GetType(String)))
        dt.Columns.Add(New DataColumn("StreetCity", GetType(String)))

        Return dt
    End Function
    ''' <summary>
    ''' Public, so other code can force a reload. If getAllAsObjects returns Nothing, the grid keeps
    ''' whatever it showed before. Any exception is reported through LogError with an OK dialog
    ''' instead of being rethrown.
    ''' </summary>
    Public Sub PopulateListBox()
        Try
            Dim lstStores As List(Of Library.Store) = Store.getAllAsObjects()

            If lstStores IsNot Nothing Then
                Dim dt As DataTable = TryCast(gcStore.DataSource, DataTable)

                ' The schema is built only on the first load. Later loads reuse the table already
                ' bound to the grid and just replace its rows.
                If dt Is Nothing Then dt = DoGridInitialization()

                dt.Rows.Clear()

                For Each objStore As Library.Store In lstStores
                    Dim drStore As DataRow = dt.NewRow()

                    drStore("StoreID") = objStore.StoreID
                    drStore("StoreCode") = objStore.StoreCode
                    drStore("StoreDescription") = objStore.StoreDescription
                    drStore("StreetAddress") = objStore.StreetAddress
                    drStore("StreetSuburb") = objStore.StreetSuburb
                    drStore("StreetCity") = objStore.StreetCity

                    dt.Rows.Add(drStore)
                Next

                ' Reassigning the table keeps the grid bound to it after the first load, when it
                ' was still unbound.
                gcStore.DataSource = dt
            End If
        Catch ex As Exception
            LogError.Write("System error loading stores.", "Loading stores - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Only the first selected row is used, because the loop body ends with Exit For whether or not
    ''' a dialog opened. The grid reloads only if the dialog returns OK.
    ''' </summary>
    Private Sub DisplayEditForm()
        Try
            Dim dt As DataTable = TryCast(gcStore.DataSource, DataTable)
                If dt IsNot Nothing Then
                    Dim selectedRows As Int32() = gvStore.GetSelectedRows()

                    For Each rowIdx As Int32 In selectedRows
                        Dim storeIDValue As Object = gvStore.GetRowCellValue(rowIdx, "StoreID")
                        Dim id As Integer = -1

                        ' The cell value is turned into text and parsed back. For example, StoreID
                        ' 12 gives "12" and then id 12. If the parse fails, no dialog opens.
                        If (storeIDValue IsNot Nothing) AndAlso (Integer.TryParse(CType(storeIDValue, String), id)) Then
                            Dim frm As New AddEditStore(AddEditStore.Operation.Edit, id)

                            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                PopulateListBox()
                            End If
                        End If
                        Exit For
                    Next
                End If
        Catch ex As Exception
            LogError.Write("System error updating store.", "Updating store - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Like DisplayEditForm, this looks only at the first selected row. Ids of 0 or below are
    ''' skipped without a prompt, and answering No leaves both the record and the row in place.
    ''' </summary>
    Private Sub DeleteStore()
        Try
            Dim dt As DataTable = TryCast(gcStore.DataSource, DataTable)
                If dt IsNot Nothing Then
                    Dim selectedRows As Int32() = gvStore.GetSelectedRows()

                    For Each rowIdx As Int32 In selectedRows
                        Dim storeIDValue As Object = gvStore.GetRowCellValue(rowIdx, "StoreID")
                        Dim id As Integer = -1

                        If (storeIDValue IsNot Nothing) AndAlso (Integer.TryParse(CType(storeIDValue, String), id)) Then
                            If id > 0 Then
                                Dim resp As DialogResult = XtraMessageBox.Show("Are you sure you want to delete selected store: " & gvStore.GetRowCellValue(rowIdx, "StoreCode").ToString() & "?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                If resp = Windows.Forms.DialogResult.Yes Then
                                    Store.delete(id)
                                    ' The row is dropped from the view instead of reloading the
                                    ' grid. The RowCountChanged handler then refreshes the button
                                    ' state.
                                    gvStore.DeleteRow(rowIdx)
                                    Return
                                End If
                            End If
                        End If
                        Exit For
                    Next
                End If
        Catch ex As Exception
            LogError.Write("System error deleting selected store.", "Deleting selected store - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#End Region

#Region "Form Control & Validation"

    ''' <summary>
    ''' Buttons are set before the first load so they reflect the empty grid. The grid events raised
    ''' by loading update them again.
    ''' </summary>
    Private Sub ManageStoreForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ControlPermission()
        PopulateListBox()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub bbiAdd_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick
        ' Add mode passes no id, unlike Edit, which passes the selected StoreID.
        Dim frm As New AddEditStore(AddEditStore.Operation.Add)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PopulateListBox()
        End If
    End Sub

    Private Sub bbiEdit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick
        DisplayEditForm()
    End Sub

    Private Sub bbiDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick
        DeleteStore()
    End Sub
    Private Sub bbiRefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        PopulateListBox()
    End Sub

    Private Sub gvStore_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gvStore.DataSourceChanged
        ControlPermission()
    End Sub
    Private Sub gvStore_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gvStore.DoubleClick
        DisplayEditForm()
    End Sub

    Private Sub gvStore_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvStore.FocusedRowChanged
        ControlPermission()
    End Sub
    ''' <summary>
    ''' Add follows only its permission flag. Edit needs only a selected row. Delete needs both a
    ''' selected row and delete permission. For example, with m_HasDelete False and one row
    ''' selected, Edit is on and Delete is off. With no rows selected, both are off.
    ''' </summary>
    Private Sub ControlPermission()
        Try

            bbiAdd.Enabled = m_HasAdd

            Dim selectedRows As Int32() = gvStore.GetSelectedRows()

            If selectedRows.Count > 0 Then
                bbiEdit.Enabled = True
                bbiDelete.Enabled = m_HasDelete
            Else
                bbiEdit.Enabled = False
                bbiDelete.Enabled = False
            End If
        Catch ex As Exception
            Errors.LogError.Write("System error enabling menu items.", "Enabling menu items - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps Edit and Delete in step after rows are added, cleared or deleted.
    ''' </summary>
    Private Sub gvStore_RowCountChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gvStore.RowCountChanged
        ControlPermission()
    End Sub


#End Region


End Class
