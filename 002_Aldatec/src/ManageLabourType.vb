' A form that lists labour types in a DevExpress grid and lets the user add, edit, delete and
' refresh them. PopulateListBox loads every labour type into a DataTable bound to gcLabourType. It
' builds the table on first load and clears and refills the same table on later loads. Edit and
' delete act only on the first selected grid row, found through its LabourTypeID: edit reopens the
' list after the dialog returns OK, and delete is blocked while job labours use the type.
' ControlPermission sets the toolbar buttons from permissions read once at construction and from
' the current selection, and it runs on load and on the grid's data source, focus and row count
' events.
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base

Public Class ManageLabourType

#Region "Class Level Variables"

    ''' <summary>
    ''' Both permissions are evaluated once, when the form is created, so a change to the user's
    ''' rights only shows in a new instance of this form.
    ''' </summary>
    Private m_HasAdd As Boolean = Aldatec.Library.NewSecurity.Security.HasAddPermission("LabourType", 0)
    Private m_HasDelete As Boolean = Aldatec.Library.NewSecurity.Security.HasDeletePermission("LabourType", 0)

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' These column names must match the names written in PopulateListBox and read back in
    ''' DisplayEditForm and DeleteLabourType, where LabourTypeID identifies the record.
    ''' </summary>
    Private Function DoGridInitialization() As DataTable
        'One-time function so create a new table with required data
        Dim dt As New DataTable
        dt.Columns.Add(New DataColumn("LabourTypeID", GetType(Integer)))
        dt.Columns.Add(New DataColumn("Code", GetType(String)))
        dt.Columns.Add(New DataColumn("Description", GetType(String)))
        dt.Columns.Add(New DataColumn("HourlyRate", GetType(Double)))

        Return dt
    End Function

#End Region

#Region "Public Methods"

    Public Sub PopulateListBox()
        'Query database and bind data to list box data source
        Try
            Dim lst As List(Of LabourType) = LabourType.getAllAsObjects()
            ' If getAllAsObjects returns Nothing, nothing is cleared or rebound, so the grid keeps
            ' whatever rows it already showed.
            If lst IsNot Nothing Then
                ' A new table is built only when no DataTable is bound yet, as on first load;
                ' later refreshes reuse the bound table.
                Dim dt As DataTable = TryCast(gcLabourType.DataSource, DataTable)
                If dt Is Nothing Then
                    dt = DoGridInitialization()
                End If
                ' Clearing first stops a refresh from appending a second copy of every labour
                ' type.
                dt.Rows.Clear()

                Dim dr As DataRow

                For Each elt As LabourType In lst
                    'Add item to grid data source
                    dr = dt.NewRow()
                    dr("LabourTypeID") = elt.LabourTypeID
                    dr("Code") = elt.Code
                    dr("Description") = elt.Description
                    dr("HourlyRate") = elt.HourlyRate
                    dt.Rows.Add(dr)
                Next

                ' On first load this binds the newly built table; on later loads it reassigns the
                ' table that is already bound.
                gcLabourType.DataSource = dt
            End If

        Catch ex As Exception
            LogError.Write(ex.Message + vbNewLine + ex.StackTrace)
            XtraMessageBox.Show("System error loading labour type.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    
#End Region

#Region "Private Methods"

    Private Sub DisplayEditForm()
        Try
            Dim dt As DataTable = TryCast(gcLabourType.DataSource, DataTable)
                If dt IsNot Nothing Then
                    Dim selectedRow As Integer
                    ' GetSelectedRows returns row handles; with no selection the array is empty
                    ' and the loop body never runs.
                    Dim arrSelected() As Integer = gvLabourType.GetSelectedRows()
                    For Each selectedRow In arrSelected
                        Dim value As Object = gvLabourType.GetRowCellValue(selectedRow, "LabourTypeID")
                        Dim labourTypeID As Integer = -1
                        ' TryParse fails for a value that is not a whole number, in which case no
                        ' dialog is shown.
                        If value IsNot Nothing AndAlso Integer.TryParse(value, labourTypeID) Then
                            Dim frmEdit As New AddEditLabourTypeForm(AddEditLabourTypeForm.Operation.Edit, labourTypeID)
                            If frmEdit.ShowDialog() = DialogResult.OK Then
                                'Labour type was updated
                                PopulateListBox()
                            End If

                        End If
                        ' Exit For limits editing to the first selected row, even when several
                        ' rows are selected.
                        Exit For
                    Next
                End If
        Catch ex As Exception
            LogError.Write(ex.Message + vbNewLine + ex.StackTrace)
            XtraMessageBox.Show("System error updating selected labour type.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub DeleteLabourType()
        Try
            Dim dt As DataTable = TryCast(gcLabourType.DataSource, DataTable)
                If dt IsNot Nothing Then
                    Dim selectedRow As Integer
                    Dim arrSelected() As Integer = gvLabourType.GetSelectedRows()
                    For Each selectedRow In arrSelected
                        Dim value As Object = gvLabourType.GetRowCellValue(selectedRow, "LabourTypeID")
                        Dim labourTypeID As Integer = -1
                        If value IsNot Nothing AndAlso Integer.TryParse(value, labourTypeID) Then
                            ' IDs of zero or less are skipped without any confirmation prompt.
                            If labourTypeID > 0 Then
                                'Confirm Delete
                                If XtraMessageBox.Show("Are you sure you want to delete labour type: " & gvLabourType.GetRowCellValue(selectedRow, "Code").ToString() & "?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                    ' The usage check runs only after the user confirms. If any
                                    ' job labour references this type, Return leaves both the
                                    ' database and the grid untouched.
                                    Dim count As Integer = JobLabour.countByLabourTypeID(labourTypeID)
                                    If count > 0 Then
                                        XtraMessageBox.Show("There are job labours that have this labour type. Delete operation cannot continue.", "Delete labour type", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Return
                                    End If

                                    'Delete!
                                    LabourType.delete(labourTypeID)
                                    ' Only this row is removed from the view instead of reloading
                                    ' the list. For example, deleting the row at handle 3 leaves
                                    ' all other rows as loaded.
                                    gvLabourType.DeleteRow(selectedRow)
                                End If
                            End If
                        End If
                        ' Only the first selected row is considered, so a multi-row selection
                        ' deletes at most one labour type per click.
                        Exit For
                    Next
                End If
        Catch ex As Exception
            LogError.Write(ex.Message + vbNewLine + ex.StackTrace)
            XtraMessageBox.Show("System error deleting selected labour type.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Form Events"

    ''' <summary>
    ''' ControlPermission runs before the grid is filled. The data source and row count handlers
    ''' then recompute the button states once PopulateListBox binds data.
    ''' </summary>
    Private Sub ManageLabourType_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ControlPermission()
        PopulateListBox()
    End Sub

#End Region

#Region "Button Events"

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub bbiAdd_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAdd.ItemClick
        'Display dialog in add mode
        Dim frmAdd As New AddEditLabourTypeForm(AddEditLabourTypeForm.Operation.Add)
        ' The grid is reloaded only when the dialog returns OK; a cancelled dialog leaves the list
        ' as it was.
        If frmAdd.ShowDialog = DialogResult.OK Then
            'Labour type was added
            PopulateListBox()
        End If
    End Sub

    Private Sub bbiEdit_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEdit.ItemClick
        DisplayEditForm()
    End Sub

    Private Sub bbiDelete_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDelete.ItemClick
        DeleteLabourType()
    End Sub

    Private Sub bbiRefresh_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiRefresh.ItemClick
        PopulateListBox()
    End Sub

#End Region

#Region "Grid Events"

    Private Sub gvLabourType_DataSourceChanged(sender As Object, e As EventArgs) Handles gvLabourType.DataSourceChanged
        ControlPermission()
    End Sub
    
    Private Sub gvLabourType_DoubleClick(sender As Object, e As EventArgs) Handles gvLabourType.DoubleClick
        DisplayEditForm()
    End Sub

    Private Sub gvLabourType_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvLabourType.FocusedRowChanged
        ControlPermission()
    End Sub

    ''' <summary>
    ''' Edit is enabled by any selection whatever the user's permissions, delete needs both a
    ''' selection and m_HasDelete, and add depends only on m_HasAdd.
    ''' </summary>
    Private Sub ControlPermission()
        Try
            'Add permission
            bbiAdd.Enabled = m_HasAdd

            'Edit permission
            'Delete permission
            Dim intSelectedRows() As Integer = gvLabourType.GetSelectedRows()
            If intSelectedRows.Count > 0 Then
                bbiEdit.Enabled = True
                bbiDelete.Enabled = m_HasDelete
            Else
                bbiEdit.Enabled = False
                bbiDelete.Enabled = False
            End If

        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
            XtraMessageBox.Show("System error enabling menu items.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Row count changes, such as a refill or a deleted row, can change whether a row is selected,
    ''' so the buttons are re-evaluated.
    ''' </summary>
    Private Sub gvLabourType_RowCountChanged(sender As Object, e As EventArgs) Handles gvLabourType.RowCountChanged
        ControlPermission()
    End Sub

#End Region

End Class
