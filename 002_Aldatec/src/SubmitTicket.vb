Imports DevExpress.XtraEditors
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization
Imports Aldatec.Library.Errors
Imports Aldatec.Library

Public Class SubmitTicket

    ''' <summary>
    ''' Pairs the numeric id that is sent to the helpdesk with the text shown in the priority combo,
    ''' which displays items through ToString.
    ''' </summary>
    Private Class PriorityObject
        Public _priorityID As Integer = -1
        Public _priorityName As String = String.Empty

        Public Sub New(ByVal id As Integer, ByVal name As String)
            _priorityID = id
            _priorityName = name
        End Sub

        Public Overrides Function ToString() As String
            Return _priorityName
        End Function
    End Class

    ''' <summary>
    ''' Falls back to the built-in tickets URL only when the Helpdesk.Tickets setting is empty.
    ''' </summary>
    Private _linkToRESTWebService As String = If(Utils.ReadConfig("Helpdesk.Tickets") <> "", Utils.ReadConfig("Helpdesk.Tickets"), "http://helpdesk.example/tickets.xml")
    Private _user As String = Utils.ReadConfig("Helpdesk.User")
    Private _password As String = Utils.ReadConfig("Helpdesk.Password")
    ''' <summary>
    ''' Holds the form height captured at load, so the details toggle can return to it.
    ''' </summary>
    Private _collapsedHeight As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The items are added in id order, so each combo index equals its priority id, and index 0 is
    ''' the "No priority set" placeholder.
    ''' </summary>
    Private Sub LoadPriorityItems()
        comboPriority.Properties.Items.Add(New PriorityObject(0, "No priority set"))
        comboPriority.Properties.Items.Add(New PriorityObject(1, "Low"))
        comboPriority.Properties.Items.Add(New PriorityObject(2, "Normal"))
        comboPriority.Properties.Items.Add(New PriorityObject(3, "High"))
        comboPriority.Properties.Items.Add(New PriorityObject(4, "Urgent"))
    End Sub

    ''' <summary>
    ''' A ticket needs a real priority and a non-empty description; on an exception the catch path
    ''' ends without a Return, so the function yields the default False.
    ''' </summary>
    Private Function IsFormValid() As Boolean
        Try
            ' Index 0 is the placeholder; index -1 (nothing selected) passes here but is caught by
            ' the null check below.
            If comboPriority.SelectedIndex = 0 Then Return False
            Dim selectedItem As PriorityObject = TryCast(comboPriority.SelectedItem, PriorityObject)
            If selectedItem Is Nothing Then Return False
            If String.IsNullOrEmpty(memoDescription.Text) Then Return False
            Return True
        Catch ex As Exception
            LogError.Write(ex.Message & ControlChars.NewLine & ex.StackTrace)
            XtraMessageBox.Show("System error validating ticket.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Builds the XML body for the signed-in user, returning an empty string if no priority item is
    ''' selected or the user record is not found.
    ''' </summary>
    Private Function GenerateRequest() As String
        Dim selectedItem As PriorityObject = TryCast(comboPriority.SelectedItem, PriorityObject)
        If selectedItem Is Nothing Then Return String.Empty
        Dim currentUser As User = User.GetObject(GlobalApp.UsUserID)
        If currentUser IsNot Nothing Then Return GenerateRequest(currentUser.UserName, currentUser.Email, selectedItem._priorityID, memoDescription.Text)
        Return String.Empty
    End Function

    ''' <summary>
    ''' The description, name and email go through SecurityElement.Escape, so characters such as
    ''' &amp;, &lt; and &gt; become entities and cannot break the element structure; the priority is
    ''' an integer and is written unescaped.
    ''' </summary>
    Private Function GenerateRequest(ByVal requesterName As String, ByVal requesterEmail As String, ByVal priority As Integer, ByVal description As String) As String
        Dim NewLine As String = Environment.NewLine
        Dim xmlRequest As New StringBuilder("<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & "?>")
        xmlRequest.Append(NewLine)
        xmlRequest.Append("<ticket>")
        xmlRequest.Append(NewLine)
        xmlRequest.Append(String.Format("<description>{0}</description>", System.Security.SecurityElement.Escape(description)))
        xmlRequest.Append(NewLine)
        xmlRequest.Append(String.Format("<priority-id>{0}</priority-id>", priority))
        xmlRequest.Append(NewLine)
        xmlRequest.Append(String.Format("<requester-name>{0}</requester-name>", System.Security.SecurityElement.Escape(requesterName)))
        xmlRequest.Append(NewLine)
        xmlRequest.Append(String.Format("<requester-email>{0}</requester-email>", System.Security.SecurityElement.Escape(requesterEmail)))
        xmlRequest.Append(NewLine)
        xmlRequest.Append("</ticket>")
        ' XMLParser.IndentXMLString receives the assembled document string and its result is what
        ' gets sent.
        Dim p As New XMLParser
        Return p.IndentXMLString(xmlRequest.ToString)
    End Function

    ''' <summary>
    ''' Validates the form, POSTs the ticket XML, and passes the HTTP response to
    ''' SetTicketCreationResponse.
    ''' </summary>
    Private Sub SubmitNewTicket()
        Cursor.Current = Cursors.WaitCursor
        If Not IsFormValid() Then Exit Sub
        Try
            Dim xmlRequest As String = GenerateRequest()
            ' The body is encoded once here so that ContentLength and the written bytes agree.
            Dim requestFileBytes As Byte() = System.Text.UTF8Encoding.UTF8.GetBytes(xmlRequest)
            ' configure the request object
            Dim sendFileRequest As HttpWebRequest
            sendFileRequest = TryCast(HttpWebRequest.Create(_linkToRESTWebService), HttpWebRequest)
            sendFileRequest.Method = "POST"                                        ' POST method
            sendFileRequest.ContentType = "application/xml; charset=utf-8"    ' type of data we send: in this case xml
            ' The length counts bytes, not characters: a description "café" adds 5 UTF-8 bytes,
            ' not 4.
            sendFileRequest.ContentLength = requestFileBytes.Length                ' length of data we send
            ' The authentication header will be appened to the request's header collection
            Dim authenticationHeader As String = _user & ":" & _password
            Dim credentials As New CredentialCache()
            ' The credential cache only answers a server challenge, while the header added below
            ' sends Basic credentials with the first request.
            credentials.Add(New Uri(_linkToRESTWebService), "Basic", New System.Net.NetworkCredential(_user, _password))
            sendFileRequest.Credentials = credentials
            ' The header value is "Basic " followed by Base64 of the ASCII bytes of
            ' "user:password".
            sendFileRequest.Headers.Add("Authorization", "Basic " + Convert.ToBase64String((New System.Text.ASCIIEncoding).GetBytes(authenticationHeader)))
            ' HTTP POST is done here
            Using sendFileRequestStream As Stream = sendFileRequest.GetRequestStream()
                sendFileRequestStream.Write(requestFileBytes, 0, requestFileBytes.Length)
            End Using
            ' WEB-RESPONSE is captured here      
            Using sendFileResponse As HttpWebResponse = TryCast(sendFileRequest.GetResponse(), HttpWebResponse)
                'set the response status
                SetTicketCreationResponse(sendFileResponse)
            End Using
            sendFileRequest = Nothing
        Catch ex As Exception
            LogError.Write(ex.Message & ControlChars.NewLine & ex.StackTrace)
            XtraMessageBox.Show("System error sending request.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' GetResponse raises a WebException for error statuses, which the caller's catch handles, so
    ''' this method only sees completed responses.
    ''' </summary>
    Private Sub SetTicketCreationResponse(ByVal response As HttpWebResponse)
        Try
            If response IsNot Nothing Then
                ' Only 201 Created counts as success; any other status leaves the form unchanged.
                Dim ticketCreated As Boolean = (response.StatusCode = HttpStatusCode.Created)
                Dim statusDescription As String = response.StatusDescription
                Dim headerCollection As WebHeaderCollection = response.Headers
                ' The Location header is shown to the user as the address of the new ticket; it is
                ' Nothing if the server omits it.
                Dim location As String = headerCollection.Item("Location")
                If ticketCreated Then
                    lStatus.Text = "Status: ticket created!"
                    memoStatus.Text = "Status: ticket created!" & Environment.NewLine & _
                    "Description: " & statusDescription & Environment.NewLine & _
                    "Location: " & location
                    lStatus.Visible = True
                    ' After success, the status memo becomes read-only, the details button
                    ' appears, and Submit is disabled, so a second submission cannot happen from
                    ' this form.
                    memoStatus.Properties.ReadOnly = True
                    btnDetails.Visible = True
                    btnSubmit.Enabled = False
                End If
            End If
        Catch ex As Exception
            LogError.Write(ex.Message & ControlChars.NewLine & ex.StackTrace)
            XtraMessageBox.Show("System error sending request.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SubmitTicket_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The height is captured before any expansion, so it is the size that the details toggle
        ' treats as collapsed.
        _collapsedHeight = Height
        LoadPriorityItems()
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSubmit.Click
        SubmitNewTicket()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        ' Setting DialogResult tells a caller of ShowDialog that the form was cancelled.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub btnDetails_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDetails.Click
        ' Toggles between the collapsed height and 400: with a collapsed height of 250, the first
        ' click gives 400 and the next click gives 250 again.
        Height = CInt(IIf(Height = _collapsedHeight, 400, _collapsedHeight))
    End Sub

End Class
