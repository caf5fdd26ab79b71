' Dialog for creating, editing or copying a job instruction template and managing the ordered
' instructions linked to it. The constructor arguments fix the mode and the template ID. On load,
' the asset and job type lookups are filled; in Edit or Duplicate mode the stored template and its
' instruction rows are then read into the fields and the grid. The update button saves through
' JobInstructionTemplate.Save, and a successful add switches the form to Edit mode so instructions
' can then be added, edited or deleted through AddEditInstruction and the link table. In Duplicate
' mode the add also copies every grid row into new Instruction and link records under the new
' template ID.
Imports DevExpress.XtraEditors
Imports Aldatec.Library

Public Class AddEditJobInstructionTemplateForm
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"
    ''' <summary>
    ''' Add starts empty with the instruction area disabled; Duplicate loads an existing template
    ''' but saves it as a new one; Edit loads and re-saves an existing template.
    ''' </summary>
    Public Enum Operation
        Add
        Edit
        Duplicate
    End Enum

    ''' <summary>
    ''' Chooses the Load setup, which save routine the update button runs and whether IsFormValid
    ''' checks anything; a successful add or duplicate sets it to Edit.
    ''' </summary>
    Private m_operationType As Operation
    ''' <summary>
    ''' ID of the template being worked on: in Edit the template to load, in Duplicate the source to
    ''' copy, and after a successful add the newly saved ID. Instruction dialogs and grid reloads
    ''' are keyed on it.
    ''' </summary>
    Private m_jitID As Integer
    ''' <summary>
    ''' Template loaded by GetJobInstructionTemplateDetails or built by AddJobInstructionTemplate;
    ''' stays Nothing if the load failed or no add has succeeded yet.
    ''' </summary>
    Private m_jobInstructionTemplateInfo As JobInstructionTemplate
#End Region

#Region "Properties"
    ''' <summary>
    ''' Lets the caller read the loaded or saved template after the dialog closes; Nothing under the
    ''' same conditions as its backing field.
    ''' </summary>
    Public ReadOnly Property CurrentJobInstructionTemplate() As JobInstructionTemplate
        Get
            Return m_jobInstructionTemplateInfo
        End Get
    End Property
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Defaults to Add mode with a template ID of zero; the other constructors chain here, so
    ''' InitializeComponent runs before their own assignments.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        m_operationType = Operation.Add
    End Sub

    Public Sub New(ByVal operationType As Operation)
        Me.New()

        m_operationType = operationType
    End Sub

    ''' <summary>
    ''' Needed for Edit and Duplicate, whose Load reads the template with this ID.
    ''' </summary>
    Public Sub New(ByVal operationType As Operation, ByVal jobInstructionTemplateID As Integer)
        Me.New(operationType)

        m_jitID = jobInstructionTemplateID
    End Sub
#End Region

#Region "Methods"
    Private Sub AddJobInstructionTemplate()
        Try
            ' Cleared before validation, so any exit before a successful save leaves the form with
            ' a template ID of zero; in Duplicate mode this drops the source ID, whose rows are
            ' already in the grid.
            m_jitID = 0

            ' Fields are only checked in Add mode; in Duplicate mode the loaded values go through
            ' unchecked.
            If IsFormValid() = False Then Exit Sub

            Dim assetTypeID As Integer = 0
            ' The lookup is bound to a DataTable, so the selected row comes back as a DataRowView;
            ' with no selection the asset type is saved as 0.
            Dim assetType As DataRowView = lueAssetType.GetSelectedDataRow
            If assetType IsNot Nothing Then
                assetTypeID = CInt(assetType.Row("MachineID"))
            End If


            ' A new object is built even in Duplicate mode, so the loaded source template object
            ' is left as it was and only the field values carry over.
            m_jobInstructionTemplateInfo = New JobInstructionTemplate()
            With m_jobInstructionTemplateInfo
                .TemplateName = txtTemplateName.Text
                .AssetType = assetTypeID
                .JobTypeID = CInt(lueJobType.EditValue)
            End With

            ' Save returns the new ID; zero or less is treated as failure and the form stays in
            ' its add mode.
            Dim result As Long = JobInstructionTemplate.Save(m_jobInstructionTemplateInfo, GlobalApp.UsUserID)
            If result <= 0 Then
                XtraMessageBox.Show("There was a problem when trying to insert a new job instruction template.", "Add template", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub
            Else
                m_jobInstructionTemplateInfo.JitID = CInt(result)
                m_jitID = m_jobInstructionTemplateInfo.JitID

                ' Must run after m_jitID holds the new ID, because the copied links are saved
                ' under it.
                If m_operationType = Operation.Duplicate Then ChangeParentIDInDuplicateMode()

                ' Switching to Edit sends the next click of the button to
                ' UpdateJobInstructionTemplate, re-saving this same object with its JitID set; the
                ' delete button stays hidden because only Load sets its visibility.
                m_operationType = Operation.Edit
                Me.Text = "Edit Job Instruction Template"
                btnUpdate.Text = "&Update"
                groupInstructionDetails.Enabled = True
            End If

        Catch ex As Exception
            Errors.LogError.Write("System error adding job instruction template.", "Adding job instruction template - operation was interrupted due to a system error.", _
                                  "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub UpdateJobInstructionTemplate()
        Try
            ' In Edit mode this returns True without checking any field.
            If IsFormValid() = False Then Exit Sub

            ' Nothing here means GetJobInstructionTemplateDetails could not load the template.
            If m_jobInstructionTemplateInfo Is Nothing = True Then
                XtraMessageBox.Show("The selected job instruction template does not exist.", "Update job instruction template", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim assetTypeID As Integer = 0
            Dim assetType As DataRowView = lueAssetType.GetSelectedDataRow
            If assetType IsNot Nothing Then
                assetTypeID = CInt(assetType.Row("MachineID"))
            End If

            m_jobInstructionTemplateInfo.TemplateName = txtTemplateName.Text
            m_jobInstructionTemplateInfo.AssetType = assetTypeID
            m_jobInstructionTemplateInfo.JobTypeID = CInt(lueJobType.EditValue)


            Dim result As Long = JobInstructionTemplate.Save(m_jobInstructionTemplateInfo, GlobalApp.UsUserID)

            If result <= 0 Then
                XtraMessageBox.Show("Unable to update job instruction template at this time")
                ' DialogResult None leaves the dialog open so the user can try again.
                Me.DialogResult = Windows.Forms.DialogResult.None
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If

        Catch ex As Exception
            Errors.LogError.Write("System error updating job instruction template.", "Updating job instruction template - operation was interrupted due to a system error.", _
                                  "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Both lookups must be bound before GetJobInstructionTemplateDetails sets their EditValue,
    ''' which is why Load calls this first.
    ''' </summary>
    Private Sub DoInitialization()
        LoadAllAssetTypes()
        LoadJobTypes()
    End Sub

    ''' <summary>
    ''' Column names must match the ValueMember and DisplayMember set in LoadAllAssetTypes and the
    ''' MachineID read back when saving.
    ''' </summary>
    Private Function CreateAssetsDataSource() As DataTable
        Dim tbl As New DataTable("AssetTypes")

        tbl.Columns.Add(New DataColumn("MachineID", GetType(Integer)))
        tbl.Columns.Add(New DataColumn("MachineName", GetType(String)))

        Return tbl
    End Function

    Private Function AddNewAssetTypeToDataSource(ByRef dt As DataTable, ByVal machineID As Integer, ByVal machineName As String) As Boolean
        ' A row that fails to add is logged and skipped; the caller's loop carries on with the
        ' next machine.
        Try
            Dim row As DataRow = dt.NewRow
            row("MachineID") = machineID
            row("MachineName") = machineName
            dt.Rows.Add(row)

        Catch ex As Exception
            Errors.LogError.Write("System error adding asset type details.", "Adding asset type details - operation was interrupted due to a system error.", _
                                  "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub LoadAllAssetTypes()
        Try
            Dim dt As DataTable = CreateAssetsDataSource()
            Dim machines As List(Of Machine) = Machine.getAllAsObjects

            ' Machines serve as the asset types, each MachineID becoming a possible AssetType for
            ' the template.
            For Each machine As Machine In machines
                AddNewAssetTypeToDataSource(dt, machine.MachineID, machine.MachineName)
            Next

            lueAssetType.Properties.DataSource = dt
            lueAssetType.Properties.ValueMember = "MachineID"
            lueAssetType.Properties.DisplayMember = "MachineName"

        Catch ex As Exception
            Errors.LogError.Write("System error loading asset types.", "Loading asset types - operation was interrupted due to a system error.", _
                                  "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LoadJobTypes()
        Try
            Dim theJobTypes As List(Of JobType) = JobType.getAllAsObjects

            ' When the list is Nothing or empty no data source is bound, so no job type can be
            ' picked and Add-mode validation stops at the job type.
            If theJobTypes IsNot Nothing Then
                If theJobTypes.Count() > 0 Then
                    lueJobType.Properties.DataSource = theJobTypes
                    lueJobType.Properties.DisplayMember = "TypeDescription"
                    lueJobType.Properties.ValueMember = "JobTypeID"
                End If
            End If

            theJobTypes = Nothing

        Catch ex As Exception
            Errors.LogError.Write("System error loading job types.", "Job types were not loaded and you will not be able to select a job type.", _
                                  "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function IsFormValid() As Boolean
        ' Checks run in a fixed order (name, job type, then asset) and stop at the first missing
        ' one, focusing it; each field that passes has its earlier error marker cleared.
        If m_operationType = Operation.Add Then
            If String.IsNullOrEmpty(txtTemplateName.Text) Then
                errorProvider.SetError(txtTemplateName, "Please set a template name.")
                txtTemplateName.Focus()
                Return False
            Else
                errorProvider.SetError(txtTemplateName, String.Empty)
            End If

            If lueJobType.EditValue Is Nothing Then
                errorProvider.SetError(lueJobType, "Please select a job type.")
                lueJobType.Focus()
                Return False
            Else
                errorProvider.SetError(lueJobType, String.Empty)
            End If

            ' The asset is checked by its displayed text rather than by its value.
            If String.IsNullOrEmpty(lueAssetType.Text) Then
                errorProvider.SetError(lueAssetType, "Please select an asset")
                lueAssetType.Focus()
                Return False
            Else
                errorProvider.SetError(lueAssetType, String.Empty)
            End If
        End If

        Return True
    End Function

    Private Sub GetJobInstructionTemplateDetails()
        Try
            ' Uses m_jitID from the constructor; in Duplicate mode that is the source template.
            m_jobInstructionTemplateInfo = JobInstructionTemplate.GetObject(m_jitID)
            If m_jobInstructionTemplateInfo IsNot Nothing Then
                txtTemplateName.Text = m_jobInstructionTemplateInfo.TemplateName

                ' Both lookups bind by ID, so assigning the stored IDs selects the matching rows.
                lueAssetType.EditValue = m_jobInstructionTemplateInfo.AssetType

                lueJobType.EditValue = m_jobInstructionTemplateInfo.JobTypeID

                ' In Duplicate mode these grid rows are what ChangeParentIDInDuplicateMode later
                ' copies.
                LoadJobInstructionTemplateInstructions(m_jitID)
            Else
                XtraMessageBox.Show("Could not load job instruction template details.")
                ' The form stays open with empty fields and m_jobInstructionTemplateInfo left
                ' Nothing.
                Me.DialogResult = Windows.Forms.DialogResult.None
            End If

        Catch ex As Exception
            Errors.LogError.Write("System error loading job instruction template details.", "Loading job instruction template details - operation was interrupted due to a system error.", _
                                  "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Job instruction template links include both the instruction table and link table columns.
    ''' </summary>
    Private Function CreateJobInstructionTemplateLinkDataSource() As DataTable
        ' These five columns are the ones copied by
        ' AddNewJobInstructionTemplateLinkDetailToDataSource and rewritten by
        ' ChangeParentIDInDuplicateMode, and the grid reads its cells by these names.
        Dim tbl As New DataTable("JobInstructionTemplateLink")

        tbl.Columns.Add(New DataColumn("JitLinkID", GetType(Integer)))
        tbl.Columns.Add(New DataColumn("JitID", GetType(Integer)))
        tbl.Columns.Add(New DataColumn("InstructionID", GetType(Integer)))
        tbl.Columns.Add(New DataColumn("SeqNo", GetType(Integer)))
        tbl.Columns.Add(New DataColumn("Description", GetType(String)))

        Return tbl
    End Function

    Private Function AddNewJobInstructionTemplateLinkDetailToDataSource(ByRef dt As DataTable, ByVal row As DataRow) As Boolean
        Try
            ' Copies by column name, so the source row must carry all five columns; a missing one
            ' throws, is logged, and that row is left out of the grid.
            Dim newRow As DataRow = dt.NewRow
            newRow("JitLinkID") = row("JitLinkID")
            newRow("JitID") = row("JitID")
            newRow("InstructionID") = row("InstructionID")
            newRow("SeqNo") = row("SeqNo")
            newRow("Description") = row("Description")
            dt.Rows.Add(newRow)

        Catch ex As Exception
            Errors.LogError.Write("System error adding job instruction template link details.", "Adding job instruction template link details - operation was interrupted due to a system error.", _
                                  "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub ChangeParentIDInDuplicateMode()
        ' Works on the grid's rows, which still hold the source template's IDs after a Duplicate
        ' load; without a bound table nothing is copied.
        Dim dt As DataTable = TryCast(Me.gcJobInstructionTemplateLink.DataSource, DataTable)
        If dt Is Nothing Then Exit Sub

        Dim jitLink As JobInstructionTemplateLink
        Dim instr As Instruction
        Dim jitLinkID As Long = 0

        For Each row As DataRow In dt.Rows
            ' Each row becomes a new Instruction rather than reusing the source InstructionID, so
            ' the copy and the source do not share instruction records.
            instr = New Instruction()
            instr.SeqNo = CInt(row("SeqNo"))
            instr.Description = CStr(row("Description"))

            ' jitLinkID first receives the new instruction ID and is later reused for the new link
            ' ID.
            jitLinkID = Instruction.save(instr, GlobalApp.UsUserID)
            If jitLinkID <= 0 Then
                XtraMessageBox.Show("There was an error when inserting the instruction.", "Add instruction", MessageBoxButtons.OK, MessageBoxIcon.Error)

                ' Stopping here leaves earlier rows already saved and rewritten, while this and
                ' later rows keep the source IDs.
                Exit Sub
            Else
                instr.InstructionID = CInt(jitLinkID)
                row("InstructionID") = instr.InstructionID

                jitLink = New JobInstructionTemplateLink(Nothing)

                jitLink.JitID = m_jitID
                jitLink.InstructionID = instr.InstructionID

                jitLinkID = JobInstructionTemplateLink.Save(m_jitID, jitLink, GlobalApp.UsUserID)
                If jitLinkID <= 0 Then
                    XtraMessageBox.Show("There was a problem when trying to insert a new job instruction template link.", "Add link", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Exit Sub
                Else
                    ' Example: a source row with InstructionID 5, JitLinkID 12 and JitID 3, copied
                    ' under new template 9 with saves returning instruction 40 and link 77, ends
                    ' up as 40, 77 and 9.
                    jitLink.JitLinkID = CInt(jitLinkID)
                    row("JitLinkID") = jitLink.JitLinkID
                    row("JitID") = m_jitID
                End If
            End If
        Next
        ' Marks the rewritten rows unchanged, so the table no longer reports them as edits.
        dt.AcceptChanges()
    End Sub

    Private Sub LoadJobInstructionTemplateInstructions(ByVal jobInstructionTemplateID As Integer)
        Try
            ' The bound table is reused and emptied when present, so the grid keeps its binding; a
            ' new one is built only on the first load.
            Dim tblInstruction As DataTable = TryCast(Me.gcJobInstructionTemplateLink.DataSource, DataTable)
            If tblInstruction Is Nothing Then
                tblInstruction = CreateJobInstructionTemplateLinkDataSource()
                If tblInstruction Is Nothing Then
                    XtraMessageBox.Show("Unable to generate job instruction template instruction data source.")
                    Exit Sub
                End If
            Else
                tblInstruction.Rows.Clear()
            End If

            ' The fetched table is disposed at the end of the Using block, which is why its rows
            ' are copied into the bound table instead of binding it directly; Nothing or no rows
            ' leaves the grid empty.
            Using dt As DataTable = JobInstructionTemplateLink.SelectByJitID_WithDetails(jobInstructionTemplateID)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        For Each row As DataRow In dt.Rows
                            AddNewJobInstructionTemplateLinkDetailToDataSource(tblInstruction, row)
                        Next
                    End If
                End If
            End Using

            gcJobInstructionTemplateLink.DataSource = tblInstruction

        Catch ex As Exception
            'Don't close the operation because there could just be some inconsistencies with the linked job instruction template.
        End Try
    End Sub

    Private Sub DeleteJobInstructionTemplate(ByVal jitID As Integer, ByVal jobInstructionTemplateInfo As JobInstructionTemplate)
        Try
            ' Answering No leaves everything untouched.
            If XtraMessageBox.Show("Are you sure you want to delete this job instruction template?", "Delete job instruction template", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
                Windows.Forms.DialogResult.No Then Exit Sub

            ' Each link's instruction is deleted before the link itself, and all links before the
            ' template.
            Dim links As List(Of JobInstructionTemplateLink) = JobInstructionTemplateLink.getAllByJitID(jitID)

            If links IsNot Nothing Then
                If links.Count > 0 Then
                    For Each link As JobInstructionTemplateLink In links
                        Instruction.delete(link.InstructionID)
                        JobInstructionTemplateLink.delete(link.JitLinkID)
                    Next
                End If
            End If

            ' The template is deleted by the loaded object's JitID, not the jitID argument; if no
            ' object was loaded, reading it throws and the catch logs it after the link deletions
            ' have already run.
            JobInstructionTemplate.delete(jobInstructionTemplateInfo.JitID)

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            Errors.LogError.Write("System error deleting job instruction template.", "Deleting job instruction template - operation was interrupted due to a system error.", _
                                  "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub AddNewInstructionLink()
        Try
            ' Passes m_jitID, the ID of the template this form holds, to the instruction dialog.
            Dim addEditInstructionForm As AddEditInstruction = New AddEditInstruction(AddEditInstruction.Operation.Add, m_jitID)

            If addEditInstructionForm.ShowDialog() = DialogResult.OK Then
                'New instruction was added to the database and needs to be reloaded.
                LoadJobInstructionTemplateInstructions(m_jitID)
            End If

        Catch ex As Exception
            Errors.LogError.Write("System error displaying job instruction template link form.", "Displaying job instruction template link form - operation was interrupted due to a system error.", _
                                  "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub EditInstructionLink()
        Try
            ' Only the first selected row is used when several are selected; nothing happens with
            ' no selection.
            Dim selectedRows As Integer() = Me.gvJobInstructionTemplateLink.GetSelectedRows()

            If selectedRows.Length > 0 Then
                Dim rowID As Integer = selectedRows(0)
                Dim jitLinkID As Integer

                Dim value As Object
                Dim tmp As String

                ' The cell value goes through text and TryParse, so a value that is not a whole
                ' number opens no dialog.
                value = Me.gvJobInstructionTemplateLink.GetRowCellValue(rowID, "JitLinkID")
                If value IsNot Nothing Then
                    tmp = CStr(value)

                    If Integer.TryParse(tmp, jitLinkID) = True Then
                        Dim addEditInstructionForm As AddEditInstruction = New AddEditInstruction(AddEditInstruction.Operation.Edit, m_jitID, jitLinkID)

                        If addEditInstructionForm.ShowDialog() = DialogResult.OK Then
                            LoadJobInstructionTemplateInstructions(m_jitID)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            Errors.LogError.Write("System error displaying job instruction template link form.", "Displaying job instruction template link form - operation was interrupted due to a system error.", _
                                  "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub DeleteInstructionLink()
        Try
            Dim selectedRows As Integer() = Me.gvJobInstructionTemplateLink.GetSelectedRows()

            If selectedRows.Length > 0 Then
                Dim rowID As Integer = selectedRows(0)
                Dim jitLinkID As Integer

                Dim value As Object
                Dim tmp As String

                value = Me.gvJobInstructionTemplateLink.GetRowCellValue(rowID, "JitLinkID")
                If value IsNot Nothing Then
                    tmp = CStr(value)

                    If Integer.TryParse(tmp, jitLinkID) = True Then
                        ' The confirmation names the instruction by its Description cell.
                        If XtraMessageBox.Show("Are you sure you want to delete instruction: " & Me.gvJobInstructionTemplateLink.GetRowCellValue(rowID, "Description").ToString() & "?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            'Call delete method.
                            Dim templateLink As JobInstructionTemplateLink = JobInstructionTemplateLink.GetObject(jitLinkID)

                            ' The link is fetched to learn its InstructionID; the instruction is
                            ' deleted before the link.
                            If templateLink IsNot Nothing Then
                                Instruction.delete(templateLink.InstructionID)
                                JobInstructionTemplateLink.delete(jitLinkID)
                            End If

                            ' The grid row is removed even if no stored link was found.
                            Me.gvJobInstructionTemplateLink.DeleteRow(rowID)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            Errors.LogError.Write("System error deleting job instruction template link.", "Deleting job instruction template link - operation was interrupted due to a system error.", _
                                  "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Form Event Handlers"
    ''' <summary>
    ''' DoInitialization runs before GetJobInstructionTemplateDetails sets any EditValue. Duplicate
    ''' shows the same add captions and disabled instruction area as Add, but fills the fields and
    ''' grid from the source template.
    ''' </summary>
    Private Sub AddEditAssetTypeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DoInitialization()

        If m_operationType = Operation.Add Then
            btnDelete.Visible = False

            Me.Text = "Add Job Instruction Template"
            btnUpdate.Text = "&Add"
            groupInstructionDetails.Enabled = False

        ElseIf m_operationType = Operation.Duplicate Then
            btnDelete.Visible = False

            Me.Text = "Add Job Instruction Template"
            btnUpdate.Text = "&Add"
            groupInstructionDetails.Enabled = False

            GetJobInstructionTemplateDetails()
        Else
            Me.Text = "Edit Job Instruction Template"
            btnUpdate.Text = "&Update"
            groupInstructionDetails.Enabled = True

            GetJobInstructionTemplateDetails()
        End If
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Add and Duplicate both create a new template; once one succeeds the mode is Edit and
        ' later clicks take the update path.
        If m_operationType = Operation.Add Or m_operationType = Operation.Duplicate Then
            AddJobInstructionTemplate()
        Else
            UpdateJobInstructionTemplate()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel is the result returned to the code that showed the dialog.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        ' Passes both the ID and the loaded object; the template itself is removed by the object's
        ' JitID.
        DeleteJobInstructionTemplate(m_jitID, m_jobInstructionTemplateInfo)
    End Sub

    Private Sub bbiAddInstruction_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddInstruction.ItemClick
        AddNewInstructionLink()
    End Sub

    Private Sub bbiEditInstruction_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditInstruction.ItemClick
        EditInstructionLink()
    End Sub

    Private Sub bbiDeleteInstruction_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteInstruction.ItemClick
        DeleteInstructionLink()
    End Sub

    Private Sub bbiRefreshInstruction_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefreshInstruction.ItemClick
        ' Re-reads the stored rows, replacing whatever the grid currently shows.
        LoadJobInstructionTemplateInstructions(m_jitID)
    End Sub

    ''' <summary>
    ''' Double-click opens the same edit dialog as the edit button, for the first selected row.
    ''' </summary>
    Private Sub gvJobInstructionTemplateLink_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gvJobInstructionTemplateLink.DoubleClick
        EditInstructionLink()
    End Sub
#End Region
End Class
