''' <summary>
''' Shows every tax code in a DevExpress grid and lets the user add, edit, refresh and delete them.
''' On load, ControlPermission runs first and PopulateListBox second; PopulateListBox refills one
''' DataTable from Library.Tax.getAllAsObjects and binds it to gcTaxCodes. Edit and Delete act only
''' on the first selected grid row. A successful add or edit dialog reloads the whole list, while a
''' delete removes the grid row directly. Grid events for data source, focus and row count changes
''' rerun ControlPermission so the buttons follow the current selection.
''' </summary>
Public Class ManageTaxCodeForm

    ''' <summary>
    ''' Both permission flags are read once, when the form is constructed, for the "TaxCode" area
    ''' with argument 0. They stay fixed while the form is open, so a permission change only takes
    ''' effect in a new form instance.
    ''' </summary>
    Private m_HasAdd As Boolean = Aldatec.Library.NewSecurity.Security.HasAddPermission("TaxCode", 0)
    Private m_HasDelete As Boolean = Aldatec.Library.NewSecurity.Security.HasDeletePermission("TaxCode", 0)

    ''' <summary>
    ''' Builds the empty table schema. The column names must match the names PopulateListBox writes
    ''' and the names the grid handlers read back through GetRowCellValue ("TaxID", "TaxCode").
    ''' </summary>
    Private Function DoGridInitialization() As DataTable

        Dim dt As New DataTable

        Dim Cols(1) As DataColumn
        Cols(0) = New DataColumn("TaxID", GetType(System.Int32))
        dt.Columns.Add(Cols(0))

        Cols(0) = New DataColumn("TaxCode", GetType(System.String))
        dt.Columns.Add(Cols(0))

        Cols(0) = New DataColumn("TaxDescription", GetType(System.String))
        dt.Columns.Add(Cols(0))

        Cols(0) = New DataColumn("TaxPercentage", GetType(System.Double))
        dt.Columns.Add(Cols(0))

        Return dt

    End Function

    Public Sub PopulateListBox()

        Try

            Dim TaxCodes As List(Of Library.Tax) = Library.Tax.getAllAsObjects
            ' When the library returns Nothing, the grid keeps its previous contents untouched.
            If Not TaxCodes Is Nothing Then

                ' Reuses the table already bound to the grid, so the schema is built only on the
                ' first load. TryCast gives Nothing when there is no source yet or it is not a
                ' DataTable.
                Dim dt As DataTable = TryCast(gcTaxCodes.DataSource, DataTable)

                If dt Is Nothing Then

                    dt = DoGridInitialization()

                End If

                ' Clearing before refilling keeps a refresh from duplicating rows. An empty list
                ' leaves an empty grid.
                dt.Rows.Clear()

                Dim dr As DataRow

                For Each t As Library.Tax In TaxCodes

                    dr = dt.NewRow

                    dr.Item("TaxID") = t.TaxID
                    dr.Item("TaxCode") = t.TaxCode
                    dr.Item("TaxDescription") = t.TaxDescription
                    dr.Item("TaxPercentage") = t.TaxPercentage

                    dt.Rows.Add(dr)
                Next


                gcTaxCodes.DataSource = dt

            End If

        Catch ex As Exception
            Library.Errors.LogError.Write("System error loading tax codes.", "Loading tax codes - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

    Private Sub DisplayEditForm()

        Try

            Dim dt As DataTable = TryCast(gcTaxCodes.DataSource, DataTable)

                If Not dt Is Nothing Then

                    ' GetSelectedRows returns grid row handles. The Exit For at the end of the
                    ' loop body means only the first handle is ever used, whether or not it yields
                    ' an edit.
                    Dim rows() As Integer = gvTaxCodes.GetSelectedRows()

                    For Each iRow As Integer In rows

                        Dim TaxID As Object = gvTaxCodes.GetRowCellValue(iRow, "TaxID")
                        Dim TaxIntID As Integer = -1

                        If Not TaxID Is Nothing Then
                            ' The cell value is converted to text and parsed. A value that does
                            ' not parse skips the edit without any message.
                            If Integer.TryParse(TaxID, TaxIntID) Then

                                Dim AddEditTaxForm As AddEditTaxCodeForm = New AddEditTaxCodeForm(AddEditTaxCodeForm.Operation.Edit, TaxIntID)
                                ' Only an OK result reloads the list, so a cancelled dialog leaves
                                ' the grid as it was.
                                If AddEditTaxForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                    PopulateListBox()
                                End If

                            End If
                        End If

                        Exit For
                    Next
                End If

        Catch ex As Exception
            Library.Errors.LogError.Write("System error updating tax code.", "Updating tax code - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

    Private Sub DeleteTaxCode()

        Try

            Dim dt As DataTable = TryCast(gcTaxCodes.DataSource, DataTable)

                If Not dt Is Nothing Then

                    Dim rows() As Integer = gvTaxCodes.GetSelectedRows()

                    For Each iRow As Integer In rows

                        Dim TaxID As Object = gvTaxCodes.GetRowCellValue(iRow, "TaxID")
                        Dim TaxIntID As Integer = -1

                        If Not TaxID Is Nothing Then
                            If Integer.TryParse(TaxID, TaxIntID) Then
                                ' Only positive ids reach the confirmation prompt. Zero or a
                                ' negative id is skipped silently.
                                If TaxIntID > 0 Then

                                    If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to delete selected tax code: " & gvTaxCodes.GetRowCellValue(iRow, "TaxCode").ToString & "?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                                        ' The stored record is deleted first and the grid row
                                        ' second, without a reload. If the delete throws, the row
                                        ' stays in the grid and the error is reported through
                                        ' LogError.
                                        Aldatec.Library.Tax.delete(TaxIntID)
                                        gvTaxCodes.DeleteRow(iRow)

                                    End If
                                End If
                            End If
                        End If

                        Exit For
                    Next
                End If

        Catch ex As Exception
            Library.Errors.LogError.Write("System error deleting selected tax code.", "Deleting selected tax code - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub

    Private Sub ManageTaxForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Buttons are set before loading, so they are in a defined state even if PopulateListBox
        ' fails. Later grid events reapply them.
        ControlPermission()

        PopulateListBox()

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub bbiAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick

        ' Opens the dialog in Add mode without an id. The list is reloaded only when the dialog
        ' returns OK.
        Dim AddEditTaxForm As AddEditTaxCodeForm = New AddEditTaxCodeForm(AddEditTaxCodeForm.Operation.Add)
        If AddEditTaxForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            PopulateListBox()
        End If

    End Sub

    Private Sub bbiEdit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick
        DisplayEditForm()
    End Sub

    Private Sub bbiDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick
        DeleteTaxCode()
    End Sub

    Private Sub bbiRefresh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        PopulateListBox()
    End Sub

    Private Sub gvTaxCodes_DataSourceChanged(sender As Object, e As EventArgs) Handles gvTaxCodes.DataSourceChanged
        ControlPermission()
    End Sub

    Private Sub gvTaxCodes_DoubleClick(sender As Object, e As EventArgs) Handles gvTaxCodes.DoubleClick
        DisplayEditForm()
    End Sub

    Private Sub gvTaxCodes_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvTaxCodes.FocusedRowChanged
        ControlPermission()
    End Sub

    ''' <summary>
    ''' Add follows m_HasAdd regardless of selection. Edit needs only a selected row, while Delete
    ''' needs both a selected row and m_HasDelete. For example, with one row selected and
    ''' m_HasDelete False, Edit is enabled and Delete is disabled; with no rows, both are disabled.
    ''' </summary>
    Private Sub ControlPermission()
        Try
            bbiAdd.Enabled = m_HasAdd

            Dim rows() As Integer = gvTaxCodes.GetSelectedRows()

            If rows.Count > 0 Then
                bbiEdit.Enabled = True
                bbiDelete.Enabled = m_HasDelete
            Else
                bbiEdit.Enabled = False
                bbiDelete.Enabled = False
            End If
        Catch ex As Exception
            Library.Errors.LogError.Write("System error enabling menu items.", "Enabling menu items - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Rechecks the buttons after rows are added or removed, such as after a delete or refresh, so
    ''' Edit and Delete follow the new selection.
    ''' </summary>
    Private Sub gvTaxCodes_RowCountChanged(sender As Object, e As EventArgs) Handles gvTaxCodes.RowCountChanged
        ControlPermission()
    End Sub

End Class
