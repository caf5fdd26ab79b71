' Sends a queue of email, SMS and push messages one at a time on a BackgroundWorker, showing
' progress in a dialog. Callers fill the queue with AddMessage and show the form; OnShown calls
' StartSend, which resets the labels and starts a worker whose DoWork handler runs SendMessages.
' Every UI change made from the worker goes through small helpers that marshal onto the UI thread
' with Invoke or BeginInvoke. Messages that fail are collected in m_SentError for the resend
' handler, and m_Stop and m_Started are shared between the button handlers and the worker. When
' the worker finishes, the form closes and disposes itself.
Imports System.Threading
Imports System.Windows.Forms
Imports System.Collections.Generic
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports Aldatec.Library.DAL
Imports DevExpress.XtraGrid.Views.Grid

Public Class SendMessageDialog
    ''' <summary>
    ''' The send queue stays Nothing until the first AddMessage call, and SendMessages empties it
    ''' when a run ends.
    ''' </summary>
    Private m_Messages As List(Of MyMessage) = Nothing
    ''' <summary>
    ''' Collects the messages that were not sent during a run; the stop button and the resend
    ''' handler both clear it.
    ''' </summary>
    Private m_SentError As List(Of MyMessage) = Nothing
    Private m_Pause As Integer = 1000
    ''' <summary>
    ''' While this is True, SetProgress leaves the progress bar alone.
    ''' </summary>
    Private m_IsError As Boolean = False
    ''' <summary>
    ''' Passes the step size from SetProgress(Integer) to the EventHandler overload, because that
    ''' delegate carries no payload of its own.
    ''' </summary>
    Dim m_increment As Integer = 0
    Private m_isTest As Boolean
    Private Delegate Sub ChangeImageTypeDelegate(ByVal type As SMSUtils.MessageType)
    Private Delegate Sub ShowSMSBalanceDelegate(ByVal balanceText As String)
    ''' <summary>
    ''' Raised from the Finally block of SendMessages, so it fires on the worker thread after every
    ''' run, including one with an empty queue.
    ''' </summary>
    Public Event SendCompleted()
    Private Delegate Sub SendEmailDelegate(ByVal recipient As String, ByVal message As String, ByVal bookingID As Integer)

    Enum SentResult As Integer
        Successful = 0
        Failed = 1
        LoadSettingsFailed = 2
    End Enum


#Region " Properties "

    ''' <summary>
    ''' If this is not positive when an email is sent, it is set to GlobalApp.UsUserID, and it keeps
    ''' that value for later messages.
    ''' </summary>
    Property useUserID As Integer


#End Region

#Region "Properties"

    ''' <summary>
    ''' Defaults to today and is passed to SendSMS.doSendSMS for every SMS.
    ''' </summary>
    Private m_SentDate As Date = Now.Date
    Public Property SentDate() As Date
        Get
            Return m_SentDate
        End Get
        Set(value As Date)
            m_SentDate = value
        End Set
    End Property

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Ignores a null message, empty content or a null recipient list, and raises the progress
    ''' maximum so that each SetProgress(1) call fills one step.
    ''' </summary>
    Public Sub AddMessage(ByVal Message As MyMessage)
        If Message Is Nothing Then Return
        If Message.Content.Length = 0 OrElse Message.SentTo Is Nothing Then Return
        If m_Messages Is Nothing Then m_Messages = New List(Of MyMessage)
        m_Messages.Add(Message)
        pgbStatus.Properties.Maximum = m_Messages.Count
    End Sub
    ReadOnly Property MessageCount As Integer
        Get
            If m_Messages Is Nothing Then Return 0
            Return m_Messages.Count
        End Get
    End Property
    ReadOnly Property Messages As List(Of MyMessage)
        Get
            Return m_Messages
        End Get
    End Property
    ''' <summary>
    ''' Unlike the single-message overload, this adds every item without filtering it.
    ''' </summary>
    Public Sub AddMessage(ByVal Messages As List(Of MyMessage))
        If Messages Is Nothing Then Return
        For Each Message As MyMessage In Messages
            If m_Messages Is Nothing Then m_Messages = New List(Of MyMessage)
            m_Messages.Add(Message)
            pgbStatus.Properties.Maximum = m_Messages.Count
        Next
    End Sub
    Private mRefreshBookingByID As Utils.RefreshBookingByID
    Public Property RefreshBookingByID As Utils.RefreshBookingByID
        Get
            Return mRefreshBookingByID
        End Get
        Set(value As Utils.RefreshBookingByID)
            mRefreshBookingByID = value
        End Set
    End Property
    Private mCurrentWorkingGridView As GridView
    Public Property CurrentWorkingGridView As GridView
        Get
            Return mCurrentWorkingGridView
        End Get
        Set(value As GridView)
            mCurrentWorkingGridView = value
        End Set
    End Property

    Private mRowhandle As Integer() = Nothing
    Public Property GridRowHandles As Integer()
        Get
            Return mRowhandle
        End Get
        Set(value As Integer())
            mRowhandle = value
        End Set
    End Property
    Private mExtraData As String = ""
    Public Property ExtraData As String
        Get
            Return mExtraData
        End Get
        Set(value As String)
            mExtraData = value
        End Set
    End Property

    Private m_SupplierContactIDs As List(Of SendSMSByContact) = Nothing
    Public Property SupplierContactIDs As List(Of SendSMSByContact)
        Get
            Return m_SupplierContactIDs
        End Get
        Set(value As List(Of SendSMSByContact))
            m_SupplierContactIDs = value
        End Set
    End Property
#Region "DoWork"
    ''' <summary>
    ''' Clears m_Started so that the stop button closes the form directly, then closes and disposes
    ''' the dialog once sending is done.
    ''' </summary>
    Private Sub RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)

        m_Started = False
        Me.Close()
        Me.Dispose()

    End Sub
    ''' <summary>
    ''' m_Started is set before sending so that the stop button only sets m_Stop and does not close
    ''' the form under a running worker.
    ''' </summary>
    Private Sub DoWorkEventHandler(sender As Object, e As DoWorkEventArgs)

        m_Started = True
        SendMessages()
        e.Result = "OK"

    End Sub
#End Region
    ''' <summary>
    ''' Each message is processed inside its own Try, so one failure is logged and counted without
    ''' ending the loop. DialogResult becomes OK only when nothing failed.
    ''' </summary>
    Private Sub SendMessages()
        Try
            If m_Messages Is Nothing OrElse m_Messages.Count = 0 Then Exit Sub
            If m_SentError Is Nothing Then m_SentError = New List(Of MyMessage)
            Dim failedCount As Integer = 0
            SetProgress(0)
            ' The counter counts every message in the queue, including ones already sent, so the
            ' label shows the position, for example "3/5".
            Dim counter As Object = 0
            Dim isSent As Boolean = False
            Dim recipient As String = ""
            For Each msg As MyMessage In m_Messages
                recipient = ""
                Try
                    ' Stop takes effect only between messages, so a send already under way always
                    ' finishes first.
                    If m_Stop Then Exit For
                    ' The address is captured before sending so that the error log can name the
                    ' recipient.
                    If msg.SentTo IsNot Nothing Then recipient = msg.SentTo(0).Address
                    counter += 1
                    setMessageCount(String.Format("{0}/{1}", counter, m_Messages.Count))
                    isSent = msg.isSent
                    ' Continue For still runs the Finally block, where isSent is True, so a
                    ' message sent earlier is shown as Sent and still moves the bar. It skips the
                    ' one-second pause.
                    If msg.isSent Then Continue For

                    ' The image box can only be changed on the UI thread.
                    If Me.InvokeRequired Then
                        Me.imgCurrentType.BeginInvoke(New ChangeImageTypeDelegate(AddressOf ChangeImageType), New Object() {msg.MsgType})
                    Else
                        ChangeImageType(msg.MsgType)
                    End If
                    SetStatus("Sending")
                    Select Case msg.MsgType
                        Case SMSUtils.MessageType.Email
                            setFormTitle("Email To: " & msg.SentTo(0).Address)
                            If Not useUserID > 0 Then useUserID = GlobalApp.UsUserID
                            Dim emailer As New EmailUtils(useUserID)
                            If emailer.isSTMPReady() Then
                                ' Blocks the worker until the async send completes. An empty
                                ' result means success; any other text leaves the message unsent,
                                ' and the Finally block counts it as failed without logging it.
                                Dim sendResult As String = emailer.SendEmail(msg).GetAwaiter().GetResult()
                                If sendResult.Length = 0 Then
                                    msg.isSent = True
                                    isSent = True
                                End If
                            Else
                                ' Throwing sends this message to the catch block, which logs the
                                ' error and saves an error result for it.
                                Throw New Exception("SMTP Server is not ready. Please check server, port, account")
                            End If
                        Case SMSUtils.MessageType.SMS
                            ' The balance is checked only once per dialog, and the flag is not
                            ' reset by a resend.
                            If Not mAlreadyCheckedSMSBalance Then
                                mAlreadyCheckedSMSBalance = True
                                Dim balance As Integer = 0
                                Dim hasBalance As Boolean = SendSMS.getSMSBalance(balance)
                                If hasBalance Then
                                    Dim balanceText As String = ""
                                    ' For example, a balance of 5 gives the "Down to 5" warning, 0
                                    ' or less gives the out-of-credit text, and 11 or more shows
                                    ' nothing. The send is attempted in every case.
                                    If balance > 0 And balance <= 10 Then
                                        balanceText = String.Format("Down to {0:#,##0} SMS credits. Top up your credit balance.", balance)
                                    ElseIf Not balance > 0 Then
                                        balanceText = "You are out of SMS credits. Top up your credit balance to send this message."
                                    End If
                                    If balanceText.Length > 0 Then
                                        If Me.InvokeRequired Then
                                            ' BeginInvoke queues the message box without waiting,
                                            ' so sending goes on while the warning is open.
                                            Me.BeginInvoke(New ShowSMSBalanceDelegate(AddressOf ShowSMSBalance), New Object() {balanceText})
                                        Else
                                            ShowSMSBalance(balanceText)
                                        End If
                                    End If
                                End If
                            End If
                            setFormTitle("SMS To: " & msg.SentToAsString(","))
                            If SendSMS.doSendSMS(msg, SentDate) Then
                                msg.isSent = True
                                isSent = True
                            End If
                        Case SMSUtils.MessageType.Push
                            setFormTitle("Push To: " & msg.SentTo(0).Address)
                            Dim pushSent As Boolean = Push.doSendPUSH(msg, "Operator365 Job Alert")
                            If pushSent Then
                                msg.isSent = True
                                isSent = True
                            End If
                    End Select
                Catch sendEx As Exception
                    ' isSent is still False here, so the Finally block counts this message as
                    ' failed.
                    Errors.LogError.Write(String.Format("SEND MESSAGES ERROR, JobId={0}, To={1}: {2}", msg.JobId, recipient, sendEx.ToString()), sendEx)
                    BookingSMSExtended.saveSentResult(msg, "ERROR:" & sendEx.Message, CType(msg.MsgType, SMSUtils.SMSLogMsgType))
                Finally
                    ' Runs on every path, so each processed message moves the progress bar by
                    ' exactly one step.
                    If Not isSent Then
                        failedCount += 1
                        m_SentError.Add(msg)
                        SetStatus("Failed")
                    Else
                        SetStatus("Sent")
                    End If
                    SetProgress(1)
                End Try
                ' Pauses one second between processed messages.
                Thread.Sleep(1000)
            Next
            If Not failedCount > 0 Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            Errors.LogError.Write("SEND MESSAGES ERROR: " & ex.ToString(), ex)
        Finally
            ' Clearing through the Messages property leaves MessageCount at 0 after a run. A
            ' resend works from m_SentError instead.
            If Messages IsNot Nothing Then Messages.Clear()
            RaiseEvent SendCompleted()
        End Try
    End Sub
    ''' <summary>
    ''' Needs m_Messages to exist, because the count label reads it. Each call creates a new
    ''' BackgroundWorker.
    ''' </summary>
    Private Sub StartSend()
        m_Stop = False

        ' Default to these
        Me.m_Started = False
        If Me.InvokeRequired Then
            ' The minimum is set here, while AddMessage sets the maximum.
            Me.pgbStatus.BeginInvoke(New methodVoidWithoutArgs(Sub()
                                                                   Me.pgbStatus.Properties.Minimum = 0
                                                               End Sub))
        Else
            Me.pgbStatus.Properties.Minimum = 0
        End If

        ' Disable resend button
        Me.SetError("")
        Me.SetStatus("")
        Me.enableResend(False)
        Me.setMessageCount(String.Format("{0} messages", m_Messages.Count))
        Dim backgroundTask As New BackgroundWorker
        AddHandler backgroundTask.DoWork, AddressOf DoWorkEventHandler
        AddHandler backgroundTask.RunWorkerCompleted, AddressOf RunWorkerCompleted
        backgroundTask.RunWorkerAsync()

    End Sub
    ''' <summary>
    ''' Copies the image from the matching picture control. Any other type leaves the current image
    ''' as it is.
    ''' </summary>
    Private Sub ChangeImageType(ByVal type As SMSUtils.MessageType)
        Select Case type
            Case SMSUtils.MessageType.Email
                Me.imgCurrentType.Image = Me.imgEmail.Image
            Case SMSUtils.MessageType.SMS
                Me.imgCurrentType.Image = Me.imgSMS.Image
            Case SMSUtils.MessageType.Push
                Me.imgCurrentType.Image = Me.imgPush.Image
        End Select
    End Sub
    Private Sub ShowSMSBalance(ByVal balanceText As String)

        XtraMessageBox.Show(balanceText, "SMS Credits", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Sub
    Private Sub setFormTitle(ByVal Title As String)
        If Me.InvokeRequired Then
            ' Unlike the other helpers, this uses Invoke, so the worker waits until the title has
            ' changed.
            Me.Invoke(New methodVoidWithoutArgs(Sub() Me.Text = Title))
        Else
            Me.Text = Title
        End If
    End Sub

    Private Sub SetError(ByVal status As String)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New methodVoidWithoutArgs(Sub() Me.lblError.Text = status))
        Else
            Me.lblError.Text = status
        End If
    End Sub
    Private Sub SetStatus(ByVal status As String)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New methodVoidWithoutArgs(Sub() Me.lblStatus.Text = status))
        Else
            Me.lblStatus.Text = status
        End If
    End Sub
    Private Sub enableResend(ByVal enable As Boolean)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New methodVoidWithoutArgs(Sub() Me.cmdResend.Enabled = enable))
        Else
            Me.cmdResend.Enabled = enable
        End If
    End Sub
    Private Sub setMessageCount(ByVal status As String)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New methodVoidWithoutArgs(Sub() Me.bbiMessageCount.Text = status))
        Else
            Me.bbiMessageCount.Text = status
        End If
    End Sub
    ''' <returns>Empty of '' if SMTP Server OK. Or an error msg !='' if not OK</returns>
    ''' <remarks></remarks>
    Public Shared Function isSMTPOK() As String

        ' Uses the global user and not useUserID, so the result can differ from what an email send
        ' in this dialog would find.
        Dim s = New EmailUtils(GlobalApp.UsUserID)
        If s.isSTMPReady() Then
            Return ""
        End If
        Return "SMTP Server is not ready. Please check Server, Port, User Name, Passwords"

    End Function
    ''' <summary>
    ''' Runs on the UI thread and applies m_increment. DoEvents pumps pending messages so the bar
    ''' repaints.
    ''' </summary>
    Private Sub SetProgress(ByVal sender As Object, ByVal e As EventArgs)
        If m_IsError = False Then
            pgbStatus.Increment(m_increment)
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub
    ''' <summary>
    ''' The step is stored in a field and read only when the queued call runs, not when it was
    ''' queued. Any exception is swallowed so that a progress failure never stops sending.
    ''' </summary>
    Private Sub SetProgress(ByVal Increment As Integer)
        Try
            If m_IsError = False Then
                m_increment = Increment
                If pgbStatus.InvokeRequired Then
                    pgbStatus.BeginInvoke(New EventHandler(AddressOf SetProgress))
                Else
                    SetProgress(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        ' Sending starts as soon as the form is first shown.
        Me.StartSend()
    End Sub
    Private m_Stop As Boolean = False
    ''' <summary>
    ''' Clearing the failure list means nothing is left to resend. The form closes at once only when
    ''' no worker is running; otherwise the worker sees m_Stop before the next message.
    ''' </summary>
    Private Sub BaseButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BaseButton1.Click
        m_Stop = True
        If Not m_SentError Is Nothing Then
            Me.m_SentError.Clear()
        End If

        If m_Started = False Then
            Me.Close()
        End If
    End Sub
    Private Sub cmdResend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResend.Click
        If Not m_SentError Is Nothing AndAlso Me.m_SentError.Count > 0 Then
            ' The failed messages replace the queue. Their isSent flag is still False, so each one
            ' is sent again.
            m_Messages.Clear()
            m_Messages.AddRange(Me.m_SentError)
            m_SentError.Clear()
            Me.StartSend()
        End If
    End Sub
    Dim m_Started As Boolean = False
    Private mAlreadyCheckedSMSBalance As Boolean = False
    Public mReportSendingStatus As Boolean = False
    ''' <summary>
    ''' Hiding the form does not stop the worker, and the tray icon can bring the form back.
    ''' </summary>
    Private Sub BaseButton2_Click(sender As Object, e As EventArgs) Handles BaseButton2.Click
        NotifyIcon1.Visible = True
        Me.Hide()

    End Sub
    Private Sub NotifyIcon1_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIcon1.DoubleClick
        ' The form may already be disposed by RunWorkerCompleted, and showing it then would fail.
        If Not Me.IsDisposed Then
            Me.Show()
        End If
        NotifyIcon1.Visible = False

    End Sub
    Private Sub SendMessageDialog_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Hides the tray icon so it does not stay visible after the dialog closes.
        NotifyIcon1.Visible = False
    End Sub
End Class
