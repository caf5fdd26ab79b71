' Reads and deletes the checklist responses for one booking through two stored procedures, with
' the booking ID as the only parameter. Neither method throws: each logs the exception and signals
' failure through its return value, False from the delete and Nothing from the select.
Imports System.Data.SqlClient
Imports Aldatec.Library.DAL

Public Class ChecklistResponseExtended
    Public Shared Function DeleteChecklistResponseByBookingID(BookingID As Integer) As Boolean
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@BookingID", SqlDbType.Int, 0)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = BookingID
        Try
            ' The scalar result is discarded, so True only means the procedure ran without an
            ' exception, not that any rows were removed.
            SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "ChecklistResponse_Delete_ByBookingID", params)
            Return True
        Catch ex As Exception
            Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
        End Try
        Return False
    End Function

    Public Shared Function SelectAllAsListChecklistResponseByBookingID(BookingID As Integer) As List(Of ChecklistResponse)
        Dim rtnList As New List(Of ChecklistResponse)
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@BookingID", SqlDbType.Int, 0)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = BookingID
        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "ChecklistResponse_Select_ByBookingID", params)
            ' Each row of the first result table becomes one ChecklistResponse, so a booking with
            ' no rows yields an empty list, which is different from the Nothing returned on error.
            For Each dtRow As DataRow In ds.Tables(0).Rows
                rtnList.Add(New ChecklistResponse(dtRow))
            Next
            Return rtnList
        Catch ex As Exception
            Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
        End Try
        Return Nothing
    End Function
End Class
