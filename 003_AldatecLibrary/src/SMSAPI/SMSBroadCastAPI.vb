Namespace SMSAPI
    ''' <summary>
    ''' SMS Broadcast's HTTP interface. Answers are "OK: ..." or "BAD: ..." lines; the balance
    ''' answer is "OK: &lt;credits&gt;".
    ''' </summary>
    Public Class SMSBroadCastAPI
        ''' <summary>
        ''' Evaluated on every call: the SMSAPI.SMSBroadcast appSettings value with trailing slashes
        ''' removed, or the public endpoint when that key is missing or empty.
        ''' </summary>
        Private Shared ReadOnly Property Url As String
            Get
                Return Address("SMSBroadcast", "https://api.smsbroadcast.com.au/api-adv.php")
            End Get
        End Property

        ''' <summary>
        ''' Spaces are removed from both numbers, a leading + stays, and the answer line comes back
        ''' unparsed for the caller to check.
        ''' </summary>
        Public Shared Function SendSMS(FromMobile As String, AccountName As String, AccountPassword As String, Mobile As String, Msg As String) As String
            Return Send("POST", Url, Query("username", AccountName, "password", AccountPassword, "from", FromMobile.Replace(" ", ""),
                                           "to", Mobile.Replace(" ", ""), "message", Msg))
        End Function

        ''' <summary>
        ''' Uses the same endpoint as sending; action=balance asks for the credit count instead of
        ''' sending a message.
        ''' </summary>
        Public Shared Function GetCredits(AccountName As String, AccountPassword As String) As String
            Return Send("POST", Url, Query("username", AccountName, "password", AccountPassword, "action", "balance"))
        End Function
    End Class
End Namespace
