' Reads rows of the Make table either as a DataTable or as Make objects, each built from a DataRow
' by Utils.MapRow2Object. Writes go back through an inline delete statement and the save_Make
' stored procedure. The object list is sorted by MakeName, while the DataTable is not. Each call
' opens its own command on the shared ConnectionString, so no state is kept.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlTypes
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.ComponentModel.DataAnnotations
Public Class Make
    Public Property MakeID As Integer
    Public Property ExternalRefID As Integer?
    Public Property MakeName As String
    Public Shared Function getAll() As DataTable
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text,
                                            "select * from Make ")
        Return ds.Tables(0)
    End Function
    ''' <summary>
    ''' Returns Nothing when no row matches. Only the first row is used.
    ''' </summary>
    Public Shared Function GetObject(MakeID As Long) As Make
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@MakeID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = MakeID
        Dim retval As Make
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from [Make] where MakeID=@MakeID ", params)
        If ds.Tables(0).Rows.Count > 0 Then
            retval = New Make(ds.Tables(0).Rows(0))
        Else
            retval = Nothing
        End If
        Return retval
    End Function

    ''' <summary>
    ''' The affected-row count is discarded, so a MakeId with no row raises no error.
    ''' </summary>
    Public Shared Sub delete(MakeId As Long)
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@MakeId", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = MakeId
        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, "delete from [Make] where MakeId=@MakeId ", params)
    End Sub
    Public Shared Function getAllAsObjects() As List(Of Make)
        Dim retval As New List(Of Make)
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from Make Order by MakeName")
        For Each row As DataRow In ds.Tables(0).Rows
            retval.Add(New Make(row))
        Next
        Return retval
    End Function
    ''' <summary>
    ''' Utils.MapRow2Object fills the properties from the row's columns.
    ''' </summary>
    Public Sub New(ByVal row As DataRow)
        Utils.MapRow2Object(Of Make)(Me, row)
    End Sub
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Returns the id column of the first row that save_Make returns. An empty result makes Rows(0)
    ''' throw.
    ''' </summary>
    Public Shared Function Save(obj As Make, userId As Long) As Long
        Dim params(2) As SqlParameter
        params(0) = New SqlParameter("@MakeID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = obj.MakeID
        params(1) = New SqlParameter("@ExternalRefID", SqlDbType.BigInt)
        params(1).Direction = ParameterDirection.Input
        ' When no external reference is set, DBNull.Value is sent so the procedure receives SQL
        ' NULL.
        If obj.ExternalRefID.HasValue Then
            params(1).Value = obj.ExternalRefID
        Else
            params(1).Value = DBNull.Value
        End If
        ' MakeName carries no length attribute, but the parameter holds 50 characters, so longer
        ' names would be cut to that size.
        params(2) = New SqlParameter("@MakeName", SqlDbType.NVarChar, 50)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = obj.MakeName
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "save_Make", params)
        Return ds.Tables(0).Rows(0)("id")
    End Function
End Class
