' Loads, lists, deletes and saves SupplierType records, using SqlHelper with inline SQL for reads
' and deletes and the save_SupplierType stored procedure for writes. Rows become objects through
' Utils.MapRow2Object. The two Select methods catch every exception, log it with LogError.Write
' and return Nothing, while the other members let database errors reach the caller. One list
' method also updates the table before reading it.
Imports Aldatec.Library.Errors
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Public Class SupplierType

    Sub New()

    End Sub

    Sub New(row As DataRow)
        ' A Nothing row leaves SupplierTypeID at 0 and TypeName at Nothing.
        If (row Is Nothing) Then Return
        Utils.MapRow2Object(Me, row)
    End Sub

    Public Property SupplierTypeID As Integer

    Public Property TypeName As String

    Public Shared Function getAllAsObjects() As List(Of SupplierType)
        Dim lst As New List(Of SupplierType)
        Dim ds As DataSet
        ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from SupplierType")

        For Each row As DataRow In ds.Tables(0).Rows
            lst.Add(New SupplierType(row))
        Next
        Return lst
    End Function

    Public Shared Function GetObject(SupplierTypeID As Long) As SupplierType
        Dim params(0) As SqlClient.SqlParameter
        params(0) = New SqlClient.SqlParameter("@SupplierTypeID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SupplierTypeID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(
            Utils.ConnectionString, CommandType.Text,
            "select * from SupplierType where SupplierTypeID=@SupplierTypeID", params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New SupplierType(ds.Tables(0).Rows(0))
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the whole DataSet rather than its first table; on any failure the error is logged
    ''' and Nothing is returned, so callers must check.
    ''' </summary>
    Public Shared Function SelectAllSupplierType() As DataSet
        Try
            Dim ds As DataSet

            ds = SqlHelper.ExecuteDataset(
                Utils.ConnectionString, CommandType.Text,
            "select * from SupplierType")

            Return ds

        Catch ex As Exception
            LogError.Write(ex.Message + vbCrLf + ex.StackTrace, ex)
        End Try
        Return Nothing
    End Function

    Public Shared Function SelectAllSupplierType_ExcludeNoDisplay() As DataTable
        Try

            ' Every call first sets isShow to 0 where it is null, so this read also writes to the
            ' table; if that update fails the select is skipped and Nothing comes back.
            SqlHelper.ExecuteNonQuery(
                    Utils.ConnectionString, CommandType.Text,
                    "update  SupplierType set isShow=0 where isShow is null")


            Dim ds As DataSet
            ' The table is joined to itself on SupplierTypeID; the columns come from alias v while
            ' the filter and sort use v1.
            Dim sql As String = "Select v.* from SupplierType v inner join SupplierType v1 on v.SupplierTypeID = v1.SupplierTypeID "
            ' NOT IN also drops rows whose TypeName is null, since NULL NOT IN ('No Display') is
            ' unknown; for example TypeNames 'Local', 'No Display' and null leave only 'Local'.
            sql += " Where v1.TypeName Not in ('No Display') "
            sql += " Order by v1.typename"
            ds = SqlHelper.ExecuteDataset(Utils.ConnectionString,
                                      CommandType.Text,
                                      sql)
            Return ds.Tables(0)
        Catch ex As Exception
            LogError.Write(ex.Message + vbCrLf + ex.StackTrace, ex)
        End Try
        Return Nothing
    End Function

    Public Shared Sub delete(SupplierTypeID As Long)
        Dim params(0) As SqlClient.SqlParameter
        params(0) = New SqlClient.SqlParameter("@SupplierTypeID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SupplierTypeID

        SqlHelper.ExecuteNonQuery(
            Utils.ConnectionString, CommandType.Text,
            "delete from SupplierType where SupplierTypeID=@SupplierTypeID", params)

    End Sub

    Public Shared Function save(obj As SupplierType, userId As Long) As Long
        Dim params(2) As SqlClient.SqlParameter
        params(0) = New SqlClient.SqlParameter("@SupplierTypeID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = obj.SupplierTypeID

        params(1) = New SqlClient.SqlParameter("@TypeName", SqlDbType.NVarChar, 100)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = obj.TypeName

        ' Unlike the other save methods in this document, this one passes userId, as an Int
        ' parameter although the argument is Long.
        params(2) = New SqlClient.SqlParameter("@userId", SqlDbType.Int)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = userId

        Dim ds As DataSet = SqlHelper.ExecuteDataset(
            Utils.ConnectionString, CommandType.StoredProcedure,
            "save_SupplierType", params)
        ' The saved id comes from the first row's id column; an empty result makes Rows(0) throw.
        Return ds.Tables(0).Rows(0)("id")
    End Function

End Class
