' A dialog that adds or edits one inventory line of a job and keeps store stock in step with that
' line's actual quantity. On load it fills the item and unit lookups; in edit mode it also loads
' the saved line and records its actual quantity, store and item as a baseline. Picking an item
' sets the unit and both costs, then loads that item's stores. The Add or Update button validates
' the form, copies the controls into a JobInventory, may ask the user to confirm when the estimate
' exceeds stock, saves, and only then changes stock by the difference from the baseline. The
' dialog closes with OK only after save returns a positive ID.
#Region "Imports"

Imports DevExpress.XtraEditors
Imports Aldatec.Library.NewSecurity.Security
Imports Aldatec.Library.Errors
Imports Aldatec.Library
#End Region

Public Class AddEditJobInventoryForm
#Region "Declarations"

    ''' <summary>
    ''' Set by the constructor. Controls the caption, the button text, whether the saved line is
    ''' loaded, and which save path the button runs.
    ''' </summary>
    Private m_operationType As Operation
    ''' <summary>
    ''' Zero in Add mode until a save succeeds. After a save it holds the ID that save returned.
    ''' </summary>
    Private m_jobInventoryID As Integer
    ''' <summary>
    ''' The job a newly added line is attached to.
    ''' </summary>
    Private m_jobID As Integer
    ''' <summary>
    ''' Created empty on Add and loaded from the database on Edit. It is refilled from the controls
    ''' before each save.
    ''' </summary>
    Private m_jobInventoryInfo As JobInventory
    ''' <summary>
    ''' Set only when the item lookup resolves to an InventoryItem row. While it is zero,
    ''' CalculateIfStockIsEnough approves without reading any stock.
    ''' </summary>
    Private m_selectedInventoryItemID As Integer
    ''' <summary>
    ''' Baseline for UpdateStock. It is zero on Add and when the saved line had no actual quantity,
    ''' so the first save takes the whole actual quantity from stock.
    ''' </summary>
    Private m_initialActualQty As Double
    ''' <summary>
    ''' The store and inventory item as loaded, so their stock can be returned when the line moves.
    ''' </summary>
    Private m_initialStoreID As Integer?
    ''' <summary>
    ''' Zero on Add. It is compared with the saved item only when m_initialStoreID has a value.
    ''' </summary>
    Private m_initialInventoryItemID As Integer

#End Region

#Region "Public Members"

    ''' <summary>
    ''' In Edit mode this holds the ID passed to the constructor. In Add mode it is meaningful only
    ''' after the dialog returns OK.
    ''' </summary>
    Public ReadOnly Property jobInventoryID As Integer
        Get
            Return m_jobInventoryID
        End Get
    End Property

    ''' <summary>
    ''' Holds the object last built or loaded, even when the save did not go through, so callers
    ''' should read it only after an OK result.
    ''' </summary>
    Public ReadOnly Property CurrentJobInventory() As JobInventory
        Get
            Return m_jobInventoryInfo
        End Get
    End Property

    ''' <summary>
    ''' Passed to both public constructors to choose between creating a new line and editing an
    ''' existing one.
    ''' </summary>
    Public Enum Operation As Integer
        Add = 0
        Edit = 1
    End Enum

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Only builds the designer controls. Both public constructors chain through it, so the
    ''' controls exist before any field is set.
    ''' </summary>
    Private Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Add-mode constructor. m_jobInventoryID stays zero.
    ''' </summary>
    Public Sub New(ByVal operationType As Operation, ByVal jobID As Integer)
        Me.New()

        m_operationType = operationType
        m_jobID = jobID
    End Sub

    ''' <summary>
    ''' Edit-mode constructor. The ID is used on load to fetch the saved line.
    ''' </summary>
    Public Sub New(ByVal operationType As Operation, ByVal jobID As Integer, ByVal jobInventoryID As Integer)
        Me.New(operationType, jobID)

        m_jobInventoryID = jobInventoryID
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' The steps run in a fixed order: validate, build, confirm stock, save, then adjust stock.
    ''' Stock is touched only after a positive ID comes back, so a failed save leaves stock
    ''' unchanged. Example: actual 5 with a zero baseline lowers the store's stock by 5.
    ''' </summary>
    Private Sub AddJobInventory()
        Try
            If Not IsFormValid() Then
                Return
            End If

            ' Casting Nothing to DataRow selects the DataRow constructor overload. The JobID is
            ' set right after.
            m_jobInventoryInfo = New JobInventory(CType(Nothing, DataRow))
            m_jobInventoryInfo.JobID = m_jobID

            If Not GetJobInventoryValues(m_jobInventoryInfo) Then
                XtraMessageBox.Show("There was an error when getting the job inventory details.")
                Return
            End If

            'verify stock if necessary
            If Not CalculateIfStockIsEnough() Then
                ' The user answered No to the stock warning, or the check threw. Nothing has been
                ' saved at this point.
                Return
            End If

            ' A positive return value means success. It is narrowed to Integer for the public
            ' property.
            Dim jobInventoryID As Long = JobInventory.save(m_jobInventoryInfo, GlobalApp.UsUserID)
            If jobInventoryID > 0 Then
                m_jobInventoryID = CInt(jobInventoryID)

                'update stock
                UpdateStock(m_initialActualQty, m_jobInventoryInfo)

                ' DialogResult is set before Close so that a caller using ShowDialog receives OK.
                DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                XtraMessageBox.Show("Unable to add Job Inventory at this time")
                ' None keeps the dialog open so the user can try again.
                DialogResult = System.Windows.Forms.DialogResult.None
            End If
        Catch ex As Exception
            ' Errors are reported through LogError and the form stays open. Stock is not changed
            ' if the failure happens before UpdateStock.
            LogError.Write("System error adding Job Inventory.", "Adding Job Inventory - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Stop, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the add path, this needs the line that was loaded on open. It runs the stock
    ''' confirmation only when the actual quantity changed. Example: loaded actual 3, new actual 5,
    ''' so UpdateStock takes 2 more from the store.
    ''' </summary>
    Private Sub UpdateJobInventory()
        Try
            If Not IsFormValid() Then
                Return
            End If

            ' This is Nothing when SetJobInventoryDetails could not load the line, so an edit of a
            ' missing record is refused here.
            If m_jobInventoryInfo Is Nothing Then
                XtraMessageBox.Show("The selected Job Inventory does not exist.", "Update Job Inventory", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Return
            End If

            If Not GetJobInventoryValues(m_jobInventoryInfo) Then
                XtraMessageBox.Show("There was an error when getting the job inventory details.")
                Return
            End If

            'verify stock if necessary
            If m_initialActualQty <> m_jobInventoryInfo.ActualQty Then
                ' This is skipped when the actual quantity is unchanged, so editing only costs or
                ' units never prompts.
                If Not CalculateIfStockIsEnough() Then
                    Return
                End If
            End If

            ' The returned ID replaces m_jobInventoryID before stock is adjusted.
            Dim jobInventoryID As Long = JobInventory.save(m_jobInventoryInfo, GlobalApp.UsUserID)
            If jobInventoryID > 0 Then
                m_jobInventoryID = CInt(jobInventoryID)

                'update stock
                UpdateStock(m_initialActualQty, m_jobInventoryInfo)

                DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                XtraMessageBox.Show("Unable to update job inventory at this time.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                DialogResult = System.Windows.Forms.DialogResult.None
            End If
        Catch ex As Exception
            LogError.Write("System error updating Job Inventory.", "Updating Job Inventory operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Stop, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Fills m_jobInventoryInfo from the controls; both callers pass that same object as the
    ''' argument. An empty or non-numeric box becomes zero rather than Nothing. Money fields are
    ''' parsed as Double and then converted to Decimal. The function returns False only when a
    ''' conversion throws.
    ''' </summary>
    Private Function GetJobInventoryValues(ByRef jobInventoryInfo As JobInventory) As Boolean
        Try
            ' IsFormValid has already ensured an item is selected, so EditValue is not Nothing
            ' here.
            m_jobInventoryInfo.InventoryItemID = CInt(lueInventoryItem.EditValue)
            ' Store and unit stay Nothing when their lookups are empty. IsFormValid, however,
            ' requires a store.
            If lueStores.EditValue IsNot Nothing Then m_jobInventoryInfo.StoreID = CType(lueStores.EditValue, Integer?) Else m_jobInventoryInfo.StoreID = Nothing
            If lueUOMs.EditValue IsNot Nothing Then m_jobInventoryInfo.MeasureUnitID = CType(lueUOMs.EditValue, Integer?) Else m_jobInventoryInfo.MeasureUnitID = Nothing
            ' Example: "abc" fails IsNumeric and is stored as 0, while "2.5" is stored as 2.5.
            If String.IsNullOrEmpty(txtEstQuantity.Text) OrElse Not IsNumeric(txtEstQuantity.EditValue) Then m_jobInventoryInfo.EstQty = CDbl(0) Else m_jobInventoryInfo.EstQty = Double.Parse(CStr(txtEstQuantity.EditValue))
            If String.IsNullOrEmpty(txtEstCost.Text) OrElse Not IsNumeric(txtEstCost.EditValue) Then m_jobInventoryInfo.EstCost = CDec(0) Else m_jobInventoryInfo.EstCost = CDec(Double.Parse(CStr(txtEstCost.EditValue)))
            If String.IsNullOrEmpty(txtEstTotal.Text) OrElse Not IsNumeric(txtEstTotal.EditValue) Then m_jobInventoryInfo.EstTotal = CDec(0) Else m_jobInventoryInfo.EstTotal = CDec(Double.Parse(CStr(txtEstTotal.EditValue)))
            If String.IsNullOrEmpty(txtActQuantity.Text) OrElse Not IsNumeric(txtActQuantity.EditValue) Then m_jobInventoryInfo.ActualQty = CDbl(0) Else m_jobInventoryInfo.ActualQty = Double.Parse(CStr(txtActQuantity.EditValue))
            If String.IsNullOrEmpty(txtActCost.Text) OrElse Not IsNumeric(txtActCost.EditValue) Then m_jobInventoryInfo.ActualCost = CDec(0) Else m_jobInventoryInfo.ActualCost = CDec(Double.Parse(CStr(txtActCost.EditValue)))
            If String.IsNullOrEmpty(txtActTotal.Text) OrElse Not IsNumeric(txtActTotal.EditValue) Then m_jobInventoryInfo.ActualTotal = CDec(0) Else m_jobInventoryInfo.ActualTotal = CDec(Double.Parse(CStr(txtActTotal.EditValue)))

            Return True
        Catch ex As Exception
            LogError.Write("System error getting job labour details.", "Getting job labour details operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Stop, HandledExceptionManager.UserErrorDefaultButton.Default)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs once from Load. Each add button is enabled only if the user has add permission for that
    ''' kind of record. Stores are not loaded here because they depend on the selected item. Any
    ''' exception is swallowed without a message.
    ''' </summary>
    Private Sub DoInitialization()
        Try
            btnAddInventoryItem.Enabled = HasAddPermission("Inventory", 0)
            btnAddStore.Enabled = HasAddPermission("Store", 0)
            btnAddUOM.Enabled = HasAddPermission("MeasureUnit", 0)

            'load combos
            LoadInventoryItems()
            ' An empty item or unit list only shows a message. Initialization then continues with
            ' that lookup unbound.
            LoadUOMs()

            If m_operationType = Operation.Add Then
                Text = "Add Job Inventory"
                btnAddEdit.Text = "&Add"
                ' A zero baseline makes the first save charge the full actual quantity to stock.
                m_initialActualQty = 0
            Else
                Text = "Edit Job Inventory"
                btnAddEdit.Text = "&Update"
                ' Loading the line sets the item lookup, which in turn loads that item's stores
                ' before the saved store is selected.
                SetJobInventoryDetails()
                ' The details are loaded first, so a user without edit permission still sees the
                ' line, just read-only.
                If Not HasEditPermission("JobInventory", 0) Then
                    SetViewOnly()
                End If
            End If
        Catch ex As Exception
            'do not display any error
        End Try
    End Sub

    ''' <summary>
    ''' Only the item and the store are required. Checking stops at the first missing one, which
    ''' gets an error icon and focus. A field that is filled has its error cleared.
    ''' </summary>
    Private Function IsFormValid() As Boolean
        If lueInventoryItem.EditValue Is Nothing Then
            errorProvider.SetError(lueInventoryItem, "Please select a job inventory item.")
            lueInventoryItem.Focus()
            Return False
        Else
            errorProvider.SetError(lueInventoryItem, String.Empty)
        End If

        If lueStores.EditValue Is Nothing Then
            errorProvider.SetError(lueStores, "Please select a store.")
            lueStores.Focus()
            Return False
        Else
            errorProvider.SetError(lueStores, String.Empty)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Loads active items, as the True argument notes. A Nothing or empty result shows a message
    ''' and leaves the lookup as it was.
    ''' </summary>
    Private Sub LoadInventoryItems()
        Try
            Dim inventoryItems As List(Of InventoryItem) = InventoryItem.getActionObjectsByStatus(True)     'load all active items
            If inventoryItems Is Nothing OrElse inventoryItems.Count = 0 Then
                XtraMessageBox.Show("There are no inventory items set in the DB. We cannot continue.", "Load inventory items", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Return
            End If

            lueInventoryItem.Properties.DataSource = inventoryItems
            lueInventoryItem.Properties.DisplayMember = "Description"
            lueInventoryItem.Properties.ValueMember = "InventoryItemID"

            ' Columns are cleared before they are added, so the reload after AddInventoryItem does
            ' not duplicate them.
            lueInventoryItem.Properties.Columns.Clear()
            lueInventoryItem.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("InventoryItemID", "ID"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Description")})
            ' InventoryItemID remains the value member but is hidden from the dropdown.
            If lueInventoryItem.Properties.Columns("InventoryItemID") IsNot Nothing Then lueInventoryItem.Properties.Columns("InventoryItemID").Visible = False
        Catch ex As Exception
            LogError.Write("System error loading inventory item.", "Loading inventory item - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Stop, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' For an item with no stores, this clears the lookup and its selection and returns.
    ''' </summary>
    Private Sub LoadStores(ByVal inventoryItemID As Integer)
        Try
            Dim stores As List(Of Store) = Store.getAllByInventoryID(inventoryItemID)
            If stores Is Nothing OrElse stores.Count = 0 Then
                ' Clearing the selection here makes IsFormValid block saving for an item that has
                ' no stores.
                lueStores.Properties.DataSource = Nothing
                lueStores.EditValue = Nothing
                Return
            End If

            lueStores.Properties.DataSource = stores
            lueStores.Properties.DisplayMember = "StoreDescription"
            lueStores.Properties.ValueMember = "StoreID"

            lueStores.Properties.Columns.Clear()
            lueStores.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StoreID", "Store ID"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StoreCode", "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StoreDescription", "Description")})
            If lueStores.Properties.Columns("StoreID") IsNot Nothing Then lueStores.Properties.Columns("StoreID").Visible = False

            ' Exactly one store is selected automatically. With several stores the user must
            ' choose one.
            If stores.Count = 1 Then lueStores.EditValue = stores(0).StoreID   'automatically select the store
        Catch ex As Exception
            LogError.Write("System error loading stores.", "Loading stores - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Stop, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Same binding pattern as LoadInventoryItems, applied to all measure units. An empty list only
    ''' shows a message.
    ''' </summary>
    Private Sub LoadUOMs()
        Try
            Dim UOMs As List(Of MeasureUnit) = MeasureUnit.getAllAsObjects()
            If UOMs Is Nothing OrElse UOMs.Count = 0 Then
                XtraMessageBox.Show("There are no measure units set in the DB. We cannot continue.", "Load measure units", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Return
            End If

            lueUOMs.Properties.DataSource = UOMs
            lueUOMs.Properties.DisplayMember = "MeasureUnitDescription"
            lueUOMs.Properties.ValueMember = "MeasureUnitID"

            lueUOMs.Properties.Columns.Clear()
            lueUOMs.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MeasureUnitID", "Unit ID"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MeasureUnitCode", "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MeasureUnitDescription", "Description")})
            If lueUOMs.Properties.Columns("MeasureUnitID") IsNot Nothing Then lueUOMs.Properties.Columns("MeasureUnitID").Visible = False
        Catch ex As Exception
            LogError.Write("System error loading measure units.", "Loading measure units - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Stop, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the saved line and shows it in the controls. The initial store and item are recorded
    ''' before any control changes. When the load fails, m_jobInventoryInfo stays Nothing, which
    ''' later blocks UpdateJobInventory.
    ''' </summary>
    Private Sub SetJobInventoryDetails()
        Try
            m_jobInventoryInfo = JobInventory.GetObject(m_jobInventoryID)
            If m_jobInventoryInfo Is Nothing Then
                XtraMessageBox.Show("Could not load job inventory details.")
                ' None keeps the form open even though there is nothing to edit.
                DialogResult = System.Windows.Forms.DialogResult.None
                Return
            End If

            ' When the saved line has no store, this stays Nothing, and UpdateStock will not
            ' return any quantity to an earlier store.
            m_initialStoreID = m_jobInventoryInfo.StoreID
            m_initialInventoryItemID = m_jobInventoryInfo.InventoryItemID

            ' Setting this raises lueInventoryItem_EditValueChanged, which loads the stores and
            ' fills the unit and both costs from the item. The lines below then overwrite those
            ' with the saved values, so this order must be kept.
            lueInventoryItem.EditValue = m_jobInventoryInfo.InventoryItemID
            If m_jobInventoryInfo.StoreID.HasValue Then lueStores.EditValue = m_jobInventoryInfo.StoreID
            If m_jobInventoryInfo.MeasureUnitID.HasValue Then lueUOMs.EditValue = m_jobInventoryInfo.MeasureUnitID

            If m_jobInventoryInfo.EstQty.HasValue Then txtEstQuantity.EditValue = m_jobInventoryInfo.EstQty.Value
            If m_jobInventoryInfo.EstCost.HasValue Then txtEstCost.EditValue = m_jobInventoryInfo.EstCost.Value
            If m_jobInventoryInfo.EstTotal.HasValue Then txtEstTotal.Text = CStr(m_jobInventoryInfo.EstTotal.Value)

            ' The saved actual quantity becomes the baseline for the stock difference. A missing
            ' value counts as 0.
            If m_jobInventoryInfo.ActualQty.HasValue Then
                txtActQuantity.Text = CStr(m_jobInventoryInfo.ActualQty.Value)
                m_initialActualQty = m_jobInventoryInfo.ActualQty.Value
            Else
                m_initialActualQty = 0
            End If

            If m_jobInventoryInfo.ActualCost.HasValue Then txtActCost.Text = CStr(m_jobInventoryInfo.ActualCost.Value)
            If m_jobInventoryInfo.ActualTotal.HasValue Then txtActTotal.Text = CStr(m_jobInventoryInfo.ActualTotal.Value)
        Catch ex As Exception
            LogError.Write("System error loading job inventory details.", "Loading job inventory details operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Stop, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' True means go ahead with the save. The first stock row for the line's store and the selected
    ''' item gives the on-hand quantity, and no rows counts as 0. Only the estimated quantity is
    ''' compared with it. Example: stock 4 and estimate 6 trigger a Yes/No prompt, and No returns
    ''' False. Exceptions also return False.
    ''' </summary>
    Private Function CalculateIfStockIsEnough() As Boolean
        Try
            If m_selectedInventoryItemID <= 0 Then Return True

            Dim qtyOnStock As Double = CDbl(0)
            ' Stock is read for the selected store and item.
            Dim itemStocks As List(Of InvStock) = InvStock.getByStoreAndInventoryId(m_jobInventoryInfo.StoreID.Value, m_selectedInventoryItemID)
            If itemStocks Is Nothing Then
                XtraMessageBox.Show("There was an error and the stock item was not retrieved.", "Retrieve item stock", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                ' A Nothing list is reported to the user, but the save is still allowed.
                Return True
            End If
            ' Only the first stock row is considered.
            If itemStocks.Count > 0 Then qtyOnStock = CDbl(itemStocks(0).StockQuantity)

            'if the estimated quantity is greater than the stock on hand
            Dim estimatedQuantity As Double = CDbl(0)
            ' An empty or unparsable box leaves the estimate at 0, which never exceeds the stock.
            If Not String.IsNullOrEmpty(txtEstQuantity.Text) AndAlso IsNumeric(txtEstQuantity.EditValue) Then Double.TryParse(CStr(txtEstQuantity.EditValue), estimatedQuantity)
            If estimatedQuantity > qtyOnStock Then
                If XtraMessageBox.Show("Your estimated quantity is greater than the current number in stock!" & Environment.NewLine & "Are you sure you wish to continue?", "Estimated Qty > Stock", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Return False
            End If

            Return True
        Catch ex As Exception
            LogError.Write("System error calculating if stock is enough.", "Calculating if stock is enough - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Stop, HandledExceptionManager.UserErrorDefaultButton.Default)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Recomputes the estimated total on every change to the estimated quantity or cost. Blank or
    ''' non-numeric inputs count as 0. Example: 2 × 3.333 = 6.666, which rounds to 6.67.
    ''' </summary>
    Private Sub CalculateTotalEstimatedValue()
        Try
            'calculate total = est quantity * est cost
            Dim estQuantity As Double = CDbl(0)
            Dim estCost As Double = CDbl(0)
            If Not String.IsNullOrEmpty(txtEstQuantity.Text) AndAlso IsNumeric(txtEstQuantity.EditValue) Then Double.TryParse(CStr(txtEstQuantity.EditValue), estQuantity)
            If Not String.IsNullOrEmpty(txtEstCost.Text) AndAlso IsNumeric(txtEstCost.EditValue) Then Double.TryParse(CStr(txtEstCost.EditValue), estCost)

            Dim total As Double = Math.Round(estQuantity * estCost, 2)
            txtEstTotal.EditValue = total
        Catch ex As Exception
            LogError.Write("System error calculating total estimated value.", "Calculating total estimated value - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Stop, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors CalculateTotalActualValue's estimated counterpart for the actual quantity and cost.
    ''' Example: 4 × 1.5 gives 6.
    ''' </summary>
    Private Sub CalculateTotalActualValue()
        Try
            'calculate total = act quantity * act cost
            Dim actQuantity As Double = CDbl(0)
            Dim actCost As Double = CDbl(0)
            If Not String.IsNullOrEmpty(txtActQuantity.Text) AndAlso IsNumeric(txtActQuantity.EditValue) Then Double.TryParse(CStr(txtActQuantity.EditValue), actQuantity)
            If Not String.IsNullOrEmpty(txtActCost.Text) AndAlso IsNumeric(txtActCost.EditValue) Then Double.TryParse(CStr(txtActCost.EditValue), actCost)

            Dim total As Double = Math.Round(actQuantity * actCost, 2)
            txtActTotal.EditValue = total
        Catch ex As Exception
            LogError.Write("System error calculating total actual value.", "Calculating total actual value - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Stop, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' After the item dialog returns OK, the item list is reloaded and the new item selected.
    ''' Selecting it runs the item change handler, which sets the unit, the costs and the stores.
    ''' </summary>
    Private Sub AddInventoryItem()
        'call the Add InventoryItem Edit form at this point
        Dim addInventoryItemForm As New AddEditInventoryItemForm(AddEditInventoryItemForm.Operation.Add)
        If addInventoryItemForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim inventoryItem As InventoryItem = addInventoryItemForm.CurrentInventoryItem

            'reload inventory items and select currently added one
            LoadInventoryItems()
            lueInventoryItem.EditValue = inventoryItem.InventoryItemID
        End If
    End Sub

    ''' <summary>
    ''' The unit list is reloaded and the new unit selected only when the dialog returns OK and
    ''' supplies a unit.
    ''' </summary>
    Private Sub AddUOM()
        'call the Add UOM edit form at this point
        Dim addUOM As New AddEditMeasureUnit(AddEditMeasureUnit.Operation.Add)
        If addUOM.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim newUOM As MeasureUnit = addUOM.CurrentMeasureUnit
            If newUOM IsNot Nothing Then
                LoadUOMs()
                lueUOMs.EditValue = newUOM.MeasureUnitID
            End If
        End If
    End Sub

    ''' <summary>
    ''' Store choices depend on the item, so an item must be chosen before a store can be added or
    ''' associated with it.
    ''' </summary>
    Private Sub AddStore()
        Try
            If lueInventoryItem.EditValue Is Nothing Then
                XtraMessageBox.Show("Please select an inventory item before adding a new store", "Add store", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            'save selected inventory item ID
            Dim selectedInventoryItemID As Integer = CInt(lueInventoryItem.EditValue)

            Dim addStoreForm As New AddOrAssociateStore(selectedInventoryItemID)
            If addStoreForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                'reload stores and select currently added one
                Dim selectedStoreID As Integer = addStoreForm.CurrentStoreID
                ' The reload may auto-select a single store. The next line then selects the store
                ' the dialog returned in any case.
                LoadStores(selectedInventoryItemID)
                lueStores.EditValue = selectedStoreID
            End If
        Catch ex As Exception
            LogError.Write("System error associating store.", "Associating store - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Stop, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Called only after a successful save. It moves stock by the change in actual quantity.
    ''' Example with the same store: 3 to 5 lowers stock by 2, and 5 to 3 raises it by 2. Example
    ''' when the store or item changed: the old store gets 3 back, the baseline resets to 0, and the
    ''' new store loses the full 5. Negative stock only triggers a warning and is still written.
    ''' </summary>
    Private Sub UpdateStock(ByVal initialActualQty As Double, ByVal jobInventoryInfo As JobInventory)
        Dim actualQty As Double
        Try
            'the stock should be updated only if the actual quantity has suffered changes
            If jobInventoryInfo.ActualQty.HasValue Then actualQty = jobInventoryInfo.ActualQty.Value
            ' When the line moved to another store or item, the old one gets its quantity back and
            ' the new one is charged the full actual quantity.
            If m_initialStoreID.HasValue AndAlso (m_initialStoreID.Value <> jobInventoryInfo.StoreID.Value OrElse m_initialInventoryItemID <> jobInventoryInfo.InventoryItemID) Then
                ' Nothing is returned when the loaded line had no actual quantity.
                If initialActualQty <> 0 Then ReturnStock(m_initialStoreID.Value, m_initialInventoryItemID, initialActualQty)
                ' The new store or item gets no credit for the old baseline.
                initialActualQty = 0
            End If
            Dim difference As Object = actualQty - initialActualQty
            ' An unchanged quantity skips the stock lookup and the write entirely.
            If difference = 0 Then
                Return
            End If

            'retrieve inventory item stock
            Dim itemStock As InvStock = GetStoreStock(jobInventoryInfo.StoreID.Value, jobInventoryInfo.InventoryItemID)
            ' GetStoreStock has already told the user. The saved line stays as it is.
            If itemStock Is Nothing Then Return
            itemStock.StockQuantity = CDbl(itemStock.StockQuantity - difference)
            If itemStock.StockQuantity < 0 Then XtraMessageBox.Show("Stock on the current store is negative!", "Negative stock", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ' The new quantity is written to the first stock row for the store and item.
            InvStock.updateStockQty(itemStock.InvStockID, itemStock.StockQuantity)
        Catch ex As Exception
            LogError.Write("System error updating inventory item stock.", "Inventory item stock - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Stop, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Adds qty back to the first stock row for the store and item. When no row is found,
    ''' GetStoreStock shows a message and nothing changes.
    ''' </summary>
    Private Sub ReturnStock(ByVal storeID As Integer, ByVal inventoryItemID As Integer, ByVal qty As Double)
        Dim itemStock As InvStock = GetStoreStock(storeID, inventoryItemID)
        If itemStock IsNot Nothing Then InvStock.updateStockQty(itemStock.InvStockID, CDbl(itemStock.StockQuantity + qty))
    End Sub

    ''' <summary>
    ''' The stock row of the item in the store; only the first row returned is adjusted. Without
    ''' one, the user is told and Nothing is returned.
    ''' </summary>
    Private Function GetStoreStock(ByVal storeID As Integer, ByVal inventoryItemID As Integer) As InvStock
        Dim itemStocks As List(Of InvStock) = InvStock.getByStoreAndInventoryId(storeID, inventoryItemID)
        If itemStocks Is Nothing OrElse itemStocks.Count = 0 Then
            XtraMessageBox.Show("There was an error and the stock was not updated!", "Update Stock", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return Nothing
        End If
        Return itemStocks(0)
    End Function

    ''' <summary>
    ''' The lookups are made read-only and lose their dropdown buttons. The quantity and cost boxes
    ''' are locked, and disabling btnAddEdit prevents any save.
    ''' </summary>
    Public Sub SetViewOnly()
        lueInventoryItem.Properties.ReadOnly = True
        lueInventoryItem.Properties.Buttons.Clear()

        lueStores.Properties.ReadOnly = True
        lueStores.Properties.Buttons.Clear()

        lueUOMs.Properties.ReadOnly = True
        lueUOMs.Properties.Buttons.Clear()

        txtEstQuantity.Properties.ReadOnly = True
        txtEstCost.Properties.ReadOnly = True

        txtActQuantity.Properties.ReadOnly = True
        txtActCost.Properties.ReadOnly = True

        btnAddEdit.Enabled = False
    End Sub

#End Region

#Region "Control Events"

    ''' <summary>
    ''' All loading happens here rather than in the constructor, after the designer controls exist.
    ''' </summary>
    Private Sub AddEditJobInventoryForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        DoInitialization()
    End Sub

    ''' <summary>
    ''' The mode set in the constructor decides which save path runs.
    ''' </summary>
    Private Sub btnAddEdit_Click(sender As Object, e As EventArgs) Handles btnAddEdit.Click
        If m_operationType = Operation.Add Then
            AddJobInventory()
        Else
            UpdateJobInventory()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnAddInventoryItem_Click(sender As Object, e As EventArgs) Handles btnAddInventoryItem.Click
        AddInventoryItem()
    End Sub

    Private Sub btnAddUOM_Click(sender As Object, e As EventArgs) Handles btnAddUOM.Click
        AddUOM()
    End Sub

    Private Sub btnAddStore_Click(sender As Object, e As EventArgs) Handles btnAddStore.Click
        AddStore()
    End Sub

    ''' <summary>
    ''' Either estimated input refreshes the estimated total.
    ''' </summary>
    Private Sub txtEstQuantity_EditValueChanged(sender As Object, e As EventArgs) Handles txtEstQuantity.EditValueChanged
        CalculateTotalEstimatedValue()
    End Sub

    Private Sub txtEstCost_EditValueChanged(sender As Object, e As EventArgs) Handles txtEstCost.EditValueChanged
        CalculateTotalEstimatedValue()
    End Sub

    ''' <summary>
    ''' This one handler serves both actual inputs, so the actual total stays in step with each of
    ''' them.
    ''' </summary>
    Private Sub txtActualQuantity_EditValueChanged(sender As Object, e As EventArgs) Handles txtActCost.EditValueChanged, txtActQuantity.EditValueChanged
        CalculateTotalActualValue()
    End Sub

    ''' <summary>
    ''' Choosing an item records its ID for the stock check, applies the item's unit, and writes its
    ''' cost into both cost boxes, replacing any typed cost. It then enables the store and unit
    ''' lookups and loads the item's stores. The cost changes in turn recompute both totals.
    ''' </summary>
    Private Sub lueInventoryItem_EditValueChanged(sender As Object, e As EventArgs) Handles lueInventoryItem.EditValueChanged
        Try
            If lueInventoryItem.EditValue Is Nothing Then
                Return
            End If

            Dim inventoryItem As InventoryItem = TryCast(lueInventoryItem.GetSelectedDataRow, InventoryItem)
            ' A value that does not resolve to an InventoryItem row leaves the previous selection
            ' and ID in place.
            If inventoryItem Is Nothing Then Return
            m_selectedInventoryItemID = inventoryItem.InventoryItemID   'save selected inventory item ID

            lueUOMs.EditValue = inventoryItem.MeasureUnitID

            txtEstCost.EditValue = inventoryItem.Cost
            txtActCost.EditValue = inventoryItem.Cost

            lueStores.Enabled = True
            lueUOMs.Enabled = True
            LoadStores(inventoryItem.InventoryItemID)       'load respective stores for selected item
        Catch ex As Exception
            LogError.Write("System error loading inventory item details.", "Loading inventory item details - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Stop, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#End Region

End Class
