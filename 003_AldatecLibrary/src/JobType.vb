Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports Newtonsoft.Json.Linq

Public Class JobType

    ''' <summary>
    ''' Leaves JobTypeID at 0 and both strings at Nothing until they are set.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Property JobTypeID As Integer

    Public Property TypeCode As String

    Public Property TypeDescription As String

    Public Sub New(row As DataRow)
        ' Copies the row's values onto this instance through Utils.MapRow2Object. Which columns
        ' reach which properties is decided there, so a renamed column or property can leave a
        ' value unset.
        Utils.MapRow2Object(Of JobType)(Me, row)

    End Sub

    ''' <summary>
    ''' The same mode handles both insert and update. The saved row's id comes back in the first row
    ''' of the first table.
    ''' </summary>
    Public Shared Function saveSubType(Id As Integer, JobTypeId As Integer, Name As String) As Integer
        ' In VB the bound is the top index, so this array holds four parameters, slots 0 to 3. All
        ' four are filled below.
        Dim params(3) As SqlParameter
        params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = "save_subtype"
        params(1) = New SqlParameter("@id", SqlDbType.Int)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = Id
        params(2) = New SqlParameter("@JobTypeId", SqlDbType.Int)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = JobTypeId
        params(3) = New SqlParameter("@Name", SqlDbType.VarChar)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = Name
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spJobType", params)
        ' With no result table or no row, this indexing throws. The id comes back as Object and is
        ' converted to Integer on return, so a DBNull id fails the conversion.
        Return ds.Tables(0).Rows(0)("id")
    End Function

    Public Shared Function getJobTypeDetails(Id As Integer) As DataTable
        ' Two slots: @mode and @id. Any change to the parameter count must keep the bound in step.
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = "subtype"
        params(1) = New SqlParameter("@id", SqlDbType.Int)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = Id
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spJobType", params)
        ' Only the first result table is returned, so any further result sets the procedure gives
        ' are dropped.
        Return ds.Tables(0)
    End Function

    Public Shared Sub deleteSubType(Id As Integer)
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = "delete_subtype"
        params(1) = New SqlParameter("@id", SqlDbType.Int)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = Id
        ' No rows-affected count or result is read. Deleting an id that does not exist gives the
        ' caller no signal.
        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "spJobType", params)
    End Sub

    Public Shared Function getAll() As DataTable
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        ' Only @mode is set here. The second array slot stays Nothing, so no @id is given for the
        ' "list" mode.
        params(0).Value = "list"
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spJobType", params)
        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' Unlike the other lookups here, this returns every result set, not just the first table.
    ''' </summary>
    Public Shared Function jobtype_tree(Id As Integer) As DataSet
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = "jobtype_tree"
        params(1) = New SqlParameter("@Id", SqlDbType.Int)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = Id
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spJobType", params)
        ' Callers pick tables by index, so their order depends on the procedure's output for
        ' "jobtype_tree".
        Return ds
    End Function

    ''' <summary>
    ''' Same query as getAll, with each row mapped to a JobType. An empty result gives an empty
    ''' list, not Nothing.
    ''' </summary>
    Public Shared Function getAllAsObjects() As List(Of JobType)
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = "list"
        Dim o As New List(Of JobType)
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spJobType", params)
        ' Each row builds its own JobType through the DataRow constructor, so the mapping rules
        ' are the same as for GetObject.
        For Each row As DataRow In ds.Tables(0).Rows
            o.Add(New JobType(row))
        Next
        Return o
    End Function

    ''' <summary>
    ''' Stored procedure parameters bind by name, so filling slot 1 before slot 0 does not change
    ''' the call. Id is sent as BigInt here but as Int in the other modes.
    ''' </summary>
    Public Shared Function GetObject(ByVal JobTypeID As Long) As JobType
        Dim params(1) As SqlParameter
        ' The Long argument goes to @Id as BigInt. A value above the procedure's declared
        ' parameter range would fail on the server, not here.
        params(1) = New SqlParameter("@Id", SqlDbType.BigInt)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = JobTypeID
        params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = "jobtype_byid"
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spJobType", params)
        ' Only the first row is used, and any extra rows are ignored. A missing id returns
        ' Nothing, so callers must check for it before using the result.
        If ds.Tables(0).Rows.Count > 0 Then
            Return New JobType(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function


End Class
