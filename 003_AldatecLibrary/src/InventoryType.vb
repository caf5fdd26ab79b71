' Maps rows of the InventoryType table to objects and writes them back. Reads run inline SQL
' through SqlHelper.ExecuteDataset and turn each DataRow into an object through the row
' constructor, which hands the copying to Utils.MapRow2Object. Writes go through the
' save_InventoryType stored procedure, whose first result row carries the saved id. Every member
' is shared and takes Utils.ConnectionString, so no state is kept between calls.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Public Class InventoryType

    ''' <summary>
    ''' Leaves InventoryTypeID at 0 and both strings at Nothing, so an object built this way reaches
    ''' save with an ID of 0.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(row As DataRow)
        ' A Nothing row returns early and gives an object with default values instead of an
        ' exception.
        If (row Is Nothing) Then Return
        Utils.MapRow2Object(Me, row)
    End Sub

    Public Property InventoryTypeID As Integer
    Public Property Code As String
    Public Property Description As String

    ''' <summary>
    ''' One object per row, in whatever order the unordered select returns them; an empty table
    ''' gives an empty list, never Nothing.
    ''' </summary>
    Public Shared Function getAllAsObjects() As List(Of InventoryType)
        Dim lst As New List(Of InventoryType)
        Dim ds As DataSet
        ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from InventoryType")

        For Each row As DataRow In ds.Tables(0).Rows
            lst.Add(New InventoryType(row))
        Next
        Return lst
    End Function

    ''' <summary>
    ''' Runs the same query as getAllAsObjects but returns the raw first table for callers that bind
    ''' or filter a DataTable.
    ''' </summary>
    Public Shared Function getAll() As DataTable
        Dim ds As DataSet
        ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from InventoryType")
        Return ds.Tables(0)
    End Function


    ''' <summary>
    ''' The ID is sent as a BigInt parameter rather than built into the SQL text; with no match the
    ''' result is Nothing, so callers must check before reading columns.
    ''' </summary>
    Public Shared Function getRow(InventoryTypeID As Long) As DataRow
        Dim params(0) As SqlClient.SqlParameter
        params(0) = New SqlClient.SqlParameter("@InventoryTypeID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = InventoryTypeID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text,
                                                     "select * from InventoryType where InventoryTypeID=@InventoryTypeID",
                                                     params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return ds.Tables(0).Rows(0)
        End If
        Return Nothing
    End Function

    Public Shared Function GetObject(InventoryTypeID As Long) As InventoryType
        Dim params(0) As SqlClient.SqlParameter
        params(0) = New SqlClient.SqlParameter("@InventoryTypeID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = InventoryTypeID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(
            Utils.ConnectionString, CommandType.Text,
            "select * from InventoryType where InventoryTypeID=@InventoryTypeID", params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New InventoryType(ds.Tables(0).Rows(0))
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' The affected row count is discarded, so deleting an ID that does not exist completes without
    ''' error.
    ''' </summary>
    Public Shared Sub delete(InventoryTypeID As Long)
        Dim params(0) As SqlClient.SqlParameter
        params(0) = New SqlClient.SqlParameter("@InventoryTypeID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = InventoryTypeID

        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text,
                                  "delete from InventoryType where InventoryTypeID=@InventoryTypeID", params)

    End Sub

    ''' <summary>
    ''' Returns the id column of the first row of the procedure's first result set, converted to
    ''' Long; if the procedure returns no rows, Rows(0) throws.
    ''' </summary>
    Public Shared Function save(obj As InventoryType, userId As Long) As Long
        Dim params(2) As SqlClient.SqlParameter
        params(0) = New SqlClient.SqlParameter("@InventoryTypeID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = obj.InventoryTypeID

        params(1) = New SqlClient.SqlParameter("@Code", SqlDbType.NVarChar, 20)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = obj.Code

        params(2) = New SqlClient.SqlParameter("@Description", SqlDbType.NVarChar, 50)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = obj.Description

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure,
                                                     "save_InventoryType", params)
        Return ds.Tables(0).Rows(0)("id")
    End Function
End Class
