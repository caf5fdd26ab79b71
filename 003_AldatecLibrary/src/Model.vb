' Reads and writes rows of the Model table, each tied to a Make through MakeID. Rows come back
' either as a DataTable or as Model objects, built by the DataRow constructor via
' Utils.MapRow2Object. Reads can cover every model or only those of one MakeID. Writes go through
' an inline delete statement and the save_Model stored procedure, which returns the id. Every
' method is Shared and opens its own command on the shared ConnectionString.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlTypes
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.ComponentModel.DataAnnotations
Public Class Model
    Public Property ModelID As Integer
    Public Property ExternalRefID As Integer?
    Public Property MakeID As Integer
    ''' <summary>
    ''' Each row of the select * queries below comes through here.
    ''' </summary>
    Sub New(ByVal row As DataRow)
        Utils.MapRow2Object(Of Model)(Me, row)
    End Sub
    Sub New()
    End Sub
    <StringLength(50)>
    Public Property ModelName As String
    Public Shared Function getAll() As DataTable
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text,
                                            "select * from Model ")
        Return ds.Tables(0)
    End Function
    ''' <summary>
    ''' Returns Nothing when no row matches. Only the first row is used.
    ''' </summary>
    Public Shared Function GetObject(ModelID As Long) As Model
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@ModelID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = ModelID
        Dim retval As Model
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from [Model] where ModelID=@ModelID ", params)
        If ds.Tables(0).Rows.Count > 0 Then
            retval = New Model(ds.Tables(0).Rows(0))
        Else
            retval = Nothing
        End If
        Return retval
    End Function
    ''' <summary>
    ''' Uses the same filter as getAllByMake but returns the raw DataTable instead of objects. A
    ''' MakeId with no models gives an empty table.
    ''' </summary>
    Public Shared Function getAll(MakeId As Long) As DataTable
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@MakeId", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = MakeId
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text,
                "select * from Model where MakeId=@MakeId", params)
        Return ds.Tables(0)
    End Function
    ''' <summary>
    ''' The affected-row count is discarded, so deleting an id that does not exist raises no error.
    ''' </summary>
    Public Shared Sub delete(ModelID As Long)
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@ModelID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = ModelID
        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, "delete from [Model] where ModelID=@ModelID ", params)
    End Sub
    Public Shared Function getAllAsObjects() As List(Of Model)
        Dim retval As New List(Of Model)
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from Model  ")
        For Each row As DataRow In ds.Tables(0).Rows
            retval.Add(New Model(row))
        Next
        Return retval
    End Function
    ''' <summary>
    ''' An unknown MakeID yields an empty list, never Nothing.
    ''' </summary>
    Public Shared Function getAllByMake(MakeID As Long) As List(Of Model)
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@MakeId", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = MakeID
        Dim retval As New List(Of Model)
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from Model  where MakeID=@MakeID", params)
        For Each row As DataRow In ds.Tables(0).Rows
            retval.Add(New Model(row))
        Next
        Return retval
    End Function
    Public Shared Function Save(obj As Model, userId As Long) As Long
        Dim params(3) As SqlParameter
        params(0) = New SqlParameter("@ModelID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = obj.ModelID
        params(1) = New SqlParameter("@ExternalRefID", SqlDbType.BigInt)
        params(1).Direction = ParameterDirection.Input
        ' When the external reference is unset, DBNull.Value is sent so the procedure receives SQL
        ' NULL.
        If obj.ExternalRefID.HasValue Then
            params(1).Value = obj.ExternalRefID
        Else
            params(1).Value = DBNull.Value
        End If
        ' MakeID is a plain Integer, so an unset value goes out as 0 rather than NULL.
        params(2) = New SqlParameter("@MakeID", SqlDbType.BigInt)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = obj.MakeID
        params(3) = New SqlParameter("@ModelName", SqlDbType.NVarChar, 50)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = obj.ModelName
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "save_Model", params)
        ' Reads the id column from the first row that save_Model returns. An empty result makes
        ' Rows(0) throw.
        Return ds.Tables(0).Rows(0)("id")
    End Function
End Class
