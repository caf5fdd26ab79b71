' Lists machines in a DevExpress grid for adding, editing and deleting, and lets the user reorder
' them by dragging rows. The mouse handlers record the pressed row and start a drag. The drag
' handlers accept a drop on another row, and MoveRow then gives the dragged row a new Order value
' between its neighbours. Nothing is saved until Save Display Order renumbers every row through
' Machine.updateDisplayOrder. ControlPermission re-evaluates the toolbar buttons whenever the
' grid's data, focus or row count changes.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Aldatec.Library.NewSecurity
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Public Class ManageMachineForm
    ''' <summary>
    ''' Both permission flags are read once, when the form is constructed, and are then reused by
    ''' ControlPermission on every refresh.
    ''' </summary>
    Private m_HasAdd As Boolean = Security.HasAddPermission("AssetType", 0)
    Private m_HasDelete As Boolean = Security.HasDeletePermission("AssetType", 0)

    Private Const OrderFieldName As String = "Order"

    ''' <summary>
    ''' Set by MouseDown only for a plain left press on a valid row, and cleared once MouseMove
    ''' starts the drag, so each press starts at most one drag.
    ''' </summary>
    Private downHitInfo As GridHitInfo = Nothing
    Private mData As DataTable

    Public Sub GetMachines()

        Try
            ' Replaces the grid's source with a fresh table, which raises DataSourceChanged and so
            ' re-runs ControlPermission.
            mData = Machine.getAll
            griMachine.DataSource = mData

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub DisplayEditForm()
        Try
            ' Checking the button state makes a double-click obey the same rule as the Edit
            ' button, so nothing opens when no row is selected.
            If Not bbiEdit.Enabled Then
                Return
            End If

            Dim dr As DataRow = Me.vwMachine.GetDataRow(vwMachine.FocusedRowHandle)
            If dr Is Nothing Then
                Return
            End If

            Using frm As New AddEditAssetTypeForm(CInt(dr("MachineID")))

                ' The grid is reloaded only when the dialog returns OK, so a cancelled edit leaves
                ' it untouched.
                If frm.ShowDialog = DialogResult.OK Then
                    GetMachines()
                End If
            End Using

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub UpdateDisplayOrder()
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Works on a sorted copy so the grid's own row order and data are not disturbed.
            Dim dt = TryCast(griMachine.DataSource, DataTable)
            If dt IsNot Nothing Then
                Dim copy = dt.Copy()
                Dim dataView = copy.DefaultView
                ' Sorting by Order turns the fractional values left by MoveRow into a sequence,
                ' for example 1, 1.5, 2 becomes positions 1, 2, 3.
                dataView.Sort = String.Format("{0} ASC", OrderFieldName)
                copy = dataView.ToTable()
                Dim displayOrder = 1
                For Each dr As DataRow In copy.Rows
                    Dim machineItem As Machine = Machine.GetObject(CInt(dr("MachineID")))
                    If machineItem IsNot Nothing Then
                        machineItem.DisplayOrder = displayOrder
                        Machine.updateDisplayOrder(machineItem.MachineID, machineItem.DisplayOrder.Value)
                    End If
                    ' The counter advances even when GetObject returns Nothing, so that machine's
                    ' position number is skipped rather than reused.
                    displayOrder += 1
                Next
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub MoveRow(ByVal sourceRow As Integer, ByVal targetRow As Integer)
        ' A row dropped on itself, or on the row just above it, would land where it already is, so
        ' no change is made.
        If sourceRow = targetRow OrElse sourceRow = (targetRow + 1) Then
            Return
        End If
        With Me.vwMachine
            Dim targetDR = .GetDataRow(targetRow)
            Dim targetNextDR = .GetDataRow(targetRow + 1)
            Dim sourceDR = .GetDataRow(sourceRow)
            Dim targetOrder As Decimal = targetDR(OrderFieldName)
            ' When GetDataRow gives no next row, the target is the last row, so the source goes
            ' one past it. For example, a target Order of 5 gives 6.
            If targetNextDR Is Nothing Then
                sourceDR(OrderFieldName) = targetOrder + 1
            Else
                Dim targetNextOrder As Decimal = targetNextDR(OrderFieldName)
                ' The midpoint places the source between the target and the row after it. For
                ' example, Orders 3 and 4 give 3.5. Repeated drops keep halving the gap, which
                ' Decimal tolerates until the display order is saved as whole numbers.
                sourceDR(OrderFieldName) = Decimal.Divide(targetOrder + targetNextOrder, 2)
            End If
        End With
    End Sub

    Private Sub ManageUserForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Buttons are set before the load, so they are already correct if loading fails.
            ControlPermission()
            GetMachines()

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub bbiAdd_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAdd.ItemClick
        Using frm As New AddEditAssetTypeForm
            If frm.ShowDialog = DialogResult.OK Then
                GetMachines()
            End If
        End Using
    End Sub

    Private Sub bbiEdit_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEdit.ItemClick
        DisplayEditForm()
    End Sub

    Private Sub bbiDelete_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDelete.ItemClick
        Try
            Dim dr As DataRow = Me.vwMachine.GetDataRow(vwMachine.FocusedRowHandle)
            If dr Is Nothing Then
                Return
            End If

            Dim machineID As Integer = dr("machineID")

            If XtraMessageBox.Show("Are you sure you want to delete machine: " + dr("MachineName").ToString + "?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim ds = Machine.CountJobsByMachineID(machineID)

                ' An empty or missing count result is treated as having no jobs, and the delete
                ' goes ahead.
                If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then

                Else
                    Dim noOfjobs As Integer = 0
                    ' Only a parsable count above zero blocks the delete. A value that cannot be
                    ' parsed lets it continue.
                    If Int32.TryParse(ds.Tables(0).Rows(0)("NoOfJobs"), noOfjobs) Then
                        If noOfjobs > 0 Then
                            XtraMessageBox.Show("Cannot delete machine as it contains associated jobs", "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If
                End If

                ' A machine that can no longer be fetched is silently left alone.
                Dim machineItem As Machine = Machine.GetObject(machineID)
                If machineItem Is Nothing Then
                    Exit Sub
                End If

                Machine.delete(machineID)
                ' The row is removed from the view directly instead of reloading, which raises
                ' RowCountChanged and refreshes the buttons.
                Me.vwMachine.DeleteRow(vwMachine.FocusedRowHandle)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub bbiSaveDisplayOrder_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSaveDisplayOrder.ItemClick
        UpdateDisplayOrder()
    End Sub

    Private Sub gvMachines_DataSourceChanged(sender As Object, e As EventArgs) Handles vwMachine.DataSourceChanged
        ControlPermission()
    End Sub

    Private Sub gvMachines_DoubleClick(sender As Object, e As EventArgs) Handles vwMachine.DoubleClick
        DisplayEditForm()
    End Sub

    Private Sub gvMachines_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles vwMachine.FocusedRowChanged
        ControlPermission()
    End Sub

    Private Sub ControlPermission()
        Try
            bbiAdd.Enabled = m_HasAdd

            Dim selectedRows As Integer() = Me.vwMachine.GetSelectedRows()
            ' Edit depends only on having a selection, while Delete also needs the delete
            ' permission. With no selection, both are off whatever the permissions are.
            If selectedRows.Count > 0 Then

                bbiEdit.Enabled = True
                bbiDelete.Enabled = m_HasDelete

            Else

                bbiEdit.Enabled = False
                bbiDelete.Enabled = False

            End If

        Catch ex As Exception

            ' The full stack trace goes to the log, and the user sees only a generic message.
            LogError.Write(ex.Message & vbCrLf & ex.StackTrace)

            XtraMessageBox.Show("System error enabling menu items.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub


    Private Sub gcMachines_DragDrop(sender As Object, e As DragEventArgs) Handles griMachine.DragDrop
        Try
            Dim gc As GridControl = TryCast(sender, GridControl)
            Dim gv = TryCast(gc.MainView, GridView)
            ' This local value shadows the field, because the drag payload carries the pressed
            ' row's hit info. By the time the drop happens, MouseMove has already cleared the
            ' field.
            Dim downHitInfo = TryCast(e.Data.GetData(GetType(GridHitInfo)), GridHitInfo)
            Dim hitInfo = gv.CalcHitInfo(gc.PointToClient(New Point(e.X, e.Y)))
            Dim sourceRow = downHitInfo.RowHandle
            Dim targetRow = hitInfo.RowHandle
            ' Only the Order value changes, so the visible position depends on the grid being
            ' sorted by that column. Any exception during the drop is ignored.
            MoveRow(sourceRow, targetRow)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub gcMachines_DragOver(sender As Object, e As DragEventArgs) Handles griMachine.DragOver
        Try
            If e.Data.GetDataPresent(GetType(GridHitInfo)) Then
                Dim downHitInfo = TryCast(e.Data.GetData(GetType(GridHitInfo)), GridHitInfo)
                If downHitInfo Is Nothing Then
                    Return
                End If
                Dim gc As GridControl = TryCast(sender, GridControl)
                Dim gv = TryCast(gc.MainView, GridView)
                Dim hitInfo = gv.CalcHitInfo(gc.PointToClient(New Point(e.X, e.Y)))
                ' The drop is refused outside a row, on the row being dragged, and on an invalid
                ' handle, so MoveRow only receives usable target rows.
                If ((Not hitInfo.InRow) OrElse (hitInfo.RowHandle = downHitInfo.RowHandle)) OrElse (hitInfo.RowHandle = GridControl.InvalidRowHandle) Then
                    e.Effect = DragDropEffects.None
                Else
                    e.Effect = DragDropEffects.Move
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub gvMachines_MouseDown(sender As Object, e As MouseEventArgs) Handles vwMachine.MouseDown
        Try
            Dim gv = TryCast(sender, GridView)
            downHitInfo = Nothing
            Dim hitInfo As GridHitInfo = gv.CalcHitInfo(New Point(e.X, e.Y))
            ' A press with Shift, Ctrl or Alt held leaves downHitInfo cleared, so multi-selection
            ' clicks never start a drag.
            If Control.ModifierKeys <> Keys.None Then
                Return
            End If
            If (e.Button = MouseButtons.Left AndAlso hitInfo.InRow) AndAlso hitInfo.RowHandle <> GridControl.InvalidRowHandle Then
                downHitInfo = hitInfo
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub gvMachines_MouseMove(sender As Object, e As MouseEventArgs) Handles vwMachine.MouseMove
        Try
            Dim gv = TryCast(sender, GridView)
            If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
                Dim dragSize As Size = SystemInformation.DragSize
                ' The rectangle is the system drag size centred on the press point. The drag
                ' begins only once the pointer leaves it, so small jitters during a click do not
                ' start one.
                Dim dragRect As New Rectangle(New Point(downHitInfo.HitPoint.X - dragSize.Width \ 2, downHitInfo.HitPoint.Y - dragSize.Height \ 2), dragSize)
                If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                    ' DoDragDrop blocks until the drop finishes. The field is cleared afterwards
                    ' so that later moves with the button still down do not start another drag.
                    gv.GridControl.DoDragDrop(downHitInfo, DragDropEffects.All)
                    downHitInfo = Nothing
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the buttons in step when rows are added or removed without the focus changing.
    ''' </summary>
    Private Sub gvMachines_RowCountChanged(sender As Object, e As EventArgs) Handles vwMachine.RowCountChanged
        ControlPermission()
    End Sub
End Class
