Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.Errors

''' <summary>
''' Callers call Add or Edit before showing the form. Both load the group list into griUserGroup,
''' and Save, cmdAddGroup and cmdRemoveGroup all cast that DataSource to DataTable.
''' </summary>
Public Class frmSecurityUser
    ''' <summary>
    ''' 0 marks a new user. Add resets it to 0, Edit sets it and Save sets it after the commit.
    ''' </summary>
    Private m_Id As Integer = 0
    ''' <summary>
    ''' The stored password and permissions of the edited user, written back unchanged when the
    ''' password box is left empty.
    ''' </summary>
    Private m_Password As String = ""
    ''' <summary>
    ''' Only UpdateUser receives this value. InsertUser takes no permissions argument, so a user
    ''' added here is stored without it.
    ''' </summary>
    Private m_SecurityPermissions As String = ""

    Public Sub Add()
        m_Id = 0
        cmdSave.Text = "Add"
        LoadUserGroup()
    End Sub

    Public Sub Edit(ByVal ID As Integer)
        Try
            Dim dt As DataTable = NewSecurity.Security.SelectUser(ID)
            ' An unknown ID throws before any field or m_Id is set, so the Catch shows the message
            ' and the form keeps its earlier state.
            If dt.Rows.Count = 0 Then
                Throw New Exception("Cannot find this User ID" + ID.ToString)
            End If
            Dim row As DataRow = dt.Rows(0)

            ' ToString turns a DBNull column into an empty string, so null text columns show as
            ' empty boxes.
            txtUserName.Text = row("UserName").ToString
            txtFullName.Text = row("FullName").ToString
            txtEmail.Text = row("Email").ToString
            txtMobile.Text = row("Mobile").ToString
            txtPosition.Text = row("Position").ToString
            txtExtension.Text = row("Extension").ToString
            txtPrefix.Text = row("Prefix").ToString
            ' The DBNull test runs first so a null flag reads as unchecked, because CBool on
            ' DBNull would throw.
            chkAccountLocked.Checked = Not DBNull.Value.Equals(row("AccountLocked")) AndAlso CBool(row("AccountLocked"))
            chkIsAdministrator.Checked = Not DBNull.Value.Equals(row("IsAdministrator")) AndAlso CBool(row("IsAdministrator"))
            m_Password = row("Password").ToString
            m_SecurityPermissions = row("SecurityPermissions").ToString
            m_Id = ID
            cmdSave.Text = "Update"

            LoadUserGroup()
        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public ReadOnly Property UserID As Integer
        Get
            Return m_Id
        End Get
    End Property

    Private Sub LoadUserGroup()
        ' With m_Id 0 from Add, this queries the groups of ID 0. The returned table is what the
        ' grid edits and Save writes.
        griUserGroup.DataSource = NewSecurity.Security.SelectGroupsOfUser(m_Id)
    End Sub

    Private Function isValid() As Boolean
        ' This clears the marks from an earlier attempt. The checks stop at the first failure, so
        ' only one box is marked at a time.
        errorProvider.ClearErrors()
        If txtUserName.Text.Trim = "" Then
            errorProvider.SetError(txtUserName, "Please enter user name")
            Return False
        End If
        ' A password is required only for a new user; when editing, an empty box keeps the stored
        ' one. Trim makes a box holding only spaces count as empty.
        If m_Id = 0 AndAlso txtPassword.Text.Trim = "" Then
            errorProvider.SetError(txtPassword, "Please enter password")
            Return False
        End If
        Return True
    End Function

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If Save() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes the user and the groups listed in one transaction; the groups replace the old ones.
    ''' Returns False on any error, so the dialog stays open.
    ''' </summary>
    Private Function Save() As Boolean
        Dim trans As IDbTransaction = Nothing
        Dim conn As IDbConnection = Nothing
        Try
            If Not isValid() Then Return False
            ' Stored the way ChangeUserPasswordForm stores a password.
            Dim password As String = m_Password
            ' The trimmed text is encrypted, so leading or trailing spaces are not part of the
            ' stored password.
            If txtPassword.Text.Trim <> "" Then password = "!=!enc!=!" + Utils.EncryptString128Bit(txtPassword.Text.Trim())
            Dim id As Integer = m_Id

            conn = SqlHelper.CreateConnection(Utils.ConnectionString)
            conn.Open()
            trans = conn.BeginTransaction

            ' An id of 0 from Add means insert; an ID from Edit means update.
            If id > 0 Then
                NewSecurity.Security.UpdateUser(trans, id, txtUserName.Text.Trim, password, txtFullName.Text, txtEmail.Text, txtMobile.Text, chkAccountLocked.Checked, chkIsAdministrator.Checked, GlobalApp.UsUserID, txtPosition.Text, txtExtension.Text, txtPrefix.Text, m_SecurityPermissions)
                ' This runs in the same transaction as the re-inserts below, so a failure in the
                ' loop rolls back the removal too.
                NewSecurity.Security.DeleteUserDetails(trans, id)
            Else
                ' The loop and m_Id read id as it stands after this call.
                NewSecurity.Security.InsertUser(trans, txtUserName.Text.Trim, password, txtFullName.Text, txtEmail.Text, txtMobile.Text, chkAccountLocked.Checked, chkIsAdministrator.Checked, GlobalApp.UsUserID, id, txtPosition.Text, txtExtension.Text, txtPrefix.Text)
            End If
            ' The loop reads every row still in the table. The remove button's AcceptChanges keeps
            ' deleted rows out of Rows, where reading row("Id") would throw.
            For Each row As DataRow In DirectCast(griUserGroup.DataSource, DataTable).Rows
                NewSecurity.Security.SaveUserGroup(trans, CInt(row("Id")), id)
            Next

            trans.Commit()
            ' This is cleared so the Catch never calls Rollback on a transaction that is already
            ' committed.
            trans = Nothing
            m_Id = id
            Return True
        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This runs on success, on failure and on the early return from isValid, where conn is
            ' still Nothing.
            If conn IsNot Nothing Then conn.Close()
        End Try
        Return False
    End Function

    Private Sub cmdAddGroup_Click(sender As Object, e As EventArgs) Handles cmdAddGroup.Click
        Try
            Dim frm As New frmSecurity_SelectGroup(m_Id)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim groupTable As DataTable = DirectCast(griUserGroup.DataSource, DataTable)
                For Each row As DataRow In frm.SelectedGroups
                    Dim newRow As DataRow = groupTable.NewRow
                    newRow("Id") = row("Id")
                    newRow("Name") = row("Name")
                    groupTable.Rows.Add(newRow)
                Next
                ' This leaves the added rows Unchanged, like the loaded ones.
                groupTable.AcceptChanges()
            End If
        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Takes the focused group off the list; the change is written by Save.
    ''' </summary>
    Private Sub cmdRemoveGroup_Click(sender As Object, e As EventArgs) Handles cmdRemoveGroup.Click
        ' GetDataRow gives Nothing when no data row is focused, as on an empty list, so the button
        ' does nothing then.
        If viewGroup.GetDataRow(viewGroup.FocusedRowHandle) Is Nothing Then Return
        viewGroup.DeleteRow(viewGroup.FocusedRowHandle)
        ' DeleteRow only marks an Unchanged row Deleted. AcceptChanges drops it from Rows so
        ' Save's loop never reads it.
        DirectCast(griUserGroup.DataSource, DataTable).AcceptChanges()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
