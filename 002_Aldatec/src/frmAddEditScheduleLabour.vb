' Dialog for choosing a labourer and an estimated-hours value for a PM schedule labour entry,
' either as a new entry or by editing one passed to the constructor. The constructor stores the
' mode and object. Load binds the labourer lookup and then sets the captions and starting values.
' The Add/Update button validates the input, writes it into the current object and closes with OK,
' and getPMSchedule_PMLabour returns that object.
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Public Class frmAddEditScheduleLabour
    Public Enum Operation As Integer
        Add = 0
        Edit = 1
    End Enum

    Private m_operationType As Operation
    Private m_CurrentObject As Library.PMSchedule_PMLabour = Nothing

    Public Function getPMSchedule_PMLabour() As Library.PMSchedule_PMLabour
        Return m_CurrentObject
    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OnFormLoad()
        Try
            ' Labourers are bound first so the lookup already has its data source when edit mode
            ' assigns the stored LabourerID.
            LoadLabour()
            If m_operationType = Operation.Add Then
                Me.Text = "Add New Schedule Labour"
                Me.btnAdd.Text = "Add"

                ' In Add mode the object that the button writes into is created here, while Edit
                ' mode uses the one supplied to the constructor.
                m_CurrentObject = New Library.PMSchedule_PMLabour
                Me.spQty.EditValue = 1
            Else
                Me.Text = "Edit Existing Schedule Labour"
                Me.btnAdd.Text = "Update"

                If m_CurrentObject Is Nothing = False Then
                    EditMode()
                End If
            End If
        Catch ex As Exception
            LogError.Write("System error setting form properties.", "Setting form properties - operation was interrupted due to a system error.", "Please check the error below and try again.", ex)
        End Try
    End Sub

    Private Sub EditMode()
        If m_CurrentObject Is Nothing Then Exit Sub

        Me.cboLabour.EditValue = m_CurrentObject.LabourerID
        Me.spQty.EditValue = m_CurrentObject.EstHour

    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Me.errorProvider.ClearErrors()

        If Me.cboLabour.EditValue Is Nothing = True Then
            Me.cboLabour.Focus()
            Me.errorProvider.SetError(Me.cboLabour, "Please select an inventory item.")
            Exit Sub
        End If

        If Convert.ToDouble(spQty.EditValue) <= 0 Then
            spQty.Focus()
            Me.errorProvider.SetError(Me.spQty, "Please enter the quantity")
            Exit Sub
        End If

        ' The selected row is the bound Labourer, so its Name is copied to keep the display name
        ' alongside the ID.
        Dim rowLabour As Library.Labourer = Me.cboLabour.GetSelectedDataRow
        m_CurrentObject.LabourerID = Me.cboLabour.EditValue
        m_CurrentObject.Name = rowLabour.Name
        m_CurrentObject.EstHour = spQty.EditValue

        ' Only this path writes to the object, so a Cancel result leaves an edited entry
        ' unchanged.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public Sub New(ByVal tmOperation As Operation)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_operationType = tmOperation
    End Sub

    ''' <summary>
    ''' The form keeps the caller's instance, so an OK result updates that same object in place.
    ''' </summary>
    Public Sub New(ByVal tmOperation As Operation, ByRef CurrentObject As Library.PMSchedule_PMLabour)
        ' This call to the default sub is required by the designer.
        Me.New(tmOperation)

        'Add any initialization after the InitializeComponent() call.
        m_CurrentObject = CurrentObject
    End Sub

    ''' <summary>
    ''' Focus is set once the form is visible, because a Focus call during Load would not take
    ''' effect.
    ''' </summary>
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        cboLabour.Focus()
    End Sub

    Private Sub frmAddEditScheduleInstruction_Load(sender As Object, e As EventArgs) Handles Me.Load
        OnFormLoad()
    End Sub
    Private Sub LoadLabour()
        Try
            Dim labour As List(Of Library.Labourer)
            labour = Library.Labourer.getAllAsObjects

            Me.cboLabour.Properties.DataSource = labour
            Me.cboLabour.Properties.DisplayMember = "Name"
            Me.cboLabour.Properties.ValueMember = "LabourerID"
        Catch ex As Exception
            LogError.Write("System error loading Inventory Items.", "Inventory Items were not loaded and you will not be able to select a job type.", "Please check the error below and try again.", ex)
        End Try
    End Sub
End Class
