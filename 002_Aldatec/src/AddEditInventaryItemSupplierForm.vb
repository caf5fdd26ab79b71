Option Strict On
Option Explicit On
Option Infer Off

Imports System.Collections.Generic
Imports System.Linq
Imports DevExpress.XtraEditors
Imports Aldatec.Library

''' <summary>
''' Dialog that creates or edits one supplier link for the stock item given at construction. The
''' caller checks for DialogResult.OK and then reads CurrentInventoryItemSupplier.
''' </summary>
Public Class AddEditInventaryItemSupplierForm

    ''' <summary>
    ''' Add and Edit decide the window title, the save path, and whether the supplier can be
    ''' changed. Any value other than Add is handled as Edit.
    ''' </summary>
    Enum Operation
        Add
        Edit
    End Enum

#Region "Class variables"
    'Form
    Private m_operationType As Operation
    Private m_inventoryItemID As Integer
    Private m_inventoryItemSupplierID As Integer

    'Inventory Item
    Private m_inventoryItemSupplierInfo As InventoryItemSupplier

#End Region


#Region "Public properties"

    Public ReadOnly Property CurrentInventoryItemSupplier() As InventoryItemSupplier
        Get
            ' Nothing until Edit mode loads a record or a validated Add builds one. After a failed
            ' save it still holds the unsaved values.
            Return m_inventoryItemSupplierInfo
        End Get
    End Property


#End Region


#Region "Constructor"

    ''' <summary>
    ''' Every public constructor chains here so that InitializeComponent runs before any field is
    ''' set.
    ''' </summary>
    Private Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal tmOperation As Operation, ByVal inventoryItemID As Integer)

        ' This call is required by the Windows Form Designer.
        Me.New()

        ' Add any initialization after the InitializeComponent() call.
        m_operationType = tmOperation
        m_inventoryItemID = inventoryItemID

    End Sub

    ''' <summary>
    ''' Edit mode only loads a record when this ID is greater than 0. With the two-argument
    ''' constructor it stays 0, the fields stay blank, and Update reports that the supplier link
    ''' does not exist.
    ''' </summary>
    Public Sub New(ByVal tmOperation As Operation, ByVal inventoryItemID As Integer, ByVal inventoryItemSupplierID As Integer)
        Me.New(tmOperation, inventoryItemID)
        m_inventoryItemSupplierID = inventoryItemSupplierID
    End Sub

#End Region


#Region "Private Methods"

    ''' <summary>
    ''' Method that adds a new inventory item supplier
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddInventoryItemSupplier()
        Try
            'Validate form fields
            If Not FormIsValid() Then Exit Sub

            'New inventory item supplier
            m_inventoryItemSupplierInfo = New InventoryItemSupplier()
            'Get all supplier details
            If Not GetInventoryItemSupplierValues(m_inventoryItemSupplierInfo) Then
                XtraMessageBox.Show("There was an error when getting the inventory item supplier details.")
                Return
            End If
            'Inventory Item ID
            m_inventoryItemSupplierInfo.InventoryItemID = m_inventoryItemID

            'Insert the new inventory item supplier
            Dim rowsAffected As Long = InventoryItemSupplier.save(m_inventoryItemSupplierInfo, GlobalApp.UsUserID)
            'Inventory item supplier inserted
            If rowsAffected > 0 Then 'Ok
                ' Callers read the saved record from CurrentInventoryItemSupplier only after this
                ' OK result.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else 'Error
                DevExpress.XtraEditors.XtraMessageBox.Show("There was an error when inserting the inventory item supplier.", "Add inventory item supplier", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            ' display a friendly message to the user
            Errors.LogError.Write("System error adding a new inventory item supplier.", "Adding a new inventory item supplier - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Method that updates the supplier details in the database 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateInventoryItemSupplier()
        Try
            'Validate form fields
            If Not FormIsValid() Then Exit Sub

            'Selected inventory item supplier not found
            If m_inventoryItemSupplierInfo Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("The selected inventory item supplier does not exist.", "Update inventory item supplier", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If

            ' get all supplier details
            If Not GetInventoryItemSupplierValues(m_inventoryItemSupplierInfo) Then
                XtraMessageBox.Show("There was an error when getting the inventory item supplier details.")
                Return
            End If

            ' The item ID always comes from the constructor argument, not from the loaded record.
            m_inventoryItemSupplierInfo.InventoryItemID = m_inventoryItemID

            'Update inventory item supplier 
            Dim rowsAffected As Long = InventoryItemSupplier.save(m_inventoryItemSupplierInfo, GlobalApp.UsUserID)
            'Inventory item supplier updated
            If rowsAffected > 0 Then 'Ok
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else 'Error
                DevExpress.XtraEditors.XtraMessageBox.Show("There was an error when updating the inventory item supplier.", "Update inventory item supplier", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                ' Keeps the dialog open after a failed save so the user can try again.
                Me.DialogResult = Windows.Forms.DialogResult.None

            End If

        Catch ex As Exception
            ' display a friendly message to the user
            Errors.LogError.Write("System error updating inventory item supplier.", "Updating inventory item supplier - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Method that gets the supplier details
    ''' </summary>
    ''' <param name="inventoryItemSupplier">inventory item supplier details where to get its details</param>
    ''' <returns>True if successful, false otherwise</returns>
    ''' <remarks></remarks>
    Private Function GetInventoryItemSupplierValues(ByRef inventoryItemSupplier As InventoryItemSupplier) As Boolean

        Try
            ' FormIsValid has already rejected a Nothing value. A value CInt cannot convert is
            ' logged, and False is returned.
            inventoryItemSupplier.SupplierID = CInt(lueSupplier.EditValue)
            inventoryItemSupplier.SupplierPartNumber = txtSupplierPartNumber.Text
            ' Every field is overwritten from the form. In Edit mode, a stored Cost or Prefered
            ' with no value is saved back as 0 or False, because the spin editor starts at 0 and
            ' the check box starts unchecked.
            inventoryItemSupplier.Cost = Convert.ToDouble(spinCost.Value)
            inventoryItemSupplier.Prefered = chkPrefered.Checked

            Return True

        Catch ex As Exception
            ' display a friendly message to the user
            Errors.LogError.Write("System error getting supplier details.", "Getting supplier details operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Errors.HandledExceptionManager.UserErrorDefaultButton.Default)

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Method that checks if the form's fields are valid when adding or updating data 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function FormIsValid() As Boolean

        'Supplier
        If lueSupplier.EditValue Is Nothing Then
            errorProvider.SetError(lueSupplier, "Please select a supplier!")
            lueSupplier.Focus()
            Return False
        Else
            ' An empty message clears an error left over from an earlier attempt.
            errorProvider.SetError(lueSupplier, String.Empty)
        End If

        ' Only the supplier is required. An empty part number and a cost of 0 are accepted.
        Return True
    End Function

    ''' <summary>
    ''' Method that sets the required properties for this form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OnFormLoad()
        Try
            'Add operation
            If m_operationType = Operation.Add Then

                Me.Text = "Add New Supplier To Inventory Item"
                btnAdd.Text = "Add"

                'Load suppliers
                LoadSuppliers(m_inventoryItemID)

            Else 'Edit operation

                Me.Text = "Edit Supplier - Inventory Item"
                btnAdd.Text = "Update"


                ' In Edit mode the linked supplier is fixed. Only the part number, cost and
                ' preferred flag can change.
                lueSupplier.Enabled = False
                btnAddSupplier.Enabled = False
                btnAddSupplier.Visible = False

                'Load inventory item supplier details
                If m_inventoryItemSupplierID > 0 Then
                    m_inventoryItemSupplierInfo = InventoryItemSupplier.GetObject(m_inventoryItemSupplierID)

                    ' GetObject may return Nothing. The members are only read after the check
                    ' below.
                    With m_inventoryItemSupplierInfo

                        If Not m_inventoryItemSupplierInfo Is Nothing Then

                            'Load supplier
                            LoadInventoryItemSupplierDetails(.SupplierID)

                            'Supplier Part Number
                            txtSupplierPartNumber.Text = .SupplierPartNumber

                            'Cost
                            If .Cost.HasValue Then
                                ' Cost is stored as Double, and the spin editor takes Decimal.
                                spinCost.Value = CDec(.Cost.Value)
                            End If

                            'Prefered
                            If .Prefered.HasValue Then
                                chkPrefered.Checked = .Prefered.Value
                            End If

                        Else
                            ' This runs during Load, so the dialog closes before it is first
                            ' shown.
                            XtraMessageBox.Show("There was an error: inventory item supplier does not exist.")
                            Me.Close()
                        End If
                    End With
                End If

            End If

        Catch ex As Exception
            ' display a friendly message to the user
            Errors.LogError.Write("System error setting form properties.", "Setting form properties - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Method that load suppliers based on inventory item ID
    ''' </summary>
    ''' <param name="inventoryItemID">inventory item ID</param>
    ''' <remarks></remarks>
    Private Sub LoadSuppliers(ByVal inventoryItemID As Integer)
        Try
            'get suppliers list based on inventory item ID
            Dim inventoryItemSuppliersList As List(Of DAL.Supplier) = DAL.Supplier.SelectAll_ByInventoryItemID(inventoryItemID)

            Dim allSupplierList As List(Of DAL.Supplier) = DAL.Supplier.SelectAllAsListSupplier
            ' Keeps only the suppliers not yet linked to this item. For example, with all
            ' suppliers 1, 2, 3 and 4 and linked suppliers 2 and 4, the dropdown offers 1 and 3.
            ' This keeps Add from creating a second link to the same supplier.
            Dim differenceListOfSupplier As List(Of DAL.Supplier) = (From eee In allSupplierList
                                               Where Not (From ppp In inventoryItemSuppliersList
                                                          Select ppp.SupplierID).ToList().Contains(eee.SupplierID)
                                               Select eee).ToList()
            'No suppliers found 
            If differenceListOfSupplier.Count = 0 Then
                ' When every supplier is already linked, the dropdown keeps no data source.
                ' FormIsValid then rejects Add until a new supplier is created through
                ' btnAddSupplier.
                Return
            End If

            Dim dataList As New List(Of DAL.Supplier)

            For Each row As DAL.Supplier In differenceListOfSupplier
                dataList.Add(row)
            Next

            'Add suppliers to datasource
            BoundSupplierListToDropDown(dataList)
            'Select a default one
            If dataList.Count = 1 Then
                ' A single remaining candidate is preselected so Add can be pressed straight away.
                ' With two or more, the user must choose.
                lueSupplier.EditValue = dataList(0).SupplierID
            End If

        Catch ex As Exception
            ' display a friendly message to the user
            Errors.LogError.Write("System error loading suppliers.", "Loading suppliers - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Method that loads the inventory item supplier details
    ''' </summary>
    ''' <param name="supplierID">Supplier ID</param>
    ''' <remarks></remarks>
    Private Sub LoadInventoryItemSupplierDetails(ByVal supplierID As Integer)

        Try
            'get supplier details
            Dim supplierInfo As DAL.Supplier = DAL.Supplier.getObject(supplierID)
            'Supplier doesn't exist
            If supplierInfo Is Nothing Then
                XtraMessageBox.Show("Supplier does not exist. An error occured!", "Supplier does not exist.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            'prepare the data source
            Dim dataList As New List(Of DAL.Supplier)
            dataList.Add(supplierInfo)

            ' add the data source to the combo box
            BoundSupplierListToDropDown(dataList)

            ' EditValue is set after binding so that the value resolves against the one-item list.
            lueSupplier.EditValue = supplierInfo.SupplierID

        Catch ex As Exception
            ' display a friendly message to the user
            Errors.LogError.Write("System error loading supplier.", "Loading supplier - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Method that binds the suppliers list to dropdown
    ''' </summary>
    ''' <param name="suppliersList">Suppliers list</param>
    ''' <remarks></remarks>
    Private Sub BoundSupplierListToDropDown(ByVal suppliersList As List(Of DAL.Supplier))

        Try
            ' ValueMember must stay SupplierID, because the save path reads EditValue as that
            ' integer ID.
            lueSupplier.Properties.DataSource = suppliersList
            lueSupplier.Properties.DisplayMember = "Name"
            lueSupplier.Properties.ValueMember = "SupplierID"

            ' Columns are cleared first because this method runs again whenever the list is
            ' reloaded after adding a supplier.
            lueSupplier.Properties.Columns.Clear()
            lueSupplier.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SupplierID", "Supplier ID"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Name")})

            If lueSupplier.Properties.Columns("SupplierID") IsNot Nothing Then
                ' The ID column is kept for the value but hidden in the popup, so the user only
                ' sees names.
                lueSupplier.Properties.Columns("SupplierID").Visible = False
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Method that adds a new supplier
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddSupplier()

        Using frm As New AddEditSupplierForm(AddEditSupplierForm.Operation.Add)

        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim custSupplierInfo As DAL.Supplier = frm.CurrentSupplier
            ' LoadSuppliers runs before the selection is set, because the new supplier has no link
            ' yet and only appears in the dropdown after the reload. btnAddSupplier is hidden in
            ' Edit mode, so this path only runs for Add.
            If custSupplierInfo IsNot Nothing Then
                'Reload suppliers
                LoadSuppliers(m_inventoryItemID)
                'Select the new supplier
                lueSupplier.EditValue = custSupplierInfo.SupplierID
            End If
        End If
        End Using

    End Sub

#End Region


#Region "Event Handlers"

    'Form
    Private Sub AddEditInventaryItemSupplierForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        OnFormLoad()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        'Operation Add
        If m_operationType = Operation.Add Then
            ' Both paths validate the form first and leave the dialog open when validation or
            ' saving fails.
            AddInventoryItemSupplier()
            'Edit
        Else
            UpdateInventoryItemSupplier()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'close
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnAddSupplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSupplier.Click
        AddSupplier()
    End Sub

#End Region

End Class
