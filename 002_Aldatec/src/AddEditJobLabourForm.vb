' Implements a dialog that adds or edits one labour line on a job, using DevExpress editors for
' the labour type, labourer, estimated and actual duration and rate, and due, started and finished
' dates and times. The constructor fixes the job ID and, when editing, the record ID; the Load
' handler fills the labour type lookup, checks permissions and, for an existing record, copies the
' stored values into the editors. Edit-value handlers keep the totals and the estimated finish
' date and time in step as the user types. Saving validates, builds a JobLabour from the controls,
' stores the returned ID and closes with DialogResult.OK.
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.Errors

Public Class AddEditJobLabourForm
    
#Region "Constructors"
    ''' <summary>
    ''' Private, so callers must pass at least a job ID; the public constructors chain through it to
    ''' build the designer controls first.
    ''' </summary>
    Private Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Opens the form for a new labour line: m_ID stays 0, which Load treats as add mode.
    ''' </summary>
    Sub New(ByVal jobID As Integer)
        Me.New()
        Me.m_jobID = jobID
    End Sub
    ''' <summary>
    ''' Opens the form for an existing labour line; a non-zero jobLabourID switches Load into edit
    ''' mode and loads the stored record.
    ''' </summary>
    Sub New(ByVal jobID As Integer, ByVal jobLabourID As Integer)
        Me.New(jobID)
        Me.m_ID = jobLabourID
    End Sub
#End Region

#Region "Member variables"

    ''' <summary>
    ''' Zero means a record not yet saved; SaveMe overwrites it with the ID returned by
    ''' JobLabour.save, which the Id property then reports to the caller.
    ''' </summary>
    Private m_ID As Integer
    Private m_jobID As Integer

#End Region

#Region "Public methods"

    ''' <summary>
    ''' Lets the caller preset or read the due start date before or after showing the dialog;
    ''' setting it fires the same recalculation of the estimated finish as a user edit.
    ''' </summary>
    Public Property DateDueStartValue() As Date
        Get
            Return dateDueStart.DateTime
        End Get
        Set(ByVal value As Date)
            dateDueStart.DateTime = value
        End Set
    End Property

    Public Property TimeDueStartTimeValue() As Date
        Get
            Return timeDueStart.Time
        End Get
        Set(ByVal value As Date)
            timeDueStart.Time = value
        End Set
    End Property

    Public Property DateDueFinishValue() As Date
        Get
            Return dateDueFinish.DateTime
        End Get
        Set(ByVal value As Date)
            dateDueFinish.DateTime = value
        End Set
    End Property

    Public Property TimeDueFinishTimeValue() As Date
        Get
            Return timeDueFinish.Time
        End Get
        Set(ByVal value As Date)
            timeDueFinish.Time = value
        End Set
    End Property

    ''' <summary>
    ''' After a successful save this holds the ID returned by JobLabour.save, so a caller that
    ''' created a new line can read the new ID once the dialog returns OK.
    ''' </summary>
    Public ReadOnly Property Id() As Integer
        Get
            Return Me.m_ID
        End Get
    End Property

    ''' <summary>
    ''' Makes the listed editors read-only and removes their drop-down buttons so the pickers cannot
    ''' be opened, then disables the save button; Cancel stays usable to close the form.
    ''' </summary>
    Public Sub SetViewOnly()
        cboLabourType.Properties.ReadOnly = True
        cboLabourType.Properties.Buttons.Clear()

        cboLabourer.Properties.ReadOnly = True
        cboLabourer.Properties.Buttons.Clear()

        txtEstimatedDuration.Properties.ReadOnly = True
        txtEstimatedRate.Properties.ReadOnly = True

        txtActualDuration.Properties.ReadOnly = True
        txtActualRate.Properties.ReadOnly = True

        dateDueStart.Properties.ReadOnly = True
        dateDueStart.Properties.Buttons.Clear()

        timeDueStart.Properties.ReadOnly = True
        timeDueStart.Properties.Buttons.Clear()

        dateStarted.Properties.ReadOnly = True
        dateStarted.Properties.Buttons.Clear()

        timeStarted.Properties.ReadOnly = True
        timeStarted.Properties.Buttons.Clear()

        dateDueFinish.Properties.ReadOnly = True
        dateDueFinish.Properties.Buttons.Clear()

        timeDueFinish.Properties.ReadOnly = True
        timeDueFinish.Properties.Buttons.Clear()

        dateFinished.Properties.ReadOnly = True
        dateFinished.Properties.Buttons.Clear()

        timeFinished.Properties.ReadOnly = True
        timeFinished.Properties.Buttons.Clear()

        txtPO.Properties.ReadOnly = True

        btnAddEdit.Enabled = False
    End Sub

#End Region

#Region "Private methods"

    ''' <summary>
    ''' On failed validation it returns with the form still open; on an exception the error is
    ''' logged and the form also stays open, because DialogResult is only set after save succeeds.
    ''' </summary>
    Private Sub SaveMe()
        Try
            If Not IsFormValid() Then Exit Sub

            Dim jl As JobLabour = Me.getCurrentObject
            ' The user ID comes from GlobalApp rather than the form, and the returned ID replaces
            ' m_ID.
            Me.m_ID = JobLabour.save(jl.JobLabourID, jl.JobID, jl.LabourTypeID, GlobalApp.UsUserID, jl.EstimatedDuration, jl.EstimatedRate, jl.EstimatedTotal, jl.ActualDuration, jl.ActualRate, jl.ActualTotal, jl.DateDueStart, jl.TimeDueStart, jl.DateStarted, jl.TimeStarted, jl.DateDueFinish, jl.TimeDueFinish, jl.DateFinished, jl.TimeFinished, jl.LabourerID, jl.PO)

            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            LogError.Write("System error adding job labour.", "Adding job labour - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every editor into a fresh JobLabour; EditValue is assigned as is, so whatever an
    ''' empty lookup or date editor holds is passed straight to the matching property.
    ''' </summary>
    Private Function getCurrentObject() As JobLabour
        Dim jl As New JobLabour(Nothing)
        jl.JobLabourID = Me.m_ID
        jl.JobID = Me.m_jobID
        jl.LabourTypeID = Me.cboLabourType.EditValue
        jl.LabourerID = Me.cboLabourer.EditValue
        jl.PO = Me.txtPO.Text
        jl.EstimatedDuration = txtEstimatedDuration.Value
        jl.EstimatedRate = txtEstimatedRate.Value
        jl.EstimatedTotal = txtEstimatedTotal.Value
        jl.ActualDuration = txtActualDuration.Value
        jl.ActualRate = txtActualRate.Value
        jl.ActualTotal = txtActualTotal.Value
        jl.DateDueStart = dateDueStart.EditValue
        jl.TimeDueStart = timeDueStart.EditValue
        jl.DateStarted = dateStarted.EditValue
        jl.TimeStarted = timeStarted.EditValue
        jl.DateDueFinish = dateDueFinish.EditValue
        jl.TimeDueFinish = timeDueFinish.EditValue
        jl.DateFinished = dateFinished.EditValue
        jl.TimeFinished = timeFinished.EditValue
        Return jl
    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which gets the error mark and the focus;
    ''' when the labour type is missing the labourer's error mark is left unchanged.
    ''' </summary>
    Private Function IsFormValid() As Boolean
        If Me.cboLabourType.EditValue Is Nothing Then
            errorProvider.SetError(Me.cboLabourType, "Please select a labour type")
            cboLabourType.Focus()
            Return False
        Else
            errorProvider.SetError(Me.cboLabourType, String.Empty)
        End If

        If Me.cboLabourer.EditValue Is Nothing Then
            errorProvider.SetError(Me.cboLabourer, "Please select a contact")
            cboLabourer.Focus()
            Return False
        Else
            errorProvider.SetError(Me.cboLabourer, String.Empty)
        End If

        Return True
    End Function

    Private Sub LoadLabourTypes()
        Try
            Me.cboLabourType.Properties.DataSource = LabourType.getAll
            Me.cboLabourType.Properties.ValueMember = "LabourTypeID"
            Me.cboLabourType.Properties.DisplayMember = "Description"
        Catch ex As Exception
            LogError.Write("System error loading labour types.", "Loading labour types - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the labourer lookup to the list from Labourer.getAllLabourer, with LabourerID as the
    ''' stored value and Name as the shown text.
    ''' </summary>
    Private Sub LoadLabourByType()
        Try
            Dim labourTypeID As Integer = 0
            If Not Me.cboLabourType.EditValue Is Nothing Then labourTypeID = Me.cboLabourType.EditValue
            Me.cboLabourer.Properties.DataSource = Labourer.getAllLabourer(0)
            Me.cboLabourer.Properties.ValueMember = "LabourerID"
            Me.cboLabourer.Properties.DisplayMember = "Name"
        Catch ex As Exception
            LogError.Write("System error loading labourer.", "Loading labourer - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub GetJobLabourDetails()
        Try
            ' A zero ID means add mode, so there is nothing to load.
            If Me.m_ID = 0 Then Exit Sub
            Dim jl As JobLabour = JobLabour.GetObject(Me.m_ID)
            If jl Is Nothing Then
                XtraMessageBox.Show("Could not load labour type details.")
                ' Only resets DialogResult; the form stays open with its empty editors.
                Me.DialogResult = Windows.Forms.DialogResult.None
            Else
                ' Setting the type fires its change handler, which overwrites the estimated rate
                ' with the type's hourly rate and reloads the labourer list; the labourer and the
                ' saved rate are therefore set afterwards so the stored values win.
                cboLabourType.EditValue = jl.LabourTypeID
                cboLabourer.EditValue = jl.LabourerID
                txtEstimatedDuration.Value = jl.EstimatedDuration
                txtEstimatedRate.Value = jl.EstimatedRate
                ' The total is written after duration and rate, whose change handlers have already
                ' recomputed it, so the stored total is what shows.
                txtEstimatedTotal.Value = jl.EstimatedTotal
                txtPO.Text = jl.PO

                txtActualDuration.Value = jl.ActualDuration
                txtActualRate.Value = jl.ActualRate
                txtActualTotal.Value = jl.ActualTotal

                ' A stored time is shown only when its date is present. The due start is set
                ' before the due finish, so the stored finish replaces whatever the start-change
                ' recalculation put there.
                If jl.DateDueStart.HasValue Then
                    dateDueStart.DateTime = jl.DateDueStart
                    If jl.TimeDueStart.HasValue Then
                        timeDueStart.Time = jl.TimeDueStart
                    End If
                End If
                If jl.DateStarted.HasValue Then
                    dateStarted.DateTime = jl.DateStarted
                    If jl.TimeStarted.HasValue Then
                        timeStarted.Time = jl.TimeStarted
                    End If
                End If
                If jl.DateDueFinish.HasValue Then
                    dateDueFinish.DateTime = jl.DateDueFinish
                    If jl.TimeDueFinish.HasValue Then
                        timeDueFinish.Time = jl.TimeDueFinish
                    End If
                End If
                If jl.DateFinished.HasValue Then
                    dateFinished.DateTime = jl.DateFinished
                    If jl.TimeFinished.HasValue Then
                        timeFinished.Time = jl.TimeFinished
                    End If
                End If
            End If
        Catch ex As Exception
            LogError.Write("System error loading job labour details.", "Loading job labour details operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the due finish no earlier than the due start and, when a start time is set, derives
    ''' the finish time from start plus the estimated duration in hours.
    ''' </summary>
    Private Sub CalculateEstimatedFinishedDateTime()
        If Me.dateDueStart.DateTime <> Nothing AndAlso Me.dateDueFinish.DateTime < Me.dateDueStart.DateTime Then
            Me.dateDueFinish.DateTime = Me.dateDueStart.DateTime
        End If

        ' For example, a start of 09:00 with a duration of 1.5 gives a finish time of 10:30 on the
        ' same day.
        Dim dur As Double = txtEstimatedDuration.Value

        If Me.timeDueStart.Time <> Nothing Then
            ' Joins the start date's day with the start time's hour, minute and second; any
            ' fraction of a second is dropped.
            Dim sdt As New DateTime(Me.dateDueStart.DateTime.Year, Me.dateDueStart.DateTime.Month, Me.dateDueStart.DateTime.Day, Me.timeDueStart.Time.Hour, Me.timeDueStart.Time.Minute, Me.timeDueStart.Time.Second)
            ' Only the time of day reaches timeDueFinish. A finish past midnight moves an earlier
            ' dateDueFinish on to its day. For example, 22:00 plus 3 hours shows 01:00 next day.
            Dim finish As DateTime = sdt.AddHours(dur)
            timeDueFinish.Time = finish
            If Me.dateDueStart.DateTime <> Nothing AndAlso Me.dateDueFinish.DateTime < finish.Date Then Me.dateDueFinish.DateTime = finish.Date
        End If
    End Sub

#End Region

#Region "Generated methods"

    Private Sub AddEditJobLabourForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The labour type list must be bound before GetJobLabourDetails sets a type ID on it.
        Me.LoadLabourTypes()

        btnAddLabourType.Enabled = NewSecurity.Security.HasAddPermission("LabourType", 0)
        btnAddContact.Enabled = NewSecurity.Security.HasAddPermission("Labourer", 0)

        If Me.m_ID = 0 Then
            ' new record
            Me.Text = "Add Job Labour"
            btnAddEdit.Text = "&Add"
        Else
            ' existing record
            Me.Text = "Edit Job Labour"
            btnAddEdit.Text = "&Update"
            Me.GetJobLabourDetails()

            ' Permission is checked only for existing records; a user without edit rights still
            ' sees the loaded values but cannot change or save them.
            If Not NewSecurity.Security.HasEditPermission("JobLabour", 0) Then
                ' User does not have edit permission
                SetViewOnly()
            End If
        End If
    End Sub

    Private Sub btnAddEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEdit.Click
        Me.SaveMe()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' A chosen type with no hourly rate sets the estimated rate to 0, while an ID that GetObject
    ''' cannot find leaves the rate as it was. The labourer list is reloaded even when the type is
    ''' cleared.
    ''' </summary>
    Private Sub lueLabourType_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLabourType.EditValueChanged
        Try
            If Not Me.cboLabourType.EditValue Is Nothing Then
                Dim LT As LabourType = LabourType.GetObject(Me.cboLabourType.EditValue)
                If Not LT Is Nothing Then
                    If LT.HourlyRate.HasValue Then
                        Me.txtEstimatedRate.Value = LT.HourlyRate.Value
                    Else
                        Me.txtEstimatedRate.Value = 0
                    End If
                End If
            End If

            ' Now load labourers by labournerType
            Me.LoadLabourByType()
        Catch ex As Exception
            LogError.Write(ex.Message)
        End Try
    End Sub

    Private Sub txtEstimatedDuration_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEstimatedDuration.TextChanged, _
          txtEstimatedRate.TextChanged
        ' Handles both duration and rate, so either change refreshes the total; for example 2
        ' hours at 10.123 gives 20.246, shown as 20.25.
        txtEstimatedTotal.Value = Math.Round(txtEstimatedDuration.Value * txtEstimatedRate.Value, 2)
    End Sub

    Private Sub txtActualDuration_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtActualDuration.TextChanged, _
          txtActualRate.TextChanged
        ' Same rule for the actual figures: duration times rate, rounded to two decimal places.
        txtActualTotal.Value = Math.Round(txtActualDuration.Value * txtActualRate.Value, 2)
    End Sub

    ''' <summary>
    ''' After a new labour type is saved, the list is reloaded so the new ID exists in it, and
    ''' selecting it fires the type change handler that fills in its rate.
    ''' </summary>
    Private Sub btnAddAssetType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddLabourType.Click
        Try
            Dim frm As New AddEditLabourTypeForm
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                LoadLabourTypes()
                Me.cboLabourType.EditValue = frm.CurrentLabourType.LabourTypeID
            End If
            frm = Nothing
        Catch ex As Exception
            LogError.Write(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The labourer list is reloaded before the new ID is selected so the lookup can find it.
    ''' </summary>
    Private Sub btnAddContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddContact.Click
        Try
            Dim frm As New frmAddEditLabourer
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.LoadLabourByType()
                Me.cboLabourer.EditValue = frm.LabourerID()
            End If
            frm = Nothing
        Catch ex As Exception
            LogError.Write(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The due start date, the due start time and the estimated duration each trigger the same
    ''' recalculation of the estimated finish.
    ''' </summary>
    Private Sub dateDueStart_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dateDueStart.EditValueChanged
        CalculateEstimatedFinishedDateTime()
    End Sub

    Private Sub timeDueStart_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles timeDueStart.EditValueChanged
        CalculateEstimatedFinishedDateTime()
    End Sub

    Private Sub txtEstimatedDuration_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEstimatedDuration.EditValueChanged
        CalculateEstimatedFinishedDateTime()
    End Sub

#End Region


End Class
