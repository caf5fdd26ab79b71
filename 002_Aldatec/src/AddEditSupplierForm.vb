' Provides a dialog for creating a new supplier or editing an existing one, with extra tabs for
' the supplier's assets and operators. The constructor fixes the mode and, for editing, the
' supplier ID. On load, OnFormLoad binds the supplier-type and country lookups and, when editing,
' loads the supplier and copies it into the controls; picking a country reloads the state list.
' The Add/Update button runs FormIsValid, copies the controls into a Supplier through
' GetSupplierValues and saves it. A positive returned ID closes the dialog with OK so the caller
' can read CurrentSupplier.
Imports Aldatec.Library
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports Aldatec.Library.DAL
Imports Aldatec.Library.Errors

Public Class AddEditSupplierForm

    ''' <summary>
    ''' Mode switch that selects the save path, the window and button captions, whether the detail
    ''' panel and tabs are shown, and whether default country and state are preselected.
    ''' </summary>
    Enum Operation
        Add
        Edit
    End Enum
    ''' <summary>
    ''' Set only by the public constructors; the parameterless one is private, so every instance
    ''' gets a mode.
    ''' </summary>
    Dim m_operationType As Operation

    ''' <summary>
    ''' Zero until the edit constructor sets it or a save returns an ID; it is also shown in
    ''' lblSupplierID and passed to the tab controls.
    ''' </summary>
    Private m_supplierID As Integer

    ''' <summary>
    ''' In Add mode this is created only when the button is clicked, and in Edit mode it is loaded
    ''' in OnFormLoad, so CurrentSupplier is Nothing until one of those happens.
    ''' </summary>
    Private m_supplierInfo As Supplier

    ReadOnly Property CurrentSupplier As Supplier
        Get
            Return m_supplierInfo
        End Get
    End Property

    Private Sub New()
        InitializeComponent()
    End Sub

    Sub New(ByVal tmOperation As Operation)
        Me.New()
        m_operationType = tmOperation
    End Sub

    Sub New(ByVal tmOperation As Operation, ByVal supplierID As Integer)
        Me.New(tmOperation)
        m_supplierID = supplierID
    End Sub

    ''' <summary>
    ''' Locks every editable field and disables the save button when the user lacks edit permission;
    ''' Cancel and the tabs stay usable.
    ''' </summary>
    Sub SetViewOnly()
        checkCompany.Properties.ReadOnly = True
        chkActive.Properties.ReadOnly = True
        txtLastName.Properties.ReadOnly = True
        txtFirstName.Properties.ReadOnly = True
        lueSupplierType.Properties.ReadOnly = True
        txtAddress.Properties.ReadOnly = True
        txtSuburb.Properties.ReadOnly = True
        lueState.Properties.ReadOnly = True
        txtPostcode.Properties.ReadOnly = True
        lueCountry.Properties.ReadOnly = True
        txtMobile.Properties.ReadOnly = True
        txtPhone.Properties.ReadOnly = True
        txtFax.Properties.ReadOnly = True
        txtEmail.Properties.ReadOnly = True
        txtWWW.Properties.ReadOnly = True
        txtContactName.Properties.ReadOnly = True
        txtContactNumber.Properties.ReadOnly = True
        btnAddEdit.Enabled = False
    End Sub

    ' for tab pages
    Private Sub tabcSupplierDetails_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabcSupplierDetails.SelectedPageChanged


        If tabcSupplierDetails.SelectedTabPage Is Nothing Then Exit Sub

        ' Each tab control is initialised every time its page is selected, using the current ID;
        ' both pages are hidden in Add mode, so neither is initialised with ID 0.
        Select Case tabcSupplierDetails.SelectedTabPage.Name

            Case tabAssets.Name
                ctrSupplierAsset1.Init(SupplierID)

            Case tabOperator.Name
                ctrSupplierOperator1.Init(SupplierID)

        End Select

    End Sub

    ''' <summary>
    ''' Returns the Integer field widened to Long, which is what the tab controls receive.
    ''' </summary>
    ReadOnly Property SupplierID As Long
        Get
            Return m_supplierID
        End Get
    End Property


    Private Sub AddSupplier()


        Try
            ' Validation failures are shown next to the field by errorProvider and nothing is
            ' saved.
            If FormIsValid() = False Then Return

            ' A fresh object is built on each attempt, so a failed save followed by a retry starts
            ' from the current control values.
            m_supplierInfo = New Supplier
            Dim success As Boolean = GetSupplierValues(m_supplierInfo)

            If success = False Then
                XtraMessageBox.Show("There was an error when getting the supplier details.")
                Exit Sub
            End If

            ' The returned value is treated as the new supplier ID; zero or below means the save
            ' failed and the dialog stays open.
            m_supplierID = Supplier.save(m_supplierInfo, GlobalApp.UsUserID)

            If m_supplierID <= 0 Then
                XtraMessageBox.Show("There was an error when inserting the supplier.", "Add supplier", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                ' Copies the ID back so CurrentSupplier carries it for the caller.
                m_supplierInfo.SupplierID = m_supplierID
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If

        Catch ex As Exception
            LogError.Write("System error adding a new supplier.", _
               "Adding a new supplier - operation was interrupted due to a system error.", _
               "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub UpdateSupplier()


        Try
            If FormIsValid() = False Then Return

            ' Reached when the edit load found no supplier or the form was opened in Edit mode
            ' with ID 0.
            If m_supplierInfo Is Nothing Then
                XtraMessageBox.Show("The selected supplier does not exist.", "Update supplier", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim success As Boolean = GetSupplierValues(m_supplierInfo)

            If success = False Then
                XtraMessageBox.Show("There was an error when getting the supplier details.")
                Exit Sub
            End If

            m_supplierID = Supplier.save(m_supplierInfo, GlobalApp.UsUserID)

            If m_supplierID <= 0 Then
                XtraMessageBox.Show("There was an error when updating the supplier.", "Update supplier", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Clearing DialogResult keeps the dialog from closing with a result after the
                ' failed save.
                Me.DialogResult = DialogResult.None
                Exit Sub
            Else
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If

        Catch ex As Exception
            LogError.Write("System error updating supplier.", _
               "Updating supplier - operation was interrupted due to a system error.", _
               "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the caller's object in place. If any assignment throws, for example when a lookup
    ''' value cannot be converted, the error is logged and False is returned.
    ''' </summary>
    Private Function GetSupplierValues(ByRef supplierInfo As Supplier) As Boolean
        Try

            supplierInfo.LastName = txtLastName.Text
            supplierInfo.FirstName = txtFirstName.Text
            ' The company flag is stored inverted as IsIndividual. A company uses the last-name
            ' box as its whole name, so "Acme" gives Name "Acme". An individual with first name
            ' "Ann" and last name "Lee" gets "Ann Lee".
            supplierInfo.IsIndividual = Not checkCompany.Checked
            If checkCompany.Checked Then
                supplierInfo.Name = txtLastName.Text
            Else
                supplierInfo.Name = txtFirstName.Text + " " + txtLastName.Text
            End If
            ' A cleared lookup is stored as 0, and SetSupplierDetails reads 0 back as no
            ' selection.
            If Not (lueSupplierType.EditValue Is Nothing) Then
                supplierInfo.SupplierTypeID = lueSupplierType.EditValue
            Else : supplierInfo.SupplierTypeID = 0
            End If
            supplierInfo.Address = txtAddress.Text
            supplierInfo.Suburb = txtSuburb.Text

            If Not (lueState.EditValue Is Nothing) Then
                supplierInfo.State = lueState.EditValue
            Else : supplierInfo.State = 0
            End If

            If Not (lueCountry.EditValue Is Nothing) Then
                supplierInfo.Country = lueCountry.EditValue
            Else : supplierInfo.Country = 0
            End If

            supplierInfo.PostCode = txtPostcode.Text
            supplierInfo.SMSMobile = txtMobile.Text
            supplierInfo.Phone = txtPhone.Text
            supplierInfo.Fax = txtFax.Text
            supplierInfo.Email = txtEmail.Text
            supplierInfo.WebAddress = txtWWW.Text
            supplierInfo.Active = chkActive.Checked

            supplierInfo.ContactName = txtContactName.Text
            supplierInfo.ContactNumber = txtContactNumber.Text
            Return True
        Catch ex As Exception
            LogError.Write("System error getting supplier details.", _
               "Getting supplier details operation was interrupted due to a system error.", _
               "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reverses GetSupplierValues. For a company, Name overwrites the last-name box because that is
    ''' the only name field left visible.
    ''' </summary>
    Private Sub SetSupplierDetails(ByVal supplierInfo As Supplier)

        Try
            txtLastName.Text = supplierInfo.LastName

            txtFirstName.Text = supplierInfo.FirstName

            If supplierInfo.IsIndividual Then
                checkCompany.Checked = False
            Else
                checkCompany.Checked = True
                txtLastName.Text = supplierInfo.Name
            End If

            ' Called directly because CheckedChanged does not fire when the loaded value equals
            ' the current one.
            CheckIfSupplierIsCompany()

            If supplierInfo.SupplierTypeID > 0 Then
                lueSupplierType.EditValue = supplierInfo.SupplierTypeID
            Else : lueSupplierType.EditValue = Nothing
            End If


            txtAddress.Text = supplierInfo.Address
            txtSuburb.Text = supplierInfo.Suburb
            ' Country must be set before state. Changing the country fires EditValueChanged, which
            ' reloads the states and clears lueState, so a state assigned afterwards is kept.
            If supplierInfo.Country > 0 Then lueCountry.EditValue = supplierInfo.Country
            If supplierInfo.State > 0 Then lueState.EditValue = supplierInfo.State
            txtPostcode.Text = supplierInfo.PostCode
            txtMobile.Text = supplierInfo.SMSMobile
            txtPhone.Text = supplierInfo.Phone
            txtFax.Text = supplierInfo.Fax
            txtEmail.Text = supplierInfo.Email
            txtWWW.Text = supplierInfo.WebAddress
            chkActive.Checked = supplierInfo.Active

            txtContactName.Text = supplierInfo.ContactName
            txtContactNumber.Text = supplierInfo.ContactNumber
        Catch ex As Exception
            LogError.Write("System error loading supplier details.", _
              "Loading supplier details - operation was interrupted due to a system error.", _
              "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub


    ''' <summary>
    ''' On a missing or empty list, only a message is shown and the lookup keeps no source, so no
    ''' type can be picked and FormIsValid keeps rejecting the form.
    ''' </summary>
    Private Sub LoadSupplierTypes()
        Try
            Dim supplierTypes As List(Of SupplierType) = SupplierType.getAllAsObjects()
            If supplierTypes Is Nothing OrElse supplierTypes.Count = 0 Then
                XtraMessageBox.Show("There are no supplier types set in the DB.", "Load supplier types", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                lueSupplierType.Properties.DataSource = supplierTypes
                lueSupplierType.Properties.DisplayMember = "TypeName"
                lueSupplierType.Properties.ValueMember = "SupplierTypeID"
            End If
        Catch ex As Exception
            LogError.Write("System error loading supplier types.", _
               "Loading supplier types - operation was interrupted due to a system error.", _
               "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub AddSupplierType()
        Using addEditFormSupplierType As New AddEditSupplierTypeForm(AddEditSupplierTypeForm.Operation.Add)
        If addEditFormSupplierType.ShowDialog() = DialogResult.OK Then
            Dim supplierTypeInfo As SupplierType = addEditFormSupplierType.CurrentSupplierType
            ' In a single-line If every statement after the colon depends on the condition, so the
            ' reload and the selection happen only when a type came back.
            If supplierTypeInfo IsNot Nothing Then LoadSupplierTypes() : lueSupplierType.EditValue = supplierTypeInfo.SupplierTypeID
        End If
        End Using
    End Sub

    Private Sub LoadCountry()
        Try

            ' Binding happens in both modes. A default country is preselected only in Add mode and
            ' only if it exists in the table, and selecting it triggers the state load.
            Dim dTable As DataTable = Aldatec.Library.DAL.Country.SelectAllCountry.Tables(0)
            lueCountry.Properties.DataSource = dTable
            lueCountry.Properties.ValueMember = "CountryID"
            lueCountry.Properties.DisplayMember = "CountryName"
            lueCountry.Properties.Columns("CountryName").Caption = "Country"

            If Me.m_operationType = Operation.Add Then
                Dim defaultCountryID As Integer = DAL.Country.getDefaultCountryID()
                ' The filter is built from the ID; for example, a default of 13 gives
                ' "CountryID=13". A missing default leaves the country empty.
                If dTable.Select("CountryID=" & defaultCountryID).Length > 0 Then lueCountry.EditValue = defaultCountryID
            End If

        Catch ex As Exception
            LogError.Write("System error loading countries.", _
               "Loading countries was interrupted due to a system error.", _
               "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, so only one error shows at a
    ''' time. A field that passes has its earlier error cleared. The country check does not move
    ''' focus.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        If String.IsNullOrEmpty(txtLastName.Text) Then
            errorProvider.SetError(txtLastName, "Please set supplier name!")
            txtLastName.Focus()
            Return False
        Else
            errorProvider.SetError(txtLastName, String.Empty)
        End If

        If lueSupplierType.EditValue Is Nothing Then
            errorProvider.SetError(lueSupplierType, "Please select a supplier type!")
            lueSupplierType.Focus()
            Return False
        Else
            errorProvider.SetError(lueSupplierType, String.Empty)
        End If

        ' OrElse keeps the numeric comparison from running on Nothing; the comparison itself
        ' relies on late binding of the Object value.
        If lueCountry.EditValue Is Nothing OrElse lueCountry.EditValue <= 0 Then
            errorProvider.SetError(lueCountry, "Please select a country")
            Return False
        Else
            errorProvider.SetError(lueCountry, String.Empty)
        End If

        Return True
    End Function


    ''' <summary>
    ''' Replaces the state source on each country change and clears the selection. In Add mode the
    ''' default state is selected only when it is positive and present in the new table.
    ''' </summary>
    Private Sub LoadStates(ByVal countryId As Integer)
        Try

            Dim dTable As DataTable = DAL.State.statesByCountry(countryId)

            lueState.Properties.DataSource = dTable
            ' The selection is cleared so a state ID from the previous country cannot remain
            ' selected against the new list.
            lueState.EditValue = Nothing
            lueState.Properties.ValueMember = "StateID"
            lueState.Properties.DisplayMember = "StateName"

            If Me.m_operationType = Operation.Add Then
                Dim defaultStateID As Integer = DAL.StateExtended.getDefaultStateID()
                If defaultStateID > 0 AndAlso dTable.Select("StateId=" & defaultStateID.ToString).Length > 0 Then lueState.EditValue = defaultStateID
            End If
            lueState.Properties.Columns("StateName").Caption = "State"

        Catch ex As Exception
            LogError.Write("System error loading states.", _
               "Loading states was interrupted due to a system error.", _
               "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the country empties the rows of the bound state table rather than unbinding it, so
    ''' the state lookup shows nothing.
    ''' </summary>
    Private Sub lueCountry_EditValueChanged(sender As Object, e As EventArgs) Handles lueCountry.EditValueChanged
        If lueCountry.EditValue Is Nothing Then
            If lueState.Properties.DataSource IsNot Nothing Then
                DirectCast(lueState.Properties.DataSource, DataTable).Rows.Clear()
            End If
            Return
        End If
        LoadStates(lueCountry.EditValue)
    End Sub

    ''' <summary>
    ''' Lookups are bound before the supplier is loaded so that its type, country and state IDs
    ''' match rows when assigned to the lookups.
    ''' </summary>
    Private Sub OnFormLoad()
        Try

            ' The supplier-type shortcut is enabled only for users allowed to add supplier types.
            btnAddSupplierType.Enabled = NewSecurity.Security.HasAddPermission("SupplierType", 0)

            ' Relies on implicit Integer-to-String conversion; in Add mode this shows 0, but the
            ' panel holding it is hidden.
            lblSupplierID.Text = m_supplierID

            LoadSupplierTypes()
            LoadCountry()

            If m_operationType = Operation.Add Then
                Me.Text = "Add New Supplier"
                btnAddEdit.Text = "Add"
                panelTopDetails.Visible = False
                tabAssets.PageVisible = False
                tabOperator.PageVisible = False
            Else
                Me.Text = "Edit existing supplier"
                btnAddEdit.Text = "Update"

                ' With an ID of 0 nothing is loaded, m_supplierInfo stays Nothing, and
                ' UpdateSupplier will later report the supplier as missing.
                If m_supplierID > 0 Then
                    m_supplierInfo = Supplier.getObject(m_supplierID)
                    If m_supplierInfo IsNot Nothing Then
                        SetSupplierDetails(m_supplierInfo)
                        If Not NewSecurity.Security.HasEditPermission("Suppliers", 0) Then
                            SetViewOnly()
                        End If
                    Else
                        XtraMessageBox.Show("There was an error: supplier does not exist.")
                        ' Closing from within Load ends the dialog before it is shown to the user.
                        Me.Close()
                    End If
                End If
                panelTopDetails.Visible = True
            End If
            ' Applies the name-field layout in both modes, including the unchecked default when
            ' adding.
            CheckIfSupplierIsCompany()


        Catch ex As Exception
            LogError.Write("System error setting form properties.", _
               "Setting form properties - operation was interrupted due to a system error.", _
               "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' A company hides the first-name item and relabels the last-name item "Name:". An individual
    ''' shows both items with their normal labels.
    ''' </summary>
    Private Sub CheckIfSupplierIsCompany()

        If checkCompany.Checked Then
            loFirstName.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            loLastName.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            loLastName.Text = "Name:"
        Else
            loFirstName.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            loLastName.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            loLastName.Text = "Last Name:"
            loFirstName.Text = "First Name:"
        End If
    End Sub

    Private Sub AddEditSupplierForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OnFormLoad()
    End Sub

    ''' <summary>
    ''' The mode fixed at construction decides whether the click inserts or updates.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAddEdit.Click
            If m_operationType = Operation.Add Then
                AddSupplier()
            Else
                UpdateSupplier()
            End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancelling leaves CurrentSupplier as it was, which is Nothing in Add mode when no save
        ' succeeded.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub checkCompany_CheckedChanged(sender As Object, e As EventArgs) Handles checkCompany.CheckedChanged
        CheckIfSupplierIsCompany()
    End Sub

    Private Sub btnAddSupplierType_Click(sender As Object, e As EventArgs) Handles btnAddSupplierType.Click
        AddSupplierType()
    End Sub

End Class
