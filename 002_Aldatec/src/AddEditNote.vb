' Provides a dialog for creating a new note or editing an existing one. The constructor used sets
' the mode, which defaults to Add, and for editing also sets the note id. On Load the priority
' combo is filled first, and then OnFormLoad either sets defaults or loads the note into the
' controls, making them read-only when edit permission is missing. The Add/Update button calls
' AddNote or UpdateNote. Both validate through FormIsValid, copy control values into a Note with
' GetNoteValues, and save it with the current user id. The form closes with DialogResult OK only
' when the save returns a positive id; errors are reported through LogError.Write instead of being
' thrown.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors


Public Class AddEditNote
#Region "Public Enums"
    ''' <summary>
    ''' The mode fixed at construction decides the window title, the button caption and whether the
    ''' button adds or updates.
    ''' </summary>
    Public Enum Operation
        Add
        Edit
    End Enum
#End Region

#Region "Private Members"
    Private m_operationType As Operation
    Private m_noteID As Integer
    ''' <summary>
    ''' Holds the loaded note in Edit mode or a newly built one in Add mode; it stays Nothing in
    ''' Edit mode when no note could be loaded.
    ''' </summary>
    Private m_noteInfo As Note
#End Region

#Region "Constructors"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_operationType = Operation.Add

    End Sub
    ''' <summary>
    ''' Chains to the parameterless constructor so InitializeComponent runs first, then overwrites
    ''' its default Add mode.
    ''' </summary>
    Public Sub New(ByVal tmOperation As Operation)

        Me.New()
        m_operationType = tmOperation

    End Sub
    ''' <summary>
    ''' The id is only used in Edit mode, and only when it is greater than zero.
    ''' </summary>
    Public Sub New(ByVal tmOperation As Operation, ByVal noteID As Integer)

        Me.New(tmOperation)
        m_noteID = noteID

    End Sub
#End Region

#Region "Private Methods"
    Private Sub AddNote()
        Try

            ' Validation failure leaves the form open with the error markers FormIsValid set.
            If FormIsValid() = False Then Exit Sub
            'Get the object
            m_noteInfo = New Note()

            'Fill object with control values.
            If GetNoteValues(m_noteInfo) = False Then
                XtraMessageBox.Show("There was an error when getting the note details.")
                Exit Sub
            End If
            'Save object to DB.
            Dim lngNoteID As Long = Note.Save(m_noteInfo, GlobalApp.UsUserID)
            ' Save is expected to return the record id; zero or a negative value counts as failure
            ' and the form stays open for another try.
            If lngNoteID <= 0 Then
                XtraMessageBox.Show("There was an error when inserting the note.", "Add note", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'Else close the form.
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch expError As Exception
            LogError.Write("System error adding a new note.", "Adding a new note operation was interrupted due to a system error.", "Please check the error below and try again.", expError, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub
    Private Sub UpdateNote()
        Try
            If FormIsValid() = False Then Exit Sub

            ' Nothing here means OnFormLoad had no positive id or found no note, so there is no
            ' record to update.
            If m_noteInfo Is Nothing Then
                XtraMessageBox.Show("The selected job note does not exist.", "Update job note", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Writes into the same object that was loaded, so any Note fields the form does not
            ' show keep their loaded values when saved.
            If GetNoteValues(m_noteInfo) = False Then
                XtraMessageBox.Show("There was an error when getting the job note details.")
                Exit Sub
            End If
            Dim lngNoteID As Long = Note.Save(m_noteInfo, GlobalApp.UsUserID)

            If lngNoteID <= 0 Then
                XtraMessageBox.Show("There was an error when updating the note.", "Update note", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Resetting to None keeps the dialog from closing with a stale result after a
                ' failed save.
                DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If

            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch expError As Exception
            LogError.Write("System error updating a new note.", "Updating existing note operation was interrupted due to a system error.", "Please check the error below and try again.", expError, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub
    Private Function GetNoteValues(ByRef noteInfo As Note) As Boolean
        Try

            ' Only the calendar date is kept; any time part in the editor is dropped.
            noteInfo.NoteDate = dateNoteDate.DateTime.Date
            noteInfo.Title = txtTitle.Text
            noteInfo.Details = memoDetails.Text
            ' EditValue is the item value 0, 1 or 2 set up in LoadIcons; if it cannot be
            ' converted, the exception is logged and False is returned.
            noteInfo.NotePriorityID = CInt(imageCmbPriority.EditValue)
            noteInfo.isPrivate = chkIsprivate.Checked
            Return True
        Catch expError As Exception
            LogError.Write("System error getting job note details.", "Getting job note details operation was interrupted due to a system error.", "Please check the error below and try again.", expError, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
            Return False
        End Try


    End Function
    Private Function SetJobNoteValues(noteInfo As Note) As Boolean
        Try
            ' NoteDate is nullable; when it has no value the date editor is left untouched, so in
            ' Edit mode it stays empty and FormIsValid will then ask for a date.
            If noteInfo.NoteDate.HasValue Then
                dateNoteDate.DateTime = noteInfo.NoteDate.Value.Date
            End If

            txtTitle.Text = noteInfo.Title
            memoDetails.Text = noteInfo.Details
            imageCmbPriority.EditValue = noteInfo.NotePriorityID
            chkIsprivate.Checked = noteInfo.isPrivate
            Return True
        Catch expError As Exception
            LogError.Write("System error getting job note details.", "Getting job note details operation was interrupted due to a system error.", "Please check the error below and try again.", expError, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Checks title, date and details in that order and stops at the first failure, focusing that
    ''' control. Each field that passes has its error marker cleared, while fields after the failing
    ''' one keep whatever marker they had before.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        If String.IsNullOrEmpty(txtTitle.Text) = True Then
            errorProvider.SetError(txtTitle, "Please set a title for the note!")
            txtTitle.Focus()
            Return False
        End If
        errorProvider.SetError(txtTitle, String.Empty)

        If dateNoteDate.EditValue Is Nothing Then
            errorProvider.SetError(dateNoteDate, "Please select a date for the note!")
            dateNoteDate.Focus()
            Return False
        End If
        errorProvider.SetError(dateNoteDate, String.Empty)

        If String.IsNullOrEmpty(memoDetails.Text) = True Then
            errorProvider.SetError(memoDetails, "Please set note details!")
            memoDetails.Focus()
            Return False
        End If
        errorProvider.SetError(memoDetails, String.Empty)
        Return True
    End Function
    Private Sub LoadIcons()
        Try
            ' Each item's value and image index are equal (Low 0, Normal 1, High 2), and the
            ' default value 0 selects Low. This must run before OnFormLoad so that a loaded
            ' NotePriorityID matches an existing item.
            imageCmbPriority.Properties.SmallImages = imageCollection1
            imageCmbPriority.Properties.Items.Add(New ImageComboBoxItem("Low", 0, 0))
            imageCmbPriority.Properties.Items.Add(New ImageComboBoxItem("Normal", 1, 1))
            imageCmbPriority.Properties.Items.Add(New ImageComboBoxItem("High", 2, 2))
            imageCmbPriority.EditValue = 0
        Catch expError As Exception
            LogError.Write("System error loading icons.", "Loading icons operation was interrupted due to a system error.", "Please check the error below and try again.", expError, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
    Private Sub OnFormLoad()
        Try
            If m_operationType = Operation.Add Then
                Me.Text = "Add new note"
                btnAdd.Text = "Add"
                ' Now.Date is today at midnight, which matches the date-only value GetNoteValues
                ' stores.
                dateNoteDate.EditValue = Now.Date
                chkIsprivate.Checked = False
            Else
                Me.Text = "Edit existing note"
                btnAdd.Text = "Update"
                ' With an id of 0 or no note found, the form stays empty and editable, and
                ' pressing Update then reports that the note does not exist.
                If m_noteID > 0 Then
                    m_noteInfo = Note.GetObject(m_noteID)
                    If m_noteInfo Is Nothing = False Then
                        SetJobNoteValues(m_noteInfo)
                        ' Permission is checked only once a note has loaded; without edit rights
                        ' the controls become read-only and the Update button is disabled.
                        If NewSecurity.Security.HasEditPermission("Notes", 0) = False Then
                            SetViewOnly()
                        End If
                    End If
                End If

            End If
        Catch expError As Exception
            LogError.Write("System error setting form properties.", "Setting form properties operation was interrupted due to a system error.", "Please check the error below and try again.", expError, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
    ''' <summary>
    ''' Public, so callers can also force the form into read-only mode.
    ''' </summary>
    Public Sub SetViewOnly()
        txtTitle.Properties.ReadOnly = True
        dateNoteDate.Properties.ReadOnly = True
        memoDetails.Properties.ReadOnly = True
        imageCmbPriority.Properties.ReadOnly = True
        chkIsprivate.Properties.ReadOnly = True
        btnAdd.Enabled = False
    End Sub
#End Region

#Region "Form, Control and Menu Events"
    Private Sub AddEditNote_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The combo items are added before OnFormLoad assigns the loaded priority.
        LoadIcons()
        OnFormLoad()
    End Sub
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' The mode set at construction, not the button caption, decides whether a new note is
        ' saved or the loaded one is updated.
        If m_operationType = Operation.Add Then
            AddNote()
        Else
            UpdateNote()
        End If
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Setting Cancel tells the caller that nothing was saved.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub memoDetails_TextChanged(sender As Object, e As EventArgs) Handles memoDetails.TextChanged

    End Sub
#End Region

End Class
