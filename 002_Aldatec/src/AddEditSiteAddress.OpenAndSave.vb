' Backs a dialog that either creates a new site address or edits an existing one, chosen by
' whether Edit stored an ID above zero before DoInitialization runs. DoInitialization loads the
' lookups and contacts, starts a background street load and sets the form to add, edit or
' read-only mode from the user's permissions. On save, AddSiteAddress and UpdateSiteAddress each
' validate the form, gather every control value into one DAL call and then write the map pin
' point. They close the dialog with OK only when every step succeeds. The two paths share
' m_siteAddressID, mPinPoint and m_Contacts.
Imports Aldatec.Library
Imports System.ComponentModel
Imports Aldatec.Library.SiteAddress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.Threading
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraPrinting
Imports _365.Attachment.DAL
Imports Aldatec.Library.NewSecurity
Imports Aldatec.Library.Errors
Imports GMap.NET
Imports DevExpress.XtraEditors.Mask

Partial Public Class AddEditSiteAddress
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set only by Add. It stays 0 when the form is opened through Edit.
    ''' </summary>
    Private m_DefaultCustomerID As Integer = 0
    ''' <summary>
    ''' Zero or less means add mode and a positive value means edit mode. After an insert, the pin
    ''' point, contact and attachment saves all key on this field, so it must hold the saved
    ''' record's ID by then.
    ''' </summary>
    Private m_siteAddressID As Integer = 0
    Private mcopyFromSiteAddressID As Long = 0
    Public ShouldCopySiteAddress As Boolean = False
    ''' <summary>
    ''' True only while DoInitialization fills the controls. The Finally block resets it even when
    ''' loading throws.
    ''' </summary>
    Private m_IsLoading As Boolean = False
    Private m_otherJobLocationLoaded As Boolean = False

    ''' <summary>
    ''' Returning False turns off the DevExpress skinned painting of the title bar for this form.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAdvancedTitlePainting() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Exposes m_siteAddressID. After a successful add, this is the ID that the contact and
    ''' attachment saves used.
    ''' </summary>
    Public ReadOnly Property CurrentSiteID() As Integer
        Get
            Return m_siteAddressID
        End Get
    End Property

    Public ReadOnly Property CurrentSiteName() As String
        Get
            Return txtSiteName.Text.Trim()
        End Get
    End Property

    ''' <summary>
    ''' InitializeComponent must run first because it creates FileAttachment1. The attachment
    ''' control then gets its storage location, user and connection before its add and delete rights
    ''' are applied from the "siteaddress_document" permissions.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        FileAttachment1.InitMe(GlobalApp.Settings.AttachmentLocation, GlobalApp.UsUserID, Utils.ConnectionString, GlobalApp.Settings.FileLocationType)
        FileAttachment1.ApplySecurity2025(Security.HasAddPermission("siteaddress_document", 0), Security.HasDeletePermission("siteaddress_document", 0))
    End Sub

    ''' <summary>
    ''' Only records the ID; nothing is loaded here. Call it before DoInitialization, which reads
    ''' m_siteAddressID to choose edit mode and to load the record, contacts and attachments.
    ''' </summary>
    Public Sub Edit(ByVal siteAddressID As Integer)

        m_siteAddressID = siteAddressID

    End Sub

    ''' <summary>
    ''' Only stores the customer ID and leaves m_siteAddressID at 0, so DoInitialization later takes
    ''' the add branch.
    ''' </summary>
    Public Sub Add(ByVal DefaultCustomerID As Integer)

        m_DefaultCustomerID = DefaultCustomerID

    End Sub

    ''' <summary>
    ''' Inserts a new site address from the form. It stops silently if FormIsValid fails, shows a
    ''' message if the insert reports failure, and otherwise saves the pin point, the contacts and
    ''' the attachments. It then closes with OK. Any exception is logged and shown, and the form
    ''' stays open.
    ''' </summary>
    Private Sub AddSiteAddress()

        Dim exStartDT As DateTime?
        Dim exEndDT As DateTime?
        Dim exBookingRateId As Long

        Try
            If FormIsValid() = False Then Exit Sub

            'PINPOINT GOOGLE MAPS
            Dim streetName As String = ""
            Dim streetNo As String = ""
            Dim suburb As String = ""
            ' The pin point is cleared before the insert. Unless something sets mPinPoint again,
            ' the Else branch below stores 0, 0 as the location.
            mPinPoint = Nothing

            streetName = cboStreetName.Text
            streetNo = txtStreetNo.Text
            suburb = cboSuburb.Text

            'PINPOINT GOOGLE MAPS
            Dim StateId As Integer = CInt(cboState.EditValue)

            ' Empty date editors leave the nullable values as Nothing, so the DAL receives no
            ' start or end time rather than a default date.
            If dtEX_Start.EditValue IsNot Nothing Then
                exStartDT = CType(dtEX_Start.EditValue, DateTime?)
            End If

            If dtEX_End.EditValue IsNot Nothing Then
                exEndDT = CType(dtEX_End.EditValue, DateTime?)
            End If

            ' TryParse leaves exBookingRateId at 0 when no price list is chosen or the value is
            ' not numeric.
            If cboPriceList.EditValue IsNot Nothing Then
                Long.TryParse(cboPriceList.EditValue.ToString(), exBookingRateId)
            End If

            ' The corner fields are sent only when chkCorner is ticked. Otherwise empty strings
            ' are saved, so leftover combo text never reaches the record.
            Dim cornerStreetType As String = ""
            If chkCorner.Checked Then
                cornerStreetType = cboCornerStreetType.Text.Trim()
            End If

            Dim secondStreet As String = ""
            If chkCorner.Checked Then
                secondStreet = cboSecondStreet.Text.Trim()
            End If

            ' Packs the day boxes into a bitmask with Monday = 1 through Sunday = 64. For example,
            ' Monday, Wednesday and Friday give 1 + 4 + 16 = 21, and all seven days give 127.
            ' defaultAvailability reads the same bits back.
            Dim availability As Integer = 0
            If chkMonday.Checked Then availability += 1
            If chkTues.Checked Then availability += 2
            If chkWed.Checked Then availability += 4
            If chkThurs.Checked Then availability += 8
            If chkFri.Checked Then availability += 16
            If chkSat.Checked Then availability += 32
            If chkSun.Checked Then availability += 64

            ' A True return is treated as failure: the error is shown and nothing after it runs.
            ' The literal zeros fill fixed argument slots and are always sent as 0.
            If DAL.SiteAddress.InsertSiteAddress(txtSiteName.Text, 0, chkLot.Checked, streetNo, streetName, cboStreetType.Text.Trim(), suburb, StateId, txtUbdRef.Text, memoNotes.Text, checkAutoAdd.Checked, m_siteAddressID, txtPostalCode.Text.Trim(), chkCorner.Checked, cornerStreetType, secondStreet, txtSiteJobNumber.Text, spEstimatedTravelTime.Value, exStartDT, exEndDT, 0, 0, 0, spEXMinium130.Value, 0, spEXAllowance.Value, 0, txtEXNote.Text, exBookingRateId, spContractualTravelTime.Value,
                                                         spEX_LunchDefault.Value, chkEX_LunchIncluded.Checked, chkEX_ApplyTolls.Checked, spEX_TollRate.Value, spEX_MeetingRate.Value,
                                               chkisIncludeLAHA.Checked, chkArchive.Checked, availability, chkStandownNonWorkingDay.Checked,
                                                         chkChargeFuelLevy.Checked, chkEX_SiteAllowanceNoCharge.Checked, chkAssetAlwaysAvailable.Checked,
                                                         spEX_ContractualMinHire.Value, chkChargeMealAllowance.Checked) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("An error ocurred trying to save the site address!", "Save site address failed", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If

            'PIN POINT GOOGLE MAPS 
            If mPinPoint.HasValue Then
                ' Latitude and longitude are written in a separate call after the main insert. An
                ' absent pin is stored as 0, 0.
                DAL.SiteAddressExtended.updatePinPointAddress(m_siteAddressID, mPinPoint.Value.Lat, mPinPoint.Value.Lng)
            Else
                DAL.SiteAddressExtended.updatePinPointAddress(m_siteAddressID, 0, 0)
            End If

            ' Contacts are saved only when their tab is visible, so a hidden tab's rows are never
            ' written.
            If tabContacts.PageVisible Then saveContacts(m_siteAddressID)

            ' Attachments are saved against the new ID, which is why this comes after the insert.
            FileAttachment1.Save(m_siteAddressID)

            ' Setting DialogResult before Close lets the caller tell a completed save apart from a
            ' cancel or an error exit.
            Me.DialogResult = DialogResult.OK

            Me.Close()

        Catch ex As Exception
            LogError.Write("System error adding a new site address.", "Adding a new site address - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts only the rows in m_Contacts whose id is DBNull or 0. Rows that already have an id
    ''' are skipped, so edits to existing contacts are not written here.
    ''' </summary>
    Private Sub saveContacts(ByVal siteAddressID As Long)
        Dim contactId As Long
        Dim tags As String = ""
        For Each item As DataRow In m_Contacts.Rows
            contactId = 0
            ' A null id counts as 0, which marks the row as new.
            If (Not DBNull.Value.Equals(item("id"))) Then
                contactId = CLng(item("id"))
            End If

            If contactId = 0 Then
                tags = ""
                ' The tags column may be null and becomes an empty string. Name, Email, Phone and
                ' Position are passed through CStr, which throws on DBNull, so those columns must
                ' hold values.
                If (Not DBNull.Value.Equals(item("SiteAddContactTags"))) Then
                    tags = item("SiteAddContactTags").ToString()
                End If
                contactId = DAL.SiteAddressContact.save(contactId, siteAddressID, CStr(item("Name")), CStr(item("Email")), CStr(item("Phone")), CStr(item("Position")), tags, False)
                ' The returned ID is written back only when it is positive. A row whose save
                ' returned 0 keeps id 0 and would be inserted again on a later pass.
                If (contactId > 0) Then
                    item("id") = contactId
                End If
            End If
        Next
        ' Marks every row unchanged once the loop finishes, including any row whose save returned
        ' no ID.
        m_Contacts.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Mirrors AddSiteAddress but passes the existing ID as the first argument to the update. It
    ''' does not clear mPinPoint first, so whatever pin is held is written. Contacts and attachments
    ''' are not saved on this path.
    ''' </summary>
    Private Sub UpdateSiteAddress()

        Dim exStartDT As DateTime?
        Dim exEndDT As DateTime?
        Dim exBookingRateId As Long

        Try
            If FormIsValid() = False Then Exit Sub

            'PINPOINT GOOGLE MAPS
            Dim streetName As String = ""
            Dim streetNo As String = ""
            Dim suburb As String = ""

            streetName = cboStreetName.Text
            streetNo = txtStreetNo.Text
            suburb = cboSuburb.Text

            'PINPOINT GOOGLE MAPS
            Dim StateId As Integer = CInt(cboState.EditValue)

            If dtEX_Start.EditValue IsNot Nothing Then
                exStartDT = CType(dtEX_Start.EditValue, DateTime?)
            End If

            If dtEX_End.EditValue IsNot Nothing Then
                exEndDT = CType(dtEX_End.EditValue, DateTime?)
            End If

            If cboPriceList.EditValue IsNot Nothing Then
                Long.TryParse(cboPriceList.EditValue.ToString(), exBookingRateId)
            End If

            Dim cornerStreetType As String = ""
            If chkCorner.Checked Then
                cornerStreetType = cboCornerStreetType.Text.Trim()
            End If

            Dim secondStreet As String = ""
            If chkCorner.Checked Then
                secondStreet = cboSecondStreet.Text.Trim()
            End If

            Dim availability As Integer = 0
            If chkMonday.Checked Then availability += 1
            If chkTues.Checked Then availability += 2
            If chkWed.Checked Then availability += 4
            If chkThurs.Checked Then availability += 8
            If chkFri.Checked Then availability += 16
            If chkSat.Checked Then availability += 32
            If chkSun.Checked Then availability += 64

            ' As with the insert, a True return is treated as failure and stops the save before
            ' the pin point is written.
            If DAL.SiteAddress.UpdateSiteAddress(m_siteAddressID, txtSiteName.Text, 0, chkLot.Checked, streetNo, streetName, cboStreetType.Text.Trim(), suburb, StateId, txtUbdRef.Text, memoNotes.Text, checkAutoAdd.Checked, txtPostalCode.Text.Trim(), chkCorner.Checked, cornerStreetType, secondStreet, txtSiteJobNumber.Text, spEstimatedTravelTime.Value, exStartDT, exEndDT, 0, 0, 0, spEXMinium130.Value, 0, spEXAllowance.Value, 0, txtEXNote.Text, exBookingRateId, spContractualTravelTime.Value,
                                                         spEX_LunchDefault.Value, chkEX_LunchIncluded.Checked, chkEX_ApplyTolls.Checked, spEX_TollRate.Value, spEX_MeetingRate.Value,
                                               chkisIncludeLAHA.Checked, chkArchive.Checked, availability, chkStandownNonWorkingDay.Checked,
                                                         chkChargeFuelLevy.Checked, chkEX_SiteAllowanceNoCharge.Checked, chkAssetAlwaysAvailable.Checked,
                                                         spEX_ContractualMinHire.Value, chkChargeMealAllowance.Checked) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("An Error ocurred trying To update the site address!", "Update site address failed", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If

            'PIN POINT GOOGLE MAPS
            If mPinPoint.HasValue Then
                DAL.SiteAddressExtended.updatePinPointAddress(m_siteAddressID, mPinPoint.Value.Lat, mPinPoint.Value.Lng)
            Else
                DAL.SiteAddressExtended.updatePinPointAddress(m_siteAddressID, 0, 0)
            End If

            Me.DialogResult = DialogResult.OK

            Me.Close()

        Catch ex As Exception
            LogError.Write("System Error updating site address.", "Updating site address - operation was interrupted due To a system Error.", "Please check the Error below And Try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

    ''' <summary>
    ''' Prepares the form in a fixed order: masks, background street load, street types, suburbs,
    ''' states, contacts, then the add or edit setup, and finally the attachments. The edit setup
    ''' runs after the lookups so their lists are filled before the record is shown.
    ''' </summary>
    Private Sub DoInitialization()

        Try
            ' Raised before any control is filled and cleared in Finally.
            m_IsLoading = True

            'masked text edit for start date
            dtEX_Start.Properties.Mask.MaskType = MaskType.DateTime
            ' A 12-hour time mask such as "07:30 AM" is both the input and the display format, so
            ' these editors capture a time of day.
            dtEX_Start.Properties.Mask.EditMask = "hh:mm tt"
            dtEX_Start.Properties.Mask.UseMaskAsDisplayFormat = True

            'masked text edit for end date
            dtEX_End.Properties.Mask.MaskType = MaskType.DateTime
            dtEX_End.Properties.Mask.EditMask = "hh:mm tt"
            dtEX_End.Properties.Mask.UseMaskAsDisplayFormat = True

            FileAttachment1.SourceType = _365.Attachment.DAL.SourceType.enSiteAddress
            ' Streets load on a separate thread while the other lookups load here on the UI
            ' thread.
            m_loadStreetsThread = New Thread(AddressOf LoadStreets)
            m_loadStreetsThread.Name = "Allocate365.Invoice Bookings Thread"
            m_loadStreetsThread.Priority = ThreadPriority.Highest
            If m_loadStreetsThread.ThreadState <> Threading.ThreadState.Running Then m_loadStreetsThread.Start()

            LoadStreetTypes()

            LoadSuburbs()

            LoadState()

            ' Contacts load for both modes. In add mode the ID is 0.
            LoadContacts(m_siteAddressID, False)

            ' Zero or less selects add mode. Add mode shows the copy-to-site-name button, blanks
            ' both times, ticks auto-add and enables saving only with the "Add" permission.
            If m_siteAddressID <= 0 Then
                cmdCopy2SiteName.Visible = True
                dtEX_End.EditValue = Nothing
                dtEX_Start.EditValue = Nothing

                Me.Text = "Add Site Address"
                btnAddEdit.Text = "Add"
                checkAutoAdd.Checked = True

                btnAddEdit.Enabled = Security.HasPermission("SiteAddress", "Add", GlobalApp.UsUserID)

                ' New sites start available on every day. defaultAvailability then applies mask
                ' 127 to the same boxes.
                chkMonday.Checked = True
                chkTues.Checked = True
                chkWed.Checked = True
                chkThurs.Checked = True
                chkFri.Checked = True
                chkSat.Checked = True
                chkSun.Checked = True
                defaultAvailability()
            Else

                cmdCopy2SiteName.Visible = False

                Me.Text = "Edit Site Address"
                btnAddEdit.Text = "Update"

                ' The record is loaded before the permission check, so even a read-only user sees
                ' its values.
                SetSiteAddress()
                btnAddEdit.Enabled = Security.HasPermission("SiteAddress", "Edit", GlobalApp.UsUserID)
                ' Without "Edit" the form becomes read-only when "View" is allowed. Otherwise the
                ' form closes, but the rest of this method, including the attachment load, still
                ' runs.
                If btnAddEdit.Enabled = False Then
                    If Security.HasPermission("SiteAddress", "View", GlobalApp.UsUserID) Then
                        SetFormStatus(False)
                    Else
                        Me.Close()
                    End If
                End If

            End If
            ' In add mode this loads attachments for ID 0.
            FileAttachment1.LoadAttachments(m_siteAddressID)
        Catch ex As Exception
            LogError.Write("System error loading site address form.", "Loading site address form - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        Finally
            ' Restores the default cursor whether loading succeeded or failed.
            m_IsLoading = False
            Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Decodes an availability mask with the same day bits used when saving. The mask here is 127,
    ''' so every day box comes out checked.
    ''' </summary>
    Private Sub defaultAvailability()
        Dim availability As Integer = 127
        chkMonday.Checked = (availability And 1) = 1
        chkTues.Checked = (availability And 2) = 2
        chkWed.Checked = (availability And 4) = 4
        chkThurs.Checked = (availability And 8) = 8
        chkFri.Checked = (availability And 16) = 16
        chkSat.Checked = (availability And 32) = 32
        chkSun.Checked = (availability And 64) = 64
    End Sub

    ''' <summary>
    ''' Toggles read-only on the editing controls and clears the editor buttons when making them
    ''' read-only. Clearing is one-way, so calling this again with True does not restore the
    ''' dropdown or spin buttons.
    ''' </summary>
    Private Sub SetFormStatus(ByVal isEnable As Boolean)
        txtSiteJobNumber.Properties.ReadOnly = Not isEnable
        txtSiteName.Properties.ReadOnly = Not isEnable
        txtStreetNo.Properties.ReadOnly = Not isEnable

        cboStreetName.Properties.ReadOnly = Not isEnable
        ' Removing the buttons stops the dropdown from opening on a read-only combo.
        If cboStreetName.Properties.ReadOnly Then
            cboStreetName.Properties.Buttons.Clear()
        End If

        cboSecondStreet.Properties.ReadOnly = Not isEnable
        If cboSecondStreet.Properties.ReadOnly Then
            cboSecondStreet.Properties.Buttons.Clear()
        End If

        cboStreetType.Properties.ReadOnly = Not isEnable
        If cboStreetType.Properties.ReadOnly Then
            cboStreetType.Properties.Buttons.Clear()
        End If

        cboCornerStreetType.Properties.ReadOnly = Not isEnable
        If cboCornerStreetType.Properties.ReadOnly Then
            cboCornerStreetType.Properties.Buttons.Clear()
        End If

        cboSuburb.Properties.ReadOnly = Not isEnable
        If cboSuburb.Properties.ReadOnly Then
            cboSuburb.Properties.Buttons.Clear()
        End If

        cboState.Properties.ReadOnly = Not isEnable
        If cboState.Properties.ReadOnly Then
            cboState.Properties.Buttons.Clear()
        End If

        txtUbdRef.Properties.ReadOnly = Not isEnable
        txtPostalCode.Properties.ReadOnly = Not isEnable
        memoNotes.Properties.ReadOnly = Not isEnable
        chkLot.Properties.ReadOnly = Not isEnable
        chkCorner.Properties.ReadOnly = Not isEnable
        checkAutoAdd.Properties.ReadOnly = Not isEnable
        spEstimatedTravelTime.Properties.ReadOnly = Not Enabled

        'extra allowance
        cboPriceList.Properties.ReadOnly = Not isEnable
        If cboPriceList.Properties.ReadOnly Then
            cboPriceList.Properties.Buttons.Clear()
        End If
        dtEX_Start.Properties.ReadOnly = Not isEnable
        If dtEX_Start.Properties.ReadOnly Then
            dtEX_Start.Properties.Buttons.Clear()
        End If
        dtEX_End.Properties.ReadOnly = Not isEnable
        If dtEX_End.Properties.ReadOnly Then
            dtEX_End.Properties.Buttons.Clear()
        End If
        spEXMinium130.Properties.ReadOnly = Not isEnable
        If spEXMinium130.Properties.ReadOnly Then
            spEXMinium130.Properties.Buttons.Clear()
        End If
        spEXAllowance.Properties.ReadOnly = Not isEnable
        If spEXAllowance.Properties.ReadOnly Then
            spEXAllowance.Properties.Buttons.Clear()
        End If
        txtEXNote.Properties.ReadOnly = Not isEnable
        spContractualTravelTime.Properties.ReadOnly = Not isEnable
        If spContractualTravelTime.Properties.ReadOnly Then
            spContractualTravelTime.Properties.Buttons.Clear()
        End If
        spEX_LunchDefault.Properties.ReadOnly = Not isEnable
        If spEX_LunchDefault.Properties.ReadOnly Then
            spEX_LunchDefault.Properties.Buttons.Clear()
        End If
        chkEX_LunchIncluded.Properties.ReadOnly = Not isEnable
        chkEX_ApplyTolls.Properties.ReadOnly = Not isEnable
        spEX_TollRate.Properties.ReadOnly = Not isEnable
        If spEX_TollRate.Properties.ReadOnly Then
            spEX_TollRate.Properties.Buttons.Clear()
        End If
        spEX_MeetingRate.Properties.ReadOnly = Not isEnable
        If spEX_MeetingRate.Properties.ReadOnly Then
            spEX_MeetingRate.Properties.Buttons.Clear()
        End If

        chkisIncludeLAHA.Properties.ReadOnly = Not isEnable
        chkArchive.Properties.ReadOnly = Not isEnable

        chkChargeFuelLevy.Properties.ReadOnly = Not isEnable
        chkEX_SiteAllowanceNoCharge.Properties.ReadOnly = Not isEnable
        spEX_ContractualMinHire.Properties.ReadOnly = Not isEnable
        If spEX_ContractualMinHire.Properties.ReadOnly Then
            spEX_ContractualMinHire.Properties.Buttons.Clear()
        End If
        chkChargeMealAllowance.Properties.ReadOnly = Not isEnable
        spEstimatedTravelTime.Properties.ReadOnly = Not isEnable
        chkAssetAlwaysAvailable.Properties.ReadOnly = Not isEnable

        cmdDeleteContact.Enabled = isEnable

        ' Stand-down, the day boxes and the map search are locked regardless of isEnable.
        chkStandownNonWorkingDay.Properties.ReadOnly = True

        'always disabled
        chkMonday.Properties.ReadOnly = True
        chkTues.Properties.ReadOnly = True
        chkWed.Properties.ReadOnly = True
        chkThurs.Properties.ReadOnly = True
        chkFri.Properties.ReadOnly = True
        chkSat.Properties.ReadOnly = True
        chkSun.Properties.ReadOnly = True

        ' Map search is disabled in both states, so a read-only form cannot change the pin point
        ' through it.
        cmdSearchMap.Enabled = False
    End Sub

End Class
