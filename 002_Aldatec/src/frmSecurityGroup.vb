' Edits one security group: its name, enabled flag, member users, and a permission bitmask for
' each function area. A caller runs Add or Edit first; these set m_Id and fill both grids from the
' database. Save then rebuilds the group's details from the grids. The permission grid gets one
' Boolean column per row of m_Permissions, and Save joins the checked columns back into an integer
' with Or. Each area's AvailablePermissionBits decides which cells are drawn, which can be edited,
' and which the bulk buttons change.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports Aldatec.Library
Imports Aldatec.Library.Errors

Public Class frmSecurityGroup
    Private Const FUNCTION_NAME As String = "SecurityGroup"
    ''' <summary>
    ''' The three rights are read once, when the form is built, for the current user, and they drive
    ''' LockForm and the Load handler.
    ''' </summary>
    Private m_HasEdit As Boolean = NewSecurity.Security.HasPermission(FUNCTION_NAME, "Edit", GlobalApp.UsUserID)
    Private m_HasDelete As Boolean = NewSecurity.Security.HasPermission(FUNCTION_NAME, "Delete", GlobalApp.UsUserID)
    Private m_HasAdd As Boolean = NewSecurity.Security.HasPermission(FUNCTION_NAME, "Add", GlobalApp.UsUserID)
    ''' <summary>
    ''' Each row lists a permission kind: code (also the grid column name), name (the caption) and
    ''' BitwiseValue (its bit in the stored mask).
    ''' </summary>
    Private m_Permissions As DataTable = NewSecurity.Security.Permissions
    ''' <summary>
    ''' Zero means a new group; Save deletes existing details only when this is above zero.
    ''' </summary>
    Private m_Id As Long = 0

    ''' <summary>
    ''' Prepares the form for a new group with m_Id 0, so both grids are loaded with id 0.
    ''' </summary>
    Public Sub Add()
        Try
            m_Id = 0
            cmdSave.Text = "Add"
            chkEnable.Checked = True
            LoaduserGroup()
            LoadPermission()
            ' LockForm only makes the name and enable fields read-only; the grids and buttons
            ' follow the rules set in the Load handler.
            If Not m_HasAdd Then
                LockForm()
            End If
        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        txtName.Focus()

    End Sub
    ''' <summary>
    ''' If the group row is missing, the exception is logged and shown, and the grids are not
    ''' loaded.
    ''' </summary>
    Public Sub Edit(ByVal ID As Long)
        Try
            Dim dt As DataTable = NewSecurity.Security.SelectGroup(ID)
            If dt.Rows.Count = 0 Then
                Throw New Exception("Cannot find this Group ID" + ID.ToString)
            End If
            Dim row As DataRow = dt.Rows(0)

            txtName.Text = row("Name").ToString
            ' The column value is converted to Boolean without a check, so a null value throws
            ' here.
            chkEnable.Checked = row("isEnable")
            dt = Nothing
            ' m_Id must be set before the grids load so they query this group.
            m_Id = ID
            cmdSave.Text = "Update"

            LoaduserGroup()

            LoadPermission()
            If Not m_HasEdit Then
                LockForm()
            End If
        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub LoaduserGroup()
        griGroupUser.DataSource = NewSecurity.Security.UserGroup(m_Id)
    End Sub
    Private Sub frmSecurityGroup_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The combo gets a copy, so binding it does not share the m_Permissions table that Save
        ' and LoadPermission read.
        cboPer.Properties.DataSource = m_Permissions.Copy
        cmdRemoveUserGroup.Enabled = m_HasEdit Or m_HasAdd
        cmdAddUserGroup.Enabled = m_HasEdit Or m_HasAdd
        ' Permission cells stay editable if the user has either the add right or the edit right.
        If Not m_HasAdd AndAlso Not m_HasEdit Then
            viewPermission.OptionsBehavior.Editable = False
        End If
        cmdSave.Enabled = m_HasEdit Or m_HasAdd

    End Sub
    Private Sub LockForm()
        txtName.Properties.ReadOnly = True
        chkEnable.Properties.ReadOnly = True
    End Sub
    ''' <summary>
    ''' Either failure switches to the info tab so the error icon on the name box can be seen.
    ''' </summary>
    Private Function isValid() As Boolean
        errorProvider.ClearErrors()
        If txtName.Text.Trim = "" Then
            errorProvider.SetError(txtName, "Please enter group name")
            XtraTabControl1.SelectedTabPage = pageInfo
            Return False
        End If
        If NewSecurity.Security.isGroupExists(txtName.Text.Trim, m_Id) Then
            errorProvider.SetError(txtName, "Duplicate already exists")
            XtraTabControl1.SelectedTabPage = pageInfo
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' m_Id is a Long; a value above Integer.MaxValue would overflow on this narrowing.
    ''' </summary>
    Public ReadOnly Property GroupID As Integer
        Get
            Return m_Id

        End Get
    End Property
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' The dialog closes with OK only after a successful save; on failure the form stays open.
        If Save() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        End If
    End Sub
    ''' <summary>
    ''' Returns False when validation fails, and also after any exception, once it has rolled back,
    ''' logged and shown the error; the Finally block closes the connection either way.
    ''' </summary>
    Private Function Save() As Boolean
        Dim trans As IDbTransaction = Nothing
        Dim conn As IDbConnection = Nothing
        Try
            If Not isValid() Then Return False
            conn = SqlHelper.CreateConnection(Library.Utils.ConnectionString)
            conn.Open()
            trans = conn.BeginTransaction

            ' The existing details are cleared first, so after re-insertion the grids fully
            ' replace the stored members and permissions.
            If m_Id > 0 Then
                NewSecurity.Security.DeleteGroupDetails(trans, m_Id)
            End If
            NewSecurity.Security.SaveGroup(m_Id, txtName.Text, chkEnable.Checked, GlobalApp.UsUserID)

            Dim dtUserGroup As DataTable = DirectCast(Me.griGroupUser.DataSource, DataTable)
            ' Every row of the member table is written, whatever its row state.
            For Each row As DataRow In dtUserGroup.Rows
                NewSecurity.Security.SaveUserGroup(trans, m_Id, CInt(row("UserId")))

            Next


            ' For each function area, the BitwiseValue of every checked permission column is
            ' joined with Or. Example: with the columns for bits 1 and 4 checked and bit 2
            ' unchecked, perm = 1 Or 4 = 5.
            Dim dt As DataTable = DirectCast(griPermission.DataSource, DataTable)
            Dim perm As Integer = 0
            For Each row As DataRow In dt.Rows
                perm = 0
                For Each rowPerm As DataRow In m_Permissions.Rows
                    Dim added As Boolean = CBool(row(rowPerm("code").ToString))
                    If added Then
                        perm = perm Or rowPerm("BitwiseValue")
                    End If
                Next
                NewSecurity.Security.SaveGroupPermission(trans, m_Id, CInt(row("id")), perm)
            Next

            ' Setting trans to Nothing after the commit stops the Catch block from rolling back a
            ' committed transaction if a later step throws.
            trans.Commit()
            trans = Nothing
            conn.Close()
            conn = Nothing
            Return True
        Catch ex As Exception
            If trans IsNot Nothing Then
                trans.Rollback()
            End If
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            If conn IsNot Nothing Then
                conn.Close()
            End If
            conn = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Removal goes to the database right away instead of waiting for Save.
    ''' </summary>
    Private Sub cmdRemoveUserGroup_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdRemoveUserGroup.ItemClick
        Try

            Dim drow As DataRow = viewUser.GetDataRow(viewUser.FocusedRowHandle)
            If drow Is Nothing Then Return
            ' Only Yes goes ahead; No and Cancel both leave the group unchanged.
            If XtraMessageBox.Show("Ar you sure want to remove this user from this group?", "Remove user", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                NewSecurity.Security.RemoveUserGroup(m_Id, drow("userid"))

                viewUser.DeleteRow(viewUser.FocusedRowHandle)

                ' AcceptChanges drops the deleted row from the table; reading a field of a row
                ' still marked Deleted throws, and Save reads every row.
                DirectCast(griGroupUser.DataSource, DataTable).AcceptChanges()
            End If
        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

   ''' <summary>
   ''' Selected users are copied into the grid table only; they reach the database when Save runs.
   ''' </summary>
   Private Sub cmdAddUserGroup_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdAddUserGroup.ItemClick
    Try
        Dim frm As New frmSecurity_SelectUser(m_Id)

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim selected() As DataRow = frm.SelectedUser
            Dim userTable As DataTable = DirectCast(griGroupUser.DataSource, DataTable)
            For Each row As DataRow In selected
                Dim newRow As DataRow = userTable.NewRow
                newRow("userid") = row("userid")
                newRow("FullName") = row("FullName")
                newRow("UserName") = row("UserName")
                userTable.Rows.Add(newRow)
            Next
            userTable.AcceptChanges()
        End If
        ' The dialog is disposed only when no exception occurred.
        frm.Dispose()
        frm = Nothing
        Exit Sub

    Catch ex As Exception
        LogError.Write(ex)
        XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

   End Sub
    ''' <summary>
    ''' Adds a grid column, and a Boolean table column named by its code, for each permission kind.
    ''' It then unpacks each area's stored mask into those columns and binds the table.
    ''' </summary>
    Private Sub LoadPermission()


        viewPermission.BeginUpdate()
        Try
            Dim table As DataTable = NewSecurity.Security.FunctionAreas
            Dim permission As DataTable = NewSecurity.Security.GroupPermission(m_Id)
            Dim column As GridColumn
            For i As Integer = 0 To m_Permissions.Rows.Count - 1
                Dim prow As DataRow = m_Permissions.Rows(i)
                column = New GridColumn
                column.Caption = CStr(prow("name"))
                column.ColumnEdit = chkPermission
                column.FieldName = prow("code").ToString
                ' The Tag carries the bit that CustomDrawCell and ShowingEditor test against the
                ' row's available bits.
                column.Tag = prow("BitwiseValue")


                column.Visible = True
                column.OptionsColumn.AllowEdit = True
                ' Permission columns start at visible index 1, after any columns already in the
                ' view.
                column.VisibleIndex = i + 1
                table.Columns.Add(CStr(prow("code")), GetType(Boolean))


                viewPermission.Columns.Add(column)
            Next
            Dim Ibit As Integer = 0
            For Each row As DataRow In table.Rows
                Ibit = 0
                ' An area with no stored permission row keeps Ibit 0, so every flag comes out
                ' False.
                Dim find() As DataRow = permission.Select("FunctionID=" & row("id"))
                If find.Length > 0 Then
                    Ibit = find(0)("PermissionBitWise")
                End If
                'check to see if permission is added
                For inn As Integer = 0 To m_Permissions.Rows.Count - 1
                    Dim valueperm As Integer = m_Permissions.Rows(inn)("BitwiseValue")
                    ' A flag is True when every bit of its value is set. Example: stored 5 and
                    ' value 4 gives 5 And 4 = 4, so True; value 2 gives 0, so False.
                    If (Ibit And valueperm) = valueperm Then
                        row(m_Permissions.Rows(inn)("code")) = True
                    Else
                        row(m_Permissions.Rows(inn)("code")) = False
                    End If
                Next
            Next

            ' AcceptChanges marks the loaded flags as unchanged.
            table.AcceptChanges()
            griPermission.DataSource = table
            viewPermission.BestFitColumns(True)
            Exit Sub

        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            viewPermission.EndUpdate()
        End Try
    End Sub

    Private Sub chkPermission_CheckedChanged(sender As Object, e As EventArgs) Handles chkPermission.CheckedChanged
        ' PostEditor commits the checkbox value to the row as soon as it is clicked, not when
        ' focus leaves the cell.
        viewPermission.PostEditor()
    End Sub

    Private Sub viewPermission_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles viewPermission.CustomDrawCell
        ' Only permission columns carry a Tag; other columns draw normally.
        If e.Column.Tag IsNot Nothing Then
            Dim functionPerm As Integer = 0
            ' If parsing fails, functionPerm stays 0, and 0 And anything equals 0, so the cell
            ' counts as available.
            Integer.TryParse(e.Column.Tag.ToString, functionPerm)
            Dim permission As Integer = 0
            Dim dr As DataRow = viewPermission.GetDataRow(e.RowHandle)
            If dr IsNot Nothing Then permission = AvailableBits(dr)
            ' Example: available bits 3 and column bit 4 gives 4 And 3 = 0, so the cell is painted
            ' dark gray. Handled = True skips the default drawing, so no checkbox appears.
            If (functionPerm And permission) = functionPerm Then
            Else
                e.Appearance.BackColor = Color.DarkGray
                e.Handled = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Blocks editing of any cell that CustomDrawCell greys out, using the same bit test. Errors
    ''' are swallowed, so the editor then opens.
    ''' </summary>
    Private Sub viewPermission_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles viewPermission.ShowingEditor


        Try
            If viewPermission.FocusedColumn Is Nothing Then Return

            If viewPermission.FocusedColumn.Tag IsNot Nothing Then
                Dim functionPerm As Integer = 0
                Integer.TryParse(viewPermission.FocusedColumn.Tag.ToString, functionPerm)


                Dim dr As DataRow = viewPermission.GetDataRow(viewPermission.FocusedRowHandle)
                Dim permission As Integer = AvailableBits(dr)
                If (functionPerm And permission) <> functionPerm Then
                    e.Cancel = True
                End If
            End If
        Catch

        End Try


    End Sub
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub
    ''' <summary>
    ''' Sets one chosen permission on every area whose available bits include it. The combo's
    ''' EditValue is used as the column name, so it must be the permission code.
    ''' </summary>
    Private Sub BaseButton1_Click(sender As Object, e As EventArgs) Handles BaseButton1.Click
        ' apply permission grant denied for each group row
        If cboPer.EditValue Is Nothing Then
            XtraMessageBox.Show("Please select permission you want to grant/revoke.", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboPer.Focus()
            Exit Sub
        End If
        griPermission.BeginUpdate()
        Try
            Dim table As DataTable = DirectCast(griPermission.DataSource, DataTable)
            For Each row As DataRow In table.Rows
                Dim ibit As Integer = cboPer.GetSelectedDataRow("BitwiseValue")
                If (ibit And AvailableBits(row)) = ibit Then
                    ' The grant checkbox picks the value: checked grants, unchecked revokes.
                    row(cboPer.EditValue) = If(chkGrantDenied.Checked, True, False)
                End If
            Next
            ' Save reads the current cell values whatever the row state, so accepting the changes
            ' here does not lose them.
            table.AcceptChanges()
            Exit Sub
        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            griPermission.EndUpdate()
        End Try

    End Sub
    ''' <summary>
    ''' Grants every permission kind on each area, but only where the area's available bits allow
    ''' it.
    ''' </summary>
    Private Sub BaseButton2_Click(sender As Object, e As EventArgs) Handles BaseButton2.Click
        griPermission.BeginUpdate()

        Try
            Dim table As DataTable = DirectCast(griPermission.DataSource, DataTable)
            For Each row As DataRow In table.Rows
                For Each perm As DataRow In m_Permissions.Rows
                    Dim ibit As Integer = perm("BitwiseValue")
                    If (ibit And AvailableBits(row)) = ibit Then
                        row(perm("code")) = True
                    End If
                Next
            Next
            table.AcceptChanges()
            Exit Sub


        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            griPermission.EndUpdate()
        End Try

    End Sub

    ''' <summary>
    ''' Revokes every permission kind on each area that allows it, the mirror of the grant-all
    ''' handler.
    ''' </summary>
    Private Sub BaseButton3_Click(sender As Object, e As EventArgs) Handles BaseButton3.Click
        griPermission.BeginUpdate()
        Try
            Dim table As DataTable = DirectCast(griPermission.DataSource, DataTable)
            For Each row As DataRow In table.Rows
                For Each perm As DataRow In m_Permissions.Rows
                    Dim ibit As Integer = perm("BitwiseValue")
                    If (ibit And AvailableBits(row)) = ibit Then
                        row(perm("code")) = False
                    End If
                Next
            Next
            table.AcceptChanges()
            Exit Sub


        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            griPermission.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' A null value counts as 0, so no permission with a non-zero bit is available on that row.
    ''' </summary>
    Private Function AvailableBits(ByVal row As DataRow) As Integer
        If DBNull.Value.Equals(row("AvailablePermissionBits")) Then Return 0
        Return CInt(row("AvailablePermissionBits"))
    End Function
End Class
