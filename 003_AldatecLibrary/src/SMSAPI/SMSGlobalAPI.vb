Namespace SMSAPI
    ''' <summary>
    ''' SMSGlobal's plain HTTP interface. The answer starts with "OK:" or "ERROR:".
    ''' </summary>
    Public Class SMSGlobalAPI
        Public Shared Function SendSMS(FromMobile As String, AccountName As String, AccountPassword As String, Mobile As String, Msg As String) As String
            Dim url As String = Address("SMSGlobal", "https://api.smsglobal.com/http-api.php")
            Return Send("POST", url, Query("action", "sendsms", "user", AccountName, "password", AccountPassword,
                                           "from", FromMobile.Replace(" ", ""), "to", Mobile.Replace(" ", ""), "text", Msg))
        End Function
    End Class
End Namespace
