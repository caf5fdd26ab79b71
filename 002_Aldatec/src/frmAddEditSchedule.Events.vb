' Runs the preventive maintenance schedule form's events. It builds the asset grid from the asset
' types checked in a filter popup and, for a saved schedule, pre-ticks the assets already linked
' to it. It keeps instructions, inventory and labour as BindingLists bound to their grids, which
' the add, edit and delete buttons change in memory through child dialogs. It also saves the
' ticked assets and instructions as job instruction templates and merges chosen templates back
' into the instruction list. Load runs OnFormLoad first, and OnShown then restores the user's
' saved asset grid layout, so the layout is applied after the form's own setup.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.DAL
Partial Public Class frmAddEditSchedule
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables"

    ''' <summary>
    ''' btnAdd_Click calls AddMe for Add and UpdateMe for any other value, so Edit is the
    ''' save-changes path.
    ''' </summary>
    Public Enum Operation
        Add
        Edit
    End Enum

#End Region

    ''' <summary>
    ''' Rebinds the trigger type lookup to the rows TriggerType.getAll returns for the given
    ''' schedule type, showing TriggerDescription and keeping TriggerTypeID as the edit value. On an
    ''' exception it logs and reports the error through LogError.Write, and the combo keeps whatever
    ''' source it had before.
    ''' </summary>
    Private Sub LoadTriggerType(ByVal typeId As Integer)
        Try
            cboTriggerType.Properties.DataSource = TriggerType.getAll(typeId)
            cboTriggerType.Properties.DisplayMember = "TriggerDescription"
            cboTriggerType.Properties.ValueMember = "TriggerTypeID"
        Catch ex As System.Exception
            Library.Errors.LogError.Write("System error loading Trigger Type.", _
                              "Meter Trigger Type were not loaded and you will not be able to select a job type.", _
                              "Please check the error below and try again.", ex, _
                              MessageBoxButtons.OK, MessageBoxIcon.Error, _
                              Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#Region "Load Assets"
    ''' <summary>
    ''' Rebuilds the asset grid from the currently checked asset types. Because a new list is bound
    ''' each time, ticks made by hand are not carried over; only links already stored for the
    ''' schedule are re-ticked.
    ''' </summary>
    Private Sub LoadAssets()
        Try
            ' get list of checked asset types
            Dim chks As DevExpress.XtraEditors.BaseCheckedListBoxControl.CheckedItemCollection
            chks = lstAssetType.CheckedItems

            ' The hashtable is keyed by MachineID, so Hashtable.Add throws if two checked items
            ' share an ID, and the error is reported by the Catch below.
            Dim ht As Hashtable
            ht = New Hashtable
            For Each check As Library.Machine In chks
                ' Add a few entries to the Hashtable.
                ht.Add(check.MachineID, check.MachineID)
            Next

            Dim PMSchedule_AssetList As ComponentModel.BindingList(Of PMSchedule_AssetList)

            ' The hashtable of checked type IDs is the only filter passed, so no checked types
            ' passes an empty table to GetAssetList.
            PMSchedule_AssetList = Library.PMSchedule_AssetList.GetAssetList(ht)

            'load pm assets
            If m_ID > 0 Then
                Dim pMSchedule_Assets As ComponentModel.BindingList(Of Library.PMAssetLink)
                pMSchedule_Assets = PMAssetLink.getLinksByScheduleID(m_ID)
                If Not pMSchedule_Assets Is Nothing AndAlso pMSchedule_Assets.Count > 0 Then
                    For Each a As PMSchedule_AssetList In PMSchedule_AssetList
                        ' Matches on IDAsset. For example, if the schedule links assets 7 and 9,
                        ' only the rows with IDAsset 7 and 9 get chk set. SingleOrDefault throws
                        ' when two links share an IDAsset, and the exception skips the rebinding
                        ' below.
                        Dim PMAssetLink As PMAssetLink = pMSchedule_Assets.SingleOrDefault(Function(x) x.IDAsset = a.IDAsset)
                        If Not PMAssetLink Is Nothing Then
                            a.chk = True
                        End If
                    Next
                End If
            End If

            ' Binding happens after the ticks are set, so the grid shows the restored state at
            ' once; the groups are then expanded so every asset row is visible.
            gridAsset.DataSource = PMSchedule_AssetList
            vwAsset.ExpandAllGroups()
        Catch ex As System.Exception
            Library.Errors.LogError.Write("System error loading assets.", _
                              "Loading assets - operation was interrupted due to a system error.", _
                              "Please check the error below and try again.", ex, _
                              MessageBoxButtons.OK, MessageBoxIcon.Error, _
                              Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
#End Region

    Private Sub AddEditFuelType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OnFormLoad()
    End Sub

    ''' <summary>
    ''' The same button serves both modes; the chosen Operation value decides whether a new schedule
    ''' is inserted or the current one updated.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        If m_operationType = Operation.Add Then
            AddMe()
        Else
            UpdateMe()
        End If
    End Sub

    ''' <summary>
    ''' Sets Cancel explicitly so a caller testing ShowDialog sees the form was dismissed without
    ''' saving.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Maps the zero-based index to a type ID by adding one. Index 0 gives 1 and index 1 gives 2,
    ''' and no selection (index -1) gives 0. Frequencies and trigger types are both reloaded for
    ''' that ID.
    ''' </summary>
    Private Sub cboScheduleType_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboScheduleType.EditValueChanged
        LoadFrequencyByType(cboScheduleType.SelectedIndex + 1)
        LoadTriggerType(cboScheduleType.SelectedIndex + 1)
    End Sub

    Private Sub chkSelect_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelect.EditValueChanged

        ' Pushes the checkbox value into the row straight away, so each asset's chk is already
        ' current when the save or template code reads it.
        vwAsset.PostEditor()

    End Sub

    ''' <summary>
    ''' Index 0 enables the first start date and shows the based-on-last-service option, and index 1
    ''' enables the start unit spinner. Any other index disables both and hides the option.
    ''' </summary>
    Private Sub cboScheduleType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboScheduleType.SelectedIndexChanged
        dtFirstStartDate.Enabled = cboScheduleType.SelectedIndex = 0
        spFirstStartUnit.Enabled = cboScheduleType.SelectedIndex = 1

        ' for x service
        chkBasedOnLastService.Visible = cboScheduleType.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Runs after Load, so the layout is restored onto a grid that OnFormLoad has already set up,
    ''' and the name box gets the initial focus.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        txtPMName.Focus()

        ' Load previous layout and set
        LoadPreviousLayout()
    End Sub

#Region "Instruction"

    ''' <summary>
    ''' Returns the highest SeqNo in the instruction grid, or 0 when the list is missing or empty.
    ''' For example, SeqNos 1, 3 and 2 give 3, so the next instruction added gets 4.
    ''' </summary>
    Private Function getMaxSequence() As Integer

        Dim List As BindingList(Of PMInstruction)
        List = gridInstruction.DataSource

        If List Is Nothing OrElse List.Count = 0 Then
            Return 0
        Else
            Dim Item As PMInstruction
            Item = (From x In List Order By x.SeqNo Descending).FirstOrDefault

            If Not Item Is Nothing Then
                Return Item.SeqNo
            Else
                Return 0
            End If

        End If
    End Function

    ''' <summary>
    ''' New instructions go into the grid's BindingList only, and the dialog builds the
    ''' PMInstruction from the sequence number it is given.
    ''' </summary>
    Private Sub bbAdd_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbAdd.ItemClick

        ' Add Instruction

        ' get max sequence
        Dim sequence As Integer
        sequence = getMaxSequence() + 1

        Dim frmAddEditScheduleInstruction As New frmAddEditScheduleInstruction(frmAddEditScheduleInstruction.Operation.Add, sequence)

        ' Only an OK result appends the instruction; the list raises its own change notice, so no
        ' grid refresh is needed here.
        If frmAddEditScheduleInstruction.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim _PMInstruction As PMInstruction
            _PMInstruction = frmAddEditScheduleInstruction.getPMInstruction
            Dim preventativeMaintenanceInstructions As BindingList(Of PMInstruction)
            preventativeMaintenanceInstructions = gridInstruction.DataSource

            preventativeMaintenanceInstructions.Add(_PMInstruction)
        End If

        frmAddEditScheduleInstruction = Nothing

    End Sub

    ''' <summary>
    ''' Passes the focused row object itself to the dialog, which edits it in place. The dialog
    ''' result is not checked, and the grid is refreshed in either case.
    ''' </summary>
    Private Sub bbEdit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbEdit.ItemClick
        Dim _PMInstruction As PMInstruction
        _PMInstruction = viewInstruction.GetRow(viewInstruction.FocusedRowHandle)
        If Not _PMInstruction Is Nothing Then
            Dim frmAddEditScheduleInstruction As New frmAddEditScheduleInstruction(frmAddEditScheduleInstruction.Operation.Edit, _PMInstruction)
            frmAddEditScheduleInstruction.ShowDialog()
            frmAddEditScheduleInstruction = Nothing
            ' CloseEditor ends any in-cell edit before the refresh, so the refresh does not
            ' overwrite or lose a pending cell value.
            viewInstruction.CloseEditor()
            gridInstruction.RefreshDataSource()
        End If

    End Sub

    ''' <summary>
    ''' Removes the focused instruction from the bound list only after a Yes to the confirmation;
    ''' nothing happens if no row is focused.
    ''' </summary>
    Private Sub bttDel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbDel.ItemClick
        ' Delete Instruction

        Dim _PMInstruction As PMInstruction
        _PMInstruction = viewInstruction.GetRow(viewInstruction.FocusedRowHandle)

        If Not _PMInstruction Is Nothing Then
            If XtraMessageBox.Show("Are you sure you want to delete this record ?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim preventativeMaintenanceInstructions As BindingList(Of PMInstruction)
                preventativeMaintenanceInstructions = gridInstruction.DataSource
                preventativeMaintenanceInstructions.Remove(_PMInstruction)
                gridInstruction.RefreshDataSource()
            End If
        End If

    End Sub

    ''' <summary>
    ''' When an inventory row's item ID changes, copies Description and Code from the matching row
    ''' of the lookup's DataTable. The filter is built from the ID, for example
    ''' "InventoryItemID=42", and with no match the row's text fields are left as they were.
    ''' </summary>
    Private Sub GridView1_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles viewInventory.CellValueChanged

        If e.Column.FieldName = "InventoryItemID" Then
            Dim _PMSchedule_PMInventory As PMSchedule_PMInventory
            _PMSchedule_PMInventory = viewInventory.GetRow(e.RowHandle)
            If Not _PMSchedule_PMInventory Is Nothing Then

                Dim InventoryItemTable As DataTable
                InventoryItemTable = cboInventory.DataSource

                Dim rows() As DataRow
                rows = InventoryItemTable.Select("InventoryItemID=" & _PMSchedule_PMInventory.InventoryItemID.ToString)

                If rows.Length > 0 Then
                    _PMSchedule_PMInventory.Description = rows(0).Item("Description")
                    _PMSchedule_PMInventory.Code = rows(0).Item("Code")
                End If

            End If
        End If

    End Sub

    Private Sub viewInstruction_InitNewRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles viewInstruction.InitNewRow

    End Sub
    ''' <summary>
    ''' Opens the long-note editor on the focused instruction's description, passing 200 and the
    ''' caption. Only an OK result copies the edited text back onto the row object.
    ''' </summary>
    Private Sub cboButtonEdit1_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles cboButtonEdit1.ButtonClick
        Dim _PMInstruction As PMInstruction
        _PMInstruction = viewInstruction.GetRow(viewInstruction.FocusedRowHandle)

        If Not _PMInstruction Is Nothing Then
            Dim frmLongNote As New frmEnterLongNote(200, "Instruction", _PMInstruction.Description)
            If frmLongNote.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                _PMInstruction.Description = frmLongNote.txtText.Text
            End If

            frmLongNote = Nothing
        End If
    End Sub

#End Region

#Region "Inventory"

    ''' <summary>
    ''' Follows the same pattern as instructions: the dialog builds the item, and OK appends it to
    ''' the inventory grid's BindingList.
    ''' </summary>
    Private Sub bbAddInventory_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbAddInventory.ItemClick

        Dim frm As New frmAddEditScheduleInventory(frmAddEditScheduleInventory.Operation.Add)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim _PMSchedule_PMInventory As PMSchedule_PMInventory

            _PMSchedule_PMInventory = frm.getPMSchedule_PMInventory

            Dim PMSchedule_PMInventory As BindingList(Of PMSchedule_PMInventory)
            PMSchedule_PMInventory = gridInventory.DataSource

            PMSchedule_PMInventory.Add(_PMSchedule_PMInventory)

        End If

        frm = Nothing

    End Sub

    ''' <summary>
    ''' The dialog edits the focused inventory row in place. The editor is closed and the grid
    ''' refreshed whatever the dialog result.
    ''' </summary>
    Private Sub bbEditInventory_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbEditInventory.ItemClick
        Dim _PMSchedule_PMInventory As PMSchedule_PMInventory
        _PMSchedule_PMInventory = viewInventory.GetRow(viewInventory.FocusedRowHandle)
        If Not _PMSchedule_PMInventory Is Nothing Then
            Dim frm As New frmAddEditScheduleInventory(frmAddEditScheduleInventory.Operation.Edit, _PMSchedule_PMInventory)
            frm.ShowDialog()
            frm = Nothing

            viewInventory.CloseEditor()
            gridInventory.RefreshDataSource()
        End If
    End Sub

    ''' <summary>
    ''' After a Yes to the confirmation, removes the focused inventory row object from the bound
    ''' list and refreshes the grid.
    ''' </summary>
    Private Sub bbDeleteInventory_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbDeleteInventory.ItemClick
        Dim _PMSchedule_PMInventory As PMSchedule_PMInventory
        _PMSchedule_PMInventory = viewInventory.GetRow(viewInventory.FocusedRowHandle)

        If Not _PMSchedule_PMInventory Is Nothing Then
            If XtraMessageBox.Show("Are you sure you want to delete this record ?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim PMSchedule_PMInventory As BindingList(Of PMSchedule_PMInventory)
                PMSchedule_PMInventory = gridInventory.DataSource
                PMSchedule_PMInventory.Remove(_PMSchedule_PMInventory)

                gridInventory.RefreshDataSource()
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Opens the asset type filter's drop-down as a popup under the clicked bar link.
    ''' </summary>
    Private Sub cmdFilterAssetType_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdFilterAssetType.ItemClick
        CType(CType(e, DevExpress.XtraBars.ItemClickEventArgs).Link, DevExpress.XtraBars.BarButtonItemLink).ShowPopup()
    End Sub

    ''' <summary>
    ''' Closes the popup before rebuilding the assets, so the grid reload uses the types that are
    ''' checked at the moment OK is pressed.
    ''' </summary>
    Private Sub cmdFilterAssetTypeOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFilterAssetTypeOK.Click
        cmdFilterAssetType.DropDownControl.IPopup.ClosePopup()
        LoadAssets()
    End Sub

    ''' <summary>
    ''' Closes without reloading, so the grid keeps the previous filter's assets even if the checks
    ''' were changed.
    ''' </summary>
    Private Sub cmdFilterAssetTypeCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFilterAssetTypeCancel.Click
        cmdFilterAssetType.DropDownControl.IPopup.ClosePopup()
    End Sub

    ''' <summary>
    ''' Checks or unchecks every asset type; the grid changes only when OK is pressed.
    ''' </summary>
    Private Sub chkSelectAllAssetType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAllAssetType.CheckedChanged
        If chkSelectAllAssetType.Checked Then
            lstAssetType.CheckAll()
        Else
            lstAssetType.UnCheckAll()
        End If
    End Sub

    ''' <summary>
    ''' Saves the ticked assets and current instructions as job instruction templates. Checks run in
    ''' order: job type, at least one ticked asset, at least one instruction, then a name prompt.
    ''' Each failed check exits before anything is written.
    ''' </summary>
    Private Sub bbiSaveTemplate_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSaveTemplate.ItemClick
        Try

            errorProvider.ClearErrors()

            If cboJobType.EditValue Is Nothing Then
                errorProvider.SetError(cboJobType, "Please select a job type.")
                cboJobType.Focus()
                Exit Sub
            End If

            'Asset
            Dim lstAssets As List(Of Long)
            ' Collects distinct MachineIDs of ticked rows, so two ticked rows with the same
            ' MachineID produce only one template.
            lstAssets = New List(Of Long)

            Dim assetList As ComponentModel.BindingList(Of PMSchedule_AssetList)
            assetList = gridAsset.DataSource

            For Each item As PMSchedule_AssetList In assetList
                If item.chk Then
                    If Not lstAssets.Contains(item.MachineID) Then
                        lstAssets.Add(item.MachineID)
                    End If
                End If
            Next

            If lstAssets.Count = 0 Then
                XtraTabControl1.SelectedTabPage = tabDetail
                XtraMessageBox.Show("Please select Asset Type", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Commits any in-progress instruction cell edit so the typed value is in the list
            ' before it is read.
            viewInstruction.CloseEditor()

            Dim listInstruction As ComponentModel.BindingList(Of Library.PMInstruction)

            listInstruction = gridInstruction.DataSource
            If listInstruction Is Nothing OrElse listInstruction.Count = 0 Then
                XtraMessageBox.Show("Please enter Instructions", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim TemplateName As String = String.Empty

            ' Cancelling the name prompt exits before any save. Using disposes the dialog on both
            ' paths.
            Using frm As New AskForInputDialog
                frm.HideSearch = True
                frm.Text = "Save as Template"
                frm.PromptMessage = "Template Name:"
                If frm.ShowDialog = DialogResult.OK Then
                    TemplateName = frm.InputText
                Else
                    Exit Sub
                End If
            End Using


            ' One template header is saved per asset. For example, 2 assets and 3 valid
            ' instructions give 2 headers, 2 asset type rows, 6 instruction rows and 6 links.
            For Each assetId As Long In lstAssets

                'Header
                Dim jobInstructionTemplate As New Library.JobInstructionTemplate
                jobInstructionTemplate.TemplateName = TemplateName
                jobInstructionTemplate.AssetType = assetId 'Asset Model ID
                jobInstructionTemplate.JobTypeID = cboJobType.EditValue
                ' The JitID returned by Save becomes the key for the asset type row and the
                ' instruction links saved below.
                jobInstructionTemplate.JitID = Library.JobInstructionTemplate.Save(jobInstructionTemplate, GlobalApp.UsUserID)

                'Asset
                Dim invenAsset As New Library.InstructionTemplateAssetType
                invenAsset.JitID = jobInstructionTemplate.JitID 'ID header
                invenAsset.AssetType = assetId ' Asset Model ID
                ' A result of zero or less is treated as failure. Exit Sub then stops the loop,
                ' and rows already saved for earlier assets stay in place.
                If Library.InstructionTemplateAssetType.save(invenAsset, Library.GlobalApp.UsUserID) <= 0 Then
                    XtraMessageBox.Show("There was a problem when trying to insert a new Template Asset Type.", "Add template", _
                                       MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                'Instruction
                For Each Instruction As Library.PMInstruction In listInstruction
                    ' Instructions with SeqNo 0 or less, or an empty description, are skipped
                    ' rather than rejected.
                    If Instruction.SeqNo > 0 AndAlso Instruction.Description <> "" Then
                        Dim newInstruction As New Library.Instruction
                        newInstruction.SeqNo = Instruction.SeqNo
                        newInstruction.Description = Instruction.Description
                        ' Each instruction is saved as a new Instruction row for each asset, so
                        ' instruction rows are not shared between the templates made here.
                        newInstruction.InstructionID = Library.Instruction.save(newInstruction, Library.GlobalApp.UsUserID)

                        If newInstruction.InstructionID <= 0 Then
                            XtraMessageBox.Show("There was a problem when trying to insert a new instruction.", "Add template", _
                                               MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If

                        Dim invenInstruction As New Library.JobInstructionTemplateLink
                        invenInstruction.JitID = jobInstructionTemplate.JitID 'Header's ID
                        invenInstruction.InstructionID = newInstruction.InstructionID

                        Library.JobInstructionTemplateLink.Save(jobInstructionTemplate.JitID, invenInstruction, Library.GlobalApp.UsUserID)

                    End If

                Next

            Next

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when an instruction in the grid has both the same SeqNo and the same
    ''' Description, and False when the list is missing. Loaded templates use it to skip exact
    ''' duplicates.
    ''' </summary>
    Private Function isContructionExists(ByVal sequence As Integer, ByVal Desciption As String) As Boolean
        Dim listInstruction As ComponentModel.BindingList(Of Library.PMInstruction)
        listInstruction = gridInstruction.DataSource

        If listInstruction Is Nothing Then Return False

        For Each Instruction As Library.PMInstruction In listInstruction
            If Instruction.SeqNo = sequence AndAlso Instruction.Description = Desciption Then
                Return True
            End If

        Next
        Return False

    End Function

    ''' <summary>
    ''' Merges instructions from the templates chosen in the search dialog into the current list.
    ''' The job type currently selected, or 0 when none is chosen, is passed to the search.
    ''' </summary>
    Private Sub bbiLoadTemplate_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoadTemplate.ItemClick
        Try
            Dim listInstruction As ComponentModel.BindingList(Of Library.PMInstruction)
            listInstruction = gridInstruction.DataSource
            Dim JobTypeID As Integer = 0

            If Not cboJobType.EditValue Is Nothing Then
                JobTypeID = cboJobType.EditValue
            End If
            Dim frm As New SearchJobInstructionTemplate(0, JobTypeID)
            Dim result As DialogResult = frm.ShowDialog()
            If (result = DialogResult.OK) Then

                Dim listTemplateId As List(Of Integer) = frm.SelectedJobInstructionTemplateIDS

                ' Each template's rows are checked against the live list, so a row repeated across
                ' chosen templates is added only once.
                For Each tempateId As Integer In listTemplateId

                    'Instruction
                    Using inventory As DataTable = Library.JobInstructionTemplate.SelectByJitID_WithDetails(tempateId)
                        If Not inventory Is Nothing Then

                            For Each row As DataRow In inventory.Rows

                                ' For example, an existing (1, "Check oil") causes a template row
                                ' (1, "Check oil") to be skipped, while (1, "Check filter") is
                                ' added, so the same SeqNo can appear twice.
                                If Not isContructionExists(row("SeqNo"), row("Description")) Then
                                    Dim instruction As New Library.PMInstruction
                                    instruction.Description = row("Description")
                                    instruction.SeqNo = row("SeqNo")

                                    listInstruction.Add(instruction)
                                End If

                            Next
                        End If

                    End Using
                Next
            End If
            frm = Nothing
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Labour follows the same in-memory pattern as inventory: the dialog builds the row, and OK
    ''' appends it to the labour grid's BindingList.
    ''' </summary>
    Private Sub BarButtonItem1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdAddLabour.ItemClick
        Dim frm As New frmAddEditScheduleLabour(frmAddEditScheduleLabour.Operation.Add)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim _PMSchedule_PMLabour As PMSchedule_PMLabour

            _PMSchedule_PMLabour = frm.getPMSchedule_PMLabour

            Dim PMSchedule_PMLabour As BindingList(Of PMSchedule_PMLabour)
            PMSchedule_PMLabour = griLabour.DataSource

            PMSchedule_PMLabour.Add(_PMSchedule_PMLabour)

        End If

        frm = Nothing

    End Sub

    ''' <summary>
    ''' The dialog edits the focused labour row in place. The editor is closed and the grid
    ''' refreshed after it whatever the result.
    ''' </summary>
    Private Sub cmdEditLabour_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdEditLabour.ItemClick
        Dim _PMSchedule_PMLabour As PMSchedule_PMLabour
        _PMSchedule_PMLabour = vwLabour.GetRow(vwLabour.FocusedRowHandle)
        If Not _PMSchedule_PMLabour Is Nothing Then
            Dim frm As New frmAddEditScheduleLabour(frmAddEditScheduleLabour.Operation.Edit, _PMSchedule_PMLabour)
            frm.ShowDialog()
            frm = Nothing

            vwLabour.CloseEditor()
            griLabour.RefreshDataSource()
        End If
    End Sub

    ''' <summary>
    ''' After a Yes to the confirmation, removes the focused labour row from the bound list and
    ''' refreshes the grid.
    ''' </summary>
    Private Sub cmdDeleteLabour_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdDeleteLabour.ItemClick
        Dim _PMSchedule_PMLabour As PMSchedule_PMLabour
        _PMSchedule_PMLabour = vwLabour.GetRow(vwLabour.FocusedRowHandle)

        If Not _PMSchedule_PMLabour Is Nothing Then
            If XtraMessageBox.Show("Are you sure you want to delete this record ?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim PMSchedule_PMLabour As BindingList(Of PMSchedule_PMLabour)
                PMSchedule_PMLabour = griLabour.DataSource
                PMSchedule_PMLabour.Remove(_PMSchedule_PMLabour)

                griLabour.RefreshDataSource()
            End If
        End If
    End Sub

#Region "Layouts"

    ''' <summary>
    ''' Reads the user's saved asset view ID. A positive ID loads its layout text, while otherwise
    ''' the layout is empty and the ID -1, which marks no saved view. Only a non-empty layout is
    ''' applied.
    ''' </summary>
    Private Sub LoadPreviousLayout()

        Dim settings As UserSetting = DAL.UserSettingExtended.GetSettingByUserID(GlobalApp.UsUserID)

        'set current layout
        If settings.viewSetting.PMScheduleAssetViewId > 0 Then
            m_selectedGridLayout = UserView.getViewLayout(settings.viewSetting.PMScheduleAssetViewId)
            m_selectedGridLayoutID = settings.viewSetting.PMScheduleAssetViewId
        Else
            m_selectedGridLayout = ""
            m_selectedGridLayoutID = -1
        End If

        If m_selectedGridLayout.Length > 0 Then
            ApplyGridLayoutSub(m_selectedGridLayout, m_selectedGridLayoutID, "")
        End If


    End Sub

    ''' <summary>
    ''' Records the layout and its view ID before restoring it onto the asset view, so a later save
    ''' through cmdLayout passes the current view ID. SaveUserViewDialog also calls it as a
    ''' callback.
    ''' </summary>
    Public Sub ApplyGridLayoutSub(ByVal layout As String, ByVal userViewID As Integer, ByVal MachineTypeFilterIDs As String)
        Try
            m_selectedGridLayout = layout
            m_selectedGridLayoutID = userViewID
            MainShared.RestoreGridLayout(vwAsset, layout, Nothing)


        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdLayout_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdLayout.ItemClick
        Try
            ' Passes the asset view's current layout and the selected view ID, and hands the
            ' dialog ApplyGridLayoutSub so a view it applies updates this form's layout state.
            Dim MyView As New SaveUserViewDialog(MainShared.GetGridLayout(vwAsset), m_selectedGridLayoutID, FormIDs.PMScheduleAsset)
            MyView.ApplyGridLayoutSub = AddressOf ApplyGridLayoutSub
            MyView.ShowDialog()

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
