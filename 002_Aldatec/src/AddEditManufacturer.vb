' A dialog that either creates a new manufacturer or renames an existing one, depending on the
' Operation passed to its constructor. On load, edit mode fetches the record by ID and fills the
' name box. The single button then runs the add or update path. Each path validates the name,
' saves through Manufacturer.Save with the global user ID, and closes with DialogResult.OK on
' success. Callers read the saved record back through CurrentManufacturer after the dialog
' returns. Save failures and caught exceptions are reported by message box or LogError, and the
' dialog stays open.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Aldatec.Library
Imports Aldatec.Library.Errors

Public Class AddEditManufacturer


#Region "Enumerations"

    ''' <summary>
    ''' These values only choose the title, button caption and save path; any value other than Add
    ''' is handled as edit.
    ''' </summary>
    Public Enum Operation
        Add = 0
        Edit = 1
    End Enum

#End Region

#Region "Private Members"

    Private m_operationType As Operation
    Private m_manufacturerID As Integer
    ''' <summary>
    ''' Stays Nothing until a save in add mode or a successful lookup in edit mode; with an ID of 0
    ''' or less in edit mode it is never filled.
    ''' </summary>
    Private m_manufacturerInfo As Manufacturer

#End Region

#Region "Public Properties"

    Public ReadOnly Property CurrentManufacturer As Manufacturer
        Get
            Return m_manufacturerInfo
        End Get
    End Property

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Private, so callers must supply an operation; the public constructors chain here so
    ''' InitializeComponent runs before any field is set.
    ''' </summary>
    Private Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal tmOperation As Operation)
        Me.New()
        m_operationType = tmOperation
    End Sub

    ''' <summary>
    ''' The ID is read only in edit mode, during load.
    ''' </summary>
    Public Sub New(ByVal tmOperation As Operation, manufacturerID As Integer)
        Me.New(tmOperation)
        m_manufacturerID = manufacturerID
    End Sub

#End Region

#Region "Private Methods"

    Private Sub AddManufacturer()
        Try
            If Not FormIsValid() Then
                Exit Sub
            End If

            'create new manufacturer object and set info
            m_manufacturerInfo = New Manufacturer
            m_manufacturerInfo.ManufacturerName = txtName.Text

            ' The returned value is checked as a success count here and then stored below as the
            ' new record's ID.
            Dim rowsAffected As Long = Manufacturer.Save(m_manufacturerInfo, GlobalApp.UsUserID)

            If rowsAffected <= 0 Then
                XtraMessageBox.Show("There was an error when inserting the manufacturer.", "Add manufacturer", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub
            End If

            ' For example, if Save returns 42, the new object gets ID 42, and the caller sees it
            ' through CurrentManufacturer.
            m_manufacturerInfo.ManufacturerID = rowsAffected
            DialogResult = DialogResult.OK

            Me.Close()

        Catch ex As Exception
            LogError.Write("System error adding a new manufacturer.", "Adding a new manufacturer - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub UpdateManufacturer()
        Try
            If Not FormIsValid() Then
                Exit Sub
            End If

            ' Guards the edit path when load found no record or no positive ID was given.
            If m_manufacturerInfo Is Nothing Then
                XtraMessageBox.Show("The selected manufacturer does not exist.", "Update manufacturer", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            m_manufacturerInfo.ManufacturerName = txtName.Text

            Dim rowsAffected As Long = Manufacturer.Save(m_manufacturerInfo, GlobalApp.UsUserID)

            If rowsAffected <= 0 Then
                XtraMessageBox.Show("There was an error when updating the manufacturer.", "Update manufacturer", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' None stops the dialog from closing, so the user can retry.
                DialogResult = DialogResult.None
            Else
                DialogResult = DialogResult.OK
                Me.Close()
            End If
            
        Catch ex As Exception
            LogError.Write("System error updating manufacturer.", "Updating manufacturer - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Function FormIsValid() As Boolean

        ' A name of only spaces passes, since only null or empty text is rejected.
        If String.IsNullOrEmpty(txtName.Text) Then
            errorProvider.SetError(txtName, "Please set the manufacturer name!")
            txtName.Focus()
            Return False
        Else
            ' Clears an earlier error marker once the name is filled in.
            errorProvider.SetError(txtName, String.Empty)
        End If

        Return True
    End Function

    Private Sub OnFormLoad()
        Try
            If m_operationType = Operation.Add Then
                Me.Text = "Add New Manufacturer"
                btnAdd.Text = "Add"
            Else
                Me.Text = "Edit existing manufacturer"
                btnAdd.Text = "Update"

                'if this is an update get the details
                If m_manufacturerID > 0 Then
                    m_manufacturerInfo = Manufacturer.GetObject(m_manufacturerID)

                    If m_manufacturerInfo IsNot Nothing Then
                        txtName.Text = m_manufacturerInfo.ManufacturerName
                    Else
                        XtraMessageBox.Show("There was an error: manufacturer does not exist.")
                        ' Closes before the user can edit, since there is no record to update.
                        Me.Close()
                    End If
                End If
            End If

        Catch ex As Exception
            LogError.Write("System error setting form properties.", "Setting form properties - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#End Region

#Region "Events"

    Private Sub AddEditManufacturer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OnFormLoad()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If m_operationType = Operation.Add Then
            AddManufacturer()
        Else
            UpdateManufacturer()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel tells the caller nothing was saved, though in edit mode CurrentManufacturer may
        ' still hold the loaded record.
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

End Class
