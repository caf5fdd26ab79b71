' Builds SMTP clients from the shared SMTPSetting, optionally signing in with a per-user account
' read through UserSettingExtended, and sends HTML mail through them. isSTMPReady checks the
' conditions that sending needs without building a client. SMTPClient configures the server, port,
' SSL and credentials. The Boolean SendEmail assembles and sends one MailMessage through a client
' it is given. The instance method and the async shared overload run that send on a worker through
' Task.Run and log every attempt with BookingSMSExtended.saveSentResult; an instance carries only
' the user id whose account is used.
Imports System.Collections.Generic
Imports System.IO
Imports System.Net.Mail
Imports System.Text
Imports System.Threading
Imports System.Net

Namespace DAL
Public Class EmailUtils


    ''' <summary>
    ''' Returns False when the shared setting is missing, has no server name or has a port of zero
    ''' or less; this is stricter than SMTPClient, which falls back to the default port. For an
    ''' authenticated server, a positive user id needs that user's SmtpUsername and SmtpPassword to
    ''' be non-null and non-empty, while 0 or less needs the shared username and password. An
    ''' unauthenticated server with a host and port counts as ready.
    ''' </summary>
    Public Shared Function isSTMPReady(Optional ByVal useEmailFromThisUser As Integer = 0) As Boolean
        Dim setting As SMTPSetting = SMTPSetting.getSMTPSetting()
        If setting Is Nothing Then Return False
        If String.IsNullOrEmpty(setting.ServerName) Then
            setting = Nothing
            Return False
        End If
        If setting.Port <= 0 Then
            setting = Nothing
            Return False
        End If

        If setting.isAuthenticated Then
            If useEmailFromThisUser > 0 Then
                Dim info As Data.DataRow = UserSettingExtended.getSMTPSetting(useEmailFromThisUser)
                If info Is Nothing Then Return False
                If System.DBNull.Value.Equals(info("SmtpUsername")) OrElse String.IsNullOrEmpty(info("SmtpUsername").ToString) Then
                    info = Nothing
                    Return False
                End If
                If System.DBNull.Value.Equals(info("SmtpPassword")) OrElse String.IsNullOrEmpty(info("SmtpPassword").ToString) Then
                    info = Nothing
                    Return False
                End If
                info = Nothing
            Else

                If String.IsNullOrEmpty(setting.UserName) Then Return False
                If String.IsNullOrEmpty(setting.Password) Then Return False
            End If
        End If


        setting = Nothing
        Return True
    End Function

    ''' <summary>
    ''' A setting passed in is used as given; otherwise the shared one is loaded. When the server
    ''' needs authentication, a positive user id takes credentials from that user's row and throws
    ''' with a message naming the missing part, else the shared username and password are used. Any
    ''' exception is passed on to the caller.
    ''' </summary>
    Public Shared Function SMTPClient(Optional ByVal useEmailFromThisUser As Integer = 0, Optional ByVal setting As SMTPSetting = Nothing) As SmtpClient
        Try
            If setting Is Nothing Then setting = SMTPSetting.getSMTPSetting()
            Dim client As SmtpClient
            ' A port of zero or less keeps the SmtpClient default port.
            If setting.Port > 0 Then
                client = New SmtpClient(setting.ServerName, setting.Port)
            Else
                client = New SmtpClient(setting.ServerName)
            End If
            client.EnableSsl = setting.SSL
            If setting.isAuthenticated Then
                ' Set before Credentials, because assigning UseDefaultCredentials also replaces
                ' the Credentials property and would discard the account set below.
                client.UseDefaultCredentials = False
                If useEmailFromThisUser > 0 Then
                    Dim info As Data.DataRow = UserSettingExtended.getSMTPSetting(useEmailFromThisUser)
                    If info Is Nothing Then
                        Throw New Exception("SMTP Account for this user is missing")
                    End If
                    If System.DBNull.Value.Equals(info("SmtpUsername")) OrElse String.IsNullOrEmpty(info("SmtpUsername").ToString) Then
                        info = Nothing
                        Throw New Exception("SMTP Account for this user is missing")
                    End If
                    If System.DBNull.Value.Equals(info("SmtpPassword")) OrElse String.IsNullOrEmpty(info("SmtpPassword").ToString) Then
                        info = Nothing
                        Throw New Exception("SMTP Password for this user is missing")
                    End If
                    client.Credentials = New System.Net.NetworkCredential(info("SmtpUsername").ToString, info("SmtpPassword").ToString)

                    info = Nothing
                Else
                    client.Credentials = New System.Net.NetworkCredential(setting.UserName, setting.Password)
                End If
            Else
                ' Sends with the Windows credentials of the running process. Mono has none and
                ' refuses the setting: there the mail goes without signing in.
                Try
                    client.UseDefaultCredentials = True
                Catch ex As NotImplementedException
                End Try
            End If
            ' Network delivery hands the message straight to the server rather than to a pickup
            ' directory.
            client.DeliveryMethod = SmtpDeliveryMethod.Network
            setting = Nothing
            Return client
        Catch ex As Exception
            Throw ex

        End Try
    End Function


    ''' <summary>
    ''' Returns True once the server accepts the message. Any failure returns False, unless
    ''' returnError is True, in which case the exception is rethrown. Paths in Files that do not
    ''' exist are skipped without notice. The message is disposed on exit, and that also disposes
    ''' the attachments it built from Files.
    ''' </summary>
    Public Shared Function SendEmail(client As SmtpClient, Content As String, sendTo As String, Subject As String, Optional cc As String = "", Optional SendFromEmail As String = "info@sender.example", Optional SendFromName As String = "Allocate365", Optional ByVal Files() As String = Nothing, Optional Attachments As List(Of Attachment) = Nothing, Optional returnError As Boolean = False) As Boolean
        Try
            Using msg As New MailMessage()
            Try
            msg.From = New MailAddress(SendFromEmail, SendFromName)

            sendTo = sendTo.Replace(",", ";")
            Dim ListAddress() As String = sendTo.Split(";")
            For Each address As String In ListAddress
                If address.Trim = "" Then Continue For
                msg.[To].Add(address.Trim)
            Next

            If cc.Length > 0 Then
                cc = cc.Replace(",", ";")
                ListAddress = cc.Split(";")
                For Each address As String In ListAddress
                    If address.Trim = "" Then Continue For
                    msg.CC.Add(address.Trim)
                Next
            End If


            ' The body is sent as HTML, so each CR-LF pair becomes <br> to keep its line break; a
            ' lone LF is left as it is.
            Content = Content.Replace(vbCrLf, "<br>")
            msg.Body = Content
            msg.IsBodyHtml = True
            msg.BodyEncoding = Encoding.UTF8
            msg.Subject = Subject
            msg.SubjectEncoding = Encoding.UTF8

            If Files IsNot Nothing AndAlso Files.Length > 0 Then
                For Each FilePath As String In Files
                    If File.Exists(FilePath) Then
                        Dim data As Attachment = New Attachment(FilePath)
                        msg.Attachments.Add(data)
                    End If

                Next
            End If
            If Attachments IsNot Nothing Then

                For Each data As Attachment In Attachments
                    msg.Attachments.Add(data)
                Next


            End If
            client.Send(msg)
            ' Each successful send holds the calling thread for one second before returning.
            Thread.Sleep(1000)
            Return True
            Finally
                ' Attachments supplied by the caller stay open for the caller to dispose.
                If Attachments IsNot Nothing Then
                    ' Finally runs before Using disposes msg, so detaching these here keeps
                    ' MailMessage.Dispose away from them.
                    For Each data As Attachment In Attachments
                        msg.Attachments.Remove(data)
                    Next
                End If
            End Try
            End Using
        Catch ex As Exception
            If returnError Then
                Throw ex

            End If
        End Try


        ' Reached only when an exception was swallowed because returnError is False.
        Return False
    End Function

    ''' <summary>
    ''' The user whose SMTP account and sender address the instance methods use.
    ''' </summary>
    Private ReadOnly m_UserID As Integer

    ''' <summary>
    ''' Mail is sent through the SMTP account of this user (see SMTPClient).
    ''' </summary>
    Public Sub New(ByVal useEmailFromThisUser As Integer)
        m_UserID = useEmailFromThisUser
    End Sub

    Public Function isSTMPReady() As Boolean
        Return isSTMPReady(m_UserID)
    End Function

    ''' <summary>
    ''' Sends the message from this user's address and logs the attempt. Returns "" when the
    ''' server accepted it, else the error text.
    ''' </summary>
    Public Async Function SendEmail(ByVal msg As MyMessage) As Task(Of String)
        ' An empty result means success, and it is logged as "OK".
        Dim result As String = ""
        Try
            Dim sender As User = User.SelectUser(m_UserID)
            ' The message's attachments are passed on as file paths, which the Boolean SendEmail
            ' loads from disk.
            Dim files() As String = If(msg.Attachments Is Nothing, Nothing, msg.Attachments.ToArray())
            ' returnError True makes a failed send throw, so it reaches the Catch and becomes
            ' "ERROR:" text instead of a silent False.
            Await Task.Run(Sub() SendEmail(SMTPClient(m_UserID), msg.Content, msg.SentToAsString(";"), msg.EmailSubject, If(msg.CC, ""), sender.Email, sender.FullName, files, Nothing, True))
        Catch ex As Exception
            result = "ERROR:" & ex.Message
        End Try
        ' Runs after the Try, so the attempt is logged whether or not sending succeeded.
        BookingSMSExtended.saveSentResult(msg, If(result.Length = 0, "OK", result), SMSUtils.SMSLogMsgType.Email)
        Return result
    End Function

    ''' <summary>
    ''' Sends through the SMTP account of useEmailFromThisUser and logs the attempt against the job
    ''' and labourer.
    ''' </summary>
    Public Shared Async Function SendEmail(Content As String, sendTo As String, Subject As String, cc As String, SendFromEmail As String, SendFromName As String, Files() As String, Attachments As List(Of Attachment), returnError As Boolean,
                                           useEmailFromThisUser As Integer, JobId As Long, LabourerId As Long, msgType As SMSUtils.MessageTypeExt) As Task(Of Boolean)
        ' The log record is built before sending so that both outcomes below can log it. MsgType
        ' is always Email, and the caller's msgType goes into MsgTypeExt.
        Dim msg As New MyMessage With {.JobId = JobId, .LabourerId = LabourerId, .SentTo = MyMessage.createMailAddress(sendTo), .CC = cc,
                                       .Content = Content, .EmailSubject = Subject, .MsgType = SMSUtils.MessageType.Email, .MsgTypeExt = msgType}
        Try
            ' With returnError False, a failed send comes back as False and is logged as
            ' "ERROR:not sent". When returnError is True, or when SMTPClient throws, the Catch
            ' logs the message and rethrows.
            Dim sent As Boolean = Await Task.Run(Function() SendEmail(SMTPClient(useEmailFromThisUser), Content, sendTo, Subject, cc, SendFromEmail, SendFromName, Files, Attachments, returnError))
            BookingSMSExtended.saveSentResult(msg, If(sent, "OK", "ERROR:not sent"), SMSUtils.SMSLogMsgType.Email)
            Return sent
        Catch ex As Exception
            BookingSMSExtended.saveSentResult(msg, "ERROR:" & ex.Message, SMSUtils.SMSLogMsgType.Email)
            Throw
        End Try
    End Function

End Class
End Namespace
