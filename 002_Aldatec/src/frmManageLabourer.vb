' Shows all labourers in a grid and lets the user add, edit, delete or refresh them from a menu
' bar. Add and delete rights are read once when the form is created, and ControlBtt turns them
' into button states each time the grid's focused row changes. Add and edit open
' frmAddEditLabourer as a modal dialog and reload the whole grid only when it returns OK. Delete
' refuses labourers still used by jobs, asks for confirmation, then removes the row from the grid
' without reloading. Each action catches its own errors and reports them through LogError.Write
' instead of passing them on.
Imports DevExpress.XtraEditors
Imports Aldatec.Library.NewSecurity

Public Class frmManageLabourer

    ''' <summary>
    ''' Both rights are fixed for the life of this form instance, so a permission change only takes
    ''' effect in a newly opened form.
    ''' </summary>
    Dim m_HasAdd As Boolean = Security.HasAddPermission("Labourer", 0)
    Dim m_HasDelete As Boolean = Security.HasDeletePermission("Labourer", 0)

    Protected Overrides Sub OnShown(ByVal e As EventArgs)

        MyBase.OnShown(e)

        ' The grid is still empty at this point, so ControlBtt leaves edit and delete disabled
        ' until a FocusedRowChanged event runs it again.
        ControlBtt()

        PopulateListBox()

    End Sub

    Public Sub PopulateListBox()

        ' Setting DataSource rebinds the whole grid, so this also serves as the reload after an
        ' add, an edit or a refresh.
        Try

            ' Load Labourer Data
            griList.DataSource = Library.Labourer.getAllLabourer(0)

            ' Resize to fill form
            gvView.BestFitColumns()

        Catch ex As System.Exception

            Dim errorMessage As String = "Loading Labourer - operation was interrupted due to a system error."

            Library.Errors.LogError.Write("System error loading Labourer.", errorMessage, "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)

        End Try

    End Sub

    Private Sub DisplayEditForm()

        Try

            Dim drv As DataRow
            ' When no data row has focus, for example on an empty grid, this is Nothing and no
            ' dialog opens.
            drv = gvView.GetDataRow(gvView.FocusedRowHandle)

            If Not drv Is Nothing Then

                ' The constructor gets the focused row's LabourerID, while the add handler uses
                ' the parameterless constructor.
                Dim edit As New frmAddEditLabourer(CInt(drv("LabourerID")))
                If edit.ShowDialog() = DialogResult.OK Then

                    PopulateListBox()

                End If

            End If

        Catch ex As System.Exception

            Dim errorMessage As String = "Display labourer - operation was interrupted due to a system error."

            Library.Errors.LogError.Write("System error display labourer.", errorMessage, "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)

        End Try

    End Sub

    Private Sub DeleteMe()

        Dim drv As DataRow

        Try

            ' Delete current record if there is a current record

            drv = gvView.GetDataRow(gvView.FocusedRowHandle)

            If Not drv Is Nothing Then

                ' Do not permit the delete if there are inuse record(s) on this table.
                Dim jobCnt As Integer = Library.JobExtended.countByLabourerID(CLng(drv("LabourerID")))
                ' The job usage check runs before the confirmation prompt, so the user is never
                ' asked to confirm a delete that will be refused; any count above zero blocks it.
                If jobCnt > 0 Then
                    XtraMessageBox.Show("Cannot delete this Labourer because it is used in Job ?", "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' The library delete runs before the grid row is removed, so if it throws, the
                ' catch handles it and the row stays visible.
                If XtraMessageBox.Show("Are you sure you want to delete this record ?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                    ' Delete the selected labourer record
                    Library.Labourer.delete(CLng(drv("LabourerID")))

                    ' Delete the row from the grid
                    gvView.DeleteRow(gvView.FocusedRowHandle)

                End If

            End If

        Catch ex As System.Exception

            Dim errorMessage As String = "Deleting selected Labourer - operation was interrupted due to a system error."

            Library.Errors.LogError.Write("System error deleting selected Labourer.", errorMessage, "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)

        End Try

    End Sub

    ' *******************************************************************************
    ' MENU EVENT ROUTINES
    ' *******************************************************************************

    ' Close button click
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    ' Add Event menu item
    Private Sub bbiAdd_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick

        ' Cancelling the dialog leaves the grid untouched; only OK triggers a reload.
        Dim add As New frmAddEditLabourer
        If add.ShowDialog() = DialogResult.OK Then

            PopulateListBox()

        End If

    End Sub

    ' Edit Event menu item
    Private Sub bbiEdit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick

        DisplayEditForm()

    End Sub

    ' Delete Event menu item
    Private Sub bbiDelete_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick

        DeleteMe()

    End Sub

    ' Reload the labourer list
    Private Sub bbiRefresh_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick

        PopulateListBox()

    End Sub

    ' *******************************************************************************
    ' GRID EVENT ROUTINES
    ' *******************************************************************************

    Private Sub gvInventoryType_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gvView.DoubleClick

        DisplayEditForm()

    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to gvView and keeps the buttons in step with the
    ''' current selection.
    ''' </summary>
    Private Sub gvInventoryType_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvView.FocusedRowChanged

        ControlBtt()

    End Sub

    Private Sub ControlBtt()

        Try

            ' Add depends only on permission, not on whether a row is selected.
            bbiAdd.Enabled = m_HasAdd

            ' check is a row is selected
            Dim row() As Integer = gvView.GetSelectedRows()

            ' Edit needs only a selected row, while delete also needs m_HasDelete. For example,
            ' with a row selected and m_HasDelete False, edit is enabled and delete is disabled.
            If row.Count > 0 Then

                ' A row is selected, so it can be edited or deleted
                bbiEdit.Enabled = True
                bbiDelete.Enabled = m_HasDelete

            Else

                ' Nothing row selected.
                bbiEdit.Enabled = False
                bbiDelete.Enabled = False
            End If

        Catch ex As System.Exception

            Dim errorMessage As String = "Enabling menu items - operation was interrupted due to a system error."

            Library.Errors.LogError.Write("System error enabling menu items.", errorMessage, "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)

        End Try

    End Sub

End Class
