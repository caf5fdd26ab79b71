' Shows a dialog that either creates a new tax record or edits an existing one, depending on the
' Operation passed to its constructor. On load, edit mode fetches the record by ID and fills the
' code, description and percentage fields. The action button then routes to the add or update
' path. Both paths validate the two text fields, copy the field values into the held Tax object
' and save it with the current user's ID. The dialog closes with an OK result only when the save
' returns a positive ID, and callers then read the saved object through CurrentTax.
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Public Class AddEditTaxCodeForm
#Region "Members"
    ''' <summary>
    ''' Set once by the constructor; it decides both the captions in OnFormLoad and which save path
    ''' the button runs.
    ''' </summary>
    Private m_operationType As Operation
    ''' <summary>
    ''' Read only in edit mode; a value of zero or less skips loading, so m_taxInfo stays Nothing
    ''' and UpdateTaxCode reports the record as missing.
    ''' </summary>
    Private m_taxID As Integer
    ''' <summary>
    ''' Add mode creates this in AddTaxCode and edit mode loads it in OnFormLoad; callers see it
    ''' through CurrentTax.
    ''' </summary>
    Private m_taxInfo As Tax
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Private so that every public constructor chains through it, and the designer components
    ''' exist before any field is set.
    ''' </summary>
    Private Sub New()
        'This call is required by the designer.
        InitializeComponent()
    End Sub
    Public Sub New(ByVal tmOperation As Operation)
        'Get the passed parameters
        Me.New()
        Me.m_operationType = tmOperation
    End Sub
    ''' <summary>
    ''' Used for edit mode, where the ID picks the record fetched on load.
    ''' </summary>
    Public Sub New(ByVal tmOperation As Operation, ByVal taxID As Integer)
        Me.New(tmOperation)
        Me.m_taxID = taxID
    End Sub
#End Region

#Region "Methods"
    Private Sub AddTaxCode()
        Try
            If Not Me.FormIsValid Then Return

            Me.m_taxInfo = New Tax
            Me.m_taxInfo.TaxCode = Me.txtCode.Text
            Me.m_taxInfo.TaxDescription = Me.txtDescription.Text
            Me.m_taxInfo.TaxPercentage = Me.spinPercentage.Value

            ' The returned ID is the only success signal checked; zero or negative means the
            ' insert failed and the form stays open.
            Dim id As Long = Tax.Save(Me.m_taxInfo, GlobalApp.UsUserID)

            If id <= 0 Then
                XtraMessageBox.Show("There was an error when inserting the tax code.", "Add tax code", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            ' Copies the new ID back so CurrentTax reflects the stored record; for example, a save
            ' returning 17 gives TaxID 17.
            Me.m_taxInfo.TaxID = id

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            LogError.Write("System error adding a new tax code.", "Adding a new tax code - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
    Private Sub UpdateTaxCode()
        Try

            If Not Me.FormIsValid Then Return

            ' Covers a record that could not be loaded when the form opened.
            If Me.m_taxInfo Is Nothing Then
                XtraMessageBox.Show("The selected tax code does not exist.", "Update tax code", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            Me.m_taxInfo.TaxCode = Me.txtCode.Text
            Me.m_taxInfo.TaxDescription = Me.txtDescription.Text
            Me.m_taxInfo.TaxPercentage = Me.spinPercentage.Value

            Dim id As Long = Tax.Save(Me.m_taxInfo, GlobalApp.UsUserID)

            If id <= 0 Then
                XtraMessageBox.Show("There was an error when updating the tax code.", "Update tax code", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Clears any result already set, which keeps the dialog open so the user can
                ' retry.
                Me.DialogResult = Windows.Forms.DialogResult.None
                Return
            End If

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            LogError.Write("System error updating tax code.", "Updating tax code - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
    ''' <summary>
    ''' Stops at the first empty field, checking the code first, so only one error icon appears and
    ''' focus moves to that field. An empty code skips the description check entirely, and the
    ''' percentage is not checked at all. Clearing an error with String.Empty removes the icon left
    ''' by an earlier failed attempt.
    ''' </summary>
    Private Function FormIsValid() As Boolean

        If String.IsNullOrEmpty(Me.txtCode.Text) Then
            Me.errorProvider.SetError(Me.txtCode, "Please set an tax code code!")
            Me.txtCode.Focus()
            Return False
        Else
            Me.errorProvider.SetError(Me.txtCode, String.Empty)

            If String.IsNullOrEmpty(Me.txtDescription.Text) Then
                Me.errorProvider.SetError(Me.txtDescription, "Please set the description field!")
                Me.txtDescription.Focus()
                Return False
            Else
                Me.errorProvider.SetError(Me.txtDescription, String.Empty)
            End If
        End If

        Return True

    End Function
    Private Sub OnFormLoad()
        Try
            If Me.m_operationType = Operation.Add Then
                Me.Text = "Add Tax Code"
                Me.btnAdd.Text = "Add"
            Else
                Me.Text = "Edit existing tax code"
                Me.btnAdd.Text = "Update"
                ' An edit with no positive ID leaves the fields blank.
                If Me.m_taxID > 0 Then
                    Me.m_taxInfo = Tax.GetObject(Me.m_taxID)
                    If Me.m_taxInfo IsNot Nothing Then
                        Me.txtCode.Text = Me.m_taxInfo.TaxCode
                        Me.txtDescription.Text = Me.m_taxInfo.TaxDescription
                        Me.spinPercentage.Value = Me.m_taxInfo.TaxPercentage
                    Else
                        ' Closes the dialog when the requested record cannot be found.
                        XtraMessageBox.Show("There was an error: tax code does not exist.")
                        Me.Close()
                    End If
                End If
            End If
        Catch ex As Exception
            LogError.Write("System error setting form properties.", "Setting form properties - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
    Public ReadOnly Property CurrentTax() As Tax
        Get
            Return Me.m_taxInfo
        End Get
    End Property
#End Region

#Region "Event Handlers"
    Private Sub AddEditTaxCodeForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.OnFormLoad()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Any value other than Add, which here means Edit, takes the update path.
        If Me.m_operationType = Operation.Add Then
            Me.AddTaxCode()
        Else
            Me.UpdateTaxCode()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region


#Region "Enumerators"
    ''' <summary>
    ''' Chosen by the caller at construction and fixed for the form's lifetime.
    ''' </summary>
    Public Enum Operation
        Add
        Edit
    End Enum
#End Region

End Class
