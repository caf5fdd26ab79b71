Imports Aldatec.Library
Imports DevExpress.XtraEditors

''' <summary>
''' The parts issued to one job (Inventory tab of frmJob and ctrJobDetail), added and edited
''' through AddEditJobInventoryForm, which takes the issued quantity off the store's stock.
''' </summary>
Public Class ctrJobInventory

    ''' <summary>
    ''' The job whose rows are listed and passed to the add/edit form; a value of 0 or less keeps
    ''' Add and Delete disabled.
    ''' </summary>
    Private mJobId As Integer
    Private mReadOnly As Boolean

    ''' <summary>
    ''' Must run before the grid or buttons are used. Add and Delete need a writable control, a
    ''' saved job and the matching permission. Edit is never disabled here, because a read-only
    ''' control opens it view-only instead.
    ''' </summary>
    Public Sub InitMe(ByVal jobId As Integer, ByVal [readOnly] As Boolean)
        mJobId = jobId
        mReadOnly = [readOnly]
        bbiAddJobInventory.Enabled = Not mReadOnly AndAlso mJobId > 0 AndAlso NewSecurity.Security.HasAddPermission("JobInventory", 0)
        bbiDeleteJobInventory.Enabled = Not mReadOnly AndAlso mJobId > 0 AndAlso NewSecurity.Security.HasDeletePermission("JobInventory", 0)
        RefreshMe()
    End Sub

    Public Sub RefreshMe()
        ' Each call fetches a new table for mJobId and replaces the grid source, so rows changed
        ' in a dialog show only after this runs.
        gridMain.DataSource = JobInventory.SelectAllByJobID_WithDetails(mJobId)
    End Sub

    Private Sub bbiAddJobInventory_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddJobInventory.ItemClick
        Using frm As New AddEditJobInventoryForm(AddEditJobInventoryForm.Operation.Add, mJobId)
            If frm.ShowDialog() = DialogResult.OK Then RefreshMe()
        End Using
    End Sub

    Private Sub bbiEditJobInventory_ItemClick(sender As Object, e As EventArgs) Handles bbiEditJobInventory.ItemClick, vwMain.DoubleClick
        ' With no focused row (for example an empty grid), GetDataRow gives Nothing and the
        ' handler does nothing.
        Dim row As DataRow = vwMain.GetDataRow(vwMain.FocusedRowHandle)
        If row Is Nothing Then Return
        Using frm As New AddEditJobInventoryForm(AddEditJobInventoryForm.Operation.Edit, mJobId, CInt(row("JobInventoryID")))
            If mReadOnly Then frm.SetViewOnly()
            If frm.ShowDialog() = DialogResult.OK Then RefreshMe()
        End Using
    End Sub

    Private Sub bbiDeleteJobInventory_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteJobInventory.ItemClick
        Dim row As DataRow = vwMain.GetDataRow(vwMain.FocusedRowHandle)
        If row Is Nothing Then Return
        ' The stored row is deleted and the grid reloaded only on Yes; No leaves everything
        ' unchanged.
        If XtraMessageBox.Show("Are you sure you want to delete this record ?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            JobInventory.delete(CLng(row("JobInventoryID")))
            RefreshMe()
        End If
    End Sub

    Private Sub bbiRefreshJobInventorys_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefreshJobInventorys.ItemClick
        RefreshMe()
    End Sub

End Class
