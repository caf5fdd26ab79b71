' Sends one SMS through whichever provider the stored account settings name, then records the
' outcome. doSendSMS loads settings through SMS.GetSMSAccountSettings, matches m_AccountID against
' enuSMSServices names to pick a provider API, and judges success by markers in the reply text. On
' success it logs and creates booking SMS records for BookingID and for each entry of BookingIDs;
' on failure it logs once with status 0. Any exception is written through LogError and reported as
' False.
Imports System
Imports System.Text
Imports Aldatec.Library.SMSAPI
Imports Aldatec.Library.Errors
Imports Aldatec.Library.Controllers
Imports Aldatec.Library.Models

Namespace SMSUtils
  Public Class SendSMS

#Region "Constructors"
    Public Sub New()
    End Sub
#End Region

    ''' <summary>
    ''' The ASCII encoding replaces each character outside the 7-bit range with a question mark, so
    ''' "café" becomes "caf?"; an empty input gives an empty string.
    ''' </summary>
    Public Shared Function UnicodeToAscii(ByVal unicodeString As String) As String

      Dim asciiEncoding As Encoding = System.Text.Encoding.ASCII
      Dim unicodeEncoding As Encoding = System.Text.Encoding.Unicode

      ' Convert the string into a byte array.
      Dim unicodeBytes As Byte() = unicodeEncoding.GetBytes(unicodeString)

      ' Perform the conversion from one encoding to the other.
      Dim asciiBytes As Byte() = Encoding.Convert(unicodeEncoding, asciiEncoding, unicodeBytes)

      ' Convert the new byte[] into a char[] and then into a string.
      Dim asciiChars(asciiEncoding.GetCharCount(asciiBytes, 0, asciiBytes.Length) - 1) As Char
      asciiEncoding.GetChars(asciiBytes, 0, asciiBytes.Length, asciiChars, 0)
      Dim asciiString As New String(asciiChars)

      Return asciiString

    End Function

    Public Shared Function doSendSMS(Message As Aldatec.Library.SMSUtils.MyMessage, sentDate As Date) As Boolean

      Try

        ' Blank or whitespace content returns True without contacting any provider, so callers
        ' count it as sent.
        If Message.Content.Trim = "" Then
          Return True
        End If

        Dim IsResponseAGoodMatch As Boolean = False
        Dim ResponceMessage As String = ""
        Dim SMS As SMS = New SMS()

        ' Failed settings load or an empty account ID returns False before any send or log.
        If (SMS.GetSMSAccountSettings()) Then
          If Not (String.IsNullOrEmpty(SMS.m_AccountID)) Then
            ' Only SMSGLOBAL and SMSBROADCAST receive content passed through UnicodeToAscii; the
            ' other providers get it unchanged.
            If (SMS.m_AccountID = Aldatec.Library.SMSAPI.enuSMSServices.SMSGLOBAL.ToString()) Then
              ResponceMessage = SMSGlobalAPI.SendSMS(Message.SentFrom, SMS.m_SMSUsername, SMS.m_SMSPassword, Message.SentTo, UnicodeToAscii(Message.Content))

            ElseIf (SMS.m_AccountID = Aldatec.Library.SMSAPI.enuSMSServices.SMSBROADCAST.ToString()) Then
              ResponceMessage = SMSBroadCastAPI.SendSMS(Message.SentFrom, SMS.m_SMSUsername, SMS.m_SMSPassword, Message.SentTo, UnicodeToAscii(Message.Content))

            ElseIf (SMS.m_AccountID = Aldatec.Library.SMSAPI.enuSMSServices.SMSGLOBALMXT.ToString()) Then
              ResponceMessage = SMSGlobalMXTAPI.SendSMS(Message.SentFrom, SMS.m_SMSUsername, SMS.m_SMSPassword, Message.SentTo, Message.Content)

            ElseIf (SMS.m_AccountID = Aldatec.Library.SMSAPI.enuSMSServices.MESSAGEMEDIA.ToString()) Then
              ResponceMessage = MessageMediaAPI.SendSMS(Message.SentFrom, SMS.m_SMSUsername, SMS.m_SMSPassword, Message.SentTo, Message.Content)

            ElseIf (SMS.m_AccountID = Aldatec.Library.SMSAPI.enuSMSServices.CLICKATEL.ToString()) Then
              ResponceMessage = Aldatec.Library.SMSAPI.ClickatelAPI.SendSMS(Message.SentFrom, Message.SentTo, Message.Content)

            Else
              ' The Catch below turns this into a logged error and a False result.
              Throw New Exception("SMS Provider Not Supported")

            End If
          Else
            Return False
          End If
        Else
          Return False
        End If
        Console.WriteLine("            -->" + ResponceMessage)

        ' Success means the reply contains "ID:", "OK:" or "message_id", or equals "true" ignoring
        ' case; "OK: 123" passes, "ERROR" does not.
        If (ResponceMessage.Contains("ID:") OrElse ResponceMessage.Contains("OK:") OrElse ResponceMessage.Contains("message_id") OrElse ResponceMessage.ToLower() = "true") Then
          ' Status 1 marks success and 0 failure; the logged originator is
          ' GlobalApp.UsSMSMobileNumber, not Message.SentFrom.
          LogSMS(Message.BookingID, GlobalApp.UsSMSMobileNumber, Message.SentTo, Message.Content, 1, ResponceMessage, Message.SupplierContactID, sentDate)
          If Message.BookingID > 0 Then
            CreateBookingSMS(Message.BookingID, Message.SentTo, Message.Content, ResponceMessage, Message.SupplierContactID, Message.MsgTypeExt)
          End If
          If (Message.BookingIDs.Length > 0) Then
            ' Splitting "7,,9," gives "7", "", "9", ""; the empty entries are skipped, so only 7
            ' and 9 get records.
            Dim bookings As String() = Message.BookingIDs.Split(",")
            For Each BookingID As String In bookings
              If (BookingID.Length = 0) Then
                Continue For
              End If
              'Create SMS messages for All BookingIDs
              LogSMS(BookingID, GlobalApp.UsSMSMobileNumber, Message.SentTo, Message.Content, 1, ResponceMessage, Message.SupplierContactID, sentDate)
              CreateBookingSMS(BookingID, Message.SentTo, Message.Content, ResponceMessage, Message.SupplierContactID, Message.MsgTypeExt)
              Continue For
            Next
          End If

          IsResponseAGoodMatch = True
        Else
          ' Failure is logged against BookingID only; entries in BookingIDs get no failure record.
          LogSMS(Message.BookingID, GlobalApp.UsSMSMobileNumber, Message.SentTo, Message.Content, 0, ResponceMessage, Message.SupplierContactID, sentDate)
          IsResponseAGoodMatch = False
        End If

        Return IsResponseAGoodMatch

      Catch ex As Exception
        LogError.Write("SMS: " + ex.ToString, ex)
        Return False
      End Try

    End Function
    Private Shared Sub LogSMS(BookingID As Integer, Originator As String, Recipient As String, Message As String, EMSStatusID As Integer, APIReturnID As String, SupplierContactId As Integer, SentDate As Date)
    End Sub

    Public Shared Function CreateBookingSMS(type As SMSLogMsgType, bookingID As Integer, recipient As String, message As String, ReturnVal As String, SupplierContactID As Integer, typeExt As MessageTypeExt)
      Dim oJob As Job = Job.GetObject(bookingID)
      If (Not oJob Is Nothing) Then
        Dim statusID As Integer = 0
        Dim emptyArr() As Byte = {}
        Dim errorDate As Object

        ' Trims and removes every space, so " 12 34 5 " becomes "12345"; an empty result returns
        ' False, and anything over 20 characters is cut to 20.
        recipient = Replace(LTrim(RTrim(recipient)), " ", "")
        If String.IsNullOrEmpty(recipient) Then
          Return False
        End If
        errorDate = recipient
        If recipient.Length > 20 Then recipient = recipient.Substring(0, 20)

      End If
      Return False
    End Function

    ''' <summary>
    ''' Overload called by doSendSMS; it applies the same trimming and space removal but no
    ''' 20-character cut.
    ''' </summary>
    Public Shared Function CreateBookingSMS(bookingID As Integer, recipient As String, message As String, ReturnVal As String, SupplierContactID As Integer, MsgTypeExt As MessageTypeExt)
      Dim oJob As Job = Job.GetObject(bookingID)
      If (Not oJob Is Nothing) Then
        Dim statusID As Integer = 0
        Dim emptyArr() As Byte = {}

        recipient = Replace(LTrim(RTrim(recipient)), " ", "")
        If recipient = "" Then Return False

      End If

      Return False

    End Function

    Public Shared Function doSendPUSH(Message As Aldatec.Library.SMSUtils.MyMessage, sendDate As DateTime) As Boolean
      Return False
    End Function

    Public Shared Function PushAMessage_OneSignal(Message As Aldatec.Library.SMSUtils.MyMessage, Optional ByVal Subject As String = "Operator365 Job Alert") As Boolean
      Return False
    End Function

  End Class
End Namespace
