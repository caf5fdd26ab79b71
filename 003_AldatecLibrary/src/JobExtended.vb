' Shared query helpers for jobs, each building typed SqlParameter inputs and running either a
' stored procedure or an inline SELECT through SqlHelper.ExecuteDataset against
' Utils.ConnectionString. No state is kept between calls, so the methods can be called in any
' order. Depending on the method, callers get back a raw DataSet, a single DataTable, a single
' DataRow, a Job built from a row, or a scalar count. The single-row lookups return Nothing when
' the query finds no row. For the stored-procedure methods, filtering and joining happen inside
' the database, so these wrappers only fix parameter names, SQL types and procedure names.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Public Class JobExtended

    ''' <summary>
    ''' Returns the whole DataSet from getJobPrestartImages unchanged, so the table layout and any
    ''' ordering come from the procedure.
    ''' </summary>
    Public Shared Function getPrestartImages(JobID As Long) As DataSet
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@JobID", SqlDbType.Int)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JobID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "getJobPrestartImages", params)
        Return ds
    End Function

    ''' <summary>
    ''' Runs rptWorksheet and names its result sets so a report can bind to them by name rather than
    ''' by position.
    ''' </summary>
    Public Shared Function rptWorkSheet(JobID As Long) As DataSet
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@JobID", SqlDbType.Int)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JobID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "rptWorksheet", params)

        ' Renaming by index assumes the procedure returns at least five result sets in this order:
        ' details, instructions, inventory, note, labour. Fewer sets make Tables(n) throw, and a
        ' reordered procedure would put data under the wrong names.
        ds.Tables(0).TableName = "DT_JobDetails"
        ds.Tables(1).TableName = "DT_JobInstructions"
        ds.Tables(2).TableName = "DT_JobInventory"
        ds.Tables(3).TableName = "DT_JobNote"
        ds.Tables(4).TableName = "DT_JobLabour"

        Return ds
    End Function

    ''' <summary>
    ''' Returns the first Job row as a raw DataRow, or Nothing when the ID matches no row.
    ''' getJobByID queries the same table but wraps the row in a Job object.
    ''' </summary>
    Public Shared Function getJob(JobID As Integer) As DataRow
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@JobID", SqlDbType.Int)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JobID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from Job where JobId = @JobID", params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return ds.Tables(0).Rows(0)
        End If
        Return Nothing
    End Function

    Public Shared Function getBookingMachine(JobId As Long) As DataRow
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@JobID", SqlDbType.Int, 4)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JobId

        ' The inner join drops a job whose IDAsset has no matching Asset row, so such a job yields
        ' Nothing, just like an unknown JobID. If several rows come back, only the first is
        ' returned.
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select v1.GPSIdentifier, v1.AssetID from Job v inner Join Asset v1 on v.IDAsset = v1.IDAsset where v.JobID=@JobID", params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return ds.Tables(0).Rows(0)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same lookup as getJob, but the JobID goes out as BigInt and the first row is handed to the
    ''' Job(DataRow) constructor. Returns Nothing when no row matches.
    ''' </summary>
    Public Shared Function getJobByID(JobId As Long) As Job
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@JobID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JobId

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from Job where JobID=@JobID", params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New Job(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Sends a job ID, a status to include and a status to exclude to the procedure as BigInt
    ''' values. How each filter is applied is decided inside
    ''' CSP__Job_SelectAll_ByJobIDAndJobStatusID.
    ''' </summary>
    Public Shared Function SelectAll_ByJobIDAndJobStatusID(ByVal JobID As Long, ByVal JobStatusID As Long, ByVal ExcludeJobStatusID As Long) As DataSet
        Dim params(3) As SqlParameter
        params(0) = New SqlParameter("@JobID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JobID
        params(1) = New SqlParameter("@JobStatusID", SqlDbType.BigInt)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = JobStatusID
        params(2) = New SqlParameter("@ExcludeJobStatusID", SqlDbType.BigInt)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = ExcludeJobStatusID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__Job_SelectAll_ByJobIDAndJobStatusID", params)
        Return ds
    End Function

    Public Shared Function SelectAll_ByUserID(ByVal UserId As Long) As DataSet
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@UserId", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = UserId
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__Job_SelectAll_ByUserID", params)
        Return ds
    End Function

    ''' <summary>
    ''' Returns the maintenance-cost result set for one machine and job type, with status inclusion
    ''' and exclusion applied inside the procedure. All four filters are sent as BigInt.
    ''' </summary>
    Public Shared Function SelectActualCostsOfMaintenance(ByVal MachineID As Long, ByVal JobTypeID As Long, ByVal JobStatusID As Long, ByVal ExcludeJobStatusID As Long) As DataSet
        Dim params(3) As SqlParameter
        params(0) = New SqlParameter("@MachineID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = MachineID
        params(1) = New SqlParameter("@JobTypeID", SqlDbType.BigInt)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = JobTypeID
        params(2) = New SqlParameter("@JobStatusID", SqlDbType.BigInt)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = JobStatusID
        params(3) = New SqlParameter("@ExcludeJobStatusID", SqlDbType.BigInt)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = ExcludeJobStatusID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__Job_SelectActualCostsOfMaintenance", params)
        Return ds
    End Function

    ''' <summary>
    ''' Both dates go out as DateTime with their time parts intact, so whether DateTo covers the
    ''' whole day depends on how the procedure compares them.
    ''' </summary>
    Public Shared Function SelectAll_ByJobTypeAndStartDateRange(ByVal DateFrom As Date, ByVal DateTo As Date, ByVal JobTypeID As Long, ByVal ExcludeJobStatusID As Long) As DataSet
        Dim params(3) As SqlParameter
        params(0) = New SqlParameter("@DateFrom", SqlDbType.DateTime)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = DateFrom
        params(1) = New SqlParameter("@DateTo", SqlDbType.DateTime)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = DateTo
        params(2) = New SqlParameter("@JobTypeID", SqlDbType.BigInt)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = JobTypeID
        params(3) = New SqlParameter("@ExcludeJobStatusID", SqlDbType.BigInt)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = ExcludeJobStatusID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__Job_SelectAll_ByJobTypeAndStartDateRange", params)
        Return ds
    End Function

    ''' <summary>
    ''' Here the two status IDs are declared as 4-byte Int parameters rather than BigInt, and
    ''' StartDate and EndDate are passed as DateTime.
    ''' </summary>
    Public Shared Function SelectAll_ByJobStatusIDAndDateRange(ByVal JobStatusID As Long, ByVal ExcludeJobStatusID As Long, ByVal StartDate As Date, ByVal EndDate As Date) As DataSet
        Dim params(3) As SqlParameter
        params(0) = New SqlParameter("@JobStatusID", SqlDbType.Int, 4)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JobStatusID
        params(1) = New SqlParameter("@ExcludeJobStatusID", SqlDbType.Int, 4)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = ExcludeJobStatusID
        params(2) = New SqlParameter("@StartDate", SqlDbType.DateTime)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = StartDate
        params(3) = New SqlParameter("@EndDate", SqlDbType.DateTime)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = EndDate
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__Job_SelectAll_ByJobStatusIDAndDateRange", params)
        Return ds
    End Function

    ''' <summary>
    ''' Status-only form of the previous query, without the date range. Both IDs are sent as 4-byte
    ''' Int.
    ''' </summary>
    Public Shared Function SelectAll_ByJobStatusID(ByVal JobStatusID As Long, ByVal ExcludeJobStatusID As Long) As DataSet
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@JobStatusID", SqlDbType.Int, 4)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JobStatusID
        params(1) = New SqlParameter("@ExcludeJobStatusID", SqlDbType.Int, 4)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = ExcludeJobStatusID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__Job_SelectAll_ByJobStatusID", params)
        Return ds
    End Function

    ''' <summary>
    ''' Lists the jobs returned by CSP__Job_SelectAll_ByInventoryItemID for one inventory item, with
    ''' the ID sent as a 4-byte Int.
    ''' </summary>
    Public Shared Function SelectAll_ByInventoryItemID(ByVal InventoryItemID As Long) As DataSet
        Dim params(3) As SqlParameter
        params(0) = New SqlParameter("@InventoryItemID", SqlDbType.Int, 4)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = InventoryItemID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__Job_SelectAll_ByInventoryItemID", params)
        Return ds
    End Function

    Public Shared Function countByLabourerID(ByVal LabourerID As Long) As Integer
        Dim params(3) As SqlParameter
        params(0) = New SqlParameter("@LabourerID", SqlDbType.Int, 4)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = LabourerID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select count(*) as sl from JobLabour where LabourerID=@LabourerID", params)
        ' count(*) with no GROUP BY yields exactly one row, so Rows(0) exists even for an unknown
        ' labourer and reads 0. The boxed count in column sl is converted to Integer on return.
        Return ds.Tables(0).Rows(0)("sl")
    End Function


    ''' <summary>
    ''' Runs spJobScreen with a mode string, an includeAll flag and an ID, and returns only the
    ''' first result table. When the optional arguments are omitted, the procedure still receives
    ''' False and 0 rather than NULL.
    ''' </summary>
    Public Shared Function spJobScreen(mode As String, Optional includeAll As Boolean = False, Optional Id As Long = 0) As DataTable
        Dim params(2) As SqlParameter
        params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = mode
        params(1) = New SqlParameter("@includeAll", SqlDbType.Bit)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = includeAll
        params(2) = New SqlParameter("@Id", SqlDbType.Int)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = Id
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spJobScreen", params)
        Return ds.Tables(0)
    End Function
End Class
