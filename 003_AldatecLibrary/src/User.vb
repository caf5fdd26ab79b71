Imports System.Collections.Generic
Imports System.Data
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

Public Class User

    ' Field: UserID [Int (Int)]
    Public Property UserID As Integer ' FIELD: userid (pkColumn)

    ' Field: UserName [VarChar(100, bNull, bLong)]
    Public Property UserName As String ' FIELD: username

    ' Field: Password [VarChar(100, bNull, bLong)]
    Public Property Password As String ' FIELD: password
    ' Field: FullName [NVarChar(100, bNull, bLong)]
    Public Property FullName As String ' FIELD: fullname
    ' Field: Email [NVarChar(150, bNull, bLong)]
    Public Property Email As String ' FIELD: email
    ' Field: Mobile [VarChar(15, bNull, bLong)]
    Public Property Mobile As String ' FIELD: mobile
    ' Field: AccountLocked [Bit (Boolean)]
    Public Property AccountLocked As Boolean ' FIELD: accountlocked
    ' Field: IsAdministrator [Bit (Boolean)]
    Public Property IsAdministrator As Boolean ' FIELD: isadministrator
    ' Field: SecurityPermissions [NVarChar(-1, bNull, bLong)]
    Public Property SecurityPermissions As String ' FIELD: securitypermissions

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Selects all User(s) (SQL Stored Procedure: User_SelectAll)
    ''' </summary>
    Public Shared Function SelectAllAsListUser() As List(Of User)
        Dim userList As New List(Of User)
        ' The catch block rethrows with a bare Throw, which keeps the original stack trace. An
        ' empty first table gives an empty list.
        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "User_SelectAll")
            For Each row As DataRow In ds.Tables(0).Rows
                userList.Add(New User(row))
            Next row
            Return userList
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Calls the User_Delete procedure through ExecuteScalar and discards its scalar result. The
    ''' method returns 0 whenever the call completes; any database error reaches the caller instead.
    ''' </summary>
    Public Shared Function DeleteUser(UserID As Integer) As Integer
        Dim prams(1) As SqlParameter
        prams(0) = New SqlParameter("@UserID", SqlDbType.Int, 0)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = UserID

        Try
            SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "User_Delete", prams)
            Return 0
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Fills the properties from the row through Utils.MapRow2Object. Every lookup and list method
    ''' in this class builds its User objects through this constructor.
    ''' </summary>
    Public Sub New(ByVal row As DataRow)
        Utils.MapRow2Object(Me, row)
    End Sub

    ''' <summary>
    ''' Uses the User_Select procedure and checks each level of the result in turn. A missing
    ''' DataSet, a DataSet with no tables, or a table with no rows each give Nothing, so only the
    ''' first row of a non-empty result becomes a User.
    ''' </summary>
    Public Shared Function SelectUser(UserID As Integer) As User
        Dim prams(0) As SqlParameter
        prams(0) = New SqlParameter("@UserID", SqlDbType.Int, 0)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = UserID

        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "User_Select", prams)
            If ds Is Nothing Then
                Return Nothing
            End If
            If ds.Tables.Count < 1 Then
                Return Nothing
            End If
            If ds.Tables(0).Rows.Count < 1 Then
                Return Nothing
            End If
            Return New User(ds.Tables(0).Rows(0))
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Shared Function getAllAsObjects() As List(Of User)
        Dim tmp As New List(Of User)
        ' The table name is bracketed because User is a reserved word in T-SQL. This runs the same
        ' query as getAll but maps each row to a User.
        Dim dd As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from [User] ")
        For Each row As DataRow In dd.Tables(0).Rows
            tmp.Add(New User(row))
        Next

        Return tmp

    End Function
    ''' <summary>
    ''' Passes the admin flag as a Bit parameter and maps every row the procedure returns into a
    ''' User. No rows gives an empty list.
    ''' </summary>
    Public Shared Function SelectDefaultSecurityPermissions(isAdmin As Boolean) As List(Of User)
        Dim prams(0) As SqlParameter
        prams(0) = New SqlParameter("@isAdmin", SqlDbType.Bit)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = isAdmin

        Dim toReturn As New List(Of User)
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__User_SelectDefaultSecurityPermissions", prams)
        For Each r As DataRow In ds.Tables(0).Rows
            toReturn.Add(New User(r))
        Next

        Return toReturn
    End Function


    ''' <summary>
    ''' The matching happens inside the procedure; this method only maps the rows that come back. An
    ''' empty list means no match, and several matching rows give several Users.
    ''' </summary>
    Public Shared Function Select_By_UsernameAndPassword(Username As String, Password As String) As List(Of User)
        Dim prams(1) As SqlParameter
        ' With no size given, SqlParameter takes its size from the value it is assigned.
        prams(0) = New SqlParameter("@Username", SqlDbType.NVarChar)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = Username

        prams(1) = New SqlParameter("@Password", SqlDbType.NVarChar)
        prams(1).Direction = ParameterDirection.Input
        prams(1).Value = Password

        Dim toReturn As New List(Of User)
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__User_Select_By_UsernameAndPassword", prams)
        For Each r As DataRow In ds.Tables(0).Rows
            toReturn.Add(New User(r))
        Next

        Return toReturn
    End Function


    ''' <summary>
    ''' Builds the SQL text in pieces. With includeOperator True, the text becomes "select -1 as
    ''' UserID, 'Operator' UserName", then "Union all" wrapped in CRLFs, then the select over
    ''' [User], so the table gains an extra entry with UserID -1 alongside the real users. With
    ''' False, only the select over [User] runs. In a union, the column names come from the first
    ''' select.
    ''' </summary>
    Public Shared Function getAllForCombox(includeOperator As Boolean) As DataTable
        Dim sql As String = ""
        If includeOperator Then
            sql = "select -1 as UserID, 'Operator' UserName "
        End If

        ' sql is non-empty only when the Operator row was added, so the UNION ALL joiner goes in
        ' only when there are two selects to join.
        If sql <> "" Then
            sql += vbCrLf & " Union all " & vbCrLf
        End If
        sql += "select v.UserID, v.UserName from [User] v "
        Dim d As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, sql)
        Return d.Tables(0)
    End Function

    ''' <summary>
    ''' Returns every user with all columns as a raw DataTable, for callers that bind rows directly.
    ''' </summary>
    Public Shared Function getAll() As DataTable
        Dim d As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from [User] ")
        Return d.Tables(0)
    End Function

    ''' <summary>
    ''' Looks up a user by key with a text query instead of the User_Select procedure. The key is
    ''' sent as BigInt, and no match returns Nothing.
    ''' </summary>
    Public Shared Function GetObject(ByVal UserID As Long) As User
        Dim prams(1) As SqlParameter
        prams(0) = New SqlParameter("@UserID", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = UserID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from [User] where UserID=@UserID ", prams)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New User(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If

    End Function

    Public Shared Function Save(ByVal obj As User, userid As Integer) As Long
        Dim prams(9) As SqlParameter
        prams(0) = New SqlParameter("@UserID", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = obj.UserID

        prams(1) = New SqlParameter("@UserName", SqlDbType.VarChar, 100)
        prams(1).Direction = ParameterDirection.Input
        prams(1).Value = obj.UserName

        prams(2) = New SqlParameter("@Password", SqlDbType.VarChar, 100)
        prams(2).Direction = ParameterDirection.Input
        prams(2).Value = obj.Password

        prams(3) = New SqlParameter("@FullName", SqlDbType.NVarChar, 100)
        prams(3).Direction = ParameterDirection.Input
        prams(3).Value = obj.FullName

        prams(4) = New SqlParameter("@Email", SqlDbType.NVarChar, 150)
        prams(4).Direction = ParameterDirection.Input
        prams(4).Value = obj.Email

        prams(5) = New SqlParameter("@Mobile", SqlDbType.VarChar, 15)
        prams(5).Direction = ParameterDirection.Input
        prams(5).Value = obj.Mobile

        prams(6) = New SqlParameter("@AccountLocked", SqlDbType.Bit)
        prams(6).Direction = ParameterDirection.Input
        prams(6).Value = obj.AccountLocked

        prams(7) = New SqlParameter("@IsAdministrator", SqlDbType.Bit)
        prams(7).Direction = ParameterDirection.Input
        prams(7).Value = obj.IsAdministrator

        ' No size is given, so the parameter is sized from its value, in line with the
        ' NVarChar(-1) column noted for this property.
        prams(8) = New SqlParameter("@SecurityPermissions", SqlDbType.NVarChar)
        prams(8).Direction = ParameterDirection.Input
        prams(8).Value = obj.SecurityPermissions

        prams(9) = New SqlParameter("@updateUser", SqlDbType.BigInt)
        prams(9).Direction = ParameterDirection.Input
        prams(9).Value = userid

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_User", prams)
        Return CLng(ds.Tables(0).Rows(0).Item("ID"))

    End Function

    ''' <summary>
    ''' Deletes by key with a direct statement rather than through the User_Delete procedure that
    ''' DeleteUser calls. A key with no matching row changes nothing.
    ''' </summary>
    Public Shared Sub delete(ByVal UserID As Long)
        Dim prams(0) As SqlParameter
        prams(0) = New SqlParameter("@UserID", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = UserID

        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "delete from [User] where UserID=@UserID", prams)
    End Sub


    ''' <summary>
    ''' Overwrites only the Password column of the matching row with the string passed in; no other
    ''' field is touched.
    ''' </summary>
    Public Shared Sub changePassword(UserID As Long, password As String)
        Dim prams(1) As SqlParameter
        prams(0) = New SqlParameter("@UserID", SqlDbType.BigInt)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = UserID

        prams(1) = New SqlParameter("@Password", SqlDbType.NVarChar)
        prams(1).Direction = ParameterDirection.Input
        prams(1).Value = password


        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "update [User] set Password=@Password where UserID=@UserID", prams)
    End Sub

End Class
