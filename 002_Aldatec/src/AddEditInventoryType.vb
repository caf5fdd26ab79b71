' Dialog form that either creates a new inventory type or edits an existing one, depending on the
' Operation passed to its constructor. On load it sets the captions. For Edit with a positive ID,
' it also fetches the record and fills the code and description boxes. The action button calls the
' add or update path. Each path validates both fields, writes them into the shared InventoryType
' object, saves it with the current user's ID, and closes with DialogResult.OK when the save
' returns a positive ID. Callers read CurrentInventoryType and InventoryTypeID after the dialog
' closes.
Imports Aldatec.Library
Imports Aldatec.Library.Errors

Public Class AddEditInventoryType

    Enum Operation
        Add
        Edit
    End Enum
    ''' <summary>
    ''' Decides which branch OnFormLoad and btnAdd_Click take; each public constructor sets it.
    ''' </summary>
    Private m_operationType As Operation
    ''' <summary>
    ''' Holds the record to edit, then is overwritten by the value save returns, so after a
    ''' successful add it holds the new ID.
    ''' </summary>
    Private m_inventoryTypeID As Integer
    ''' <summary>
    ''' Shared by load, add and update; stays Nothing until an Edit load finds the record or an add
    ''' begins.
    ''' </summary>
    Private m_inventoryTypeInfo As Library.InventoryType
    Public ReadOnly Property CurrentInventoryType() As Library.InventoryType
        Get
            Return m_inventoryTypeInfo
        End Get
    End Property

    ''' <summary>
    ''' Private, so every instance goes through a public constructor that sets the operation.
    ''' </summary>
    Private Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal tmOperation As Operation)

        ' This call is required by the designer.
        Me.New()
        ' Add any initialization after the InitializeComponent() call.
        m_operationType = tmOperation

    End Sub
    ''' <summary>
    ''' Edit constructor; OnFormLoad uses the ID only when it is greater than zero.
    ''' </summary>
    Public Sub New(ByVal tmOperation As Operation, ByVal inventoryTypeID As Integer)

        ' This call is required by the designer.
        Me.New(tmOperation)

        m_inventoryTypeID = inventoryTypeID
    End Sub
    Private Sub AddInventoryType()
        Try
            If Me.FormIsValid = False Then Return

            ' A fresh object is built on every Add click, so the current text values are the only
            ' data saved.
            m_inventoryTypeInfo = New Library.InventoryType(Nothing)

            m_inventoryTypeInfo.Code = txtCode.Text
            m_inventoryTypeInfo.Description = txtDescription.Text
            ' A result of zero or less is treated as a failed insert.
            m_inventoryTypeID = Library.InventoryType.save(m_inventoryTypeInfo, GlobalApp.UsUserID)

            If m_inventoryTypeID <= 0 Then

                DevExpress.XtraEditors.XtraMessageBox.Show("There was an error when inserting the inventory type.", "Add inventory type", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' Copies the new ID into the object so CurrentInventoryType matches the stored
                ' record.
                m_inventoryTypeInfo.InventoryTypeID = m_inventoryTypeID
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            LogError.Write("System error adding a new inventory type.", "Adding a new inventory type - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the Integer field widened to Long.
    ''' </summary>
    Public ReadOnly Property InventoryTypeID As Long
        Get
            Return m_inventoryTypeID
        End Get
    End Property
    Private Sub UpdateInventoryType()
        Try
            If Me.FormIsValid = False Then Return

            ' Reached when Edit was opened with an ID of zero or less, or the lookup failed,
            ' because then no record was loaded.
            If m_inventoryTypeInfo Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("The selected inventory type does not exist.", "Update inventory type", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            m_inventoryTypeInfo.Code = txtCode.Text
            m_inventoryTypeInfo.Description = txtDescription.Text

            m_inventoryTypeID = Library.InventoryType.save(m_inventoryTypeInfo, GlobalApp.UsUserID)
            If m_inventoryTypeID <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("There was an error when updating the inventory type.", "Update inventory type", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' None keeps the dialog open so the user can correct and retry.
                Me.DialogResult = Windows.Forms.DialogResult.None
            Else
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            LogError.Write("System error updating inventory type.", "Updating inventory type - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
    ''' <summary>
    ''' Checks code first, then description, and stops at the first empty one so only that box is
    ''' flagged and focused. Clearing the error after each passing check removes messages from
    ''' earlier clicks. Example: code "A1" with an empty description clears the code error, flags
    ''' the description, and returns False.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        If String.IsNullOrEmpty(txtCode.Text) Then
            errorProvider.SetError(txtCode, "Please set an inventory type code!")
            txtCode.Focus()
            Return False
        End If
        errorProvider.SetError(txtCode, String.Empty)

        If String.IsNullOrEmpty(txtDescription.Text) Then
            errorProvider.SetError(txtDescription, "Please set the description field!")
            txtDescription.Focus()
            Return False
        End If
        errorProvider.SetError(txtDescription, String.Empty)

        Return True

    End Function
    Private Sub OnFormLoad()

        Try

            If m_operationType = Operation.Add Then
                Me.Text = "Add New Inventory Type"
                btnAdd.Text = "Add"
            Else
                Me.Text = "Edit existing inventory type"
                btnAdd.Text = "Update"

                ' With an ID of zero or less the boxes stay empty, and a later Update click
                ' reports that the record does not exist.
                If m_inventoryTypeID > 0 Then
                    m_inventoryTypeInfo = Library.InventoryType.GetObject(m_inventoryTypeID)
                    If Not m_inventoryTypeInfo Is Nothing Then
                        txtCode.Text = m_inventoryTypeInfo.Code
                        txtDescription.Text = m_inventoryTypeInfo.Description
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("There was an error: inventory type does not exist.")
                        Me.Close()
                    End If
                End If
            End If

        Catch ex As Exception
            LogError.Write("System error setting form properties.", "Setting form properties - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub AddEditInventoryType_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.OnFormLoad()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' Any operation other than Add takes the update path.
        If Me.m_operationType = Operation.Add Then
            AddInventoryType()
        Else
            UpdateInventoryType()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
