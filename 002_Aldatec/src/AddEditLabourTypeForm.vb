' Runs a dialog that either creates a new labour type or edits an existing one, depending on the
' operation passed to the constructor. In edit mode, Load fetches the record by ID and fills the
' code, description and hourly-rate fields. The one action button then goes to the add or update
' path. Both paths check that code and description are not blank, copy the fields into the shared
' record object, save it with the current user's ID, and close with OK only when the save returns
' a positive ID.
Imports DevExpress.XtraEditors
Imports Aldatec.Library.Errors
Imports Aldatec.Library

Public Class AddEditLabourTypeForm

#Region "Private Members"
    ''' <summary>
    ''' Set once by the constructors, where Add is the default, and read by both Load and the action
    ''' button to choose a branch.
    ''' </summary>
    Private m_operationType As Operation
    Private m_labourTypeID As Integer
    ''' <summary>
    ''' Shared by the load, add and update paths. It stays Nothing when an edit-mode load finds no
    ''' record, which is what makes UpdateLabourType refuse to save.
    ''' </summary>
    Private m_labourTypeInfo As LabourType
#End Region

#Region "Properties"

    ''' <summary>
    ''' Read by the caller after the dialog returns OK. After a failed save it can still hold field
    ''' values that were copied in but not stored.
    ''' </summary>
    Public ReadOnly Property CurrentLabourType As LabourType
        Get
            Return m_labourTypeInfo
        End Get
    End Property

#End Region

#Region "Enums"

    Enum Operation
        Add
        Edit
    End Enum

#End Region

#Region "Constructors"

    Public Sub New()
        InitializeComponent()
        m_operationType = Operation.Add
    End Sub

    Public Sub New(ByVal operationType As Operation)
        ' Each overload chains to the previous one, so InitializeComponent always runs before the
        ' fields are set.
        Me.New()
        m_operationType = operationType
    End Sub

    Public Sub New(ByVal operationType As Operation, ByVal labourTypeID As Integer)
        Me.New(operationType)
        ' Only edit mode uses this ID. Constructing Edit without it leaves the ID at 0 for the
        ' lookup.
        m_labourTypeID = labourTypeID
    End Sub


#End Region

#Region "Private Methods"

    Private Sub AddLabourType()

        Try
            If (IsFormValid() = False) Then Return

            m_labourTypeInfo = New LabourType

            m_labourTypeInfo.Code = txtLabourTypeCode.Text
            m_labourTypeInfo.Description = txtLabourTypeDescription.Text
            m_labourTypeInfo.HourlyRate = CDbl(spinLabourTypeHourlyRate.Value)

            Dim labourTypeID As Long
            labourTypeID = LabourType.save(m_labourTypeInfo, GlobalApp.UsUserID)

            ' Only a positive ID from save counts as success. CInt throws an overflow above
            ' Integer.MaxValue, which the Catch below logs.
            If (labourTypeID > 0) Then
                m_labourTypeInfo.LabourTypeID = CInt(labourTypeID)
                DialogResult = DialogResult.OK
                Close()
            Else
                XtraMessageBox.Show("Unable to add labour type at this time")
                ' None keeps the dialog open so the user can correct the input and retry.
                DialogResult = Windows.Forms.DialogResult.None
            End If

        Catch ex As Exception
            LogError.Write("System error adding labour type.", "Adding labour type - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

    Private Sub UpdateLabourType()

        Try
            If (IsFormValid() = False) Then Return

            ' Guards the edit path when GetLabourTypeDetails found no record at load time.
            If (m_labourTypeInfo Is Nothing) Then
                XtraMessageBox.Show("The selected labour type does not exist.", "Update labour type", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Return
            End If

            m_labourTypeInfo.Code = txtLabourTypeCode.Text
            m_labourTypeInfo.Description = txtLabourTypeDescription.Text
            m_labourTypeInfo.HourlyRate = CDbl(spinLabourTypeHourlyRate.Value)

            Dim labourTypeID As Long
            labourTypeID = LabourType.save(m_labourTypeInfo, GlobalApp.UsUserID)

            If (labourTypeID > 0) Then
                DialogResult = DialogResult.OK
                Close()
            Else
                XtraMessageBox.Show("Unable to update labour type at this time.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                DialogResult = Windows.Forms.DialogResult.None
            End If


        Catch ex As Exception
            LogError.Write("System error updating labour type.", "Updating labour type operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

    Private Function IsFormValid() As Boolean

        ' Only the length is checked, so a value made only of spaces passes.
        If (txtLabourTypeCode.Text.Length = 0) Then
            Me.errorProvider.SetError(txtLabourTypeCode, "Labour Type code may not be blank.")
            txtLabourTypeCode.Focus()
            Return False
        End If

        ' Clears any earlier error marker once the field passes. The code is checked before the
        ' description, so only the first failing field is flagged and focused.
        Me.errorProvider.SetError(txtLabourTypeCode, String.Empty)

        If (txtLabourTypeDescription.Text.Length = 0) Then
            Me.errorProvider.SetError(txtLabourTypeDescription, "Labour Type description may not be blank.")
            txtLabourTypeDescription.Focus()
            Return False
        End If

        Me.errorProvider.SetError(txtLabourTypeDescription, String.Empty)

        Return True

    End Function

    Private Sub GetLabourTypeDetails()
        Try

            'Grab the existing labour type information.
            m_labourTypeInfo = LabourType.GetObject(Me.m_labourTypeID)

            If Not m_labourTypeInfo Is Nothing Then

                txtLabourTypeCode.Text = m_labourTypeInfo.Code
                txtLabourTypeDescription.Text = m_labourTypeInfo.Description

                ' HourlyRate is nullable. When it is Nothing, the spin editor keeps its designer
                ' default, and an update then saves that shown value as the rate.
                If (m_labourTypeInfo.HourlyRate IsNot Nothing) Then
                    spinLabourTypeHourlyRate.Value = CDec(m_labourTypeInfo.HourlyRate.Value)
                End If

            Else
                XtraMessageBox.Show("Could not load labour type details.")
                ' The dialog stays open with empty fields. A later Update then reports that the
                ' record does not exist.
                DialogResult = Windows.Forms.DialogResult.None

                Return
            End If

        Catch ex As Exception
            LogError.Write("System error loading labour type details.", "Loading labour type details operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Load runs after construction, so the operation type and ID are already set when this
    ''' branches.
    ''' </summary>
    Private Sub AddEditLabourTypeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Get the labour type that is being modified.
        If (m_operationType = Operation.Add) Then
            Text = "Add Labour Type"
            btnAddEdit.Text = "&Add"

        Else
            Text = "Edit Labour Type"
            btnAddEdit.Text = "&Update"

            GetLabourTypeDetails()
        End If

    End Sub

    Private Sub btnAddEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEdit.Click
        If (m_operationType = Operation.Add) Then
            AddLabourType()
        Else
            UpdateLabourType()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting the result before closing lets the caller tell a cancel apart from a successful
        ' save.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

#End Region

End Class
