Imports Newtonsoft.Json

Namespace SMSAPI
    ''' <summary>
    ''' MessageMedia's REST interface: JSON message list, basic authentication with the API key
    ''' and secret.
    ''' </summary>
    Public Class MessageMediaAPI
        ''' <summary>
        ''' Posts one JSON message and returns the service's answer text unparsed, also for an HTTP
        ''' error status; a failure with no response at all throws from Send.
        ''' </summary>
        Public Shared Function SendSMS(FromMobile As String, ApiKey As String, ApiSecret As String, Mobile As String, Msg As String) As String
            ' Spaces are stripped from both numbers but a leading + is kept, unlike the Clickatell
            ' and TextMagic calls.
            Dim body As String = JsonConvert.SerializeObject(New With {.messages = {New With {
                .content = Msg, .destination_number = Mobile.Replace(" ", ""), .source_number = FromMobile.Replace(" ", "")}}})
            ' Basic authentication value: Base64 of the UTF-8 "key:secret" pair.
            Dim auth As String = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(ApiKey & ":" & ApiSecret))
            Return Send("POST", Address("MessageMedia", "https://api.messagemedia.com/v1") & "/messages", body, "application/json",
                        New Dictionary(Of String, String) From {{"Authorization", "Basic " & auth}})
        End Function
    End Class
End Namespace
