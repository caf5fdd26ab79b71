' Reads report groups into ReportGroup objects and wraps the ReportGroup_* stored procedures in
' the same style as Report. A DataRow constructor turns result rows into objects, reads return
' Nothing on failure, and writes return 0 or -1. Its UpdateReport, DeleteReport and InsertReport
' act on groups through ReportGroup_Update, ReportGroup_Delete and ReportGroup_Insert. getReports
' is separate: it calls spReport2020 in "reportlist" mode and lets exceptions reach the caller.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL
Public Class ReportGroup
    Dim m_ReportGroupID As Integer = 0
    Public Property ReportGroupID() As Integer
        Get
            Return m_ReportGroupID
        End Get
        Set(value As Integer)
            m_ReportGroupID = value
        End Set
    End Property
    Dim m_ReportGroupName As String = String.Empty
    Public Property ReportGroupName() As String
        Get
            Return m_ReportGroupName
        End Get
        Set(value As String)
            m_ReportGroupName = value
        End Set
    End Property
    Public Sub New()

    End Sub
    Public Sub New(ReportGroupID As Integer, ReportGroupName As String)
        m_ReportGroupID = ReportGroupID
        m_ReportGroupName = ReportGroupName
    End Sub
    ''' <summary>
    ''' ReportGroupID must be present and non-null, since CInt throws on DBNull; a NULL
    ''' ReportGroupName leaves the empty-string default.
    ''' </summary>
    Public Sub New(Data As DataRow)
        m_ReportGroupID = CInt(Data.Item("ReportGroupID"))
        If Not TypeOf Data.Item("ReportGroupName") Is DBNull Then m_ReportGroupName = CStr(Data.Item("ReportGroupName"))
    End Sub
    ''' <summary>
    ''' Returns the raw DataSet from ReportGroup_SelectAll, or Nothing if the call throws.
    ''' </summary>
    Public Shared Function SelectAllReportGroup() As DataSet
        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "ReportGroup_SelectAll")
            Return ds
        Catch
            Return Nothing
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Any failure, including one row that fails conversion, returns Nothing instead of a partial
    ''' list; an empty table gives an empty list.
    ''' </summary>
    Public Shared Function SelectAllAsListReportGroup() As List(Of ReportGroup)
        Dim list As New List(Of ReportGroup)
        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "ReportGroup_SelectAll")

            For Each row As DataRow In ds.Tables(0).Rows
                list.Add(New ReportGroup(row))
            Next

            Return list
        Catch
            Return Nothing
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns Nothing for a missing DataSet, no tables, no rows or any exception; otherwise it
    ''' builds the group from the first row only.
    ''' </summary>
    Public Shared Function SelectReportGroup(ByVal ReportGroupID As Integer) As ReportGroup
        Dim Parameters(0) As SqlParameter
        Parameters(0) = New SqlParameter("@ReportGroupID", SqlDbType.Int, 4)
        Parameters(0).Direction = ParameterDirection.Input
        Parameters(0).Value = ReportGroupID
        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "ReportGroup_Select", Parameters)
            If ds Is Nothing Then
                Return Nothing
            Else
                If ds.Tables.Count < 1 Then
                    Return Nothing
                End If
                If ds.Tables(0).Rows.Count < 1 Then
                    Return Nothing
                Else
                    Return New ReportGroup(ds.Tables(0).Rows(0))
                End If
            End If
        Catch
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Renames a group. It returns 0 when ReportGroup_Update completes and -1 on an exception, and
    ''' it does not check that the ID existed.
    ''' </summary>
    Public Shared Function UpdateReport(ByVal ReportGroupID As Integer, ByVal ReportGroupName As String) As Integer
        Dim Parameters(1) As SqlParameter
        Parameters(0) = New SqlParameter("@ReportGroupID", SqlDbType.Int, 4)
        Parameters(0).Direction = ParameterDirection.Input
        Parameters(0).Value = ReportGroupID
        Parameters(1) = New SqlParameter("@ReportGroupName", SqlDbType.NVarChar, 100)
        Parameters(1).Direction = ParameterDirection.Input
        Parameters(1).Value = ReportGroupName
        Try
            SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "ReportGroup_Update", Parameters)
            Return 0
        Catch
            Return -1
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Uses the same 0 / -1 convention, so any database error, such as a constraint violation,
    ''' shows up only as -1.
    ''' </summary>
    Public Shared Function DeleteReport(ByVal ReportGroupID As Integer) As Integer
        Dim Parameters(0) As SqlParameter
        Parameters(0) = New SqlParameter("@ReportGroupID", SqlDbType.Int, 4)
        Parameters(0).Direction = ParameterDirection.Input
        Parameters(0).Value = ReportGroupID
        Try
            SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "ReportGroup_Delete", Parameters)
            Return 0
        Catch
            Return -1
        Finally

        End Try
    End Function

    ''' <summary>
    ''' The ByRef ReportGroupID is sent in through an InputOutput parameter and overwritten, after
    ''' execution, with the value the procedure sets; for example, a new key of 5 comes back in
    ''' ReportGroupID with a return of 0. On an exception, or a DBNull output that CInt cannot
    ''' convert, it returns -1 and ReportGroupID keeps its old value.
    ''' </summary>
    Public Shared Function InsertReport(ByVal ReportGroupName As String, ByRef ReportGroupID As Integer) As Integer
        Dim Parameters(1) As SqlParameter
        Parameters(0) = New SqlParameter("@ReportGroupName", SqlDbType.NVarChar, 100)
        Parameters(0).Direction = ParameterDirection.Input
        Parameters(0).Value = ReportGroupName
        Parameters(1) = New SqlParameter("@ReportGroupID", SqlDbType.Int, 4)
        Parameters(1).Direction = ParameterDirection.InputOutput
        Parameters(1).Value = ReportGroupID
        Try
            SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "ReportGroup_Insert", Parameters)
            ReportGroupID = CInt(Parameters(1).Value)
            Return 0
        Catch
            Return -1
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Calls spReport2020 in its "reportlist" mode and returns the first table. There is no Try, so
    ''' connection or procedure errors reach the caller, and a call with no result set throws at
    ''' Tables(0).
    ''' </summary>
    Public Shared Function getReports() As DataTable
        Dim parameters(0) As SqlParameter
        parameters(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        parameters(0).Direction = ParameterDirection.Input
        parameters(0).Value = "reportlist"

        Dim ds As DataSet
        ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spReport2020", parameters)


        Return ds.Tables(0)

    End Function


End Class
End Namespace
