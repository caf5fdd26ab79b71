' A dialog that creates a new measure unit record or edits an existing one. The constructor fixes
' the mode and, for editing, the record ID. On Load the captions are set and, in edit mode, the
' record is fetched into the text boxes. The one action button dispatches to add or update, each
' of which validates, copies the text into the MeasureUnit object, saves it and closes with OK. A
' caller can then read CurrentMeasureUnit. Edit mode needs the ID constructor, because with an ID
' of zero nothing is loaded and the update reports that the unit does not exist.
Imports DevExpress.XtraEditors

Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports System.ComponentModel

Public Class AddEditMeasureUnit
    Inherits XtraForm

#Region "Enum"
    Public Enum Operation
        Add
        Edit
    End Enum
#End Region

#Region "Variables and properties"
    Private m_operationType As Operation
    Private m_measureUnitID As Integer
    Private m_measureUnitInfo As Library.MeasureUnit


    ''' <summary>
    ''' Nothing until an add saves or an edit loads a record; after a successful add it carries the
    ''' ID returned by save.
    ''' </summary>
    Public ReadOnly Property CurrentMeasureUnit() As Library.MeasureUnit
        Get
            Return m_measureUnitInfo
        End Get
    End Property
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Kept private so that every public constructor chains through it and runs InitializeComponent
    ''' first.
    ''' </summary>
    Private Sub New()
        Me.InitializeComponent()
    End Sub

    Sub New(ByVal tmOperation As Operation)
        Me.New()
        m_operationType = tmOperation
    End Sub

    ''' <summary>
    ''' An ID of zero or less skips loading in OnFormLoad.
    ''' </summary>
    Sub New(ByVal tmOperation As Operation, ByVal measureUnitID As Integer)
        Me.New(tmOperation)
        m_measureUnitID = measureUnitID
    End Sub
#End Region

#Region "Methods"
#Region "Measure Unit Manipulation"
    Private Sub AddMeasureUnit()

        Try
            If Not FormIsValid() Then Return

            m_measureUnitInfo = New MeasureUnit()
            m_measureUnitInfo.MeasureUnitCode = txtCode.Text
            m_measureUnitInfo.MeasureUnitDescription = txtDescription.Text

            ' Save returns a Long; zero or negative counts as failure, and on add a positive value
            ' becomes the new record's ID.
            Dim result As Long = MeasureUnit.save(m_measureUnitInfo, GlobalApp.UsUserID)

            If result <= 0 Then
                XtraMessageBox.Show("There was an error when inserting the measure unit.", "Add measure unit", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            m_measureUnitInfo.MeasureUnitID = result

            ' Setting OK before closing lets the caller of ShowDialog tell a saved record from a
            ' cancelled one.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            Errors.LogError.Write("System error adding a new measure unit.", "Adding a new measure unit - operation was interrupted due to a system error.", _
            "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

    Private Sub UpdateMeasureUnit()

        Try
            If Not FormIsValid() Then Return

            ' Reached when edit mode was opened without a valid ID or the record could not be
            ' loaded.
            If m_measureUnitInfo Is Nothing Then
                XtraMessageBox.Show("The selected measure unit does not exist.", "Update measure unit", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            m_measureUnitInfo.MeasureUnitCode = txtCode.Text
            m_measureUnitInfo.MeasureUnitDescription = txtDescription.Text

            Dim result As Long = MeasureUnit.save(m_measureUnitInfo, GlobalApp.UsUserID)

            If result <= 0 Then
                XtraMessageBox.Show("There was an error when updating the measure unit.", "Update measure unit", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Clearing the result stops the failed update from being read as accepted.
                Me.DialogResult = DialogResult.None
                Return
            End If

            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            Errors.LogError.Write("System error updating measure unit.", "Updating measure unit - operation was interrupted due to a system error.", _
            "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub
#End Region

#Region "Form validation"
    ''' <summary>
    ''' Checks the code and then the description, stopping at the first empty field and focusing it.
    ''' A passing field's marker is cleared with an empty string. Text of only spaces passes,
    ''' because only null or empty text is rejected.
    ''' </summary>
    Private Function FormIsValid() As Boolean

        If String.IsNullOrEmpty(txtCode.Text) Then
            errorProvider.SetError(txtCode, "Please set a measure unit code!")
            txtCode.Focus()
            Return False
        Else
            errorProvider.SetError(txtCode, String.Empty)
        End If

        If String.IsNullOrEmpty(txtDescription.Text) Then
            errorProvider.SetError(txtDescription, "Please set the description field!")
            txtDescription.Focus()
            Return False
        Else
            errorProvider.SetError(txtDescription, String.Empty)
        End If

        Return True
    End Function
#End Region

#Region "Form load"
    Private Sub OnFormLoad()

        Try
            If m_operationType = Operation.Add Then
                Me.Text = "Add new measure unit"
                btnAdd.Text = "Add"
            Else
                Me.Text = "Edit existing measure unit"
                btnAdd.Text = "Update"

                ' In edit mode with an ID of zero, m_measureUnitInfo stays Nothing, so
                ' UpdateMeasureUnit later stops with its "does not exist" message.
                If m_measureUnitID > 0 Then
                    m_measureUnitInfo = MeasureUnit.GetObject(m_measureUnitID)

                    If m_measureUnitInfo IsNot Nothing Then
                        txtCode.Text = m_measureUnitInfo.MeasureUnitCode
                        txtDescription.Text = m_measureUnitInfo.MeasureUnitDescription
                    Else
                        XtraMessageBox.Show("There was an error: measure unit does not exist.")
                        ' Closing from inside Load dismisses the dialog before the user can edit a
                        ' record that was not found.
                        Me.Close()
                    End If
                End If
            End If
        Catch ex As Exception
            Errors.LogError.Write("System error setting form properties.", "Setting form properties - operation was interrupted due to a system error.", _
            "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub
#End Region

#End Region

#Region "Events"
    Private Sub AddEditMeasureUnit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        OnFormLoad()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        ' Any mode other than Add is handled as an edit.
        If m_operationType = Operation.Add Then
            AddMeasureUnit()
        Else
            UpdateMeasureUnit()
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

End Class
