' Implements a dialog that creates, renames or deletes a vehicle make and manages the list of
' models belonging to it. The constructor chosen sets the mode: Add starts with an empty form,
' while Edit loads the make by ID and fills the model list. After a successful add the form
' switches itself into Edit mode and reloads, so models can be entered without reopening it. Model
' add, rename and delete act on the stored records straight away and then rebuild the list box
' from storage. Failures are either shown in a message box or passed to LogError.
Imports Aldatec.Library
Imports Aldatec.Library.AppConstants
Imports Aldatec.Library.Errors
Imports Aldatec.Library.GlobalApp
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
''' <summary>
''' Callers choose the mode through the constructor and can read CurrentMake after the dialog
''' closes.
''' </summary>
Public Class AddEditMakeModelForm

#Region " Declarations "

    Public Enum Operation
        Add
        Edit
    End Enum

    ''' <summary>
    ''' Checked by the Load handler and by btnUpdate_Click. AddMake changes it to Edit after the
    ''' first successful save.
    ''' </summary>
    Private m_operationType As Operation
    ''' <summary>
    ''' The key used to load the make, its models and new models, and to delete the make. It is only
    ''' assigned in Edit mode or after AddMake succeeds.
    ''' </summary>
    Private m_makeID As Integer
    ''' <summary>
    ''' Holds Nothing until a make is created or loaded. UpdateMake refuses to save while it is
    ''' Nothing.
    ''' </summary>
    Private m_makeInfo As Make

    ''' <summary>
    ''' A list box entry that keeps the model ID beside the displayed name, so the edit and delete
    ''' handlers can find the stored record from the selection.
    ''' </summary>
    Private Class ModelObject
        Private _modelID As Integer = -1
        Private _modelName As String = String.Empty

        Public Sub New(ByVal id As Integer, ByVal name As String)
            _modelID = id : _modelName = name
        End Sub

        ''' <summary>
        ''' The list box shows an item's ToString result, so the entries display as model names.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return _modelName
        End Function

#Region " Properties "
        Public Property ModelID() As Integer
            Get
                Return Me._modelID
            End Get
            Set(ByVal value As Integer)
                Me._modelID = value
            End Set
        End Property

        Public Property ModelName() As String
            Get
                Return _modelName
            End Get
            Set(ByVal value As String)
                _modelName = value
            End Set
        End Property
#End Region
    End Class

#End Region

#Region " Properties "

    ''' <summary>
    ''' Returns Nothing if the form was opened to add a make and no save succeeded.
    ''' </summary>
    Public ReadOnly Property CurrentMake() As Make
        Get
            Return m_makeInfo
        End Get
    End Property

#End Region

#Region " Construction "

    ''' <summary>
    ''' Add mode; m_makeID stays 0 until AddMake receives an ID from Save.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        m_operationType = Operation.Add
    End Sub

    ''' <summary>
    ''' Edit mode; the make itself is not loaded until the Load event calls GetMakeDetails.
    ''' </summary>
    Public Sub New(ByVal makeID As Integer)
        InitializeComponent()

        m_makeID = makeID
        m_operationType = Operation.Edit
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Saves a new make, then converts the form into an edit form for it instead of closing, so
    ''' models can be added next.
    ''' </summary>
    Private Sub AddMake()
        Try
            'validate fields
            If Not Me.IsFormValid() Then Exit Sub

            'create new make
            m_makeInfo = New Make
            '    populate fields
            m_makeInfo.MakeName = txtMake.Text
            '    save
            Dim iResult As Long = Make.Save(m_makeInfo, UsUserID)
            'check result
            If iResult > 0 Then
                ' Make.Save returning a value greater than 0 is treated as the new record's ID; a
                ' value of 0 or less means failure.
                m_makeInfo.MakeID = CType(iResult, Integer)

                ' Once the mode is flipped, the next click of btnUpdate goes to UpdateMake instead
                ' of inserting a second make.
                m_operationType = Operation.Edit
                m_makeID = m_makeInfo.MakeID
                Me.Text = "Edit Make - Models"
                Me.btnUpdate.Text = "&Update"

                Me.btnDelete.Visible = True

                ' Reloads the make from storage by the new ID, which also enables the models group
                ' and fills the (empty) model list.
                GetMakeDetails()
            Else
                XtraMessageBox.Show("Unable to add make at this time")
                ' Clears any pending result so a modal dialog stays open for another attempt.
                Me.DialogResult = Windows.Forms.DialogResult.None
            End If
        Catch ex As Exception
            LogError.Write("System error adding make.",
                           "Adding make - operation was interrupted due to a system error.", _
                           "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Renames the loaded make and closes with OK on success. On failure the form stays open.
    ''' </summary>
    Private Sub UpdateMake()
        Try
            If Not Me.IsFormValid() Then Exit Sub

            'ensure make object exists
            If m_makeInfo Is Nothing Then
                XtraMessageBox.Show("The selected make does not exist.", "Update make", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                'update fields
                m_makeInfo.MakeName = txtMake.Text

                'save
                Dim iResult As Long = Make.Save(m_makeInfo, UsUserID)

                ' A positive Save result signals success, as in AddMake.
                If iResult > 0 Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    XtraMessageBox.Show("Unable to update make at this time.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.DialogResult = Windows.Forms.DialogResult.None
                End If
            End If
        Catch ex As Exception
            LogError.Write("System error updating make.",
                           "Updating make operation was interrupted due to a system error.",
                           "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only an empty box fails, so a name made only of spaces passes. A valid result clears any
    ''' earlier error icon beside the text box.
    ''' </summary>
    Private Function IsFormValid() As Boolean
        If Me.txtMake.Text.Length = 0 Then
            Me.errorProvider.SetError(Me.txtMake, "Make name may not be blank")
            Return False
        Else
            Me.errorProvider.SetError(Me.txtMake, String.Empty)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Fetches the make by m_makeID, shows its name and unlocks the models section only when the
    ''' load succeeds.
    ''' </summary>
    Private Sub GetMakeDetails()
        Try
            'load make object
            m_makeInfo = Make.GetObject(m_makeID)

            If Not m_makeInfo Is Nothing Then
                Me.txtMake.Text = m_makeInfo.MakeName
                ' Models need an existing make ID, so the group stays disabled in Add mode until a
                ' make has been saved.
                Me.GroupModels.Enabled = True

                GetMakeModels()
            Else
                XtraMessageBox.Show("Could not load make details.")
                ' Leaves m_makeInfo Nothing, which later makes UpdateMake show "does not exist"
                ' instead of saving.
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
        Catch ex As Exception
            LogError.Write("System error loading make details.", _
                           "Loading make details operation was interrupted due to a system error.", _
                           "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the model list from storage for m_makeID. Every add, rename or delete calls this
    ''' instead of editing the list in place.
    ''' </summary>
    Private Sub GetMakeModels()
        Try
            ' Clearing first means an exception or an empty result leaves an empty list, not stale
            ' entries.
            Me.listBoxModels.Items.Clear()

            'load all models of the make
            Dim allModels As List(Of Model) = Model.getAllByMake(m_makeID)

            ' A Nothing or empty result simply leaves the list empty.
            If Not allModels Is Nothing AndAlso allModels.Count > 0 Then
                For Each makeModel As Model In allModels
                    'create new listbox item
                    listBoxModels.Items.Add(New ModelObject(makeModel.ModelID, makeModel.ModelName))
                Next
            End If
        Catch ex As Exception
            LogError.Write("System error loading make models.",
                           "Loading make models operation was interrupted due to a system error.",
                           "Please check the error below and try again.", ex)
        End Try
    End Sub

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Configures captions and controls for the mode chosen in the constructor. In Edit mode it
    ''' also loads the make.
    ''' </summary>
    Private Sub AddEditMakeModelForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.m_operationType = Operation.Add Then
            'set labels
            Me.Text = "Add Make"
            Me.btnUpdate.Text = "&Add"

            'hide delete button
            Me.btnDelete.Visible = False

            'disable group models
            Me.GroupModels.Enabled = False
        Else
            'load make details
            Me.Text = "Edit Make - Models"
            Me.btnUpdate.Text = "&Update"

            Me.btnDelete.Visible = True

            GetMakeDetails()
        End If
    End Sub

    ''' <summary>
    ''' Sends the button to insert or update according to the current mode, which AddMake can change
    ''' during the form's life.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If Me.m_operationType = Operation.Add Then
            'add make 
            Me.AddMake()
        Else
            'update make
            Me.UpdateMake()
        End If
    End Sub

    ''' <summary>
    ''' Closes with Cancel. Model changes already saved stay saved.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, deletes by m_makeID, then closes with OK. An exception is logged and
    ''' the form stays open.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            'ask user to confirm deletion
            If XtraMessageBox.Show("Are you sure you want to delete this make", "Delete Make", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                'delete
                Make.delete(m_makeID)

                'exit
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            LogError.Write("System error deleting make.",
                           "Deleting make operation was interrupted due to a system error.",
                           "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing when the model box is empty. Otherwise the button caption selects the action:
    ''' "Add" inserts a new model, and anything else renames the model whose ID sits in
    ''' txtModel.Tag.
    ''' </summary>
    Private Sub btnAddSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddModel.Click
        Try
            'check if we have a model name
            If Me.txtModel.Text.Length > 0 Then
                ' The caption works as the mode flag; bbiEditModel_ItemClick sets it to "Update"
                ' and btnCancelUpdateModel_Click sets it back.
                If btnAddModel.Text.Equals("Add") Then
                    'create new model 
                    Dim newModel As New Model
                    'populate fields
                    newModel.ModelName = txtModel.Text
                    ' Links the model to the make being edited. This is reachable only after a
                    ' make ID exists, because the models group is disabled until then.
                    newModel.MakeID = m_makeID

                    'save model
                    Dim iResult As Long = Model.Save(newModel, UsUserID)

                    If iResult > 0 Then
                        'reload models
                        GetMakeModels()
                        'clear model name
                        Me.txtModel.Text = String.Empty
                    Else
                        XtraMessageBox.Show("Error adding model.")
                        Me.DialogResult = Windows.Forms.DialogResult.None
                    End If
                Else
                    'update model
                    Dim modelID As Integer = 0
                    ' The Tag holds the ID stored by the edit handler; for example, an ID of 42
                    ' becomes the string "42" and parses back to 42. After cancel the Tag is
                    ' empty, and nothing happens.
                    If Not String.IsNullOrEmpty(Me.txtModel.Tag) AndAlso Integer.TryParse(CType(Me.txtModel.Tag, String), modelID) Then
                        Dim modelObj As Model = Model.GetObject(modelID)
                        If Not modelObj Is Nothing Then
                            'update model
                            modelObj.MakeID = m_makeID
                            modelObj.ModelName = Me.txtModel.Text
                            'update model
                            Dim iResult As Long = Model.Save(modelObj, UsUserID)
                            If iResult > 0 Then
                                ' A successful rename returns the controls to add mode. A failed
                                ' one keeps the update caption so the user can retry.
                                Me.btnCancelUpdateModel.Visible = False
                                Me.btnAddModel.Text = "Add"

                                GetMakeModels()

                                Me.txtModel.Text = String.Empty
                            Else
                                XtraMessageBox.Show("Error updating model.")
                                Me.DialogResult = Windows.Forms.DialogResult.None
                            End If
                        Else
                            XtraMessageBox.Show("Error updating model.")
                            Me.DialogResult = Windows.Forms.DialogResult.None
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            LogError.Write("System error adding make model.", _
                           "Adding make model operation was interrupted due to a system error.", _
                           "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies only the first selected model into the text box and stores its ID in the Tag, putting
    ''' the add button into update mode.
    ''' </summary>
    Private Sub bbiEditModel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditModel.ItemClick
        Try
            Dim selectedItems As DevExpress.XtraEditors.BaseListBoxControl.SelectedItemCollection = Me.listBoxModels.SelectedItems
            For Each item In selectedItems
                Dim selectedItem = TryCast(item, ModelObject)
                If Not selectedItem Is Nothing Then
                    Me.txtModel.Text = selectedItem.ModelName
                    Me.txtModel.Tag = selectedItem.ModelID

                    Me.btnCancelUpdateModel.Visible = True
                    Me.btnAddModel.Text = "Update"
                End If
                ' Leaves after the first item, so with several items selected only one is edited.
                Exit For
            Next
            ' Rebuilding the list clears the selection; the ID is already in the Tag, so the
            ' update still targets the right model.
            GetMakeModels()
        Catch ex As Exception
            LogError.Write("System error updating model.", _
                           "Updating model operation was interrupted due to a system error.", _
                           "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves update mode without saving. Clearing the Tag also means a later non-"Add" click finds
    ''' no ID.
    ''' </summary>
    Private Sub btnCancelUpdateModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelUpdateModel.Click
        Me.btnCancelUpdateModel.Visible = False
        Me.btnAddModel.Text = "Add"

        Me.txtModel.Text = String.Empty
        Me.txtModel.Tag = String.Empty
    End Sub

    ''' <summary>
    ''' After confirmation, deletes every selected model, not only the first one, and then reloads
    ''' the list.
    ''' </summary>
    Private Sub bbiDeleteModel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteModel.ItemClick
        Try
            If XtraMessageBox.Show("Are you sure you want to delete this model?", "Delete Model", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                Dim selectedItems As DevExpress.XtraEditors.BaseListBoxControl.SelectedItemCollection = Me.listBoxModels.SelectedItems
                For Each item In selectedItems
                    Dim selectedItem = TryCast(item, ModelObject)
                    If Not selectedItem Is Nothing Then
                        'delete
                        Model.delete(selectedItem.ModelID)
                    End If
                Next

                'reload models
                GetMakeModels()
            End If
        Catch ex As Exception
            LogError.Write("System error deleting model.", _
                           "Deleting model operation was interrupted due to a system error.", _
                           "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the model context menu at the cursor on a right-click.
    ''' </summary>
    Private Sub listBoxModels_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles listBoxModels.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' No menu is shown for an empty list, since edit and delete need an item to act
                ' on.
                If Me.listBoxModels.Items.Count > 0 Then
                    Me.PopupMenuModels.ShowPopup(Windows.Forms.Control.MousePosition)
                End If
            End If
        Catch ex As Exception
            LogError.Write("System error showing model context menu.", _
                           "Showing model context menu was interrupted due to a system error.", _
                           "Please check the error below and try again.", ex)
        End Try
    End Sub

#End Region

End Class
