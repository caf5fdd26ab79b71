' Provides a dialog for creating or editing one stock record that links an inventory item to a
' store, with a bin location and quantity levels. The constructors fix the mode and item, and
' optionally the stock record id. On load, the store lookup is filled and, in edit mode with a
' positive id, the record is fetched and copied into the controls. The main button then runs the
' add or update path. Both paths validate the store selection, copy the control values onto the
' record held in a field, save it under the current user and close with OK only when the save
' returns a positive value, after which the caller reads the record through CurrentInvStock.
Imports DevExpress.XtraEditors

Public Class AddEditInventaryItemStock

#Region "Private vars"

    ''' <summary>
    ''' Set only by the constructor; at load it chooses the title and button caption, and on click
    ''' it chooses the add or update path.
    ''' </summary>
    Private m_operationType As Operation
    Private m_inventoryItemID As Integer
    ''' <summary>
    ''' Filled only by the three-argument constructor, from its inventoryTypeID parameter; otherwise
    ''' it stays 0, so edit mode loads no record and an update then reports that the stock does not
    ''' exist.
    ''' </summary>
    Private m_invStockID As Integer
    ''' <summary>
    ''' In add mode a new instance is created on each attempt; in edit mode it is fetched at load
    ''' and overwritten on update.
    ''' </summary>
    Private m_invStockInfo As Aldatec.Library.InvStock

#End Region

#Region "Public props"

    ''' <summary>
    ''' Holds Nothing in add mode until an add attempt passes validation, and in edit mode when
    ''' loading failed; after an OK result it holds the saved values.
    ''' </summary>
    Public ReadOnly Property CurrentInvStock() As Aldatec.Library.InvStock
        Get
            Return m_invStockInfo
        End Get
    End Property

#End Region
#Region "Nested types"
    Public Enum Operation As Integer
        Add = 0
        Edit = 1
    End Enum
#End Region

#Region "Constructors"

    ''' <summary>
    ''' Private, so callers must supply at least a mode and an item id.
    ''' </summary>
    Private Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Sub New(ByVal tmOperation As Operation, ByVal inventoryItemID As Integer)
        Me.New()
        Me.m_operationType = tmOperation
        Me.m_inventoryItemID = inventoryItemID
    End Sub


    ''' <summary>
    ''' Chains through the two-argument constructor so designer setup, mode and item id are all in
    ''' place before the stock id is stored.
    ''' </summary>
    Public Sub New(ByVal tmOperation As Operation, ByVal inventoryItemID As Integer, ByVal inventoryTypeID As Integer)
        Me.New(tmOperation, inventoryItemID)
        Me.m_invStockID = inventoryTypeID
    End Sub

#End Region

#Region "Private methods"

    Private Sub AddInventoryItemStock()
        Try
            'check if all mandatory data is entered
            If Not Me.FormIsValid() Then Exit Sub

            ' A fresh record per attempt, so a failed save leaves an unsaved object in the field.
            m_invStockInfo = New Aldatec.Library.InvStock
            'get the values from the controls
            If Not Me.GetInventoryItemStockValues(m_invStockInfo) Then
                XtraMessageBox.Show("There was an error when getting the inventory item stock details.")
                Exit Sub
            End If

            ' Set after copying the controls because GetInventoryItemStockValues never touches the
            ' item id.
            m_invStockInfo.InventoryItemID = Me.m_inventoryItemID

            ' Only a positive return counts as success; zero or a negative value shows an error
            ' and leaves the form open for another try.
            Dim result As Long = Library.InvStock.save(m_invStockInfo, Library.GlobalApp.UsUserID)
            If Not result > 0 Then
                XtraMessageBox.Show("There was an error when inserting the inventory item stock.", "Add inventory item stock", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' DialogResult is set before Close so the ShowDialog caller sees OK.
            Me.DialogResult = DialogResult.OK
            Me.Close()

        Catch ex As Exception
            Library.Errors.LogError.Write("System error adding a new inventory item stock.", "Adding a new inventory item stock - operation was interrupted due to a system error.", "Please check the error below and try again.", _
                                  ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub UpdateInventoryItemStock()
        Try
            'check if all mandatory data is entered
            If Not Me.FormIsValid() Then Exit Sub

            'we must get the current details of the inventory item stock we want to update
            If m_invStockInfo Is Nothing Then
                ' Reached when the three-argument constructor was not used or the record was not
                ' found at load.
                XtraMessageBox.Show("The selected inventory item stock does not exist.", "Update inventory item stock", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'get the values to be updated from the controls 
            If Me.GetInventoryItemStockValues(m_invStockInfo) = False Then
                XtraMessageBox.Show("There was an error when getting the inventory item stock details.")
                Exit Sub
            End If


            ' Saves the object fetched at load, so fields not mapped to controls, such as the item
            ' id, keep their loaded values.
            Dim result As Long = Library.InvStock.save(Me.m_invStockInfo, Library.GlobalApp.UsUserID)
            'something went wrong so we inform the user and exit
            If Not result > 0 Then
                XtraMessageBox.Show("There was an error when updating the inventory item stock.", "Update inventory item stock", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Resetting to None keeps the dialog open after the failed save.
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If

            Me.DialogResult = DialogResult.OK
            Me.Close()

        Catch ex As Exception
            Library.Errors.LogError.Write("System error updating inventory item stock.", "Updating inventory item stock - operation was interrupted due to a system error.", "Please check the error below and try again.", _
                                   ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the control values onto the given record; if any conversion throws, the error is
    ''' logged and False is returned so the caller stops without saving.
    ''' </summary>
    Private Function GetInventoryItemStockValues(ByRef st As Aldatec.Library.InvStock) As Boolean
        Try
            ' EditValue holds the StoreID because LoadStores sets ValueMember to StoreID;
            ' FormIsValid has already rejected a Nothing value.
            st.StoreID = CInt(lueStores.EditValue)
            st.BinLocation = txtBinLocation.Text
            ' Spin editors return Decimal, so each quantity is converted to the record's Double,
            ' e.g. 12.5D becomes 12.5.
            st.StockQuantity = Convert.ToDouble(spinStockQuantity.Value)
            st.MinimumQuantity = Convert.ToDouble(spinMinimumQuantity.Value)
            st.MaximumQuantity = Convert.ToDouble(spinMaximumQuantity.Value)
            st.ReorderQuantity = Convert.ToDouble(spinReorderQuantity.Value)
            Return True
        Catch ex As Exception
            Library.Errors.LogError.Write("System error getting store details.", "Getting store details operation was interrupted due to a system error.", "Please check the error below and try again.", _
                                   ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only the store selection is mandatory; quantities and bin location are not checked. On
    ''' success any earlier error mark on the lookup is cleared.
    ''' </summary>
    Private Function FormIsValid() As Boolean

        'check that all mandatory controls have data on them
        If lueStores.EditValue Is Nothing Then
            errorProvider.SetError(lueStores, "Please select a store!")
            lueStores.Focus()
            Return False
        Else
            'if everything is ok we should reset the error provider
            errorProvider.SetError(lueStores, String.Empty)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Stores are loaded first so that assigning a StoreID to EditValue in edit mode matches a row
    ''' in the lookup's data source.
    ''' </summary>
    Private Sub OnFormLoad()
        Try
            'set the stores
            LoadStores()

            'Add - Edit or Display
            If m_operationType = Operation.Add Then
                Me.Text = "Add New Store - Stock"
                btnAdd.Text = "Add"
            Else
                'Edit or Display
                Me.Text = "Edit Store - Stock"
                btnAdd.Text = "Update"
                'load the currently selected inventory item stock
                If Me.m_invStockID > 0 Then
                    m_invStockInfo = Library.InvStock.GetObject(m_invStockID)
                    'set the controls
                    If m_invStockInfo IsNot Nothing Then
                        lueStores.EditValue = m_invStockInfo.StoreID
                        txtBinLocation.Text = m_invStockInfo.BinLocation
                        ' The record's quantities are converted back to Decimal for the spin
                        ' editors, the reverse of GetInventoryItemStockValues.
                        spinStockQuantity.Value = CDec(m_invStockInfo.StockQuantity)
                        spinMinimumQuantity.Value = CDec(m_invStockInfo.MinimumQuantity)
                        spinMaximumQuantity.Value = CDec(m_invStockInfo.MaximumQuantity)
                        spinReorderQuantity.Value = CDec(m_invStockInfo.ReorderQuantity)
                        spinQtyOnOrder.Value = 0 'not yet used
                    Else
                        XtraMessageBox.Show("There was an error: inventory stock does not exist.")
                        ' Closes without setting DialogResult, so the caller does not get OK.
                        Me.Close()
                    End If

                End If

            End If


        Catch ex As Exception
            Library.Errors.LogError.Write("System error setting form properties.", "Setting form properties - operation was interrupted due to a system error.", "Please check the error below and try again.", _
                                            ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Binds all stores to the lookup; on an empty or Nothing list it shows a message and leaves
    ''' the lookup as it was.
    ''' </summary>
    Private Sub LoadStores()

        Try
            Dim stores As List(Of Aldatec.Library.Store) = Aldatec.Library.Store.getAllAsObjects()
            If stores Is Nothing OrElse stores.Count = 0 Then
                XtraMessageBox.Show("There are no stores set in the DB. We cannot continue.", "Load stores", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'set the display properties for the stores lookupedit control
            lueStores.Properties.DataSource = stores
            ' DisplayMember shows the description text while ValueMember makes EditValue the
            ' numeric id used elsewhere.
            lueStores.Properties.DisplayMember = "StoreDescription"
            lueStores.Properties.ValueMember = "StoreID"

            'make sure the lookup is only showing the desired columns
            lueStores.Properties.Columns.Clear()
            ' Columns are cleared and rebuilt so only these three appear; StoreID is added so it
            ' can be found by name and then hidden.
            lueStores.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() { _
                                        New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StoreID", "Store ID"), _
                                        New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StoreCode", "Code"), _
                                        New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StoreDescription", "Description")})
            'make sure the DB record is NOT visible
            If Not lueStores.Properties.Columns("StoreID") Is Nothing Then _
                        lueStores.Properties.Columns("StoreID").Visible = False

        Catch ex As Exception
            Library.Errors.LogError.Write("System error loading stores.", "Loading stores - operation was interrupted due to a system error.", "Please check the error below and try again.", _
                                   ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the store dialog and, on OK with a new store, reloads the list and selects that store
    ''' so the user need not pick it again; Using disposes the dialog afterwards.
    ''' </summary>
    Private Sub AddStore()
        'show the add new store window as a dialog
        Using addEditForm As New AddEditStore(AddEditStore.Operation.Add)

        If addEditForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'get the newly added store
            Dim newStore As Aldatec.Library.Store = addEditForm.CurrentStore
            If Not newStore Is Nothing Then
                'reload stores
                LoadStores()
                'set the new store
                lueStores.EditValue = newStore.StoreID
            End If
        End If
        End Using
    End Sub
#End Region

#Region "Form events"
    Private Sub AddEditInventaryItemStock_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.OnFormLoad()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' The mode from the constructor decides whether the button inserts or updates.
        If m_operationType = Operation.Add Then
            AddInventoryItemStock()
        Else
            'update
            UpdateInventoryItemStock()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Returns Cancel so the caller knows nothing was saved.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnAddStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddStore.Click
        Me.AddStore()
    End Sub
#End Region

End Class
