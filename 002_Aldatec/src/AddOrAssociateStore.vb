' Links an inventory item to a store by saving a new stock record for the pair. On load it fills a
' lookup with only the stores not yet linked to the item. The user either picks one and presses
' OK, which saves the record and closes with an OK result, or ticks the add-new box, which opens a
' store-creation dialog and then preselects the new store. The two check boxes are kept mutually
' exclusive through their CheckedChanged handlers. CurrentStoreID is meaningful to callers only
' after an OK result.
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.Errors

Public Class AddOrAssociateStore

    ''' <summary>
    ''' Set only by the public constructor; used both to filter the store list and as the item on
    ''' the saved stock record.
    ''' </summary>
    Private m_inventoryItemID As Integer
    ''' <summary>
    ''' Set just before the save is attempted, so after a failed save it holds an ID even though the
    ''' dialog stays open.
    ''' </summary>
    Private m_storeID As Integer

    ''' <summary>
    ''' Private so callers must supply an item ID; the public constructor chains here so the
    ''' designer controls exist before the ID is stored.
    ''' </summary>
    Private Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByVal inventoryItemID As Integer)

        Me.New()
        m_inventoryItemID = inventoryItemID

    End Sub

    Private Sub OnFormLoad()

        Try

            LoadStores(m_inventoryItemID)

        Catch ex As Exception

            LogError.Write("System error setting form properties.", "Setting form properties - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)

        End Try


    End Sub

    ''' <summary>
    ''' Called on load and again after a new store is created, so every step must be safe to repeat.
    ''' </summary>
    Private Sub LoadStores(ByVal inventoryItemID As Integer)

        Try

            ' Gets list of stores associated with the inventory item
            Dim associatedStores As List(Of Store) = Store.getAllByInventoryID(inventoryItemID)

            ' Gets list of all stores
            Dim allStores As List(Of Store) = Store.getAllAsObjects()

            ' Gets list of stores not associated with the current inventoryItem
            Dim availableStores As New List(Of Store)()
            ' Set difference by StoreID: with all stores 1, 2, 3 and store 2 already linked, the
            ' lookup offers 1 and 3.
            For Each s As Store In allStores
                If Not associatedStores.Exists(Function(a) a.StoreID = s.StoreID) Then
                    availableStores.Add(s)
                End If
            Next

            ' On an empty result the lookup keeps whatever data source it already had, which is
            ' none on first load.
            If availableStores.Count = 0 Then
                XtraMessageBox.Show("There are no stores that are not already associated with the current inventory item", "Associate Store", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            lueStores.Properties.DataSource = availableStores
            lueStores.Properties.DisplayMember = "StoreDescription"
            lueStores.Properties.ValueMember = "StoreID"

            ' Clearing first stops a reload from adding a second set of columns.
            lueStores.Properties.Columns.Clear()

            'Adds columns to the dropdown
            lueStores.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() { _
                New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StoreID", "Store ID"), _
                New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StoreCode", "Code"), _
                New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StoreDescription", "Description")})

            ' StoreID stays the ValueMember while hidden, so EditValue still holds the ID.
            If lueStores.Properties.Columns("StoreID") IsNot Nothing Then
                lueStores.Properties.Columns("StoreID").Visible = False
            End If


        Catch ex As Exception

            LogError.Write("System error loading stores.", "Loading stores - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)

        End Try

    End Sub

    Private Sub AddStore()

        Try

            ' Calls add / edit dialog to add store and refresh add/associate form
            Using dialog As New AddEditStore(AddEditStore.Operation.Add)

            ' The reload only happens when the add dialog returns OK with a store, so the new
            ' store then shows up as available.
            If dialog.ShowDialog() = DialogResult.OK Then
                Dim newStore As Store = dialog.CurrentStore
                If newStore IsNot Nothing Then

                    LoadStores(m_inventoryItemID)

                    ' Pre-selects newly created store
                    lueStores.EditValue = newStore.StoreID
                End If
            End If
            End Using

            ' Sets check box to associate store.  Checked event triggers setting on other check box to add store.  
            Me.chkAssociateExistingStore.Checked = True

        Catch ex As Exception

            LogError.Write("System error adding a new store.", "Adding a new store - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)

        End Try

    End Sub

    Private Sub SelectStoreAndClose()

        Try

            ' EditValue stays Nothing until the user picks a row.
            If lueStores.EditValue Is Nothing Then
                XtraMessageBox.Show("Please select a store or press cancel.", "Select Store to associate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' Sets private member variable to return selected store to calling code
            m_storeID = CInt(lueStores.EditValue)

            ' Sets new values for store
            Dim newStock As New InvStock()
            ' The new record starts with an empty bin location and every quantity at zero.
            newStock.StoreID = CInt(lueStores.EditValue)
            newStock.InventoryItemID = m_inventoryItemID
            newStock.BinLocation = String.Empty
            newStock.StockQuantity = 0
            newStock.MinimumQuantity = 0
            newStock.MaximumQuantity = 0
            newStock.ReorderQuantity = 0

            ' A non-positive return is treated as failure; the dialog stays open so the user can
            ' pick again or cancel.
            Dim invStockID As Long = InvStock.save(newStock, GlobalApp.UsUserID)
            If invStockID <= 0 Then
                XtraMessageBox.Show("There was an error and the association couldn't be made.", "Associate Store", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            Me.DialogResult = DialogResult.OK
            Me.Close()

        Catch ex As Exception

            LogError.Write("System error selecting an existing store.", "Selecting an existing store - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)

        End Try


    End Sub

    Public ReadOnly Property CurrentStoreID As Integer
        Get

            Return m_storeID

        End Get
    End Property

#Region " Event Handlers "

    Private Sub AddOrAssociateStore_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        OnFormLoad()

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        SelectStoreAndClose()

    End Sub

    ''' <summary>
    ''' Nothing has been saved at this point, because the stock record is only written in
    ''' SelectStoreAndClose.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click

        ' Sets dialogresult to cancel and attempts to avoid saving store assignment
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Unchecking either box checks the other, so exactly one option stays selected.
    ''' </summary>
    Private Sub chkAssociateExistingStore_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAssociateExistingStore.CheckedChanged

        If chkAssociateExistingStore.Checked = True Then
            chkAddNewStore.Checked = False
        Else
            chkAddNewStore.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' AddStore runs each time this box becomes checked. At its end it checks the associate box,
    ''' which clears this box and reruns this handler through the Else branch.
    ''' </summary>
    Private Sub chkAddNewStore_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAddNewStore.CheckedChanged

        If chkAddNewStore.Checked = True Then
            chkAssociateExistingStore.Checked = False
            AddStore()
        Else
            chkAssociateExistingStore.Checked = True
        End If

    End Sub

#End Region

End Class
