' Lists supplier types in a DevExpress grid and lets the user add, edit, refresh and delete them
' through toolbar items or a double-click on a row. The grid's DataTable is built once by
' DoGridInitialization and then refilled in place by PopulateListBox, which runs again after each
' add or edit dialog that returns OK. ControlPermission recomputes the toolbar state from the two
' permission flags and the current selection on load and whenever the grid's data source, focused
' row or row count changes. Delete refuses to remove a type that any supplier still uses. Errors
' are logged with their stack trace and shown to the user as a generic message box.
Imports Aldatec.Library
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports Aldatec.Library.Errors

Public Class ManageSupplierTypeForm

    ''' <summary>
    ''' Both permission flags are evaluated once, when the form is constructed, so a change to the
    ''' user's rights only takes effect after the form is reopened.
    ''' </summary>
    Private m_HasAdd As Boolean = Library.NewSecurity.Security.HasAddPermission("SupplierType", 0)

    Private m_HasDelete As Boolean = Library.NewSecurity.Security.HasDeletePermission("SupplierType", 0)

#Region "Local routines"
    ''' <summary>
    ''' Builds the empty two-column schema that the grid binds to. The column names must match the
    ''' ones read back by GetRowCellValue in the edit and delete routines.
    ''' </summary>
    Private Function DoGridInitialization() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add(New DataColumn("SupplierTypeID", GetType(Integer)))
        dt.Columns.Add(New DataColumn("TypeName", GetType(String)))
        Return dt
    End Function

    Public Sub PopulateListBox()
        Try
            Dim li = SupplierType.getAllAsObjects
            ' A Nothing result leaves the grid exactly as it was, whereas an empty list clears
            ' every row.
            If li Is Nothing Then Return
            Dim dt As DataTable = TryCast(gcSupplierType.DataSource, DataTable)
            ' Reuses the table already bound to the grid so its binding survives. Only the first
            ' call, when no DataSource is set yet, builds a new table.
            If dt Is Nothing Then dt = DoGridInitialization()
            dt.Rows.Clear()

            For Each t In li
                Dim dr = dt.NewRow()
                dr("SupplierTypeID") = t.SupplierTypeID
                dr("TypeName") = t.TypeName
                dt.Rows.Add(dr)
            Next
            ' On the first load this attaches the new table. Later calls reassign the same table
            ' they just refilled.
            gcSupplierType.DataSource = dt
        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
            XtraMessageBox.Show("System error loading supplier type.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub DisplayEditForm()
        Try
            Dim dt As DataTable = TryCast(gcSupplierType.DataSource, DataTable)
                If dt IsNot Nothing Then
                    ' Because of the Exit For, only the first selected row is used. With no
                    ' selection the loop body never runs and nothing happens.
                    For Each rowHandle As Integer In gvSupplierType.GetSelectedRows()
                        Dim value As Object = gvSupplierType.GetRowCellValue(rowHandle, "SupplierTypeID")
                        Dim typeId As Integer = -1
                        ' The cell value goes through CStr and is then parsed. A value that does
                        ' not parse makes the routine do nothing for that row.
                        If value IsNot Nothing AndAlso Integer.TryParse(CStr(value), typeId) Then
                            Dim frm As New AddEditSupplierTypeForm(AddEditSupplierTypeForm.Operation.Edit, typeId)
                            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                PopulateListBox()
                            End If
                        End If
                        Exit For
                    Next
                End If
        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
            XtraMessageBox.Show("System error updating selected supplier type.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub DeleteSupplierType()
        Try
            Dim dt As DataTable = TryCast(gcSupplierType.DataSource, DataTable)
                If dt IsNot Nothing Then
                    For Each rowHandle As Integer In gvSupplierType.GetSelectedRows()
                        Dim value As Object = gvSupplierType.GetRowCellValue(rowHandle, "SupplierTypeID")
                        Dim typeId As Integer = -1
                        If value IsNot Nothing AndAlso Integer.TryParse(CStr(value), typeId) Then
                            ' Ids of zero or below are ignored without any prompt.
                            If typeId > 0 Then
                                If XtraMessageBox.Show("Are you sure you want to delete this record?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                    ' The check for dependent suppliers runs only after the user
                                    ' confirms. For example, if type 3 is used by two suppliers,
                                    ' Count is 2 and the delete is abandoned with a message.
                                    Dim supplier = Library.DAL.Supplier.getAllBySupplierTypeId(typeId)
                                    If supplier IsNot Nothing AndAlso supplier.Count > 0 Then
                                        supplier.Clear()
                                        supplier = Nothing
                                        XtraMessageBox.Show("There are suppliers that have this supplier type. Delete operation cannot continue.", "Delete supplier type", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                        Return
                                    End If
                                    SupplierType.delete(typeId)
                                    ' Removes the row from the grid directly instead of reloading
                                    ' the list. If SupplierType.delete throws, this line is
                                    ' skipped and control goes to the catch block, so the row
                                    ' stays visible.
                                    gvSupplierType.DeleteRow(rowHandle)
                                    Return
                                End If
                            End If
                        End If
                        Exit For
                    Next
                End If
        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
            XtraMessageBox.Show("System error deleting selected supplier type.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub
#End Region

#Region "Form events"
    ''' <summary>
    ''' ControlPermission runs here before the grid has any rows, so Edit and Delete start disabled
    ''' until the grid events below run it again.
    ''' </summary>
    Private Sub ManageSupplierTypeForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ControlPermission()
        PopulateListBox()
    End Sub
#End Region

#Region "Control events"
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub bbiAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick
        Dim frm As New AddEditSupplierTypeForm(AddEditSupplierTypeForm.Operation.Add)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            PopulateListBox()
        End If
    End Sub

    Private Sub bbiEdit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick
        DisplayEditForm()
    End Sub

    Private Sub bbiDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick
        DeleteSupplierType()
    End Sub

    Private Sub bbiRefresh_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        PopulateListBox()
    End Sub

    Private Sub gvSupplierType_DataSourceChanged(sender As Object, e As System.EventArgs) Handles gvSupplierType.DataSourceChanged
        ControlPermission()
    End Sub

    Private Sub gvSupplierType_DoubleClick(sender As Object, e As System.EventArgs) Handles gvSupplierType.DoubleClick
        DisplayEditForm()
    End Sub

    Private Sub gvSupplierType_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvSupplierType.FocusedRowChanged
        ControlPermission()
    End Sub
#End Region

#Region "Control panel"
    ''' <summary>
    ''' Add depends only on its permission flag. Edit is enabled for any selection whatever the
    ''' permissions, while Delete needs both a selection and m_HasDelete.
    ''' </summary>
    Private Sub ControlPermission()
        Try
            bbiAdd.Enabled = m_HasAdd

            Dim rowHandles() As Integer = gvSupplierType.GetSelectedRows()

            If rowHandles.Count > 0 Then
                bbiEdit.Enabled = True
                bbiDelete.Enabled = m_HasDelete
            Else
                bbiEdit.Enabled = False
                bbiDelete.Enabled = False
            End If

        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
            XtraMessageBox.Show("System error enabling menu items.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Keeps the toolbar in step when DeleteRow or a refill changes the number of rows.
    ''' </summary>
    Private Sub gvSupplierType_RowCountChanged(sender As Object, e As System.EventArgs) Handles gvSupplierType.RowCountChanged
        ControlPermission()
    End Sub
End Class
