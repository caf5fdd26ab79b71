' Manages saved views, stored per user and per form in the UserView table, and the sharing of them
' with other users. Queries run through SqlHelper with typed parameters against ConnectionString,
' and the list methods return the first result table sorted by view name. CheckViewExists builds
' on SelectViewIDByName to test whether a name is already taken. Sharing goes through the
' ProcShareUserView procedure, where a mode string chooses between listing users and applying a
' share.
Imports Aldatec.Library.DAL
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports System.Xml.Serialization

Public Class UserViewExtended

    ''' <summary>
    ''' Calls ProcShareUserView in AV_USERS mode for the current user and returns its first result
    ''' table; the procedure decides which users appear.
    ''' </summary>
    Public Shared Function getUsers(ByVal currentuserid As Integer) As DataTable

        Dim p(1) As SqlParameter
        p(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        p(0).Direction = System.Data.ParameterDirection.Input
        p(0).Value = "AV_USERS"
        p(1) = New SqlParameter("@CurrentUserID", SqlDbType.Int)
        p(1).Direction = System.Data.ParameterDirection.Input
        p(1).Value = currentuserid


        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "ProcShareUserView", p)
        Return ds.Tables(0)

    End Function

    ''' <summary>
    ''' Calls the same procedure in SHARE mode, passing SharedWithUserIDs as one string. Nothing is
    ''' returned, so failures surface only as exceptions.
    ''' </summary>
    Public Shared Sub performShareUserLayout(ByVal UserViewID As Integer, ByVal SharedWithUserIDs As String)

        Dim p(2) As SqlParameter
        p(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        p(0).Direction = System.Data.ParameterDirection.Input
        p(0).Value = "SHARE"
        p(1) = New SqlParameter("@UserViewID", SqlDbType.Int)
        p(1).Direction = System.Data.ParameterDirection.Input
        p(1).Value = UserViewID
        ' A VarChar parameter without an explicit size takes its size from the assigned value.
        p(2) = New SqlParameter("@SharedWithIDs", SqlDbType.VarChar)
        p(2).Direction = System.Data.ParameterDirection.Input
        p(2).Value = SharedWithUserIDs

        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.StoredProcedure, "ProcShareUserView", p)
    End Sub

    ''' <summary>
    ''' Returns only the names, sorted by ViewName; when no rows match, the result is an empty array
    ''' rather than Nothing.
    ''' </summary>
    Public Shared Function getViewNamesByFormId_AsListOfString(ByVal userID As Integer, ByVal formid As FormIDs) As String()

        Dim p(1) As SqlParameter
        p(0) = New SqlParameter("@UserID", SqlDbType.Int)
        p(0).Direction = System.Data.ParameterDirection.Input
        p(0).Value = userID
        p(1) = New SqlParameter("@formid", SqlDbType.Int)
        p(1).Direction = System.Data.ParameterDirection.Input
        ' The enum is sent as its integer value to filter the formid column.
        p(1).Value = CInt(formid)

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select  ViewName from UserView where UserID=@UserID and formid=@formid order by ViewName", p)
        Dim lst As List(Of String) = New List(Of String)
        For Each r As DataRow In ds.Tables(0).Rows
            lst.Add(r.Item("ViewName"))
        Next
        Return lst.ToArray
    End Function


    ''' <summary>
    ''' Uses the same filter and order as the array version, but keeps UserViewId next to each name
    ''' for callers that need the id.
    ''' </summary>
    Public Shared Function getViewNamesByFormId(ByVal userID As Integer, ByVal formid As FormIDs) As DataTable

        Dim p(1) As SqlParameter
        p(0) = New SqlParameter("@UserID", SqlDbType.Int)
        p(0).Direction = System.Data.ParameterDirection.Input
        p(0).Value = userID
        p(1) = New SqlParameter("@formid", SqlDbType.Int)
        p(1).Direction = System.Data.ParameterDirection.Input
        p(1).Value = CInt(formid)

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select UserViewId, ViewName from UserView where UserID=@UserID and formid=@formid order by ViewName", p)


        Return ds.Tables(0)
    End Function


    ''' <summary>
    ''' Lists every view the user owns across all forms, ordered by formid and then by name.
    ''' </summary>
    Public Shared Function getAllViewNames(ByVal userID As Integer) As DataTable

        Dim p(1) As SqlParameter
        p(0) = New SqlParameter("@UserID", SqlDbType.Int)
        p(0).Direction = System.Data.ParameterDirection.Input
        p(0).Value = userID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select ViewName, formid from UserView where UserID=@UserID order by formid, ViewName", p)
        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' Gives True when SelectViewIDByName finds an id above zero. A missing name gives 0 and so
    ''' False, while a database error propagates from that lookup.
    ''' </summary>
    Public Shared Function CheckViewExists(ByVal viewName As String, ByVal userID As Integer, ByVal formid As FormIDs) As Boolean

        Dim compId As Integer = SelectViewIDByName(userID, viewName, formid)

        If compId > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Looks up the id by exact user, form and name. It returns 0 when no row matches; when the
    ''' query throws, the exception is passed on to the caller.
    ''' </summary>
    Public Shared Function SelectViewIDByName(ByVal userID As Integer, ByVal viewName As String, ByVal formID As FormIDs) As Integer

        Try
            Dim p(2) As SqlParameter
            p(0) = New SqlParameter("@UserID", SqlDbType.Int)
            p(0).Direction = System.Data.ParameterDirection.Input
            p(0).Value = userID
            p(1) = New SqlParameter("@viewName", SqlDbType.NVarChar)
            p(1).Direction = System.Data.ParameterDirection.Input
            p(1).Value = viewName
            p(2) = New SqlParameter("@formID", SqlDbType.Int)
            p(2).Direction = System.Data.ParameterDirection.Input
            p(2).Value = formID

            Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select UserViewID from UserView where UserID=@UserID and formid=@formid and viewName=@viewName", p)
            If ds.Tables(0).Rows.Count > 0 Then
                Return CInt(ds.Tables(0).Rows(0)("UserViewID"))
            End If
            Return 0

        Catch ex As Exception
            Throw
        End Try

    End Function

End Class
