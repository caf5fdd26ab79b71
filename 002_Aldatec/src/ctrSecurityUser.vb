' Lists security users in a grid filtered by an Active/Inactive/all choice, and enables Add, Edit
' and Delete according to the current user's permissions for one function key. InitMe must run
' first: it sets the filter, loads the list and caches the edit and delete permissions.
' ControlBttStatus combines those cached flags with the focused row whenever the grid's data,
' focus or row count changes. Add and edit open a modal form, reload on OK and refocus the saved
' user by ID. Delete confirms, checks, and removes the row locally only on a zero result.
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports Aldatec.Library.NewSecurity

Public Class ctrSecurityUser
    ''' <summary>
    ''' Function key passed to every HasPermission call in this control.
    ''' </summary>
    Const FUNCTION_NAME As String = "SecurityUser"

    ''' <summary>
    ''' Both flags stay False until InitMe runs, so Edit and Delete remain disabled and double-click
    ''' does nothing before then.
    ''' </summary>
    Private m_HasEdit As Boolean = False
    Private m_HasDelete As Boolean = False

    ''' <summary>
    ''' Setting EditValue in InitMe can also fire this handler, alongside InitMe's own LoadList
    ''' call.
    ''' </summary>
    Private Sub cboFilter_EditValueChanged(sender As Object, e As System.EventArgs) Handles cboFilter.EditValueChanged
        LoadList()
    End Sub

    Public Sub InitMe()
        Try

            cboFilter.EditValue = "Active"

            LoadList()

            ' LoadList raises DataSourceChanged while these flags are still False, so the explicit
            ' ControlBttStatus call below is what first enables Edit and Delete.
            m_HasEdit = Security.HasPermission(FUNCTION_NAME, "Edit", GlobalApp.UsUserID)
            m_HasDelete = Security.HasPermission(FUNCTION_NAME, "Delete", GlobalApp.UsUserID)
            ControlBttStatus()

        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub
    Private Sub LoadList()

        ' "Active" maps to 1, "Inactive" to 2, and any other value, including none, maps to 0 for
        ' getUsers.
        Dim iUserFilter As Integer = 0

        If cboFilter.EditValue = "Active" Then
            iUserFilter = 1
        ElseIf cboFilter.EditValue = "Inactive" Then
            iUserFilter = 2
        Else
            iUserFilter = 0
        End If

        griUser.DataSource = Security.getUsers(iUserFilter)

        ' The AccountLocked column is shown only in the unfiltered view (filter 0).
        If iUserFilter = 0 Then
            viewUser.Columns.Item("AccountLocked").Visible = True
        Else
            viewUser.Columns.Item("AccountLocked").Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Add asks for its permission on every call, while Edit and Delete need both a focused data
    ''' row and the flags cached by InitMe.
    ''' </summary>
    Private Sub ControlBttStatus()

        cmdAdd.Enabled = Security.HasPermission(FUNCTION_NAME, "Add", GlobalApp.UsUserID)
        cmdDelete.Enabled = False
        cmdEdit.Enabled = False

        ' No data row is returned when nothing is focused, for example in an empty grid, which
        ' keeps Edit and Delete disabled.
        Dim drw As DataRow = viewUser.GetDataRow(viewUser.FocusedRowHandle)

        If Not (drw Is Nothing) AndAlso m_HasEdit Then
            cmdEdit.Enabled = True
        End If
        If Not (drw Is Nothing) AndAlso m_HasDelete Then
            cmdDelete.Enabled = True
        End If

    End Sub


    Private Sub viewGroup_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles viewUser.DataSourceChanged
        ControlBttStatus()
    End Sub
    Private Sub viewGroup_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles viewUser.FocusedRowChanged
        ControlBttStatus()
    End Sub
    Private Sub viewGroup_RowCountChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewUser.RowCountChanged
        ControlBttStatus()
    End Sub
    Private Sub cmdAdd_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdAdd.ItemClick

        Try

            Dim oForm As New frmSecurityUser

            oForm.Add()
            If oForm.ShowDialog() = DialogResult.OK Then

                LoadList()

                ' If the saved user is outside the current filter (for example, a new inactive
                ' user while Active is shown), LocateByValue gives a negative handle and focus is
                ' left unchanged.
                If oForm.UserID > 0 Then
                    Dim iRow As Integer = viewUser.LocateByValue("UserID", oForm.UserID)
                    If iRow >= 0 Then
                        viewUser.ClearSelection()
                        viewUser.FocusedRowHandle = iRow
                        viewUser.SelectRow(iRow)
                        viewUser.MakeRowVisible(iRow)
                    End If
                End If

            End If
        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub cmdEdit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdEdit.ItemClick

        Try

            Dim drw As DataRow = viewUser.GetDataRow(viewUser.FocusedRowHandle)
            If Not drw Is Nothing Then

                Dim oForm As New frmSecurityUser

                ' The editor is opened for the focused row's UserID; the row is re-located after
                ' reload because the old DataRow belongs to the replaced table.
                oForm.Edit(drw.Item("UserID"))
                If oForm.ShowDialog() = DialogResult.OK Then

                    LoadList()

                    If oForm.UserID > 0 Then
                        Dim iRow As Integer = viewUser.LocateByValue("UserID", oForm.UserID)
                        If iRow >= 0 Then
                            viewUser.ClearSelection()
                            viewUser.FocusedRowHandle = iRow
                            viewUser.SelectRow(iRow)
                            viewUser.MakeRowVisible(iRow)
                        End If
                    End If

                End If

            End If
        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub cmdDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdDelete.ItemClick

        Try

            Dim drw As DataRow = viewUser.GetDataRow(viewUser.FocusedRowHandle)
            If Not drw Is Nothing Then

                ' Only Yes continues; No and Cancel both leave the user untouched.
                If XtraMessageBox.Show("Are you sure you want to delete this user?", "Delete Group", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then

                    ' If this check throws, the outer handler logs and reports the error and the
                    ' delete below never runs.
                    DAL.UserExtended.CheckCanDeleteTheUser(drw.Item("UserID"))

                    Try
                        ' A zero result means the user was deleted, so the row is dropped from the
                        ' bound table without reloading. Any other result keeps the row and shows
                        ' a warning.
                        If User.DeleteUser(drw.Item("UserID")) = 0 Then
                            Dim oTable As DataTable = griUser.DataSource
                            oTable.Rows.Remove(drw)
                            oTable.AcceptChanges()
                        Else
                            XtraMessageBox.Show("Can not delete the selected user as they are saved against other information that can not be deleted.", "Delete User", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                        End If
                    Catch ex As Exception
                        ' This inner handler reports delete failures without logging them.
                        XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try

                End If

            End If
        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub viewGroup_DoubleClick(sender As Object, e As System.EventArgs) Handles viewUser.DoubleClick
        Try
            Dim hi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Nothing
            ' The DoubleClick event carries no coordinates, so the current cursor position is
            ' converted to grid coordinates for the hit test.
            Dim pt As Point = viewUser.GridControl.PointToClient(Control.MousePosition)
            hi = viewUser.CalcHitInfo(pt)
            ' A non-negative RowHandle limits this to data rows, and the Edit handler ignores the
            ' Nothing event argument passed here.
            If m_HasEdit AndAlso (hi.InRow Or hi.InRowCell) And hi.RowHandle >= 0 Then
                cmdEdit_ItemClick(cmdEdit, Nothing)
            End If
        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub New()

        Me.InitializeComponent()
    End Sub


End Class
