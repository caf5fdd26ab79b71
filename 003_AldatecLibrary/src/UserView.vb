' Reads, saves and deletes rows of the UserView table, each a named layout string tied to a user
' ID, through SqlHelper calls that each receive Utils.ConnectionString. The read methods run
' parameterised SELECT text; GetObject and the two getAllBy methods map rows into UserView objects
' through the row constructor, while getAll returns the raw DataTable. Save, DeleteUserView,
' InsertUserView and UpdateUserView call stored procedures instead. No state is kept between
' calls, so the methods can be used in any order.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Public Class UserView
    Public Property UserViewID As Integer
    Public Property ViewName As String
    Public Property Layout As String
    Public Property UserID As Integer
    ''' <summary>
    ''' Copies column values into the properties through Utils.MapRow2Object; GetObject and both
    ''' getAllBy methods build their results this way.
    ''' </summary>
    Public Sub New(ByVal row As DataRow)
        Utils.MapRow2Object(Of UserView)(Me, row)
    End Sub
    ''' <summary>
    ''' Leaves every property at its default, 0 or Nothing.
    ''' </summary>
    Sub New()

    End Sub

    ''' <summary>
    ''' Returns every row, unfiltered and unmapped.
    ''' </summary>
    Public Shared Function getAll() As DataTable
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from UserView ")
        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' Returns Nothing when no row matches; if several matched, only the first would be mapped.
    ''' </summary>
    Public Shared Function [GetObject](ByVal UserViewID As Long) As UserView
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@UserViewID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = UserViewID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from UserView where UserViewID=@UserViewID ", params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New UserView(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Returns an empty list, not Nothing, when the user has no views.
    ''' </summary>
    Public Shared Function getAllByUserId(ByVal userId As Long) As List(Of UserView)
        Dim tmplst As New List(Of UserView)
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@userId", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = userId
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from UserView where UserID=@UserID ", params)
        For Each r As DataRow In ds.Tables(0).Rows
            tmplst.Add(New UserView(r))
        Next
        Return tmplst
    End Function
    ''' <summary>
    ''' Returns matching views across all users; an empty list if none match.
    ''' </summary>
    Public Shared Function getAllByViewName(ByVal ViewName As String) As List(Of UserView)
        Dim tmplst As New List(Of UserView)
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@ViewName", SqlDbType.NVarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = ViewName
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from UserView where ViewName=@ViewName ", params)
        For Each r As DataRow In ds.Tables(0).Rows
            tmplst.Add(New UserView(r))
        Next
        Return tmplst
    End Function

    ''' <summary>
    ''' Sends the object's ID, name and layout but takes the user from the UserId argument rather
    ''' than obj.UserID, then returns the ID column of the first row the procedure sends back; if it
    ''' sends no row, Rows(0) throws.
    ''' </summary>
    Public Shared Function Save(ByVal obj As UserView, ByVal UserId As Integer) As Long
        Dim params(3) As SqlParameter
        params(0) = New SqlParameter("@UserViewID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = obj.UserViewID
        params(1) = New SqlParameter("@ViewName", SqlDbType.NVarChar, 50)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = obj.ViewName
        params(2) = New SqlParameter("@Layout", SqlDbType.NVarChar)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = obj.Layout
        params(3) = New SqlParameter("@UserID", SqlDbType.Int)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = UserId
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_UserView", params)
        Return CLng(ds.Tables(0).Rows(0)("ID"))
    End Function
    ''' <summary>
    ''' Returns an empty string both when no row exists and when the column is NULL, so callers
    ''' cannot tell those cases apart.
    ''' </summary>
    Public Shared Function getViewLayout(ByVal UserViewID As Integer) As String
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@UserViewID", SqlDbType.Int, 0)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = UserViewID
        Dim dsResults As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select layout from UserView where UserViewID=@UserViewID", params)
        If dsResults.Tables(0).Rows.Count > 0 Then
            If Not DBNull.Value.Equals(dsResults.Tables(0).Rows(0)("layout")) Then
                ' Concatenating "" turns the column value into a String.
                Return dsResults.Tables(0).Rows(0)("layout") & ""
            Else
                Return ""
            End If
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Always returns 0 on completion; exceptions from the procedure are not caught and reach the
    ''' caller.
    ''' </summary>
    Public Shared Function DeleteUserView(ByVal UserViewID As Integer) As Integer
        Dim par(1) As SqlParameter
        par(0) = New SqlParameter("@UserViewID", SqlDbType.Int, 0)
        par(0).Direction = ParameterDirection.Input
        par(0).Value = UserViewID
        SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "UserView_Delete", par)
        Return 0
    End Function
    ''' <summary>
    ''' Sends the layout as NText and the form ID as a Short, then copies the procedure's UpdateVer
    ''' and UserViewID outputs back into the ByRef arguments. Returns 0 on success and -1 on any
    ''' exception inside the Try; if the procedure call itself failed, the ByRef arguments keep the
    ''' values passed in.
    ''' </summary>
    Public Shared Function InsertUserView(ByVal ViewName As String, _
   ByVal Layout As String, _
   ByVal UserID As Integer, _
   ByVal LastUpdated As Date, _
   ByRef UpdateVer() As Byte, _
   ByRef UserViewID As Integer, ByVal formid As FormIDs) As Integer
        Dim par(6) As SqlParameter
        par(0) = New SqlParameter("@ViewName", SqlDbType.NVarChar, 50)
        par(0).Direction = ParameterDirection.Input
        par(0).Value = ViewName
        par(1) = New SqlParameter("@Layout", SqlDbType.NText, 2 ^ 30 - 1)
        par(1).Direction = ParameterDirection.Input
        par(1).Value = Layout
        par(2) = New SqlParameter("@UserID", SqlDbType.Int, 0)
        par(2).Direction = ParameterDirection.Input
        par(2).Value = UserID
        par(3) = New SqlParameter("@LastUpdated", SqlDbType.DateTime, 0)
        par(3).Direction = ParameterDirection.Input
        par(3).Value = LastUpdated
        par(4) = New SqlParameter("@Formid", SqlDbType.SmallInt, 0)
        par(4).Direction = ParameterDirection.Input
        ' CShort throws OverflowException when the FormIDs value falls outside the Short range;
        ' this runs before the Try, so it reaches the caller instead of producing -1.
        par(4).Value = CShort(formid)
        ' InputOutput lets the procedure return the new eight-byte row version in this parameter.
        par(5) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
        par(5).Direction = ParameterDirection.InputOutput
        par(5).Value = UpdateVer
        par(6) = New SqlParameter("@UserViewID", SqlDbType.Int, 0)
        par(6).Direction = ParameterDirection.InputOutput
        par(6).Value = UserViewID
        Try
            SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "UserView_Insert", par)
            ' Output values can only be read after the procedure has run; the ExecuteScalar result
            ' itself is not used.
            UpdateVer = CType(par(5).Value, Byte())
            UserViewID = CInt(par(6).Value)
            Return 0
        Catch ex As Exception
        End Try
        Return -1
    End Function
    ''' <summary>
    ''' Takes the same inputs as InsertUserView minus LastUpdated and the outputs; returns 0 on
    ''' success and rethrows any exception instead of returning -1.
    ''' </summary>
    Public Shared Function UpdateUserView(ByVal UserViewID As Integer, _
  ByVal ViewName As String, _
  ByVal Layout As String, _
  ByVal UserID As Integer, ByVal formid As FormIDs) As Integer
        Dim par(4) As SqlParameter
        par(0) = New SqlParameter("@UserViewID", SqlDbType.Int, 0)
        par(0).Direction = ParameterDirection.Input
        par(0).Value = UserViewID
        par(1) = New SqlParameter("@ViewName", SqlDbType.NVarChar, 50)
        par(1).Direction = ParameterDirection.Input
        par(1).Value = ViewName
        par(2) = New SqlParameter("@Layout", SqlDbType.NText, 2 ^ 30 - 1)
        par(2).Direction = ParameterDirection.Input
        par(2).Value = Layout
        par(3) = New SqlParameter("@UserID", SqlDbType.Int, 0)
        par(3).Direction = ParameterDirection.Input
        par(3).Value = UserID
        par(4) = New SqlParameter("@Formid", SqlDbType.SmallInt, 0)
        par(4).Direction = ParameterDirection.Input
        par(4).Value = CShort(formid)
        Try
            SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "UserView_Update", par)
            Return 0
        Catch ex As Exception
            Throw ex
        End Try

    End Function

End Class
