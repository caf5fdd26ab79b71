''' <summary>
''' Lets the user enter a fuel brand name and either creates a new brand or renames an existing one,
''' choosing the mode from the Operation passed to the constructor. On load, Edit mode fetches the
''' brand by ID and fills the text box. The Add/Update button validates the name, writes it into the
''' held FuelBrand, and passes it with the current user ID to Library.FuelBrand.Save. Only a
''' positive result sets DialogResult to OK and closes the form. The caller can then read the brand
''' through CurrentFuelBrand.
''' </summary>
Public Class AddEditFuelBrand
    Public Enum Operation
        Add = 0
        Edit
    End Enum

#Region " Class Members "
    Private m_operationType As Operation
    ''' <summary>
    ''' Stays 0 when the one-argument constructor is used; OnFormLoad then loads nothing, so an Edit
    ''' without an ID reaches UpdateFuelBrand with no brand and shows the "does not exist" message.
    ''' </summary>
    Private m_fuelBrandID As Integer
    ''' <summary>
    ''' Set by OnFormLoad in Edit mode or by AddFuelBrand; in Add mode it is assigned before saving,
    ''' so it holds the unsaved object even when Save fails.
    ''' </summary>
    Private m_fuelBrandInfo As Library.FuelBrand
#End Region

#Region " Class Properties "
    Public ReadOnly Property CurrentFuelBrand() As Library.FuelBrand
        Get
            Return Me.m_fuelBrandInfo
        End Get
    End Property
#End Region

#Region " Constructors "
    ''' <summary>
    ''' Private so callers must choose an Operation; the public constructors chain here to build the
    ''' designer controls first.
    ''' </summary>
    Private Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal tmOperation As Operation)
        Me.new()
        Me.m_operationType = tmOperation
    End Sub

    Public Sub New(ByVal tmOperation As Operation, ByVal fuelBrandID As Integer)
        Me.new(tmOperation)
        Me.m_fuelBrandID = fuelBrandID
    End Sub
#End Region

#Region " Class Methods "
    ''' <summary>
    ''' Add new Fuel Brand
    ''' </summary>
    Private Sub AddFuelBrand()
        Try
            ' Check if all needed informations were provided
            If Not Me.FormIsValid() Then Exit Sub

            ' Create a new fuel brand object
            Me.m_fuelBrandInfo = New Library.FuelBrand(Nothing)

            ' Set fuel brand name
            Me.m_fuelBrandInfo.FuelBrandName = Me.txtBrand.Text

            ' Save the current fuel brand
            Dim fuelBrandID As Long = Library.FuelBrand.Save(Me.m_fuelBrandInfo, Library.GlobalApp.UsUserID)

            ' A result of 0 or below counts as failure; the form stays open so the user can retry.
            If fuelBrandID <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("There was an error when inserting the fuel brand.", "Add fuel brand", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

            End If

            ' Set forms properties
            Me.DialogResult = Windows.Forms.DialogResult.OK

            ' Close form
            Me.Close()


        Catch ex As Exception
            Library.Errors.LogError.Write("System error adding a new fuel brand.", "Adding a new fuel brand - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)

        End Try
    End Sub


    ''' <summary>
    ''' Update Fuel Brand
    ''' </summary>
    Private Sub UpdateFuelBrand()
        Try
            ' Check if all needed informations were provided
            If Not Me.FormIsValid() Then Exit Sub

            ' Check if fuel brand exists
            If Me.m_fuelBrandInfo Is Nothing Then
                ' Reached when Edit had no positive ID or the lookup in OnFormLoad returned
                ' Nothing.
                DevExpress.XtraEditors.XtraMessageBox.Show("The selected fuel brand does not exist.", "Update fuel brand", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

            End If

            ' Set fuel brand properties
            Me.m_fuelBrandInfo.FuelBrandName = Me.txtBrand.Text

            ' Save the current fuel brand
            Dim fuelBrand As Long = Library.FuelBrand.Save(Me.m_fuelBrandInfo, Library.GlobalApp.UsUserID)

            If fuelBrand <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("There was an error when updating the fuel brand.", "Update fuel brand", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' None keeps a modal dialog open instead of returning to the caller.
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub

            End If

            ' Set forms properties
            Me.DialogResult = Windows.Forms.DialogResult.OK

            ' Close form
            Me.Close()


        Catch ex As Exception
            Library.Errors.LogError.Write("System error updating fuel brand.", "Updating fuel brand - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)

        End Try
    End Sub

    Private Function FormIsValid() As Boolean
        ' Only null or empty text fails, so a name of only spaces, such as "  ", passes and is
        ' saved as typed.
        If String.IsNullOrEmpty(Me.txtBrand.Text) Then
            Me.errorProvider.SetError(Me.txtBrand, "Please set fuel brand!")
            Me.txtBrand.Focus()
            Return False
        Else
            ' An empty message clears any icon left by an earlier failed attempt.
            Me.errorProvider.SetError(Me.txtBrand, String.Empty)
        End If

        Return True
    End Function

    Private Sub OnFormLoad()
        Try
            ' Add needs no data loaded; every other Operation value takes the Edit branch.
            If Me.m_operationType = Operation.Add Then
                Me.Text = "Add New Fuel Brand"
                Me.btnAdd.Text = "Add"
            Else
                Me.Text = "Edit Existing Fuel Brand"
                Me.btnAdd.Text = "Update"

                ' With an ID of 0 or below nothing is fetched, and the text box stays empty.
                If Me.m_fuelBrandID > 0 Then
                    Me.m_fuelBrandInfo = Library.FuelBrand.GetObject(Me.m_fuelBrandID)
                    If Not Me.m_fuelBrandInfo Is Nothing Then
                        'set general informations
                        Me.txtBrand.Text = Me.m_fuelBrandInfo.FuelBrandName

                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("There was an error: fuel brand does not exist.")
                        ' Closes from inside the Load handler when the lookup finds no brand, so
                        ' the form never shows for a missing brand.
                        Me.Close()

                    End If
                End If
            End If

        Catch ex As Exception
            Library.Errors.LogError.Write("System error setting form properties.", "Setting form properties - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)

        End Try
    End Sub
#End Region

#Region " Class Events "
    Private Sub AddEditFuelBrand_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.OnFormLoad()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Mirrors OnFormLoad: Add creates and saves a new brand, and any other value saves the one
        ' loaded at startup.
        If Me.m_operationType = Operation.Add Then
            Me.AddFuelBrand()
        Else
            Me.UpdateFuelBrand()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        ' Close form
        Me.Close()
    End Sub
#End Region

End Class
