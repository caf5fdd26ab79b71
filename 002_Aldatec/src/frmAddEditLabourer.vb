' Adds or edits a labourer record in a dialog. On load it fills the supplier and labour-type
' lookups, then either presets a supplier for a new record or loads the stored labourer into the
' editors. Callers set the mode before showing the form: the ID constructor selects edit mode, Add
' presets a supplier, and SetViewOnly locks the editors. The update button validates the required
' fields, saves through the library, keeps the returned ID and closes with OK, and LabourerID then
' gives that ID to the caller.
Imports Aldatec.Library
Imports Aldatec.Library.DAL
Imports DevExpress.XtraEditors

Public Class frmAddEditLabourer

    ''' <summary>
    ''' Zero means a new labourer; any other value is the record loaded on load and passed to Save,
    ''' and after a save it holds the ID that Save returned.
    ''' </summary>
    Private m_ID As Integer = 0
    ''' <summary>
    ''' Only read in the load handler when the update button is already disabled: true locks the
    ''' editors, false refuses the form with a message.
    ''' </summary>
    Private m_isFormReadOnly As Boolean = False
    ''' <summary>
    ''' Supplier to preselect when adding; it is applied on load only when greater than zero and the
    ''' ID is zero.
    ''' </summary>
    Private m_SupplierID As Integer = 0
#Region "METHODS"

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Sub New(ByVal LabourerID As Integer)
        Me.New()
        m_ID = LabourerID
    End Sub

    ''' <summary>
    ''' Must be called before the form loads, because the stored supplier is only applied in the
    ''' load handler.
    ''' </summary>
    Public Sub Add(ByVal SupplierID As Integer)
        m_SupplierID = SupplierID
    End Sub

    ''' <summary>
    ''' Focusing here, once the form is visible, puts the cursor on the supplier lookup first.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        cboSupplier.Focus()
    End Sub

    ''' <summary>
    ''' Read after the dialog returns OK to get the ID of a newly added labourer, since SaveMe
    ''' overwrites the stored ID with the result of Save.
    ''' </summary>
    Public Function LabourerID() As Integer
        Return m_ID
    End Function

    Private Sub SaveMe()
        Try
            'BEFORE WE SAVE, CONFIRM OUR FORM HAS ALL THE REQUIRED INFORMATION
            If Not IsFormValid() Then Exit Sub
            ' Save receives the current ID (zero for a new record) and the current user ID, and
            ' its return replaces m_ID; the CInt casts rely on validation having confirmed both
            ' lookups have a value.
            Me.m_ID = Aldatec.Library.Labourer.Save(m_ID, CInt(cboSupplier.EditValue), CInt(cboLaybourType.EditValue), txtName.Text, txtPhone.Text, txtEmail.Text, GlobalApp.UsUserID)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write("System error adding Labourer.", "Adding Labourer - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Aldatec.Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Function IsFormValid() As Boolean
        ' Clearing first stops an error from an earlier attempt staying on a field that is now
        ' filled.
        DxErrorProvider1.ClearErrors()

        ' Checks stop at the first failing field and focus it, so only one error shows at a time;
        ' a name of only spaces counts as empty because of Trim.
        If cboSupplier.EditValue Is Nothing Then
            cboSupplier.Focus()
            DxErrorProvider1.SetError(cboSupplier, "Please select a supplier.")
            Return False
        End If
        If cboLaybourType.EditValue Is Nothing Then
            cboLaybourType.Focus()
            DxErrorProvider1.SetError(cboLaybourType, "Please select a Labour Type.")
            Return False
        End If

        If txtName.Text.Trim.Length = 0 Then
            txtName.Focus()
            DxErrorProvider1.SetError(txtName, "Please enter labour name")
            Return False
        End If

        Return True

    End Function
    Private Sub LoadSupplier()
        Try
            ' ValueMember must match a property name on the bound rows so that EditValue holds the
            ' supplier ID that Save expects.
            cboSupplier.Properties.DataSource = Aldatec.Library.DAL.Supplier.SelectAllSupplier()
            cboSupplier.Properties.ValueMember = "SupplierID"
            cboSupplier.Properties.DisplayMember = "Name"
        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write("System error loading supplier data source.", "Loading supplier data source was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Aldatec.Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub LoadLabourType()
        Try
            cboLaybourType.Properties.DataSource = Aldatec.Library.LabourType.getAll()
            cboLaybourType.Properties.ValueMember = "LabourTypeID"
            cboLaybourType.Properties.DisplayMember = "Description"
        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write("System error loading Labour Type data source.", "Labour Type data source was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Aldatec.Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Function ShowLabourer() As Boolean
        Try
            ' A zero ID means a new record with nothing to load, and a record not found leaves the
            ' editors empty.
            If m_ID = 0 Then Return False
            Dim obj As Aldatec.Library.Labourer = Aldatec.Library.Labourer.GetObject(m_ID)
            If obj Is Nothing Then Exit Function

            cboSupplier.EditValue = obj.SupplierID
            cboLaybourType.EditValue = obj.LabourTypeID
            txtName.Text = obj.Name
            txtPhone.Text = obj.ContactPhone
            txtEmail.Text = obj.Email

        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write("System error loading Labourer details.", "Labourer asset details - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Aldatec.Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Locks the editors and disables the update button, so the form only displays values while
    ''' cancel still closes it.
    ''' </summary>
    Public Sub SetViewOnly()
        cboSupplier.Properties.ReadOnly = True
        cboLaybourType.Properties.ReadOnly = True
        txtName.Properties.ReadOnly = True
        cboLaybourType.Properties.ReadOnly = True
        txtEmail.Properties.ReadOnly = True
        txtPhone.Properties.ReadOnly = True
        btnUpdate.Enabled = False
    End Sub
#End Region
#Region "EVENTS"

    Private Sub AddEditAssetForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Lookups are bound before any EditValue is set, so the preset or loaded IDs can find
            ' their display rows.
            LoadLabourType()
            LoadSupplier()

            If m_ID = 0 Then
                'WE ARE ADDING ANEW
                Me.btnUpdate.Text = "&Add"
                Me.Text = "Add New Labourer"
                If m_SupplierID > 0 Then
                    cboSupplier.EditValue = m_SupplierID
                End If
            Else
                'WE ARE EDITING
                Me.btnUpdate.Text = "&Update"
                Me.Text = "Edit Labourer"
                ' A disabled update button at load time marks restricted access, and the read-only
                ' flag then chooses between view-only and refusing the form.
                If Not btnUpdate.Enabled Then
                    If Me.m_isFormReadOnly Then
                        SetViewOnly()
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("You do not have permission to view this form.", "Open Asset Form", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Close()
                    End If
                Else
                    m_isFormReadOnly = False
                End If
                ShowLabourer()
            End If

        Catch ex As Exception
        Finally
            ' The load helpers report their own errors, and Finally restores the cursor whatever
            ' they do.
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        SaveMe()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' A Cancel result tells the caller nothing was saved, so the ID from LabourerID is
        ' unchanged.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region


End Class
