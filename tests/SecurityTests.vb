Imports Microsoft.ApplicationBlocks.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports Aldatec.Library.NewSecurity

' Users, groups and permissions, the function areas, the own password, the system
' settings and the SMTP account, through the program's own forms.
Partial Public Class SecurityTests
    Inherits FormAccess

    Public Sub New()
        TestDatabase.UseTestDatabase()
        ' Every test starts as user 1 and not as an administrator; some tests change UsUserID
        ' afterwards.
        GlobalApp.UsUserID = 1
        GlobalApp.isAdministrator = False
    End Sub

    ''' <summary>A user who is no administrator, stored the way the program stores passwords.</summary>
    Private Shared Function NewUser(password As String, Optional ByRef name As String = Nothing) As Integer
        ' name is ByRef, so the caller gets the generated user name.
        name = Unique("u")
        ' The password is stored as the "!=!enc!=!" prefix plus EncryptString128Bit of it, and the
        ' user name doubles as the full name.
        Scalar("insert into [User] (UserName, Password, FullName, AccountLocked, IsAdministrator) values (@p0, @p1, @p0, 0, 0)", name, "!=!enc!=!" & Utils.EncryptString128Bit(password))
        Return CInt(Scalar("select UserID from [User] where UserName=@p0", name))
    End Function

    ''' <summary>
    ''' Encodes the password the same way as NewUser and is true only when UserLogin returns
    ''' Success.
    ''' </summary>
    Private Shared Function CanLogIn(name As String, password As String) As Boolean
        Return New UserExtended().UserLogin(name, "!=!enc!=!" & Utils.EncryptString128Bit(password)) = DataLayerResult.Success
    End Function

    ''' <summary>Ticks the rows of a select dialog (frmSecurity_SelectUser/SelectGroup) and presses OK.</summary>
    Private Shared Function Pick(column As String, value As Object) As Action(Of Form)
        ' The handler ticks "chk" on the first row where the column equals the value, then presses
        ' Save. The value is joined unquoted, so it suits numeric columns.
        Return Sub(f)
                   Dim rows = DirectCast(Ctl(Of GridControl)(f, "griGroupUser").DataSource, DataTable)
                   rows.Select(column & "=" & value.ToString)(0)("chk") = True
                   Press(f, "cmdSave")
               End Sub
    End Function

    <Fact>
    Public Sub UserAddedInItsDialogLogsInAndIsListed()
        Dim name = Unique("user")
        Using dlg As New Aldatec.frmSecurityUser()
            ' Add puts the dialog into add mode before it is shown.
            dlg.Add()
            dlg.Show()
            Ctl(Of TextEdit)(dlg, "txtUserName").Text = name
            Ctl(Of TextEdit)(dlg, "txtPassword").Text = "secret1"
            Press(dlg, "cmdSave")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        Assert.True(CanLogIn(name, "secret1"))
        ' A wrong password must not log in.
        Assert.False(CanLogIn(name, "secret2"))

        Using frm As New Aldatec.frmSecurity()
            frm.Show()
            ' The new user must appear exactly once in the user list of the security form.
            Dim users = DirectCast(Ctl(Of GridControl)(Ctl(Of Object)(frm, "ctrUsers"), "griUser").DataSource, DataTable)
            Assert.Single(users.Select("UserName='" & name & "'"))
        End Using
    End Sub

    <Fact>
    Public Sub GroupWithAPermissionGrantsItToItsUsersAndTheirMenuTags()
        Dim uid = NewUser("pw")
        Using dlg As New Aldatec.frmSecurityGroup()
            dlg.Add()
            dlg.Show()
            Ctl(Of TextEdit)(dlg, "txtName").Text = Unique("group")
            ' The handler is set before the button is pressed, so the select dialog that opens is
            ' answered.
            OnDialog(Pick("UserID", uid))
            Press(dlg, "cmdAddUserGroup")
            Dim perms = DirectCast(Ctl(Of GridControl)(dlg, "griPermission").DataSource, DataTable)
            ' Grants only Add on the Job area.
            perms.Select("Name='Job'")(0)("Add") = True
            Press(dlg, "cmdSave")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        Assert.True(Security.HasPermission("Job", "Add", uid))
        Assert.False(Security.HasPermission("Job", "Delete", uid))

        ' What ApplySecurityOnMenus asks for each ribbon item's Tag.
        Dim mine = Security.allUserPermissions(uid), list = Security.permissionList()
        ' Tags take the form "Area#Permission". Security is never granted, so its View tag fails.
        Assert.True(Security.GetPermissionUsingTag("Job#Add", mine, list))
        Assert.False(Security.GetPermissionUsingTag("Job#Delete", mine, list))
        Assert.False(Security.GetPermissionUsingTag("Security#View", mine, list))
    End Sub

    <Fact>
    Public Sub GroupSaveThatFailsLeavesTheOldUsersAndPermissions()
        ' gid starts at 0; the test relies on SaveGroup setting it to the new group's id.
        Dim uid = NewUser("pw"), gid = 0
        Security.SaveGroup(gid, Unique("group"), 1, 1)
        Scalar("insert into Sec_UserGroup (GroupID, UserID) values (@p0, @p1)", gid, uid)
        ' Gives the group permission bit 1 on the Job area, which is checked as View below.
        Scalar("insert into Sec_GroupPermission (GroupID, FunctionID, PermissionBitWise) select @p0, id, 1 from Sec_FunctionAreas where Name='Job'", gid)
        Using dlg As New Aldatec.frmSecurityGroup()
            dlg.Edit(gid)
            dlg.Show()
            ' A user row without its id fails the save after the old details were deleted.
            Dim users = DirectCast(Ctl(Of GridControl)(dlg, "griGroupUser").DataSource, DataTable)
            ' A row added with no values set.
            users.Rows.Add(users.NewRow())
            ' Answers the error box of the failed save.
            Answer(DialogResult.OK)
            Press(dlg, "cmdSave")
            Assert.NotEqual(DialogResult.OK, dlg.DialogResult)
        End Using
        ' The one old user and the View permission both remain after the failed save.
        Assert.Single(Security.UserGroup(gid).Rows)
        Assert.True(Security.HasPermission("Job", "View", uid))
    End Sub

    <Fact>
    Public Sub GroupsGivenInTheUserDialogAreTheUsersGroups()
        ' NewUser fills name, which is used for the login check at the end.
        Dim name As String = Nothing, uid = NewUser("pw", name), gid = 0, groupName = Unique("group")
        Security.SaveGroup(gid, groupName, 1, 1)
        Using dlg As New Aldatec.frmSecurityUser()
            dlg.Edit(uid)
            dlg.Show()
            ' Ticks the new group by its Id in the select dialog.
            OnDialog(Pick("Id", gid))
            Press(dlg, "cmdAddGroup")
            Press(dlg, "cmdSave")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        Assert.Equal(groupName, Security.SelectGroupsOfUser(uid).Rows(0)("Name"))
        ' The password box was left empty, so the password stays.
        Assert.True(CanLogIn(name, "pw"))
    End Sub

    <Fact>
    Public Sub FunctionAreaKeepsThePermissionsTicked()
        Dim area = Unique("Area")
        ' 15 is bits 1, 2, 4 and 8, so every one of those permissions shows ticked, Delete among
        ' them.
        Scalar("insert into Sec_FunctionAreas (Name, AvailablePermissionBits) values (@p0, 15)", area)
        Using dlg As New Aldatec.frmSecurity_FuntionArea()
            dlg.Show()
            Dim row = DirectCast(Ctl(Of GridControl)(dlg, "griPermission").DataSource, DataTable).Select("Name='" & area & "'")(0)
            Assert.True(CBool(row("Delete")))
            row("Delete") = False
            row("Advanced_Find") = True
            Press(dlg, "cmdSave")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        ' 1 Or 2 Or 4 Or 16 is 23: clearing Delete dropped bit 8, and ticking Advanced_Find added
        ' bit 16.
        Assert.Equal(1 Or 2 Or 4 Or 16, CInt(Scalar("select AvailablePermissionBits from Sec_FunctionAreas where Name=@p0", area)))
    End Sub

    <Fact>
    Public Sub PasswordChangesOnlyWithTheCurrentOneAndAMatchingConfirmation()
        Dim name As String = Nothing
        ' The logged-in user becomes the new user, so the dialog changes that user's password.
        GlobalApp.UsUserID = NewUser("old1", name)
        Using dlg As New Aldatec.ChangeUserPasswordForm()
            dlg.Show()
            Dim current = Ctl(Of TextEdit)(dlg, "txtCurrentPassword"), newPw = Ctl(Of TextEdit)(dlg, "txtNewPassword"), confirm = Ctl(Of TextEdit)(dlg, "txtConfirmNewPassword")
            ' The confirmation differs from the new password, so this first attempt is refused.
            current.Text = "old1" : newPw.Text = "new1" : confirm.Text = "new2"
            ' Two OKs are queued, one for each refused attempt's message.
            Answer(DialogResult.OK, DialogResult.OK)
            Press(dlg, "btnConfirm")
            ' Now the confirmation matches but the current password is wrong, so this attempt is
            ' refused as well.
            current.Text = "wrong" : confirm.Text = "new1"
            Press(dlg, "btnConfirm")
            ' After both refusals, the old password still works.
            Assert.True(CanLogIn(name, "old1"))
            current.Text = "old1"
            ' Correct current password and a matching confirmation, so the change is made.
            Press(dlg, "btnConfirm")
        End Using
        Assert.True(CanLogIn(name, "new1"))
        Assert.False(CanLogIn(name, "old1"))
    End Sub

    <Fact>
    Public Sub SmtpAccountIsSavedAndReadBack()
        ' OAuth is off, with a plain user name and password.
        Dim smtp As New SMTPSetting With {.ServerName = "127.0.0.1", .Port = 2525, .BCCCustomer = True, .UseOAuth2 = False, .DefaultUserName = "mailer", .DefaultPassword = "pw"}
        smtp.Save()
        Dim read = SMTPSetting.getSMTPSetting()
        Assert.Equal(2525, read.Port)
        Assert.True(read.BCCCustomer)
        ' The value saved as DefaultUserName is read back as UserName.
        Assert.Equal("mailer", read.UserName)
    End Sub

End Class
