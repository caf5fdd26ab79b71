' Scanning a barcode or product code adds a row with quantity 1 for the chosen store to the
' in-memory table shown in the grid, and Save later writes those rows to stock one at a time. Load
' fills the store list and builds the table, so m_data exists before any scan, delete or close
' handler uses it. The save button and a Yes when closing both go through Save, which removes each
' row once it is stored. Closing with rows pending offers Yes, No or Cancel; Cancel or a failed
' save keeps the form open, and No closes it and discards the rows.
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Public Class AddStockUsingBarcode
    ''' <summary>
    ''' Holds the rows that have not been saved yet, with the columns set up in InitData; it is set
    ''' to Nothing once the form is allowed to close.
    ''' </summary>
    Dim m_data As DataTable = Nothing

    Private Sub LoadStore()
        Try
            Dim store_data As DataTable = InvStock.SelectStoreList
            cboStore.Properties.DataSource = store_data
            ' The first store is preselected so scanning can start at once; with no stores,
            ' EditValue stays unset and the scan handler asks for a store.
            If store_data.Rows.Count > 0 Then
                cboStore.EditValue = store_data.Rows(0)("storeid")
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)
        ' The barcode box takes focus once the form is shown, so scanner input goes straight into
        ' it.
        txtBarcode.Focus()
    End Sub

    Private Sub InitData()
        m_data = New DataTable
        ' Save and AddNewRow refer to these columns by name, so renaming one means changing both.
        m_data.Columns.Add("Code", GetType(String))
        m_data.Columns.Add("Description", GetType(String))
        m_data.Columns.Add("StoreCode", GetType(String))
        m_data.Columns.Add("StockQuantity", GetType(Decimal))
        m_data.Columns.Add("StoreID", GetType(Integer))
        m_data.Columns.Add("InventoryItemID", GetType(Integer))
        gridData.DataSource = m_data
    End Sub

    Private Sub AddStockUsingBarcode_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        LoadStore()
        InitData()
    End Sub

    Private Sub AddStockUsingBarcode_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If m_data.Rows.Count > 0 Then
            Dim choice As DialogResult = XtraMessageBox.Show("You have scanned some products. Would you like to commit these quantities ?", "Confirm", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If choice = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Return
            End If

            If choice = Windows.Forms.DialogResult.Yes Then
                Try
                    If Not Save() Then
                        e.Cancel = True
                        Return
                    End If
                Catch ex As Exception
                    XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Return
                End Try
            End If
        End If
        m_data = Nothing
    End Sub

    Private Function Save() As Boolean
        ' CloseEditor commits a cell edit still in progress, such as a changed quantity, before
        ' the rows are read.
        viewDetail.CloseEditor()
        m_data.AcceptChanges()
        Dim id As Long = 0
        ' Rows are saved one at a time. A failure throws at that row, leaving earlier rows saved
        ' and removed from the grid, and the remaining rows still in the grid.
        For Each row As DataRow In m_data.Select()
            ' Looping over the array from Select() instead of Rows lets each row be removed below
            ' without upsetting the loop.
            Dim item As New InvStock
            item.InventoryItemID = CInt(row("InventoryItemID"))
            item.StoreID = CInt(row("StoreID"))
            item.StockQuantity = CDbl(row("StockQuantity") * 1.0)
            id = InvStock.save(item, GlobalApp.UsUserID)
            ' A returned id of zero or less counts as a failure, and the throw passes the error to
            ' the caller's Catch.
            If Not id > 0 Then
                Throw New Exception("Cannot save Inv Stock")
            End If
            m_data.Rows.Remove(row)
            item = Nothing
        Next
        ' Save never returns False: it either stores every row or throws.
        Return True

    End Function

    Private Sub txtSeqNo_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Blank or whitespace-only input is ignored.
            If (txtBarcode.Text.Trim.Length <> 0) Then
                If cboStore.EditValue Is Nothing Then
                    XtraMessageBox.Show("Please select a store you want to enter quantity", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cboStore.Focus()
                    Exit Sub
                End If
                Try
                    ' Only the first matching row is used, and a product is not merged with
                    ' earlier rows, so scanning it twice gives two rows of 1 that are saved as two
                    ' calls.
                    Dim dt As DataTable = InvStock.SelectInventoryByCodeOrBarcode(txtBarcode.Text)
                    If dt.Rows.Count > 0 Then
                        AddNewRow(dt.Rows(0), CDec(1), CInt(cboStore.EditValue), cboStore.Text)
                        txtBarcode.Text = String.Empty
                        txtBarcode.Focus()
                    Else
                        XtraMessageBox.Show("Invalid Barcode or Product Code", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtBarcode.Focus()
                        ' Selecting the rejected text lets the next scan overwrite it.
                        txtBarcode.SelectAll()
                    End If
                Catch ex As Exception
                    XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

    Private Sub AddNewRow(productRow As DataRow, qty As Decimal, storeid As Integer, storecode As String)
        Dim row As DataRow = m_data.NewRow
        row("Code") = productRow("code")
        row("Description") = productRow("Description")
        row("StoreCode") = storecode
        row("StockQuantity") = qty
        row("StoreID") = storeid
        row("InventoryItemID") = productRow("InventoryItemID")
        m_data.Rows.Add(row)
        ' The new row is the last one, so it is focused and scrolled into view.
        viewDetail.FocusedRowHandle = viewDetail.RowCount - 1
        viewDetail.MakeRowVisible(viewDetail.FocusedRowHandle)
        Try
            ' The beep confirms a scan, and any failure to play it is ignored so the row is still
            ' kept.
            System.Media.SystemSounds.Beep.Play()
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub btnAddEdit_Click(sender As System.Object, e As System.EventArgs) Handles btnAddEdit.Click
        Try
            If Save() Then
                ' After a full save the table is already empty; Clear resets it in any case.
                m_data.Clear()
                txtBarcode.Focus()
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub gridData_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridData.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' A negative handle means no data row has focus, for example when the grid is empty.
            If viewDetail.FocusedRowHandle < 0 Then Exit Sub
            Try
                Dim result As DialogResult = XtraMessageBox.Show("Remove this row ?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If result = Windows.Forms.DialogResult.Yes Then
                    viewDetail.DeleteSelectedRows()
                    ' AcceptChanges finalises the removal, so Rows.Count no longer includes the
                    ' deleted rows when the form is closing.
                    m_data.AcceptChanges()
                End If
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

End Class
