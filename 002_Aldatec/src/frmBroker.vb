Imports Aldatec.Library
Imports DevExpress.XtraEditors
Imports Aldatec.Library.Errors

''' <summary>
''' The list of brokers: add, edit and delete through frmAddEditBroker.
''' </summary>
Public Class frmBroker

    ''' <summary>
    ''' Shows brokers in a grid and lets the user add, edit or delete them. Each change goes through
    ''' a modal edit form or a confirmed delete, and then LoadBrokers rebinds the grid from
    ''' DAL.Broker.getBroker. ControlPermission runs on load and on each focus change, so the
    ''' toolbar buttons follow both the focused row and the user's rights under this permission
    ''' code. FocusedBrokerID returns 0 when no row gives an id, and the edit and delete paths treat
    ''' 0 as nothing to act on.
    ''' </summary>
    Const mPermissionCode As String = "Broker"

    ''' <summary>
    ''' Errors are logged and shown but not rethrown, so a failed fetch leaves the grid bound to its
    ''' previous data.
    ''' </summary>
    Private Sub LoadBrokers()
        Try
            gcBroker.DataSource = DAL.Broker.getBroker()
        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
            XtraMessageBox.Show("System error loading brokers.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' A negative handle means no row is focused, as in an empty grid.
    ''' </summary>
    Private Function FocusedBrokerID() As Long
        If gvBroker.FocusedRowHandle < 0 Then Return 0
        Dim value As Object = gvBroker.GetRowCellValue(gvBroker.FocusedRowHandle, "Id")
        If value Is Nothing OrElse IsDBNull(value) Then Return 0
        Return CLng(value)
    End Function

    ''' <summary>
    ''' An ID of 0 opens the form for adding, and a positive ID is passed to Edit first. The grid
    ''' reloads only when the dialog returns OK.
    ''' </summary>
    Private Sub ShowEditForm(ID As Long)
        Using frm As New frmAddEditBroker
            If ID > 0 Then frm.Edit(CInt(ID))
            If frm.ShowDialog() = DialogResult.OK Then LoadBrokers()
        End Using
    End Sub

    ''' <summary>
    ''' Edit needs only a focused row, while Delete needs a focused row and the Delete permission.
    ''' </summary>
    Private Sub ControlPermission()
        bbiAdd.Enabled = NewSecurity.Security.HasPermission(mPermissionCode, "Add", GlobalApp.UsUserID)
        bbiEdit.Enabled = gvBroker.FocusedRowHandle >= 0
        bbiDelete.Enabled = gvBroker.FocusedRowHandle >= 0 AndAlso NewSecurity.Security.HasPermission(mPermissionCode, "Delete", GlobalApp.UsUserID)
    End Sub

    Private Sub frmBroker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadBrokers()
        ControlPermission()
    End Sub

    Private Sub bbiAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick
        ShowEditForm(0)
    End Sub

    Private Sub bbiEdit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick
        If FocusedBrokerID() > 0 Then ShowEditForm(FocusedBrokerID())
    End Sub

    Private Sub gvBroker_DoubleClick(sender As Object, e As EventArgs) Handles gvBroker.DoubleClick
        If FocusedBrokerID() > 0 Then ShowEditForm(FocusedBrokerID())
    End Sub

    Private Sub bbiDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick
        Dim ID As Long = FocusedBrokerID()
        If ID <= 0 Then Return
        ' Any answer but Yes cancels the delete.
        If XtraMessageBox.Show("Are you sure you want to delete this record?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        DAL.Broker.Delete(ID)
        LoadBrokers()
    End Sub

    Private Sub bbiRefresh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        LoadBrokers()
    End Sub

    ''' <summary>
    ''' Keeps Edit and Delete in step with whether a row is focused.
    ''' </summary>
    Private Sub gvBroker_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvBroker.FocusedRowChanged
        ControlPermission()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
