' Sends push notifications through OneSignalAPI and logs each attempt with
' BookingSMSExtended.saveSentResult as a Push entry. getPushBoxAccount separately reads app
' credentials from the first SystemSetting row.
Imports System.Data.SqlClient
Imports Aldatec.Library.SMSAPI

Public Class Push

    ''' <summary>
    ''' Both outputs are cleared first, so a missing row or a NULL column leaves them as empty
    ''' strings, and only the first row is read.
    ''' </summary>
    Public Shared Sub getPushBoxAccount(ByRef AppID As String, ByRef Secret As String)
        AppID = ""
        Secret = ""
        Dim SQL As String = "select PushBox_APPID, PushBox_Secret from SystemSetting"
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, SQL, Nothing)
        For Each dtRow As DataRow In ds.Tables(0).Rows
            If Not System.DBNull.Value.Equals(dtRow("PushBox_APPID")) Then
                AppID = dtRow("PushBox_APPID").ToString()
            End If

            If Not System.DBNull.Value.Equals(dtRow("PushBox_Secret")) Then
                Secret = dtRow("PushBox_Secret").ToString()
            End If
            Exit For
        Next
    End Sub

    Public Shared Function doSendPUSH(ByVal Message As MyMessage, Optional ByVal Subject As String = "Operator365 Job Alert") As Boolean
        Return OneSignal(Message, Subject)
    End Function

    Private Shared Function OneSignal(ByVal Message As MyMessage, ByVal Subject As String) As Boolean
        Dim ErrString As String = ""
        Dim issuccessful As Boolean = False
        Try
            Dim notificationResponse = OneSignalAPI.Send(Message, Subject)
            If notificationResponse Is Nothing Then
                ErrString = "ERROR: please retry"
                ' Exit Function still runs the Finally block, so this retry text is saved and
                ' False is returned.
                Exit Function
            End If
            ' An Id that starts with "ERROR:" becomes the saved result. Exit Try skips marking
            ' success, but the Finally block still logs it.
            If notificationResponse.Id.StartsWith("ERROR:") Then
                ErrString = notificationResponse.Id
                Exit Try
            End If
            issuccessful = True
            ErrString = "OK:" & notificationResponse.Id

        Catch ex As Exception
            Errors.LogError.Write(ex)
            ErrString = ex.Message
        Finally
            BookingSMSExtended.saveSentResult(Message, ErrString, SMSUtils.SMSLogMsgType.Push)
        End Try
        Return issuccessful
    End Function

End Class
