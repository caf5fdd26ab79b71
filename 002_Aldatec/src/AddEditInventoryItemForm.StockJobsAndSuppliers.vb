' Supports the inventory item editor's store stock, suppliers and jobs tabs, its event handlers
' and its lookup combos. The stock and supplier grids share one refresh pattern: reuse the
' DataTable already bound to the grid or build one with a fixed column set, clear its rows, refill
' it from the data layer, then bind it again. Add and edit open a modal dialog keyed by
' m_inventoryItemID and reload the grid only when that dialog returns OK, while delete reloads
' after a Yes confirmation. Selecting a tab loads that tab's data again each time. Exceptions are
' caught inside each method and shown to the user rather than rethrown, through LogError.Write or,
' in the lookup loaders, a plain message box.
Imports System.Windows.Forms.VisualStyles
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.Errors

Partial Public Class AddEditInventoryItemForm
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Members"

#End Region

#Region "Inventory Item Stock"

    ''' <summary>
    ''' Shows the item's total quantity on stock in txtQtyOnStock.
    ''' InvStock.LoadInventoryItemQtyOnStock reports success through its Boolean result. On failure
    ''' the user sees an error and the box is reset to 0; on success the box shows the quantity as
    ''' text.
    ''' </summary>
    Private Sub LoadInventoryItemQtyOnStock(ByVal inventoryItemID As Integer)

        Try

            Dim qtyOnStock As Double = 0
            Dim retVal As Boolean = InvStock.LoadInventoryItemQtyOnStock(inventoryItemID, qtyOnStock)
            If Not retVal Then
                XtraMessageBox.Show("There was an error and the stock item was not retrieved.", "Retrieve item stock", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Assigning the integer 0 to Text relies on VB's implicit conversion, so the box
                ' shows "0".
                txtQtyOnStock.Text = 0
                Return
            End If
            'set the values
            txtQtyOnStock.Text = qtyOnStock.ToString()

        Catch ex As Exception

            ' On an exception the box keeps whatever text it had before the call.
            LogError.Write("System error loading inventory item qty on stock.",
                            "Loading inventory item qty on stock - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Opens the stock dialog in Add mode for the current item and refreshes the stock grid only if
    ''' the dialog returns OK, so Cancel leaves the grid untouched.
    ''' </summary>
    Private Sub AddInventoryItemStock()

        Try

            Dim frm As AddEditInventaryItemStock = New AddEditInventaryItemStock(AddEditInventaryItemStock.Operation.Add, m_inventoryItemID)
            Dim retVal = frm.ShowDialog()
            ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is
            ' disposed here explicitly after its result has been captured.
            frm.Dispose()

            If retVal = DialogResult.OK Then
                LoadInventoryItemStock()
            End If

        Catch ex As Exception

            LogError.Write("System error adding a new inventory item stock.",
                            "Adding a new inventory item stock - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

    ''' <summary>
    ''' Edits at most one record, the first selected row, because the loop always exits after its
    ''' first pass. For example, with rows 3 and 5 selected only row 3 is considered, and if row 3
    ''' has no valid InvStockID no dialog opens at all.
    ''' </summary>
    Private Sub EditInventoryItemStock()

        Try

            Dim selectedRows() As Integer = bgvInvStock.GetSelectedRows()
            Dim invStockID = 0

            If selectedRows.Length > 0 Then

                For Each rowHandle In selectedRows

                    ' TryParse leaves invStockID at 0 when the cell is blank or not numeric, which
                    ' then fails the positive-ID check below.
                    Integer.TryParse(CStr(bgvInvStock.GetRowCellValue(rowHandle, "InvStockID")), invStockID)

                    ' Only positive IDs are treated as existing stock records.
                    If invStockID > 0 Then

                        Dim frm As AddEditInventaryItemStock = New AddEditInventaryItemStock(AddEditInventaryItemStock.Operation.Edit, m_inventoryItemID, invStockID)
                        Dim retVal = frm.ShowDialog()
                        frm.Dispose()

                        If retVal = DialogResult.OK Then
                            LoadInventoryItemStock()
                        End If

                    End If

                    ' This unconditional exit limits the action to the first selected row, whether
                    ' or not its ID was usable.
                    Exit For

                Next rowHandle

            End If

        Catch ex As Exception

            LogError.Write("System error editing inventory item stock.",
                            "Editing inventory item stock - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

    ''' <summary>
    ''' Deletes the stock record in the first selected row after a Yes/No confirmation. Answering No
    ''' returns at once, without deleting or reloading.
    ''' </summary>
    Private Sub DeleteInventoryItemStock()

        Try

            Dim selectedRows() As Integer = bgvInvStock.GetSelectedRows()
            Dim invStockID = 0

            If selectedRows.Length > 0 Then

                For Each rowHandle In selectedRows

                    Integer.TryParse(CStr(bgvInvStock.GetRowCellValue(rowHandle, "InvStockID")), invStockID)

                    If invStockID > 0 Then

                        Dim answer = XtraMessageBox.Show("Are you sure you want to delete selected inventory item stock?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                        If answer = DialogResult.No Then Return

                        ' If this call throws, the success message and the reload are skipped and
                        ' the Catch block reports the error instead.
                        InvStock.delete(invStockID)

                        XtraMessageBox.Show("Inventory item stock deleted!")

                        LoadInventoryItemStock()

                    End If

                    Exit For

                Next rowHandle

            End If

        Catch ex As Exception

            LogError.Write("System error deleting inventory item stock.",
                            "Deleting inventory item stock - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Builds an empty table whose column names must match both the grid's column field names and
    ''' the names that AddInvStockToDataSource writes. Returns Nothing on an exception, which
    ''' LoadInventoryItemStock checks before using the table.
    ''' </summary>
    Private Function CreateInventoryItemStockDataSource() As DataTable

        Try

            Dim dt As DataTable = New DataTable("InventoryItemStock")
            dt.Columns.Add(New DataColumn("InvStockID", Type.GetType("System.Int32")))
            dt.Columns.Add(New DataColumn("StoreID", Type.GetType("System.Int32")))
            dt.Columns.Add(New DataColumn("StoreCode", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("StoreDescription", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("BinLocation", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("StockQuantity", Type.GetType("System.Double")))
            dt.Columns.Add(New DataColumn("MinimumQuantity", Type.GetType("System.Double")))
            dt.Columns.Add(New DataColumn("MaximumQuantity", Type.GetType("System.Double")))
            dt.Columns.Add(New DataColumn("ReorderQuantity", Type.GetType("System.Double")))
            Return dt

        Catch ex As Exception

            LogError.Write("System error creating data source for inventory item stock.",
                            "Creating data source for inventory item stock - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Copies one stock record and its store's code and description into a new row of dt. Returns
    ''' False after reporting any exception, so the caller can stop. For example, a Nothing
    ''' storeInfo raises a NullReferenceException on the StoreCode read.
    ''' </summary>
    Private Function AddInvStockToDataSource(ByRef dt As DataTable, invStockInfo As InvStock, storeInfo As Store) As Boolean

        Try

            Dim dr = dt.NewRow()
            dr("InvStockID") = invStockInfo.InvStockID
            dr("StoreID") = invStockInfo.StoreID
            dr("StoreCode") = storeInfo.StoreCode
            dr("StoreDescription") = storeInfo.StoreDescription
            ' An empty or Nothing bin location leaves the cell as DBNull rather than an empty
            ' string, so the grid shows a blank cell.
            If Not String.IsNullOrEmpty(invStockInfo.BinLocation) Then dr("BinLocation") = invStockInfo.BinLocation
            dr("StockQuantity") = invStockInfo.StockQuantity
            dr("MinimumQuantity") = invStockInfo.MinimumQuantity
            dr("MaximumQuantity") = invStockInfo.MaximumQuantity
            dr("ReorderQuantity") = invStockInfo.ReorderQuantity
            ' The row joins the table only after every field is set, so a failure above leaves no
            ' partial row behind.
            dt.Rows.Add(dr)
            Return True

        Catch ex As Exception

            LogError.Write("System error creating data source for inventory item stock.",
                            "Creating data source for inventory item stock - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Refreshes the stock grid for m_inventoryItemID. It takes the item ID from the field rather
    ''' than from a parameter, unlike the supplier and job loaders. Each stock record is paired with
    ''' its Store before being appended, and the table is then bound to gcInvStock.
    ''' </summary>
    Private Sub LoadInventoryItemStock()

        Try

            ' After the first successful load the grid already holds a DataTable, so that same
            ' instance is reused instead of building a new schema.
            Dim dt = TryCast(gcInvStock.DataSource, DataTable)
            If dt Is Nothing Then

                dt = CreateInventoryItemStockDataSource()
                If dt Is Nothing Then

                    XtraMessageBox.Show("There was an error and the inventory item stock data source was not loaded", "Load inv item stock", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Return

                End If

            End If

            ' When dt is the table already bound to the grid, clearing it empties the grid right
            ' away. A later failure therefore leaves the grid showing only the rows added before
            ' the failure.
            dt.Rows.Clear()

            Dim result = InvStock.getAllByInventoryItem(m_inventoryItemID)

            If result IsNot Nothing AndAlso result.Count > 0 Then

                For Each invStockInfo In result

                    ' Makes one Store lookup per stock record, so N stock rows mean N separate
                    ' calls.
                    Dim storeInfo = Store.GetObject(invStockInfo.StoreID)
                    Dim ret = AddInvStockToDataSource(dt, invStockInfo, storeInfo)

                    ' Stops at the first row that fails to copy. AddInvStockToDataSource has
                    ' already reported that error, and the rebind below is skipped.
                    If Not ret Then
                        Return
                    End If

                Next

            End If

            ' On the first load this binds the new table; on later loads it reassigns the same
            ' instance.
            gcInvStock.DataSource = dt

        Catch ex As Exception

            LogError.Write("System error loading inventory item stock.",
                            "Loading inventory item stock - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

#End Region

#Region "Inventory item jobs"

    ''' <summary>
    ''' Fetches the jobs that use the item as a DataSet and has GridExUtils turn it into a table for
    ''' the jobs grid. The grid is rebound only when the helper returns True; otherwise it keeps its
    ''' previous data.
    ''' </summary>
    Private Sub LoadInventoryItemJobs(ByVal inventoryItemID As Integer)

        Try

            ' The Using block disposes the fetched DataSet once the helper has produced the table
            ' and the grid has been bound.
            Using ds As DataSet = JobExtended.SelectAll_ByInventoryItemID(inventoryItemID)

                Dim dtCreatedInsideGridView As DataTable = Nothing

                If GridExUtils.LoadJobsInsideGridViewData_ForInventoryItemJobsGrid(ds, dtCreatedInsideGridView) Then

                    ' DataMember is cleared first so that no member name left from an earlier
                    ' binding is applied to the new table.
                    gcJobs.DataMember = Nothing
                    gcJobs.DataSource = dtCreatedInsideGridView

                End If

            End Using

        Catch ex As Exception

            LogError.Write("System error loading inventory item jobs.",
                            "Loading inventory item jobs. - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

#End Region

#Region "Inventory Item Suppliers"

    ''' <summary>
    ''' Supplier counterpart of AddInventoryItemStock. It opens the supplier dialog in Add mode and
    ''' reloads the supplier grid only when the result is OK.
    ''' </summary>
    Private Sub AddInventoryItemSupplier()

        Try

            Dim frm As AddEditInventaryItemSupplierForm = New AddEditInventaryItemSupplierForm(AddEditInventaryItemSupplierForm.Operation.Add, m_inventoryItemID)
            Dim retVal = frm.ShowDialog()
            frm.Dispose()

            If retVal = DialogResult.OK Then
                LoadInventoryItemSuppliers(m_inventoryItemID)
            End If

        Catch ex As Exception

            LogError.Write("System error adding a new inventory item suppliers.",
                            "Adding a new inventory item suppliers - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

    ''' <summary>
    ''' Edits only the supplier link in the first selected row, using the same parse, positive-ID
    ''' check and first-pass exit as EditInventoryItemStock.
    ''' </summary>
    Private Sub EditInventoryItemSupplier()

        Try

            Dim selectedRows() As Integer = bgvSuppliers.GetSelectedRows()
            Dim inventoryItemSupplierId = 0

            If selectedRows.Length > 0 Then

                For Each rowHandle In selectedRows

                    ' A blank or non-numeric cell leaves inventoryItemSupplierId at 0, so no
                    ' dialog opens.
                    Integer.TryParse(CStr(bgvSuppliers.GetRowCellValue(rowHandle, "InventoryItemSupplierID")), inventoryItemSupplierId)

                    If inventoryItemSupplierId > 0 Then

                        Dim frm As AddEditInventaryItemSupplierForm = New AddEditInventaryItemSupplierForm(AddEditInventaryItemSupplierForm.Operation.Edit, m_inventoryItemID, inventoryItemSupplierId)
                        Dim retVal = frm.ShowDialog()
                        frm.Dispose()

                        If retVal = DialogResult.OK Then
                            LoadInventoryItemSuppliers(m_inventoryItemID)
                        End If

                    End If

                    Exit For

                Next rowHandle

            End If

        Catch ex As Exception

            LogError.Write("System error editing inventory item supplier.",
                            "Editing inventory item supplier - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

    ''' <summary>
    ''' Deletes the supplier link in the first selected row after a Yes/No confirmation. Answering
    ''' No returns without deleting or reloading, and an exception in the delete skips the message
    ''' and the reload.
    ''' </summary>
    Private Sub DeleteInventoryItemSupplier()

        Try

            Dim selectedRows() As Integer = bgvSuppliers.GetSelectedRows()
            Dim inventoryItemSupplierId = 0

            If selectedRows.Length > 0 Then

                For Each rowHandle In selectedRows

                    Integer.TryParse(CStr(bgvSuppliers.GetRowCellValue(rowHandle, "InventoryItemSupplierID")), inventoryItemSupplierId)

                    If inventoryItemSupplierId > 0 Then

                        Dim answer = XtraMessageBox.Show("Are you sure you want to delete selected inventory item supplier?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                        If answer = DialogResult.No Then Return

                        InventoryItemSupplier.delete(inventoryItemSupplierId)

                        XtraMessageBox.Show("Inventory item supplier deleted!")

                        LoadInventoryItemSuppliers(m_inventoryItemID)

                    End If

                    Exit For

                Next rowHandle

            End If

        Catch ex As Exception

            LogError.Write("System error deleting inventory item supplier.",
                            "Deleting inventory item supplier - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

    ''' <summary>
    ''' Builds the supplier grid's seven-column table. Its column names must match the grid's field
    ''' names and the source columns that AddInventoryItemSupplierToDataSource reads. Returns
    ''' Nothing on an exception.
    ''' </summary>
    Private Function CreateInventoryItemSuppliersDataSource() As DataTable

        Try

            Dim dt As DataTable = New DataTable("InventoryItemSuppliers")
            dt.Columns.Add(New DataColumn("InventoryItemSupplierID", Type.GetType("System.Int32")))
            dt.Columns.Add(New DataColumn("SupplierID", Type.GetType("System.Int32")))
            dt.Columns.Add(New DataColumn("InventoryItemID", Type.GetType("System.Int32")))
            dt.Columns.Add(New DataColumn("SupplierPartNumber", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("Cost", Type.GetType("System.Double")))
            dt.Columns.Add(New DataColumn("Prefered", Type.GetType("System.Boolean")))
            dt.Columns.Add(New DataColumn("Name", Type.GetType("System.String")))
            Return dt

        Catch ex As Exception

            LogError.Write("System error creating data source for inventory item suppliers.",
                            "Creating data source for inventory item suppliers - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Copies seven columns by name from a row returned by SelectAllByInventoryItemID_WithDetails.
    ''' Values, including DBNull, are copied as they are. A source row that lacks one of these
    ''' columns raises an exception, which is reported, and the method returns False.
    ''' </summary>
    Private Function AddInventoryItemSupplierToDataSource(ByRef dt As DataTable, row As DataRow) As Boolean

        Try

            Dim dr = dt.NewRow()
            dr("InventoryItemSupplierID") = row("InventoryItemSupplierID")
            dr("SupplierID") = row("SupplierID")
            dr("InventoryItemID") = row("InventoryItemID")
            dr("SupplierPartNumber") = row("SupplierPartNumber")
            dr("Cost") = row("Cost")
            dr("Prefered") = row("Prefered")
            dr("Name") = row("Name")
            dt.Rows.Add(dr)
            Return True

        Catch ex As Exception

            LogError.Write("System error creating data source for inventory item suppliers.",
                            "Creating data source for inventory item suppliers - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Refreshes the supplier grid for the given item. It reuses or creates the bound table, clears
    ''' it, and copies the detailed supplier rows into it before rebinding.
    ''' </summary>
    Private Sub LoadInventoryItemSuppliers(ByVal inventoryItemID As Integer)

        Try

            Dim dt = TryCast(gcSuppliers.DataSource, DataTable)
            If dt Is Nothing Then

                dt = CreateInventoryItemSuppliersDataSource()
                If dt Is Nothing Then

                    XtraMessageBox.Show("There was an error and the inventory item suppliers data source was not loaded", "Load inv item suppliers", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Return

                End If

            End If

            dt.Rows.Clear()

            ' The rows are copied into dt rather than binding the fetched table directly, so
            ' disposing the fetched table at the end of the Using block does not affect the grid.
            Using dtsuppliers = InventoryItemSupplier.SelectAllByInventoryItemID_WithDetails(inventoryItemID)

                If dtsuppliers IsNot Nothing AndAlso dtsuppliers.Rows.Count > 0 Then

                    For Each row As DataRow In dtsuppliers.Rows
                        Dim ret = AddInventoryItemSupplierToDataSource(dt, row)
                        ' Returning inside the Using block still disposes the fetched table, but
                        ' the rebind below is skipped.
                        If Not ret Then
                            Return
                        End If
                    Next

                End If

            End Using

            gcSuppliers.DataSource = dt

        Catch ex As Exception

            LogError.Write("System error loading inventory item suppliers.",
                            "Loading inventory item suppliers - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' All form setup is done by DoInitialization when the form loads.
    ''' </summary>
    Private Sub AddEditInventoryItemForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        DoInitialization()

    End Sub

    ''' <summary>
    ''' Once an item has been added during this session, closing the form by any route reports OK.
    ''' For example, btnCancel sets Cancel and then calls Close, and this handler replaces Cancel
    ''' with OK, so the caller knows to refresh.
    ''' </summary>
    Private Sub AddEditInventoryItemForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If CurrentInventoryItemAdded Then
            Me.DialogResult = DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' The same button either creates or updates the item, depending on m_operationType.
    ''' </summary>
    Private Sub btnAddEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddEdit.Click

        If m_operationType = Operation.Add Then

            AddInventoryItem()

        Else

            UpdateInventoryItem()

        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Setting DialogResult alone does not close a form shown modelessly, so Close is also
        ' called.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub btnAddInventoryType_Click(sender As Object, e As EventArgs) Handles btnAddInventoryType.Click

        AddInventoryType()

    End Sub

    Private Sub btnAddUOM_Click(sender As Object, e As EventArgs) Handles btnAddUOM.Click

        AddUOM()

    End Sub

    Private Sub btnAddManufacturer_Click(sender As Object, e As EventArgs) Handles btnAddManufacturer.Click

        AddManufacturer()

    End Sub

    Private Sub btnAddTax_Click(sender As Object, e As EventArgs) Handles btnAddTax.Click

        AddTaxCode()

    End Sub

    ''' <summary>
    ''' Reloads the data for the selected tab on every visit, so returning to a tab fetches fresh
    ''' data. Tabs other than these three load nothing here.
    ''' </summary>
    Private Sub Tabs_SelectedPageChanged(sender As Object, e As DevExpress.XtraLayout.LayoutTabPageChangedEventArgs) Handles Tabs.SelectedPageChanged

        If e.Page Is tabStore Then

            LoadInventoryItemStock()

        ElseIf e.Page Is tabSupplier Then

            LoadInventoryItemSuppliers(m_inventoryItemID)

        ElseIf e.Page Is tabJob Then

            LoadInventoryItemJobs(m_inventoryItemID)

        End If

    End Sub

    ''' <summary>
    ''' Opens a modeless job editor for each selected row that has a nonzero JobID found by
    ''' Job.GetObject, so selecting three valid jobs opens three windows. The grid view and row
    ''' handle are passed to each editor along with the job ID.
    ''' </summary>
    Private Sub gvJobs_DoubleClick(sender As Object, e As EventArgs) Handles gvJobs.DoubleClick

        Try

            Cursor.Current = Cursors.WaitCursor

            Dim dt As DataTable = TryCast(gvJobs.GridControl.DataSource, DataTable)

            ' There is nothing to open when the grid has no table bound or the table is empty.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Return
            End If

            Dim selectedRows() As Integer = gvJobs.GetSelectedRows()

            Dim jobId = 0

            For Each rowHandle In selectedRows

                ' Rows whose JobID cell does not parse are skipped.
                If Integer.TryParse(CStr(gvJobs.GetRowCellValue(rowHandle, "JobID")), jobId) Then

                    ' A parsed JobID of 0 does not refer to a job, so that row is skipped.
                    If jobId = 0 Then
                        Continue For
                    End If

                    Dim objJob = Job.GetObject(jobId)

                    If objJob IsNot Nothing Then


                        Dim jobFrm As frmJob = New frmJob(jobId, frmJob.Operation.Edit, gvJobs, rowHandle)

                        ' The editor is shown modelessly, so its result can only be observed when
                        ' it closes; this handler reloads the jobs grid at that point.
                        AddHandler jobFrm.FormClosed, New FormClosedEventHandler(AddressOf AddEditJobFormClosed)

                        jobFrm.Show()

                    End If

                End If

            Next rowHandle

        Catch ex As Exception

            LogError.Write("System error loading job details.",
                            "Loading job details - operation was interrupted due to a system error.",
                            "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Reloads the jobs grid only when the closing job editor's DialogResult is OK. Any other
    ''' sender, or any other result, changes nothing.
    ''' </summary>
    Private Sub AddEditJobFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)

        Try

            Dim frm As frmJob = TryCast(sender, frmJob)

            If frm IsNot Nothing Then

                If frm.DialogResult = DialogResult.OK Then
                    LoadInventoryItemJobs(m_inventoryItemID)
                End If

            End If

        Catch ex As Exception

            LogError.Write("System error loading jobs.",
                               "Loading jobs - operation was interrupted due to a system error.",
                               "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error)


        End Try

    End Sub

    ''' <summary>
    ''' The toolbar buttons and grid double-clicks below only forward to the add, edit, delete and
    ''' load routines above.
    ''' </summary>
    Private Sub bbiAddInvStock_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddInvStock.ItemClick

        AddInventoryItemStock()

    End Sub

    Private Sub bbiEditInvStock_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditInvStock.ItemClick

        EditInventoryItemStock()

    End Sub

    Private Sub bbiDeleteInvStock_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteInvStock.ItemClick

        DeleteInventoryItemStock()

    End Sub

    Private Sub bbiRefreshInvStock_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefreshInvStock.ItemClick

        LoadInventoryItemStock()

    End Sub

    ''' <summary>
    ''' Double-clicking the stock grid behaves like the Edit button, so it acts on the first
    ''' selected row.
    ''' </summary>
    Private Sub bgvInvStock_DoubleClick(sender As Object, e As EventArgs) Handles bgvInvStock.DoubleClick

        EditInventoryItemStock()

    End Sub

    Private Sub bbiAddSupplier_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddSupplier.ItemClick

        AddInventoryItemSupplier()

    End Sub

    Private Sub bbiEditSupplier_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditSupplier.ItemClick

        EditInventoryItemSupplier()

    End Sub

    Private Sub bbiDeleteSupplier_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteSupplier.ItemClick

        DeleteInventoryItemSupplier()

    End Sub

    Private Sub bbiRefreshSuppliers_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefreshSuppliers.ItemClick

        LoadInventoryItemSuppliers(m_inventoryItemID)

    End Sub

    ''' <summary>
    ''' Double-clicking the supplier grid behaves like the Edit button, so it acts on the first
    ''' selected row.
    ''' </summary>
    Private Sub bgvSuppliers_DoubleClick(sender As Object, e As EventArgs) Handles bgvSuppliers.DoubleClick

        EditInventoryItemSupplier()

    End Sub

    Private Sub loImage_CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles loImage.CustomButtonClick

        BrowseForImage()

    End Sub

#End Region

#Region "Lookups"

    ''' <summary>
    ''' Keeps the item's asset data in mInventoryAsset and binds it to the grid. Unlike the routines
    ''' above, errors here show only the exception message and are not passed to LogError.
    ''' </summary>
    Private Sub LoadInventoryAsset()

        Try

            mInventoryAsset = InventoryUtils.InventoryAsset(m_inventoryItemID)

            ' DataMember is cleared so that the grid binds to the object itself rather than to a
            ' member of it.
            Me.griInventoryAsset.DataMember = Nothing
            Me.griInventoryAsset.DataSource = mInventoryAsset

        Catch ex As Exception

            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub LoadAssetTypes()

        Try


            ' The returned table must contain MachineName and MachineID columns for the display
            ' and value bindings below.
            Dim dt As DataTable = InventoryUtils.getAssetTypes()

            Me.cboMachine.DataSource = dt
            Me.cboMachine.DisplayMember = "MachineName"
            Me.cboMachine.ValueMember = "MachineID"


        Catch ex As Exception

            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub LoadAssets()

        Try

            ' The full asset list is kept in mAllAssets as well as bound to cboAsset. It must
            ' expose DisplayName and IDAsset for the bindings below.
            mAllAssets = InventoryUtils.getAssets(0)
            Me.cboAsset.DataSource = mAllAssets
            Me.cboAsset.DisplayMember = "DisplayName"
            Me.cboAsset.ValueMember = "IDAsset"

        Catch ex As Exception

            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

#End Region

End Class
