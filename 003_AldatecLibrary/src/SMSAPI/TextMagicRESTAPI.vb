Namespace SMSAPI
    ''' <summary>
    ''' TextMagic's REST interface: the user name and API key go in headers.
    ''' </summary>
    Public Class TextMagicRESTAPI
        Public Shared Function SendSMS(AccountName As String, ApiKey As String, Mobile As String, Msg As String) As String
            Dim headers As New Dictionary(Of String, String) From {{"X-TM-Username", AccountName}, {"X-TM-Key", ApiKey}}
            Return Send("POST", Address("TextMagic", "https://rest.textmagic.com/api/v2") & "/messages",
                        Query("text", Msg, "phones", Mobile.Replace(" ", "").TrimStart("+"c)), headers:=headers)
        End Function
    End Class
End Namespace
