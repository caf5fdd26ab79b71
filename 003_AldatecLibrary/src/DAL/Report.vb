' Reads report records into Report objects and wraps the Report_* stored procedures for listing,
' single lookup, insert, update and delete, all through SqlHelper with Utils.ConnectionString.
' Reads fetch a DataSet and, where objects are wanted, pass each row to the DataRow constructor,
' so the column names used there must match what Report_SelectAll and Report_Select return. Writes
' send typed parameters and report the outcome as 0 on success or -1 on any exception, while reads
' return Nothing on failure, so callers check return values instead of catching. InsertReport
' returns the new key through its ByRef argument.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL

''' <summary>
''' Holds one report record; each field starts at 0 or String.Empty, so text read from a row with
''' NULL columns comes back as an empty string rather than Nothing.
''' </summary>
Public Class Report

    Dim m_ReportID As Integer = 0
    Public Property ReportID() As Integer
        Get
            Return m_ReportID
        End Get
        Set(value As Integer)
            m_ReportID = value
        End Set
    End Property

    Dim m_ReportGroupID As Integer = 0
    Public Property ReportGroupID() As Integer
        Get
            Return m_ReportGroupID
        End Get
        Set(value As Integer)
            m_ReportGroupID = value
        End Set
    End Property

    Dim m_ReportName As String = String.Empty
    Public Property ReportName() As String
        Get
            Return m_ReportName
        End Get
        Set(value As String)
            m_ReportName = value
        End Set
    End Property
    Dim m_ReportVisualName As String = String.Empty
    Public Property ReportVisualName() As String
        Get
            Return m_ReportVisualName
        End Get
        Set(value As String)
            m_ReportVisualName = value
        End Set
    End Property
    Dim m_Description As String = String.Empty
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(value As String)
            m_Description = value
        End Set
    End Property

    Public Sub New()

    End Sub
    Public Sub New(ReportID As Integer, ReportGroupID As Integer, ReportName As String, ReportVisualName As String, Description As String)
        m_ReportID = ReportID
        m_ReportGroupID = ReportGroupID
        m_ReportName = ReportName
        m_ReportVisualName = ReportVisualName
        m_Description = Description
    End Sub
    ''' <summary>
    ''' Both ID columns go through CInt with no null check, so a NULL ReportID or ReportGroupID
    ''' throws here, and a missing column throws from DataRow.Item; a DBNull text column keeps its
    ''' String.Empty default.
    ''' </summary>
    Public Sub New(Data As DataRow)
        m_ReportID = CInt(Data.Item("ReportID"))
        m_ReportGroupID = CInt(Data.Item("ReportGroupID"))
        If Not TypeOf Data.Item("ReportName") Is DBNull Then m_ReportName = CStr(Data.Item("ReportName"))
        If Not TypeOf Data.Item("ReportVisualName") Is DBNull Then m_ReportVisualName = CStr(Data.Item("ReportVisualName"))
        If Not TypeOf Data.Item("Description") Is DBNull Then m_Description = CStr(Data.Item("Description"))
    End Sub

    ''' <summary>
    ''' Returns the raw DataSet from Report_SelectAll, or Nothing if the call throws; the exception
    ''' itself is discarded.
    ''' </summary>
    Public Shared Function SelectAllReport() As DataSet
        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "Report_SelectAll")
            Return ds
        Catch
            Return Nothing
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Runs the same query as SelectAllReport and converts it row by row. Any failure, including a
    ''' single row that fails conversion part-way, yields Nothing rather than a partial list, and an
    ''' empty first table yields an empty list.
    ''' </summary>
    Public Shared Function SelectAllAsListReport() As List(Of Report)
        Dim list As New List(Of Report)
        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "Report_SelectAll")

            For Each row As DataRow In ds.Tables(0).Rows
                list.Add(New Report(row))
            Next

            Return list
        Catch
            Return Nothing
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns Nothing when the DataSet is missing, has no tables, or has no rows in its first
    ''' table, and also on any exception; otherwise only the first row is used and any later rows
    ''' are ignored.
    ''' </summary>
    Public Shared Function SelectReport(ByVal ReportID As Integer) As Report
        Dim Parameters(0) As SqlParameter
        ' A size of 4 is the byte width of a SQL int.
        Parameters(0) = New SqlParameter("@ReportID", SqlDbType.Int, 4)
        Parameters(0).Direction = ParameterDirection.Input
        Parameters(0).Value = ReportID
        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "Report_Select", Parameters)
            If ds Is Nothing Then
                Return Nothing
            Else
                If ds.Tables.Count < 1 Then
                    Return Nothing
                End If
                If ds.Tables(0).Rows.Count < 1 Then
                    Return Nothing
                Else
                    Return New Report(ds.Tables(0).Rows(0))
                End If
            End If
        Catch
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Sends all five fields to Report_Update and ignores any scalar the procedure returns. The
    ''' result is 0 when the call completes and -1 on any exception, so 0 does not show that a row
    ''' with this ReportID existed.
    ''' </summary>
    Public Shared Function UpdateReport(ByVal ReportID As Integer, ByVal ReportGroupID As Integer, ByVal ReportName As String, ByVal ReportVisualName As String, ByVal Description As String) As Integer
        Dim Parameters(4) As SqlParameter
        Parameters(0) = New SqlParameter("@ReportID", SqlDbType.Int, 4)
        Parameters(0).Direction = ParameterDirection.Input
        Parameters(0).Value = ReportID
        Parameters(1) = New SqlParameter("@ReportGroupID", SqlDbType.Int, 4)
        Parameters(1).Direction = ParameterDirection.Input
        Parameters(1).Value = ReportGroupID
        ' The sizes 100, 100 and 1000 set the maximum length sent for the name, the visual name
        ' and the description.
        Parameters(2) = New SqlParameter("@ReportName", SqlDbType.NVarChar, 100)
        Parameters(2).Direction = ParameterDirection.Input
        Parameters(2).Value = ReportName
        Parameters(3) = New SqlParameter("@ReportVisualName", SqlDbType.NVarChar, 100)
        Parameters(3).Direction = ParameterDirection.Input
        Parameters(3).Value = ReportVisualName
        Parameters(4) = New SqlParameter("@Description", SqlDbType.NVarChar, 1000)
        Parameters(4).Direction = ParameterDirection.Input
        Parameters(4).Value = Description
        Try
            SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "Report_Update", Parameters)
            Return 0
        Catch
            Return -1
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Deletes by key through Report_Delete with the same 0 / -1 convention; 0 comes back even if
    ''' no row had that key.
    ''' </summary>
    Public Shared Function DeleteReport(ByVal ReportID As Integer) As Integer
        Dim Parameters(0) As SqlParameter
        Parameters(0) = New SqlParameter("@ReportID", SqlDbType.Int, 4)
        Parameters(0).Direction = ParameterDirection.Input
        Parameters(0).Value = ReportID
        Try
            SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "Report_Delete", Parameters)
            Return 0
        Catch
            Return -1
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Inserts a report and writes the new key into ReportID. For example, calling with ReportID =
    ''' 0 sends 0 in; if Report_Insert sets the parameter to 17, ReportID becomes 17 and the
    ''' function returns 0. On an exception ReportID keeps its old value and -1 is returned.
    ''' </summary>
    Public Shared Function InsertReport(ByVal ReportGroupID As Integer, ByVal ReportName As String, ByVal ReportVisualName As String, ByVal Description As String, ByRef ReportID As Integer) As Integer
        Dim Parameters(4) As SqlParameter
        Parameters(0) = New SqlParameter("@ReportGroupID", SqlDbType.Int, 4)
        Parameters(0).Direction = ParameterDirection.Input
        Parameters(0).Value = ReportGroupID
        Parameters(1) = New SqlParameter("@ReportName", SqlDbType.NVarChar, 100)
        Parameters(1).Direction = ParameterDirection.Input
        Parameters(1).Value = ReportName
        Parameters(2) = New SqlParameter("@ReportVisualName", SqlDbType.NVarChar, 100)
        Parameters(2).Direction = ParameterDirection.Input
        Parameters(2).Value = ReportVisualName
        Parameters(3) = New SqlParameter("@Description", SqlDbType.NVarChar, 1000)
        Parameters(3).Direction = ParameterDirection.Input
        Parameters(3).Value = Description
        ' InputOutput sends the caller's current ReportID in as well, and the value the procedure
        ' assigns replaces it after execution.
        Parameters(4) = New SqlParameter("@ReportID", SqlDbType.Int, 4)
        Parameters(4).Direction = ParameterDirection.InputOutput
        Parameters(4).Value = ReportID
        Try
            SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "Report_Insert", Parameters)
            ' The output value exists only after the command has run, so this read must follow
            ' ExecuteScalar; CInt throws on DBNull, and the Catch turns that into -1.
            ReportID = CInt(Parameters(4).Value)
            Return 0
        Catch
            Return -1
        Finally

        End Try
    End Function

End Class

End Namespace
