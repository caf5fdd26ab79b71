' Runs report stored procedures and returns their results as a DataSet or as its first DataTable.
' Each method builds typed SqlParameters and calls SqlHelper.ExecuteDataset with
' Utils.ConnectionString. Inputs that mean no filter, such as an ID of zero or less or an empty
' ID-list string, are sent as DBNull, so the procedure receives SQL NULL for that filter.
' SelectAllReportsByReportGroup swallows failures and returns Nothing, while every rpt method
' passes exceptions on to the caller.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL

Public Class ReportExtended

    ''' <summary>
    ''' Lists the reports in one group. It returns Nothing when there is no DataSet, no table, zero
    ''' rows in the first table, or any exception, so a caller cannot tell an empty group from a
    ''' failed call.
    ''' </summary>
    Public Shared Function SelectAllReportsByReportGroup(ByVal ReportGroupID As Integer) As DataSet
        Dim Parameters(0) As SqlParameter
        Parameters(0) = New SqlParameter("@ReportGroupID", SqlDbType.Int, 4)
        Parameters(0).Direction = ParameterDirection.Input
        Parameters(0).Value = ReportGroupID
        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "Report_SelectAll_By_ReportGroup", Parameters)
            If ds Is Nothing Then
                Return Nothing
            Else
                If ds.Tables.Count < 1 Then
                    Return Nothing
                End If
                If ds.Tables(0).Rows.Count < 1 Then
                    Return Nothing
                End If
                Return ds
            End If
        Catch
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Returns only the first table from rpt_InventoryCostPerMonth and drops any further result
    ''' sets. The date is sent whole as a DateTime, so any narrowing to a month happens inside the
    ''' procedure.
    ''' </summary>
    Public Shared Function rpt_InventoryCostPerMonth(ByVal mmonth As Date) As DataTable
        Dim p1 As New SqlParameter("@month", SqlDbType.DateTime)
        p1.Direction = ParameterDirection.Input
        p1.Value = mmonth

        Dim parameters() As SqlParameter = {p1}

        Dim ds As DataSet
        Try
            ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "rpt_InventoryCostPerMonth", parameters)
            ' If the procedure returns no result set, Tables(0) throws and the exception reaches
            ' the caller.
            Return ds.Tables(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Takes no parameters and returns the first table of rpt_StockTakeListing.
    ''' </summary>
    Public Shared Function rpt_StockTakeListing() As DataTable

        Dim ds As DataSet
        Try
            ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "rpt_StockTakeListing")
            Return ds.Tables(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Builds a service history over a date range. A machineid or JobTypeID of zero or less is sent
    ''' as DBNull, while IDAssets gets no such mapping and is sent as given.
    ''' </summary>
    Public Shared Function rpt_ServiceHistory(ByVal fromdate As Date, ByVal todate As Date, machineid As Integer, IDAssets As String, JobTypeID As Integer) As DataTable
        Dim p1 As New SqlParameter("@fromdate", SqlDbType.DateTime)
        p1.Direction = ParameterDirection.Input
        p1.Value = fromdate

        Dim p2 As New SqlParameter("@todate", SqlDbType.DateTime)
        p2.Direction = ParameterDirection.Input
        p2.Value = todate

        Dim p3 As New SqlParameter("@machineid", SqlDbType.Int)
        p3.Direction = ParameterDirection.Input
        ' Example: machineid = 0 sends NULL for @machineid, and machineid = 12 sends 12.
        If machineid > 0 Then p3.Value = machineid Else p3.Value = DBNull.Value

        ' No size is given, so SqlClient sizes the VarChar from the value it is sent.
        Dim p4 As New SqlParameter("@IDAssets", SqlDbType.VarChar)
        p4.Direction = ParameterDirection.Input
        p4.Value = IDAssets

        Dim p5 As New SqlParameter("@JobTypeID", SqlDbType.Int)
        p5.Direction = ParameterDirection.Input
        If JobTypeID > 0 Then p5.Value = JobTypeID Else p5.Value = DBNull.Value


        Dim parameters() As SqlParameter = {p1, p2, p3, p4, p5}

        Dim ds As DataSet
        Try
            ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "rpt_ServiceHistory", parameters)
            Return ds.Tables(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Returns the whole DataSet rather than one table, so every result set the procedure produces
    ''' reaches the caller; detailed is sent as a Bit.
    ''' </summary>
    Public Shared Function rpt_JobListingByJobType(ByVal fromdate As Date, ByVal todate As Date, JobTypeID As Integer, detailed As Boolean) As DataSet
        Dim p1 As New SqlParameter("@fromdate", SqlDbType.DateTime)
        p1.Direction = ParameterDirection.Input
        p1.Value = fromdate

        Dim p2 As New SqlParameter("@todate", SqlDbType.DateTime)
        p2.Direction = ParameterDirection.Input
        p2.Value = todate

        Dim p3 As New SqlParameter("@JobTypeID", SqlDbType.Int)
        p3.Direction = ParameterDirection.Input
        If JobTypeID > 0 Then p3.Value = JobTypeID Else p3.Value = DBNull.Value

        Dim p4 As New SqlParameter("@detailed", SqlDbType.Bit)
        p4.Direction = ParameterDirection.Input
        p4.Value = detailed

        Dim parameters() As SqlParameter = {p1, p2, p3, p4}

        Dim ds As DataSet
        Try
            ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "rpt_JobListingByJobType", parameters)
            Return ds
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Public Shared Function rpt_WorkInProgressReport(ByVal fromdate As Date, ByVal todate As Date) As DataSet
        Dim p1 As New SqlParameter("@fromdate", SqlDbType.DateTime)
        p1.Direction = ParameterDirection.Input
        p1.Value = fromdate

        Dim p2 As New SqlParameter("@todate", SqlDbType.DateTime)
        p2.Direction = ParameterDirection.Input
        p2.Value = todate


        ' SqlHelper skips the Nothing entries when it attaches parameters, so only @fromdate and
        ' @todate are sent.
        Dim parameters() As SqlParameter = {p1, p2, Nothing, Nothing}

        Dim ds As DataSet
        Try
            ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "rpt_WorkInProgressReport", parameters)
            Return ds
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Applies the NULL mapping to both JobTypeID and MachineID. For example, JobTypeID = 3 with
    ''' MachineID = 0 sends 3 and NULL.
    ''' </summary>
    Public Shared Function rpt_ActualCostsOfMaintenance(ByVal fromdate As Date, ByVal todate As Date, JobTypeID As Integer, MachineID As Integer, detailed As Boolean) As DataSet
        Dim p1 As New SqlParameter("@fromdate", SqlDbType.DateTime)
        p1.Direction = ParameterDirection.Input
        p1.Value = fromdate

        Dim p2 As New SqlParameter("@todate", SqlDbType.DateTime)
        p2.Direction = ParameterDirection.Input
        p2.Value = todate

        Dim p3 As New SqlParameter("@JobTypeID", SqlDbType.Int)
        p3.Direction = ParameterDirection.Input
        If JobTypeID > 0 Then p3.Value = JobTypeID Else p3.Value = DBNull.Value

        Dim p4 As New SqlParameter("@MachineID", SqlDbType.Int)
        p4.Direction = ParameterDirection.Input
        If MachineID > 0 Then p4.Value = MachineID Else p4.Value = DBNull.Value

        Dim p5 As New SqlParameter("@detailed", SqlDbType.Bit)
        p5.Direction = ParameterDirection.Input
        p5.Value = detailed

        Dim parameters() As SqlParameter = {p1, p2, p3, p4, p5}

        Dim ds As DataSet
        Try
            ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "rpt_ActualCostsOfMaintenance", parameters)
            Return ds
        Catch ex As Exception
            Throw ex
        End Try

    End Function


    ''' <summary>
    ''' An empty MachineIDs is sent as DBNull and any other value is passed unchanged. In VB,
    ''' Nothing = "" is True, so Nothing also becomes DBNull. The list format is left to the
    ''' procedure.
    ''' </summary>
    Public Shared Function rptAssetListingReport(ByVal MachineIDs As String) As DataSet
        Dim p1 As New SqlParameter("@MachineIDs", SqlDbType.VarChar)
        p1.Direction = ParameterDirection.Input
        If MachineIDs = "" Then p1.Value = DBNull.Value Else p1.Value = MachineIDs
        Dim parameters() As SqlParameter = {p1}

        Dim ds As DataSet
        Try
            ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "rptAssetListingReport", parameters)
            Return ds
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Handles input the same way as rptAssetListingReport but calls the rptAssetHours procedure.
    ''' </summary>
    Public Shared Function rptAssetHoursReport(ByVal MachineIDs As String) As DataSet
        Dim p1 As New SqlParameter("@MachineIDs", SqlDbType.VarChar)
        p1.Direction = ParameterDirection.Input
        If MachineIDs = "" Then p1.Value = DBNull.Value Else p1.Value = MachineIDs
        Dim parameters() As SqlParameter = {p1}

        Dim ds As DataSet
        Try
            ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "rptAssetHours", parameters)
            Return ds
        Catch ex As Exception
            Throw ex
        End Try

    End Function

End Class


End Namespace
