' Wraps user-related database calls and a small permission value type. Each method builds its own
' SqlParameter array and runs a stored procedure or inline SQL through SqlHelper against
' Utils.ConnectionString. The instance methods UserLogin and
' GetUser_SelectDefaultSecurityPermissions store the first returned row in m_UserInfo as a User
' and report the outcome as a DataLayerResult. The shared methods work without an instance and
' return plain values. Methods that catch exceptions log them through LogError.Write; the others
' let SQL errors reach the caller.
Imports Aldatec.Library.Errors
Imports Aldatec.Library.DAL
Imports Aldatec.Library.Controls
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

Namespace DAL
    Public Class UserExtended

        '''''PROPERTY DEFINITION
        Public m_UserInfo As User

        '''CLASS CONSTRUCTOR
        Public Sub New()

        End Sub

        '''''LIST THE PUBLIC METHODS FOR THIS CLASS
        Public Function ChangeUserPassword(username As String, newpassword As String) As Boolean

        End Function

        ''' <summary>
        ''' Sends the user id with mode "can_delete" to NewSecurityProc and ignores any result set.
        ''' Nothing is caught here, so an error raised by the procedure reaches the caller as a
        ''' SqlException.
        ''' </summary>
        Public Shared Sub CheckCanDeleteTheUser(userId As Long)
            Dim params(1) As SqlParameter
            params(0) = New SqlParameter("@UserID", SqlDbType.BigInt)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = userId
            params(1) = New SqlParameter("@Mode", SqlDbType.VarChar)
            params(1).Direction = ParameterDirection.Input
            params(1).Value = "can_delete"
            SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "NewSecurityProc", params)
        End Sub



        ''' <summary>
        ''' Returns the trimmed Extension of the user, for example "  204 " becomes "204". It
        ''' returns an empty string when no row matches or the column is NULL.
        ''' </summary>
        Public Shared Function getPhone(userId As Long) As String
            Dim params(0) As SqlParameter
            params(0) = New SqlParameter("@UserID", SqlDbType.BigInt)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = userId
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select Extension from [User] where UserID=@UserID", params)
            If ds.Tables(0).Rows.Count > 0 Then
                If Not DBNull.Value.Equals(ds.Tables(0).Rows(0)("Extension")) Then Return ds.Tables(0).Rows(0)("Extension").ToString.Trim
            End If
            Return ""
        End Function


        Public Function UserLogin(UserName As String, Password As String) As DataLayerResult
            '''DECLARE INPUT PARAMETERS
            Dim params(1) As SqlParameter
            params(0) = New SqlParameter("@UserName", SqlDbType.VarChar, 100)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = UserName
            params(1) = New SqlParameter("@Password", SqlDbType.VarChar, 100)
            params(1).Direction = ParameterDirection.Input
            params(1).Value = Password
            Try
                '''GET AN DATAADAPTER FILLED FROM A STORED PROCEDURE
                Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "User_Select_By_UsernameAndPassword", params)
                '''BE SURE WE RETURNED VALUES
                If (ds Is Nothing) Then Return DataLayerResult.None
                ' These checks run in order, so each index into Tables(0) and Rows(0) below only
                ' happens once the earlier check has passed. When several rows come back, only the
                ' first is used.
                If (ds.Tables.Count < 1) Then Return DataLayerResult.None
                If (ds.Tables(0).Rows.Count < 1) Then Return DataLayerResult.None
                ''POPULATE OUR CURRENT OBJECT
                Me.m_UserInfo = New User(ds.Tables(0).Rows(0))
                Return DataLayerResult.Success
            Catch ex As Exception
                ' Any failure, whether in the query or in building User from the row, is logged
                ' and turned into StoredProcFailure instead of being thrown.
                LogError.Write(ex.Message + vbNewLine + ex.StackTrace, ex)
                Return DataLayerResult.StoredProcFailure
            End Try
        End Function


        ''' <summary>
        ''' Runs the same procedure as UserLogin but returns the raw DataSet and leaves m_UserInfo
        ''' untouched. An empty result and a failure both return Nothing, so callers cannot tell
        ''' them apart.
        ''' </summary>
        Public Function UserLoginWeb(UserName As String, Password As String) As DataSet
            '''DECLARE INPUT PARAMETERS
            Dim params(1) As SqlParameter
            params(0) = New SqlParameter("@UserName", SqlDbType.VarChar, 100)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = UserName
            params(1) = New SqlParameter("@Password", SqlDbType.VarChar, 100)
            params(1).Direction = ParameterDirection.Input
            params(1).Value = Password
            Try
                '''GET AN DATAADAPTER FILLED FROM A STORED PROCEDURE
                Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "User_Select_By_UsernameAndPassword", params)
                '''BE SURE WE RETURNED VALUES
                If (ds Is Nothing) Then Return Nothing
                If (ds.Tables.Count < 1) Then Return Nothing
                If (ds.Tables(0).Rows.Count < 1) Then Return Nothing
                ''POPULATE OUR CURRENT OBJECT
                Return ds
            Catch ex As Exception
                LogError.Write(ex.Message + vbNewLine + ex.StackTrace, ex)
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Identity is the PermissionID alone, and PermissionName is only used for display.
        ''' GetHashCode and both Equals overloads all key on the id, so items with the same id and
        ''' different names collapse together in sets and dictionaries.
        ''' </summary>
        Public Class PermissionItem
            Implements IEquatable(Of PermissionItem)

            ''' <summary>
            ''' The id must not be Nothing, because GetHashCode calls it directly.
            ''' </summary>
            Public Sub New(id As String, permissionName As String)
                _permissionID = id
                _permissionName = permissionName
            End Sub

            Public Overrides Function ToString() As String
                Return _permissionName
            End Function

            Private _permissionID As String


            Public ReadOnly Property PermissionID() As String
                Get
                    Return _permissionID
                End Get
            End Property

            Private _permissionName As String

            Public ReadOnly Property PermissionName() As String
                Get
                    Return _permissionName
                End Get
            End Property

            Public Overrides Function GetHashCode() As Integer
                Return _permissionID.GetHashCode
            End Function

            Public Overrides Function Equals(obj As Object) As Boolean
                Dim str = TryCast(obj, String)

                ' An item also compares equal to a plain string holding its id. For example, an
                ' item with id "7" equals "7", which allows lookups by id string.
                If str IsNot Nothing Then
                    Return PermissionID = str
                End If

                ' A non-string, non-PermissionItem argument casts to Nothing, so the typed
                ' overload returns False.
                Return Equals(TryCast(obj, PermissionItem))
            End Function

            Public Overloads Function Equals(obj As PermissionItem) As Boolean Implements IEquatable(Of PermissionItem).Equals
                Return obj IsNot Nothing AndAlso obj.PermissionID = PermissionID
            End Function
        End Class

        ''' <summary>
        ''' Asks User_SelectDefaultSecurityPermissions for the admin or non-admin default row. It
        ''' loads that row into m_UserInfo as a User and uses the same
        ''' None/Success/StoredProcFailure outcomes as UserLogin.
        ''' </summary>
        Public Function GetUser_SelectDefaultSecurityPermissions(isAdmin As Boolean) As DataLayerResult
            Dim params(0) As SqlParameter
            params(0) = New SqlParameter("@isAdmin", SqlDbType.Bit, 1)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = isAdmin
            Try
                Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "User_SelectDefaultSecurityPermissions", params)

                If (ds Is Nothing) Then
                    Return DataLayerResult.None
                ElseIf (ds.Tables.Count < 1) Then
                    Return DataLayerResult.None
                ElseIf (ds.Tables(0).Rows.Count < 1) Then
                    Return DataLayerResult.None
                Else
                    m_UserInfo = New User(ds.Tables(0).Rows(0))
                    Return DataLayerResult.Success
                End If
            Catch ex As Exception
                LogError.Write(ex.Message + vbNewLine + ex.StackTrace, ex)
                Return DataLayerResult.StoredProcFailure
            End Try
        End Function

    End Class
End Namespace
