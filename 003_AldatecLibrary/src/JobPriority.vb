' Lookup data for job priorities. Each instance holds one JobPriority row, filled by the DataRow
' constructor, and the shared methods read the whole table or one row with inline SELECT
' statements.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Public Class JobPriority

    Public Sub New()
    End Sub


    Public Property JobPriorityID As Integer

    Public Property PriorityCode As String

    Public Property PriorityDescription As String

    Public Property PriorityColorCode As Integer


    Public Sub New(row As DataRow)
        Utils.MapRow2Object(Of JobPriority)(Me, row)

    End Sub


    Public Shared Function getAll() As DataTable
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from JobPriority ", Nothing)
        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' Runs the same query as getAll but wraps each row in a JobPriority. An empty table gives an
    ''' empty list, not Nothing.
    ''' </summary>
    Public Shared Function getAllAsObjects() As List(Of JobPriority)
        Dim o As New List(Of JobPriority)
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from JobPriority ", Nothing)
        For Each row As DataRow In ds.Tables(0).Rows
            o.Add(New JobPriority(row))
        Next
        Return o
    End Function

    ''' <summary>
    ''' Returns Nothing when no priority has the given ID; otherwise returns an object built from
    ''' the first matching row.
    ''' </summary>
    Public Shared Function GetObject(ByVal JobPriorityID As Long) As JobPriority
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@JobPriorityID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JobPriorityID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from JobPriority where JobPriorityID=@JobPriorityID ", params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New JobPriority(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function


End Class
