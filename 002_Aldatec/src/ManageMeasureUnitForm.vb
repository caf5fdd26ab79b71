' Lists measure units in a grid and lets the user add, edit, delete and refresh them through bar
' buttons and a double-click. PopulateListBox copies the library's units into a three-column
' DataTable bound to gcMeasureUnit. Edit and delete act on the first selected grid row, open or
' confirm a dialog, then reload the grid or drop the row. ControlPermission runs on load and
' whenever the grid's data, row count or focused row changes, so the buttons follow both the
' selection and the two permission flags read once when the form is created.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base

Public Class ManageMeasureUnitForm

    ''' <summary>
    ''' Both flags are read from Library.NewSecurity.Security only once, when the form instance is
    ''' constructed, so permission changes made while the form is open are not picked up.
    ''' </summary>
    Dim m_HasAdd As Boolean = Library.NewSecurity.Security.HasAddPermission("MeasureUnit", 0)
    Dim m_HasDelete As Boolean = Library.NewSecurity.Security.HasDeletePermission("MeasureUnit", 0)


    ''' <summary>
    ''' The column names here must match the names that PopulateListBox writes and that the edit and
    ''' delete routines read back from the grid view.
    ''' </summary>
    Private Function DoGridInitialization() As DataTable
        Dim dt As New DataTable()
        dt.Columns.Add(New DataColumn("MeasureUnitID", Type.GetType("System.Int32")))
        dt.Columns.Add(New DataColumn("MeasureUnitCode", Type.GetType("System.String")))
        dt.Columns.Add(New DataColumn("MeasureUnitDescription", Type.GetType("System.String")))

        Return dt
    End Function

    Public Sub PopulateListBox()
        Try
            Dim objMeasureUnit As List(Of Library.MeasureUnit) = Library.MeasureUnit.getAllAsObjects()

            ' If the library returns Nothing, the grid keeps whatever rows it already had.
            If Not objMeasureUnit Is Nothing Then
                ' The table already bound to the grid is reused and cleared, so a fresh schema is
                ' built only on the first load.
                Dim dt As DataTable = TryCast(gcMeasureUnit.DataSource, DataTable)
                If dt Is Nothing Then
                    dt = DoGridInitialization()
                End If
                dt.Rows.Clear()

                For Each objInfo In objMeasureUnit
                    Dim dr As DataRow = dt.NewRow

                    dr.Item("MeasureUnitID") = objInfo.MeasureUnitID
                    dr.Item("MeasureUnitCode") = objInfo.MeasureUnitCode
                    dr.Item("MeasureUnitDescription") = objInfo.MeasureUnitDescription

                    dt.Rows.Add(dr)
                Next

                gcMeasureUnit.DataSource = dt
            End If
        Catch ex As Exception
            Library.Errors.LogError.Write(ex.Message + ControlChars.NewLine + ex.StackTrace)
            XtraMessageBox.Show("System error loading measure units.", "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub DisplayEditForm()
        Try
            Dim dt As DataTable = TryCast(gcMeasureUnit.DataSource, DataTable)
                If Not dt Is Nothing Then
                    Dim rowHandles() As Integer = gvMeasureUnit.GetSelectedRows()
                    ' Only the first selected row is used: the Exit For at the end of the body
                    ' stops after one handle, so a selection of handles {3, 7} edits only row 3.
                    For Each rowHandle As Integer In rowHandles
                        Dim MeasureUnitID As Object = gvMeasureUnit.GetRowCellValue(rowHandle, "MeasureUnitID")
                        Dim selectedMeasureUnitID As Integer = -1
                        If Not MeasureUnitID Is Nothing Then
                            ' The cell value is an Object that is converted to text for TryParse,
                            ' so a stored 12 gives 12; if parsing fails, no dialog opens.
                            If Int32.TryParse(MeasureUnitID, selectedMeasureUnitID) Then
                                Using editMeasureUnit As AddEditMeasureUnit = New AddEditMeasureUnit(AddEditMeasureUnit.Operation.Edit, selectedMeasureUnitID)
                                ' The grid is reloaded only when the dialog reports OK, so a
                                ' cancelled edit leaves the rows unchanged.
                                If editMeasureUnit.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                    PopulateListBox()
                                End If
                                End Using
                            End If
                        End If
                        Exit For
                    Next
                End If
        Catch ex As Exception
            Library.Errors.LogError.Write(ex.Message + ControlChars.NewLine + ex.StackTrace)
            XtraMessageBox.Show("System error updating selected measure unit.", "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub DeleteMeasureUnit()
        Try
            Dim dt As DataTable = TryCast(gcMeasureUnit.DataSource, DataTable)
                If Not dt Is Nothing Then
                    Dim rowHandles() As Integer = gvMeasureUnit.GetSelectedRows()
                    For Each rowHandle As Integer In rowHandles
                        Dim MeasureUnitID As Object = gvMeasureUnit.GetRowCellValue(rowHandle, "MeasureUnitID")
                        Dim selectedMeasureUnitID As Integer = -1
                        If Not MeasureUnitID Is Nothing Then
                            If Int32.TryParse(MeasureUnitID, selectedMeasureUnitID) Then
                                ' IDs of zero or below are skipped without a prompt, and so are
                                ' rows whose ID cannot be parsed.
                                If selectedMeasureUnitID > 0 Then

                                    ' The prompt names the unit by its code cell; if the user
                                    ' answers No, nothing is deleted and the loop ends at Exit
                                    ' For.
                                    If XtraMessageBox.Show("Are you sure you want to delete selected measure unit: " + gvMeasureUnit.GetRowCellValue(rowHandle, "MeasureUnitCode").ToString() + "?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                        Library.MeasureUnit.delete(selectedMeasureUnitID)
                                        ' After the library delete, only this row is removed from
                                        ' the view instead of reloading the whole list, and Return
                                        ' leaves at once.
                                        gvMeasureUnit.DeleteRow(rowHandle)
                                        Return
                                    End If
                                End If
                            End If
                        End If
                        Exit For
                    Next
                End If
        Catch ex As Exception
            Library.Errors.LogError.Write(ex.Message + ControlChars.NewLine + ex.StackTrace)
            XtraMessageBox.Show("System error deleting selected measure unit.", "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ManageMeasureUnitForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs before the grid is filled, so Edit and Delete begin disabled until rows exist and
        ' one is selected.
        ControlPermission()
        PopulateListBox()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub bbiAdd_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAdd.ItemClick
        Using addMeasureUnit As AddEditMeasureUnit = New AddEditMeasureUnit(AddEditMeasureUnit.Operation.Add)
            ' As with edit, the list is reloaded only when the add dialog closes with OK.
            If addMeasureUnit.ShowDialog() = Windows.Forms.DialogResult.OK Then
                PopulateListBox()
            End If
        End Using
    End Sub

    Private Sub bbiEdit_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEdit.ItemClick
        DisplayEditForm()
    End Sub

    Private Sub bbiDelete_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDelete.ItemClick
        DeleteMeasureUnit()
    End Sub

    Private Sub bbiRefresh_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiRefresh.ItemClick
        PopulateListBox()
    End Sub

    Private Sub gvMeasureUnit_DataSourceChanged(sender As Object, e As EventArgs) Handles gvMeasureUnit.DataSourceChanged
        ControlPermission()
    End Sub

    Private Sub gvMeasureUnit_DoubleClick(sender As Object, e As EventArgs) Handles gvMeasureUnit.DoubleClick
        DisplayEditForm()
    End Sub

    Private Sub gvMeasureUnit_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles gvMeasureUnit.FocusedRowChanged
        ControlPermission()
    End Sub

    Private Sub ControlPermission()
        Try

            bbiAdd.Enabled = m_HasAdd

            Dim rowHandles() As Integer = gvMeasureUnit.GetSelectedRows()
            ' Edit is enabled for any selection regardless of permission, while Delete needs both
            ' a selection and m_HasDelete.
            If rowHandles.Count > 0 Then
                bbiEdit.Enabled = True
                bbiDelete.Enabled = m_HasDelete
            Else
                bbiEdit.Enabled = False
                bbiDelete.Enabled = False
            End If
        Catch ex As Exception
            Library.Errors.LogError.Write(ex.Message + ControlChars.NewLine + ex.StackTrace)
            XtraMessageBox.Show("System error enabling menu items.", "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub gvMeasureUnit_RowCountChanged(sender As Object, e As EventArgs) Handles gvMeasureUnit.RowCountChanged
        ControlPermission()
    End Sub
End Class
