Imports Aldatec.Library.DAL
Imports Aldatec.Library.Errors.DataErrorHelper
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports Aldatec.Library.Errors
Imports System.Web.HttpContext

Namespace DAL
Public Class Schedule


    ''' <summary>
    ''' Returns the tooltip column of the first row only, or an empty string when no table or no row
    ''' comes back.
    ''' </summary>
    Public Shared Function getToolTip(ByVal color As String, ByVal Id As Integer, ByVal d_ As Date) As String
        Dim sln(3) As SqlParameter
        sln(0) = New Data.SqlClient.SqlParameter("@color", SqlDbType.VarChar)
        sln(0).Direction = ParameterDirection.Input
        sln(0).Value = color
        sln(1) = New Data.SqlClient.SqlParameter("@Id", SqlDbType.Int)
        sln(1).Direction = ParameterDirection.Input
        sln(1).Value = Id
        sln(2) = New Data.SqlClient.SqlParameter("@FromDate", SqlDbType.DateTime)
        sln(2).Direction = ParameterDirection.Input
        sln(2).Value = d_
        sln(3) = New Data.SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        sln(3).Direction = ParameterDirection.Input
        sln(3).Value = "tooltip"
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "ProcSchedule", sln)
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            ' Any further rows are ignored, and a DBNull value becomes an empty string through
            ' ToString.
            Return ds.Tables(0).Rows(0)("tooltip").ToString()
        Else
            Return ""
        End If
    End Function

    Public Shared Function SelectAllSchedule(ByVal SelectedMachineIDs As String, ByVal fromDate As Date, ByVal ToDate As Date) As DataSet
        Dim sln(2) As SqlParameter
        ' All machine IDs go through as one string, and ProcSchedule does the splitting.
        sln(0) = New Data.SqlClient.SqlParameter("@SelectMachineIDs", SqlDbType.VarChar)
        sln(0).Direction = ParameterDirection.Input
        sln(0).Value = SelectedMachineIDs
        sln(1) = New Data.SqlClient.SqlParameter("@FromDate", SqlDbType.DateTime)
        sln(1).Direction = ParameterDirection.Input
        sln(1).Value = fromDate
        sln(2) = New Data.SqlClient.SqlParameter("@ToDate", SqlDbType.DateTime)
        sln(2).Direction = ParameterDirection.Input
        sln(2).Value = ToDate

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "ProcSchedule", sln)
        Return ds

    End Function

    ''' <summary>
    ''' Lists machines that have at least one Asset row. EXISTS does not multiply rows, so each
    ''' machine appears once however many assets it has.
    ''' </summary>
    Public Shared Function SelectValidAssetType() As DataTable
        Dim sln As String
        Dim ds As DataSet
        sln = "select v.MachineID, v.MachineName from Machine v where exists(select 1 from Asset k where k.MachineID=v.MachineID)"
        ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, sln, Nothing)
        ' Assigning to the function name sets the return value.
        SelectValidAssetType = ds.Tables(0)
    End Function

End Class
End Namespace
