' Fills the job form's lookup editors when it opens, switches its layout between new and edit
' modes, and copies the editor values back into a Job object for saving. OnFormLoad calls the
' loaders in a fixed order. Suppliers, site addresses, users, machines and street types are bound
' on the calling thread. Job types, statuses and priorities are fetched on their own worker
' threads, and the results are marshalled back to the owning control with BeginInvoke before
' binding. mIsLoading is raised while these load calls run and is cleared in a Finally block.
' GetJobFieldValue is the reverse path: it reads every editor into the job passed by reference and
' returns True or False to report success.
Imports Aldatec.Library
Imports Aldatec.Library.SQLHelper
Imports System.Threading
Imports Aldatec.Library.Constants.DAL
Imports System.Text.RegularExpressions
Imports Aldatec.Library.Errors
Imports Aldatec.Library.Errors.HandledExceptionManager
Imports DevExpress.XtraEditors

Partial Public Class frmJob
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Job Field Values"

    ''' <summary>
    ''' Copies the values entered on the form into the job.
    ''' </summary>
    ''' <param name="jobInfo">The job to fill.</param>
    ''' <param name="currentOperation">The current operation of the form.</param>
    ''' <returns>True when the values were copied.</returns>
    Private Function GetJobFieldValue(ByRef jobInfo As Job, ByVal currentOperation As Operation) As Boolean
        ' The job is filled in place. On any exception the message is shown and the result becomes
        ' False, but fields already assigned before the failure stay on jobInfo.
        Dim result As Boolean
        Try
            ' PMAlertId is copied only when the form was opened from an alert; otherwise whatever
            ' the job already held is kept.
            If m_Alert IsNot Nothing Then
                jobInfo.PMAlertId = m_Alert.PMAlertId
            End If

            ' Resetting to 0 before the null check means a cleared supplier combo writes 0 instead
            ' of leaving the previous supplier on the job. The lead mechanic and sub type below
            ' use the same pattern.
            jobInfo.SupplierId = 0
            If cboSupplier.EditValue IsNot Nothing Then
                jobInfo.SupplierId = CInt(cboSupplier.EditValue)
            End If

            jobInfo.LeadMechanicId = 0
            If cboLeadMechanic.EditValue IsNot Nothing Then
                jobInfo.LeadMechanicId = CInt(cboLeadMechanic.EditValue)
            End If

            jobInfo.Description = txtDescription.Text
            ' These three lookups have no null guard. CInt(Nothing) yields 0, so an empty editor
            ' stores 0, while a value that cannot convert throws into the Catch.
            jobInfo.JobTypeID = CInt(cboJobType.EditValue)
            jobInfo.JobStatusID = CInt(lueJobStatus.EditValue)
            jobInfo.JobPriorityID = CInt(lueJobPriority.EditValue)
            jobInfo.Reference = txtReference.Text
            jobInfo.JobLocation = txtJobLocation.Text

            jobInfo.JobSubTypeId = 0
            If cboJobSubType.EditValue IsNot Nothing Then
                jobInfo.JobSubTypeId = CInt(cboJobSubType.EditValue)
            End If

            ' The asset ID is read from the IDAsset column of the selected data row. When no row
            ' is selected, IDAsset is not touched, so an existing value on the job survives.
            Dim selectedAssetRow As DataRowView = DirectCast(cboAsset.GetSelectedDataRow(), DataRowView)
            If selectedAssetRow IsNot Nothing Then
                jobInfo.IDAsset = CInt(selectedAssetRow.Row("IDAsset"))
            End If

            ' The scheduled window joins the date part of each date editor with the hour, minute
            ' and second of its time editor. For example, a start of 08:00 and a finish of 10:30
            ' on the same day give a 2:30 span, which is 2.5 hours.
            Dim scheduledStart As New DateTime(dtStartDate.DateTime.Year, dtStartDate.DateTime.Month, dtStartDate.DateTime.Day, timeJobStartTime.Time.Hour, timeJobStartTime.Time.Minute, timeJobStartTime.Time.Second)
            Dim scheduledFinish As New DateTime(dtFinishDate.DateTime.Year, dtFinishDate.DateTime.Month, dtFinishDate.DateTime.Day, timeJobFinishTime.Time.Hour, timeJobFinishTime.Time.Minute, timeJobFinishTime.Time.Second)
            Dim scheduledDuration As TimeSpan = scheduledFinish - scheduledStart

            ' The computed hours are written back into the estimated duration box so the user sees
            ' the figure being saved. A finish earlier than the start gives a negative number of
            ' hours here.
            txtlEstimatedDuration.Value = CDec(scheduledDuration.TotalHours)
            jobInfo.EstDuration = scheduledDuration.TotalHours
            jobInfo.ActDuration = Convert.ToDouble(txtActualDuration.Value)
            ' Estimated downtime is not read from an editor of its own; it is always set equal to
            ' the estimated duration.
            jobInfo.EstDownDuration = jobInfo.EstDuration
            jobInfo.ActDownDuration = Convert.ToDouble(txtActualDowntime.Value)
            jobInfo.TimeOfJobReading = spTimeObJobReading.Value

            ' DTSTime repeats the scheduledStart combination of the start date and start time,
            ' stored as a separate field next to the date.
            jobInfo.DTSDate = dtStartDate.DateTime
            jobInfo.DTSTime = New DateTime(jobInfo.DTSDate.Year, jobInfo.DTSDate.Month, jobInfo.DTSDate.Day, timeJobStartTime.Time.Hour, timeJobStartTime.Time.Minute, timeJobStartTime.Time.Second)

            ' The actual start, scheduled finish and actual finish each set their date only when
            ' the date editor has a value. The matching time is built only when both the date and
            ' time editors are filled, because it is composed from the nullable date's Value.
            If dateJobStarted.EditValue IsNot Nothing Then
                jobInfo.StartDate = dateJobStarted.DateTime
            End If
            If timeJobStarted.EditValue IsNot Nothing AndAlso dateJobStarted.EditValue IsNot Nothing Then
                jobInfo.StartTime = New DateTime(jobInfo.StartDate.Value.Year, jobInfo.StartDate.Value.Month, jobInfo.StartDate.Value.Day, timeJobStarted.Time.Hour, timeJobStarted.Time.Minute, timeJobStarted.Time.Second)
            End If

            If dtFinishDate.EditValue IsNot Nothing Then
                jobInfo.DTFDate = dtFinishDate.DateTime
            End If
            If timeJobFinishTime.EditValue IsNot Nothing AndAlso dtFinishDate.EditValue IsNot Nothing Then
                jobInfo.DTFTime = New DateTime(jobInfo.DTFDate.Value.Year, jobInfo.DTFDate.Value.Month, jobInfo.DTFDate.Value.Day, timeJobFinishTime.Time.Hour, timeJobFinishTime.Time.Minute, timeJobFinishTime.Time.Second)
            End If

            If dateJobFinished.EditValue IsNot Nothing Then
                jobInfo.FinishDate = dateJobFinished.DateTime
            End If
            If timeJobFinished.EditValue IsNot Nothing AndAlso dateJobFinished.EditValue IsNot Nothing Then
                jobInfo.FinishTime = New DateTime(jobInfo.FinishDate.Value.Year, jobInfo.FinishDate.Value.Month, jobInfo.FinishDate.Value.Day, timeJobFinished.Time.Hour, timeJobFinished.Time.Minute, timeJobFinished.Time.Second)
            End If

            ' A null EditValue becomes an empty Integer?, which leaves the job unassigned; a value
            ' that is not an integer throws into the Catch.
            jobInfo.AssignedTo = DirectCast(cboRequestedBy.EditValue, Integer?)

            ' Creator fields are stamped only on add, so later edits keep the original author and
            ' creation time. The updater fields below are stamped on every call.
            If currentOperation = Operation.Add Then
                jobInfo.AssignedBy = GlobalApp.UsUserID
                jobInfo.AddedBy = GlobalApp.UsUserID
                jobInfo.DateAdded = Now
            End If

            jobInfo.UpdatedBy = GlobalApp.UsUserID
            jobInfo.DateUpdated = Now

            ' Site address, site contact and state fall back to 0 when their combos are empty; the
            ' contact ID is a Long, hence 0L.
            If cboSiteAddress.EditValue IsNot Nothing Then
                jobInfo.SiteAddressID = CInt(cboSiteAddress.EditValue)
            Else
                jobInfo.SiteAddressID = 0
            End If

            If cboSiteAddressContacts.EditValue IsNot Nothing Then
                jobInfo.SiteAddressContactId = CLng(cboSiteAddressContacts.EditValue)
            Else
                jobInfo.SiteAddressContactId = 0L
            End If

            jobInfo.SiteJobNumber = txtInternalJobNumber.Text
            jobInfo.IsLot = checkLot.Checked
            ' Address parts are trimmed so that leading or trailing spaces in the editors are not
            ' saved.
            jobInfo.StreetNum = txtStreetNo.Text.Trim()
            jobInfo.StreetName = cboStreet.Text.Trim()
            jobInfo.Suburb = cboSuburb.Text.Trim()
            jobInfo.StreetType = cboStreetType.Text.Trim()
            jobInfo.PostalCode = txtPostalCode.Text.Trim()

            If cboState.EditValue IsNot Nothing Then
                jobInfo.State = CInt(cboState.EditValue)
            Else
                jobInfo.State = 0
            End If

            ' Corner street values are saved only while the corner box is ticked. Unticking it
            ' clears both to empty strings, even if the corner combos still hold text.
            If checkCorner.Checked Then
                jobInfo.CornerStreetName = cboStreet1.Text.Trim()
                jobInfo.CornerStreetType = cboStreetType1.Text.Trim()
            Else
                jobInfo.CornerStreetName = ""
                jobInfo.CornerStreetType = ""
            End If

            result = True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            result = False
        End Try
        Return result
    End Function

#End Region

#Region "Form Events"

    ''' <summary>
    ''' The form load.
    ''' </summary>
    ''' <remarks>Added form load call</remarks>
    Private Sub OnFormLoad()
        ' The outer Try guarantees mIsLoading is cleared even if the inner handler throws. Any
        ' loader error is shown in one message box and stops the loaders after it from running.
        Try
            Try
                ' mIsLoading stays True while the loaders below assign data sources and edit
                ' values, marking those changes as part of the load.
                mIsLoading = True
                ' Suppliers are bound first. loadSupplier has no handler of its own, so a failure
                ' there skips every other loader.
                loadSupplier()
                Call loadSiteAddress()
                ' These three calls only start worker threads and nothing here waits for them.
                ' Their lookups may therefore be bound after this method returns and after
                ' mIsLoading has been reset.
                Call StartThreadLoadJobTypes()
                Call StartThreadLoadJobStatus()
                Call StartThreadLoadJobPriorities()
                Call LoadUsers()
                Call LoadAssetTypes()
                Call LoadStreetTypes()

                ' Any operation other than Add takes the edit path.
                If m_operationType = Operation.Add Then
                    ' This runs after LoadAssetTypes, so the machine combo already has its data
                    ' source when an alert's machine is selected.
                    Call PrepareFormForAddJob()
                    loUpdateReading.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Else
                    Call PrepareFormForEditJob()
                    ' Attachments and prestart images are loaded only for an existing job, keyed
                    ' by m_jobID.
                    FileAttachment2.LoadAttachments(m_jobID)

                    '' add prestart images
                    showPrestartImages(m_jobID)
                End If

            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Finally
            mIsLoading = False
        End Try
        
    End Sub

#End Region

#Region "Form Methods"
    ''' <summary>
    ''' Prepare form for add job
    ''' </summary>
    ''' <remarks>Form related settings for add state</remarks>
    Private Sub PrepareFormForAddJob()
        ' The instruction, labour, inventory, note and attachment tabs are hidden for a new job.
        Try
            Me.Text = "New Job"
            btnAddUpdate.Text = "Save"
            tabInstruction.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            tabLabour.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            tabInventory.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            tabNote.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            tabAttachment.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            ' When the form was opened from an alert, the alert's asset is fetched and its machine
            ' and asset are preselected. If that lookup returns nothing, both combos are left as
            ' they were.
            If m_Alert IsNot Nothing Then
                Dim assetObj As Asset = Asset.GetObject(m_Alert.IDAsset)
                If assetObj IsNot Nothing Then
                    cboMachine.EditValue = assetObj.MachineID
                    cboAsset.EditValue = assetObj.IDAsset
                End If
            End If

            ' With no alert, or no asset found, the machine combo falls back to -1, so it does not
            ' hold Nothing after an add.
            If cboMachine.EditValue Is Nothing Then
                cboMachine.EditValue = -1
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Prepare form for edit
    ''' </summary>
    ''' <remarks>Form related settings for edit state</remarks>
    Private Sub PrepareFormForEditJob()
        Try
            ' The caption shows the job number. Setting m_operationType to Edit turns any non-Add
            ' operation that reached this path into Edit.
            Me.Text = String.Format("Edit Job #{0}", m_jobID)
            btnAddUpdate.Text = "Update"
            m_operationType = Operation.Edit
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Job Types - combobox methods"

    ''' <summary>
    ''' Start thread loading the job types.
    ''' </summary>
    ''' <remarks>
    ''' This function starts a thread to load the job 
    ''' types in the combobox.
    ''' </remarks>
    Private Sub StartThreadLoadJobTypes()
        Try
            ' A dedicated thread fetches the job types so the database call does not block the
            ' caller; the reference is kept in m_loadJobTypesThread.
            m_loadJobTypesThread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf LoadJobTypes))
            m_loadJobTypesThread.Name = "Aldatec.Job Types Thread"
            m_loadJobTypesThread.Priority = ThreadPriority.Highest
            ' Nothing converts to the zero value of the ThreadState enum, which is Running. A
            ' newly created thread reports Unstarted, so the test holds and Start is called.
            If m_loadJobTypesThread.ThreadState <> Nothing Then
                m_loadJobTypesThread.Start()
            End If
        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' ThreadAbortException is swallowed silently. Any other failure to create or start the
            ' thread is logged with a message telling the user that no job type can be selected.
            LogError.Write("System error loading job types.", _
                            "Job types were not loaded and you will not be able " & _
                            "to select a job type.", _
                            "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Callback function of thread loading job types.
    ''' </summary>
    ''' <remarks>
    ''' This function is the thread's callback function. It
    ''' it loads the job types in the combobox.
    ''' </remarks>
    Private Sub LoadJobTypes()
        Try
            ' This runs on the worker thread. The list is passed on only when it has at least one
            ' entry, so an empty or Nothing result leaves the combo unbound.
            Dim jobTypeList = JobType.getAllAsObjects()

            If jobTypeList IsNot Nothing AndAlso jobTypeList.Count > 0 Then
                LoadJobTypesUsingThread(jobTypeList)
            End If

            jobTypeList = Nothing
        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            ' Because this body runs on a worker thread, its exceptions are caught and logged
            ' here; an unhandled one would not reach the form's own handlers.
            LogError.Write("System error loading job types.", _
                            "Job types were not loaded and you will not be able " & _
                            "to select a job type.", _
                            "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Load job type using thread.
    ''' </summary>
    ''' <param name="jobTypesList">Job types arraylist.</param>
    ''' <remarks>
    ''' This function load the job types in the combobox. It uses
    ''' calling thread if running using 2nd thread.
    ''' </remarks>
    Private Sub LoadJobTypesUsingThread(ByVal jobTypesList As List(Of JobType))
        Try
            ' If accessed not on the owner thread of the cboJobType control, then use
            ' an anonymous thread that will call this function again on the 
            ' owner thread of the cboJobType control; otherwise, directly 
            ' load the job types, which is being done using Anonymous thread running 
            ' via the dialog.

            If cboJobType.InvokeRequired Then
                ' From the worker thread, the call is posted again to the control's UI thread with
                ' BeginInvoke, which returns without waiting. The second call sees InvokeRequired
                ' as False and takes the Else branch.
                cboJobType.BeginInvoke(New LoadJobTypesUsingThreadDelegate(AddressOf LoadJobTypesUsingThread), New Object() {jobTypesList})
            Else
                ' Lock controls to make the call thread-safe.
                SyncLock cboJobType
                    ' The combo shows TypeDescription, and its EditValue is the JobTypeID that
                    ' GetJobFieldValue reads into the job.
                    cboJobType.Properties.DataSource = jobTypesList
                    cboJobType.Properties.DisplayMember = "TypeDescription"
                    cboJobType.Properties.ValueMember = "JobTypeID"
                End SyncLock
            End If
        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            LogError.Write("System error loading job types.", _
                           "Job types were not loaded and you will not be able " & _
                           "to select a job type.", _
                           "Please check the error below and try again.", ex)
        End Try
    End Sub

#End Region

#Region "Start Thread for Job Type/Status/Priority/ASset Group"

    ''' <summary>
    ''' Starts the job status worker thread the same way as the job types loader; the ThreadState
    ''' test again lets Start run on the new thread.
    ''' </summary>
    Private Sub StartThreadLoadJobStatus()
        Try
            m_loadJobStatusThread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf LoadJobStatus))
            m_loadJobStatusThread.Name = "Aldatec.Job Status Thread"
            m_loadJobStatusThread.Priority = ThreadPriority.Highest
            If m_loadJobStatusThread.ThreadState <> Nothing Then
                m_loadJobStatusThread.Start()
            End If
        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            LogError.Write("System error loading job status.", _
                            "Job status were not loaded and you will not be able " & _
                            "to select a job status.", _
                            "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Worker-thread body that fetches all job statuses and binds them only when the list is
    ''' non-empty.
    ''' </summary>
    Private Sub LoadJobStatus()
        Try
            Dim jobStatusList = JobStatus.getAllAsObjects()

            If jobStatusList IsNot Nothing AndAlso jobStatusList.Count > 0 Then
                LoadJobStatusUsingThread(jobStatusList)
            End If

            jobStatusList = Nothing
        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            LogError.Write("System error loading job status.", _
                            "Job status were not loaded and you will not be able " & _
                            "to select a job status.", _
                            "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the statuses on the UI thread, posting itself back through BeginInvoke when called
    ''' from the worker.
    ''' </summary>
    Private Sub LoadJobStatusUsingThread(ByVal jobStatusList As List(Of JobStatus))
        Try
            ' If accessed not on the owner thread of the lueJobStatus control, then use
            ' an anonymous thread that will call this function again on the 
            ' owner thread of the lueJobStatus control; otherwise, directly 
            ' load the job status, which is being done using Anonymous thread running 
            ' via the dialog.

            If lueJobStatus.InvokeRequired Then
                lueJobStatus.BeginInvoke(New LoadJobStatusUsingThreadDelegate(AddressOf LoadJobStatusUsingThread), New Object() {jobStatusList})
            Else
                ' Lock controls to make the call thread-safe.
                SyncLock lueJobStatus
                    lueJobStatus.Properties.DataSource = jobStatusList
                    lueJobStatus.Properties.DisplayMember = "StatusDescription"
                    lueJobStatus.Properties.ValueMember = "JobStatusID"
                    ' Columns are cleared before they are added, so a repeated load does not
                    ' duplicate them. The dropdown then lists the ID, code and description
                    ' columns.
                    lueJobStatus.Properties.Columns.Clear()
                    lueJobStatus.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {
                                                                                                              New DevExpress.XtraEditors.Controls.LookUpColumnInfo("JobStatusID", "Job Status ID"),
                                                                                                              New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StatusCode", "Status Code"),
                                                                                                              New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StatusDescription", "Status Description")
                                                                                                          })

                    ' The ID column stays in the column set but is hidden from the dropdown;
                    ' EditValue still carries JobStatusID.
                    If lueJobStatus.Properties.Columns("JobStatusID") IsNot Nothing Then
                        lueJobStatus.Properties.Columns("JobStatusID").Visible = False
                    End If
                    ' The default status is picked by its display text, Scheduled, rather than by
                    ' ID.
                    lueJobStatus.Text = "Scheduled"
                End SyncLock
            End If
        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            LogError.Write("System error loading job status.", _
                           "Job status were not loaded and you will not be able " & _
                           "to select a job status.", _
                           "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the priority worker thread in the same way as the type and status threads.
    ''' </summary>
    Private Sub StartThreadLoadJobPriorities()
        Try
            m_loadJobPrioritysThread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf LoadJobPriorities))
            m_loadJobPrioritysThread.Name = "Aldatec.Job Priority Thread"
            m_loadJobPrioritysThread.Priority = ThreadPriority.Highest
            If m_loadJobPrioritysThread.ThreadState <> Nothing Then
                m_loadJobPrioritysThread.Start()
            End If
        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            LogError.Write("System error loading job priorities.", _
                            "Job priorities were not loaded and you will not be able " & _
                            "to select a job priority.", _
                            "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the priorities on the worker thread and passes on only a non-empty list.
    ''' </summary>
    Private Sub LoadJobPriorities()
        Try
            Dim jobPrioritiesList = JobPriority.getAllAsObjects()

            If jobPrioritiesList IsNot Nothing AndAlso jobPrioritiesList.Count > 0 Then
                LoadJobPrioritiesUsingThread(jobPrioritiesList)
            End If

            jobPrioritiesList = Nothing
        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            LogError.Write("System error loading job priorities.", _
                            "Job priorities were not loaded and you will not be able " & _
                            "to select a job priority.", _
                            "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the priorities on the UI thread, posting itself back through BeginInvoke when called
    ''' from the worker.
    ''' </summary>
    Private Sub LoadJobPrioritiesUsingThread(ByVal jobPrioritiesList As List(Of JobPriority))
        Try
            ' If accessed not on the owner thread of the lueJobPriority control, then use
            ' an anonymous thread that will call this function again on the 
            ' owner thread of the lueJobPriority control; otherwise, directly 
            ' load the job priorities, which is being done using Anonymous thread running 
            ' via the dialog.

            If lueJobPriority.InvokeRequired Then
                lueJobPriority.BeginInvoke(New LoadJobPrioritiesUsingThreadDelegate(AddressOf LoadJobPrioritiesUsingThread), New Object() {jobPrioritiesList})
            Else
                ' Lock controls to make the call thread-safe.
                SyncLock lueJobPriority
                    lueJobPriority.Properties.DataSource = jobPrioritiesList
                    lueJobPriority.Properties.DisplayMember = "PriorityDescription"
                    lueJobPriority.Properties.ValueMember = "JobPriorityID"
                    lueJobPriority.Properties.Columns.Clear()
                    lueJobPriority.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {
                                                                                                             New DevExpress.XtraEditors.Controls.LookUpColumnInfo("JobPriorityID", "Job Priority ID"),
                                                                                                             New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PriorityCode", "Priority Code"),
                                                                                                             New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PriorityDescription", "Priority Description")
                                                                                                         })

                    If lueJobPriority.Properties.Columns("JobPriorityID") IsNot Nothing Then
                        lueJobPriority.Properties.Columns("JobPriorityID").Visible = False
                    End If

                    ' The default priority is chosen by the ID value 1, unlike the status default,
                    ' which is chosen by text.
                    lueJobPriority.EditValue = 1
                End SyncLock
            End If
        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            LogError.Write("System error loading job priorities.", _
                            "Job priorities were not loaded and you will not be able " & _
                            "to select a job priority.", _
                            "Please check the error below and try again.", ex)
        End Try
    End Sub

#End Region

#Region "comboboxes - Supplier/Site Address"

    ''' <summary>
    ''' Loads the suppliers on the calling thread; the combo shows Name and stores SupplierID, which
    ''' GetJobFieldValue reads.
    ''' </summary>
    Private Sub loadSupplier()
        Dim tbl As DataTable
        tbl = Library.DAL.Supplier.SelectAllSupplier
        '
        cboSupplier.Properties.DataSource = tbl
        cboSupplier.Properties.DisplayMember = "Name"
        cboSupplier.Properties.ValueMember = "SupplierID"
        '
    End Sub

    Private Sub loadSiteAddress()
        Dim tbl As DataTable
        ' Sorting the table's DefaultView before binding makes the combo list site addresses by
        ' Name in ascending order. This loader has no handler, so its errors reach OnFormLoad.
        tbl = Library.DAL.SiteAddressExtended.Search(0, 0, 1, "")
        tbl.DefaultView.Sort = "Name ASC"
        cboSiteAddress.Properties.DisplayMember = "Name"
        cboSiteAddress.Properties.ValueMember = "SiteAddressID"
        cboSiteAddress.Properties.DataSource = tbl

    End Sub

#End Region

#Region "User"
    Private Sub LoadUsers()
        Try
            ' Errors here are shown but caught locally, so the later loaders in OnFormLoad still
            ' run. The chosen UserID becomes the job's AssignedTo in GetJobFieldValue.
            cboRequestedBy.Properties.DataSource = User.getAllForCombox(True)
            cboRequestedBy.Properties.ValueMember = "UserID"
            cboRequestedBy.Properties.DisplayMember = "UserName"
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Asset Types"
    Private Sub LoadAssetTypes()
        Try
            ' Machines come from the job screen query and are bound by MachineID;
            ' PrepareFormForAddJob later selects one by that ID or falls back to -1.
            Dim ds As DataTable = JobExtended.spJobScreen("machine", True, 0)
            cboMachine.Properties.DataSource = ds
            cboMachine.Properties.DisplayMember = "MachineName"
            cboMachine.Properties.ValueMember = "MachineID"

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
#End Region
End Class
