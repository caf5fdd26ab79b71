' Manages the asset-link grid on the inventory item form: it limits the IDAsset lookup to assets
' of the row's machine, stops IDAsset from being edited until the row has a machine, and offers
' removal of links from a right-click menu. The grid raises ShowingEditor before ShownEditor, so
' the lookup is filtered only on rows that passed the machine check. Both editor handlers read the
' shared mAllAssets table.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class AddEditInventoryItemForm
    Inherits DevExpress.XtraEditors.XtraForm

    Public Enum Operation
        Add
        Edit
    End Enum

    ''' <summary>
    ''' Copies the schema of mAllAssets and then only the rows whose MachineID matches the focused
    ''' row, so the open lookup lists that machine's assets alone; for example, MachineId 7 yields
    ''' the rows selected by "MachineID=7".
    ''' </summary>
    Private Sub vwAsset_ShownEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles vwAsset.ShownEditor
        If vwAsset.FocusedColumn Is Nothing Then Return
        If vwAsset.FocusedColumn.FieldName = "IDAsset" Then
            Dim m As Integer = 0
            Dim currentAssetsTbl As DataTable = mAllAssets.Clone
            Dim resultRows() As DataRow
            Dim r = vwAsset.GetDataRow(vwAsset.FocusedRowHandle)
            If Not IsDBNull(r("MachineId")) Then
                m = r("MachineId")
            End If
            resultRows = mAllAssets.Select(String.Format("MachineID={0}", m))
            For Each row As DataRow In resultRows
                currentAssetsTbl.ImportRow(row)
            Next
            ' The active editor is assigned straight to a LookUpEdit, so the IDAsset column is
            ' expected to use a lookup editor.
            Dim luAssetCurrent As LookUpEdit = vwAsset.ActiveEditor
            luAssetCurrent.Properties.DataSource = currentAssetsTbl
        End If
    End Sub

    ''' <summary>
    ''' A null or zero MachineId clears any IDAsset already on the row and cancels editing, so an
    ''' asset cannot be chosen before a machine.
    ''' </summary>
    Private Sub vwAsset_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles vwAsset.ShowingEditor
        If vwAsset.FocusedColumn Is Nothing Then Return
        If vwAsset.FocusedColumn.FieldName = "IDAsset" Then
            Dim m As Integer = 0
            Dim rowFocused As DataRow = vwAsset.GetDataRow(vwAsset.FocusedRowHandle)
            If rowFocused IsNot Nothing AndAlso Not IsDBNull(rowFocused("MachineId")) Then
                m = rowFocused("MachineId")
            End If
            If m = 0 Then
                If rowFocused IsNot Nothing Then rowFocused("IDAsset") = DBNull.Value
                e.Cancel = True
            End If
        End If
    End Sub

    'DELETING ASSET LINks
    Private Sub cmdDeleteAssetLink_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdDeleteAssetLink.ItemClick
        Try
            ' Only Yes removes the links; No and Cancel leave the grid unchanged.
            If XtraMessageBox.Show("Remove this asset link?", "Delete", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                vwAsset.DeleteSelectedRows()
                mInventoryAsset.AcceptChanges()
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub vwAsset_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vwAsset.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim info As GridHitInfo = vwAsset.CalcHitInfo(New Point(e.X, e.Y))
            If info IsNot Nothing Then
                ' Right-clicks on column headers or empty grid space fall through, so the menu
                ' appears only over data rows.
                If info.InRow Or info.InRowCell Then
                    PopupMenu1.ShowPopup(Control.MousePosition)
                End If
            End If
        End If
    End Sub
End Class
