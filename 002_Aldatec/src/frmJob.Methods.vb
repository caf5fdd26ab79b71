' Holds the job editor's helper methods. They load assets filtered by machine, copy a stored job
' into the controls, validate required fields before saving, lock the form read-only, update an
' asset meter reading, and set permissions and default dates when the form loads. GetJobDetails
' sets mIsLoading while it fills the controls and clears it in Finally. Dependent pickers are
' filled in order: job type before subtype, site address before its contact, and machine before
' asset. Its calls to change handlers let dependent lists react to values set in code. Load starts
' street loading in the background, and the main timer starts only once the form is shown.
Imports System.ComponentModel
Imports System.Threading
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout.Utils
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmJob
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rebinds the asset lookup to the rows spJobScreen returns for "asset", passing the selected
    ''' machine ID, or 0 when no machine is chosen. With 0 the view shows and groups by machine
    ''' name; with a real ID that column is hidden and ungrouped.
    ''' </summary>
    Private Sub LoadAssets()
        Try

            ''filter by machine if it is selected
            Dim lMachineID As Integer = 0
            ' An empty machine picker leaves lMachineID at 0, which asks for assets of every
            ' machine. CInt throws if EditValue can't convert, and the Catch below shows that
            ' error in a message box.
            If cboMachine.EditValue IsNot Nothing Then
                lMachineID = CInt(cboMachine.EditValue)
            End If

            ' DisplayMember and ValueMember are set after DataSource, so the lookup shows
            ' DisplayName and stores IDAsset as its EditValue.
            Dim lAssets As DataTable = Library.JobExtended.spJobScreen("asset", False, lMachineID)
            Me.cboAsset.Properties.DataSource = lAssets
            Me.cboAsset.Properties.DisplayMember = "DisplayName"
            Me.cboAsset.Properties.ValueMember = "IDAsset"

            'If we are viewing assets from all machines display machine name
            If lMachineID <= 0 Then
                vwAsset.Columns("MachineName").Visible = True
                ' GroupIndex 0 makes machine name the first grouping level; -1 in the Else branch
                ' removes that grouping again.
                vwAsset.Columns("MachineName").GroupIndex = 0
            Else
                vwAsset.Columns("MachineName").Visible = False
                vwAsset.Columns("MachineName").GroupIndex = -1
            End If

        Catch ex As Exception
            ' Errors here are only shown to the user, not passed to LogError.Write as in the other
            ' loaders.
            XtraMessageBox.Show(ex.Message,
                              "Error",
                              MessageBoxButtons.OK,
                              MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the asset and selects its machine first, then the asset itself. If the lookup
    ''' returns Nothing, both pickers keep their current values.
    ''' </summary>
    Private Sub LoadAssetDetails(ByVal assetID As Integer)
        Try
            Dim asset = Library.Asset.GetObject(assetID)
            If asset IsNot Nothing Then
                cboMachine.EditValue = asset.MachineID
                cboAsset.EditValue = assetID
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message,
                              "Error",
                              MessageBoxButtons.OK,
                              MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Checks fields in a fixed order and stops at the first failure, setting its error text and
    ''' focusing it. Each check that passes clears its own error, so controls after a failing one
    ''' keep any older error text. Returns True only when every check passes.
    ''' </summary>
    Private Function IsFormValid() As Boolean

        If cboJobType.EditValue Is Nothing Then
            errorProvider.SetError(cboJobType, "Please select a job type.")
            cboJobType.Focus()
            Return False
        Else
            errorProvider.SetError(cboJobType, String.Empty)
        End If

        If dtStartDate.EditValue Is Nothing Then
            errorProvider.SetError(dtStartDate, "Please set the estimated job start date")
            dtStartDate.Focus()
            Return False
        Else
            errorProvider.SetError(dtStartDate, String.Empty)
        End If

        If dtFinishDate.EditValue Is Nothing Then
            errorProvider.SetError(dtFinishDate, "Please set the estimated job finish date")
            dtFinishDate.Focus()
            Return False
        Else
            errorProvider.SetError(dtFinishDate, String.Empty)
        End If

        ' Finish before start on the date fails outright. On the same date, times decide: start
        ' 07:00 and finish 06:00 fails, while equal times pass. This check reuses dtFinishDate's
        ' error slot, so it replaces the earlier empty-date message.
        If dtFinishDate.DateTime.Date < dtStartDate.DateTime.Date OrElse (dtFinishDate.DateTime.Date.Equals(dtStartDate.DateTime.Date) AndAlso timeJobStartTime.Time > timeJobFinishTime.Time) Then
            errorProvider.SetError(dtFinishDate, "Please set the correct estimated job finish date and time")
            dtFinishDate.Focus()
            Return False
        Else
            errorProvider.SetError(dtFinishDate, String.Empty)
        End If

        ' The test reads the displayed text rather than EditValue.
        If String.IsNullOrEmpty(cboAsset.Text) Then
            errorProvider.SetError(cboAsset, "Please select an asset")
            cboAsset.Focus()
            Return False
        Else
            errorProvider.SetError(cboAsset, String.Empty)
        End If

        ' A finish date is required only when the status value is 1; any other or empty status
        ' clears the error.
        If lueJobStatus.EditValue IsNot Nothing AndAlso CInt(lueJobStatus.EditValue) = 1 AndAlso dateJobFinished.EditValue Is Nothing Then
            errorProvider.SetError(dateJobFinished, "Please enter finish date.")
            dateJobFinished.Focus()
            Return False
        Else
            errorProvider.SetError(dateJobFinished, String.Empty)
        End If

        Return True

    End Function

    ''' <summary>
    ''' Maps the close reason to a DialogResult and then closes. Errors leaves DialogResult as it
    ''' was; unlisted reasons set None.
    ''' </summary>
    Private Sub CloseForm(ByVal reason As CloseReason)
        Select Case reason
            Case CloseReason.Ok
                Me.DialogResult = DialogResult.OK

            Case CloseReason.Cancel
                Me.DialogResult = DialogResult.Cancel

            Case CloseReason.Errors

            Case CloseReason.Interrupted
                Me.DialogResult = DialogResult.Abort

            Case Else
                Me.DialogResult = DialogResult.None

        End Select
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies the job named by m_jobID into the controls. When the job can't be fetched, it shows a
    ''' message and returns False.
    ''' </summary>
    Private Function GetJobDetails() As Boolean
        Try

            ' mIsLoading stays True for the whole fill. Finally resets it, even after the Exit
            ' Function below.
            mIsLoading = True

            ' The attachment control is pointed at m_jobID before the job is fetched, so it is set
            ' even when the job turns out to be missing.
            FileAttachment2.SourceId = m_jobID


            m_jobInfo = Library.Job.GetObject(m_jobID)


            If m_jobInfo Is Nothing Then
                XtraMessageBox.Show("This job does not exist or we were unable to retrieve it from database.",
                                  "Job does not exist.",
                                  MessageBoxButtons.OK,
                                  MessageBoxIcon.Exclamation)
                GetJobDetails = False
                Exit Function
            End If

            txtDescription.Text = m_jobInfo.Description

            'JOB TYPE - Make sure that EditVallue is set after grid is loaded
            cboJobType.EditValue = m_jobInfo.JobTypeID

            'Make sure job type change event is fired
            cboJobType_EditValueChanged(cboJobType, Nothing)

            'JOB SUBTYPE
            If m_jobInfo.JobSubTypeId > 0 Then
                ' A subtype of 0 or less is not assigned, so the picker keeps whatever the job
                ' type handler left in it.
                cboJobSubType.EditValue = m_jobInfo.JobSubTypeId
            End If

            'JOB STATUS
            lueJobStatus.EditValue = m_jobInfo.JobStatusID

            'JOB PRORITY
            lueJobPriority.EditValue = m_jobInfo.JobPriorityID

            txtReference.Text = m_jobInfo.Reference

            txtJobLocation.Text = m_jobInfo.JobLocation

            ' This JOB's ASSET
            LoadAssetDetails(m_jobInfo.IDAsset)

            '========================================================================================================================================================
            ' Job-specific data entry of TIMES and SCHEDULE
            '========================================================================================================================================================
            If m_jobInfo.EstDuration IsNot Nothing Then
                ' Nullable durations are cleared when absent; the downtime values below are
                ' assigned as they come.
                txtlEstimatedDuration.EditValue = m_jobInfo.EstDuration
            Else
                txtlEstimatedDuration.EditValue = Nothing
            End If
            If m_jobInfo.ActDuration IsNot Nothing Then
                txtActualDuration.EditValue = m_jobInfo.ActDuration
            Else
                txtActualDuration.EditValue = Nothing
            End If
            txtEstimatedDowntime.EditValue = m_jobInfo.EstDownDuration
            txtActualDowntime.EditValue = m_jobInfo.ActDownDuration

            spTimeObJobReading.EditValue = m_jobInfo.TimeOfJobReading

            'These are the actual job dates and times
            'Job Scheduled Date and Time
            dtStartDate.DateTime = m_jobInfo.DTSDate
            ' Each optional time or date is assigned only when present. Otherwise the control
            ' keeps its previous value, such as the 07:00 start time set on load.
            If (m_jobInfo.DTSTime IsNot Nothing) Then
                timeJobStartTime.Time = m_jobInfo.DTSTime
            End If
            'Job Actual Start Date and Time
            If (m_jobInfo.StartDate IsNot Nothing) Then
                dateJobStarted.DateTime = m_jobInfo.StartDate
            End If
            If (m_jobInfo.StartTime IsNot Nothing) Then
                timeJobStarted.Time = m_jobInfo.StartTime
            End If
            'Job Scheduled Finish Date and Time
            If (m_jobInfo.DTFDate IsNot Nothing) Then
                dtFinishDate.DateTime = m_jobInfo.DTFDate
            End If
            If (m_jobInfo.DTFTime IsNot Nothing) Then
                timeJobFinishTime.Time = m_jobInfo.DTFTime
            End If
            'Job Actual Finish Date and Time
            If (m_jobInfo.FinishDate IsNot Nothing) Then
                dateJobFinished.DateTime = m_jobInfo.FinishDate
            End If
            If (m_jobInfo.FinishTime IsNot Nothing) Then
                timeJobFinished.Time = m_jobInfo.FinishTime
            End If

            '========================================================================================================================================================
            ' Header Information (top of the form)
            '========================================================================================================================================================

            ' Requested By
            cboRequestedBy.EditValue = m_jobInfo.AssignedTo

            ' Site Address Information (ID, Manager, etc.)
            If m_jobInfo.SiteAddressID > 0 Then
                ' The site address handler is called directly with Nothing arguments, because
                ' assigning EditValue in code is not relied on to fire it here.
                cboSiteAddress.EditValue = m_jobInfo.SiteAddressID
                'Make sure site address change event is fired
                cboSiteAddress_EditValueChanged(cboSiteAddress, Nothing)
            End If
            ' The contact is assigned after the site address handler has run, so any change the
            ' handler makes to the contacts list happens first.
            If m_jobInfo.SiteAddressContactId > 0 Then
                cboSiteAddressContacts.EditValue = m_jobInfo.SiteAddressContactId
            End If

            'Internal job number
            txtInternalJobNumber.Text = m_jobInfo.SiteJobNumber

            ' Both status captions are filled only when the updating user can be found. Otherwise
            ' the bar items keep their earlier captions and visibility.
            Dim lUpdatedUser As Library.User = Library.User.GetObject(m_jobInfo.UpdatedBy)
            'Job could have been updated by the system
            If lUpdatedUser IsNot Nothing Then
                ' When the same user added and updated the job, the one lookup serves both
                ' captions.
                If m_jobInfo.UpdatedBy = m_jobInfo.AddedBy Then
                    bsiAddedBy.Caption = String.Format("Added by {0} on  {1:dd/MM/yyyy HH:mm}", lUpdatedUser.FullName, m_jobInfo.DateAdded)
                Else
                    Dim lAddedUser As Library.User = Library.User.GetObject(m_jobInfo.AddedBy)
                    ' If the adding user can't be found, the added caption stays as it was, but
                    ' both items are still made visible below.
                    If lAddedUser IsNot Nothing Then
                        bsiAddedBy.Caption = String.Format("Added by {0} on  {1:dd/MM/yyyy HH:mm}", lAddedUser.FullName, m_jobInfo.DateAdded)
                    Else
                        'Do nothing
                    End If
                End If
                LastUpdatedBarStaticItem.Caption = String.Format("Last updated by {0} on {1:dd/MM/yyyy HH:mm}", lUpdatedUser.FullName, m_jobInfo.DateUpdated)
                bsiAddedBy.Visibility = BarItemVisibility.Always
                LastUpdatedBarStaticItem.Visibility = BarItemVisibility.Always
            Else
                'Do Nothing
            End If

            ' Suppliers

            Me.cboSupplier.EditValue = Nothing

            If m_jobInfo.SupplierId > 0 Then
                cboSupplier.EditValue = m_jobInfo.SupplierId
            End If

            cboSupplier_EditValueChanged(cboSupplier, Nothing)

            If m_jobInfo.LeadMechanicId > 0 Then
                cboLeadMechanic.EditValue = m_jobInfo.LeadMechanicId
            End If

            ' Generated from PM Alert?
            ' ------------------------
            If m_jobInfo.PMAlertId IsNot Nothing Then
                ' PMAlertId is nullable; CInt unwraps it, and m_Alert is set only when an alert ID
                ' exists.
                m_Alert = Library.PMAlert.GetObject(CInt(m_jobInfo.PMAlertId))
            End If

            ' Site Address and Location
            checkCorner.Checked = m_jobInfo.hasCorner
            txtStreetNo.Text = m_jobInfo.StreetNum
            cboSuburb.Text = m_jobInfo.Suburb
            cboStreet.Text = m_jobInfo.StreetName
            cboStreetType.Text = m_jobInfo.StreetType
            txtPostalCode.Text = m_jobInfo.PostalCode
            ' A State of 0 or less is treated as no state and clears the picker.
            If m_jobInfo.State > 0 Then
                cboState.EditValue = m_jobInfo.State
            Else
                cboState.EditValue = Nothing
            End If

            ' Only a True IsLot changes the check box and the label; a False value leaves both as
            ' they were.
            If m_jobInfo.IsLot Then
                checkLot.Checked = m_jobInfo.IsLot
                loAddNo.Text = "Lot No:"
            End If

            'If this is a corner address, populate the corner street
            If m_jobInfo.hasCorner Then
                ' Corner layout items are shown together with the corner street values. The Else
                ' branch clears both values and hides the items.
                loCorAdd.Visibility = LayoutVisibility.Always
                loCorType.Visibility = LayoutVisibility.Always
                cboStreet1.Text = m_jobInfo.CornerStreetName
                cboStreetType1.Text = m_jobInfo.CornerStreetType
            Else
                cboStreet1.EditValue = Nothing
                cboStreetType1.EditValue = Nothing
                loCorAdd.Visibility = LayoutVisibility.Never
                loCorType.Visibility = LayoutVisibility.Never
            End If

        Catch ex As Exception
            ' Load failures are written through LogError.Write with the exception, which also
            ' brings the error to the user.
            Errors.LogError.Write("System error loading job details.",
                                  "Job details were not loaded.",
                                  "Please check the error below and try again.",
                                  ex, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)

        Finally
            mIsLoading = False
        End Try
    End Function
    ''' <summary>
    ''' Stops the three background loader threads; each null or finished thread is skipped by
    ''' KillThread.
    ''' </summary>
    Private Sub KillAllThreads()
        KillThread(m_loadJobTypesThread)
        KillThread(m_loadJobStatusThread)
        KillThread(m_loadJobPrioritysThread)

    End Sub
    Private Sub KillThread(ByVal tmpThread As Thread)
        If (tmpThread IsNot Nothing) Then
            If (tmpThread.IsAlive) Then
                Try
                    ' Any exception from Thread.Abort is swallowed, leaving the thread to run on.
                    tmpThread.Abort()
                Catch ex As Exception
                    'If it can't be aborted, then just leave it (it will be aborted when the process is killed.
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets each listed editor to ReadOnly and clears its buttons, which removes dropdown and spin
    ''' buttons from those editors. It also disables the reading update and add/update commands.
    ''' </summary>
    Private Sub SetFormReadOnly()
        cboJobType.Properties.ReadOnly = True
        cboJobType.Properties.Buttons.Clear()
        lueJobPriority.Properties.ReadOnly = True
        lueJobPriority.Properties.Buttons.Clear()
        lueJobStatus.Properties.ReadOnly = True
        lueJobStatus.Properties.Buttons.Clear()
        txtReference.Properties.ReadOnly = True
        txtJobLocation.Properties.ReadOnly = True
        dtStartDate.Properties.ReadOnly = True
        dtStartDate.Properties.Buttons.Clear()
        timeJobStartTime.Properties.ReadOnly = True
        timeJobStartTime.Properties.Buttons.Clear()
        dtFinishDate.Properties.ReadOnly = True
        dtFinishDate.Properties.Buttons.Clear()
        timeJobFinishTime.Properties.ReadOnly = True
        timeJobFinishTime.Properties.Buttons.Clear()
        cboMachine.Properties.ReadOnly = True
        cboMachine.Properties.Buttons.Clear()
        cboAsset.Properties.ReadOnly = True
        cboAsset.Properties.Buttons.Clear()
        dateJobStarted.Properties.ReadOnly = True
        dateJobStarted.Properties.Buttons.Clear()
        timeJobStarted.Properties.ReadOnly = True
        timeJobStarted.Properties.Buttons.Clear()
        dateJobFinished.Properties.ReadOnly = True
        dateJobFinished.Properties.Buttons.Clear()
        timeJobFinished.Properties.ReadOnly = True
        timeJobFinished.Properties.Buttons.Clear()
        cboRequestedBy.Properties.ReadOnly = True
        cboRequestedBy.Properties.Buttons.Clear()

        ' Durations
        txtlEstimatedDuration.Properties.ReadOnly = True
        txtActualDuration.Properties.ReadOnly = True
        txtEstimatedDowntime.Properties.ReadOnly = True
        txtActualDowntime.Properties.ReadOnly = True

        'reading
        spCurrentReading.Properties.ReadOnly = True
        ' LoadLastAvailableReading sets Enabled to True whenever an asset is selected, so calling
        ' it after this method turns the button back on.
        cmdUpdateReading.Enabled = False

        'Supplier
        cboSupplier.Properties.ReadOnly = True
        cboSupplier.Properties.Buttons.Clear()

        btnAddUpdate.Enabled = False

        'Site address location
        checkLot.Properties.ReadOnly = True
        checkCorner.Properties.ReadOnly = True
        txtStreetNo.Properties.ReadOnly = True
        txtPostalCode.Properties.ReadOnly = True
        cboStreet.Properties.ReadOnly = True
        cboStreet.Properties.Buttons.Clear()
        cboStreetType.Properties.ReadOnly = True
        cboStreetType.Properties.Buttons.Clear()
        cboStreet1.Properties.ReadOnly = True
        cboStreetType1.Properties.ReadOnly = True
        cboStreetType1.Properties.Buttons.Clear()
        cboSuburb.Properties.ReadOnly = True
        cboSuburb.Properties.Buttons.Clear()
        cboState.Properties.ReadOnly = True
        cboState.Properties.Buttons.Clear()

    End Sub
    ''' <summary>
    ''' With no asset it hides the reading layout item, disables updating and shows 0. Otherwise it
    ''' shows the item and displays the asset's stored current reading.
    ''' </summary>
    Private Sub LoadLastAvailableReading()

        Try
            If cboAsset.EditValue Is Nothing Then
                loUpdateReading.Visibility = LayoutVisibility.Never
                cmdUpdateReading.Enabled = False
                spCurrentReading.EditValue = 0
                Exit Sub
            End If

            loUpdateReading.Visibility = LayoutVisibility.Always
            cmdUpdateReading.Enabled = True
            spCurrentReading.EditValue = Library.Reading.getCurrentReading(cboAsset.EditValue)
        Catch ex As Exception
            Errors.LogError.Write("System error loading last reading.",
                                  "Loading last reading - operation was interrupted due to a system error.",
                                  "Please check the error below and try again.",
                                  ex, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Rejects a reading lower than the stored one; an equal value is accepted. For example, stored
    ''' 12,500 and entered 12,400 shows "...reading 12,500" and saves nothing. On success it saves
    ''' with the current user ID, raises ReadingValueChanged and confirms.
    ''' </summary>
    Private Sub UpdateReading()
        Try
            If cboAsset.EditValue Is Nothing Then
                Exit Sub
            End If

            ' The stored reading is fetched again here rather than taken from the displayed value,
            ' so the comparison uses the latest database value.
            Dim lReading As Decimal = Library.Reading.getCurrentReading(cboAsset.EditValue)

            If spCurrentReading.Value < lReading Then
                ' The #,##0 format adds thousands separators and drops decimals in the message
                ' only; the comparison above uses the full value.
                XtraMessageBox.Show($"Value entered cannot be less than the previous asset reading {lReading:#,##0}", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' EditValue is passed as the asset key.
            Library.Asset.updateReading(cboAsset.EditValue, spCurrentReading.Value, GlobalApp.UsUserID, True)

            RaiseEvent ReadingValueChanged()

            XtraMessageBox.Show("Asset reading updated!.",
                             "Update reading",
                             MessageBoxButtons.OK,
                             MessageBoxIcon.Information)

        Catch ex As Exception
            Errors.LogError.Write("System error adding reading.",
                                   "Adding reading - operation was interrupted due to a system error.",
                                   "Please check the error below and try again.",
                                   ex, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Load shows a wait cursor and sets up the attachment control before OnFormLoad runs.
    ''' Permissions then decide which detail tabs appear, and the default schedule is applied last.
    ''' </summary>
    Private Sub AddEditJobForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Cursor = Cursors.WaitCursor

            ' LoadStreets runs on a thread-pool task that is not awaited, so street lists may fill
            ' after Load returns. Exceptions inside it are not caught by this Try.
            Task.Factory.StartNew(AddressOf LoadStreets)

            'FILE ATTACHMENT
            FileAttachment2.SourceType = _365.Attachment.DAL.SourceType.Jobs
            ' The source type is assigned before InitMe, and add/delete rights are applied after
            ' it.
            FileAttachment2.InitMe(Library.GlobalApp.AttachmentLocation, Library.GlobalApp.UsUserID, Library.Utils.ConnectionString, Library.GlobalApp.Settings.FileLocationType)

            FileAttachment2.ApplySecurity2025(Aldatec.Library.NewSecurity.Security.HasAddPermission("JobAttachment"),
                                          Aldatec.Library.NewSecurity.Security.HasDeletePermission("JobAttachment"))

            OnFormLoad()

            ' ==========================================================================================
            ' Check security for tab pages
            '    user either has full access to these items or can't see them at all
            ' ==========================================================================================
            If Not Aldatec.Library.NewSecurity.Security.HasViewPermission("JobInstruction") Then
                ' Each tab follows the same rule: no view permission hides the tab. With view
                ' permission, its add and delete buttons follow the matching permissions.
                tabInstruction.Visibility = LayoutVisibility.Never
            Else
                bbiAddJobInstruction.Enabled = Aldatec.Library.NewSecurity.Security.HasAddPermission("JobInstruction")
                bbiDeleteJobInstruction.Enabled = Aldatec.Library.NewSecurity.Security.HasDeletePermission("JobInstruction")
            End If
            If Not Aldatec.Library.NewSecurity.Security.HasViewPermission("JobLabour") Then
                tabLabour.Visibility = LayoutVisibility.Never
            Else
                bbiAddJobLabour.Enabled = Aldatec.Library.NewSecurity.Security.HasAddPermission("JobLabour")
                bbiDeleteJobLabour.Enabled = Aldatec.Library.NewSecurity.Security.HasDeletePermission("JobLabour")
            End If
            If Not Aldatec.Library.NewSecurity.Security.HasViewPermission("JobInventory") Then
                tabInventory.Visibility = LayoutVisibility.Never
            Else
                bbiAddJobInventory.Enabled = Aldatec.Library.NewSecurity.Security.HasAddPermission("JobInventory")
                bbiDeleteJobInventory.Enabled = Aldatec.Library.NewSecurity.Security.HasDeletePermission("JobInventory")
            End If
            If Not Aldatec.Library.NewSecurity.Security.HasViewPermission("JobNote") Then
                tabNote.Visibility = LayoutVisibility.Never
            Else
                bbiAddNote.Enabled = Aldatec.Library.NewSecurity.Security.HasAddPermission("JobNote")
                bbiDeleteNote.Enabled = Aldatec.Library.NewSecurity.Security.HasDeletePermission("JobNote")
            End If

            ' NEW JOB SETUP

            timeJobStartTime.Time = New DateTime(Date.Now.Year, Date.Now.Month, Date.Now.Day, 7, 0, 0)
            ' The start time defaults to 07:00. With DefaultNextDay the start date becomes the
            ' next working day from system settings, otherwise today; the finish date copies the
            ' start date either way.
            If Library.GlobalApp.Settings.DefaultNextDay Then
                dtStartDate.DateTime = Library.DAL.SystemSettingsExtended.GetNextWorkingDay()
                dtFinishDate.DateTime = dtStartDate.DateTime
            Else
                dtStartDate.DateTime = Date.Now.Date
                dtFinishDate.DateTime = dtStartDate.DateTime
            End If

            ' The cursor is restored on success here and in the Catch on error.
            Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset before logging, so the error dialog is not shown under a wait
            ' cursor.
            Cursor = Cursors.Default
            Errors.LogError.Write("System error loading booking.",
                                  "Job was not loaded due to a system error.",
                                  "Please check the error below and try again.",
                                  ex,
                                  MessageBoxButtons.OK,
                                  MessageBoxIcon.Error)

        End Try

    End Sub
    Private Sub AddBookingForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The main timer starts only when the form is first shown, after Load has finished.
        timerMain.Start()
    End Sub

End Class
