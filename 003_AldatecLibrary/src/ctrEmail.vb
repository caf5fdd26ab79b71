' Composes an email in a user control: recipients, CC, subject, a plain-text or HTML body, and a
' grid of attachment file paths. InitMe has to run first, because it builds the attachment table
' that the grid binds to and that the Attachments property and the grid handlers later read and
' change. Each row's filename cell gets its own copy of cmdSelectTemplate, and its button clicks
' add, open or delete attachments depending on the button Tag. The To and CC boxes open a contact
' picker only when a customer, supplier or site address id was supplied. isValid checks the fields
' before the caller sends.
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraTab
Imports System.IO
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.ImageCollectionStreamer
Imports DevExpress.XtraBars.Commands
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base

Public Class ctrEmail
#Region "Private"
    ''' <summary>
    ''' Backing table of the attachment grid; it stays Nothing until InitMe runs, so Attachments and
    ''' the grid handlers depend on InitMe having been called.
    ''' </summary>
    Private mAttachments As DataTable
    Private m_attachmentSource As SMSUtils.EmailAttachmentSources
    Private mCustomerId As Long = 0
    Private mSuppplierID As Long = 0
    Private mSiteAddressID As Long = 0
    Private mBookingId As Long = 0
    Private _allowHTML As Boolean
    ''' <summary>
    ''' Filename-cell editors keyed by row handle as text, so each row keeps its own Add button
    ''' visibility instead of sharing one repository item.
    ''' </summary>
    Private tokenEditControlsCached As New Dictionary(Of String, RepositoryItemButtonEdit)
#End Region

#Region "Implementation"
    ''' <summary>
    ''' Rebuilds the attachment table on every call, dropping earlier rows. Only paths in Files that
    ''' exist on disk right now are added, and missing ones are skipped silently. A Nothing or empty
    ''' list leaves the table with no rows. Added rows start unselected with an empty group name.
    ''' </summary>
    Public Sub InitMe(ByVal bookingId As Long, ByVal attachmentSource As SMSUtils.EmailAttachmentSources, AttachmentLocation As String, Optional ByVal Files As List(Of String) = Nothing, Optional ByVal CustomerId As Long = 0, Optional SupplierID As Long = 0, Optional ByVal SiteAddressId As Long = 0)
        mBookingId = bookingId
        mCustomerId = CustomerId
        mSuppplierID = SupplierID
        mSiteAddressID = SiteAddressId
        m_attachmentSource = attachmentSource
        mAttachments = New DataTable
        mAttachments.Columns.Add("isselected", GetType(Boolean))
        mAttachments.Columns.Add("filename", GetType(String))
        mAttachments.Columns.Add("displayname", GetType(String))
        mAttachments.Columns.Add("groupname", GetType(String))
        mAttachments.Columns.Add("operator_asset", GetType(String))
        mAttachments.Columns.Add("portfolio_type", GetType(String))
        mAttachments.Columns.Add("expirydate", GetType(Date))
        mAttachments.Columns.Add("isExpired", GetType(Boolean))
        If Not Files Is Nothing AndAlso Files.Count > 0 Then
            For Each File As String In Files
                If System.IO.File.Exists(File) Then
                    Dim dr As DataRow = mAttachments.NewRow
                    dr("isselected") = False
                    dr("filename") = File
                    dr("displayname") = Path.GetFileName(File)
                    dr("groupname") = ""
                    mAttachments.Rows.Add(dr)
                End If
            Next
        End If
        ' "isExpired1" is a grid column with no matching table column; _CustomDrawCell paints it
        ' from the table's isExpired value.
        Me.griFile.DataSource = mAttachments
        vwFile.Columns("isExpired1").Visible = False
        vwFile.Columns("groupname").GroupIndex = -1
        vwFile.Columns("groupname").Visible = False
        vwFile.Columns("isselected").Visible = False
        vwFile.Columns("isselected").OptionsColumn.ShowInCustomizationForm = False
        vwFile.Columns("operator_asset").Visible = False
        vwFile.Columns("portfolio_type").Visible = False
        vwFile.Columns("expirydate").Visible = False
        loWHS.Visibility = LayoutVisibility.Never
        ' With no customer, supplier or site address id the picker buttons are removed, matching
        ' the same id checks in txtSendTo_ButtonClick and txtBCC_ButtonClick.
        If CustomerId <= 0 AndAlso SupplierID <= 0 AndAlso SiteAddressId <= 0 Then
            txtSendTo.Properties.Buttons.Clear()
            txtCC.Properties.Buttons.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Gives the left pane 60% of the control width; a control 1000 px wide puts the splitter at
    ''' 600.
    ''' </summary>
    Public Sub Adjust()
        spSplitLeft.Position = CInt(Me.Width * 0.6)
    End Sub

    Public Property Emails As String
        Get
            Return txtSendTo.Text
        End Get
        Set(value As String)
            txtSendTo.Text = value
        End Set
    End Property

    Public Property CCs As String
        Get
            Return txtCC.Text
        End Get
        Set(value As String)
            txtCC.Text = value
        End Set
    End Property

    Public Property Content As String
        Get
            Return txtContent.Text
        End Get
        Set(value As String)
            txtContent.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Works on the editor's HtmlText, while isValid tests the same editor's plain Text for
    ''' emptiness.
    ''' </summary>
    Public Property HTMLContent As String
        Get
            Return txtHTMLContent.HtmlText
        End Get
        Set(value As String)
            txtHTMLContent.HtmlText = value
        End Set
    End Property

    Public Property Subject As String
        Get
            Return txtSubject.Text
        End Get
        Set(value As String)
            txtSubject.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Only swaps which body editor is shown; Content and HTMLContent both keep their values, and
    ''' isValid checks whichever body this flag selects.
    ''' </summary>
    Public Property AllowHTML As Boolean
        Get
            Return _allowHTML
        End Get
        Set(value As Boolean)
            _allowHTML = value
            If _allowHTML Then
                loPlainText.Visibility = LayoutVisibility.Never
                loHTML.Visibility = LayoutVisibility.Always
            Else
                loPlainText.Visibility = LayoutVisibility.Always
                loHTML.Visibility = LayoutVisibility.Never
            End If
        End Set
    End Property

    ''' <summary>
    ''' Commits a pending grid edit first so a path just typed is included, then commits all table
    ''' changes. Every row with a non-blank filename is returned in table order, whatever its
    ''' isselected value.
    ''' </summary>
    Public ReadOnly Property Attachments As String()
        Get
            Me.vwFile.CloseEditor()
            vwFile.PostEditor()
            mAttachments.AcceptChanges()
            Dim objFiles As New List(Of String)
            Dim r As DataRow
            For Each r In mAttachments.Rows
                If Not DBNull.Value.Equals(r("filename")) AndAlso r("filename").ToString.Trim.Length > 0 Then
                    objFiles.Add(r("FileName").ToString)
                End If
            Next
            Return objFiles.ToArray
        End Get
    End Property
    ''' <summary>
    ''' Shows the wait form only if it isn't already visible, and swallows any exception; closeWF
    ''' mirrors this for closing.
    ''' </summary>
    Private Sub showWF()
        Try
            If Not SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.ShowWaitForm()
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub closeWF()
        Try
            If SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.CloseWaitForm()
            End If
        Catch ex As Exception

        End Try

    End Sub
    Public Function isValid() As String
        If Me.txtSendTo.Text.Trim.Length = 0 Then Return "Please enter email to send"
        For Each email As String In Me.txtSendTo.Text.Trim.Split(";")
            If Not Utils.isEmailValid(email) Then
                txtSendTo.Focus()
                Return String.Format("{0} is not a valid email", email)
            End If
        Next
        ' CC is optional; the length test uses untrimmed text, so whitespace-only CC still goes
        ' through the loop as one blank entry.
        If txtCC.Text.Length > 0 Then
            For Each email As String In txtCC.Text.Trim.Split(";")
                If Not Utils.isEmailValid(email) Then
                    txtCC.Focus()
                    Return String.Format("{0} is not a valid email", email)
                End If
            Next
        End If
        If txtSubject.Text.Trim.Length = 0 Then Return "Please enter email subject"
        If _allowHTML Then
            If txtHTMLContent.Text.Trim.Length = 0 Then Return "Please enter email content"
        Else
            If txtContent.Text.Trim.Length = 0 Then Return "Please enter email content"
        End If
        Return ""
    End Function
#End Region

#Region "Events"

    ''' <summary>
    ''' Acts only when the focused grid column is filename, and dispatches on the clicked button's
    ''' Tag: "add", "open" or "delete". Errors inside show a message box; anything thrown outside
    ''' that is swallowed.
    ''' </summary>
    Private Sub cmdSelectTemplate_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles cmdSelectTemplate.ButtonClick
        Try
            If Not vwFile.FocusedColumn Is Nothing AndAlso vwFile.FocusedColumn.FieldName = "filename" Then
                Try
                    If e.Button.Tag.ToString = "add" Then
                        Dim f As New OpenFileDialog
                        f.Multiselect = True
                        f.Title = "Select files to attach to email"
                        If f.ShowDialog = Windows.Forms.DialogResult.OK Then

                            ' The first chosen file goes into the focused row, replacing its path,
                            ' or into a new row if none is focused; each further file appends a
                            ' row. Picking three files while on an existing row updates that row
                            ' and adds two.
                            Dim idx As Integer = 0
                            For Each File As String In f.FileNames
                                If idx = 0 Then
                                    Dim dr = vwFile.GetDataRow(vwFile.FocusedRowHandle)
                                    If dr Is Nothing Then
                                        dr = mAttachments.NewRow
                                        dr("displayname") = Path.GetFileName(File)
                                        dr("filename") = File
                                        mAttachments.Rows.Add(dr)
                                    Else
                                        dr("displayname") = Path.GetFileName(File)
                                        dr("filename") = File
                                        ' Only a row that belongs to the table is committed here;
                                        ' a detached row is left as it is.
                                        If Not dr.RowState = DataRowState.Detached Then
                                            dr.AcceptChanges()
                                        End If

                                    End If
                                Else
                                    Dim dr As DataRow = mAttachments.NewRow
                                    dr("displayname") = Path.GetFileName(File)
                                    dr("filename") = File
                                    mAttachments.Rows.Add(dr)
                                End If
                                idx += 1
                            Next
                            ' Ends the cell edit and posts the row so the grid shows the new
                            ' paths, then commits the table so no change is left pending.
                            vwFile.CloseEditor()
                            vwFile.UpdateCurrentRow()
                            mAttachments.AcceptChanges()
                        End If
                        f = Nothing
                    ElseIf e.Button.Tag.ToString = "open" Then
                        Dim dr As DataRow = vwFile.GetDataRow(vwFile.FocusedRowHandle)
                        ' With no focused data row there is nothing to open; failures from the
                        ' default program are ignored.
                        If dr Is Nothing Then Return
                        If Not dr Is Nothing AndAlso dr("filename") IsNot Nothing AndAlso dr("filename").ToString.Length > 0 Then
                            Try
                                Utils.OpenWithDefaultProgram(dr("filename").ToString)
                            Catch ex As Exception

                            End Try
                        End If
                    ElseIf e.Button.Tag.ToString = "delete" Then
                        ' Removes the focused row and commits at once, so the deletion isn't left
                        ' as a pending change.
                        vwFile.DeleteRow(vwFile.FocusedRowHandle)
                        mAttachments.AcceptChanges()
                    End If
                Catch ex As Exception
                    DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Seeds the picker with the current addresses and replaces the box text with its list on OK.
    ''' Only the supplier id is passed; the customer and site ids just enable the picker.
    ''' </summary>
    Private Sub txtSendTo_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSendTo.ButtonClick
        If mCustomerId > 0 Or mSuppplierID > 0 Or mSiteAddressID > 0 Then
            Dim f As New frmSelectContact
            f.SupplierID = mSuppplierID
            f.AllowMany = True
            f.ShowEmailTextbox = True
            f.Emails = txtSendTo.Text
            If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtSendTo.Text = f.Emails
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same picker flow as the To box, but reads and writes the CC box.
    ''' </summary>
    Private Sub txtBCC_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtCC.ButtonClick
        If mCustomerId > 0 Or mSuppplierID > 0 Or mSiteAddressID > 0 Then
            Dim f As New frmSelectContact
            f.SupplierID = mSuppplierID
            f.AllowMany = True
            f.ShowEmailTextbox = True
            f.Emails = txtCC.Text
            If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtCC.Text = f.Emails
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each row's filename cell gets a copy of cmdSelectTemplate, made once and then reused from
    ''' the cache under the row handle. The Add button is hidden once a row has a path and shown
    ''' while it is blank. Row handles are grid positions, so the cached editor follows the position
    ''' rather than a particular data row.
    ''' </summary>
    Private Sub vwFile_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles vwFile.CustomRowCellEdit
        Dim view = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        If view Is Nothing Then Return

        If Not e.Column Is Nothing AndAlso e.Column.FieldName = "filename" Then
            Dim dr As DataRow = view.GetDataRow(e.RowHandle)
            If dr Is Nothing Then Return
            Dim rowKey As String = e.RowHandle
            If tokenEditControlsCached Is Nothing Then tokenEditControlsCached = New Dictionary(Of String, RepositoryItemButtonEdit)
            Dim tokenEdit As RepositoryItemButtonEdit

            If Not tokenEditControlsCached.ContainsKey(rowKey) Then
                tokenEdit = New RepositoryItemButtonEdit
                tokenEdit.Assign(cmdSelectTemplate)
                tokenEditControlsCached(rowKey) = tokenEdit
            Else
                tokenEdit = tokenEditControlsCached(rowKey)
            End If

            If Not DBNull.Value.Equals(dr("filename")) AndAlso dr("filename").ToString.Trim.Length > 0 Then
                ' Scans for the first button tagged "add" and stops there with Exit For.
                For idx = 0 To tokenEdit.Buttons.Count
                    If Not tokenEdit.Buttons.Item(idx).Tag Is Nothing AndAlso tokenEdit.Buttons.Item(idx).Tag = "add" Then
                        tokenEdit.Buttons.Item(idx).Visible = False
                        Exit For
                    End If
                Next
            Else
                For idx = 0 To tokenEdit.Buttons.Count
                    If Not tokenEdit.Buttons.Item(idx).Tag Is Nothing AndAlso tokenEdit.Buttons.Item(idx).Tag = "add" Then
                        tokenEdit.Buttons.Item(idx).Visible = True
                        Exit For
                    End If
                Next
            End If
            e.RepositoryItem = tokenEdit

        End If
    End Sub

    ''' <summary>
    ''' Only for the "isExpired1" column, draws the "Expired" image centred when the row's isExpired
    ''' is true and marks the cell handled; other cells keep default drawing.
    ''' </summary>
    Private Sub _CustomDrawCell(sender As System.Object, e As RowCellCustomDrawEventArgs) Handles vwFile.CustomDrawCell
        Dim view As GridView = sender
        Dim dr As DataRow = view.GetDataRow(e.RowHandle)
        If Not dr Is Nothing Then
            If e.Column.FieldName = "isExpired1" Then
                If (Not DBNull.Value.Equals(dr("isExpired")) AndAlso dr("isExpired")) Then
                    Dim img As Image = icBookingGrid.Images("Expired")
                    ' Centres the image: a 100x20 cell at (10,40) with a 16x16 image gives
                    ' (10+50-8, 40+10-8) = (52,42).
                    Dim pt As New Point(CInt(e.Bounds.Location.X + e.Bounds.Width / 2 - img.Width / 2), CInt(e.Bounds.Location.Y + e.Bounds.Height / 2 - img.Height / 2))
                    e.Cache.DrawImage(img, pt)
                    e.Handled = True
                End If
            End If
        End If

    End Sub

#End Region

End Class
