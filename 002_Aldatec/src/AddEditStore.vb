' A modal dialog that creates a new store record or edits an existing one, with the mode fixed by
' the constructor. On load, edit mode fetches the store by ID and copies its fields into the
' controls, while add mode hides the jobs tab. The main button validates the form, copies the
' controls into m_StoreInfo, saves it with the current user ID, and closes with DialogResult.OK on
' success. Callers read CurrentStore after the dialog returns.
Imports Aldatec.Library.Errors
Imports Aldatec.Library
Imports DevExpress.XtraEditors

Public Class AddEditStore

    Enum Operation
        Add
        Edit
    End Enum

    ''' <summary>
    ''' Set once by a public constructor and read on load and on button click, so the mode cannot
    ''' change while the form is open.
    ''' </summary>
    Private m_operationType As Operation
    ''' <summary>
    ''' Stays 0 unless the two-argument constructor is used, and 0 means no store is loaded on open.
    ''' </summary>
    Private m_storeID As Integer
    ''' <summary>
    ''' The single entity this form loads, edits and saves. It stays Nothing until an edit-mode load
    ''' finds the store or AddStore creates one.
    ''' </summary>
    Private m_StoreInfo As Store

    ''' <summary>
    ''' After a successful add, this holds the new StoreID returned by the save.
    ''' </summary>
    Public ReadOnly Property CurrentStore() As Library.Store
        Get
            Return m_StoreInfo
        End Get
    End Property

    ''' <summary>
    ''' Private, so callers must pick an Operation through one of the public overloads.
    ''' </summary>
    Private Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByVal tmOperation As Operation)

        Me.New()
        Me.m_operationType = tmOperation
    End Sub

    Public Sub New(ByVal tmOperation As Operation, ByVal storeID As Integer)
        ' Chains through the other overload so InitializeComponent and the mode are set before the
        ' ID.
        Me.New(tmOperation)
        Me.m_storeID = storeID
    End Sub

    ''' <summary>
    ''' Runs only in Add mode. Any failure leaves the dialog open so the user can correct the input
    ''' and try again.
    ''' </summary>
    Private Sub AddStore()

        Dim res As Long
        Try

            If FormIsValid() = False Then Exit Sub

            ' A fresh entity is built on each attempt, so a failed earlier attempt leaves nothing
            ' behind.
            m_StoreInfo = New Library.Store()

            If GetStoreValues(m_StoreInfo) = False Then
                XtraMessageBox.Show("There was an error when getting the store details.")
                Exit Sub
            End If

            res = Store.save(m_StoreInfo, GlobalApp.UsUserID)
            ' Any result above zero is taken as success and as the new record's ID, for example 42
            ' becomes StoreID 42. Zero or a negative value is reported as an insert failure.
            If res > 0 Then
                m_StoreInfo.StoreID = res
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                XtraMessageBox.Show("There was an error when inserting the store.", "Add store", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            End If

        Catch excp As Exception
            Call LogError.Write("System error adding a new store.", "Adding a new store - operation was interrupted due to a system error.", "Please check the error below and try again.", excp, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
            Exit Sub
        End Try

    End Sub

    Private Sub UpdateStore()

        Dim res As Long

        Try

            If FormIsValid() = False Then Exit Sub

            ' Happens in edit mode when the store ID was 0 or less, because OnFormLoad then skips
            ' loading the store.
            If m_StoreInfo Is Nothing Then
                XtraMessageBox.Show("The selected store does not exist.", "Update store", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If

            If GetStoreValues(m_StoreInfo) = False Then
                XtraMessageBox.Show("There was an error when getting the store details.")
                Exit Sub
            End If

            res = Store.save(m_StoreInfo, GlobalApp.UsUserID)
            If res > 0 Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                XtraMessageBox.Show("There was an error when updating the store.", "Update store", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                ' Keeps the dialog open after a failed save so the user can retry.
                Me.DialogResult = Windows.Forms.DialogResult.None
            End If


        Catch excp As Exception
            Call LogError.Write("System error updating store.", "Updating store - operation was interrupted due to a system error.", "Please check the error below and try again.", excp, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Writes directly into m_StoreInfo, which both callers also pass in. It returns False only if
    ''' an exception was raised and logged.
    ''' </summary>
    Private Function GetStoreValues(ByRef storeEntity As Store) As Boolean

        Try
            m_StoreInfo.StoreCode = txtCode.Text
            m_StoreInfo.StoreDescription = txtDescription.Text
            m_StoreInfo.StreetAddress = memoAddress.Text
            m_StoreInfo.StreetSuburb = txtSuburb.Text
            m_StoreInfo.StreetCity = txtCity.Text
            m_StoreInfo.StreetState = txtState.Text
            m_StoreInfo.StreetCountry = txtCountry.Text
            m_StoreInfo.StreetPostcode = txtPostcode.Text
            m_StoreInfo.PhoneNumber = txtPhone.Text
            m_StoreInfo.MobilePhoneNumber = txtMobilePhone.Text
            m_StoreInfo.FaxNumber = txtFax.Text
            m_StoreInfo.EmailAddress = txtEmail.Text
            m_StoreInfo.WebAddress = txtWeb.Text
            m_StoreInfo.Comments = memoComment.Text
            m_StoreInfo.Active = chkActive.Checked

            Return True

        Catch excp As Exception
            Call LogError.Write("System error getting store details.", "Getting store details operation was interrupted due to a system error.", "Please check the error below and try again.", excp, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reads from m_StoreInfo, which OnFormLoad also passes in. A failure is logged, and the form
    ''' then stays open with whatever was filled so far.
    ''' </summary>
    Private Sub SetControlsValueFromStoreEntity(ByVal storeEntity As Store)
        Try
            txtCode.Text = m_StoreInfo.StoreCode
            txtDescription.Text = m_StoreInfo.StoreDescription
            memoAddress.Text = m_StoreInfo.StreetAddress
            txtSuburb.Text = m_StoreInfo.StreetSuburb
            txtCity.Text = m_StoreInfo.StreetCity
            txtState.Text = m_StoreInfo.StreetState
            txtCountry.Text = m_StoreInfo.StreetCountry
            txtPostcode.Text = m_StoreInfo.StreetPostcode
            txtPhone.Text = m_StoreInfo.PhoneNumber
            txtMobilePhone.Text = m_StoreInfo.MobilePhoneNumber
            txtFax.Text = m_StoreInfo.FaxNumber
            txtEmail.Text = m_StoreInfo.EmailAddress
            txtWeb.Text = m_StoreInfo.WebAddress
            memoComment.Text = m_StoreInfo.Comments
            chkActive.Checked = m_StoreInfo.Active

        Catch excp As Exception
            Call LogError.Write("System error setting form properties.", "Setting form properties - operation was interrupted due to a system error.", "Please check the error below and try again.", excp, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the code field first and returns at the first failure, so only one error mark and
    ''' focus change happen per click. Text made only of spaces passes, because only null or empty
    ''' text fails.
    ''' </summary>
    Private Function FormIsValid() As Boolean

        If String.IsNullOrEmpty(txtCode.Text) = True Then
            errorProvider.SetError(txtCode, "Please set a store code!")
            txtCode.Focus()
            Return False
        Else
            ' Clears a mark left by an earlier failed attempt.
            errorProvider.SetError(txtCode, String.Empty)
        End If

        If String.IsNullOrEmpty(txtDescription.Text) = True Then
            errorProvider.SetError(txtDescription, "Please set the description field!")
            txtDescription.Focus()
            Return False
        Else
            errorProvider.SetError(txtDescription, String.Empty)
        End If

        Return True

    End Function

    ''' <summary>
    ''' Called from the Load event, before the user can press any button.
    ''' </summary>
    Private Sub OnFormLoad()

        Try

            If Me.m_operationType = Operation.Add Then
                Me.Text = "Add New Store"
                btnAdd.Text = "Add"
                tabpJobs.PageVisible = False
            Else
                Me.Text = "Edit existing store"
                btnAdd.Text = "Update"

                ' With an ID of 0 or less, the controls stay blank and m_StoreInfo stays Nothing.
                If m_storeID > 0 Then

                    m_StoreInfo = Store.GetObject(m_storeID)
                    If m_StoreInfo IsNot Nothing Then
                        SetControlsValueFromStoreEntity(m_StoreInfo)
                    Else
                        XtraMessageBox.Show("There was an error: store does not exist.")
                        ' Closing inside Load means the dialog ends without being used, and its
                        ' DialogResult is not set to OK.
                        Me.Close()
                    End If

                End If

            End If

        Catch excp As Exception
            Call LogError.Write("System error setting form properties.", "Setting form properties - operation was interrupted due to a system error.", "Please check the error below and try again.", excp, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
            Exit Sub
        End Try

    End Sub

    Private Sub AddEditStore_Load(sender As Object, e As EventArgs) Handles Me.Load

        Call OnFormLoad()

    End Sub

    ''' <summary>
    ''' Sends the click to the add or update path according to the mode chosen at construction.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click

        If Me.m_operationType = Operation.Add Then
            Call AddStore()
        Else
            Call UpdateStore()
        End If

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        ' Lets the caller tell a cancel apart from a successful save.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub memoAddress_TextChanged(sender As Object, e As EventArgs) Handles memoAddress.TextChanged

        ' Shows how many characters remain out of 255. For example, 10 characters show 245, and
        ' the integer is converted to text implicitly.
        txtCharactersLeftAddress.Text = 255 - memoAddress.Text.Length

    End Sub

    Private Sub memoComment_TextChanged(sender As Object, e As EventArgs) Handles memoComment.TextChanged

        ' Uses the same 255-character count as the address memo.
        txtCharactersLeftComment.Text = 255 - memoComment.Text.Length

    End Sub

End Class
