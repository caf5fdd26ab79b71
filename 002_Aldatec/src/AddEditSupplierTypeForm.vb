' Dialog for creating a new supplier type or renaming an existing one, with the mode fixed when
' the form is constructed. On load, edit mode fetches the record by ID into m_supplierTypeInfo and
' fills the name box. The action button validates the name, saves with the current user ID and
' closes with OK when the save returns a positive value. After OK, the caller can read the saved
' record through CurrentSupplierType.
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports DevExpress.XtraEditors

Public Class AddEditSupplierTypeForm

    Public Enum Operation As Integer
        Add
        Edit
    End Enum

    ''' <summary>
    ''' Set only by the constructors; both Load and the action button branch on it.
    ''' </summary>
    Private m_operationType As Operation
    ''' <summary>
    ''' Used only in edit mode; it stays 0 when the add-only constructor is used.
    ''' </summary>
    Private m_supplierTypeID As Integer
    ''' <summary>
    ''' Nothing until a record is loaded in edit mode or built in AddSupplierType.
    ''' </summary>
    Private m_supplierTypeInfo As SupplierType
    ''' <summary>
    ''' After an OK result in add mode this is the new object carrying the returned ID; in edit mode
    ''' it is the loaded object with its new name.
    ''' </summary>
    Public ReadOnly Property CurrentSupplierType() As SupplierType
        Get
            Return m_supplierTypeInfo
        End Get
    End Property

    ''' <summary>
    ''' Private, so callers must go through a constructor that supplies an operation.
    ''' </summary>
    Private Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Public Sub New(ByVal tmOperation As Operation)
        Me.New()
        ' Add any initialization after the InitializeComponent() call.
        m_operationType = tmOperation
    End Sub

    Public Sub New(ByVal tmOperation As Operation, ByVal supplierTypeID As Integer)
        Me.New(tmOperation)
        Me.m_supplierTypeID = supplierTypeID
    End Sub


    Private Sub AddSupplierType()
        Try
            If Not IsFormValid() Then
                Exit Sub
            End If
            ' Each add attempt builds a fresh object, so a failed save leaves nothing half-filled
            ' for the next try.
            m_supplierTypeInfo = New SupplierType
            m_supplierTypeInfo.TypeName = txtTypeName.Text
            Dim result As Long = SupplierType.save(m_supplierTypeInfo, GlobalApp.UsUserID)
            ' A positive result means success and is also the new key, e.g. 42 becomes
            ' SupplierTypeID 42.
            If result > 0 Then
                m_supplierTypeInfo.SupplierTypeID = result
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub
            End If
            XtraMessageBox.Show("Unable to add supplier type at this time")
            ' None keeps the dialog open so the user can retry.
            Me.DialogResult = System.Windows.Forms.DialogResult.None
        Catch ex As Exception
            LogError.Write("System error adding supplier type.", "Adding supplier type - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub UpdateSupplierType()
        Try
            If Not IsFormValid() Then
                Exit Sub
            End If
            ' Nothing here means GetSupplierTypeDetails could not load the record when the form
            ' opened.
            If m_supplierTypeInfo Is Nothing Then
                XtraMessageBox.Show("The selected supplier type does not exist.", "Update supplier type", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            m_supplierTypeInfo.TypeName = txtTypeName.Text

            Dim result As Long = SupplierType.save(m_supplierTypeInfo, GlobalApp.UsUserID)
            If result > 0 Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                XtraMessageBox.Show("Unable to update supplier type at this time.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.DialogResult = System.Windows.Forms.DialogResult.None
            End If
        Catch ex As Exception
            LogError.Write("System error updating supplier type.", "Updating supplier type operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub


    Private Function IsFormValid() As Boolean
        ' Only an empty box is rejected; a name of spaces passes because its length is above zero.
        If txtTypeName.Text.Length = 0 Then
            errorProvider.SetError(txtTypeName, "Supplier type name may not be blank.")
            txtTypeName.Focus()
            Return False
        End If
        ' Clears any error icon left by an earlier failed attempt.
        errorProvider.SetError(txtTypeName, String.Empty)
        Return True
    End Function

    Private Sub GetSupplierTypeDetails()
        Try
            m_supplierTypeInfo = SupplierType.GetObject(Me.m_supplierTypeID)
            If m_supplierTypeInfo IsNot Nothing Then
                txtTypeName.Text = m_supplierTypeInfo.TypeName
            Else
                XtraMessageBox.Show("Could not load supplier type details.")
                ' The form still opens with an empty name, and any later update stops at the
                ' Nothing check in UpdateSupplierType.
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                Exit Sub
            End If
        Catch ex As Exception
            LogError.Write("System error loading supplier type details.", "Loading supplier type details operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

    Private Sub AddEditLabourTypeForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The edit branch loads the record before the form is shown, so the name box is filled on
        ' first display.
        If m_operationType = Operation.Add Then
            Me.Text = "Add Supplier Type"
            btnAddEdit.Text = "&Add"
        Else
            Me.Text = "Edit Supplier Type"
            btnAddEdit.Text = "&Update"
            GetSupplierTypeDetails()
        End If
    End Sub

    Private Sub btnAddEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEdit.Click
        If m_operationType = Operation.Add Then
            AddSupplierType()
        Else
            UpdateSupplierType()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' A Cancel result tells the caller not to read CurrentSupplierType.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
