' Loads JobLabour rows into objects and provides static methods that read, count, delete and save
' them through SqlHelper against the shared ConnectionString. The by-job and by-ID lookups run
' parameterised text queries and pass each returned DataRow to the DataRow constructor. The detail
' listing and the save call stored procedures instead. save takes every property as a separate
' argument rather than a JobLabour instance, sends missing or pre-1901 dates and a null PO as
' database NULLs, and returns the ID the procedure reports. No connection or other state is kept
' between calls, so the methods can be called in any order.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports Newtonsoft.Json.Linq
Public Class JobLabour
    Public Property JobLabourID As Integer
    Public Property PO As String
    Public Property JobID As Integer
    Public Property LabourTypeID As Integer
    Public Property UserID As Integer
    ''' <summary>
    ''' Durations are held as Double here, but save takes them as Decimal, so callers convert
    ''' between the two when writing back.
    ''' </summary>
    Public Property EstimatedDuration As Double?
    ''' <summary>
    ''' The money TypeName applies only to mappings that read the Column attribute; the SqlHelper
    ''' queries below do not use it.
    ''' </summary>
    <Column(TypeName:="money")>
    Public Property EstimatedRate As Decimal?
    <Column(TypeName:="money")>
    Public Property EstimatedTotal As Decimal?
    Public Property ActualDuration As Double?
    <Column(TypeName:="money")>
    Public Property ActualRate As Decimal?
    <Column(TypeName:="money")>
    Public Property ActualTotal As Decimal?
    ''' <summary>
    ''' Each due, start and finish point is split into a Date field and a Time field, and all eight
    ''' are nullable so an unset value can stay empty.
    ''' </summary>
    Public Property DateDueStart As Date?
    Public Property TimeDueStart As Date?
    Public Property DateStarted As Date?
    Public Property TimeStarted As Date?
    Public Property DateDueFinish As Date?
    Public Property TimeDueFinish As Date?
    Public Property DateFinished As Date?
    Public Property TimeFinished As Date?
    Public Property LabourerID As Integer?
    ''' <summary>
    ''' A Nothing row returns at once and leaves every property at its default (0, Nothing or
    ''' empty), so callers cannot tell an empty object from a zero-valued row.
    ''' </summary>
    Public Sub New(ByVal row As DataRow)
        If row Is Nothing Then Return
        MapRow2Object(Me, row)
    End Sub
    ''' <summary>
    ''' Returns one JobLabour per matching row, in whatever order the database returns them; a job
    ''' with no labour lines gives an empty list, not Nothing.
    ''' </summary>
    Public Shared Function getByJobID(JobID As Long) As List(Of JobLabour)
        Dim M As New List(Of JobLabour)
        Dim prmArr(1) As SqlParameter
        prmArr(0) = New SqlClient.SqlParameter("@JobID", SqlDbType.BigInt)
        prmArr(0).Direction = ParameterDirection.Input
        prmArr(0).Value = JobID
        Dim DS As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from JobLabour where JobID=@JobID ", prmArr)
        For Each row As DataRow In DS.Tables(0).Rows
            M.Add(New JobLabour(row))
        Next
        Return M
    End Function

    ''' <summary>
    ''' Only the first row is used if several match; Nothing means no row matched, so callers must
    ''' check for it before reading properties.
    ''' </summary>
    Public Shared Function GetObject(ByVal JobLabourID As Long) As JobLabour
        Dim prmArr(1) As SqlClient.SqlParameter
        prmArr(0) = New SqlClient.SqlParameter("@JobLabourID", SqlDbType.BigInt)
        prmArr(0).Direction = ParameterDirection.Input
        prmArr(0).Value = JobLabourID

        Dim DS As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from JobLabour where JobLabourID=@JobLabourID", prmArr)
        If DS.Tables(0).Rows.Count > 0 Then Return New JobLabour(DS.Tables(0).Rows(0))
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the procedure's first result table unchanged, so its columns depend on the
    ''' procedure, not on this class.
    ''' </summary>
    Public Shared Function SelectAllDetails_ByJobID(JobID As Long) As DataTable
        Dim prmArr(0) As SqlClient.SqlParameter
        prmArr(0) = New SqlClient.SqlParameter("@JobID", SqlDbType.BigInt)
        prmArr(0).Direction = ParameterDirection.Input
        prmArr(0).Value = JobID
        Dim DS = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "CSP__JobLabour_SelectAllDetails_ByJobID", prmArr)
        Return DS.Tables(0)
    End Function

    ''' <summary>
    ''' count(*) without GROUP BY always returns exactly one row, so reading Rows(0) works even when
    ''' nothing matches; the result is then 0.
    ''' </summary>
    Public Shared Function countByLabourTypeID(LabourTypeID As Long) As Integer
        Dim prmArr(0) As SqlClient.SqlParameter
        prmArr(0) = New SqlClient.SqlParameter("@LabourTypeID", SqlDbType.BigInt)
        prmArr(0).Direction = ParameterDirection.Input
        prmArr(0).Value = LabourTypeID
        Dim DS = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select count(*) as sl from JobLabour where LabourTypeID=@LabourTypeID ", prmArr)
        Return CInt(DS.Tables(0).Rows(0)("sl"))
     End Function

    ''' <summary>
    ''' Deleting an ID that does not exist affects no rows and raises no error.
    ''' </summary>
    Public Shared Sub delete(ByVal JobLabourID As Long)
		Dim prmArr(0) As SqlClient.SqlParameter

		prmArr(0) = New SqlClient.SqlParameter("@JobLabourID", SqlDbType.BigInt)
		prmArr(0).Direction = ParameterDirection.Input
		prmArr(0).Value = JobLabourID

		SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, "delete from JobLabour where JobLabourID=@JobLabourID", prmArr)
	End Sub
    ''' <summary>
    ''' Arguments map one-to-one, by position, onto the 20 parameters (indexes 0 to 19) of
    ''' save_JobLabour, so the order here and the parameter names must stay in step with the
    ''' procedure.
    ''' </summary>
    Public Shared Function save(
    ByVal JobLabourID As Long, ByVal JobID As Long, ByVal LabourTypeID As Long, ByVal UserID As Long, ByVal EstimatedDuration As Decimal, ByVal EstimatedRate As Decimal, ByVal EstimatedTotal As Decimal, ByVal ActualDuration As Decimal, ByVal ActualRate As Decimal, ByVal ActualTotal As Decimal, ByVal DateDueStart As Date?, ByVal TimeDueStart As Date?, ByVal DateStarted As Date?, ByVal TimeStarted As Date?, ByVal DateDueFinish As Date?, ByVal TimeDueFinish As Date?, ByVal DateFinished As Date?, ByVal TimeFinished As Date?, ByVal LabourerID As Long, ByVal PO As String) As Long

        Dim prmArr(19) As SqlClient.SqlParameter

        prmArr(0) = New SqlClient.SqlParameter("@JobLabourID", SqlDbType.BigInt)
        prmArr(0).Direction = ParameterDirection.Input
        prmArr(0).Value = JobLabourID
        prmArr(1) = New SqlClient.SqlParameter("@JobID", SqlDbType.BigInt)
        prmArr(1).Direction = ParameterDirection.Input
        prmArr(1).Value = JobID
        prmArr(2) = New SqlClient.SqlParameter("@LabourTypeID", SqlDbType.BigInt)
        prmArr(2).Direction = ParameterDirection.Input
        prmArr(2).Value = LabourTypeID
        prmArr(3) = New SqlClient.SqlParameter("@UserID", SqlDbType.BigInt)
        prmArr(3).Direction = ParameterDirection.Input
        prmArr(3).Value = UserID
        prmArr(4) = New SqlClient.SqlParameter("@EstimatedDuration", SqlDbType.Decimal)
        prmArr(4).Direction = ParameterDirection.Input
        prmArr(4).Value = EstimatedDuration
        prmArr(5) = New SqlClient.SqlParameter("@EstimatedRate", SqlDbType.Decimal)
        prmArr(5).Direction = ParameterDirection.Input
        prmArr(5).Value = EstimatedRate
        prmArr(6) = New SqlClient.SqlParameter("@EstimatedTotal", SqlDbType.Decimal)
        prmArr(6).Direction = ParameterDirection.Input
        prmArr(6).Value = EstimatedTotal
        prmArr(7) = New SqlClient.SqlParameter("@ActualDuration", SqlDbType.Decimal)
        prmArr(7).Direction = ParameterDirection.Input
        prmArr(7).Value = ActualDuration
        prmArr(8) = New SqlClient.SqlParameter("@ActualRate", SqlDbType.Decimal)
        prmArr(8).Direction = ParameterDirection.Input
        prmArr(8).Value = ActualRate
        prmArr(9) = New SqlClient.SqlParameter("@ActualTotal", SqlDbType.Decimal)
        prmArr(9).Direction = ParameterDirection.Input
        prmArr(9).Value = ActualTotal
        prmArr(10) = New SqlClient.SqlParameter("@DateDueStart", SqlDbType.DateTime)
        prmArr(10).Direction = ParameterDirection.Input
        ' Each date counts as present only when its year is after 1900: 1900-01-01 and
        ' Date.MinValue (year 1) both go as NULL, while 1901-01-01 is sent as is. This also keeps
        ' values below SQL DateTime's 1753 lower limit away from the server.
        If DateDueStart.HasValue AndAlso DateDueStart.Value.Year > 1900 Then
            prmArr(10).Value = DateDueStart.Value
        Else
            prmArr(10).Value = DBNull.Value
        End If
        prmArr(11) = New SqlClient.SqlParameter("@TimeDueStart", SqlDbType.DateTime)
        prmArr(11).Direction = ParameterDirection.Input
        If TimeDueStart.HasValue AndAlso TimeDueStart.Value.Year > 1900 Then
            prmArr(11).Value = TimeDueStart.Value
        Else
            prmArr(11).Value = DBNull.Value
        End If
        prmArr(12) = New SqlClient.SqlParameter("@DateStarted", SqlDbType.DateTime)
        prmArr(12).Direction = ParameterDirection.Input
        If DateStarted.HasValue AndAlso DateStarted.Value.Year > 1900 Then
            prmArr(12).Value = DateStarted.Value
        Else
            prmArr(12).Value = DBNull.Value
        End If
        prmArr(13) = New SqlClient.SqlParameter("@TimeStarted", SqlDbType.DateTime)
        prmArr(13).Direction = ParameterDirection.Input
        If TimeStarted.HasValue AndAlso TimeStarted.Value.Year > 1900 Then
            prmArr(13).Value = TimeStarted.Value
        Else
            prmArr(13).Value = DBNull.Value
        End If
        prmArr(14) = New SqlClient.SqlParameter("@DateDueFinish", SqlDbType.DateTime)
        prmArr(14).Direction = ParameterDirection.Input
        If DateDueFinish.HasValue AndAlso DateDueFinish.Value.Year > 1900 Then
            prmArr(14).Value = DateDueFinish.Value
        Else
            prmArr(14).Value = DBNull.Value
        End If
        prmArr(15) = New SqlClient.SqlParameter("@TimeDueFinish", SqlDbType.DateTime)
        prmArr(15).Direction = ParameterDirection.Input
        If TimeDueFinish.HasValue AndAlso TimeDueFinish.Value.Year > 1900 Then
            prmArr(15).Value = TimeDueFinish.Value
        Else
            prmArr(15).Value = DBNull.Value
        End If
        prmArr(16) = New SqlClient.SqlParameter("@DateFinished", SqlDbType.DateTime)
        prmArr(16).Direction = ParameterDirection.Input
        If DateFinished.HasValue AndAlso DateFinished.Value.Year > 1900 Then
            prmArr(16).Value = DateFinished.Value
        Else
            prmArr(16).Value = DBNull.Value
        End If
        prmArr(17) = New SqlClient.SqlParameter("@TimeFinished", SqlDbType.DateTime)
        prmArr(17).Direction = ParameterDirection.Input
        If TimeFinished.HasValue AndAlso TimeFinished.Value.Year > 1900 Then
            prmArr(17).Value = TimeFinished.Value
        Else
            prmArr(17).Value = DBNull.Value
        End If
        ' LabourerID arrives as Long but is sent as a 32-bit Int parameter. Unlike the dates, it
        ' is never mapped to NULL, so 0 is sent as 0.
        prmArr(18) = New SqlClient.SqlParameter("@LabourerID", SqlDbType.Int)
        prmArr(18).Direction = ParameterDirection.Input
        prmArr(18).Value = LabourerID
        prmArr(19) = New SqlClient.SqlParameter("@PO", SqlDbType.VarChar, 50)
        prmArr(19).Direction = ParameterDirection.Input
        ' CObj is needed so both branches of If share the Object type; a Nothing PO becomes NULL
        ' instead of being left out.
        prmArr(19).Value = If(PO Is Nothing, CObj(DBNull.Value), PO)
        Dim DS = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "save_JobLabour", prmArr)
        ' Relies on the procedure returning a result set whose first row has an ID column; an
        ' empty result makes Rows(0) throw.
        Return CLng(DS.Tables(0).Rows(0)("ID"))
    End Function

End Class
