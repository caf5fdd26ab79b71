Option Compare Text

Imports System.Data.SqlClient

Public Class BookingUtils
    ''' <summary>
    ''' Returns an empty string when the config key is blank or loading fails; exceptions are
    ''' traced and not rethrown, so callers cannot tell a failure from having no template.
    ''' </summary>
    Public Shared Function getReminderTemplate(ByVal BookingID As Integer) As String
        Dim html As String = ""
        Try
            ' The configured URL is a format string, and {0} receives the booking ID.
            Dim URL As String = Utils.ReadConfig(Utils.AppName & ".ReminderTemplellURL")
            If (URL <> "") Then
                html = Utils.LoadHTML(String.Format(URL, BookingID))
            End If
        Catch ex As Exception
            System.Diagnostics.Trace.TraceError("getReminderTemplate failed for booking {0}: {1}", BookingID, ex.ToString())
        End Try
        Return html
    End Function

    Public Shared Sub doWaiverSignatureRemove(ByVal BookingID As Integer)
        ' All five waiver columns are cleared together, so no partial waiver state is left on
        ' the booking.
        Dim sql = "update Booking set WaiverSignature = NULL, WaiverCheckValue = NULL, WaiverCheckText = NULL, WaiverTextFull = NULL, WaiverCheckDate = NULL  Where ID = @ID"
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@ID", SqlDbType.Int)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = BookingID
        SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, sql, params)
    End Sub

End Class
