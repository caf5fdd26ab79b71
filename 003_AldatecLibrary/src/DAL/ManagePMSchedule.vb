' Reads preventive-maintenance schedule data through the single stored procedure ProcPMSchedules,
' and the string in its @mode parameter picks the operation. Each shared method builds its own
' SqlParameter array, runs it with SqlHelper.ExecuteDataset against Utils.ConnectionString and
' reads only the first result table. Single-value lookups take the first row and fall back to
' Nothing or an empty string when there are no rows. No state is kept between calls, so the
' methods can be called in any order.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL
    Public Class ManagePMSchedule

        ''' <summary>
        ''' Looks up one schedule in mode "getbyId" and builds it from the first row only. Any
        ''' further rows are ignored, and an empty first table gives Nothing. PMSchedule.GetObject
        ''' runs a text query instead of going through the stored procedure.
        ''' </summary>
        Public Shared Function GetObject(ByVal ID As Long) As PMSchedule
            ' VB array declarations give the upper index, so sqlParams(1) holds two parameters,
            ' slots 0 and 1.
            Dim sqlParams(1) As SqlParameter
            sqlParams(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = "getbyId"

            sqlParams(1) = New SqlParameter("@ID", SqlDbType.BigInt)
            sqlParams(1).Direction = ParameterDirection.Input
            sqlParams(1).Value = ID
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "ProcPMSchedules", sqlParams)
            If ds.Tables(0).Rows.Count > 0 Then
                Return New PMSchedule(ds.Tables(0).Rows.Item(0))
            End If
            Return Nothing
        End Function

#Region "search"
        ''' <summary>
        ''' Mode "SEARCH" gets both id lists as single VarChar strings, sent exactly as passed. The
        ''' first result table is returned as is, with no row check.
        ''' </summary>
        Public Shared Function Search(ByVal MachineIDs As String, ByVal AssetIDs As String) As DataTable
            Dim sqlParams(2) As SqlParameter
            sqlParams(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = "SEARCH"

            sqlParams(1) = New SqlParameter("@MachineIDs", SqlDbType.VarChar)
            sqlParams(1).Direction = ParameterDirection.Input
            sqlParams(1).Value = MachineIDs

            sqlParams(2) = New SqlParameter("@AssetIDs", SqlDbType.VarChar)
            sqlParams(2).Direction = ParameterDirection.Input
            sqlParams(2).Value = AssetIDs
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "ProcPMSchedules", sqlParams)
            Return ds.Tables(0)
        End Function
#End Region

#Region "Alert"
        ''' <summary>
        ''' Mode "FILTER_ASSETS" sends only the machine id list. The caller gets the whole first
        ''' result table, so an empty result comes back as an empty table rather than Nothing.
        ''' </summary>
        Public Shared Function GetAllAssetByMachineIDs(ByVal MachineIDs As String) As DataTable
            Dim sqlParams(1) As SqlParameter
            sqlParams(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = "FILTER_ASSETS"

            sqlParams(1) = New SqlParameter("@MachineIDs", SqlDbType.VarChar)
            sqlParams(1).Direction = ParameterDirection.Input
            sqlParams(1).Value = MachineIDs

            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "ProcPMSchedules", sqlParams)
            Return ds.Tables(0)
        End Function
        Public Shared Overloads Function getAlertAtDate_byMetter_ForToolTip(ByVal AssetID As Long, ByVal AlertDate As Date) As String
            Dim sqlParams(2) As SqlParameter
            sqlParams(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = "GET_METER_ALERT"

            sqlParams(1) = New SqlParameter("@ID", SqlDbType.BigInt)
            sqlParams(1).Direction = ParameterDirection.Input
            sqlParams(1).Value = AssetID

            sqlParams(2) = New SqlParameter("@AlertDate", SqlDbType.Date)
            sqlParams(2).Direction = ParameterDirection.Input
            sqlParams(2).Value = AlertDate

            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "ProcPMSchedules", sqlParams)
            ' Only the "tooltip" column of the first row is read. With no rows the method returns
            ' an empty string, not Nothing.
            If ds.Tables(0).Rows.Count > 0 Then
                Return CStr(ds.Tables(0).Rows(0)("tooltip"))
            End If
            Return ""
        End Function
        Public Shared Overloads Function getAlertAtDate_byDateBased_ForToolTip(ByVal AssetID As Long, ByVal AlertDate As Date) As String
            Dim sqlParams(2) As SqlParameter
            sqlParams(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = "GET_DATE_BASED_ALERT"

            sqlParams(1) = New SqlParameter("@ID", SqlDbType.BigInt)
            sqlParams(1).Direction = ParameterDirection.Input
            sqlParams(1).Value = AssetID

            sqlParams(2) = New SqlParameter("@AlertDate", SqlDbType.Date)
            sqlParams(2).Direction = ParameterDirection.Input
            sqlParams(2).Value = AlertDate

            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "ProcPMSchedules", sqlParams)
            If ds.Tables(0).Rows.Count > 0 Then
                Return CStr(ds.Tables(0).Rows(0)("tooltip"))
            End If
            Return ""
        End Function

#End Region

    End Class

End Namespace
