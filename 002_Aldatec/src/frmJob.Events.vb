' Event handlers and helpers for the job add/edit form. They confirm or block closing, load job
' details once through a one-shot timer, and initialise each tab's control when its page is
' opened. They also forward tab toolbar clicks and keep finish date and time from falling before
' the start. Several lookups are chained: machine and asset, supplier and lead mechanic, job type
' and sub type, site address and contacts. Shared flags decide when these chains fire:
' m_ChangeByCode stops a handler from reacting to values another handler writes, and mIsLoading
' keeps a site's job number from being copied while the form loads. Dialogs for site addresses and
' contacts, and a map search, write their results back into the form's fields.
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports Aldatec.Library.SessionManagement
Imports Aldatec.Library.DAL.SupplierExtended
Imports Aldatec.Library.DAL
Imports DevExpress.XtraEditors

Partial Public Class frmJob
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Pairs a rate type ID with its display name. ToString returns the name, so a list control
    ''' shows the name while RateTypeID carries the key. An instance built without real values would
    ''' hold -1 and an empty name.
    ''' </summary>
    Private Class RateTypeItem
        Private _rateTypeID As Integer = -1
        Private _typeName As String = String.Empty

        Public Sub New(ByVal rateTypeID As Integer, ByVal typeName As String)
            _rateTypeID = rateTypeID
            _typeName = typeName
        End Sub

        Public Overrides Function ToString() As String
            Return _typeName
        End Function

        Public ReadOnly Property RateTypeID() As Integer
            Get
                Return _rateTypeID
            End Get
        End Property

        Public ReadOnly Property TypeName() As String
            Get
                Return _typeName
            End Get
        End Property
    End Class

    Private Enum CloseReason As Integer
        Ok = 0
        Cancel = 1
        Errors = 2
        Interrupted = 3
    End Enum

    ''' <summary>
    ''' Decides whether btnAddUpdate calls AddJob or UpdateJob, and whether the timer loads an
    ''' existing job's details.
    ''' </summary>
    Public Enum Operation As Integer
        Add = 0
        Edit = 1
    End Enum

    Private Delegate Sub LoadJobTypesUsingThreadDelegate(ByVal jobTypesList As List(Of JobType))
    Private Delegate Sub LoadJobPrioritiesUsingThreadDelegate(ByVal jobPrioritiesList As List(Of JobPriority))
    Private Delegate Sub LoadJobStatusUsingThreadDelegate(ByVal jobStatusList As List(Of JobStatus))
    Public Delegate Sub ReadingValueChangedEventHandler()
    Public Delegate Sub RefreshByIdDelegate(ByVal Id As Integer)


    ''' <summary>
    ''' Asks for confirmation only when m_Update is False and DialogResult is neither OK nor Abort.
    ''' Answering No cancels the close and returns before any threads are stopped. Once closing goes
    ''' ahead and m_Update is True, the job's row is removed from the booking grid.
    ''' </summary>
    Private Sub AddEditBookingForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' btnCancelJob sets DialogResult to Cancel, so it passes this test and still triggers the
        ' prompt, just as closing from the title bar does.
        If Me.m_Update = False AndAlso Me.DialogResult <> System.Windows.Forms.DialogResult.OK AndAlso Me.DialogResult <> System.Windows.Forms.DialogResult.Abort Then
            Dim msgBoxResult As DialogResult
            msgBoxResult = DevExpress.XtraEditors.XtraMessageBox.Show("Any unsaved information will be lost. Are you sure you want to exit without saving?", _
                                      "Confirm Cancel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If msgBoxResult = System.Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Threads are stopped only after the close is confirmed, so a cancelled close leaves
        ' background loading running.
        Me.KillAllThreads()

        If Not MainForm Is Nothing Then

            ' The row at m_BookingGridRowHandler is deleted only when it exists and its JobID is
            ' numeric. A missing row or a non-numeric JobID leaves the grid untouched.
            If Me.m_Update Then
                If Not Me.m_BookingGridView Is Nothing Then
                    Dim v As DataRow = Me.m_BookingGridView.GetDataRow(Me.m_BookingGridRowHandler)
                    If Not v Is Nothing Then
                        If Not v.Item("JobID") Is Nothing AndAlso IsNumeric(v.Item("JobID")) Then
                            Me.m_BookingGridView.DeleteRow(Me.m_BookingGridRowHandler)
                        End If
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' The timer works as a one-shot, so it is stopped first to keep later ticks from loading the
    ''' job again. In Edit mode the details are loaded before permissions are checked, so a user
    ''' without edit rights still sees the data, only read-only. Add mode does nothing here.
    ''' </summary>
    Private Sub timerMain_Tick(sender As System.Object, e As System.EventArgs) Handles timerMain.Tick
        Me.timerMain.Stop()

        If Me.m_operationType = Operation.Edit Then
            Me.GetJobDetails()

            If Not NewSecurity.Security.HasEditPermission("Job", 0) Then
                Me.SetFormReadOnly()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each tab's control is initialised with the current m_jobID when its page is selected, so tab
    ''' data loads on demand. Selecting the same page again calls InitMe again.
    ''' </summary>
    Private Sub Tabs_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraLayout.LayoutTabPageChangedEventArgs) Handles Tabs.SelectedPageChanged
        Dim pageName As String = Tabs.SelectedTabPage.Name
        Select Case pageName
            Case tabInstruction.Name
                ctrJobInstruction1.InitMe(m_jobID, False)
            Case tabLabour.Name
                ctrJobLabour1.InitMe(m_jobID, False)
            Case tabInventory.Name
                ctrJobInventory1.InitMe(m_jobID, False)
            Case tabNote.Name
                ctrJobNote1.InitMe(m_jobID, False)
        End Select

    End Sub


    ''' <summary>
    ''' The toolbar items of the tabs act through the items of the same name on the tab controls.
    ''' </summary>
    Private Sub TabToolbarItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddJobInstruction.ItemClick, bbiEditJobInstruction.ItemClick, bbiDeleteJobInstruction.ItemClick, bbiRefreshJobInstruction.ItemClick, bbiJobInstructionAddTemplate.ItemClick, bbiJobInstructionLoadTemplate.ItemClick, _
            bbiAddJobLabour.ItemClick, bbiEditJobLabour.ItemClick, bbiDeleteJobLabour.ItemClick, bbiRefreshJobLabour.ItemClick, bbiAddJobInventory.ItemClick, bbiEditJobInventory.ItemClick, _
            bbiDeleteJobInventory.ItemClick, bbiRefreshJobInventorys.ItemClick, bbiAddNote.ItemClick, bbiEditNote.ItemClick, bbiDeleteNote.ItemClick, bbiRefreshNotes.ItemClick
        ' Each of the four bar managers is searched for an item with the clicked button's Name. A
        ' match is clicked only if it is enabled, so the tab control's own enabled state decides
        ' whether the action runs. If more than one manager has a matching name, each enabled
        ' match is clicked.
        For Each manager As DevExpress.XtraBars.BarManager In {ctrJobInstruction1.BarManager1, ctrJobLabour1.BarManager1, ctrJobInventory1.BarManager1, ctrJobNote1.BarManager1}
            Dim item = manager.Items.Cast(Of DevExpress.XtraBars.BarItem)().FirstOrDefault(Function(i) i.Name = e.Item.Name)
            If item IsNot Nothing AndAlso item.Enabled Then item.PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Runs on start date or start time changes. The finish date is moved to the start date's date
    ''' part when it is empty (MinValue) or earlier than the start. For example, start 10 Mar with
    ''' finish 5 Mar sets finish to 10 Mar.
    ''' </summary>
    Private Sub dateJobStartDate_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtStartDate.EditValueChanged _
    , timeJobStartTime.EditValueChanged
        If dtFinishDate.DateTime = Date.MinValue OrElse dtStartDate.DateTime > dtFinishDate.DateTime Then
            dtFinishDate.DateTime = dtStartDate.DateTime.Date
        End If

        ' The finish time follows the start time only when a start time is set and the finish time
        ' is empty or earlier. Start 09:00 with finish 08:30 gives finish 09:00, while finish
        ' 10:00 is left alone.
        If timeJobStartTime.Time <> Date.MinValue AndAlso (timeJobFinishTime.Time = Date.MinValue _
                    OrElse timeJobFinishTime.Time < timeJobStartTime.Time) Then
            timeJobFinishTime.Time = timeJobStartTime.Time
        End If

    End Sub

    Private Sub btnAddUpdate_Click(sender As Object, e As EventArgs) _
    Handles btnAddUpdate.Click

        If m_operationType = Operation.Add Then
            AddJob()
        Else
            UpdateJob()
        End If


    End Sub


    ''' <summary>
    ''' A user's machine change resets the current reading to 0 and reloads the asset list. This is
    ''' skipped while m_ChangeByCode is set, which the asset handler does when it writes the
    ''' machine, so choosing an asset does not clear its reading or reload the list.
    ''' </summary>
    Private Sub glueAssetType_EditValueChanged(sender As Object, e As EventArgs) Handles cboMachine.EditValueChanged
        If m_ChangeByCode = True Then Exit Sub
        Me.spCurrentReading.Text = 0
        Me.LoadAssets()
    End Sub

    Private Sub glueAsset_EditValueChanged(sender As Object, e As EventArgs) Handles cboAsset.EditValueChanged

        ' Runs before the m_ChangeByCode check, so the last reading is refreshed even when the
        ' asset is set by code.
        Me.LoadLastAvailableReading()

        If m_ChangeByCode Then Exit Sub
        If Me.cboAsset.EditValue IsNot Nothing Then
            ' Only when the machine is -1 is it filled from the selected asset row's MachineId.
            ' The flag is raised around the write so the machine handler does not fire.
            If Me.cboMachine.EditValue IsNot Nothing AndAlso Me.cboMachine.EditValue = -1 Then
                m_ChangeByCode = True
                Me.cboMachine.EditValue = Me.cboAsset.GetSelectedDataRow()("MachineId")
                m_ChangeByCode = False
            End If
        End If

    End Sub

    Private Sub btnUpdateReading_Click(sender As Object, e As EventArgs) Handles cmdUpdateReading.Click
        Me.UpdateReading()
    End Sub

    Private Sub btnCancelJob_Click(sender As Object, e As EventArgs) Handles btnCancelJob.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub lueJobStatus_EditValueChanged(sender As Object, e As EventArgs) Handles lueJobStatus.EditValueChanged
        If Not Me.lueJobStatus.EditValue Is Nothing Then
            ' For status value 1, focus moves to the finished date if that date is empty. Nothing
            ' is forced, since this only sets focus.
            If CInt(Me.lueJobStatus.EditValue) = 1 Then
                If Me.dateJobFinished.EditValue Is Nothing Then
                    Me.dateJobFinished.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub cboSupplier_EditValueChanged(sender As Object, e As EventArgs) Handles cboSupplier.EditValueChanged
        loadOperators()
    End Sub

    ''' <summary>
    ''' With no supplier selected, 0 is passed as the supplier ID. The lead mechanic lookup shows
    ''' displayName and stores LabourerID as its value.
    ''' </summary>
    Private Sub loadOperators()
        Dim _supplierId As Integer = 0
        If Me.cboSupplier.EditValue IsNot Nothing Then _supplierId = CInt(Me.cboSupplier.EditValue)
        Me.cboLeadMechanic.Properties.DataSource = SupplierExtended.SelectAllSuppliersContactsBySupplier(_supplierId, 0)
        Me.cboLeadMechanic.Properties.DisplayMember = "displayName"
        Me.cboLeadMechanic.Properties.ValueMember = "LabourerID"
    End Sub

    ''' <summary>
    ''' Binds the sub type lookup to the selected job type's details. The sub type layout item is
    ''' hidden when the table has no rows or no job type is selected.
    ''' </summary>
    Private Sub loadSubType()
        If Me.cboJobType.EditValue IsNot Nothing Then
            Dim dt As DataTable = JobType.getJobTypeDetails(CInt(Me.cboJobType.EditValue))
            Me.cboJobSubType.Properties.DataSource = dt

            Me.cboJobSubType.Properties.DisplayMember = "Name"
            Me.cboJobSubType.Properties.ValueMember = "Id"

            If dt.Rows.Count = 0 Then
                Me.loJobSubType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Else
                Me.loJobSubType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            End If
        Else
            Me.loJobSubType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If
    End Sub

    Private Sub cboJobType_EditValueChanged(sender As Object, e As EventArgs) Handles cboJobType.EditValueChanged
        If Not Me.cboJobType.EditValue Is Nothing Then
            Me.loadSubType()
        Else
            ' Clearing the job type also clears the chosen sub type, because loadSubType would
            ' only hide the field and leave the old value behind.
            Me.cboJobSubType.EditValue = Nothing
            Me.loJobSubType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' Clears any earlier validation error first. While mIsLoading is set, the site's job number is
    ''' not applied, so a loaded job keeps its stored internal number. A non-empty site job number
    ''' fills an empty internal number silently, but asks before replacing an existing one.
    ''' </summary>
    Private Sub cboSiteAddress_EditValueChanged(sender As Object, e As EventArgs) Handles cboSiteAddress.EditValueChanged

        Me.errorProvider.SetError(cboSiteAddress, "", DevExpress.XtraEditors.DXErrorProvider.ErrorType.None)

        If Not cboSiteAddress.EditValue Is Nothing AndAlso mIsLoading = False Then

            Dim sa As SiteAddress = SiteAddress.SelectSiteAddress(CInt(cboSiteAddress.EditValue))

            If Not sa Is Nothing Then

                If sa.SiteJobNumber.Length > 0 Then
                    If txtInternalJobNumber.Text.Trim.Length > 0 Then
                        If DevExpress.XtraEditors.XtraMessageBox.Show("Would you like to replace current Internal Job Number by Site Job Number?", _
                                                                      "Site Job Number", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                            txtInternalJobNumber.Text = sa.SiteJobNumber
                        End If
                    Else
                        txtInternalJobNumber.Text = sa.SiteJobNumber
                    End If
                End If


            End If

        End If

        ' Contacts are reloaded for every change, including during loading and when the site is
        ' cleared.
        Me.getSiteAddressContacts()

    End Sub

    ''' <summary>
    ''' Reloads contacts for the current site, using ID 0 when no site is chosen, and keeps the
    ''' current contact only if its ID is in the new table. For example, contact 42 stays selected
    ''' only if the new site's table has a row with id 42; otherwise the selection is cleared.
    ''' Without a site the contact lookup is made read-only.
    ''' </summary>
    Public Sub getSiteAddressContacts()

        Dim iSiteAddressID As Integer
        Dim iSiteAddressContactID As Integer

        Try
            'reload and select value
            iSiteAddressID = 0

            If Not cboSiteAddress.EditValue Is Nothing Then
                iSiteAddressID = CInt(cboSiteAddress.EditValue)
            End If

            If Not cboSiteAddressContacts.EditValue Is Nothing Then
                iSiteAddressContactID = CInt(cboSiteAddressContacts.EditValue)
            End If


            Dim dt As DataTable = SiteAddressContact.allSiteAddressContacts(iSiteAddressID)
            cboSiteAddressContacts.Properties.DataSource = dt
            cboSiteAddressContacts.Properties.DisplayMember = "ContactNameWithPhone"
            cboSiteAddressContacts.Properties.ValueMember = "Id"

            If iSiteAddressContactID > 0 AndAlso dt.Select("id=" & iSiteAddressContactID).Length > 0 Then
                cboSiteAddressContacts.EditValue = iSiteAddressContactID
            Else
                cboSiteAddressContacts.EditValue = Nothing
            End If

            If iSiteAddressID > 0 Then
                cboSiteAddressContacts.Properties.ReadOnly = False
            Else
                cboSiteAddressContacts.Properties.ReadOnly = True
            End If


        Catch ex As Exception
            LogError.Write("System error loading site address contacts.", _
                           "Site Address contacts will not be loaded.", _
                           "Please check the error below and try again.", _
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error, _
                           HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try


    End Sub

    ''' <summary>
    ''' The site address list is reloaded after the dialog whatever its result, so edits made and
    ''' saved inside it are shown.
    ''' </summary>
    Private Sub cmdEditSiteAddress_Click(sender As Object, e As EventArgs) Handles cmdEditSiteAddress.Click

        If Not cboSiteAddress.EditValue Is Nothing Then
            Using frmAddEdit As New AddEditSiteAddress
                frmAddEdit.Edit(CInt(cboSiteAddress.EditValue))
                frmAddEdit.ShowDialog()
                Me.loadSiteAddress()
            End Using
        End If


    End Sub

    Private Sub cmdAddSiteAddress_Click(sender As Object, e As EventArgs) Handles cmdAddSiteAddress.Click
        Try
            Using frmAddEdit As AddEditSiteAddress = New AddEditSiteAddress
                frmAddEdit.Add(0)
                ' On OK the list is reloaded before the new CurrentSiteID is selected, so that ID
                ' exists in the data source. The selection then raises
                ' cboSiteAddress_EditValueChanged, which may copy the site job number and reloads
                ' contacts.
                If (frmAddEdit.ShowDialog = System.Windows.Forms.DialogResult.OK) Then

                    Me.loadSiteAddress()
                    cboSiteAddress.EditValue = frmAddEdit.CurrentSiteID
                End If
                frmAddEdit.Dispose()
            End Using
        Catch ex As Exception
            LogError.Write("System error adding a site address.", _
                           "Adding site address - operation was interrupted due to a system error.", _
                           "Please check the error below and try again.", _
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error, _
                           HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

    ''' <summary>
    ''' After a successful edit, the contact's row in the bound table is refreshed in place rather
    ''' than reloading the whole list. Only columns present in both tables are copied.
    ''' </summary>
    Private Sub cmdEditSiteContact_Click(sender As Object, e As EventArgs) Handles cmdEditSiteContact.Click
        Try
            If Not cboSiteAddressContacts.EditValue Is Nothing Then

                Dim contactId As Integer = CInt(cboSiteAddressContacts.EditValue)

                Using frmAddEditContact As frmAddEditSiteAddressContact = New frmAddEditSiteAddressContact
                    frmAddEditContact.Edit(contactId)
                    If (frmAddEditContact.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
                        'get lookupedit
                        Dim dt As DataTable = CType(cboSiteAddressContacts.Properties.DataSource, DataTable)
                        Dim drows As DataRow() = dt.Select("Id=" & contactId)
                        ' If the edited contact is not in the bound table, nothing is updated.
                        If drows.Length = 0 Then Exit Sub

                        'load new data
                        Dim dtAux As DataTable = SiteAddressContact.getContact(contactId)
                        If dtAux.Rows.Count > 0 Then
                            Dim drAux As DataRow = dtAux.Rows(0)

                            'get data
                            For Each dc As DataColumn In dt.Columns
                                If dtAux.Columns.Contains(dc.ColumnName) Then
                                    drows(0).Item(dc.ColumnName) = drAux.Item(dc.ColumnName)
                                End If
                            Next
                        End If

                        ' Marks the refreshed row as unchanged, so the copied values do not show
                        ' as pending edits.
                        dt.AcceptChanges()

                    End If
                    frmAddEditContact.Dispose()
                End Using

            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdAddSiteContact_Click(sender As Object, e As EventArgs) Handles cmdAddSiteContact.Click
        ' A contact can only be added to a selected site, whose ID is passed as a Long.
        If cboSiteAddress.EditValue Is Nothing Then Exit Sub

        Using frmAddEditContact As frmAddEditSiteAddressContact = New frmAddEditSiteAddressContact

            frmAddEditContact.Add(CLng(cboSiteAddress.EditValue))

            If frmAddEditContact.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                'select contact added in combo-box after refresh.
                Me.getSiteAddressContacts()
                cboSiteAddressContacts.EditValue = frmAddEditContact.Id
            End If
        End Using

    End Sub

    Private Sub cmdSearchMap_Click(sender As Object, e As EventArgs) Handles cmdSearchMap.Click
        Try
            ' The map search starts from the street text. On OK each address component is mapped
            ' by its first type only, and components with no types are skipped.
            Using f As New _365.Maps.frmSearchMap(cboStreet.Text)
                If f.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If

                Dim addressInfo = f.selectedAddress
                If (addressInfo IsNot Nothing AndAlso addressInfo.result IsNot Nothing AndAlso addressInfo.result.address_components IsNot Nothing) Then
                    Dim strNumber As String = ""

                    For Each item In addressInfo.result.address_components
                        If (item.types IsNot Nothing AndAlso item.types.Count > 0) Then
                            Select Case item.types.Item(0).ToLower
                                Case "street_number"
                                    ' street_number and subpremise combine as unit/number in
                                    ' either order. Subpremise "3" then street_number "12" gives
                                    ' "3" & "/" & "12" = "3/12", and the reverse order also gives
                                    ' "3/12".
                                    strNumber = IIf(strNumber.Length > 0, strNumber & "/", "") & item.short_name
                                Case "subpremise"
                                    strNumber = item.short_name & IIf(strNumber.Length > 0, "/", "") & strNumber
                                Case "route"
                                    Me.cboStreet.EditValue = item.long_name
                                    Dim splitItems As New List(Of String)
                                    ' The short route name is split on spaces, the last word
                                    ' becomes the street type, and the rest replaces the street
                                    ' name. For example, "George St" gives street "George" and
                                    ' type "St". A one-word route keeps long_name as the street.
                                    splitItems.AddRange(item.short_name.Split(" "c))
                                    If (splitItems.Count > 1) Then
                                        Me.cboStreetType.EditValue = splitItems(splitItems.Count - 1)
                                        splitItems.RemoveAt(splitItems.Count - 1)
                                        Me.cboStreet.EditValue = String.Join(" ", splitItems.ToArray)
                                    End If
                                    splitItems.Clear()
                                Case "postal_code"
                                    Me.txtPostalCode.Text = item.short_name
                                Case "locality"
                                    Me.cboSuburb.Text = item.short_name
                                Case "administrative_area_level_1"
                                    If (Me.cboState.Properties.DataSource IsNot Nothing) Then
                                        Dim source As DataTable = CType(Me.cboState.Properties.DataSource, DataTable)
                                        ' The state is matched on stateCode in the state lookup's
                                        ' table, with single quotes doubled for the filter
                                        ' expression. No match leaves the state unchanged.
                                        Dim rows As DataRow() = source.Select("stateCode='" & item.short_name.Replace("'", "''") & "'")
                                        If (rows.Length > 0) Then
                                            Me.cboState.EditValue = rows(0).Item("StateID")
                                        End If
                                    End If
                            End Select
                        End If
                    Next

                    ' The street number is written after the loop, so a result without number
                    ' components clears any previous street number.
                    Me.txtStreetNo.Text = strNumber
                End If
            End Using
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
