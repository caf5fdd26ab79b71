' Shows a dialog that groups a list of MyMessage objects by JobId and builds one ctrEmail editor
' tab per job, filled from that job's messages. The constructor stores the messages and settings
' and then calls showData to build the tabs. OnShown checks SMTP readiness and lets each editor
' adjust its layout. On Send, every tab is validated first. Then each semicolon-separated address
' in each tab goes out as its own email through EmailUtils.SendEmail, and EmailSent is raised if
' the whole loop finishes with at least one email sent.
Imports DevExpress.XtraEditors
Imports Aldatec.Library.DAL
Imports Aldatec.Library.SMSUtils
Imports MimeKit
Imports Newtonsoft.Json

Public Class frmEmail
    Private m_UsingHTML As Boolean = False
    ''' <summary>
    ''' Holds the messages the form was built from. The same list feeds tab building, the
    ''' recipient-to-labourer lookup when sending, and the message type of every email sent.
    ''' </summary>
    Private m_objMsgs As List(Of MyMessage)
    Public Event EmailSent()
    Private mAttachmentLocation As String
    ''' <summary>
    ''' Passed together with mAttachmentLocation to each tab's ctrEmail.InitMe.
    ''' </summary>
    Dim mattachmentSource As EmailAttachmentSources
    Public ReadOnly Property Messages() As List(Of MyMessage)
        Get
            Return m_objMsgs
        End Get
    End Property

    ''' <summary>
    ''' Width is applied before showData runs. A Nothing or empty Msgs leaves the tab control
    ''' untouched.
    ''' </summary>
    Public Sub New(ByVal Msgs As List(Of MyMessage), ByVal attachmentSource As EmailAttachmentSources, ByVal AttachmentLocation As String, Optional PreferedWidth As Integer = 900, Optional ByVal UsingHTML As Boolean = False)
        ' This call is required by the designer.
        InitializeComponent()
        m_UsingHTML = UsingHTML
        mAttachmentLocation = AttachmentLocation
        mattachmentSource = attachmentSource
        m_objMsgs = Msgs
        Me.Width = PreferedWidth
        showData()
    End Sub

    ''' <summary>
    ''' Returns the distinct job ids in first-seen order, which also sets the tab order. For
    ''' example, messages with JobIds 5, 7, 5 give [5, 7].
    ''' </summary>
    Private Function JobIds() As List(Of Long)
        Dim objJobs As List(Of Long) = New List(Of Long)
        For Each M As MyMessage In m_objMsgs
            If objJobs.Contains(M.JobId) = False Then
                objJobs.Add(M.JobId)
            End If
        Next
        Return objJobs
    End Function

    Private Sub showData()

        If m_objMsgs Is Nothing OrElse m_objMsgs.Count = 0 Then Return
        Try
            XtraTabControl1.BeginUpdate()
            For Each tp As DevExpress.XtraTab.XtraTabPage In XtraTabControl1.TabPages
                Dim p As XtraScrollableControl = tp.Controls(0)
                p.Controls.Clear()
                tp.Controls.Clear()
            Next
            XtraTabControl1.TabPages.Clear()

            Dim objJobs = JobIds()
            For Each jobId As Long In objJobs
                Dim tp As DevExpress.XtraTab.XtraTabPage = createNewTab(jobId)
                loadMessageByBookingId(jobId, tp.Controls(0))
            Next

            ' With a single job the tab header is hidden, so the dialog looks like one plain email
            ' editor.
            If objJobs.Count = 1 Then
                XtraTabControl1.SelectedTabPage = XtraTabControl1.TabPages(0)
                XtraTabControl1.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' EndUpdate sits in Finally so the tab control resumes painting even when building a
            ' tab throws.
            XtraTabControl1.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Adds the new tab to XtraTabControl1 itself. The docked editor starts blank and is filled
    ''' afterwards by loadMessageByBookingId.
    ''' </summary>
    Private Function createNewTab(ByVal BookingID As Long) As DevExpress.XtraTab.XtraTabPage
        Dim tp As DevExpress.XtraTab.XtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        tp.Text = String.Format("Job ID {0}", BookingID)
        Dim p As ctrEmail = New ctrEmail()

        p.AllowHTML = m_UsingHTML
        p.CCs = ""
        p.Content = ""

        p.HTMLContent = String.Empty
        p.Emails = ""
        tp.Controls.Add(p)
        p.Dock = DockStyle.Fill
        XtraTabControl1.TabPages.Add(tp)
        Return tp
    End Function

    Private Sub loadMessageByBookingId(JobId As Long, ctr As ctrEmail)
        Dim lstMsgs As IEnumerable(Of MyMessage) = m_objMsgs.Where(Function(m As MyMessage) m.JobId = JobId)
        ' A job with no messages keeps its blank editor.
        If lstMsgs.Count() = 0 Then Return

        ' Recipients are merged across all messages of the job with duplicates dropped. For
        ' example, messages to a;b and b;c give "a;b;c".
        Dim lstSentTo As List(Of String) = New List(Of String)
        For Each M As MyMessage In lstMsgs
            If M.SentTo IsNot Nothing AndAlso M.SentTo.Count > 0 Then
                Dim x As List(Of String) = M.SentToAsList()
                If x IsNot Nothing Then
                    For Each s As String In x
                        If lstSentTo.Contains(s) = False Then
                            lstSentTo.Add(s)
                        End If
                    Next
                End If
            End If
        Next
        If lstSentTo.Count > 0 Then
            ctr.Emails = String.Join(";", lstSentTo.ToArray())
        End If

        ctr.Tag = JobId
        ' Attachments, supplier, CC, subject and body come only from the job's first message.
        ' Later messages contribute only recipients.
        ctr.InitMe(JobId, mattachmentSource, mAttachmentLocation, lstMsgs(0).Attachments, 0, lstMsgs(0).SupplierID, 0)
        ctr.CCs = lstMsgs(0).CC
        ctr.Subject = lstMsgs(0).EmailSubject
        If m_UsingHTML Then
            ctr.HTMLContent = lstMsgs(0).Content
        Else
            ctr.Content = lstMsgs(0).Content
        End If

    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        ' The SMTP check runs once the form is shown, so its warning appears over the dialog. Each
        ' editor's Adjust runs after that.
        checkEmailSetting()
        ' to know all controls are set
        For Each tp As DevExpress.XtraTab.XtraTabPage In XtraTabControl1.TabPages
            Dim p As Control = tp.Controls(0)
            If TypeOf p Is ctrEmail Then
                DirectCast(p, ctrEmail).Adjust()
            End If
        Next
    End Sub

    Private Sub checkEmailSetting()
        Dim objEmailSetting As New EmailUtils(GlobalApp.UsUserID)
        ' no setting for SMTP
        If objEmailSetting.isSTMPReady() = False Then
            XtraMessageBox.Show("SMTP Configuation is not ready", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Nothing in this form enables cmdSend again while it is disabled, so the dialog can
            ' then only be cancelled.
            cmdSend.Enabled = False
        End If
    End Sub

    Private Sub BaseButton1_Click(sender As Object, e As EventArgs) Handles BaseButton1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stops at the first tab whose isValid returns non-empty text, brings that tab forward, shows
    ''' the text and returns False.
    ''' </summary>
    Private Function isOK() As Boolean
        For Each tp As DevExpress.XtraTab.XtraTabPage In XtraTabControl1.TabPages
            Dim p As Control = tp.Controls(0)
            If TypeOf p Is ctrEmail Then
                Dim strError As String = DirectCast(p, ctrEmail).isValid()
                If strError.Length > 0 Then
                    XtraTabControl1.SelectedTabPage = tp
                    XtraMessageBox.Show(strError, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' An empty address returns False, which btnOk_Click treats as a failed send. The sender is the
    ''' current user's email and name. The message type comes from the first message of the whole
    ''' list. Any exception is shown and turned into False.
    ''' </summary>
    Private Async Function SendEmail(sendTo As String, cc As String, subject As String, content As String, Attachments() As String, JobId As Long, LabourerId As Integer) As Task(Of Boolean)
        If String.IsNullOrEmpty(sendTo) Then
            Return False
        End If
        Try
            Dim objUser As User = User.SelectUser(GlobalApp.UsUserID)
            Dim msgType As MessageTypeExt = MessageTypeExt.NA
            If m_objMsgs IsNot Nothing AndAlso m_objMsgs.Count > 0 Then
                msgType = m_objMsgs(0).MsgTypeExt
            End If
            Return Await EmailUtils.SendEmail(content, sendTo, subject, cc, objUser.Email, objUser.FullName, Attachments, Nothing, True, GlobalApp.UsUserID, JobId, LabourerId, msgType)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Async Sub btnOk_Click(sender As Object, e As EventArgs) Handles cmdSend.Click
        ' validate
        If isOK() = False Then Return
        Try
            cmdSend.Enabled = False
            Dim cntSent As Integer = 0
            For Each tp As DevExpress.XtraTab.XtraTabPage In XtraTabControl1.TabPages
                Dim p As Control = tp.Controls(0)
                If TypeOf p Is ctrEmail = False Then Continue For
                Dim ctr As ctrEmail = p
                ' Each piece becomes its own email. A trailing separator, as in "a;b;", yields an
                ' empty last piece, and its send returns False and stops the loop.
                Dim sendTo() As String = ctr.Emails.Split(";")
                Dim JobId As Integer = ctr.Tag
                Dim LabourerId As Integer = 0
                Dim msg As MyMessage = Nothing
                Dim IsCCed As Boolean = True
                Dim CC As String = ctr.CCs.Trim()

                ' LabourerId is reset to 0 for each address and is set from the message of this
                ' job whose recipients include the address. Exit For leaves only the mailbox loop,
                ' so when several messages match, the last one in the list wins.
                For Each strEmail As String In sendTo
                    msg = Nothing
                    LabourerId = Nothing
                    For Each m As MyMessage In m_objMsgs
                        If m.JobId = JobId AndAlso m.SentTo IsNot Nothing Then
                            For Each mb As MailboxAddress In m.SentTo
                                If mb.Address.Trim() = strEmail.Trim() Then
                                    LabourerId = m.LabourerId
                                    Exit For
                                End If
                            Next
                        End If
                        If msg IsNot Nothing Then Exit For
                    Next
                    ' Only a tab's first email carries the CC list, because IsCCed is cleared
                    ' after each successful send and reset for the next tab.
                    If IsCCed = False Then CC = String.Empty
                    Dim cnt As String = ""
                    If m_UsingHTML Then
                        cnt = ctr.HTMLContent
                    Else
                        cnt = ctr.Content
                    End If
                    Dim result As Boolean = Await SendEmail(strEmail, CC, ctr.Subject, cnt, ctr.Attachments, JobId, LabourerId)
                    If result = True Then
                        cntSent += 1
                    Else
                        ' A failed send ends the handler with the form still open and no EmailSent
                        ' raised. Emails already sent stay sent, and pressing Send again starts
                        ' over from the first tab.
                        Return
                    End If
                    IsCCed = False
                Next
            Next
            If cntSent > 0 Then
                RaiseEvent EmailSent()
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on every exit path, including the early Return, so Send is usable again after a
            ' failure.
            cmdSend.Enabled = True
        End Try

    End Sub

End Class
