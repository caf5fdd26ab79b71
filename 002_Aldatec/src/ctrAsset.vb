' Shows a list of assets in a grid, with a checked list of asset types that narrows which assets
' are loaded. InitMe binds the type list and then starts a background thread that runs LoadAssets.
' That thread reads the checked types on the UI thread, queries the assets into mData, and
' marshals the binding back to the grid. After add, edit or delete, only the affected row of mData
' is merged or removed, so the grid is not reloaded. Permission checks against the "Asset" table
' decide whether data loads and whether the Add and Delete buttons are shown.
Imports System.Threading
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.Internal

Public Class ctrAsset

    ''' <summary>
    ''' Passed as the first argument to each HasPermission call, paired with the action names
    ''' "View", "Add" and "Delete".
    ''' </summary>
    Private Const PERMISSION_TABLE As String = "Asset"

    ''' <summary>
    ''' Shared state between the loader thread and the UI; it is replaced by each load and edited in
    ''' place by LoadAssetById and DeleteAsset.
    ''' </summary>
    Private mData As DataTable
    ''' <summary>
    ''' Set True before a loader thread starts and cleared in LoadAssets' Finally; the refresh
    ''' button checks it so clicks during a load start no second thread.
    ''' </summary>
    Private mIsLoading As Boolean
    ''' <summary>
    ''' Marshalled to the grid so that binding always happens on the thread that owns the grid.
    ''' </summary>
    Private m_invoker As New MethodInvoker(AddressOf CallDataBindToDataGrid)
    ''' <summary>
    ''' One delegate is reused for every loader thread, in InitMe and in refresh.
    ''' </summary>
    Private m_GetDataThread As New ThreadStart(AddressOf LoadAssets)

    ''' <summary>
    ''' Wraps the gauge in a RepositoryItemAnyControl, registers it with the grid's repository and
    ''' assigns it as the column editor, so the column's cells are drawn with the gauge.
    ''' </summary>
    Public Sub CreateGaugeEdit(ByVal column As DevExpress.XtraGrid.Columns.GridColumn, ByVal gauge As DevExpress.XtraGauges.Win.GaugeControl)
        Dim edit As New DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl()
        edit.Control = gauge
        column.View.GridControl.RepositoryItems.Add(edit)
        column.ColumnEdit = edit
    End Sub

    Public Sub InitMe()

        ' Runs before the permission check, so the gauge column is set up even for users who can't
        ' view the list.
        Call CreateGaugeEdit(vwList.Columns("HealthStatus"), GaugeControl1)


        ' Without View permission nothing loads and the grid stays unbound; the denial message
        ' comes from ApplySecurity or refresh.
        If Library.NewSecurity.Security.HasPermission(PERMISSION_TABLE, "View", Library.GlobalApp.UsUserID) Then
            ' Load Asset types
            Me.LoadAssetType()

            ' Load assets in a thread
            mIsLoading = True
            ' A background thread does not keep the process alive at exit.
            Dim t As New Thread(m_GetDataThread)
            t.IsBackground = True
            t.Name = "Load Assets Thread"
            t.Start()
        End If
    End Sub

    ''' <summary>
    ''' Buttons are only ever hidden here, never shown again, so a later grant takes effect only on
    ''' a new instance of the control.
    ''' </summary>
    Public Sub ApplySecurity()
        If Not Library.NewSecurity.Security.HasPermission(PERMISSION_TABLE, "View", Library.GlobalApp.UsUserID) Then
            ' mData is Nothing if no load has run yet; clearing it empties the bound grid in
            ' place.
            If mData IsNot Nothing Then mData.Clear()
            Library.GlobalApp.ShowPermissionDenied("Permission Denied" & ControlChars.NewLine & "You don't have permission to view the Asset list.")
        End If

        If Not Library.NewSecurity.Security.HasPermission(PERMISSION_TABLE, "Add", Library.GlobalApp.UsUserID) Then
            bbiAssetAdd.Visibility = BarItemVisibility.Never
        End If

        If Not Library.NewSecurity.Security.HasPermission(PERMISSION_TABLE, "Delete", Library.GlobalApp.UsUserID) Then
            bbiAssetDelete.Visibility = BarItemVisibility.Never
        End If
    End Sub

    Public Sub InvokeAddAsset()
        AddAsset()
    End Sub

#Region "Load Asset Type"

    ''' <summary>
    ''' Joins the MachineId of each checked item with commas; for example, checked IDs 3 and 7 give
    ''' "3,7", and no checked items give "".
    ''' </summary>
    Private Function getSelectedMachineIDs() As String
        Dim selectedCheckItems = lstAssetType.CheckedItems
        Dim machineIDs = ""
        For Each item As DataRowView In selectedCheckItems
            machineIDs &= IIf(machineIDs.Length > 0, ",", "") & item("MachineId").ToString
        Next

        Return machineIDs

    End Function

    ''' <summary>
    ''' BeginUpdate pauses redraw while the list is bound and checked, and the Finally makes
    ''' EndUpdate run even when getAll throws.
    ''' </summary>
    Private Sub LoadAssetType()
        Try
            lstAssetType.BeginUpdate()
            lstAssetType.DataSource = Library.Machine.getAll
            lstAssetType.ValueMember = "MachineID"
            lstAssetType.DisplayMember = "MachineName"

            'check all by default
            For i As Integer = 0 To lstAssetType.ItemCount - 1
                ' Checking every type means the first LoadAssets sees all items checked and builds
                ' no ID filter.
                lstAssetType.SetItemChecked(i, True)
            Next

        Catch ex As Exception
            Library.Errors.LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            lstAssetType.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike refresh, this runs LoadAssets on the UI thread, so the form waits for the query and
    ''' neither InvokeRequired branch marshals.
    ''' </summary>
    Private Sub cmdFilterAssetTypeOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFilterAssetTypeOK.Click
        cmdFilterAssetType.DropDownControl.IPopup.ClosePopup()
        LoadAssets()
    End Sub

    Private Sub cmdFilterAssetTypeCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFilterAssetTypeCancel.Click
        cmdFilterAssetType.DropDownControl.IPopup.ClosePopup()
    End Sub

    Private Sub chkSelectAllAssetType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelectAllAssetType.CheckedChanged
        If chkSelectAllAssetType.Checked Then
            lstAssetType.CheckAll()
        Else
            lstAssetType.UnCheckAll()
        End If
    End Sub

    Private Sub cmdFilterAssetType_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdFilterAssetType.ItemClick
        CType(e.Link, BarButtonItemLink).ShowPopup()
    End Sub

#End Region

    ''' <summary>
    ''' Can run on the loader thread or on the UI thread. It reads the filter, queries, then binds
    ''' through m_invoker.
    ''' </summary>
    Private Sub LoadAssets()
        Try

            mIsLoading = True
            Dim machIds = ""
            ' When every type is checked, no ID list is built, so the query is not narrowed by
            ' type. This also covers the first load, because LoadAssetType checks every item.
            ' The checked list is read on the UI thread.
            Dim readFilter As New MethodInvoker(Sub()
                                                    If lstAssetType.CheckedItems.Count <> lstAssetType.ItemCount Then
                                                        machIds = getSelectedMachineIDs()
                                                    End If
                                                End Sub)
            ' Invoke blocks the worker until readFilter returns, so machIds is set before the
            ' query uses it.
            If lstAssetType.InvokeRequired Then
                lstAssetType.Invoke(readFilter)
            Else
                readFilter()
            End If
            ' Called here with the ID list and 0; LoadAssetById calls the same method with an
            ' empty list and one asset's ID.
            mData = Library.Asset.getAssetForMainScreen(machIds, 0)
            ' From the worker, BeginInvoke queues the binding and returns, so the Finally may
            ' clear mIsLoading before the grid is rebound. On the UI thread, Invoke runs it at
            ' once.
            If griList.InvokeRequired Then
                griList.BeginInvoke(m_invoker)
            Else
                griList.Invoke(m_invoker)
            End If
        Catch ex As Exception
            ' Errors are only logged, with no message, and the grid keeps whatever it showed
            ' before.
            Library.Errors.LogError.Write(ex)
        Finally
            mIsLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Expanding after each rebind keeps grouped rows open.
    ''' </summary>
    Private Sub CallDataBindToDataGrid()
        griList.DataSource = mData
        vwList.ExpandAllGroups()
    End Sub

    ''' <summary>
    ''' Fetches one asset and merges it into mData. An archived asset is removed, an asset already
    ''' present has each of mData's columns copied over, and a new one is imported. For example,
    ''' after editing asset 42, the row matching "IDAsset=42" is overwritten in place.
    ''' </summary>
    Private Sub LoadAssetById(ByVal Id As Long)
        Try

            Dim machIds = ""
            If lstAssetType.CheckedItems.Count <> lstAssetType.ItemCount Then
                machIds = getSelectedMachineIDs()
            End If
            Dim getById As DataTable = Library.Asset.getAssetForMainScreen("", Id)
            If getById.Rows.Count > 0 Then
                Dim modifiedRow As DataRow = getById.Rows(0)
                ' The filter string is built from the numeric ID, for example "IDAsset=42".
                Dim row = mData.Select("IDAsset=" & Id.ToString)
                If modifiedRow.Item("Archived") Then
                    If row.Length > 0 Then
                        mData.Rows.Remove(row(0))
                    End If
                Else
                    If row.Length > 0 Then
                        For Each column As DataColumn In mData.Columns
                            ' Reads by mData's column names, so the fetched table needs each of
                            ' them; a missing column throws and is only logged.
                            row(0)(column.ColumnName) = getById.Rows(0)(column.ColumnName)
                        Next
                    Else
                        mData.ImportRow(getById.Rows(0))
                    End If
                End If
                ' Marks the merged rows as unchanged, so the table carries no pending edits.
                mData.AcceptChanges()
                griList.DataSource = mData
            End If
        Catch ex As Exception
            Library.Errors.LogError.Write(ex)
        End Try
    End Sub

    Private Sub bbiASExpandAll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiASExpandAll.ItemClick
        vwList.ExpandAllGroups()
    End Sub

    Private Sub bbiASCollapseAll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiASCollapseAll.ItemClick
        vwList.CollapseAllGroups()
    End Sub

    Private Sub bbiAssetRefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAssetRefresh.ItemClick

        ' Permission is checked again on each click, so losing View rights clears the list.
        If Not Library.NewSecurity.Security.HasPermission(PERMISSION_TABLE, "View", Library.GlobalApp.UsUserID) Then

            If mData IsNot Nothing Then mData.Clear()
            Library.GlobalApp.ShowPermissionDenied("Permission Denied" & ControlChars.NewLine & "You don't have permission to view the Asset list.")

        Else
            ' Load Assets
            If Not mIsLoading Then

                mIsLoading = True
                Dim t As New Thread(m_GetDataThread)
                t.IsBackground = True
                t.Name = "Load Assets Thread"
                t.Start()

            End If
        End If
    End Sub

    Private Sub bbiAssetAdd_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAssetAdd.ItemClick

        AddAsset()

    End Sub

    Private Sub bbiAssetEdit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAssetEdit.ItemClick

        EditAsset()

    End Sub

    Private Sub bbiAssetDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAssetDelete.ItemClick

        DeleteAsset()

    End Sub

    Private Sub AddAsset()
        Try
            Dim frm As New AddEditAssetForm
            ' Only OK with a positive Id merges the new row; cancelling changes nothing.
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If (frm.Id > 0) Then
                    LoadAssetById(frm.Id)
                End If
            End If
        Catch ex As Exception
            Library.Errors.LogError.Write("System error showing add asset form.",
                                      "Showing add asset form - operation was interrupted due to a system error.",
                                      "Please check the error below and try again.", ex, MessageBoxButtons.OK,
                                      MessageBoxIcon.Error, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Button1)
        End Try
    End Sub

    Private Sub EditAsset()
        Try
            ' GetDataRow returns Nothing when no data row is focused, for example with a group row
            ' focused, and the method then exits.
            Dim row As DataRow = vwList.GetDataRow(vwList.FocusedRowHandle)
            If row Is Nothing Then
                Exit Sub
            End If

            Dim frm As New AddEditAssetForm
            ' Edit is called before ShowDialog so the form opens on the existing asset.
            frm.Edit(row("IDAsset"))
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If (frm.Id > 0) Then
                    LoadAssetById(frm.Id)
                End If
            End If
        Catch ex As Exception
            Library.Errors.LogError.Write("System error showing edit asset form.",
                          "Showing edit asset form - operation was interrupted due to a system error.",
                          "Please check the error below and try again.", ex, MessageBoxButtons.OK,
                          MessageBoxIcon.Error, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation showing AssetID, deletes through Library.Asset by IDAsset, then
    ''' removes the row locally. If the library call throws, the row stays in the grid and the error
    ''' is shown.
    ''' </summary>
    Private Sub DeleteAsset()
        Try
            Dim row As DataRow = vwList.GetDataRow(vwList.FocusedRowHandle)
            If row Is Nothing Then
                Exit Sub
            End If

            Dim strdisplayname As String = String.Empty
            strdisplayname = row("AssetID")

            If XtraMessageBox.Show("Are you sure you want to delete asset: " & strdisplayname & "?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Library.Asset.delete(row("IDAsset"))
                mData.Rows.Remove(row)
                mData.AcceptChanges()
            End If
        Catch ex As Exception
            Library.Errors.LogError.Write("System error deleting asset.",
                                      "Deleting asset - operation was interrupted due to a system error.",
                                      "Please check the error below and try again.", ex, MessageBoxButtons.OK,
                                      MessageBoxIcon.Error, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Button1)
        End Try
    End Sub

    Private Sub vwList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vwList.DoubleClick

        ' The event args are cast to DXMouseEventArgs to get the click location for hit-testing.
        Dim mev As DevExpress.Utils.DXMouseEventArgs = TryCast(e, DevExpress.Utils.DXMouseEventArgs)
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
        info = view.CalcHitInfo(mev.Location)
        ' Hit-testing keeps double-clicks on group rows, headers or empty space from opening the
        ' editor.
        If Not info.InGroupRow AndAlso (info.InRow OrElse info.InRowCell) Then

            Dim row As DataRow = vwList.GetDataRow(vwList.FocusedRowHandle)
            If row Is Nothing Then
                Exit Sub
            End If

            Dim frm As New AddEditAssetForm
            frm.Edit(row("IDAsset"))
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If (frm.Id > 0) Then
                    LoadAssetById(frm.Id)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Shifts the DisplayName cell's text 12 pixels right of the cell's left edge, leaving a margin
    ''' at the start of the cell.
    ''' </summary>
    Private Sub vwList_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles vwList.CustomDrawCell
        If e.Column.FieldName = "DisplayName" Then
            Dim rowInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo = CType(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo)
            rowInfo.CellValueRect.X = rowInfo.Bounds.X + 12
        End If
    End Sub

End Class
