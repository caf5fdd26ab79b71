' A data object for a note attached to a job, plus shared methods that load, list, delete and save
' notes through SqlHelper. A single note is read with an inline SELECT and turned into an object
' by the DataRow constructor. Listing and saving go through stored procedures. save returns the
' key the procedure reports, so a caller can reload the note with GetObject.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Public Class JobNote

    Public Property JobNoteID As Long

    Public Property JobID As Long

    Public Property Subject As String

    Public Property Description As String

    Public Sub New()
    End Sub

    Public Sub New(row As DataRow)
        ' A Nothing row leaves every property at its default, giving an empty note instead of an
        ' exception.
        If row Is Nothing Then Exit Sub
        Utils.MapRow2Object(Of JobNote)(Me, row)
    End Sub

    ''' <summary>
    ''' Returns Nothing when no note has the given ID; otherwise returns a JobNote built from the
    ''' first matching row.
    ''' </summary>
    Public Shared Function GetObject(ByVal JobNoteID As Long) As JobNote
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@JobNoteID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JobNoteID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from JobNote where JobNoteID=@JobNoteID", params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New JobNote(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function

    Public Shared Function SelectAll_ByJobID(ByVal JobID As Long) As DataTable
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@JobID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JobID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__JobNote_SelectAll_ByJobID", params)
        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' Deleting an ID that does not exist affects no rows and raises no error from this method.
    ''' </summary>
    Public Shared Sub delete(JobNoteID As Long)
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@JobNoteID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JobNoteID
        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "delete from JobNote where JobNoteID=@JobNoteID", params)
    End Sub

    ''' <summary>
    ''' All note fields plus the acting user go to save_JobNote. userId is sent as Int while the IDs
    ''' are BigInt, and whether the call inserts or updates is decided by the procedure.
    ''' </summary>
    Public Shared Function save(obj As JobNote, userId As Long) As Long
        Dim params(4) As SqlParameter
        params(0) = New SqlParameter("@JobNoteID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = obj.JobNoteID

        params(1) = New SqlParameter("@JobID", SqlDbType.BigInt)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = obj.JobID

        params(2) = New SqlParameter("@Subject", SqlDbType.NVarChar)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = obj.Subject

        params(3) = New SqlParameter("@Description", SqlDbType.NVarChar)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = obj.Description

        params(4) = New SqlParameter("@userId", SqlDbType.Int)
        params(4).Direction = ParameterDirection.Input
        params(4).Value = userId

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_JobNote", params)
        ' The procedure must return a result set whose first row holds an id column. That value is
        ' converted to Long and returned, and an empty result makes Rows(0) throw.
        Return ds.Tables(0).Rows(0)("id")
    End Function

End Class
