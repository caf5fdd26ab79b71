Namespace SMSAPI
    ''' <summary>
    ''' Clickatell's HTTP interface. The account (SMSAppID as api_id, user name, password) comes
    ''' from the SMS settings. Answers are "ID: ..." or "ERR: ..."; the balance is "Credit: &lt;n&gt;".
    ''' </summary>
    Public Class ClickatelAPI
        Private Shared Function Account() As String()
            Dim sms As New SMS
            Return {"api_id", sms.AppId, "user", sms.SMSUsername, "password", sms.SMSPassword}
        End Function

        Public Shared Function SendSMS(FromMobile As String, Mobile As String, Msg As String) As String
            Dim args As New List(Of String)(Account())
            args.AddRange({"to", Mobile.Replace(" ", "").TrimStart("+"c), "text", Msg, "from", FromMobile.Replace(" ", "")})
            Return Send("POST", Address("Clickatel", "https://api.clickatell.com/http") & "/sendmsg", Query(args.ToArray()))
        End Function

        Public Shared Function GetCredits() As String
            Return Send("POST", Address("Clickatel", "https://api.clickatell.com/http") & "/getbalance", Query(Account()))
        End Function
    End Class
End Namespace
