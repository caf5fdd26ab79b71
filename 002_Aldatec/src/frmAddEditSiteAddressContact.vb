' Dialog for creating or changing one contact of a site address, either written to the database at
' once or held only in memory for the caller. The caller picks a mode with Add or one of the Edit
' overloads before showing the form. The Load handler then sets the title, checks permissions and
' fills the fields from the database or from the passed object. Save validates, writes to the
' database only when a site address ID is known, copies the fields into the contact object and
' closes with OK so the caller can read contact and Id.
Imports Allocate365.Library
Imports Aldatec.Library.DAL
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.Errors

Public Class frmAddEditSiteAddressContact
   Public Sub New()
      InitializeComponent()
   End Sub
   Protected Overrides ReadOnly Property SupportAdvancedTitlePainting As Boolean
      Get
         Return False
      End Get
   End Property
   ''' <summary>
   ''' Zero means no site address is known yet, and Save then skips the database write. When editing
   ''' by ID, it is filled from the loaded record.
   ''' </summary>
   Private m_SiteAddressID As Long
   Private m_Id As Long
   ''' <summary>
   ''' Starts a new contact. An Id of 0 with no contact object makes the Load step choose add mode
   ''' and check the Add permission.
   ''' </summary>
   Public Sub Add(SiteAddressID As Long)
      m_SiteAddressID = SiteAddressID
      m_Id = 0
   End Sub
   ''' <summary>
   ''' Edits a stored contact by ID. The site address ID and the fields are read from the database
   ''' on Load.
   ''' </summary>
   Public Sub Edit(ByVal id As Long)
      m_Id = id
   End Sub
   Private mContact As DAL.SiteAddressContact = Nothing
   ''' <summary>
   ''' Edits an existing object in place. Save updates this same instance and returns it through
   ''' contact, so the caller's reference sees the changes.
   ''' </summary>
   Public Sub Edit(ByVal contact As DAL.SiteAddressContact)
      m_Id = contact.Id
      mContact = contact
   End Sub
   ''' <summary>
   ''' Read by the caller after OK. It holds the edited or newly created object, or Nothing if Save
   ''' never got that far.
   ''' </summary>
   Public ReadOnly Property contact As DAL.SiteAddressContact
      Get
         Return mContact
      End Get
   End Property
   Public ReadOnly Property Id As Long
      Get
         Return m_Id
      End Get
   End Property
   Private Sub Save()
      Try
         If Not IsFormValid() Then Exit Sub
         Dim tags As String = ""

         If cboLabels.EditValue IsNot Nothing Then
            tags = cboLabels.EditValue.ToString()
         End If

         ' With no site address ID, for example after Add(0), nothing is written and m_Id stays 0,
         ' so the contact lives only in memory and is marked by the temporary GUID below.
         ' Otherwise the returned ID replaces m_Id, so a new record's ID reaches the caller.
         If m_SiteAddressID > 0 Then
            m_Id = SiteAddressContact.save(m_Id, m_SiteAddressID, txtContactName.Text, txtEmail.Text, txtContactNumber.Text, txtPosition.Text, tags, False)
         End If

         If mContact Is Nothing Then
            mContact = New DAL.SiteAddressContact
            ' A fresh GUID identifies the new object while its Id may still be 0.
            mContact.Tmp_id = Guid.NewGuid.ToString
         End If
         mContact.Id = m_Id
         mContact.SiteAddressID = m_SiteAddressID
         mContact.Email = txtEmail.Text
         mContact.Name = txtContactName.Text
         mContact.Phone = txtContactNumber.Text
         mContact.Position = txtPosition.Text
         mContact.SiteAddContactTags = tags
         mContact.isSendWebDocket = False

         ' Reached only after validation and any save succeeded. An invalid form returns early and
         ' leaves the dialog open.
         DialogResult = DialogResult.OK
         Close()
      Catch ex As Exception
         LogError.Write("System error adding customer contact details.", "Adding customer contact details was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
         XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
   End Sub

   Protected Overrides Sub OnShown(ByVal e As EventArgs)
      MyBase.OnShown(e)
      txtContactName.Focus()
   End Sub

   Private Function IsFormValid() As Boolean
      DxErrorProvider1.ClearErrors()
      If txtContactName.Text.Length = 0 Then
         DxErrorProvider1.SetError(txtContactName, "Required")
         Return False
      Else
         DxErrorProvider1.SetError(txtContactName, String.Empty)
      End If

      If txtContactNumber.Text.Length = 0 Then
         DxErrorProvider1.SetError(txtContactNumber, "Required")
         Return False
      Else
         DxErrorProvider1.SetError(txtContactNumber, String.Empty)
      End If

      If Not String.IsNullOrEmpty(txtEmail.Text) Then
         txtEmail.Text = txtEmail.Text.Replace(" ", "").Trim()
         If txtEmail.Text.Trim().Length > 0 Then
            If Not Utils.isEmailValid(txtEmail.Text.Trim()) Then
               DxErrorProvider1.SetError(txtEmail, "Please enter a valid email")
               Return False
            End If
         End If
      End If
      Return True
   End Function

   Private mIsLoading As Boolean
   Private Sub OnInitialization()
      mIsLoading = True
      Try
         ' Add mode applies only when neither an ID nor an object was supplied. Both Edit
         ' overloads land in the else branch.
         If m_Id = 0 AndAlso mContact Is Nothing Then
            Text = "Add Site Address Contact"
            btnAddEdit.Text = "Add"

            btnAddEdit.Enabled = NewSecurity.Security.HasPermission("SiteAddressContact", "Add", GlobalApp.UsUserID)
         Else
            Text = "Update Site Address Contact"
            btnAddEdit.Text = "Update"

            btnAddEdit.Enabled = NewSecurity.Security.HasPermission("SiteAddressContact", "Edit", GlobalApp.UsUserID)
            ' A positive ID takes precedence over a passed object and reloads the record from the
            ' database, including its site address ID.
            If m_Id > 0 Then
               Dim contact = SiteAddressContact.SelectSiteAddressContact(CInt(m_Id))
               If contact IsNot Nothing Then
                  m_SiteAddressID = contact.SiteAddressID
                  txtContactName.Text = contact.Name
                  Text = Text & " [" & contact.Name & "]"
                  txtContactNumber.Text = contact.Phone
                  txtEmail.Text = contact.Email
                  txtPosition.Text = contact.Position
                  cboLabels.EditValue = contact.SiteAddContactTags
               Else
                  XtraMessageBox.Show("System error loading customer contact details.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                  Exit Sub
               End If
            Else
               If mContact IsNot Nothing Then
                  Text = Text & " [" & mContact.Name & "]"
                  m_SiteAddressID = mContact.SiteAddressID
                  txtEmail.Text = mContact.Email
                  txtContactName.Text = mContact.Name
                  txtPosition.Text = mContact.Position
                  txtContactNumber.Text = mContact.Phone
                  cboLabels.EditValue = mContact.SiteAddContactTags
               End If
            End If
            ' Without edit permission, the form falls back to read-only if the user may view
            ' customer contacts, and otherwise closes.
            If Not btnAddEdit.Enabled Then
               If (NewSecurity.Security.HasPermission("CustomerContact", "View", GlobalApp.UsUserID)) Then
                  SetViewReadonly()
               Else
                  XtraMessageBox.Show("You do not have permission to view this form.", "Customer Contact", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                  Me.Close()
               End If
            End If
         End If
      Catch ex As Exception
         ' A load failure leaves the form open but blocks saving.
         btnAddEdit.Enabled = False
         LogError.Write("System error loading customer contact details.", "Loading customer contact details was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
      Finally
         mIsLoading = False
      End Try
   End Sub

   Public Sub SetViewReadonly()
      txtContactName.Properties.ReadOnly = True
      txtContactNumber.Properties.ReadOnly = True
      txtEmail.Properties.ReadOnly = True
      txtPosition.Properties.ReadOnly = True
      cboLabels.Properties.ReadOnly = True
      btnAddEdit.Enabled = False
   End Sub

   Private Sub AddEditCustomerContactForm_Load(sender As Object, e As EventArgs) Handles Me.Load
      OnInitialization()
   End Sub

   Private Sub btnAddEdit_Click(sender As Object, e As EventArgs) Handles btnAddEdit.Click
      Save()
   End Sub

   Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
      ' Cancel leaves m_Id and the contact object as they were before the dialog opened.
      DialogResult = DialogResult.Cancel
      Close()
   End Sub
End Class
