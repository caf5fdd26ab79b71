' A user control that lists security groups in a grid and offers add, edit, copy and delete
' commands backed by NewSecurity.Security. InitMe must run first: it fills the grid, caches
' whether the current user may edit or delete, and sets the toolbar buttons. Focus, data source
' and row count changes in the view all re-run ControlBttStatus, so the buttons follow the focused
' row. Add and edit open frmSecurityGroup as a dialog and, on OK, reload the grid and refocus the
' saved group by its id. Each handler logs its errors and shows them in a message box instead of
' letting them propagate.
Imports Aldatec.Library
Imports Aldatec.Library.Errors

Public Class ctrSecurityGroup
    ''' <summary>
    ''' Permission function key, passed to HasPermission together with an action name such as "Add",
    ''' "Edit" or "Delete".
    ''' </summary>
    Const FUNCTION_NAME As String = "SecurityGroup"
    ''' <summary>
    ''' Both flags stay False until InitMe runs, so edit and delete remain disabled before then.
    ''' </summary>
    Private m_HasEdit As Boolean = False, m_HasDelete As Boolean = False

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub InitMe()
        Try
            LoadList()
            ' LoadList runs before these flags are set, so any button refresh it triggers still
            ' sees False; the explicit ControlBttStatus call below applies the real values.
            m_HasEdit = NewSecurity.Security.HasPermission(FUNCTION_NAME, "Edit", GlobalApp.UsUserID)
            m_HasDelete = NewSecurity.Security.HasPermission(FUNCTION_NAME, "Delete", GlobalApp.UsUserID)
            ControlBttStatus()
        Catch ex As Exception
            LogError.Write(ex)
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LoadList()
        ' Replacing the whole data source loses the current focus, which is why the add and edit
        ' handlers locate the saved row again afterwards.
        gridGroup.DataSource = NewSecurity.Security.getGroups
    End Sub

    Private Sub ControlBttStatus()
        ' Add permission is queried on every call, while edit and delete use the flags cached by
        ' InitMe; copy follows the add permission.
        Me.cmdAdd.Enabled = NewSecurity.Security.HasPermission(FUNCTION_NAME, "Add", GlobalApp.UsUserID)
        Me.cmdCopy.Enabled = Me.cmdAdd.Enabled
        Me.cmdDelete.Enabled = False
        Me.cmdEdit.Enabled = False
        ' GetDataRow gives Nothing when no data row is focused, for example when the grid is
        ' empty, so edit and delete stay disabled in that case.
        Dim dr As DataRow = Me.viewGroup.GetDataRow(Me.viewGroup.FocusedRowHandle)
        If Not dr Is Nothing Then
            If m_HasEdit Then
                Me.cmdEdit.Enabled = True
            End If
            If m_HasDelete Then
                Me.cmdDelete.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each of these three view events re-evaluates the button state.
    ''' </summary>
    Private Sub viewGroup_DataSourceChanged(sender As Object, e As EventArgs) Handles viewGroup.DataSourceChanged
        Me.ControlBttStatus()
    End Sub

    Private Sub viewGroup_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles viewGroup.FocusedRowChanged
        Me.ControlBttStatus()
    End Sub

    Private Sub viewGroup_RowCountChanged(sender As Object, e As EventArgs) Handles viewGroup.RowCountChanged
        Me.ControlBttStatus()

    End Sub

    Private Sub cmdAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdAdd.ItemClick
        Try
            Dim frm As New frmSecurityGroup
            frm.Add()
            If frm.ShowDialog() = DialogResult.OK Then
                LoadList()
                ' A GroupID of 0 or less means there is no id to look for; LocateByValue returns a
                ' negative handle when the id is not in the reloaded list, and focus is then left
                ' as it is.
                If frm.GroupID > 0 Then
                    Dim rowHandle As Integer = Me.viewGroup.LocateByValue("id", frm.GroupID)
                    If rowHandle >= 0 Then
                        Me.viewGroup.ClearSelection()
                        ' Focusing the row raises FocusedRowChanged, which refreshes the buttons
                        ' for the new group.
                        Me.viewGroup.FocusedRowHandle = rowHandle
                        Me.viewGroup.SelectRow(rowHandle)
                        Me.viewGroup.MakeRowVisible(rowHandle)
                    End If
                End If
            End If
        Catch ex As Exception
            LogError.Write(ex)
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdEdit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdEdit.ItemClick
        Try
            Dim dr As DataRow = Me.viewGroup.GetDataRow(Me.viewGroup.FocusedRowHandle)
            If Not dr Is Nothing Then
                Dim frm As New frmSecurityGroup
                ' The id is read as Long here but as Integer in the delete and copy handlers.
                frm.Edit(CLng(dr("id")))
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    LoadList()
                    If frm.GroupID > 0 Then
                        Dim rowHandle As Integer = Me.viewGroup.LocateByValue("id", frm.GroupID)
                        If rowHandle >= 0 Then
                            Me.viewGroup.ClearSelection()
                            Me.viewGroup.FocusedRowHandle = rowHandle
                            Me.viewGroup.SelectRow(rowHandle)
                            Me.viewGroup.MakeRowVisible(rowHandle)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            LogError.Write(ex)
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub cmdDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdDelete.ItemClick
        Try
            Dim dr As DataRow = Me.viewGroup.GetDataRow(Me.viewGroup.FocusedRowHandle)
            If Not dr Is Nothing Then
                ' Only Yes proceeds; No and Cancel both leave the group untouched.
                If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to delete this Group?", "Delete Group", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Try
                        ' Any failure here is reported with the in-use message below and is not
                        ' logged, and the list is not reloaded.
                        NewSecurity.Security.DeleteGroup(CInt(dr("id")))
                        LoadList()
                    Catch ex As Exception
                        DevExpress.XtraEditors.XtraMessageBox.Show("Can not delete the selected group as it contains users that are saved against information in Allocate that can not be deleted.", "Delete Group", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try

                End If
            End If
        Catch ex As Exception
            LogError.Write(ex)
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub viewGroup_DoubleClick(sender As Object, e As EventArgs) Handles viewGroup.DoubleClick
        Try
            ' The screen mouse position is converted into grid coordinates, so a double-click on a
            ' header or on empty space does not open the editor.
            Dim pt As Point = viewGroup.GridControl.PointToClient(Control.MousePosition)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = viewGroup.CalcHitInfo(pt)
            ' Group rows and the new-item row have negative handles, so only real data rows pass
            ' this test.
            If (info.InRow Or info.InRowCell) And info.RowHandle >= 0 Then
                ' The edit handler does not read its event arguments, so Nothing is passed.
                Call cmdEdit_ItemClick(Me.cmdEdit, Nothing)
            End If
        Catch ex As Exception
            LogError.Write(ex)
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdCopy_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdCopy.ItemClick
        Try
            Dim dr As DataRow = Me.viewGroup.GetDataRow(Me.viewGroup.FocusedRowHandle)
            If Not dr Is Nothing Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to copy this Group?", "Copy Group", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    ' InputBox returns an empty string when cancelled, so cancelling ends in the
                    ' required-name branch below.
                    Dim NewGroupName As String = InputBox("Please enter new Group Name", "Copy Group", dr("name").ToString)
                    If NewGroupName.Trim = "" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Group name is required. System will cancel this action.", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub

                    ElseIf NewSecurity.Security.isGroupExists(NewGroupName, 0) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("This Group name has been existed in the system.", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    ' Only the emptiness test trims the name; the untrimmed text goes to both the
                    ' existence check and CloneGroup.
                    NewSecurity.Security.CloneGroup(CInt(dr("id")), NewGroupName)
                    LoadList()

                End If
            End If
        Catch ex As Exception
            LogError.Write(ex)
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
