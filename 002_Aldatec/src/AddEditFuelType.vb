' Shows a dialog that either creates a new fuel type or renames an existing one, depending on the
' Operation passed to the constructor. On load, the dialog sets its title and button caption. In
' edit mode with a positive ID, it also fetches the record and fills the text box. The Add/Update
' button validates the name and saves it through FuelType.Save with the current user ID. The
' dialog closes with DialogResult.OK only when the save returns a positive value, and
' CurrentFuelType then gives the caller the object that was saved.
Imports Aldatec.Library
Imports Aldatec.Library.Errors

Public Class AddEditFuelType

    Public Enum Operation
        Add
        Edit
    End Enum

    Private m_operationType As Operation
    Private m_fuelTypeID As Integer
    ''' <summary>
    ''' Stays null until the load step fetches it in edit mode or AddFuelType builds one.
    ''' UpdateFuelType refuses to save while it is null, for example in edit mode with an ID of 0,
    ''' where the fetch is skipped.
    ''' </summary>
    Private m_fuelTypeInfo As library.FuelType

    ReadOnly Property CurrentFuelType() As library.FuelType
        Get
            Return m_fuelTypeInfo
        End Get
    End Property

    ''' <summary>
    ''' This is private so that callers must choose an Operation. The public constructors chain
    ''' through it, so InitializeComponent runs before any field is set.
    ''' </summary>
    Private Sub New()
        InitializeComponent()
    End Sub

    Sub New(ByVal tmOperation As Operation)
        Me.New()
        m_operationType = tmOperation
    End Sub

    ''' <summary>
    ''' fuelTypeID only matters in Edit mode. A value of 0 or less means no record is loaded.
    ''' </summary>
    Sub New(ByVal tmOperation As Operation, ByVal fuelTypeID As Integer)
        Me.New(tmOperation)
        m_fuelTypeID = fuelTypeID
    End Sub

#Region "Helper function"

    Private Sub AddFuelType()
        Try
            If Not FormIsValid() Then Exit Sub

            m_fuelTypeInfo = New Library.FuelType(Nothing)
            m_fuelTypeInfo.FuelTypeName = txtFuelType.Text

            ' Save returns a Long. Any result of 0 or below is treated as a failure, and the
            ' dialog stays open so the user can retry.
            Dim FuelTypeReturnData As Long = -1
            FuelTypeReturnData = Library.FuelType.Save(m_fuelTypeInfo, GlobalApp.UsUserID)
            If FuelTypeReturnData <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("There was an error when inserting the fuel type.", "Add fuel type", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            LogError.Write("System error adding a new fuel type.", "Adding a new fuel type - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub UpdateFuelType()
        Try
            If Not FormIsValid() Then Exit Sub

            If m_fuelTypeInfo Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("The selected fuel type does not exist.", "Update fuel type", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                m_fuelTypeInfo.FuelTypeName = txtFuelType.Text
                Dim FuelTypeReturnData As Long = -1
                FuelTypeReturnData = Library.FuelType.Save(m_fuelTypeInfo, GlobalApp.UsUserID)
                If FuelTypeReturnData <= 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("There was an error when updating the fuel type.", "Update fuel type", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Resetting to None keeps the dialog from closing with a result after a failed
                    ' update.
                    Me.DialogResult = Windows.Forms.DialogResult.None
                    Exit Sub
                End If

                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            LogError.Write("System error updating fuel type.", "Updating fuel type - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub


    ''' <summary>
    ''' Only empty text is rejected, so a name of spaces passes. Clearing the error on success
    ''' removes any marker left by an earlier failed attempt.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        If String.IsNullOrEmpty(txtFuelType.Text) Then
            Me.errorProvider.SetError(txtFuelType, "Please set fuel type!")
            txtFuelType.Focus()
            Return False
        End If

        Me.errorProvider.SetError(txtFuelType, String.Empty)
        Return True
    End Function

    Private Sub OnFormLoad()
        Try

            If m_operationType = Operation.Add Then
                Me.Text = "Add New Fuel Type"
                btnAdd.Text = "Add"
            Else
                Me.Text = "Edit Existing Fuel Type"
                btnAdd.Text = "Update"

                ' With no positive ID, the edit form opens empty and m_fuelTypeInfo stays null, so
                ' Update will report that the fuel type does not exist.
                If m_fuelTypeID > 0 Then
                    'get fuel type
                    m_fuelTypeInfo = FuelType.GetObject(m_fuelTypeID)

                    If Not m_fuelTypeInfo Is Nothing Then
                        txtFuelType.Text = m_fuelTypeInfo.FuelTypeName
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("There was an error: fuel type does not exist.")
                        ' Closes the dialog during Load without setting a DialogResult when the
                        ' lookup returns nothing.
                        Me.Close()
                    End If
                End If
            End If
        Catch ex As Exception
            LogError.Write("System error setting form properties.", "Setting form properties - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#End Region


#Region "Form event handlers"

    Private Sub AddEditFuelType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OnFormLoad()

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Any value other than Add is handled as an edit.
        If m_operationType = Operation.Add Then
            AddFuelType()
        Else
            UpdateFuelType()
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' A Cancel result tells the caller that nothing was saved and that CurrentFuelType should
        ' be ignored.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

End Class
