' Builds outgoing notification records, one object per delivery channel, each tagged with a
' booking, a supplier contact, a recipient and its content. Callers pick a factory: CreateMessage
' for a single booking, CreateMessages_ManyBookings for a comma-separated list of bookings kept in
' BookingIDs, or CreateEmailMessages when attachments go with an email. Each factory returns a
' list of messages marked unsent. SendSMS.doSendSMS then uses BookingID for one booking or splits
' BookingIDs for many. Every instance gets its own GUID string as MessageID when it is
' constructed.
Imports Aldatec.Library.Controllers
Imports Aldatec.Library.Models

Namespace SMSUtils
  Public Class MyMessage

#Region "Private Variables"
    ''' <summary>
    ''' Default EmailSubject for CreateMessage and CreateMessages_ManyBookings; CreateEmailMessages
    ''' has no default and takes the subject from its caller.
    ''' </summary>
    Private Const DEFAULT_MAIL_SUBJECT As String = "Aldatec - Job Notification"
    ''' <summary>
    ''' Assigned once in the constructor and exposed only through a read-only property, so it cannot
    ''' change after creation.
    ''' </summary>
    Private m_MessageID As String

    ''' <summary>
    ''' Zero means no single booking; doSendSMS creates a booking SMS record only when this value is
    ''' above zero.
    ''' </summary>
    Private m_BookingID As Long = 0
    Private m_SupplierContactID As Long = 0
    Private m_SentTo As String = ""
    Private m_Content As String = ""
    Private m_isSent As Boolean = False
    Private m_EmailSubject As String = ""
    ''' <summary>
    ''' Stays Nothing unless CreateEmailMessages or a caller assigns a list.
    ''' </summary>
    Private m_Attachments As List(Of String) = Nothing
    ''' <summary>
    ''' Comma-separated booking numbers such as "12,15"; doSendSMS splits it on commas and skips
    ''' empty entries. It starts as an empty string, so its Length is 0 when unset.
    ''' </summary>
    Private m_BookingIDs As String = ""
    ''' <summary>
    ''' Passed as the sender to the provider calls in doSendSMS.
    ''' </summary>
    Private m_SentFrom As String = ""
    Private m_Bccs As String = ""
#End Region

#Region "Properties"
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

    Public Property SentFrom As String
      Get
        Return m_SentFrom
      End Get
      Set(value As String)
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
    Public Property BookingIDs As String
      Get
        Return m_BookingIDs
      End Get
      Set(value As String)
        m_BookingIDs = value
      End Set
    End Property
    Public Property BookingID As Long
      Get
        Return m_BookingID
      End Get
      Set(value As Long)
        m_BookingID = value
      End Set
    End Property
    Public Property SupplierContactID As Long
      Get
        Return m_SupplierContactID
      End Get
      Set(value As Long)
        m_SupplierContactID = value
      End Set
    End Property
    Public Property SentTo As String
      Get
        Return m_SentTo
      End Get
      Set(value As String)
        m_SentTo = value
      End Set
    End Property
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
    Public Property isSent As Boolean
      Get
        Return m_isSent
      End Get
      Set(value As Boolean)
        m_isSent = value
      End Set
    End Property
#End Region

#Region "Factory Methods"
    ''' <summary>
    ''' With isEmail True the list holds one Email message; otherwise it holds exactly one SMS
    ''' message, because bSMS starts True and bPush starts False.
    ''' </summary>
    Public Shared Function CreateMessage(BookingID As Long, SupplierContactID As Long, SentTo As String, Content As String, _
                                         MsgTypeExt As MessageTypeExt,
                                         Optional isEmail As Boolean = False,
                                         Optional EmailSubject As String = DEFAULT_MAIL_SUBJECT,
                                         Optional ByVal TreatPushAsSMSMessageas As Boolean = False,
                                         Optional ByVal SentFrom As String = "") As List(Of MyMessage)
      Dim Rvalue As New List(Of MyMessage)
      Dim message As MyMessage = Nothing

      If (isEmail = True) Then
        'when it is email then do not create SMS entries for the contact who does not have Mobile number's 
        message = New MyMessage
        message.BookingID = BookingID
        message.SupplierContactID = SupplierContactID
        message.SentTo = SentTo
        message.Content = Content
        message.isSent = False
        message.MsgType = DAL.MessageType.Email
        message.EmailSubject = EmailSubject
        message.MsgTypeExt = MsgTypeExt
        Rvalue.Add(message)
      Else
        ' bSMS is True from the start, so the TreatPushAsSMSMessageas check below leaves it True
        ' either way.
        Dim bSMS As Boolean = True
        Dim bPush As Boolean = False

        If (TreatPushAsSMSMessageas = True) Then
          bSMS = True ' Treat push as SMS message as 
        End If

        If (bSMS = True) Then
          message = New MyMessage
          message.BookingID = BookingID
          message.SupplierContactID = SupplierContactID
          message.SentTo = SentTo
          message.Content = Content
          message.isSent = False
          message.MsgType = DAL.MessageType.SMS
          ' An empty SentFrom falls back to GlobalApp.UsSMSMobileNumber; the parameter is ByVal,
          ' so the caller's own value is untouched.
          If SentFrom = "" Then
            SentFrom = GlobalApp.UsSMSMobileNumber
          End If
          message.SentFrom = SentFrom
          message.MsgTypeExt = MsgTypeExt
          Rvalue.Add(message)
        End If

        If (bPush = True) And (TreatPushAsSMSMessageas = False) Then
          message = New MyMessage
          message.BookingID = BookingID
          message.SupplierContactID = SupplierContactID
          message.SentTo = SentTo
          message.Content = Content
          message.isSent = False
          message.MsgType = DAL.MessageType.Push
          message.MsgTypeExt = MsgTypeExt
          Rvalue.Add(message)
        End If

        If (isEmail = True) Then
          message = New MyMessage
          message.BookingID = BookingID
          message.SupplierContactID = SupplierContactID
          message.SentTo = SentTo
          message.Content = Content
          message.isSent = False
          message.MsgType = DAL.MessageType.Email
          message.MsgTypeExt = MsgTypeExt
          message.EmailSubject = EmailSubject
          Rvalue.Add(message)
        End If

      End If

      Return Rvalue

    End Function

    ''' <summary>
    ''' Same shape as CreateMessage, but stores the booking list in BookingIDs and leaves BookingID
    ''' at 0, so doSendSMS creates records for each listed booking instead of a single one. SentFrom
    ''' is set only on the Email message; the SMS message keeps the empty default.
    ''' </summary>
    Public Shared Function CreateMessages_ManyBookings(BookingIDs As String, SupplierContactID As Long, SentTo As String, Content As String,
                                                       MsgTypeExt As MessageTypeExt,
                                                       SentFrom As String,
                                                       Optional isEmail As Boolean = False,
                                                       Optional EmailSubject As String = DEFAULT_MAIL_SUBJECT) As List(Of MyMessage)

      Dim Rvalue As New List(Of MyMessage)
      Dim message As MyMessage = Nothing

      If (isEmail = True) Then
        'when it is email then do not create SMS entries for the contact who does not have Mobile number's 
        message = New MyMessage
        message.BookingIDs = BookingIDs
        message.SupplierContactID = SupplierContactID
        message.SentTo = SentTo
        message.Content = Content
        message.isSent = False
        message.MsgType = DAL.MessageType.Email
        message.EmailSubject = EmailSubject
        message.MsgTypeExt = MsgTypeExt
        message.SentFrom = SentFrom
        Rvalue.Add(message)
      Else

        Dim bSMS As Boolean = True
        Dim bPush As Boolean = False

        If (bSMS = True) Then
          message = New MyMessage
          message.BookingIDs = BookingIDs
          message.SupplierContactID = SupplierContactID
          message.SentTo = SentTo
          message.Content = Content
          message.isSent = False
          message.MsgType = DAL.MessageType.SMS
          message.MsgTypeExt = MsgTypeExt
          Rvalue.Add(message)
        End If
        If (bPush = True) Then
          message = New MyMessage
          message.BookingIDs = BookingIDs
          message.SupplierContactID = SupplierContactID
          message.SentTo = SentTo
          message.Content = Content
          message.isSent = False
          message.MsgType = DAL.MessageType.Push
          message.MsgTypeExt = MsgTypeExt
          Rvalue.Add(message)
        End If


      End If
      Return Rvalue

    End Function

    ''' <summary>
    ''' Returns a one-element list holding an Email message; unlike the other factories it carries
    ''' Attachments, has no default subject and sets no SentFrom.
    ''' </summary>
    Public Shared Function CreateEmailMessages(BookingID As Long, SupplierContactID As Long, SentTo As String, Content As String, EmailSubject As String, Attachments As List(Of String), MsgTypeExt As MessageTypeExt) As List(Of MyMessage)
      Dim Rvalue As New List(Of MyMessage)
      Dim message As MyMessage = Nothing

      'when it is email then do not create SMS entries for the contact who does not have Mobile number's 
      message = New MyMessage
      message.BookingID = BookingID
      message.SupplierContactID = SupplierContactID
      message.SentTo = SentTo
      message.Content = Content
      message.isSent = False
      message.MsgTypeExt = MsgTypeExt
      message.MsgType = DAL.MessageType.Email
      message.EmailSubject = EmailSubject
      ' Stores the caller's list reference, so later changes to that list show up on the message.
      message.Attachments = Attachments
      Rvalue.Add(message)

      Return Rvalue

    End Function
#End Region

    ''' <summary>
    ''' Set by every factory to Email, SMS or Push to record the delivery channel of this message.
    ''' </summary>
    Private m_type As DAL.MessageType
    Property MsgType As DAL.MessageType
      Get
        Return m_type
      End Get
      Set(value As DAL.MessageType)
        m_type = value
      End Set
    End Property
    ''' <summary>
    ''' Each instance, including those built by the factories, gets a fresh GUID string, so two
    ''' messages with identical content still have distinct IDs.
    ''' </summary>
    Public Sub New()
      m_MessageID = Guid.NewGuid().ToString()
    End Sub

    ''' <summary>
    ''' Copied unchanged from the factory's MsgTypeExt argument; doSendSMS forwards it to
    ''' CreateBookingSMS.
    ''' </summary>
    Private m_typeExt As DAL.MessageTypeExt
    Property MsgTypeExt As DAL.MessageTypeExt
      Get
        Return m_typeExt
      End Get
      Set(value As DAL.MessageTypeExt)
        m_typeExt = value
      End Set
    End Property
  End Class
End Namespace
