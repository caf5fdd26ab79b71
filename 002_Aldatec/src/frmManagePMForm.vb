' Lets a user browse, filter, add, edit, delete and import PM schedules in a DevExpress grid, and
' save or restore grid layouts. On Load the asset-type checked combo is filled and fully checked.
' On Shown the toolbar is gated by the add and delete permissions, a search fills the grid, and
' only then is the user's saved layout applied. Searches build comma-separated ID lists from the
' two checked combos and keep the result in mData, which the delete path edits in place. Add, edit
' and import each end by re-running the search, and the layout dialog calls back into
' ApplyGridLayoutSub to switch views.
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.DAL
Imports Aldatec.Library.Errors

Public Class frmManagePMForm
    ''' <summary>
    ''' Permissions are read once when the form is constructed, so a change in rights takes effect
    ''' only on a new instance; both flags gate the Add and Delete buttons here and in the focus
    ''' handler.
    ''' </summary>
    Private m_HasAdd As Boolean = NewSecurity.Security.HasAddPermission("PMSchedule", 0)
    Private m_HasDelete As Boolean = NewSecurity.Security.HasDeletePermission("PMSchedule", 0)
    ''' <summary>
    ''' Holds the table from the latest search, which is bound to griList; DeleteMe edits it in
    ''' place instead of searching again.
    ''' </summary>
    Private mData As DataTable = Nothing

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)

        bbiAdd.Enabled = m_HasAdd
        bbiDelete.Enabled = m_HasDelete

        ' Runs the search through the Refresh handler so the grid has data before the saved layout
        ' is restored below.
        bbiRefresh.PerformClick()

        ' get the previous selected layout - it should be put at the last
        LoadPreviousLayout()
    End Sub

    Public Sub PopulateListBox()
        cmdSearch_Click(cmdSearch, Nothing)
    End Sub

    Private Sub DisplayEditForm()
        Try
            Dim row As DataRow = vwSchedule.GetDataRow(vwSchedule.FocusedRowHandle)
            ' GetDataRow gives Nothing when no data row is focused, such as on an empty grid or a
            ' group row, so nothing opens.
            If row Is Nothing Then Return

            Dim editForm As New frmAddEditSchedule(frmAddEditSchedule.Operation.Edit, CInt(row("PMScheduleID")))
            ' The list is queried again only when the dialog returns OK; a cancelled edit leaves
            ' the grid as it is.
            If editForm.ShowDialog() = DialogResult.OK Then
                PopulateListBox()
            End If
        Catch ex As Exception
            LogError.Write("System error display schedule.", "Display schedule - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub DeleteMe()
        Try
            Dim row As DataRow = vwSchedule.GetDataRow(vwSchedule.FocusedRowHandle)
            If row Is Nothing Then Return

            If XtraMessageBox.Show("Are you sure you want to delete this record ?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The record is removed from the database first; if that throws, the grid row
                ' stays and the error is logged.
                PMSchedule.delete(CLng(row("PMScheduleID")))
                ' Remove this row
                vwSchedule.DeleteRow(vwSchedule.FocusedRowHandle)
                ' Removing the row leaves it marked Deleted in mData; AcceptChanges drops it so
                ' the grid matches the database without another search.
                mData.AcceptChanges()
            End If
        Catch ex As Exception
            LogError.Write("System error deleting selected PM Schedule.", "Deleting selected PM Schedule - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub ManageInventoryType_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BindAssetType()
    End Sub

    Public Sub BindAssetType()
        Dim assetTypes As DataTable = Schedule.SelectValidAssetType
        Dim data2 As New DataTable
        ' Copies the rows into a new table with typed Int32 and String columns, so the combo's
        ' values are integers as the loop in getSelectedMachineIDs reads them.
        data2.Columns.Add(New DataColumn("MachineID", Type.GetType("System.Int32")))
        data2.Columns.Add(New DataColumn("MachineName", Type.GetType("System.String")))
        Dim dr As DataRow = Nothing
        For Each row As DataRow In assetTypes.Rows
            dr = data2.NewRow
            dr("MachineID") = row("MachineId")
            dr("MachineName") = row("MachineName")
            data2.Rows.Add(dr)
        Next
        ' Asset types are listed by name; CheckAll starts with every type selected and the asset
        ' combo disabled, so the first search sends no asset list.
        data2.DefaultView.Sort = "MachineName"
        cboAssetType.Properties.DataSource = data2
        cboAssetType.Properties.DisplayMember = "MachineName"
        cboAssetType.Properties.ValueMember = "MachineID"
        cboAssetType.CheckAll()
        cboAsset.Enabled = False
        assetTypes = Nothing
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub bbiAdd_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick
        Dim addForm As New frmAddEditSchedule(frmAddEditSchedule.Operation.Add)
        If addForm.ShowDialog() = DialogResult.OK Then
            PopulateListBox()
        End If
    End Sub

    Private Sub bbiEdit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick
        DisplayEditForm()
    End Sub

    Private Sub bbiDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick
        DeleteMe()
    End Sub

    Private Sub bbiRefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        PopulateListBox()
    End Sub

    Private Sub gvInventoryType_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vwSchedule.DoubleClick
        DisplayEditForm()
    End Sub

    Private Sub gvInventoryType_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles vwSchedule.FocusedRowChanged
        Try
            bbiAdd.Enabled = m_HasAdd
            ' Edit and Delete follow whether any row is selected; Delete also needs the delete
            ' permission, while Add depends only on permission.
            Dim rows() As Integer = vwSchedule.GetSelectedRows()
            If rows.Count > 0 Then
                bbiEdit.Enabled = True
                bbiDelete.Enabled = m_HasDelete
            Else
                bbiEdit.Enabled = False
                bbiDelete.Enabled = False
            End If
        Catch ex As Exception
            LogError.Write("System error enabling menu items.", "Enabling menu items - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Function isSelectAllMachine() As Boolean
        ' True when every item is checked, e.g. 10 of 10; also true when the combo has no items
        ' and none are checked.
        Return cboAssetType.Properties.GetItems.GetCheckedValues.Count = cboAssetType.Properties.Items.Count
    End Function

    Private Function getSelectedMachineIDs() As String
        Dim machineIDs As String = ""
        For Each machineID As Integer In cboAssetType.Properties.GetItems.GetCheckedValues
            ' Joins the checked values with commas, e.g. checked 4, 9 and 12 give "4,9,12"; with
            ' nothing checked the result is an empty string.
            machineIDs &= (IIf(machineIDs <> "", ",", "")) & machineID
        Next
        Return machineIDs
    End Function

    Private Function getSelectedAssetIDs() As String
        Dim assetIDs As String = ""
        For Each assetID As Integer In cboAsset.Properties.GetItems.GetCheckedValues
            ' Same joining as for machine IDs, over the checked assets.
            assetIDs &= (IIf(assetIDs <> "", ",", "")) & assetID
        Next
        Return assetIDs
    End Function

    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        Try
            Dim MachineIDs As String = ""
            ' With all types checked MachineIDs stays empty; with types 2, 5 and 8 of 10 checked
            ' it becomes "2,5,8". Assets are sent only while the asset combo is enabled, which
            ' CloseUp allows only for a partial type selection.
            If Not isSelectAllMachine() Then MachineIDs = getSelectedMachineIDs()
            Dim AssetIDs As String = ""
            If cboAsset.Enabled Then AssetIDs = getSelectedAssetIDs()
            ' Call function to select all PM schedule by AssetIDs
            mData = ManagePMSchedule.Search(MachineIDs, AssetIDs)
            griList.DataSource = mData
        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cboAssetType_EditValueChanged(sender As Object, e As EventArgs) Handles cboAssetType.EditValueChanged
        Dim machineIDs As String = getSelectedMachineIDs()
        ' Any checked type reloads the asset list for those types; with none checked the asset
        ' items are cleared.
        If machineIDs <> "" Then
            BindAssets()
        Else
            cboAsset.Properties.Items.Clear()
        End If
    End Sub

    Public Sub BindAssets()
        Try
            ' Get selected machine IDs from cbo Asset Type
            Dim machineIDs As String = getSelectedMachineIDs()

            ' Bind assets combo
            Dim assets As DataTable = ManagePMSchedule.GetAllAssetByMachineIDs(machineIDs)
            cboAsset.Properties.DataSource = assets

            cboAsset.Properties.DisplayMember = "AssetName"
            cboAsset.Properties.ValueMember = "IDAsset"
            ' All assets of the selected types start checked, so a search with the asset combo
            ' enabled covers every asset until the user unchecks some.
            cboAsset.CheckAll()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdClear_Click(sender As Object, e As EventArgs) Handles cmdClear.Click
        cboAssetType.CheckAll()
    End Sub

    Private Sub cboAssetType_CloseUp(sender As Object, e As DevExpress.XtraEditors.Controls.CloseUpEventArgs) Handles cboAssetType.CloseUp
        Try
            ' Only an accepted drop-down change updates the asset combo; a cancelled close-up
            ' leaves it alone.
            If Not e.AcceptValue Then Exit Sub
            ' The asset combo is enabled only for a partial selection: with 10 types, 3 checked
            ' enables it, while 10 or 0 checked disables it.
            If cboAssetType.Properties.Items.GetCheckedValues.Count = cboAssetType.Properties.Items.Count OrElse cboAssetType.Properties.Items.GetCheckedValues.Count = 0 Then
                cboAsset.Enabled = False
            Else
                cboAsset.Enabled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdImport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdImport.ItemClick
        Dim frm As New frmImport
        ' The import form is modeless; its ImportDone event runs the search again through
        ' RefreshMe so imported schedules appear.
        AddHandler frm.ImportDone, AddressOf RefreshMe
        frm.Show()
    End Sub

    Private Sub RefreshMe()
        cmdSearch.PerformClick()
    End Sub

    ' Select previous layout
    Private Sub LoadPreviousLayout()
        Dim currentSetting = UserSettingExtended.GetSettingByUserID(GlobalApp.UsUserID)
        ' A PMScheduleListViewId above zero names a saved view whose layout is loaded; otherwise
        ' the layout is empty with ID -1 and nothing is applied.
        If currentSetting.viewSetting.PMScheduleListViewId > 0 Then
            m_selectedGridLayout = UserView.getViewLayout(currentSetting.viewSetting.PMScheduleListViewId)
            m_selectedGridLayoutID = currentSetting.viewSetting.PMScheduleListViewId
        Else
            m_selectedGridLayout = ""
            m_selectedGridLayoutID = -1
        End If
        If m_selectedGridLayout.Length > 0 Then
            ApplyGridLayoutSub(m_selectedGridLayout, m_selectedGridLayoutID, "") ' add empty filter to apply default view
        End If
    End Sub

    Private m_selectedGridLayout As String = String.Empty
    ''' <summary>
    ''' -1 marks that no saved view is active; this ID is handed to the layout dialog in
    ''' cmdLayout_ItemClick.
    ''' </summary>
    Private m_selectedGridLayoutID As Integer = -1
    Public Sub ApplyGridLayoutSub(layout As String, userViewID As Integer, MachineTypeFilterIDs As String)
        Try
            'apply grid layout
            m_selectedGridLayout = layout
            m_selectedGridLayoutID = userViewID
            MainShared.RestoreGridLayout(vwSchedule, layout, Nothing)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdLayout_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdLayout.ItemClick
        Try
            ' The dialog gets the grid's current serialized layout and the active view ID, and can
            ' apply a chosen view through the ApplyGridLayoutSub delegate.
            Dim dialog As New SaveUserViewDialog(MainShared.GetGridLayout(vwSchedule), m_selectedGridLayoutID, FormIDs.ExportPMSchedule)
            dialog.ApplyGridLayoutSub = New SaveUserViewDialog.ApplyGridLayoutDelegate(AddressOf ApplyGridLayoutSub)
            dialog.ShowDialog()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
