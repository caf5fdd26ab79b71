' Loads, deletes and saves MeasureUnit records: inline SQL through SqlHelper for reads and
' deletes, the save_MeasureUnit stored procedure for writes, and Utils.MapRow2Object to fill each
' object from its DataRow. Every member is shared, so no state is kept between calls.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Public Class MeasureUnit

    Public Sub New()

    End Sub

    Public Sub New(row As DataRow)
        ' With a Nothing row the object keeps its defaults: ID 0 and Nothing for both strings.
        If (row Is Nothing) Then Return
        Utils.MapRow2Object(Me, row)
    End Sub

    Public Property MeasureUnitID As Integer

    Public Property MeasureUnitCode As String

    Public Property MeasureUnitDescription As String

    ''' <summary>
    ''' The list is empty, not Nothing, when the table has no rows.
    ''' </summary>
    Public Shared Function getAllAsObjects() As List(Of MeasureUnit)
        Dim lst As New List(Of MeasureUnit)
        Dim ds As DataSet
        ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from MeasureUnit")

        For Each row As DataRow In ds.Tables(0).Rows
            lst.Add(New MeasureUnit(row))
        Next
        Return lst
    End Function

    ''' <summary>
    ''' Returns Nothing when no row has the given ID, so callers must check before using the result.
    ''' </summary>
    Public Shared Function GetObject(MeasureUnitID As Long) As MeasureUnit
        Dim params(0) As SqlClient.SqlParameter
        params(0) = New SqlClient.SqlParameter("@MeasureUnitID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = MeasureUnitID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(
            Utils.ConnectionString, CommandType.Text,
            "select * from MeasureUnit where MeasureUnitID=@MeasureUnitID", params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New MeasureUnit(ds.Tables(0).Rows(0))
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' A missing ID deletes nothing and raises no error, since the row count is ignored.
    ''' </summary>
    Public Shared Sub delete(MeasureUnitID As Long)
        Dim params(0) As SqlClient.SqlParameter
        params(0) = New SqlClient.SqlParameter("@MeasureUnitID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = MeasureUnitID

        SqlHelper.ExecuteNonQuery(
            Utils.ConnectionString, CommandType.Text,
            "delete from MeasureUnit where MeasureUnitID=@MeasureUnitID", params)

    End Sub

    Public Shared Function save(obj As MeasureUnit, userId As Long) As Long
        Dim params(2) As SqlClient.SqlParameter
        params(0) = New SqlClient.SqlParameter("@MeasureUnitID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = obj.MeasureUnitID

        ' The code is sent as non-Unicode VarChar of size 20, while the description below uses
        ' NVarChar.
        params(1) = New SqlClient.SqlParameter("@MeasureUnitCode", SqlDbType.VarChar, 20)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = obj.MeasureUnitCode

        params(2) = New SqlClient.SqlParameter("@MeasureUnitDescription", SqlDbType.NVarChar, 50)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = obj.MeasureUnitDescription

        Dim ds As DataSet = SqlHelper.ExecuteDataset(
            Utils.ConnectionString, CommandType.StoredProcedure,
            "save_MeasureUnit", params)
        ' The saved id is read from the first row's id column; an empty result set makes Rows(0)
        ' throw.
        Return ds.Tables(0).Rows(0)("id")
    End Function
End Class
