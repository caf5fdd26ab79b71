' Shows a dialog that either creates a note for a job or edits an existing one, depending on the
' Operation given to a public constructor. On load, the form sets its caption and button text.
' When editing with a positive note ID, it also loads the note, fills the subject and description
' boxes, and locks them if the user lacks edit permission. The button validates both fields,
' copies them into m_jobNoteInfo and saves it. A positive result from save is stored in jobNoteID
' and the dialog closes with DialogResult.OK; any other result leaves it open.
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports Aldatec.Library.NewSecurity
Public Class AddEditJobNote

#Region "- Enum"

    ''' <summary>
    ''' Picks the caption and button text in OnFormLoad and which save routine btnAdd_Click runs;
    ''' any value other than Add takes the update path.
    ''' </summary>
    Public Enum Operation
        Add
        Edit
    End Enum

#End Region

#Region "- Attributes"

    Private m_operationType As Operation
    ''' <summary>
    ''' Applied only to new notes, so editing never changes the job a note belongs to.
    ''' </summary>
    Private m_jobID As Integer
    Private m_jobNoteID As Integer
    ''' <summary>
    ''' Built fresh by each add attempt, or loaded once in OnFormLoad for editing; UpdateJobNote
    ''' refuses to save while it is Nothing.
    ''' </summary>
    Private m_jobNoteInfo As Aldatec.Library.JobNote

#End Region

#Region "Properties"

    Public ReadOnly Property jobNoteID() As Integer
        Get
            Return m_jobNoteID
        End Get
    End Property

#End Region


#Region "- Constructors"

    ''' <summary>
    ''' Private, so every instance is created with an operation and a job ID.
    ''' </summary>
    Private Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' With this overload m_jobNoteID stays 0, so an Edit dialog loads nothing and the update
    ''' reports that the note does not exist.
    ''' </summary>
    Public Sub New(ByVal tmOperation As Operation, ByVal jobID As Integer)
        MyClass.New()
        m_operationType = tmOperation
        m_jobID = jobID
    End Sub

    Public Sub New(ByVal tmOperation As Operation, ByVal jobID As Integer, ByVal jobNoteID As Integer)
        MyClass.New(tmOperation, jobID)
        m_jobNoteID = jobNoteID
    End Sub

#End Region

#Region "- Methods"

#Region "Private"

    Private Sub AddJobNote()
        Dim inserted As Long
        Try
            ' Validation runs first, so an incomplete form returns before any note object is
            ' created.
            If Not FormIsValid() Then Return
            m_jobNoteInfo = New Aldatec.Library.JobNote
            If Not GetJobNoteValues(m_jobNoteInfo) Then
                XtraMessageBox.Show("There was an error when getting the job note details.")
                Return
            End If

            m_jobNoteInfo.JobID = m_jobID
            ' The return value is taken as the new note's ID; zero or below counts as failure and
            ' keeps the dialog open for another try.
            inserted = Aldatec.Library.JobNote.save(m_jobNoteInfo, GlobalApp.UsUserID)
            If inserted > 0 Then
                m_jobNoteID = inserted
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                XtraMessageBox.Show("There was an error when inserting the job note.", "Add job note", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            LogError.Write("System error adding a new job note.", "Adding a new job note - operation was interrupted due to a system error.",
                           "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub UpdateJobNote()
        Dim updated As Long
        Try
            If Not FormIsValid() Then Return
            If m_jobNoteInfo Is Nothing Then
                XtraMessageBox.Show("The selected job note does not exist.", "Update job note", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            If Not GetJobNoteValues(m_jobNoteInfo) Then
                XtraMessageBox.Show("There was an error when getting the job note details.")
                Return
            End If
            updated = Aldatec.Library.JobNote.save(m_jobNoteInfo, GlobalApp.UsUserID)
            If updated > 0 Then
                ' The ID held for the caller is replaced by whatever save returns, even on an
                ' update.
                m_jobNoteID = updated
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                XtraMessageBox.Show("There was an error when updating the job note.", "Update job note", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Resets the result so a failed update does not close the dialog as if it had
                ' succeeded.
                Me.DialogResult = Windows.Forms.DialogResult.None
            End If
        Catch ex As Exception
            LogError.Write("System error updating job note.", "Updating job note - operation was interrupted due to a system error.",
                           "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Only properties of the passed object are set; on an exception, the error is logged and False
    ''' stops the save.
    ''' </summary>
    Private Function GetJobNoteValues(ByRef jobNoteInfo As Aldatec.Library.JobNote) As Boolean
        Try
            jobNoteInfo.Subject = txtSubject.Text
            jobNoteInfo.Description = memoDescription.Text
            Return True
        Catch ex As Exception
            LogError.Write("System error getting job note details.", "Getting job note details operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the editors from a loaded note; a failure is logged and the form stays open with
    ''' whatever text was set.
    ''' </summary>
    Private Function SetJobNoteValues(ByVal jobNoteInfo As Aldatec.Library.JobNote) As Boolean
        Try
            txtSubject.Text = jobNoteInfo.Subject
            memoDescription.Text = jobNoteInfo.Description
            Return True
        Catch ex As Exception
            LogError.Write("System error getting job note details.", "Getting job note details operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The description is checked only once the subject passes, so one click marks at most one
    ''' field and focuses it. For example, with both empty, only the subject gets an error.
    ''' IsNullOrEmpty lets whitespace-only text through.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        Dim isValid As Boolean = True
        If String.IsNullOrEmpty(txtSubject.Text) Then
            errorProvider.SetError(txtSubject, "Please set a subject for the note!")
            txtSubject.Focus()
            isValid = False
        Else
            ' Clearing the error text removes any icon left by an earlier failed click.
            errorProvider.SetError(txtSubject, String.Empty)
        End If
        If isValid Then
            If String.IsNullOrEmpty(memoDescription.Text) Then
                errorProvider.SetError(memoDescription, "Please set note description!")
                memoDescription.Focus()
                isValid = False
            Else
                errorProvider.SetError(memoDescription, String.Empty)
            End If
        End If
        Return isValid
    End Function

    Private Sub OnFormLoad()
        Try
            If m_operationType = Operation.Add Then
                Me.Text = "Add new note"
                btnAdd.Text = "Add"
            Else
                Me.Text = "Edit existing note"
                btnAdd.Text = "Update"
                ' An ID of 0 or less skips loading, leaving both boxes blank and m_jobNoteInfo
                ' Nothing.
                If m_jobNoteID > 0 Then
                    m_jobNoteInfo = Aldatec.Library.JobNote.GetObject(m_jobNoteID)
                    If m_jobNoteInfo IsNot Nothing Then
                        SetJobNoteValues(m_jobNoteInfo)
                        ' Permission is checked only after a note is found; a missing note leaves
                        ' the editors unlocked, but UpdateJobNote still refuses to save.
                        If Not Aldatec.Library.NewSecurity.Security.HasEditPermission("JobNote", 0) Then SetViewOnly()
                    End If
                End If
            End If
        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write("System error setting form properties.", "Setting form properties operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#End Region

#Region "Public"
    ''' <summary>
    ''' Disabling btnAdd blocks both add and update, while btnCancel still closes the dialog.
    ''' </summary>
    Public Sub SetViewOnly()
        txtSubject.Properties.ReadOnly = True
        memoDescription.Properties.ReadOnly = True
        btnAdd.Enabled = False
    End Sub

#End Region

#End Region

#Region "- Event handlers"

    Private Sub AddEditNote_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OnFormLoad()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If m_operationType = Operation.Add Then
            AddJobNote()
        Else
            UpdateJobNote()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing with Cancel leaves jobNoteID unchanged, at the value passed in or 0.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Description_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles memoDescription.TextChanged

    End Sub

#End Region

End Class
