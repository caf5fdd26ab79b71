' Reads the JobStatus table through SqlHelper and returns it as a raw DataTable, as a list of
' JobStatus objects, or as one object looked up by its ID. The list and single-ID queries both
' build each object through the DataRow constructor.
Imports Microsoft.ApplicationBlocks.Data

Public Class JobStatus

    Public Property JobStatusID As Integer
    Public Property StatusCode As String
    Public Property StatusDescription As String
    Public Property IsSystem As Boolean

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Hands this instance and the row to Utils.MapRow2Object.
    ''' </summary>
    Sub New(row As DataRow)
        Utils.MapRow2Object(Of JobStatus)(Me, row)
    End Sub

    Public Shared Function getAll() As DataTable
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from JobStatus ")
        Return ds.Tables(0)
    End Function

    Public Shared Function getAllAsObjects() As List(Of JobStatus)
        Dim objects As New List(Of JobStatus)
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from JobStatus ")
        ' Adds one object per returned row, in query order; an empty table gives an empty list,
        ' not Nothing.
        For Each dr As DataRow In ds.Tables(0).Rows
            objects.Add(New JobStatus(dr))
        Next
        Return objects
    End Function

    Public Shared Function GetObject(JobStatusID As Long) As JobStatus

        Dim params(1) As SqlClient.SqlParameter
        ' The ID is sent as a BigInt parameter rather than concatenated into the SQL text.
        params(0) = New SqlClient.SqlParameter("@JobStatusID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JobStatusID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from JobStatus where JobStatusID=@JobStatusID ", params)
        ' Only the first row is used; when no status has this ID the caller gets Nothing and must
        ' check for it.
        If ds.Tables(0).Rows.Count > 0 Then
            Return New JobStatus(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If

    End Function

End Class
