Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Namespace SMSAPI
    ''' <summary>
    ''' OneSignal push notifications, with the app id and REST key of the push account settings
    ''' (Push.getPushBoxAccount). The recipients are the message's addresses as external user ids.
    ''' </summary>
    Public Class OneSignalAPI

        Public Class NotificationResponse
            ''' <summary>
            ''' The notification id, or "ERROR:" and the service's answer when none was created.
            ''' </summary>
            Public Property Id As String
        End Class

        Public Shared Function Send(Message As MyMessage, Subject As String) As NotificationResponse
            Dim appId As String = "", secret As String = ""
            Push.getPushBoxAccount(appId, secret)
            Dim body As String = JsonConvert.SerializeObject(New With {.app_id = appId, .include_external_user_ids = Message.SentToAsList(),
                .headings = New With {.en = Subject}, .contents = New With {.en = Message.Content}})
            Dim answer As String = SMSHttp.Send("POST", Address("OneSignal", "https://onesignal.com/api/v1") & "/notifications", body, "application/json; charset=utf-8",
                                                New Dictionary(Of String, String) From {{"Authorization", "Basic " & secret}})
            Dim id As String = Nothing
            Try
                id = CStr(JObject.Parse(answer)("id"))
            Catch ex As JsonException
            End Try
            Return New NotificationResponse With {.Id = If(String.IsNullOrEmpty(id), "ERROR:" & answer, id)}
        End Function

    End Class
End Namespace
