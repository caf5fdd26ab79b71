Imports System.IO
Imports System.Net
Imports System.Threading
Imports Aldatec.Library.SMSUtils
Imports DevExpress.XtraEditors

' Mailing a worksheet, the communication log, SMS, the support ticket,
' the update check, the internet status and error reporting, against the host stand-in.
Public Class CommsTests
    Inherits FormAccess
    Implements IClassFixture(Of HostStandInFixture), IDisposable

    Private ReadOnly hosts As HostStandInFixture
    ''' <summary>
    ''' Keeps, per setting key, the value SetAppSetting returned when it was changed. Dispose writes
    ''' each one back after every test.
    ''' </summary>
    Private ReadOnly saved As New Dictionary(Of String, String)

    Public Sub New(fixture As HostStandInFixture)
        hosts = fixture
        LoginAsAdministrator()
        ' Each entry is "setting|host/path", prefixed with Base so every provider, probe, update,
        ' helpdesk and error-tracker call reaches the host process.
        For Each key In {"SMSAPI.SMSBroadcast|api.smsbroadcast.com.au/api-adv.php", "ConnectionCheck.Address|www.google.com.au", "AutoUpdate.Address|update.example",
                         "Helpdesk.Tickets|helpdesk.example/tickets.xml", "Bugsnag.Endpoint|notify.bugsnag.com",
                         "SMSAPI.SMSGlobal|api.smsglobal.com/http-api.php", "SMSAPI.SMSGlobalMXT|api.smsglobal.com/v2/sms", "SMSAPI.TextMagic|rest.textmagic.com/api/v2", "SMSAPI.MessageMedia|api.messagemedia.com/v1", "SMSAPI.Clickatel|api.clickatell.com/http",
                         "SMSAPI.OneSignal|onesignal.com/api/v1"}
            saved(key.Split("|"c)(0)) = SetAppSetting(key.Split("|"c)(0), hosts.Base & "/" & key.Split("|"c)(1))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each kv In saved
            SetAppSetting(kv.Key, kv.Value)
        Next
    End Sub

    Private Shared Function LastLog(jobId As Long) As DataRow
        ' Returns the first row of today's log for the job, or Nothing. Each test makes a new job,
        ' so that row belongs to the send under test.
        Return BookingSMSExtended.SearchSMSLog(Today, Today).Select("jobid=" & jobId).FirstOrDefault()
    End Function

    Private Shared Function WaitFor(condition As Func(Of Boolean)) As Boolean
        ' Polls up to 200 times at 50 ms, about ten seconds. Application.DoEvents runs posted
        ' window work in between, and the result is False on timeout rather than an exception.
        For i = 1 To 200
            If condition() Then Return True
            Application.DoEvents()
            Thread.Sleep(50)
        Next
        Return False
    End Function

    Private Function Received(folder As String, text As String) As String
        Dim dir = Path.Combine(hosts.DataDir, folder)
        ' Waits until some file in that data subfolder contains the text. It then returns the
        ' first such file's content, or Nothing after the timeout. If the folder never appeared,
        ' GetFiles throws.
        WaitFor(Function() Directory.Exists(dir) AndAlso Directory.GetFiles(dir).Any(Function(f) File.ReadAllText(f).Contains(text)))
        Return Directory.GetFiles(dir).Select(AddressOf File.ReadAllText).FirstOrDefault(Function(t) t.Contains(text))
    End Function

    <Fact>
    Public Sub EmailWorksheetMailsThePdfToTheSupplierAndLogsIt()
        ' The SMTP port is read from the arguments of the fixture's private mHost process, since
        ' the fixture exposes no property for it.
        Dim smtpPort = CInt(Text.RegularExpressions.Regex.Match(Ctl(Of Process)(hosts, "mHost").StartInfo.Arguments, "--smtp (\d+)").Groups(1).Value)
        ' Ticks make the address unique, so this test's mail can be told apart from any other mail
        ' in the folder.
        Dim email = "supplier" & Now.Ticks & "@example.com"
        Dim supplierId = NewID("insert into Supplier (Name, Email, Active) values (@p0, @p1, 1)", "Mail supplier", email)
        Dim jobId = Job.Save(New Job With {.JobStatusID = 2, .JobPriorityID = 1, .DTSDate = Today, .SupplierId = supplierId, .Description = "Mail pump"}, GlobalApp.UsUserID)
        ' A sender address is filled in only when the administrator has none, leaving an existing
        ' one alone.
        Scalar("update [User] set Email = 'admin@example.com' where UserID = @p0 and ifnull(Email, '') = ''", GlobalApp.UsUserID)
        ' Mail goes to the host process's SMTP port. The Finally block sets the port back to 2525.
        Scalar("update SMTPSetting set Port = @p0", smtpPort)
        Dim old = SynchronizationContext.Current
        ' A Windows Forms context makes the main form's posted continuations run on this thread
        ' during DoEvents. The old context is restored in Finally.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Try
            TestDatabase.EnsureUserSettings()
            Using main As New AldatecMain()
                Run(main, "LoadSettings")
                ' The grid loads asynchronously, so WaitForLoaders must finish before the job's
                ' row can be found and focused.
                Run(main, "LoadBookingsByBookingTabPageLayout", AldatecMain.JobLayout.CurrentJobs)
                WaitForLoaders(main)
                Dim view = CType(main.CurrentGrid.DefaultView, DevExpress.XtraGrid.Views.Grid.GridView)
                view.FocusedRowHandle = view.LocateByValue("JobId", jobId)
                ' Registered before the click opens the mail dialog. The handler fills subject and
                ' body on the first tab's ctrEmail and presses send.
                OnDialog(Of frmEmail)(Sub(f)
                                          Dim mail = CType(Ctl(Of DevExpress.XtraTab.XtraTabControl)(f, "XtraTabControl1").TabPages(0).Controls(0), ctrEmail)
                                          mail.Subject = "Worksheet"
                                          mail.Content = "The worksheet is attached."
                                          Press(f, "cmdSend")
                                      End Sub)
                ' The click handler is called directly with Nothing for sender and event
                ' arguments; it works from the focused grid row.
                Run(main, "cmdEmailWorkSheet_ItemClick", Nothing, Nothing)
            End Using
        Finally
            SynchronizationContext.SetSynchronizationContext(old)
            Scalar("update SMTPSetting set Port = 2525")
        End Try
        ' The recipient in angle brackets matches the address as it appears in the raw message
        ' headers.
        Dim message = Received("mail", "<" & email & ">")
        ' The temporary folder may hold an older worksheet of that job: the code then numbers the name.
        Assert.Matches("filename=""Worksheet " & jobId & "( \(\d+\))?\.pdf""", message)
        Assert.Contains("JVBERi", message)
        ' The send is also written to the communication log with the status "OK".
        Assert.Equal("OK", LastLog(jobId)("SMSSentStatus"))
    End Sub

    <Fact>
    Public Sub AttachmentIsRemovedWithTheDeleteButtonOfItsFileNameCell()
        Dim file = Path.Combine(Path.GetTempPath(), Unique("attachment") & ".txt")
        IO.File.WriteAllText(file, "x")
        Using host As New Form(), mail As New ctrEmail()
            host.Controls.Add(mail)
            mail.InitMe(0, EmailAttachmentSources.FromFiles, "", New List(Of String) From {file})
            host.Show()
            Dim view = Ctl(Of DevExpress.XtraGrid.Views.Grid.GridView)(mail, "vwFile")
            ' The filename cell's editor has to be open before its buttons exist. The delete
            ' button is found by its Tag, not its position.
            view.FocusedColumn = view.Columns("filename")
            view.ShowEditor()
            Dim editor = CType(view.ActiveEditor, ButtonEdit)
            editor.PerformClick(editor.Properties.Buttons.Single(Function(b) CStr(b.Tag) = "delete"))
            Assert.Equal(0, view.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub CommunicationLogListsTheMessagesSentInItsDates()
        Dim jobId = NewJob(2, Today)
        ' CreateMessage returns a collection. Its first message is logged as a sent email with
        ' status "OK", so the log window has a row for this job.
        Dim msg = MyMessage.CreateMessage(jobId, 0, "log" & jobId & "@example.com", "Logged message", MessageTypeExt.SupplierEmail, True, "Subject")(0)
        BookingSMSExtended.saveSentResult(msg, "OK", SMSLogMsgType.Email)
        Using f As New Aldatec.frmSMSLog()
            f.Show()
            Dim rows = CType(Ctl(Of DevExpress.XtraGrid.GridControl)(f, "griSMSLog").DataSource, DataTable).Select("jobid=" & jobId)
            Assert.Equal("log" & jobId & "@example.com", rows.Single()("SentTo"))
            ' sentby holds the logged-in user's name.
            Assert.Equal("Administrator", rows.Single()("sentby"))
            ' Moving the start date to tomorrow and searching again must drop today's row.
            Ctl(Of DateEdit)(f, "dSentFrom").EditValue = Today.AddDays(1)
            Press(f, "cmdSearch")
            Assert.Empty(CType(Ctl(Of DevExpress.XtraGrid.GridControl)(f, "griSMSLog").DataSource, DataTable).Select("jobid=" & jobId))
        End Using
    End Sub

    <Fact>
    Public Sub SmsGoesThroughTheProviderWarnsOfLowCreditAndFailsWithNone()
        ' The host keeps an account's credits in a file named provider-account. It starts at 1 so
        ' the first send succeeds and uses it up.
        Dim account = "sms" & Now.Ticks, credit = Path.Combine(hosts.DataDir, "credits", "smsbroadcast-" & account & ".txt")
        Directory.CreateDirectory(Path.GetDirectoryName(credit))
        File.WriteAllText(credit, "1")
        ' The Finally block clears these settings again.
        Scalar("update SystemSetting set SMSAccountID = 'SMSBROADCAST', SMSUsername = @p0, SMSPassword = 'secret'", account)
        Dim jobId = NewJob(2, Today), warned = False
        Dim old = SynchronizationContext.Current
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Try
            Dim dialog As New SendMessageDialog()
            ' The number is given with spaces, yet the log shows "0400000001", so spaces are
            ' removed before sending.
            dialog.AddMessage(MyMessage.CreateMessage(jobId, 0, "0400 000 001", "Pump due", MessageTypeExt.OperatorSMS, False, , , "0400111222"))
            ' The low-credit warning is a form titled "SMS Credits". Answering OK lets the send go
            ' on, and warned records that it was shown.
            OnDialog(Of Form)(Sub(f)
                                  warned = True
                                  f.DialogResult = DialogResult.OK
                              End Sub, "SMS Credits")
            ' The dialog sends, then disposes itself; the wait gives it about ten seconds.
            dialog.Show()
            Assert.True(WaitFor(Function() dialog.IsDisposed))
            Assert.True(warned)
            Assert.StartsWith("OK: 0400000001", CStr(LastLog(jobId)("SMSSentStatus")))
            ' One send used the one credit: the file went from 1 to 0.
            Assert.Equal("0", File.ReadAllText(credit))

            Dim again = MyMessage.CreateMessage(jobId, 0, "0400000002", "Pump due", MessageTypeExt.OperatorSMS, False, , , "0400111222")(0)
            ' With no credit left, doSendSMS returns False and logs the refusal instead of
            ' throwing.
            Assert.False(SendSMS.doSendSMS(again, Now))
            Assert.Contains("Insufficient credits", CStr(LastLog(jobId)("SMSSentStatus")))
        Finally
            SynchronizationContext.SetSynchronizationContext(old)
            Scalar("update SystemSetting set SMSAccountID = NULL, SMSUsername = NULL, SMSPassword = NULL")
        End Try
    End Sub

    <Fact>
    Public Sub EachSmsProviderIsCalledThroughItsWebApiAndItsAnswerIsLogged()
        ' Provider, its name at the stand-in, then what its answer holds with one credit left and with none.
        For Each provider In {"SMSGLOBAL|smsglobal|OK: 0|Insufficient credit", "TEXTMAGIC|textmagic|""messageId""|Insufficient balance",
                              "MESSAGEMEDIA|messagemedia|queued|Insufficient credit", "CLICKATEL|clickatell|ID: |No Credit Left", "SMSGLOBALMXT|smsglobal|processing|(402)"}
            ' The fields are the SystemSetting account id, the name the host uses in credit file
            ' names, the answer text with one credit and the answer text with none. A fresh
            ' account per provider restarts its credit at 1.
            Dim f = provider.Split("|"c), account = "sms" & Now.Ticks
            Dim credit = Path.Combine(hosts.DataDir, "credits", f(1) & "-" & account & ".txt")
            Directory.CreateDirectory(Path.GetDirectoryName(credit))
            File.WriteAllText(credit, "1")
            Scalar("update SystemSetting set SMSAccountID = @p0, SMSAppID = 3851, SMSUsername = @p1, SMSPassword = 'secret'", f(0), account)
            Try
                ' The first send uses the single credit and the second finds none. Each send gets
                ' its own job so LastLog reads its row.
                For Each expected In {f(2), f(3)}
                    Dim jobId = NewJob(2, Today)
                    SendSMS.doSendSMS(MyMessage.CreateMessage(jobId, 0, "0400000001", "Pump due", MessageTypeExt.OperatorSMS, False, , , "0400111222")(0), Now)
                    Assert.Contains(expected, CStr(LastLog(jobId)("SMSSentStatus")))
                Next
            Finally
                ' Runs once per provider, so a failed assertion still leaves the settings cleared
                ' for the next provider and for other tests.
                Scalar("update SystemSetting set SMSAccountID = NULL, SMSAppID = NULL, SMSUsername = NULL, SMSPassword = NULL")
            End Try
        Next
    End Sub

    <Fact>
    Public Sub PushGoesOutWithTheAppOfThePushAccountAndFailsWithoutOne()
        ' Sends a push to "op17" and returns whether it succeeded. Both calls below use a new job
        ' so each log row can be read on its own.
        Dim push = Function(jobId As Long) Aldatec.Library.Push.doSendPUSH(MyMessage.CreateMessage(jobId, 0, "op17", "Pump due", MessageTypeExt.OperatorSMS, False, , , "0400111222")(0))
        Scalar("update SystemSetting set PushBox_APPID = 7, PushBox_Secret = 'rest-key'")
        Try
            Dim jobId = NewJob(2, Today)
            Assert.True(push(jobId))
            Assert.StartsWith("OK:", CStr(LastLog(jobId)("SMSSentStatus")))
            ' Without an app id the push is refused, and the host's answer text is written to the
            ' log.
            Scalar("update SystemSetting set PushBox_APPID = NULL")
            jobId = NewJob(2, Today)
            Assert.False(push(jobId))
            Assert.Contains("app_id not found", CStr(LastLog(jobId)("SMSSentStatus")))
        Finally
            Scalar("update SystemSetting set PushBox_APPID = NULL, PushBox_Secret = NULL")
        End Try
    End Sub

    <Fact>
    Public Sub SupportTicketIsPostedAsXmlWithBasicAuthentication()
        ' Angle brackets in the description check that it is XML-escaped. Ticks keep it unique
        ' among stored tickets.
        Dim description = "Pump <" & Now.Ticks & "> leaks"
        ' The account is "user:password". The expected header below is the Base64 of these ASCII
        ' bytes, as Basic authentication defines.
        Dim account = "desk" & Now.Ticks & "@helpdesk.example:" & Utils.ReadConfig("Helpdesk.Password")
        ' Recorded in saved so Dispose puts the user back.
        saved("Helpdesk.User") = SetAppSetting("Helpdesk.User", account.Split(":"c)(0))
        Using f As New Aldatec.SubmitTicket()
            f.Show()
            ' Selecting index 3 must appear as priority-id 3 in the posted XML.
            Ctl(Of ComboBoxEdit)(f, "comboPriority").SelectedIndex = 3
            Ctl(Of MemoEdit)(f, "memoDescription").Text = description
            Press(f, "btnSubmit")
            Assert.Equal("Status: ticket created!", Ctl(Of Control)(f, "lStatus").Text)
        End Using
        ' The stored XML holds the escaped description, so the escaped text is what gets searched.
        Dim ticket = Received(Path.Combine("store", "helpdesk.example", "tickets"), System.Security.SecurityElement.Escape(description))
        Assert.Contains("<priority-id>3</priority-id>", ticket)
        ' The requests folder keeps raw request headers, where the Authorization header can be
        ' checked.
        Assert.Contains("Authorization: Basic " & Convert.ToBase64String(Text.Encoding.ASCII.GetBytes(account)), Received("requests", System.Security.SecurityElement.Escape(description)))
    End Sub

    ''' <summary>Keeps what the update check posts to the window's thread (the offer) instead of running it.</summary>
    Private Class OfferRecorder
        Inherits SynchronizationContext
        Public Offers As Integer
        ''' <summary>
        ''' Post only counts and drops the callback, so no offer window opens. Interlocked is used
        ''' because the update check may post from another thread.
        ''' </summary>
        Public Overrides Sub Post(d As SendOrPostCallback, state As Object)
            Interlocked.Increment(Offers)
        End Sub
    End Class

    <Fact>
    Public Sub UpdateCheckOffersOnlyANewerVersion()
        Dim recorder As New OfferRecorder(), old = SynchronizationContext.Current
        TestDatabase.EnsureUserSettings()
        Using main As New AldatecMain()
            ' Installed after AldatecMain is built, so building the form does not replace it with
            ' its own context.
            SynchronizationContext.SetSynchronizationContext(recorder)
            Try
                Run(main, "checkForNewVersion", "Comms")
                ' With no feed stored, the request is answered with 404. The second of waiting
                ' lets any stray offer arrive before asserting none came.
                Assert.NotNull(Received("requests", "/update.example/Comms/M365/AutoUpdate.xml -> 404"))
                Thread.Sleep(1000)
                Assert.Equal(0, recorder.Offers)
                Using c As New WebClient()
                    c.UploadString(hosts.Base & "/update.example/Comms/M365/AutoUpdate.xml", "PUT", "<item><version>99.0.0.0</version><url>" & hosts.Base & "/update.example/setup.exe</url></item>")
                End Using
                Run(main, "checkForNewVersion", "Comms")
                Assert.True(WaitFor(Function() recorder.Offers = 1))
            Finally
                SynchronizationContext.SetSynchronizationContext(old)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub InternetStatusIsOnWhenTheProbeAnswersAndOffWhenNot()
        TestDatabase.EnsureUserSettings()
        Using main As New AldatecMain()
            ' The argument array with one Nothing element passes a single Nothing argument.
            ' Passing Nothing alone would hand Run a null argument list instead.
            Run(main, "CheckConnectionState", New Object() {Nothing})
            Assert.Equal("On", Ctl(Of DevExpress.XtraBars.BarStaticItem)(main, "InternetBarStaticItem").Caption)
            ' Nothing listens on loopback port 1, so the probe fails. Dispose restores the address
            ' because this key is in saved.
            SetAppSetting("ConnectionCheck.Address", "http://127.0.0.1:1/")
            Run(main, "CheckConnectionState", New Object() {Nothing})
            Assert.Equal("Off", Ctl(Of DevExpress.XtraBars.BarStaticItem)(main, "InternetBarStaticItem").Caption)
        End Using
    End Sub

    <Fact>
    Public Sub LoggedErrorsReachTheErrorTracker()
        ' A GUID makes the message unique, so the report found in the error tracker's store is
        ' this one.
        Dim mark = "comms error " & Guid.NewGuid().ToString("N")
        Errors.LogError.Write(New InvalidOperationException(mark))
        Assert.NotNull(Received(Path.Combine("store", "notify.bugsnag.com"), mark))
    End Sub

End Class
