' Dialog for adding a new instruction to a job or editing an existing one, chosen by the Operation
' passed to the constructor. On load, OnFormLoad either proposes the next sequence number or
' fetches the stored instruction by ID and copies it into the editors, switching to read-only when
' the user lacks edit permission. The Add/Update button validates the form, copies the editors
' into a JobInstruction through GetJobInstructionInfo and saves it with the current user's ID. A
' positive returned ID is kept in jobInstructionID and the dialog closes with OK, while Cancel
' closes without saving.
Imports System.Data.SqlClient
Imports Aldatec.Library
Imports Microsoft.ApplicationBlocks.Data
Imports Aldatec.Library.NewSecurity
Imports DevExpress.XtraEditors

''' <summary>
''' Aldatec.AddEditJobInstruction
''' </summary>
Public Class AddEditJobInstruction

    ''' <summary>
    ''' The operation sets the title and button caption, whether a record is loaded at start, and
    ''' whether saving creates a new object or updates the loaded one.
    ''' </summary>
    Enum Operation
        Add
        Edit
    End Enum

#Region "Declarations"

    ''' <summary>
    ''' Set only by the constructors; the parameterless one leaves it at its default, Add.
    ''' </summary>
    Private m_operationType As Operation
    ''' <summary>
    ''' Read only when adding, to attach the new instruction to its job.
    ''' </summary>
    Private m_jobID As Integer
    Private m_seqNo As Integer '\ Sequence number of the previous instruction
    ''' <summary>
    ''' In Edit mode this is the ID to load; after a successful save it holds the ID returned by
    ''' Save.
    ''' </summary>
    Private m_jobInstructionID As Integer
    ''' <summary>
    ''' In Edit mode this is the loaded record; GetJobInstructionInfo writes the editor values back
    ''' onto this same object, and UpdateNote saves only when it is set.
    ''' </summary>
    Private m_jobInstructionInfo As JobInstruction

#End Region

#Region "Properties"

    ''' <summary>
    ''' The caller reads this after DialogResult.OK to learn which instruction was created or saved.
    ''' </summary>
    Public ReadOnly Property jobInstructionID() As Integer
        Get
            jobInstructionID = m_jobInstructionID
        End Get
    End Property

    ''' <summary>
    ''' The due start and finish properties pass straight through to the editors, so a caller can
    ''' preset or read them without touching controls; in Edit mode the load overwrites any date the
    ''' record has.
    ''' </summary>
    Public Property DateDueStartValue() As DateTime
        Get
            DateDueStartValue = dateDueStart.DateTime
        End Get
        Set(ByVal Value As DateTime)
            dateDueStart.DateTime = Value
        End Set
    End Property

    Public Property TimeDueStartTimeValue() As DateTime
        Get
            TimeDueStartTimeValue = timeDueStartTime.Time
        End Get
        Set(ByVal Value As DateTime)
            timeDueStartTime.Time = Value
        End Set
    End Property

    Public Property DateDueFinishValue() As DateTime
        Get
            DateDueFinishValue = dateDueFinish.DateTime
        End Get
        Set(ByVal Value As DateTime)
            dateDueFinish.DateTime = Value
        End Set
    End Property

    Public Property TimeDueFinishTimeValue() As DateTime
        Get
            TimeDueFinishTimeValue = timeDueFinishTime.Time
        End Get
        Set(ByVal Value As DateTime)
            timeDueFinishTime.Time = Value
        End Set
    End Property

#End Region

#Region "Constructors"

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Chains through Me.New so InitializeComponent runs before any field is set; seqNo is used
    ''' only in Add mode.
    ''' </summary>
    Public Sub New(ByVal tmOperation As Operation, ByVal jobID As Integer, seqNo As Integer)
        Me.New()

        Me.m_operationType = tmOperation
        Me.m_jobID = jobID
        Me.m_seqNo = seqNo
    End Sub
    ''' <summary>
    ''' Edit constructor; jobInstructionID must be positive, or no record is loaded and Update will
    ''' not save.
    ''' </summary>
    Public Sub New(ByVal tmOperation As Operation, ByVal jobID As Integer, seqNo As Integer, ByVal jobInstructionID As Integer)
        Me.New(tmOperation, jobID, seqNo)

        Me.m_jobInstructionID = jobInstructionID
    End Sub

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Makes the editors read-only, removes their drop-down buttons so no value can be picked, and
    ''' disables Add/Update, leaving only Cancel. OnFormLoad calls it when edit permission is
    ''' missing, and it is public so a caller can force view mode.
    ''' </summary>
    Public Sub SetViewOnly()
        txtSequence.Properties.ReadOnly = True
        txtDescription.Properties.ReadOnly = True
        dateDueStart.Properties.ReadOnly = True
        dateDueStart.Properties.Buttons.Clear()
        timeDueStartTime.Properties.ReadOnly = True
        timeDueStartTime.Properties.Buttons.Clear()
        dateDueFinish.Properties.ReadOnly = True
        dateDueFinish.Properties.Buttons.Clear()
        timeDueFinishTime.Properties.ReadOnly = True
        timeDueFinishTime.Properties.Buttons.Clear()
        dateJobStarted.Properties.ReadOnly = True
        dateJobStarted.Properties.Buttons.Clear()
        timeJobStarted.Properties.ReadOnly = True
        timeJobStarted.Properties.Buttons.Clear()
        dateJobFinished.Properties.ReadOnly = True
        dateJobFinished.Properties.Buttons.Clear()
        timeJobFinished.Properties.ReadOnly = True
        timeJobFinished.Properties.Buttons.Clear()

        btnAddEdit.Enabled = False
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' AddJobInstruction
    ''' </summary>
    Private Sub AddJobInstruction()
        Try
            Dim jobInstructionID As Long

            ' A validation failure leaves the dialog open with the error icon on the first bad
            ' field.
            If Not FormIsValid() Then Exit Sub
            m_jobInstructionInfo = GetJobInstructionInfo()
            ' Save returns the new ID; zero or less is treated as failure and the dialog stays
            ' open.
            jobInstructionID = JobInstruction.Save(m_jobInstructionInfo, GlobalApp.UsUserID)
            If jobInstructionID > 0 Then
                'owner job control needs this information
                Me.m_jobInstructionID = jobInstructionID
                ' OK tells the owner that jobInstructionID is now valid.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                XtraMessageBox.Show("System error adding a new job instruction", "System error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' Exceptions from validation, building or saving are logged and shown to the user, and
            ' the dialog stays open.
            Errors.LogError.Write("System error adding a new job instruction.", "Adding a new job instruction - operation was interrupted due to a system error.", _
                "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
    ''' <summary>
    ''' UpdateNote
    ''' </summary>
    Private Sub UpdateNote()
        Try
            Dim jobInstructionID As Long

            If Not FormIsValid() Then Exit Sub
            ' m_jobInstructionInfo is set only by a successful load in OnFormLoad; without it the
            ' click does nothing.
            If Not m_jobInstructionInfo Is Nothing Then
                m_jobInstructionInfo = GetJobInstructionInfo()
                jobInstructionID = JobInstruction.Save(m_jobInstructionInfo, GlobalApp.UsUserID)

                If jobInstructionID > 0 Then
                    'owner job control needs this information
                    Me.m_jobInstructionID = jobInstructionID

                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    XtraMessageBox.Show("System error updating existing job instruction", "System error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Catch ex As Exception
            Errors.LogError.Write("System error updating an existing job instruction.", "Updating an existing job instruction - operation was interrupted due to a system error.", _
                "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
    ''' <summary>
    ''' FormIsValid
    ''' </summary>
    Private Function FormIsValid() As Boolean
        ' Checks run in the order description, due start date, due start time. The first empty one
        ' gets the error icon and focus and ends the check, and fields that passed have their
        ' errors cleared. Due finish, started and finished values and the costs are optional.
        If String.IsNullOrEmpty(txtDescription.Text) Then
            errorProvider.SetError(txtDescription, "Please set a description for the job instruction!")
            txtDescription.Focus()
            Return False
        Else
            errorProvider.SetError(txtDescription, String.Empty)

            'Check to see if date due start is null
            If dateDueStart.EditValue Is Nothing Then
                errorProvider.SetError(dateDueStart, "Please select a date due start for the job instruction!")
                dateDueStart.Focus()

                Return False
            Else
                errorProvider.SetError(dateDueStart, String.Empty)

                'Check to see if time due start time is null
                If timeDueStartTime.EditValue Is Nothing Then
                    errorProvider.SetError(timeDueStartTime, "Please set a time due start for the job instruction!")
                    timeDueStartTime.Focus()

                    Return False
                Else
                    errorProvider.SetError(timeDueStartTime, String.Empty)
                End If
            End If
        End If

        Return True
    End Function
    ''' <summary>
    ''' GetJobInstructionInfo
    ''' </summary>
    Private Function GetJobInstructionInfo() As Object
        Try
            Dim instruction As JobInstruction

            ' In Add mode a fresh object gets the job ID; in Edit mode the loaded object is
            ' changed in place, so its ID and unshown fields carry through to Save.
            If m_operationType = Operation.Add Then
                instruction = New JobInstruction(Nothing)
                instruction.JobID = m_jobID
            Else
                instruction = m_jobInstructionInfo
            End If

            ' A non-numeric sequence falls back to 1: "abc" saves as 1 and "7" as 7. IsNumeric
            ' also accepts "2.6", which CInt rounds to 3.
            If IsNumeric(txtSequence.Text) Then
                instruction.SeqNo = CInt(txtSequence.Text)
            Else
                instruction.SeqNo = 1
            End If

            instruction.Description = txtDescription.Text

            ' Comparing a DateTime with Nothing tests it against the default date, so an empty
            ' date editor clears both date and time. A time is kept only when its date is set: a
            ' start time with no start date saves as no start time. The same pairing repeats for
            ' due finish, started and finished.
            If dateDueStart.DateTime <> Nothing Then
                instruction.DateDueStart = dateDueStart.DateTime

                If timeDueStartTime.EditValue <> Nothing Then
                    instruction.TimeDueStart = timeDueStartTime.EditValue
                Else
                    instruction.TimeDueStart = Nothing
                End If
            Else
                instruction.DateDueStart = Nothing
                instruction.TimeDueStart = Nothing
            End If

            If dateDueFinish.DateTime <> Nothing Then
                instruction.DateDueFinish = dateDueFinish.DateTime

                If timeDueFinishTime.EditValue <> Nothing Then
                    instruction.TimeDueFinish = timeDueFinishTime.EditValue
                Else
                    instruction.TimeDueFinish = Nothing
                End If
            Else
                instruction.DateDueFinish = Nothing
                instruction.TimeDueFinish = Nothing
            End If

            If dateJobStarted.DateTime <> Nothing Then
                instruction.DateStarted = dateJobStarted.DateTime

                If timeJobStarted.EditValue <> Nothing Then
                    instruction.TimeStarted = timeJobStarted.EditValue
                Else
                    instruction.TimeStarted = Nothing
                End If
            Else
                instruction.DateStarted = Nothing
                instruction.TimeStarted = Nothing
            End If

            If dateJobFinished.DateTime <> Nothing Then
                instruction.DateFinished = dateJobFinished.DateTime

                If timeJobFinished.EditValue <> Nothing Then
                    instruction.TimeFinished = timeJobFinished.EditValue
                Else
                    instruction.TimeFinished = Nothing
                End If
            Else
                instruction.DateFinished = Nothing
                instruction.TimeFinished = Nothing
            End If

            ' An empty spin editor has EditValue Nothing and saves as no cost rather than zero.
            If spEstCost.EditValue IsNot Nothing Then
                instruction.EstCost = spEstCost.Value
            Else
                instruction.EstCost = Nothing
            End If

            If spActCost.EditValue IsNot Nothing Then
                instruction.ActCost = spActCost.Value
            Else
                instruction.ActCost = Nothing
            End If

            ' The return type is Object; both callers assign the result to m_jobInstructionInfo.
            Return instruction
        Catch ex As Exception
            Errors.LogError.Write("System error getting job instruction details.", "Getting job instruction details - operation was interrupted due to a system error.", _
                "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Errors.HandledExceptionManager.UserErrorDefaultButton.Default)

            ' After a logged error the caller receives Nothing and passes it on to Save.
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' OnFormLoad
    ''' </summary>
    Private Sub OnFormLoad()
        Try
            If m_operationType = Operation.Add Then
                Me.Text = "Add Job Instruction"
                btnAddEdit.Text = "Add"
                ' Proposes the sequence after the previous one, e.g. an m_seqNo of 4 gives "5";
                ' the user may change it.
                Me.txtSequence.Text = CStr(m_seqNo + 1)
            Else
                Me.Text = "Edit Job Instruction"
                btnAddEdit.Text = "Update"

                ' Reads the property, which still holds the ID given to the constructor.
                If jobInstructionID > 0 Then
                    m_jobInstructionInfo = JobInstruction.GetObject(jobInstructionID)

                    If Not m_jobInstructionInfo Is Nothing Then
                        ' Editors are filled only for values the record has, so empty dates and
                        ' times stay blank, and a time is shown only together with its date.
                        Me.txtSequence.Text = m_jobInstructionInfo.SeqNo.Value
                        Me.txtDescription.Text = m_jobInstructionInfo.Description

                        If m_jobInstructionInfo.DateDueStart.HasValue Then
                            dateDueStart.DateTime = m_jobInstructionInfo.DateDueStart.Value

                            If m_jobInstructionInfo.TimeDueStart.HasValue Then
                                timeDueStartTime.EditValue = m_jobInstructionInfo.TimeDueStart.Value
                            End If
                        End If

                        If m_jobInstructionInfo.DateDueFinish.HasValue Then
                            dateDueFinish.DateTime = m_jobInstructionInfo.DateDueFinish.Value

                            If m_jobInstructionInfo.TimeDueFinish.HasValue Then
                                timeDueFinishTime.EditValue = m_jobInstructionInfo.TimeDueFinish.Value
                            End If
                        End If

                        If m_jobInstructionInfo.DateStarted.HasValue Then
                            dateJobStarted.DateTime = m_jobInstructionInfo.DateStarted.Value

                            If m_jobInstructionInfo.TimeStarted.HasValue Then
                                timeJobStarted.EditValue = m_jobInstructionInfo.TimeStarted.Value
                            End If
                        End If

                        If m_jobInstructionInfo.DateFinished.HasValue Then
                            dateJobFinished.DateTime = m_jobInstructionInfo.DateFinished.Value

                            If m_jobInstructionInfo.TimeFinished.HasValue Then
                                timeJobFinished.EditValue = m_jobInstructionInfo.TimeFinished.Value
                            End If
                        End If

                        spEstCost.EditValue = m_jobInstructionInfo.EstCost
                        spActCost.EditValue = m_jobInstructionInfo.ActCost
                    End If

                    ' The permission check runs only after a load attempt in Edit mode; Add mode
                    ' is never made view-only here.
                    If Not NewSecurity.Security.HasEditPermission("JobInstruction", 0) Then SetViewOnly()
                End If
            End If
        Catch ex As Exception
            Errors.LogError.Write("System error loading form properties.", "Loading form properties - operation was interrupted due to a system error.", _
                "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Runs once when the dialog is first shown, after any properties the caller set following
    ''' construction.
    ''' </summary>
    Private Sub AddEditJobInstruction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        OnFormLoad()
    End Sub
    ''' <summary>
    ''' Dispatches on the constructor's Operation; both paths close the dialog themselves on
    ''' success.
    ''' </summary>
    Private Sub btnAddEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEdit.Click
        If m_operationType = Operation.Add Then
            AddJobInstruction()
        Else
            UpdateNote()
        End If
    End Sub
    ''' <summary>
    ''' Cancel saves nothing and leaves jobInstructionID as it was.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

End Class
