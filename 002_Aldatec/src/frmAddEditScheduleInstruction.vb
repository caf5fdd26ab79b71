''' <summary>
''' Dialog that creates or edits one PMInstruction's sequence number and description. A constructor
''' sets Add or Edit mode and can also take the instruction to edit or a default sequence. The Load
''' handler then fills the controls, and the Add/Update button checks the input, writes it into the
''' held object and closes with OK. Callers read the object through getPMInstruction after the
''' dialog returns.
''' </summary>
Public Class frmAddEditScheduleInstruction

#Region "Entry Points"
    Dim m_operationType As Operation
    Dim m_CurrentObject As Library.PMInstruction = Nothing
    ''' <summary>
    ''' Used only in Add mode, as the starting value of the sequence spinner.
    ''' </summary>
    Dim m_DefaultSequence As Int32 = 0

    Public Enum Operation
        Add = 0
        Edit = 1
    End Enum

    ''' <summary>
    ''' In Edit mode this is the same instance passed to the constructor, so an update has already
    ''' changed the caller's object.
    ''' </summary>
    Public Function getPMInstruction() As Library.PMInstruction
        getPMInstruction = m_CurrentObject
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "Public Methods"
    Private Sub OnFormLoad()
        'set form properties here
        Try
            If m_operationType = Operation.Add Then
                Text = "Add New Instruction"
                btnAdd.Text = "Add"
                m_CurrentObject = New Library.PMInstruction
                spSequence.EditValue = m_DefaultSequence
            Else
                Text = "Edit Existing Instruction"
                btnAdd.Text = "Update"
                ' If Edit mode has no object, the controls keep their designer values.
                If Not m_CurrentObject Is Nothing Then
                    EditMode()
                End If
            End If
        Catch ex As Exception
            Library.Errors.LogError.Write("System error setting form properties.", _
                                  "Setting form properties - operation was interrupted due to a system error.", _
                                  "Please check the error below and try again.", ex, _
                                  System.Windows.Forms.MessageBoxButtons.OK, _
                                  System.Windows.Forms.MessageBoxIcon.Hand, _
                                  Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

    Private Sub EditMode()
        If m_CurrentObject Is Nothing Then Exit Sub
        txtText.Text = m_CurrentObject.Description
        spSequence.EditValue = m_CurrentObject.SeqNo
    End Sub

#End Region

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        errorProvider.ClearErrors()
        ' The first two tests reject values outside the Int16 range before Convert.ToInt16 runs,
        ' so that conversion cannot overflow. For example, 40000 fails the first test and the
        ' OrElse chain stops there. Zero and negative values then fail the last test.
        If Convert.ToDecimal(spSequence.EditValue) > Int16.MaxValue OrElse Convert.ToDecimal(spSequence.EditValue) < Int16.MinValue OrElse Convert.ToInt16(spSequence.EditValue) <= 0 Then
            spSequence.Focus()
            errorProvider.SetError(spSequence, "Please enter the sequence")
            Exit Sub
        End If
        ' Only an empty description is rejected; text made only of spaces passes.
        If (txtText.Text.Length = 0) Then
            txtText.Focus()
            errorProvider.SetError(txtText, "Please enter description")
            Exit Sub
        End If

        ' Add mode writes onto the object created in OnFormLoad, and Edit mode onto the object
        ' passed to the constructor, or onto a new one when none was passed.
        If m_CurrentObject Is Nothing Then
            m_CurrentObject = New Library.PMInstruction
        End If
        ' The object is written only after both checks pass, so a failed check leaves it
        ' unchanged.
        m_CurrentObject.SeqNo = Convert.ToInt16(spSequence.EditValue)
        m_CurrentObject.Description = txtText.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub


    Public Sub New(ByVal tmOperation As Operation)
        InitializeComponent()
        m_operationType = tmOperation

    End Sub

    Public Sub New(ByVal tmOperation As Operation, ByRef CurrentObject As Library.PMInstruction)
        Me.New(tmOperation)
        m_CurrentObject = CurrentObject
    End Sub

    Public Sub New(ByVal tmOperation As Operation, ByVal defaultsequence As Int32)
        Me.New(tmOperation)
        m_DefaultSequence = defaultsequence
    End Sub

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        ' Focus is set here rather than in Load, because the form is only visible once it has been
        ' shown.
        spSequence.Focus()
    End Sub

    Private Sub frmAddEditScheduleInstruction_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OnFormLoad()
    End Sub
End Class
