' Shows the fuel types in a grid and lets the user add, edit, refresh or delete them.
' PopulateListBox loads every FuelType into a two-column DataTable bound to gcFuelType. Add and
' edit open an AddEditFuelType dialog and reload the grid only when it returns OK. Delete is
' refused while any asset fuel log uses the type. ControlPermission re-runs on load, data source
' change, focus change and row count change, so the toolbar follows the current selection and the
' permission flags read when the form is created.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports Aldatec.Library.NewSecurity

Public Class ManageFuelTypeForm

    ''' <summary>
    ''' Both flags are evaluated once, as field initializers, with the "FuelType" key and 0.
    ''' Permission changes made while this form is open take effect only for a new instance.
    ''' </summary>
    Private m_HasAdd As Boolean = Security.HasAddPermission("FuelType", 0)
    Private m_HasDelete As Boolean = Security.HasDeletePermission("FuelType", 0)

    ''' <summary>
    ''' The column names here must match the names read back through GetRowCellValue in
    ''' DisplayEditForm and DeleteFuelType.
    ''' </summary>
    Private Function DoGridInitialization() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add(New DataColumn("FuelTypeID", GetType(Integer)))
        dt.Columns.Add(New DataColumn("FuelTypeName", GetType(String)))
        Return dt
    End Function

    Public Sub PopulateListBox()
        Try
            ' If this returns Nothing, the grid is left untouched and keeps any rows it already
            ' shows.
            Dim types As List(Of FuelType) = FuelType.getAllAsObjects
            If Not types Is Nothing Then
                ' Reuses the table already bound to the grid, so a reload clears and refills it in
                ' place. Only the first load builds a new schema.
                Dim dt As DataTable = TryCast(gcFuelType.DataSource, DataTable)
                If dt Is Nothing Then dt = DoGridInitialization()
                dt.Rows.Clear()

                For Each t As FuelType In types
                    Dim dr As DataRow = dt.NewRow
                    dr("FuelTypeID") = t.FuelTypeID
                    dr("FuelTypeName") = t.FuelTypeName
                    dt.Rows.Add(dr)
                Next
                gcFuelType.DataSource = dt
            End If
        Catch ex As Exception
            LogError.Write("System error loading fuel types.", _
                    "Loading fuel types. - operation was interrupted due to a system error.", _
                    "Please check the error below and try again.", ex, _
                    MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub DisplayEditForm()
        Try
            Dim dt As DataTable = TryCast(gcFuelType.DataSource, DataTable)
                If dt Is Nothing Then Exit Sub

                ' Because of the Exit For at the end of the loop body, only the first selected row
                ' handle is edited, even when several rows are selected.
                For Each rowHandle As Integer In gvFuelType.GetSelectedRows()
                    Dim FuelTypeID = gvFuelType.GetRowCellValue(rowHandle, "FuelTypeID")
                    Dim ftID As Integer = -1
                    ' The cell value is an Object passed to TryParse, so it is converted
                    ' implicitly. A null or non-numeric ID skips the row without a message.
                    If Not FuelTypeID Is Nothing AndAlso Integer.TryParse(FuelTypeID, ftID) Then
                        ' The dialog is disposed by Using. Cancelling it leaves the grid as it
                        ' was.
                        Using f As New AddEditFuelType(AddEditFuelType.Operation.Edit, ftID)
                            If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                Me.PopulateListBox()
                            End If
                        End Using
                    End If
                    Exit For
                Next
        Catch ex As Exception
            LogError.Write("System error updating fuel types.", _
                    "Updating fuel types - operation was interrupted due to a system error.", _
                    "Please check the error below and try again.", ex, _
                    MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub DeleteFuelType()
        Try
            Dim dt As DataTable = TryCast(gcFuelType.DataSource, DataTable)
                If dt Is Nothing Then Exit Sub

                For Each rowHandle As Integer In gvFuelType.GetSelectedRows()
                    Dim FuelTypeID = gvFuelType.GetRowCellValue(rowHandle, "FuelTypeID")
                    Dim ftID As Integer = -1
                    If Not FuelTypeID Is Nothing AndAlso Integer.TryParse(FuelTypeID, ftID) Then
                        ' Only positive IDs reach the confirmation prompt. An ID of 0 or -1 is
                        ' silently ignored.
                        If ftID > 0 Then
                            If XtraMessageBox.Show("Are you sure you want to delete selected fuel type: " & gvFuelType.GetRowCellValue(rowHandle, "FuelTypeName").ToString & "?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                ' The type cannot be deleted while it is in use. One or more logs
                                ' with this ID end the method before anything is deleted, and the
                                ' grid is unchanged.
                                Dim afl As List(Of AssetFuelLog) = AssetFuelLog.getByFuelTypeID(ftID)
                                If afl IsNot Nothing AndAlso afl.Count > 0 Then
                                    afl = Nothing
                                    XtraMessageBox.Show("There are asset fuel logs that have this fuel type. Delete operation cannot continue.", "Delete Fuel Type", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                Else
                                    ' The record is deleted from the store before the grid row is
                                    ' removed. If the delete throws, the row stays visible and the
                                    ' error is logged.
                                    FuelType.delete(ftID)
                                    gvFuelType.DeleteRow(rowHandle)
                                End If
                            End If
                        End If
                    End If
                    Exit For
                Next
        Catch ex As Exception
            LogError.Write("System error deleting selected fuel type.", _
                    "Deleting selected fuel type - operation was interrupted due to a system error.", _
                    "Please check the error below and try again.", ex, _
                    MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Permissions are applied before loading, so the toolbar has a defined state even if loading
    ''' fails.
    ''' </summary>
    Private Sub ManageFuelTypeForm_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ControlPermission()

        Me.PopulateListBox()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub bbiAdd_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick
        Using f As New AddEditFuelType(AddEditFuelType.Operation.Add)
            If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.PopulateListBox()
            End If
        End Using
    End Sub

    Private Sub bbiEdit_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick
        Me.DisplayEditForm()
    End Sub

    Private Sub bbiDelete_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick
        Me.DeleteFuelType()
    End Sub

    Private Sub bbiRefresh_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        Me.PopulateListBox()
    End Sub

    ''' <summary>
    ''' Runs when the grid is bound, so the toolbar matches the newly loaded rows.
    ''' </summary>
    Private Sub gvFuelType_DataSourceChanged(sender As Object, e As EventArgs) Handles gvFuelType.DataSourceChanged
        ControlPermission()
    End Sub

    Private Sub gvFuelType_DoubleClick(sender As Object, e As EventArgs) Handles gvFuelType.DoubleClick
        Me.DisplayEditForm()
    End Sub

    ''' <summary>
    ''' Moving the focus can change the selection, so the Edit and Delete states are recomputed.
    ''' </summary>
    Private Sub gvFuelType_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvFuelType.FocusedRowChanged
        ControlPermission()
    End Sub

    ''' <summary>
    ''' Add depends only on its flag. Edit is enabled whenever a row is selected, because the dialog
    ''' itself is not gated here. Delete needs both a selection and m_HasDelete. For example, with
    ''' one row selected and m_HasDelete False, Edit is enabled and Delete is disabled.
    ''' </summary>
    Private Sub ControlPermission()
        Try
            bbiAdd.Enabled = m_HasAdd

            Dim selectedRows As Integer() = gvFuelType.GetSelectedRows()
            If selectedRows.Count > 0 Then
                bbiEdit.Enabled = True
                bbiDelete.Enabled = m_HasDelete
            Else
                bbiEdit.Enabled = False
                bbiDelete.Enabled = False
            End If
        Catch ex As Exception
            LogError.Write("System error enabling menu items.", _
                    "Enabling menu items - operation was interrupted due to a system error.", _
                    "Please check the error below and try again.", ex, _
                    MessageBoxButtons.OK, MessageBoxIcon.Hand, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' After a delete removes a row, or the grid becomes empty, the buttons are re-evaluated so
    ''' Edit and Delete are not left enabled with nothing selected.
    ''' </summary>
    Private Sub gvFuelType_RowCountChanged(sender As Object, e As EventArgs) Handles gvFuelType.RowCountChanged
        ControlPermission()
    End Sub
End Class
