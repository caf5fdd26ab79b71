' Reads and writes a group-based security model of users, groups, memberships, function areas and
' permission bits in SQL Server through the Microsoft Data Access Application Block's SqlHelper.
' Most calls go to the single stored procedure NewSecurityProc, which picks its behaviour from a
' @mode string, while a few use inline parameterised SQL or dedicated Save_ and User_ procedures.
' Readers hand back only the first table of the result set. Permission checks test a permission's
' bit value against a function's bitwise mask, either in memory against preloaded tables or with
' one HAS_PERMISSION query per call. Methods taking an IDbTransaction leave commit and rollback to
' the caller, while the rest run and commit on their own connection.
Option Strict On
Option Explicit On
Imports System.Data.SqlClient
Imports Aldatec.Library.NewSecurity
Imports Microsoft.ApplicationBlocks.Data


Namespace NewSecurity
    ''' <summary>
    ''' Holds no state: every member is Shared and builds a fresh parameter array per call, so calls
    ''' may be made in any order.
    ''' </summary>
    Public Class Security
        ''' <summary>
        ''' Sends the user id as BigInt with mode all_user_permissions and returns whatever first
        ''' table the procedure produces.
        ''' </summary>
        Public Shared Function allUserPermissions(userId As Long) As Data.DataTable
            Dim args(1) As SqlParameter
            args(0) = New SqlParameter("@UserID", SqlDbType.BigInt)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = userId
            args(1) = New SqlParameter("@mode", SqlDbType.VarChar)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = "all_user_permissions"
            ' Indexing Tables(0) throws if the procedure returns no result set at all; an empty
            ' result gives an empty table instead.
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "NewSecurityProc", args)
            Return ds.Tables(0)
        End Function
        ''' <summary>
        ''' Reads the whole Sec_Permission table with no parameters. GetPermissionUsingTag looks up
        ''' Code and BitwiseValue columns in a table passed as PermissionList.
        ''' </summary>
        Public Shared Function permissionList() As Data.DataTable
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text,
            "select * from Sec_Permission")
            Return ds.Tables(0)
        End Function
        Public Shared Function getGroups() As DataTable
            Dim args(0) As SqlParameter
            args(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = "GROUP_LIST"
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "NewSecurityProc", args)
            Return ds.Tables(0)
        End Function
        ''' <summary>
        ''' filterMode defaults to 1 and is sent as SmallInt; which users each value selects is
        ''' decided inside the procedure, not here.
        ''' </summary>
        Public Shared Function getUsers(Optional ByVal filterMode As Integer = 1) As DataTable
            Dim args(1) As SqlParameter
            args(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = "USER_LIST"
            args(1) = New SqlParameter("@FilterMode", SqlDbType.SmallInt)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = filterMode
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "NewSecurityProc", args)
            Return ds.Tables(0)
        End Function
        Public Shared Function UserGroup(ByVal ID As Int64) As DataTable
            Dim args(1) As SqlParameter
            args(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = "USER_GROUP"
            args(1) = New SqlParameter("@id", SqlDbType.BigInt)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = ID
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "NewSecurityProc", args)
            Return ds.Tables(0)
        End Function
        Public Shared Function SelectGroupsOfUser(ByVal UserID As Int64) As DataTable
            Dim args(1) As SqlParameter
            args(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = "GROUP_OF_USER"
            args(1) = New SqlParameter("@id", SqlDbType.BigInt)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = UserID
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "NewSecurityProc", args)
            Return ds.Tables(0)
        End Function
        ''' <summary>
        ''' Inline parameterised lookup by primary key; an unknown id gives an empty table rather
        ''' than an error.
        ''' </summary>
        Public Shared Function SelectGroup(ByVal ID As Int64) As DataTable
            Dim args(0) As SqlParameter
            args(0) = New SqlParameter("@id", SqlDbType.BigInt)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = ID
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from Sec_Group where id=@id", args)
            Return ds.Tables(0)
        End Function
        ''' <summary>
        ''' Queries the [User] table by UserID. The brackets are needed because User is a reserved
        ''' word in T-SQL.
        ''' </summary>
        Public Shared Function SelectUser(ByVal ID As Int64) As DataTable
            Dim args(0) As SqlParameter
            args(0) = New SqlParameter("@id", SqlDbType.BigInt)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = ID
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from [User] where UserID=@id", args)
            Return ds.Tables(0)
        End Function

        ''' <summary>
        ''' Answers whether the current user holds a permission named by a tag of the form
        ''' function#code. With both tables supplied it works in memory; otherwise it asks the
        ''' database once per call.
        ''' </summary>
        Public Shared Function GetPermissionUsingTag(tag As String,
                                                      Optional allUserPermisions As Data.DataTable = Nothing,
                                                      Optional PermissionList As Data.DataTable = Nothing) As Boolean

            ' A missing or empty tag grants access, and so does the administrator flag, before any
            ' lookup is made.
            If tag Is Nothing OrElse tag.Length = 0 Then Return True
            If GlobalApp.isAdministrator Then Return True

            Dim fname = ""
            Dim pCode = ""
            ' "Orders#Edit" gives fname Orders and pCode Edit. A tag without # uses the whole tag
            ' for both, so "Orders" checks code Orders on function Orders. Parts after a second #
            ' are ignored, so "A#B#C" checks A and B.
            Dim sp = tag.Split("#"c)

            If sp.Length > 1 Then
                fname = sp(0)
                pCode = sp(1)
            Else
                fname = tag
                pCode = tag
            End If

            Dim val = False

            ' Both tables are required for the in-memory path. If either is Nothing, the code
            ' falls back to HasPermission for GlobalApp.UsUserID, so passing only one table still
            ' costs a database round trip.
            If allUserPermisions IsNot Nothing AndAlso PermissionList IsNot Nothing Then
                Dim permissionValue = 0
                ' DataTable.Select takes a filter expression with the code in single quotes. Only
                ' the first matching row is used, and an unknown code denies.
                Dim row = PermissionList.Select("Code='" & pCode & "'")
                If row.Length = 0 Then Return False
                ' CInt throws on a DBNull BitwiseValue instead of treating it as zero.
                permissionValue = CInt(row(0)("BitwiseValue"))

                Dim functionPermissions = 0
                ' A function with no row in the user's permissions denies outright, even when the
                ' code exists.
                row = allUserPermisions.Select("FunctionName='" & fname & "'")
                If row.Length = 0 Then Return False
                functionPermissions = CInt(row(0)("PermissionBitWise"))

                ' Every bit of the permission must be present in the function's mask. With
                ' permissionValue 4 and functionPermissions 6 (binary 110), 6 And 4 = 4 gives
                ' True; with functionPermissions 3 (binary 011), 3 And 4 = 0 gives False. A
                ' permissionValue of 0 always passes.
                val = (functionPermissions And permissionValue) = permissionValue
                Return val
            Else
                val = HasPermission(fname, pCode, GlobalApp.UsUserID)
                Return val
            End If
        End Function

        ''' <summary>
        ''' These four wrappers differ only in the fixed code they pass: View, Add, Delete or Edit.
        ''' UserID 0 selects the current user inside HasPermission.
        ''' </summary>
        Public Shared Function HasViewPermission(FunctionName As String, Optional ByVal UserID As Integer = 0) As Boolean
            Return HasPermission(FunctionName, "View", UserID)
        End Function

        Public Shared Function HasAddPermission(FunctionName As String, Optional ByVal UserID As Integer = 0) As Boolean
            Return HasPermission(FunctionName, "Add", UserID)
        End Function

        Public Shared Function HasDeletePermission(FunctionName As String, Optional ByVal UserID As Integer = 0) As Boolean
            Return HasPermission(FunctionName, "Delete", UserID)
        End Function

        Public Shared Function HasEditPermission(FunctionName As String, Optional ByVal UserID As Integer = 0) As Boolean
            Return HasPermission(FunctionName, "Edit", UserID)
        End Function

        ''' <summary>
        ''' Asks NewSecurityProc in HAS_PERMISSION mode and reads the hasPermission column of the
        ''' first row. No row throws, and a DBNull value fails the Boolean conversion.
        ''' </summary>
        Public Shared Function HasPermission(FunctionName As String, PermissionCode As String, Optional ByVal UserID As Integer = 0) As Boolean
            ' Zero means the current user, so a real user id of 0 can never be checked explicitly.
            If UserID = 0 Then UserID = GlobalApp.UsUserID
            Dim args(3) As SqlParameter
            args(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = "HAS_PERMISSION"
            args(1) = New SqlParameter("@FunctionName", SqlDbType.VarChar)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = FunctionName
            args(2) = New SqlParameter("@PermissionCode", SqlDbType.VarChar)
            args(2).Direction = ParameterDirection.Input
            args(2).Value = PermissionCode
            ' The user id goes as Int here, while other methods send ids as BigInt; values beyond
            ' Int32 cannot reach this path anyway because the parameter is Integer.
            args(3) = New SqlParameter("@userid", SqlDbType.Int)
            args(3).Direction = ParameterDirection.Input
            args(3).Value = UserID
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "NewSecurityProc", args)
            Return CType(ds.Tables(0).Rows(0)("hasPermission"), Boolean)
        End Function
        Public Shared Sub SaveGroup(ByRef id As Int32, ByVal Name As String, isEnable As Int32, UserID As Int32)
            Dim args(3) As SqlParameter
            args(0) = New SqlParameter("@Id", SqlDbType.Int)
            args(0).Direction = ParameterDirection.InputOutput
            args(0).Value = id
            args(1) = New SqlParameter("@Name", SqlDbType.VarChar)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = Name
            args(2) = New SqlParameter("@isEnable", SqlDbType.Bit)
            args(2).Direction = ParameterDirection.Input
            args(2).Value = isEnable
            args(3) = New SqlParameter("@userID", SqlDbType.Int)
            args(3).Direction = ParameterDirection.Input
            args(3).Value = UserID
            SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "Save_Sec_Group", args)
            ' The output is read only after the command has run. A NULL written back by the
            ' procedure makes this CType throw.
            id = CType(args(0).Value, Int32)
        End Sub
        ''' <summary>
        ''' Runs an inline UPDATE on the caller's transaction. An id with no matching
        ''' Sec_FunctionAreas row changes nothing and raises no error.
        ''' </summary>
        Public Shared Sub Save_AvailablePermissionBits(tran As IDbTransaction, ByVal id As Int32, ByVal AvailablePermissionBits As Int32)
            Dim args(1) As SqlParameter
            args(0) = New SqlParameter("@Id", SqlDbType.Int)
            args(0).Direction = ParameterDirection.InputOutput
            args(0).Value = id
            args(1) = New SqlParameter("@AvailablePermissionBits", SqlDbType.Int)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = AvailablePermissionBits
            SqlHelper.ExecuteNonQuery(tran, CommandType.Text, "update Sec_FunctionAreas set AvailablePermissionBits=@AvailablePermissionBits where id=@id", args)
        End Sub
        ''' <summary>
        ''' Runs DELETE_GROUP_DETAILS on the caller's transaction, so it commits or rolls back
        ''' together with the saves that follow it in the same transaction.
        ''' </summary>
        Public Shared Sub DeleteGroupDetails(tran As IDbTransaction, ByVal ID As Int64)
            Dim args(1) As SqlParameter
            args(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = "DELETE_GROUP_DETAILS"
            args(1) = New SqlParameter("@id", SqlDbType.BigInt)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = ID
            SqlHelper.ExecuteNonQuery(tran, CommandType.StoredProcedure, "NewSecurityProc", args)
        End Sub
        Public Shared Sub DeleteUserDetails(tran As IDbTransaction, ByVal ID As Int64)
            Dim args(1) As SqlParameter
            args(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = "DELETE_USER_DETAILS"
            args(1) = New SqlParameter("@id", SqlDbType.BigInt)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = ID
            SqlHelper.ExecuteNonQuery(tran, CommandType.StoredProcedure, "NewSecurityProc", args)
        End Sub
        ''' <summary>
        ''' Writes one group membership via Save_Sec_UserGroup inside the caller's transaction;
        ''' nothing is committed until the caller commits.
        ''' </summary>
        Public Shared Sub SaveUserGroup(tran As IDbTransaction, ByVal GroupID As Int32, UserID As Int32)
            Dim args(1) As SqlParameter
            args(0) = New SqlParameter("@GroupID", SqlDbType.Int)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = GroupID
            args(1) = New SqlParameter("@UserID", SqlDbType.Int)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = UserID
            SqlHelper.ExecuteNonQuery(tran, CommandType.StoredProcedure, "Save_Sec_UserGroup", args)
        End Sub
        ''' <summary>
        ''' PermissionBitWise is the combined mask for one group and function; granting the bits 1
        ''' and 4 means passing 5. It is written inside the caller's transaction.
        ''' </summary>
        Public Shared Sub SaveGroupPermission(tran As IDbTransaction, ByVal GroupID As Int32, FunctionID As Int32, PermissionBitWise As Int32)
            Dim args(2) As SqlParameter
            args(0) = New SqlParameter("@GroupID", SqlDbType.Int)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = GroupID
            args(1) = New SqlParameter("@FunctionID", SqlDbType.Int)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = FunctionID
            args(2) = New SqlParameter("@PermissionBitWise", SqlDbType.Int)
            args(2).Direction = ParameterDirection.Input
            args(2).Value = PermissionBitWise
            SqlHelper.ExecuteNonQuery(tran, CommandType.StoredProcedure, "Save_Sec_GroupPermission", args)
        End Sub
        ''' <summary>
        ''' Uses its own connection rather than a caller's transaction, so the deletion commits
        ''' independently of any other call.
        ''' </summary>
        Public Shared Sub DeleteGroup(GroupID As Int32)
            Dim args(1) As SqlParameter
            args(0) = New SqlParameter("@ID", SqlDbType.Int)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = GroupID
            args(1) = New SqlParameter("@Mode", SqlDbType.VarChar)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = "DELETE_GROUP"
            SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "NewSecurityProc", args)
        End Sub
        ''' <summary>
        ''' The copy itself is done by the procedure in CLONE_GROUP mode. No name check is made
        ''' here, so callers wanting unique names can test with isGroupExists first.
        ''' </summary>
        Public Shared Sub CloneGroup(GroupID As Int32, NewGroupName As String)
            Dim args(2) As SqlParameter
            args(0) = New SqlParameter("@ID", SqlDbType.Int)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = GroupID
            args(1) = New SqlParameter("@Mode", SqlDbType.VarChar)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = "CLONE_GROUP"
            args(2) = New SqlParameter("@NewGroupName", SqlDbType.VarChar)
            args(2).Direction = ParameterDirection.Input
            args(2).Value = NewGroupName
            SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "NewSecurityProc", args)
        End Sub
        Public Shared Sub RemoveUserGroup(GroupID As Int32, UserID As Int32)
            Dim args(2) As SqlParameter
            args(0) = New SqlParameter("@ID", SqlDbType.Int)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = GroupID
            args(1) = New SqlParameter("@Mode", SqlDbType.VarChar)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = "REMOVE_USER_GROUP"
            args(2) = New SqlParameter("@UserID", SqlDbType.Int)
            args(2).Direction = ParameterDirection.Input
            args(2).Value = UserID
            SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "NewSecurityProc", args)
        End Sub

        Public Shared Function AvailableUsersForGroup(ByVal GroupID As Int64) As DataTable
            Dim args(1) As SqlParameter
            args(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = "SELECT_USER_GROUP"
            args(1) = New SqlParameter("@id", SqlDbType.BigInt)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = GroupID
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "NewSecurityProc", args)
            Return ds.Tables(0)
        End Function
        Public Shared Function AvailableGroupsForUser(ByVal UserID As Int64) As DataTable
            Dim args(1) As SqlParameter
            args(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = "AVAILABLE_GROUP_USER"
            args(1) = New SqlParameter("@id", SqlDbType.BigInt)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = UserID
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "NewSecurityProc", args)
            Return ds.Tables(0)
        End Function
        ''' <summary>
        ''' Mode FunctionAreas_List with no other parameters; the rows it returns come from the
        ''' procedure, not from a direct table read.
        ''' </summary>
        Public Shared Function FunctionAreas() As DataTable
            Dim args(0) As SqlParameter
            args(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = "FunctionAreas_List"
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "NewSecurityProc", args)
            Return ds.Tables(0)
        End Function
        ''' <summary>
        ''' Differs from permissionList, which reads Sec_Permission directly. This one goes through
        ''' the procedure's Permission_List mode, so the two can return different columns.
        ''' </summary>
        Public Shared Function Permissions() As DataTable
            Dim args(0) As SqlParameter
            args(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = "Permission_List"
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "NewSecurityProc", args)
            Return ds.Tables(0)
        End Function
        Public Shared Function GroupPermission(ByVal GroupID As Int64) As DataTable
            Dim args(1) As SqlParameter
            args(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = "GroupPermission"
            args(1) = New SqlParameter("@id", SqlDbType.BigInt)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = GroupID
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "NewSecurityProc", args)
            Return ds.Tables(0)
        End Function
        ''' <summary>
        ''' Looks for another group with the same name, leaving out the row whose id is given, so
        ''' saving a group under its own name is not a clash. With group 1 named Sales, ("Sales", 1)
        ''' gives False and ("Sales", 0) gives True. Passing an id no row uses compares every group.
        ''' </summary>
        Public Shared Function isGroupExists(Name As String, ID As Integer) As Boolean
            Dim sql As String = "select 1 from Sec_Group where name=@name and id<>@id"
            Dim args(1) As SqlParameter
            args(0) = New SqlParameter("@Name", SqlDbType.VarChar)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = Name
            args(1) = New SqlParameter("@id", SqlDbType.BigInt)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = ID
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, sql, args)
            Return ds.Tables(0).Rows.Count > 0
        End Function
        Public Shared Sub InsertUser(tran As IDbTransaction, ByVal UserName As String, ByVal Password As String, ByVal FullName As String, ByVal Email As String, ByVal Mobile As String, ByVal AccountLocked As Boolean, ByVal IsAdministrator As Boolean, ByVal UpdatedBy As Integer, ByRef UserID As Integer, ByVal Position As String, ByVal Extension As String, ByVal Prefix As String)
            Dim args(14) As SqlParameter
            args(0) = New SqlParameter("@UserName", SqlDbType.NVarChar, 100)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = UserName
            args(1) = New SqlParameter("@Password", SqlDbType.NVarChar, 100)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = Password
            args(2) = New SqlParameter("@FullName", SqlDbType.NVarChar, 100)
            args(2).Direction = ParameterDirection.Input
            args(2).Value = FullName
            args(3) = New SqlParameter("@Email", SqlDbType.NVarChar, 150)
            args(3).Direction = ParameterDirection.Input
            args(3).Value = Email
            args(4) = New SqlParameter("@Mobile", SqlDbType.NVarChar, 15)
            args(4).Direction = ParameterDirection.Input
            args(4).Value = Mobile
            ' Size 0 on fixed-length types such as Bit, DateTime and Int is ignored; only the
            ' NVarChar sizes cap the text sent.
            args(5) = New SqlParameter("@AccountLocked", SqlDbType.Bit, 0)
            args(5).Direction = ParameterDirection.Input
            args(5).Value = AccountLocked
            args(6) = New SqlParameter("@IsAdministrator", SqlDbType.Bit, 0)
            args(6).Direction = ParameterDirection.Input
            args(6).Value = IsAdministrator
            args(7) = New SqlParameter("@LastUpdated", SqlDbType.DateTime, 0)
            args(7).Direction = ParameterDirection.Input
            ' LastUpdated is stamped with the client machine's clock, not the server's.
            args(7).Value = Now
            args(8) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 0)
            args(8).Direction = ParameterDirection.Input
            args(8).Value = UpdatedBy
            args(9) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
            args(9).Direction = ParameterDirection.InputOutput
            ' @UpdateVer is declared InputOutput, but its output is never read here.
            args(9).Value = Nothing
            args(10) = New SqlParameter("@UserID", SqlDbType.Int, 0)
            args(10).Direction = ParameterDirection.InputOutput
            args(10).Value = UserID
            args(11) = New SqlParameter("@SecurityPermissions", SqlDbType.NVarChar, -1)
            args(11).Direction = ParameterDirection.Input
            ' A new user always starts with an empty SecurityPermissions string; only UpdateUser
            ' can set it.
            args(11).Value = ""
            args(12) = New SqlParameter("@Position", SqlDbType.VarChar)
            args(12).Direction = ParameterDirection.Input
            args(12).Value = Position
            args(13) = New SqlParameter("@Extension", SqlDbType.VarChar)
            args(13).Direction = ParameterDirection.Input
            args(13).Value = Extension
            args(14) = New SqlParameter("@Prefix", SqlDbType.VarChar)
            args(14).Direction = ParameterDirection.Input
            args(14).Value = Prefix
            ' ExecuteScalar's return value is discarded; output parameters are filled once the
            ' command has run, which is why UserID can be read on the next line.
            SqlHelper.ExecuteScalar(tran, CommandType.StoredProcedure, "User_Insert", args)
            UserID = CType(args(10).Value, Integer)
        End Sub
        ''' <summary>
        ''' Overwrites every user field through User_Update on the caller's transaction, including
        ''' Password and SecurityPermissions, so callers must pass current values for fields they do
        ''' not mean to change. Nothing is read back.
        ''' </summary>
        Public Shared Sub UpdateUser(tran As IDbTransaction, ByVal UserID As Integer, ByVal UserName As String, ByVal Password As String, ByVal FullName As String, ByVal Email As String, ByVal Mobile As String, ByVal AccountLocked As Boolean, ByVal IsAdministrator As Boolean, ByVal UpdatedBy As Integer, ByVal Position As String, ByVal Extension As String, ByVal Prefix As String, ByVal SecurityPermissions As String)
            Dim args(14) As SqlParameter
            args(0) = New SqlParameter("@UserID", SqlDbType.Int, 0)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = UserID
            args(1) = New SqlParameter("@UserName", SqlDbType.NVarChar, 100)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = UserName
            args(2) = New SqlParameter("@Password", SqlDbType.NVarChar, 100)
            args(2).Direction = ParameterDirection.Input
            args(2).Value = Password
            args(3) = New SqlParameter("@FullName", SqlDbType.NVarChar, 100)
            args(3).Direction = ParameterDirection.Input
            args(3).Value = FullName
            args(4) = New SqlParameter("@Email", SqlDbType.NVarChar, 150)
            args(4).Direction = ParameterDirection.Input
            args(4).Value = Email
            args(5) = New SqlParameter("@Mobile", SqlDbType.NVarChar, 15)
            args(5).Direction = ParameterDirection.Input
            args(5).Value = Mobile
            args(6) = New SqlParameter("@AccountLocked", SqlDbType.Bit, 0)
            args(6).Direction = ParameterDirection.Input
            args(6).Value = AccountLocked
            args(7) = New SqlParameter("@IsAdministrator", SqlDbType.Bit, 0)
            args(7).Direction = ParameterDirection.Input
            args(7).Value = IsAdministrator
            args(8) = New SqlParameter("@LastUpdated", SqlDbType.DateTime, 0)
            args(8).Direction = ParameterDirection.Input
            args(8).Value = Now
            args(9) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 0)
            args(9).Direction = ParameterDirection.Input
            args(9).Value = UpdatedBy
            ' Unlike InsertUser, @UpdateVer is input only here and is sent as Nothing.
            args(10) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
            args(10).Direction = ParameterDirection.Input
            args(10).Value = Nothing
            args(11) = New SqlParameter("@SecurityPermissions", SqlDbType.NVarChar, -1)
            args(11).Direction = ParameterDirection.Input
            args(11).Value = SecurityPermissions
            args(12) = New SqlParameter("@Position", SqlDbType.VarChar)
            args(12).Direction = ParameterDirection.Input
            args(12).Value = Position
            args(13) = New SqlParameter("@Extension", SqlDbType.VarChar)
            args(13).Direction = ParameterDirection.Input
            args(13).Value = Extension
            args(14) = New SqlParameter("@Prefix", SqlDbType.VarChar)
            args(14).Direction = ParameterDirection.Input
            args(14).Value = Prefix
            SqlHelper.ExecuteScalar(tran, CommandType.StoredProcedure, "User_Update", args)
        End Sub
    End Class
End Namespace
