' Adds a new broker or edits an existing one, depending on whether Edit set an ID before the form
' loaded. On load, a positive ID switches to edit mode and fills the boxes from the stored row.
' Permission checks then enable saving, fall back to read-only, or close the form. Saving runs
' validation first, passes valid input to the data layer with the current user's ID, and returns
' OK to the caller.
Imports Aldatec.Library
Imports Aldatec.Library.Errors

Public Class frmAddEditBroker

    ''' <summary>
    ''' Stays zero until Edit is called; zero or less means add mode, which both Load and ShowData
    ''' test.
    ''' </summary>
    Private m_ID As Long
    Const mPermissionCode As String = "Broker"

    Public ReadOnly Property Id() As Long
        Get
            Return m_ID
        End Get
    End Property

    ''' <summary>
    ''' Call this before showing the form, because the Load handler reads the stored ID to choose
    ''' between add and edit mode.
    ''' </summary>
    Public Sub Edit(ByVal ID As Integer)
        m_ID = ID
    End Sub

    Private Sub Save()
        Try
            ' One call serves both modes; m_ID is passed as it stands, so it is zero for a new
            ' broker.
            DAL.Broker.Save(m_ID, txtCompany.Text, txtName.Text, txtEmail.Text, txtPhone.Text, GlobalApp.UsUserID)

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            ' On failure the dialog stays open with its input, so the user can correct it and
            ' retry.
            Library.Errors.LogError.Write(ex)
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function FormValid() As Boolean
        ' Checks stop at the first failing field, so only one error shows at a time.
        errorProvider.ClearErrors()

        If txtCompany.Text.Length <= 0 Then
            errorProvider.SetError(txtCompany, "Please enter conpany name")
            txtCompany.Focus()
            Return False
        End If

        If txtName.Text.Length <= 0 Then
            errorProvider.SetError(txtName, "Please enter broker name")
            txtName.Focus()
            Return False
        End If

        txtEmail.Text = txtEmail.Text.Replace(" ", "").Trim

        ' An empty email is allowed; only non-empty text is checked.
        If txtEmail.Text.Trim.Length > 0 AndAlso Not Utils.isEmailValid(txtEmail.Text.Trim) Then
            errorProvider.SetError(txtEmail, "Please enter a valid email")
            Return False
        Else
            errorProvider.SetError(txtEmail, String.Empty)
        End If

        Return True

    End Function

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        txtCompany.Focus()
    End Sub

    Private Sub EditSupplierTypeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If m_ID <= 0 Then
            Me.Text = "Add Broker"
            cmdSave.Text = "&Add"
            ' Add mode has no view-only fallback: without Add permission the button is simply
            ' disabled.
            cmdSave.Enabled = NewSecurity.Security.HasPermission(mPermissionCode, "Add", GlobalApp.UsUserID)
        Else
            Me.Text = "Edit Broker"
            cmdSave.Text = "&Update"
            ShowData()

            cmdSave.Enabled = NewSecurity.Security.HasPermission(mPermissionCode, "Edit", GlobalApp.UsUserID)
            ' Without Edit permission, View permission locks the fields; without either, the user
            ' is told and the form closes.
            If cmdSave.Enabled = False Then
                If NewSecurity.Security.HasPermission(mPermissionCode, "View", GlobalApp.UsUserID) Then
                    Me.SetViewOnly()
                Else
                    MainShared.ShowPermissionDenied()
                    Me.Close()
                End If
            End If


        End If

    End Sub

    Private Sub SetViewOnly()
        txtCompany.Properties.ReadOnly = True
        txtName.Properties.ReadOnly = True
        txtPhone.Properties.ReadOnly = True
        txtEmail.Properties.ReadOnly = True
    End Sub

    Private Sub ShowData()

        If m_ID <= 0 Then
            Exit Sub
        End If


        ' A result of Nothing means no record was found. Null columns are skipped, so their boxes
        ' stay empty.
        Dim tblBroker As DataRow = DAL.Broker.getByID(CInt(m_ID))

        If tblBroker IsNot Nothing Then

            If Not System.DBNull.Value.Equals(tblBroker("BrokerCompanyName")) Then
                txtCompany.Text = tblBroker("BrokerCompanyName").ToString
            End If

            If Not System.DBNull.Value.Equals(tblBroker("BrokerName")) Then
                txtName.Text = tblBroker("BrokerName").ToString
            End If

            If Not System.DBNull.Value.Equals(tblBroker("BrokerEmail")) Then
                txtEmail.Text = tblBroker("BrokerEmail").ToString
            End If

            If Not System.DBNull.Value.Equals(tblBroker("BrokerPhone")) Then
                txtPhone.Text = tblBroker("BrokerPhone").ToString
            End If
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Invalid record", "Not found", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If FormValid() Then Save()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
