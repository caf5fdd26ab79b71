' Loads, validates and saves a PM schedule edited in this form, together with its linked assets,
' instructions, inventory and labour rows. On load, the lookup lists are bound first. In edit mode
' the stored schedule is then copied into the controls, and the instruction, inventory and labour
' grids are bound to lists fetched by the schedule ID held in m_ID. Saving runs validation, builds
' a PMSchedule from the controls and saves it to obtain an ID, and only then writes the child rows
' against that ID. m_ID is the state all of these steps share, and a zero m_ID is treated as a new
' record when the added fields are set.
Imports Aldatec.Library.DAL
Imports _365.Attachment.DAL
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports DevExpress.XtraEditors
Imports Library = Aldatec.Library
Imports _365.Attachment

Partial Public Class frmAddEditSchedule
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Writes the four child sets for a schedule that has already been saved, so it must run only
    ''' after PMSchedule.Save has returned a positive ID. For assets, only the checked rows are
    ''' sent, as one comma-separated ID string. For instructions, inventory and labour, the IDs of
    ''' all grid rows are first sent to the matching save_Deleted call, and then each qualifying row
    ''' is saved on its own.
    ''' </summary>
    Private Sub SaveDetail(ByVal PMScheduleID As Long)

        ' Assets
        Dim strAssets = ""

        Dim lsAsset As ComponentModel.BindingList(Of PMSchedule_AssetList) = gridAsset.DataSource

        For Each asset In lsAsset

            If asset.chk Then
                ' Builds the list without a leading comma: checked assets 7, 12 and 30 give
                ' "7,12,30". With none checked it stays an empty string, which FormIsValid
                ' prevents on the normal save path.
                strAssets &= IIf(strAssets.Length > 0, ",", "") & asset.IDAsset
            End If

        Next

        PMSchedule.save_PMAssetLink(PMScheduleID, strAssets)

        ' Instruction
        Dim listDeletedPMInstructionID = ""

        Dim lsPMInstruction As ComponentModel.BindingList(Of PMInstruction) = gridInstruction.DataSource
        For Each pminstruction In lsPMInstruction
            ' Every row in the grid is included, whether or not it is saved below, so the string
            ' reflects the grid as it stands before any new IDs are written back.
            listDeletedPMInstructionID &= IIf(listDeletedPMInstructionID.Length > 0, ",", "") & pminstruction.PMInstructionID
        Next
        ' Called before the per-row saves, so it receives the IDs the rows held at this moment.
        PMSchedule.save_DeletedPMInstruction(PMScheduleID, listDeletedPMInstructionID)

        For Each pminstruction In lsPMInstruction
            ' Instruction rows with an empty description are not saved.
            If pminstruction.Description.Length > 0 Then
                ' The ID returned by the save is written back into the bound row object, so the
                ' grid's row carries the stored ID afterwards.
                pminstruction.PMInstructionID = PMSchedule.save_PMInstruction(PMScheduleID, pminstruction)
            End If

        Next

        ' Inventory
        Dim listDeletedInvetoryID = ""

        Dim lsPMSchedule_PMInventory As ComponentModel.BindingList(Of PMSchedule_PMInventory) = gridInventory.DataSource
        For Each scheduleInventory In lsPMSchedule_PMInventory
            ' Same pattern as the instructions, but keyed by inventory item ID rather than by a
            ' row ID.
            listDeletedInvetoryID &= IIf(listDeletedInvetoryID.Length > 0, ",", "") & scheduleInventory.InventoryItemID
        Next

        PMSchedule.save_DeletedPMInventory(PMScheduleID, listDeletedInvetoryID)

        For Each scheduleInventory In lsPMSchedule_PMInventory
            ' Rows with no item chosen (ID zero or less) are skipped.
            If scheduleInventory.InventoryItemID > 0 Then
                PMSchedule.save_PMInventory(PMScheduleID, scheduleInventory)
            End If
        Next

        ' Labour
        Dim listDeletedLabourID = ""

        ' The labour grid is griLabour, and its rows are keyed by labourer ID.
        Dim busPMSchedule_PMLabour As ComponentModel.BindingList(Of PMSchedule_PMLabour) = griLabour.DataSource
        For Each scheduleLabour In busPMSchedule_PMLabour
            listDeletedLabourID &= IIf(listDeletedLabourID.Length > 0, ",", "") & scheduleLabour.LabourerID
        Next

        PMSchedule.save_DeletedPMLabour(PMScheduleID, listDeletedLabourID)

        For Each scheduleLabour In busPMSchedule_PMLabour
            ' Rows with no labourer chosen (ID zero or less) are skipped.
            If scheduleLabour.LabourerID > 0 Then
                PMSchedule.save_PMLabour(PMScheduleID, scheduleLabour)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Copies the controls into a new PMSchedule. Optional numeric editors fall back to 0 when they
    ''' are empty or their text does not parse. Optional lookups and the first start date are
    ''' assigned only when they hold a value; otherwise they are left unset on the new object.
    ''' </summary>
    Private Function getCurrentObject() As PMSchedule

        Dim newPMSchedule As New PMSchedule
        newPMSchedule.PMScheduleID = m_ID
        newPMSchedule.JobTypeID = CInt(cboJobType.EditValue)
        newPMSchedule.JobStatusID = CInt(cboJobStatus.EditValue)
        newPMSchedule.JobPriorityID = CInt(cboJobPriority.EditValue)
        ' The schedule-type index is stored one-based: index 0 is saved as 1 and index 1 as 2.
        ' EditMode subtracts 1 to restore it.
        newPMSchedule.TimeOrMeter = cboScheduleType.SelectedIndex + 1
        newPMSchedule.PMName = txtPMName.Text

        If spTriggerUnit.EditValue IsNot Nothing Then

            Dim triggerUnit As Integer
            triggerUnit = 0
            ' Integer.TryParse sets triggerUnit to 0 on failure, so text such as "12.5" is saved
            ' as 0 rather than raising an error.
            Integer.TryParse(spTriggerUnit.EditValue.ToString, triggerUnit)

            newPMSchedule.TriggerUnit = triggerUnit
        Else
            newPMSchedule.TriggerUnit = 0
        End If


        If cboTriggerType.EditValue IsNot Nothing Then
            newPMSchedule.TriggerTypeID = CInt(cboTriggerType.EditValue)
        End If

        If spEveryUnit.EditValue IsNot Nothing Then
            ' Assigned straight from EditValue without parsing, relying on implicit conversion.
            newPMSchedule.EveryUnit = spEveryUnit.EditValue
        Else
            newPMSchedule.EveryUnit = 0
        End If

        ' A hidden checkbox is saved as False, whatever its checked state.
        If chkBasedOnLastService.Visible Then
            newPMSchedule.BasedOnLastService = chkBasedOnLastService.Checked
        Else
            newPMSchedule.BasedOnLastService = False
        End If
        If cboFrequency.EditValue IsNot Nothing Then
            newPMSchedule.TimeMeterFrequencyTypeID = CInt(cboFrequency.EditValue)
        End If

        If dtFirstStartDate.EditValue IsNot Nothing Then
            ' Only the date part is kept; any time of day is dropped.
            newPMSchedule.TimeFirstStartDate = dtFirstStartDate.DateTime.Date
        End If

        If spFirstStartUnit.EditValue IsNot Nothing Then
            Dim firstStartUnit As Integer
            firstStartUnit = 0
            Integer.TryParse(spFirstStartUnit.EditValue.ToString, firstStartUnit)

            newPMSchedule.MeterFirstStartUnit = firstStartUnit
        Else
            newPMSchedule.MeterFirstStartUnit = 0
        End If

        If spEstDuration.EditValue IsNot Nothing Then
            Dim estDuration As Double
            estDuration = 0
            Double.TryParse(spEstDuration.EditValue.ToString, estDuration)
            newPMSchedule.EstDuration = estDuration
        Else
            newPMSchedule.EstDuration = 0
        End If

        newPMSchedule.Description = txtDesc.Text

        newPMSchedule.DateUpdated = Date.Now.Date
        ' Added date and user are set only for a new record. On an edit they are left unset on the
        ' object, while the updated fields are set in both cases.
        If m_ID = 0 Then
            newPMSchedule.DateAdded = Date.Now.Date
            newPMSchedule.AddedBy = GlobalApp.UsUserID
        End If
        newPMSchedule.UpdatedBy = GlobalApp.UsUserID

        Return newPMSchedule

    End Function

    ''' <summary>
    ''' Saves the schedule and then its details, and closes the form with OK only if both succeed.
    ''' Any exception, including the one raised for a non-positive ID from Save, is logged and
    ''' shown, and the form stays open.
    ''' </summary>
    Private Sub UpdateMe()
        Try
            If Not FormIsValid() Then Exit Sub
            Dim item As PMSchedule = getCurrentObject()

            Dim itemID As Long = PMSchedule.Save(item, GlobalApp.UsUserID)
            If itemID > 0 Then
                ' m_ID is updated before the details are saved. If SaveDetail then fails, a retry
                ' sends this ID as PMScheduleID and does not set the added fields again.
                m_ID = itemID
                SaveDetail(itemID)
            Else
                Throw New Exception("Cannot save data")
            End If


            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            LogError.Write("System error updating PM schedule.", "Updating Schedule - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The checks run in a fixed order. The first failure sets an error on its control, focuses it
    ''' (or shows a message box in the case of assets) and returns False, so only one problem is
    ''' reported per attempt.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        errorProvider.ClearErrors()

        If txtPMName.Text.Trim = "" Then
            errorProvider.SetError(txtPMName, "Please enter PM name.")
            txtPMName.Focus()
            Return False
        End If

        If cboJobType.EditValue Is Nothing Then
            errorProvider.SetError(cboJobType, "Please select a job type")
            cboJobType.Focus()
            Return False
        End If

        If cboJobPriority.EditValue Is Nothing Then
            errorProvider.SetError(cboJobPriority, "Please select a job priority")
            cboJobPriority.Focus()
            Return False
        End If

        If cboJobStatus.EditValue Is Nothing Then
            errorProvider.SetError(cboJobStatus, "Please select a job status")
            cboJobStatus.Focus()
            Return False
        End If

        If cboFrequency.EditValue Is Nothing Then
            errorProvider.SetError(cboFrequency, "Please select a frequency")
            cboFrequency.Focus()
            Return False
        End If

        If cboTriggerType.EditValue Is Nothing Then
            errorProvider.SetError(cboTriggerType, "Please select a trigger type")
            cboTriggerType.Focus()
            Return False
        End If

        ' For schedule-type index 0, a first start date is required unless the schedule is based
        ' on last service.
        If cboScheduleType.SelectedIndex = 0 And _
           dtFirstStartDate.EditValue Is Nothing Then

            If Not chkBasedOnLastService.Checked Then
                errorProvider.SetError(dtFirstStartDate, "Please select first start date")
                dtFirstStartDate.Focus()
                Return False
            End If

        End If

        Dim firstStartUnit As Long
        firstStartUnit = 0
        ' The trigger unit must parse as a Long greater than zero. Empty, zero, negative or
        ' non-numeric values all fail here.
        If spTriggerUnit.EditValue IsNot Nothing Then Long.TryParse(spTriggerUnit.EditValue.ToString, firstStartUnit)
        If firstStartUnit <= 0 Then
            errorProvider.SetError(spTriggerUnit, "Please select trigger unit.")
            spTriggerUnit.Focus()
            Return False
        End If

        If cboScheduleType.SelectedIndex = 1 Then
            ' For schedule-type index 1, a trigger type of 4 or 5 must be paired with the same
            ' frequency value. For example, trigger 4 with frequency 5 fails. Other trigger types
            ' are not checked against the frequency.
            If (cboTriggerType.EditValue = 4 AndAlso cboFrequency.EditValue <> 4) _
                OrElse (cboTriggerType.EditValue = 5 AndAlso cboFrequency.EditValue <> 5) Then
                errorProvider.SetError(cboTriggerType, "Unit of meter type and frequency must be the same.")
                spTriggerUnit.Focus()
                Return False
            End If
        End If

        ' Should have an asset to make a schedule
        Dim hasAssetChecked As Boolean = False

        Dim lsAsset As ComponentModel.BindingList(Of PMSchedule_AssetList) = gridAsset.DataSource
        ' Stops at the first checked asset. An asset grid with no rows fails the check.
        For Each asset In lsAsset

            If asset.chk Then
                hasAssetChecked = True
                Exit For
            End If

        Next

        If Not hasAssetChecked Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please select a asset.")
            Return False
        End If


        Return True
    End Function

    ''' <summary>
    ''' Fills the asset-type checked list with the machines returned by SelectAllMachine_HasAsset
    ''' and checks every entry, so a new schedule starts with all types selected. EditMode later
    ''' narrows this selection.
    ''' </summary>
    Private Sub LoadAssetType()

        Try

            lstAssetType.DataSource = Machine.SelectAllMachine_HasAsset()

            lstAssetType.ValueMember = "MachineID"
            lstAssetType.DisplayMember = "MachineName"
            lstAssetType.CheckAll()
        Catch ex As System.Exception
            ' Errors are shown directly rather than through LogError, and the list keeps whatever
            ' state it had reached.
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Lookups are bound first so that the values EditMode assigns to the combos find their
    ''' entries. The attachment control is initialised before EditMode asks it to load attachments.
    ''' </summary>
    Private Sub OnFormLoad()
        Try
            LoadComboxes()
            FileAttachment1.DisableShowHideFromOperator = True
            FileAttachment1.SourceType = _365.Attachment.DAL.SourceType.PMSchedule
            FileAttachment1.InitMe(Library.GlobalApp.AttachmentLocation, Library.GlobalApp.UsUserID, Library.Utils.ConnectionString, GlobalApp.Settings.FileLocationType)
            ' In add mode the first start editors are disabled and the attachment tab is hidden.
            ' Attachments are loaded only through EditMode, which runs only for a positive m_ID.
            If m_operationType = Operation.Add Then
                Me.Text = "Add New Schedule"
                btnAdd.Text = "Add"
                dtFirstStartDate.Enabled = False
                spFirstStartUnit.Enabled = False
                tabAttachment.PageVisible = False
            Else
                Me.Text = "Edit Existing Schedule"
                btnAdd.Text = "Update"
                If m_ID > 0 Then
                    tabAttachment.PageVisible = True
                    EditMode()
                End If
            End If

            ' The three grids are bound in both modes, using whatever m_ID holds at this point.
            LoadInstruction()

            LoadInventory()

            LoadLabour()

        Catch ex As Exception
            LogError.Write("System error setting form properties.", "Setting form properties - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the stored schedule into the controls, and does nothing if no schedule is found for
    ''' m_ID.
    ''' </summary>
    Private Sub EditMode()
        Dim p As PMSchedule = Library.DAL.ManagePMSchedule.GetObject(m_ID)
        If p Is Nothing Then Exit Sub
        txtPMName.Text = p.PMName
        cboJobType.EditValue = p.JobTypeID
        cboJobStatus.EditValue = p.JobStatusID

        ' A priority of zero or less clears the lookup, so FormIsValid will ask for one. Trigger
        ' type below is handled the same way.
        If p.JobPriorityID > 0 Then
            cboJobPriority.EditValue = p.JobPriorityID
        Else
            cboJobPriority.EditValue = Nothing
        End If


        cboScheduleType.SelectedIndex = p.TimeOrMeter - 1
        spEveryUnit.EditValue = p.EveryUnit
        cboFrequency.EditValue = p.TimeMeterFrequencyTypeID
        ' Reads .Value directly, so the stored flag is expected to have a value here.
        chkBasedOnLastService.Checked = p.BasedOnLastService.Value
        If p.TriggerTypeID > 0 Then
            cboTriggerType.EditValue = p.TriggerTypeID
        Else
            cboTriggerType.EditValue = Nothing
        End If
        spTriggerUnit.EditValue = p.TriggerUnit

        If p.TimeFirstStartDate.HasValue Then
            dtFirstStartDate.EditValue = p.TimeFirstStartDate.Value
        Else
            dtFirstStartDate.EditValue = Nothing
        End If

        If p.MeterFirstStartUnit.HasValue Then
            spFirstStartUnit.EditValue = p.MeterFirstStartUnit.Value
        Else
            spFirstStartUnit.EditValue = Nothing
        End If

        If p.EstDuration.HasValue Then
            spEstDuration.EditValue = p.EstDuration.Value
        Else
            spEstDuration.EditValue = Nothing
        End If

        txtDesc.Text = p.Description

        ' All asset types are cleared, then only the types of assets already linked to this
        ' schedule are checked again.
        chkSelectAllAssetType.Checked = False
        lstAssetType.UnCheckAll()

        ' check the asset types of the linked assets
        Dim lsType As ComponentModel.BindingList(Of PMAssetLink)
        lsType = PMAssetLink.getLinksByScheduleID(m_ID)
        For Each type In lsType

            Dim aIType As Asset
            aIType = Asset.GetObject(type.IDAsset)

            ' Linear search for the machine matching the asset's MachineID. The first match is
            ' checked and the search ends, so a linked asset whose type is not in the list leaves
            ' nothing checked.
            For index As Integer = 0 To lstAssetType.ItemCount - 1

                Dim item As Machine = lstAssetType.GetItem(index)

                If item.MachineID = aIType.MachineID Then
                    lstAssetType.SetItemChecked(index, True)
                    Exit For
                End If

            Next
        Next

        ' LoadAssets runs again here, after the asset-type checks are restored. LoadComboxes had
        ' called it before they were.
        LoadAssets()

        ' Attachments are loaded only here, keyed by the schedule ID.
        FileAttachment1.SourceId = m_ID
        FileAttachment1.LoadAttachments(m_ID)
    End Sub

    ''' <summary>
    ''' Binds the instruction grid to the list for m_ID. SaveDetail later reads that same list back
    ''' through DataSource.
    ''' </summary>
    Private Sub LoadInstruction()
        Try

            gridInstruction.DataSource = PMInstruction.getAllByScheduleID(m_ID)

        Catch ex As System.Exception
            LogError.Write("System error loading Instructions.", "Loading Instructions - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' The inventory grid's list is the one SaveDetail walks on save, so rows added in the grid end
    ''' up in it.
    ''' </summary>
    Private Sub LoadInventory()
        Try

            Dim busPMSchedule_PMInventory As ComponentModel.BindingList(Of PMSchedule_PMInventory)
            busPMSchedule_PMInventory = PMSchedule_PMInventory.getScheduleInventory(m_ID)

            gridInventory.DataSource = busPMSchedule_PMInventory

        Catch ex As System.Exception
            LogError.Write("System error loading Schedule Inventory.", "Loading Schedule Inventory - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Binds the labour grid to the list for m_ID, which SaveDetail reads back on save.
    ''' </summary>
    Private Sub LoadLabour()
        Try

            Dim busPMSchedule_PMLabour As ComponentModel.BindingList(Of PMSchedule_PMLabour)
            busPMSchedule_PMLabour = PMSchedule_PMLabour.getScheduleLabour(m_ID)

            griLabour.DataSource = busPMSchedule_PMLabour

        Catch ex As System.Exception
            LogError.Write("System error loading Schedule Inventory.", "Loading Schedule Inventory - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' LoadAssetType runs before LoadAssets, so all types are already checked at that point. The
    ''' job type, priority, status, asset type and inventory loaders each catch their own errors, so
    ''' one failed lookup does not stop the others.
    ''' </summary>
    Private Sub LoadComboxes()

        Try

            LoadJobTypes()
            LoadJobPriorities()
            LoadJobStatus()

            LoadAssetType()
            LoadAssets()
            LoadInventoryItem()
        Catch ex As System.Exception
            LogError.Write("System error loading lists.", "Loading list - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' cboJobType shows the description and stores JobTypeID, which getCurrentObject reads with
    ''' CInt.
    ''' </summary>
    Private Sub LoadJobTypes()
        Try
            cboJobType.Properties.DataSource = JobType.getAll()
            cboJobType.Properties.DisplayMember = "TypeDescription"
            cboJobType.Properties.ValueMember = "JobTypeID"
        Catch ex As System.Exception
            LogError.Write("System error loading job types.", "Job types were not loaded and you will not be able to select a job type.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LoadInventoryItem()

        Try
            ' The inventory picker shows item codes and yields InventoryItemID, the key SaveDetail
            ' tests on inventory rows.
            cboInventory.DataSource = InventoryItem.getAll
            cboInventory.DisplayMember = "Code"
            cboInventory.ValueMember = "InventoryItemID"

        Catch ex As System.Exception
            LogError.Write("System error loading Inventory Items.", "Inventory Items were not loaded and you will not be able to select a job type.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub LoadJobPriorities()
        Try
            ' Stores JobPriorityID, which EditMode leaves empty when the saved value is zero or
            ' less.
            cboJobPriority.Properties.DataSource = JobPriority.getAll()
            cboJobPriority.Properties.DisplayMember = "PriorityDescription"
            cboJobPriority.Properties.ValueMember = "JobPriorityID"
        Catch ex As System.Exception
            LogError.Write("System error loading job priorities.", "Job priorities were not loaded and you will not be able to select a job priority.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LoadJobStatus()
        Try
            ' Stores JobStatusID, which FormIsValid requires before saving.
            cboJobStatus.Properties.DataSource = JobStatus.getAll()
            cboJobStatus.Properties.DisplayMember = "StatusDescription"
            cboJobStatus.Properties.ValueMember = "JobStatusID"
        Catch ex As System.Exception
            LogError.Write("System error loading job status.", "Job priorities were not loaded and you will not be able to select a job priority.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the frequency lookup to the frequency types for the given type ID. The chosen
    ''' TimeMeterFrequencyTypeID is the value FormIsValid compares with the trigger type for
    ''' schedule-type index 1.
    ''' </summary>
    Private Sub LoadFrequencyByType(ByVal type As Integer)
        Try
            cboFrequency.Properties.DataSource = TimeMeterFrequencyType.getAllByTypeId(type)
            cboFrequency.Properties.DisplayMember = "FrequencyDescription"
            cboFrequency.Properties.ValueMember = "TimeMeterFrequencyTypeID"
        Catch ex As System.Exception
            LogError.Write("System error loading Meter Frequency Type.", "Meter Frequency Type were not loaded and you will not be able to select a job type.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
End Class
