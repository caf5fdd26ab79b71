' Reads scheduling data. ProcSchedule answers two kinds of request: a tooltip lookup selected by
' @mode "tooltip", and a schedule query over a machine ID list and date range.
' SelectValidAssetType runs inline SQL that lists machines having at least one asset. No method
' catches exceptions.
Imports Aldatec.Library.DAL
Imports Aldatec.Library.Errors.DataErrorHelper
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports Aldatec.Library.Errors
Imports System.Web.HttpContext

Namespace DAL
Public Class Schedule


    Public Shared Function getToolTip(ByVal color As String, ByVal Id As Integer, ByVal d_ As Date) As String
        Dim params(3) As SqlParameter
        params(0) = New Data.SqlClient.SqlParameter("@color", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = color
        params(1) = New Data.SqlClient.SqlParameter("@Id", SqlDbType.Int)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = Id
        params(2) = New Data.SqlClient.SqlParameter("@FromDate", SqlDbType.DateTime)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = d_
        params(3) = New Data.SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = "tooltip"
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "ProcSchedule", params)
        ' Guards against a result with no table or no row, returning an empty string instead of
        ' throwing on Rows(0).
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            ' ToString on a DBNull tooltip also yields an empty string.
            Return ds.Tables(0).Rows(0)("tooltip").ToString()
        Else
            Return ""
        End If
    End Function

    Public Shared Function SelectAllSchedule(ByVal SelectedMachineIDs As String, ByVal fromDate As Date, ByVal ToDate As Date) As DataSet
        Dim params(2) As SqlParameter
        params(0) = New Data.SqlClient.SqlParameter("@SelectMachineIDs", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SelectedMachineIDs
        params(1) = New Data.SqlClient.SqlParameter("@FromDate", SqlDbType.DateTime)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = fromDate
        params(2) = New Data.SqlClient.SqlParameter("@ToDate", SqlDbType.DateTime)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = ToDate

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "ProcSchedule", params)
        Return ds

    End Function

    Public Shared Function SelectValidAssetType() As DataTable
        Dim sql As String
        Dim ds As DataSet
        ' EXISTS lists each machine once however many Asset rows point to it; a machine with three
        ' assets appears once, and one with none is left out.
        sql = "select v.MachineID, v.MachineName from Machine v where exists(select 1 from Asset k where k.MachineID=v.MachineID)"
        ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, sql, Nothing)
        ' Assigning to the function name sets the return value to the query's only table.
        SelectValidAssetType = ds.Tables(0)
    End Function

End Class
End Namespace
