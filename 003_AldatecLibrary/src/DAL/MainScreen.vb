' Two sets of shared helpers that run stored procedures through SqlHelper on ConnectionString.
' MainScreen sends every request to spJob and picks the operation with @mode: getData and
' getDataAsync take the mode from the caller and return the first result table, while the two Subs
' fix their own mode and read nothing back. MainScreen has no Try blocks, so SQL errors reach the
' caller directly. BookingSearchFunctions calls Booking_Search with different parameter sets: a
' date range, a date range plus an asset pattern, a fixed mode, or a job id.
Imports Microsoft.ApplicationBlocks
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient
Imports System.Data
Imports System.Threading.Tasks
Imports System.Threading
Namespace DAL

Public Class MainScreen
    ''' <summary>
    ''' Returns only Tables(0); a call whose mode produces no result set fails when that table is
    ''' read. Id defaults to 0 and is always sent as 0, never as DBNull.
    ''' </summary>
    Shared Function getData(ByVal JobId As Long,ByVal mode As String, ByVal userId As Integer,Optional ByVal Id As Integer = 0) As DataTable
        Dim arParams(3) As SqlParameter
        arParams(0) = New SqlParameter("@JobId", SqlDbType.BigInt)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = JobId
        arParams(1) = New SqlParameter("@mode", SqlDbType.VarChar)
        arParams(1).Direction = ParameterDirection.Input
        arParams(1).Value = mode
        arParams(2) = New SqlParameter("@userId", SqlDbType.Int)
        arParams(2).Direction = ParameterDirection.Input
        arParams(2).Value = userId
        arParams(3) = New SqlParameter("@Id", SqlDbType.Int)
        arParams(3).Direction = ParameterDirection.Input
        arParams(3).Value = Id
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "spJob", arParams)
        Return ds.Tables(0)
    End Function
    ''' <summary>
    ''' Runs spJob with the fixed mode "createTemplateFromJob"; ExecuteNonQuery ignores any rows the
    ''' procedure returns.
    ''' </summary>
    Shared Sub saveJobInStructionAsTemplate(ByVal JobId As Long, ByVal userId As Integer, ByVal templateName As String)
        Dim arParams(3) As SqlParameter
        arParams(0) = New SqlParameter("@JobId", SqlDbType.BigInt)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = JobId
        arParams(1) = New SqlParameter("@mode", SqlDbType.VarChar)
        arParams(1).Direction = ParameterDirection.Input
        arParams(1).Value = "createTemplateFromJob"
        arParams(2) = New SqlParameter("@userId", SqlDbType.Int)
        arParams(2).Direction = ParameterDirection.Input
        arParams(2).Value = userId
        arParams(3) = New SqlParameter("@templateName", SqlDbType.VarChar)
        arParams(3).Direction = ParameterDirection.Input
        arParams(3).Value = templateName
        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.StoredProcedure, "spJob", arParams)
    End Sub
    Shared Sub copyFromRemplate(ByVal JobId As Long, ByVal JitIDs As String, ByVal userId As Integer)
        Dim arParams(3) As SqlParameter
        arParams(0) = New SqlParameter("@JobId", SqlDbType.BigInt)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = JobId
        arParams(1) = New SqlParameter("@mode", SqlDbType.VarChar)
        arParams(1).Direction = ParameterDirection.Input
        arParams(1).Value = "copyInstructionfromTemplate"
        arParams(2) = New SqlParameter("@userId", SqlDbType.Int)
        arParams(2).Direction = ParameterDirection.Input
        arParams(2).Value = userId
        arParams(3) = New SqlParameter("@Ids", SqlDbType.VarChar)
        arParams(3).Direction = ParameterDirection.Input
        arParams(3).Value = JitIDs
        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.StoredProcedure, "spJob", arParams)
    End Sub

    ''' <summary>
    ''' Sends the same parameters as getData but awaits ExecuteDatasetAsync; the default token is
    ''' CancellationToken.None, so the call can only be cancelled when the caller supplies a token.
    ''' </summary>
    Shared Async Function getDataAsync(ByVal JobId As Long, ByVal mode As String, ByVal userId As Integer, Optional ByVal Id As Integer = 0, Optional ByVal token As CancellationToken = Nothing) As Task(Of DataTable)
        Dim arParams(3) As SqlParameter
        arParams(0) = New SqlParameter("@JobId", SqlDbType.BigInt)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = JobId
        arParams(1) = New SqlParameter("@mode", SqlDbType.VarChar)
        arParams(1).Direction = ParameterDirection.Input
        arParams(1).Value = mode
        arParams(2) = New SqlParameter("@userId", SqlDbType.Int)
        arParams(2).Direction = ParameterDirection.Input
        arParams(2).Value = userId
        arParams(3) = New SqlParameter("@Id", SqlDbType.Int)
        arParams(3).Direction = ParameterDirection.Input
        arParams(3).Value = Id
        Dim ds As DataSet = Await SqlHelper.ExecuteDatasetAsync(ConnectionString, CommandType.StoredProcedure, "spJob", arParams, token)
        Return ds.Tables(0)
    End Function

End Class

Public Class BookingSearchFunctions


    ''' <summary>
    ''' A Nothing AssetID throws on .Length before the Try; an empty string sends DBNull instead of
    ''' a pattern.
    ''' </summary>
    Public Shared Function SearchBookingByAssetIDAndDateRange(ByVal fromDate As Date, ByVal toDate As Date, ByVal AssetID As String) As DataSet
        Dim arParams(2) As SqlParameter
        arParams(0) = New SqlParameter("@DateFrom", SqlDbType.DateTime, 0)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = fromDate
        arParams(1) = New SqlParameter("@DateTo", SqlDbType.DateTime, 0)
        arParams(1).Direction = ParameterDirection.Input
        arParams(1).Value = toDate
        If AssetID.Length > 0 Then
            ' The user's * wildcard becomes the SQL % wildcard, so "AB*" is sent as "AB%".
            AssetID = AssetID.Replace("*", "%")
            arParams(2) = New SqlParameter("@AssetID", SqlDbType.VarChar, 0)
            arParams(2).Direction = ParameterDirection.Input
            arParams(2).Value = AssetID
        Else
            arParams(2) = New SqlParameter("@AssetID", SqlDbType.VarChar, 0)
            arParams(2).Direction = ParameterDirection.Input
            arParams(2).Value = DBNull.Value
        End If
        ' Errors are rethrown rather than logged, unlike the ChecklistQuestion methods, so callers
        ' must handle them.
        Try
            Dim ds As DataSet
            ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "Booking_Search", arParams)
            Return ds
        Catch Ex As Exception
            Throw Ex
        End Try
    End Function

    ''' <summary>
    ''' Calls the same procedure as the asset search but sends only the two dates.
    ''' </summary>
    Public Shared Function SearchBookingByDateRange(ByVal fromDate As Date, ByVal toDate As Date) As DataSet
        Dim arParams(2) As SqlParameter
        arParams(0) = New SqlParameter("@DateFrom", SqlDbType.DateTime, 0)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = fromDate
        arParams(1) = New SqlParameter("@DateTo", SqlDbType.DateTime, 0)
        arParams(1).Direction = ParameterDirection.Input
        arParams(1).Value = toDate

        Try
            Dim ds As DataSet
            ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "Booking_Search", arParams)
            Return ds
        Catch Ex As Exception
            Throw Ex
        End Try
    End Function
    Public Shared Function getCurrentJobs() As DataSet
        Dim arParams(1) As SqlParameter
        arParams(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = "CurrentJobs"

        Try
            Dim ds As DataSet
            ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "Booking_Search", arParams)
            Return ds
        Catch Ex As Exception
            Throw Ex
        End Try
    End Function
    ''' <summary>
    ''' Looks up one booking by its job id, passed as BigInt to match the Long argument.
    ''' </summary>
    Public Shared Function SearchBookingID(ByVal JobID As Long) As DataSet
        Dim arParams(0) As SqlParameter
        arParams(0) = New SqlParameter("@JobID", SqlDbType.BigInt)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = JobID

        Try
            Dim ds As DataSet
            ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "Booking_Search", arParams)
            Return ds
        Catch Ex As Exception
            Throw Ex
        End Try
    End Function
    
End Class

End Namespace
