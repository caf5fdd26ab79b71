Imports MailKit
Imports MimeKit
Imports Aldatec.Library.SMSUtils

''' <summary>
''' One outbound notification: an email, SMS or push message. For SMS, MailboxAddress pairs carry
''' phone numbers as both name and address.
''' </summary>
Public Class MyMessage

  ''' <summary>
  ''' Default subject for CreateMessage and CreateMessages_ManyBookings when the caller gives none.
  ''' CreateEmailMessages has no default and takes its subject from the caller.
  ''' </summary>
  Const DEFAULT_MAIL_SUBJECT As String = "Obrinex - Job Notification"

  ''' <summary>
  ''' Written only by the constructor, which sets it to a new GUID string. No other member assigns
  ''' it.
  ''' </summary>
  Private m_MessageID As String
  Private m_JobId As Long = 0
  Private m_LabourerId As Long = 0
  ''' <summary>
  ''' A bare new instance leaves this as Nothing, which is why SentToAsString and SentToAsList check
  ''' for it first. Every factory here assigns a list, though that list can be empty.
  ''' </summary>
  Private m_SentTo As List(Of MailboxAddress)
  ''' <summary>
  ''' For SMS this holds the cleaned sender number as both name and address. CreateMessage and
  ''' CreateEmailMessages leave it Nothing on email messages.
  ''' </summary>
  Private m_SentFrom As MailboxAddress
  Private m_Content As String = ""
  Private m_isSent As Boolean = False
  Private m_EmailSubject As String = ""
  ''' <summary>
  ''' Starts as Nothing, and only CreateEmailMessages assigns it, so readers of Attachments must
  ''' allow for Nothing.
  ''' </summary>
  Private m_Attachments As List(Of String) = Nothing
  ''' <summary>
  ''' Filled by CreateMessages_ManyBookings in place of JobId. The string is stored exactly as the
  ''' caller passes it, and nothing in this class parses it.
  ''' </summary>
  Private m_JobIds As String = ""
  ''' <summary>
  ''' Kept as raw text. Unlike CC, it has no helper here that splits it into addresses.
  ''' </summary>
  Private m_Bccs As String = ""
  Private _CC As String
  Private _SupplierID As Long

  Private m_type As MessageType
  Private m_type1 As MessageTypeExt

  Public ReadOnly Property MessageID As String
    Get
      Return m_MessageID
    End Get
  End Property

  Public Property BCCs As String
    Get
      Return m_Bccs
    End Get
    Set(value As String)
      m_Bccs = value
    End Set
  End Property

  Public Property CC As String
    Get
      Return _CC
    End Get
    Set(value As String)
      _CC = value
    End Set
  End Property

  Public Function ccAsList() As List(Of String)
    Dim myList As New List(Of String)
    If (_CC IsNot Nothing AndAlso _CC.Trim.Length > 0) Then
      If (_CC.Contains(";")) Then
        Dim tokens() As String = _CC.Split(New Char() {";"c})
        For Each s As String In tokens
          Dim emailaddress As String = s
          emailaddress = emailaddress.Replace(" ", "").Trim()
          myList.Add(emailaddress)
        Next
      Else
        Dim emailaddress As String = _CC.Replace(" ", "").Trim()
        myList.Add(emailaddress)
      End If
    End If
    Return myList
  End Function

  Public Property SentFrom As MailboxAddress
    Get
      Return m_SentFrom
    End Get
    Set(value As MailboxAddress)
      m_SentFrom = value
    End Set
  End Property

  Public Property Attachments As List(Of String)
    Get
      Return m_Attachments
    End Get
    Set(value As List(Of String))
      m_Attachments = value
    End Set
  End Property

  Public Property JobIds As String
    Get
      Return m_JobIds
    End Get
    Set(value As String)
      m_JobIds = value
    End Set
  End Property

  Public Property JobId As Long
    Get
      Return m_JobId
    End Get
    Set(value As Long)
      m_JobId = value
    End Set
  End Property

  Public Property LabourerId As Long
    Get
      Return m_LabourerId
    End Get
    Set(value As Long)
      m_LabourerId = value
    End Set
  End Property

  Public Property SupplierID() As Long
    Get
      Return _SupplierID

    End Get
    Set(value As Long)
      _SupplierID = value
    End Set
  End Property

  Public Property SentTo As List(Of MailboxAddress)
    Get
      Return m_SentTo
    End Get
    Set(value As List(Of MailboxAddress))
      m_SentTo = value
    End Set
  End Property

  Public Function SentToAsString(separator As String) As String
    If (m_SentTo Is Nothing) Then
      Return String.Empty
    End If
    Dim myList = SentToAsList()
    If myList IsNot Nothing AndAlso myList.Count > 0 Then
      Return String.Join(separator, myList.ToArray())
    End If
    Return String.Empty

  End Function

  ''' <summary>
  ''' Returns Nothing when SentTo is unset, not an empty list. Addresses are trimmed, blanks are
  ''' dropped, and exact duplicates are removed, keeping the first one seen.
  ''' </summary>
  Public Function SentToAsList() As List(Of String)
    If (m_SentTo Is Nothing) Then
      Return Nothing
    End If
    Dim myList As New List(Of String)
    For Each address As MailboxAddress In m_SentTo

      If address.Address.Trim.Length = 0 Then
        Continue For
      End If
      If (myList.Contains(address.Address.Trim)) Then
        Continue For
      End If
      myList.Add(address.Address.Trim())
    Next
    Return myList
  End Function

  Public Property Content As String
    Get
      Return m_Content
    End Get
    Set(value As String)
      m_Content = value
    End Set
  End Property

  Public Property EmailSubject As String
    Get
      Return m_EmailSubject
    End Get
    Set(value As String)
      m_EmailSubject = value
    End Set
  End Property

  ''' <summary>
  ''' Every factory sets this to False, and nothing in this class sets it to True.
  ''' </summary>
  Public Property isSent As Boolean
    Get
      Return m_isSent
    End Get
    Set(value As Boolean)
      m_isSent = value
    End Set
  End Property

  Public Property MsgType() As SMSUtils.MessageType
    Get
      Return m_type
    End Get
    Set(ByVal Value As SMSUtils.MessageType)
      m_type = Value
    End Set
  End Property

  ''' <summary>
  ''' Every instance gets a new GUID, and MessageID has no setter, so the ID cannot be reassigned.
  ''' </summary>
  Public Sub New()
    m_MessageID = System.Guid.NewGuid().ToString()
  End Sub

  ''' <summary>
  ''' Each factory copies its MsgTypeExt argument here unchanged, whatever the channel.
  ''' </summary>
  Public Property MsgTypeExt As SMSUtils.MessageTypeExt
    Get
      Return m_type1
    End Get
    Set(ByVal value As SMSUtils.MessageTypeExt)
      m_type1 = value
    End Set
  End Property


  ''' <summary>
  ''' Returns a list with one email message, or one SMS message when isEmail is False. SentTo must
  ''' not be Nothing. SentFrom is not used for email.
  ''' </summary>
  Public Shared Function CreateMessage(JobId As Long, LabourerId As Long, SentTo As String, Content As String, MsgTypeExt As MessageTypeExt,
                                       Optional isEmail As Boolean = False, Optional EmailSubject As String = DEFAULT_MAIL_SUBJECT,
                                       Optional TreatPushAsSMSMessageas As Boolean = False, Optional SentFrom As String = "") As List(Of MyMessage)
    Dim myList As New List(Of MyMessage)

    SentTo = SentTo.Replace(" ", "").Trim
    Dim MailAddresses As New List(Of MailboxAddress)
    If (Not (String.IsNullOrEmpty(SentTo)) AndAlso (SentTo.Length > 0)) Then
      MailAddresses = createMailAddress(SentTo)
    End If

    Dim msg As MyMessage = Nothing

    ' ######################################################################
    ' Create message object dependant on type - is it an email or an SMS???
    ' ######################################################################
    If isEmail Then
      ' The email branch builds exactly one message and never reads SentFrom or GlobalApp. That
      ' means the sender-number exception below cannot arise for email.
      msg = New MyMessage
      msg.JobId = JobId
      msg.LabourerId = LabourerId
      msg.SentTo = MailAddresses
      msg.Content = Content
      msg.isSent = False
      msg.MsgType = MessageType.Email
      msg.EmailSubject = EmailSubject
      msg.MsgTypeExt = MsgTypeExt
      myList.Add(msg)

    Else

      ' sendSMS starts True, so every call that is not an email reaches the SMS block. It produces
      ' one SMS message unless the sender check throws.
      Dim sendSMS As Boolean = True
      Dim sendPUSH As Boolean = False
      Dim EmailCopyTo As String = ""

      If LabourerId > 0 Then
      End If
      If (TreatPushAsSMSMessageas = True) Then
        sendSMS = True
      End If

      If sendSMS Then
        ' The sender is the SentFrom argument, or else GlobalApp.UsSMSMobileNumber. If both are
        ' empty this throws, so callers building SMS must handle the exception.
        If SentFrom = "" Then
          ' The fallback applies only when SentFrom is exactly "". If SentFrom holds any other
          ' value, it is used as given, after its spaces are removed.
          SentFrom = GlobalApp.UsSMSMobileNumber
          If SentFrom.Length = 0 Then
            Throw New Exception("From Number is required to send SMS")
          End If
        End If
        ' This SMS message is given the same MailAddresses list instance built at the start of the
        ' call, not a copy.
        msg = New MyMessage
        msg.JobId = JobId
        msg.LabourerId = LabourerId
        msg.SentTo = MailAddresses
        msg.Content = Content
        msg.isSent = False
        msg.MsgType = MessageType.SMS
        ' Spaces are removed from the number, so "0123 456" is stored as "0123456".
        msg.SentFrom = New MailboxAddress(SentFrom.Replace(" ", "").Trim(), SentFrom.Replace(" ", "").Trim())
        msg.MsgTypeExt = MsgTypeExt
        myList.Add(msg)
      End If

      If (sendPUSH AndAlso Not TreatPushAsSMSMessageas) Then
        msg = New MyMessage
        msg.JobId = JobId
        msg.LabourerId = LabourerId
        msg.SentTo = MailAddresses
        msg.Content = Content
        msg.isSent = False
        msg.MsgType = MessageType.Push
        msg.MsgTypeExt = MsgTypeExt
        myList.Add(msg)
      End If

      If isEmail AndAlso (EmailCopyTo.Length > 0) Then
        Dim cpAdresses As New List(Of MailboxAddress)

        Dim tokens() As String = EmailCopyTo.Split(New Char() {";"c})
        For Each s As String In tokens
          If (s.Trim.Length > 0) Then
            cpAdresses.Add(New MailboxAddress(s.Trim, s.Trim))
          End If
        Next

        If (cpAdresses.Count > 0) Then

          msg = New MyMessage()
          msg.JobId = JobId
          msg.LabourerId = LabourerId
          msg.SentTo = cpAdresses
          msg.Content = Content
          msg.isSent = False
          msg.MsgType = MessageType.Email
          msg.MsgTypeExt = MsgTypeExt
          msg.EmailSubject = EmailSubject
          myList.Add(msg)
        End If
      End If

    End If

    Return myList
  End Function

  ''' <summary>
  ''' Works like CreateMessage but stores a JobIds string; JobId stays 0. For email, SentFrom is
  ''' stored exactly as given, without removing spaces.
  ''' </summary>
  Public Shared Function CreateMessages_ManyBookings(JobIds As String, LabourerId As Long, SentTo As String, Content As String, MsgTypeExt As MessageTypeExt, SentFrom As String,
                                       Optional isEmail As Boolean = False, Optional EmailSubject As String = DEFAULT_MAIL_SUBJECT) As List(Of MyMessage)
    Dim myList As New List(Of MyMessage)

    ' Applies the same space stripping and empty-list fallback as CreateMessage. A Nothing SentTo
    ' throws here as well.
    SentTo = SentTo.Replace(" ", "").Trim
    Dim MailAddresses As New List(Of MailboxAddress)
    If (Not (String.IsNullOrEmpty(SentTo)) AndAlso (SentTo.Length > 0)) Then
      MailAddresses = createMailAddress(SentTo)
    End If

    Dim msg As MyMessage = Nothing

    ' ######################################################################
    ' Create message object dependant on type - is it an email or an SMS???
    ' ######################################################################
    If isEmail Then
      msg = New MyMessage
      msg.JobIds = JobIds
      msg.LabourerId = LabourerId
      msg.SentTo = MailAddresses
      msg.Content = Content
      msg.isSent = False
      msg.MsgType = MessageType.Email
      msg.EmailSubject = EmailSubject
      msg.MsgTypeExt = MsgTypeExt
      ' Unlike in CreateMessage, the email here carries a sender.
      msg.SentFrom = New MailboxAddress(SentFrom, SentFrom)
      myList.Add(msg)

    Else

      Dim sendSMS As Boolean = True
      Dim sendPUSH As Boolean = False

      If LabourerId > 0 Then
      End If

      If sendSMS Then
        ' Same sender fallback and exception as in CreateMessage. The stored SMS sender has its
        ' spaces removed, unlike the email sender above.
        If SentFrom = "" Then
          SentFrom = GlobalApp.UsSMSMobileNumber
          If SentFrom.Length = 0 Then
            Throw New Exception("From Number is required to send SMS")
          End If
        End If
        msg = New MyMessage
        ' JobIds is set instead of JobId, so JobId keeps its default of 0 on SMS messages too.
        msg.JobIds = JobIds
        msg.LabourerId = LabourerId
        msg.SentTo = MailAddresses
        msg.Content = Content
        msg.isSent = False
        msg.MsgType = MessageType.SMS
        msg.MsgTypeExt = MsgTypeExt
        msg.SentFrom = New MailboxAddress(SentFrom.Replace(" ", "").Trim(), SentFrom.Replace(" ", "").Trim())
        myList.Add(msg)
      End If

      If (sendPUSH) Then
        msg = New MyMessage
        msg.JobIds = JobIds
        msg.LabourerId = LabourerId
        msg.SentTo = MailAddresses
        msg.Content = Content
        msg.isSent = False
        msg.MsgType = MessageType.Push
        msg.MsgTypeExt = MsgTypeExt
        myList.Add(msg)
      End If

    End If

    Return myList
  End Function

  ''' <summary>
  ''' Always returns exactly one email message. The Attachments list is stored as given. Spaces in
  ''' SentTo are removed per token by createMailAddress.
  ''' </summary>
  Public Shared Function CreateEmailMessages(JobId As Long, LabourerId As Long, SentTo As String,
                                             Content As String, EmailSubject As String, Attachments As List(Of String), MsgTypeExt As MessageTypeExt) As List(Of MyMessage)
    Dim myList As New List(Of MyMessage)

    Dim MailAddresses As New List(Of MailboxAddress)

    ' SentTo is not stripped of spaces before this check, unlike in the other factories. Spaces
    ' are removed later, per token, inside createMailAddress.
    If (Not (String.IsNullOrEmpty(SentTo)) AndAlso (SentTo.Length > 0)) Then
      MailAddresses = createMailAddress(SentTo)
    End If

    Dim msg As New MyMessage()
    msg.JobId = JobId
    msg.LabourerId = LabourerId
    msg.SentTo = MailAddresses
    msg.Content = Content
    msg.isSent = False
    msg.MsgTypeExt = MsgTypeExt
    msg.MsgType = MessageType.Email
    msg.EmailSubject = EmailSubject
    ' This stores the caller's list reference rather than a copy, so later changes the caller
    ' makes to that list show up in the message.
    msg.Attachments = Attachments
    myList.Add(msg)

    Return myList

  End Function

  Public Shared Function createMailAddress(Emails As String) As List(Of MailboxAddress)
    Dim addresses As New List(Of MailboxAddress)
    If (Not (String.IsNullOrEmpty(Emails)) AndAlso (Emails.Length > 0)) Then
      Dim tokens() As String = Emails.Split(New Char() {";"c})
      For Each s As String In tokens
        If (s.Length > 0) Then
          ' Trim runs after the space removal, so it only affects other whitespace, such as tabs
          ' or line breaks at the ends of a token.
          Dim address As String = s.Replace(" ", "").Trim()
          addresses.Add(New MailboxAddress(address, address))
        End If
      Next
    End If
    Return addresses
  End Function

End Class
