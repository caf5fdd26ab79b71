' Sends SMS messages and reads account balances through whichever provider the SMS class loads
' from SystemSetting, dispatching on its ProviderId text to the matching API class. doSendSMS
' makes one request per recipient, decides success from the responses, and always saves the
' outcome with BookingSMSExtended.saveSentResult as an SMS entry. Each call creates a new SMS
' object, so the settings are read from the database again every time.
Imports System.Data.SqlClient
Imports Aldatec.Library.SMSAPI


Public Class SendSMS

    ''' <summary>
    ''' Returns True only for SMSBROADCAST and CLICKATEL. Other known providers, an empty ProviderId
    ''' and any exception all return False, with balance left at 0.
    ''' </summary>
    Public Shared Function getSMSBalance(ByRef balance As Decimal) As Boolean
        Try
            balance = 0.00D
            Dim _sms = New Aldatec.Library.SMS
            If Not String.IsNullOrEmpty(_sms.ProviderId) Then

                If _sms.ProviderId = enuSMSServices.SMSGLOBAL.ToString Then
                    Return False

                ElseIf _sms.ProviderId = enuSMSServices.SMSBROADCAST.ToString Then
                    Dim Amount As String = SMSBroadCastAPI.GetCredits(_sms.SMSUsername, _sms.SMSPassword)
                    ' A reply such as "OK: 12.5" becomes "12.5", so balance is 12.5. Text that
                    ' still fails to parse leaves balance at 0, yet the method returns True.
                    Amount = Amount.Replace("OK", "").Replace(":", "").Trim
                    Decimal.TryParse(Amount, balance)
                    Return True

                ElseIf _sms.ProviderId = enuSMSServices.SMSGLOBALMXT.ToString Then
                    Return False

                ElseIf _sms.ProviderId = enuSMSServices.TEXTMAGIC.ToString Then
                    Return False

                ElseIf _sms.ProviderId = enuSMSServices.MESSAGEMEDIA.ToString Then
                    Return False

                ElseIf _sms.ProviderId = enuSMSServices.CLICKATEL.ToString Then
                    Dim Amount As String = ClickatelAPI.GetCredits()
                    ' Parsed the same way as above, so "Credit: 40" gives 40.
                    Amount = Amount.Replace("Credit", "").Replace(":", "").Trim
                    Decimal.TryParse(Amount, balance)
                    Return True

                Else
                    Throw New Exception("SMS Provider Not Supported")
                End If

            End If
        Catch ex As Exception
            Errors.LogError.Write("SMS: " & ex.ToString, ex)
        End Try
        Return False
    End Function

    Public Shared Function doSendSMS(ByVal Message As MyMessage, ByVal sentDate As DateTime) As Boolean
        Dim ErrString As String = ""
        Dim issuccessful As Boolean = False
        Try
            ' Empty content throws. The catch turns it into "ERROR:No Message Content", and the
            ' Finally block still saves that text.
            If Message.Content.Trim = "" Then Throw New Exception("No Message Content")

            Dim _sms = New Aldatec.Library.SMS
            If String.IsNullOrEmpty(_sms.ProviderId) Then Throw New Exception("NO SMS Provider")

            ' One request is made per recipient. The first response containing "BAD" is kept;
            ' otherwise the last recipient's response decides success and is saved.
            Dim _failedResponse As String = Nothing
            For Each _mobile In Message.SentToAsList
                If _sms.ProviderId = enuSMSServices.SMSGLOBAL.ToString Then
                    ErrString = SMSGlobalAPI.SendSMS(Message.SentFrom.Address, _sms.SMSUsername, _sms.SMSPassword, _mobile, Message.Content)

                ElseIf _sms.ProviderId = enuSMSServices.SMSBROADCAST.ToString Then
                    ErrString = SMSBroadCastAPI.SendSMS(Message.SentFrom.Address, _sms.SMSUsername, _sms.SMSPassword, _mobile, Message.Content)

                ElseIf _sms.ProviderId = enuSMSServices.SMSGLOBALMXT.ToString Then
                    ErrString = SMSGlobalMXTAPI.SendSMS(Message.SentFrom.Address, _sms.SMSUsername, _sms.SMSPassword, _mobile, Message.Content)

                ElseIf _sms.ProviderId = enuSMSServices.TEXTMAGIC.ToString Then
                    ' TextMagic takes no sender, and Clickatel takes neither a sender nor account
                    ' credentials, so their argument lists differ from the others.
                    ErrString = TextMagicRESTAPI.SendSMS(_sms.SMSUsername, _sms.SMSPassword, _mobile, Message.Content)

                ElseIf _sms.ProviderId = enuSMSServices.MESSAGEMEDIA.ToString Then
                    ErrString = MessageMediaAPI.SendSMS(Message.SentFrom.Address, _sms.SMSUsername, _sms.SMSPassword, _mobile, Message.Content)

                ElseIf _sms.ProviderId = enuSMSServices.CLICKATEL.ToString Then
                    ErrString = ClickatelAPI.SendSMS(Message.SentFrom.Address, _mobile, Message.Content)

                Else
                    ' An unknown provider throws on the first recipient, so nothing is sent and
                    ' the ERROR text is saved.
                    Throw New Exception("SMS Provider Not Supported")
                End If
                If _failedResponse Is Nothing AndAlso ErrString IsNot Nothing AndAlso ErrString.Contains("BAD") Then
                    _failedResponse = ErrString
                End If
            Next
            If _failedResponse IsNot Nothing Then ErrString = _failedResponse

            ' With no recipients the loop never runs and ErrString stays empty, so the send counts
            ' as successful.
            issuccessful = True
            ' Success unless any response contains "BAD". An empty or Nothing response
            ' counts as success.
            If ErrString IsNot Nothing Then
                If ErrString.Contains("BAD") Then
                    issuccessful = False
                End If
            End If

        Catch ex As Exception
            ErrString = "ERROR:" & ex.Message
            Errors.LogError.Write("SMS: " & ex.ToString, ex)
        Finally
            ' Runs after success, failure or exception alike, so each doSendSMS call makes one
            ' saveSentResult call with the final ErrString.
            BookingSMSExtended.saveSentResult(Message, ErrString, SMSUtils.SMSLogMsgType.SMS)
        End Try
        Return issuccessful

    End Function

End Class

''' <summary>
''' Loads the SMS account settings from the first SystemSetting row when constructed. ProviderId
''' holds the SMSAccountID column, and DBNull columns leave their properties Nothing.
''' </summary>
Public Class SMS
    Property SMSPassword As String
    Property ProviderId As String
    Property SMSUsername As String
    Property AppId As String

    Sub New()
        getSettings()
    End Sub

    ''' <summary>
    ''' On failure this logs the error and shows a message box. The constructor ignores the return
    ''' value, so the object is still created with its properties unset.
    ''' </summary>
    Private Function getSettings() As Boolean
        Try
            Dim _sql As String = "select SMSAppID, SMSAccountID, SMSUsername, SMSPassword from SystemSetting"
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, _sql, Nothing)
            If ds.Tables(0).Rows.Count > 0 Then
                Dim dtRow As DataRow = ds.Tables(0).Rows(0)
                If Not System.DBNull.Value.Equals(dtRow("SMSAppID")) Then
                    Me.AppId = dtRow("SMSAppID").ToString
                End If
                If Not System.DBNull.Value.Equals(dtRow("SMSAccountID")) Then
                    Me.ProviderId = dtRow("SMSAccountID").ToString
                End If
                If Not System.DBNull.Value.Equals(dtRow("SMSPassword")) Then
                    Me.SMSPassword = dtRow("SMSPassword").ToString
                End If
                If Not System.DBNull.Value.Equals(dtRow("SMSUsername")) Then
                    Me.SMSUsername = dtRow("SMSUsername").ToString
                End If
            End If
            Return True

        Catch ex As Exception
            Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
            MsgBox("Error loading SMS Account Settings!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Allocate365")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' True only when UserExtended.getPhone returns a non-empty phone number. No provider settings
    ''' are checked.
    ''' </summary>
    Public Shared Function CheckUserSMSCredentials(UserID As Integer) As Boolean
        Dim _phone As String = DAL.UserExtended.getPhone(UserID)
        If _phone Is Nothing OrElse _phone.Length = 0 Then Return False

        Return True
    End Function

End Class
