Imports Aldatec.Library
Imports Aldatec.Library.DAL
Imports DevExpress.XtraEditors
Imports Aldatec.Library.Errors

''' <summary>
''' The list of suppliers: add, edit and delete through AddEditSupplierForm.
''' </summary>
Public Class ManageSupplierForm

    ''' <summary>
    ''' Read once, when the form is created.
    ''' </summary>
    Private m_HasAdd As Boolean = Library.NewSecurity.Security.HasAddPermission("Suppliers", 0)

    Private m_HasDelete As Boolean = Library.NewSecurity.Security.HasDeletePermission("Suppliers", 0)

    ''' <summary>
    ''' Does not reset the buttons itself. The RowCountChanged and FocusedRowChanged handlers do
    ''' that when the grid's rows change.
    ''' </summary>
    Public Sub PopulateList()
        Try
            gcSupplier.DataSource = Supplier.SelectAll_WithDetails().Tables(0)
        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
            XtraMessageBox.Show("System error loading suppliers.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 when no data row is focused or the ID cell is empty. Callers treat any value of 0
    ''' or below as "no supplier" and do nothing.
    ''' </summary>
    Private Function FocusedSupplierID() As Integer
        If gvSupplier.FocusedRowHandle < 0 Then Return 0
        Dim value As Object = gvSupplier.GetRowCellValue(gvSupplier.FocusedRowHandle, "SupplierID")
        If value Is Nothing OrElse IsDBNull(value) Then Return 0
        Return CInt(value)
    End Function

    Private Sub DisplayEditForm()
        Dim supplierID As Integer = FocusedSupplierID()
        If supplierID <= 0 Then Return
        Using frm As New AddEditSupplierForm(AddEditSupplierForm.Operation.Edit, supplierID)
            ' Refreshes only when the editor closes with OK. Using disposes the dialog either way.
            If frm.ShowDialog() = DialogResult.OK Then PopulateList()
        End Using
    End Sub

    Private Sub DeleteSupplier()
        Dim supplierID As Integer = FocusedSupplierID()
        If supplierID <= 0 Then Return
        ' The user confirms first. The in-use check and the delete run only after Yes.
        If XtraMessageBox.Show("Are you sure you want to delete this record?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        Try
            ' A supplier with any uses is refused before delete is called.
            If Supplier.countInUse(supplierID) > 0 Then
                XtraMessageBox.Show("The supplier is in use and cannot be deleted.", "Delete supplier", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return
            End If
            Supplier.delete(supplierID)
            PopulateList()
        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
            XtraMessageBox.Show("The supplier is in use and cannot be deleted.", "Delete supplier", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub ControlPermission()
        bbiAdd.Enabled = m_HasAdd
        ' Edit depends only on a focused data row, not on a permission.
        bbiEdit.Enabled = gvSupplier.FocusedRowHandle >= 0
        bbiDelete.Enabled = m_HasDelete AndAlso gvSupplier.FocusedRowHandle >= 0
    End Sub

    Private Sub ManageSupplierForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Sets the buttons before any rows exist. Loading the list then changes the row count,
        ' which sets them again.
        ControlPermission()
        PopulateList()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub bbiAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick
        Using frm As New AddEditSupplierForm(AddEditSupplierForm.Operation.Add)
            If frm.ShowDialog() = DialogResult.OK Then PopulateList()
        End Using
    End Sub

    Private Sub bbiEdit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick
        DisplayEditForm()
    End Sub

    Private Sub bbiDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick
        DeleteSupplier()
    End Sub

    Private Sub bbiRefresh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        PopulateList()
    End Sub

    Private Sub gvSupplier_DoubleClick(sender As Object, e As EventArgs) Handles gvSupplier.DoubleClick
        ' Goes straight to DisplayEditForm, whose ID check ignores double-clicks with no supplier
        ' row focused.
        DisplayEditForm()
    End Sub

    Private Sub gvSupplier_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvSupplier.FocusedRowChanged
        ControlPermission()
    End Sub

    ''' <summary>
    ''' Fires when rows are loaded, refreshed or filtered, so the buttons follow rows that appear or
    ''' disappear.
    ''' </summary>
    Private Sub gvSupplier_RowCountChanged(sender As Object, e As EventArgs) Handles gvSupplier.RowCountChanged
        ControlPermission()
    End Sub
End Class
