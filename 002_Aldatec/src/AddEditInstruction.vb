' Dialog for adding or editing one instruction linked to a job instruction template, with the mode
' chosen by the Operation passed to the constructor. In Edit mode the load handler fetches the
' link by its ID, then the instruction it points at, and fills the two fields; in Add mode the
' fields start blank. The save button routes to AddInstruction or UpdateInstruction. Both
' validate, save the instruction first and then the link, and close with OK only when both saves
' return a positive value. The cached link and instruction objects are shared between load and
' save, so an edit relies on the load having found them.
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.Errors

Public Class AddEditInstruction

    ''' <summary>
    ''' Add inserts a new instruction and link; Edit needs a link ID from the three-argument
    ''' constructor to load existing data.
    ''' </summary>
    Public Enum Operation
        Add
        Edit
    End Enum


#Region "Members Variables"

    Private m_operationType As Operation
    ''' <summary>
    ''' Stays zero unless the three-argument constructor is used; Edit mode loads data only when
    ''' this is above zero.
    ''' </summary>
    Private m_jitLinkID As Integer
    Private m_jitID As Integer
    ''' <summary>
    ''' Filled by the load handler in Edit mode or by AddInstruction during a save;
    ''' UpdateInstruction refuses to run while either object is Nothing.
    ''' </summary>
    Private m_jitLinkInfo As JobInstructionTemplateLink
    ''' <summary>
    ''' Kept across clicks, so a positive InstructionID marks an instruction already stored by an
    ''' earlier attempt.
    ''' </summary>
    Private m_instructionInfo As Instruction

#End Region


#Region "Constructors"


    ''' <summary>
    ''' The private constructors exist only for chaining, so callers must supply a template ID
    ''' through a public overload.
    ''' </summary>
    Private Sub New()
        Me.InitializeComponent()
    End Sub

    Private Sub New(ByVal tmOperation As Operation)
        Me.New()
        m_operationType = tmOperation
    End Sub

    Public Sub New(ByVal tmOperation As Operation, ByVal jitID As Integer)
        Me.New(tmOperation)
        m_operationType = tmOperation
        m_jitID = jitID
    End Sub

    Public Sub New(ByVal tmOperation As Operation, ByVal jitID As Integer, ByVal jitLinkID As Integer)
        Me.New(tmOperation, jitID)
        m_jitLinkID = jitLinkID
    End Sub


#End Region


#Region "Public Methods"


    ''' <summary>
    ''' Blocks both save paths by making the inputs read-only and disabling the save button; Cancel
    ''' still works.
    ''' </summary>
    Public Sub SetViewOnly()
        Me.txtSeqNo.Properties.ReadOnly = True
        Me.memoDescription.Properties.ReadOnly = True
        Me.btnAdd.Enabled = False
    End Sub


#End Region


#Region "Private Methods"


    Private Sub AddInstruction()
        Dim lRet As Long
        Try
            If Not FormIsValid() Then
                Exit Sub
            End If

            ' An instruction already stored by an earlier try is saved again rather than inserted anew.
            If m_instructionInfo Is Nothing OrElse m_instructionInfo.InstructionID <= 0 Then
                m_instructionInfo = New Instruction
            End If
            ' CInt throws on text that is not a whole number, and the Catch below logs it instead
            ' of saving.
            m_instructionInfo.SeqNo = CInt(Me.txtSeqNo.Text)
            m_instructionInfo.Description = Me.memoDescription.Text
            lRet = Instruction.Save(m_instructionInfo, GlobalApp.UsUserID)
            ' Save returns the stored ID; zero or less means failure, and the form stays open for
            ' another try.
            If lRet <= 0 Then
                XtraMessageBox.Show("There was an error when inserting the instruction.", "Add instruction", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                m_instructionInfo.InstructionID = CInt(lRet)
            End If

            ' A fresh link is built on every attempt, pointing the template ID at the instruction
            ' just stored.
            m_jitLinkInfo = New JobInstructionTemplateLink()
            m_jitLinkInfo.JitID = m_jitID
            m_jitLinkInfo.InstructionID = m_instructionInfo.InstructionID

            lRet = JobInstructionTemplateLink.Save(m_jitID, m_jitLinkInfo, GlobalApp.UsUserID)
            ' On failure the dialog stays open, and a retry reuses the stored instruction and only
            ' re-creates the link.
            If lRet <= 0 Then
                XtraMessageBox.Show("There was a problem when trying to insert a new job instruction template link.", "Add link", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            LogError.Write("System error adding a new job instruction template link.", "Adding a new job instruction template link - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Button_OK)
        End Try
    End Sub

    Private Sub UpdateInstruction()
        Dim lRet As Long
        Try
            If Not FormIsValid() Then
                Exit Sub
            End If

            ' If the Edit-mode link lookup found nothing, both objects stay Nothing and saving is
            ' refused here.
            If m_jitLinkInfo Is Nothing Then
                XtraMessageBox.Show("The selected job instruction template link does not exist.", "Update job instruction template link", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If m_instructionInfo Is Nothing Then
                XtraMessageBox.Show("The selected instruction does not exist.", "Update job instruction template link", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            m_instructionInfo.SeqNo = CInt(Me.txtSeqNo.Text)
            m_instructionInfo.Description = Me.memoDescription.Text
            lRet = Instruction.Save(m_instructionInfo, GlobalApp.UsUserID)
            If lRet <= 0 Then
                XtraMessageBox.Show("There was an error when updating the instruction.", "Update instruction", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                m_instructionInfo.InstructionID = CInt(lRet)
            End If

            ' The loaded link is saved as it was, so it keeps pointing at the same instruction;
            ' only the instruction's fields change.
            lRet = JobInstructionTemplateLink.Save(m_jitID, m_jitLinkInfo, GlobalApp.UsUserID)
            If lRet <= 0 Then
                XtraMessageBox.Show("Unable to update job instruction template link at this time")
                ' None keeps the modal dialog open after the error message.
                Me.DialogResult = Windows.Forms.DialogResult.None
            Else
                m_jitLinkInfo.JitLinkID = CInt(lRet)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            LogError.Write("System error updating the job instruction template link.", "Updating existing job instruction template link - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Button_OK)
        End Try
    End Sub


    ''' <summary>
    ''' Checks the fields in order and stops at the first empty one, marking and focusing it. An
    ''' error cleared here means that field passed. Text made only of spaces counts as filled.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        If String.IsNullOrEmpty(Me.txtSeqNo.Text) Then
            errorProvider.SetError(Me.txtSeqNo, "Please set a seq number!")
            Me.txtSeqNo.Focus()
            Return False
        End If
        Me.errorProvider.SetError(Me.txtSeqNo, String.Empty)
        If String.IsNullOrEmpty(Me.memoDescription.Text) Then
            Me.errorProvider.SetError(Me.memoDescription, "Please set the description field!")
            Me.memoDescription.Focus()
            Return False
        End If
        Me.errorProvider.SetError(Me.memoDescription, String.Empty)
        Return True
    End Function

#End Region


#Region "Event Handlers"


    Private Sub OnFormLoad()
        Try
            If m_operationType = Operation.Add Then
                Me.Text = "Add new instruction"
                Me.btnAdd.Text = "Add"
            Else
                Me.Text = "Edit existing instruction"
                Me.btnAdd.Text = "Update"
                ' With no link ID, the edit form opens blank and UpdateInstruction later rejects
                ' it.
                If m_jitLinkID > 0 Then
                    m_jitLinkInfo = JobInstructionTemplateLink.GetObject(m_jitLinkID)
                    ' A missing link shows no message here; the form stays open with blank fields.
                    If Not m_jitLinkInfo Is Nothing Then
                        m_instructionInfo = Instruction.GetObject(m_jitLinkInfo.InstructionID)
                        If Not m_instructionInfo Is Nothing Then
                            Me.txtSeqNo.Text = CStr(m_instructionInfo.SeqNo)
                            Me.memoDescription.Text = m_instructionInfo.Description
                        Else
                            XtraMessageBox.Show("There was an error: the instruction does not exist.")
                            ' Only a missing instruction closes the form during load.
                            Me.Close()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            LogError.Write("System error setting form properties.", "Setting form properties operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Button_OK)
        End Try
    End Sub

#End Region

    Private Sub AddEditInstruction_Load(sender As Object, e As EventArgs) Handles Me.Load
        OnFormLoad()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' Any mode other than Add goes to the update path.
        If m_operationType = Operation.Add Then
            AddInstruction() : Exit Sub
        End If
        UpdateInstruction()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel lets the caller tell a dismissed dialog from a successful save, which sets OK.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub memoDescription_TextChanged(sender As Object, e As EventArgs) Handles memoDescription.TextChanged

    End Sub
End Class
