' Shows all assets in a grid, loading the rows on a background thread and passing the finished
' table back to the UI thread. LoadAllAssetsUsingThread aborts any running load, clears the grid
' and starts LoadAssets. LoadAssets copies each query row into a table from CreateAssetsDataSource
' and hands it to BindAssetsGridToDataSource. The add and edit dialogs trigger a reload when they
' close with OK, while delete removes rows from the store and from the grid directly.
' ControlPermission sets the toolbar buttons from the current selection and the two permission
' flags.
Imports DevExpress.XtraEditors
Imports System.Threading
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports Aldatec.Library.NewSecurity

Public Class ManageAssetsForm

    ''' <summary>
    ''' Field initializers run when the form instance is created, so these flags are read once and
    ''' are never refreshed while the form stays open.
    ''' </summary>
    Private m_HasAdd As Boolean = Security.HasAddPermission("Asset", 0)
    Private m_HasDelete As Boolean = Security.HasDeletePermission("Asset", 0)

    ''' <summary>
    ''' Holds the most recent load thread so that starting a new load can abort the previous one.
    ''' </summary>
    Private _assetsThread As Thread

#Region " Delegate "
    ' Thread safe access to form control
    Private Delegate Sub DelegateBindAssetsGridToDataSource(ByVal dt As DataTable)
    ''' <summary>
    ''' Assigned in LoadAllAssetsUsingThread before the worker starts, because
    ''' BindAssetsGridToDataSource passes it to Invoke when called off the UI thread.
    ''' </summary>
    Private m_bindAssetsGridToDataSourceDelegate As DelegateBindAssetsGridToDataSource
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Helper Methods "
    Private Sub LoadAllAssetsUsingThread()
        Try
            ' The wait cursor and this caption are reset in BindAssetsGridToDataSource, since the
            ' load finishes asynchronously.
            Cursor.Current = Cursors.WaitCursor
            Me.bsiStatus.Caption = "Loading assets. Please wait ..."

            ' Aborting the earlier load makes its LoadAssets leave through the
            ' ThreadAbortException handler, so it does not go on to bind an older table.
            If Not _assetsThread Is Nothing Then _assetsThread.Abort()
            m_bindAssetsGridToDataSourceDelegate = New DelegateBindAssetsGridToDataSource(AddressOf BindAssetsGridToDataSource)

            ' Empties the grid while the new load runs, so the user cannot act on rows that are
            ' about to be replaced.
            Me.gcAssets.DataSource = Nothing
            _assetsThread = New Thread(AddressOf LoadAssets)
            _assetsThread.Start()
        Catch ex As Exception
            LogError.Write("System error loading assets details.", _
                "Loading assets details - operation was interrupted due to a system error.", _
                "Please check the error below and try again.", _
                ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the query row by column name and forwards the values to the overload below. A DBNull
    ''' in any Integer or String column makes CType throw, so that single row is logged and skipped
    ''' while the loop in LoadAssets continues.
    ''' </summary>
    Private Function AddAssetToDataSource(ByRef dt As DataTable, ByVal row As DataRow) As Boolean
        Try
            Return AddAssetToDataSource(dt, _
                                        CType(row("IDAsset"), Integer), CType(row("MachineID"), Integer), CType(row("MachineName"), String), _
                                        CType(row("AssetID"), String), _
                                        CType(row("MakeName"), String), CType(row("ModelName"), String), CType(row("Year"), String), _
                                        row("Archived"))
        Catch ex As Exception
            LogError.Write("System error adding assets details.", _
                "Adding assets details - operation was interrupted due to a system error.", _
                "Please check the error below and try again.", _
                ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Function

    ''' <summary>
    ''' Appends one row to dt. Only a Nothing Archived becomes False; DBNull.Value is not Nothing,
    ''' so it is stored as-is, and the Boolean column accepts it as null.
    ''' </summary>
    Private Function AddAssetToDataSource(ByRef dt As DataTable, ByVal idAsset As Integer, _
                                           ByVal machineID As Integer, ByVal machineName As String, _
                                           ByVal assetID As String, _
                                           ByVal makeName As String, ByVal modelName As String, ByVal year As String, _
                                           ByVal Archived As Object) As Boolean
        Try
            Dim drNew As DataRow

            drNew = dt.NewRow
            drNew("IDAsset") = idAsset
            drNew("MachineID") = machineID
            drNew("MachineName") = machineName
            drNew("AssetID") = assetID
            drNew("MakeName") = makeName
            drNew("ModelName") = modelName
            drNew("Year") = year
            If Archived Is Nothing Then
                drNew("Archived") = False
            Else
                drNew("Archived") = Archived
            End If
            dt.Rows.Add(drNew)
        Catch ex As Exception
            LogError.Write("System error adding assets details.", _
                "Adding assets details - operation was interrupted due to a system error.", _
                "Please check the error below and try again.", _
                ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Function

    ''' <summary>
    ''' Runs on the worker thread. Because of the nested checks, a null DataSet, a DataSet with no
    ''' tables or a table with zero rows all produce an empty table. That empty table is still
    ''' bound, so the grid shows nothing and the status returns to Ready.
    ''' </summary>
    Private Sub LoadAssets()
        Dim dt As DataTable, dr As DataRow
        Try
            dt = CreateAssetsDataSource()
            ' The query DataSet is disposed after its values have been copied into dt, so the
            ' bound table does not depend on it.
            Using ds As DataSet = Asset.SelectAll_WithDetails()
                If Not ds Is Nothing Then
                    If ds.Tables.Count > 0 Then
                        If ds.Tables(0).Rows.Count > 0 Then
                            For Each dr In ds.Tables(0).Rows
                                AddAssetToDataSource(dt, dr)
                            Next
                        End If
                    End If
                End If
            End Using
            BindAssetsGridToDataSource(dt)
        Catch ex As ThreadAbortException
            ' A newer load replaced this one. The abort is rethrown when this block ends.
        Catch ex As Exception
            LogError.Write("System error loading assets details.", _
                "Loading assets details - operation was interrupted due to a system error.", _
                "Please check the error below and try again.", _
                ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Called first from the worker thread, where InvokeRequired is true, and then re-entered on
    ''' the UI thread through the delegate, where the Else branch does the work. If the grid has no
    ''' handle, for example because the form closed before the load ended, binding is skipped.
    ''' </summary>
    Private Sub BindAssetsGridToDataSource(ByVal dt As DataTable)
        If Me.gcAssets.InvokeRequired Then
            Me.gcAssets.Invoke(Me.m_bindAssetsGridToDataSourceDelegate, dt)
        Else
            If Me.gcAssets.IsHandleCreated Then
                SyncLock Me.gcAssets
                    Try
                        Me.gcAssets.DataSource = dt
                        ' This is the only place the wait cursor is cleared after a load; a load
                        ' that fails or is aborted leaves the status caption unchanged.
                        Cursor.Current = Cursors.Default
                        Me.bsiStatus.Caption = "Ready"
                    Catch ex As Exception
                        LogError.Write("System error setting the assets data source.", _
                            "Setting the assets data source - operation was interrupted due to a system error.", _
                            "Please check the error below and try again.", _
                            ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
                    End Try
                End SyncLock
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the edit dialog once for each selected row that has a positive IDAsset. The list
    ''' reloads once after the dialogs if any of them closed with OK.
    ''' </summary>
    Private Sub DisplayEditForm()
        Dim _assetID As Integer
        Dim idxArray As Integer()
        Dim frmEditAsset As Aldatec.AddEditAssetForm
        Dim reload As Boolean = False
        Try
            ' Double-clicking the grid reaches this method without the button check, so this guard
            ' applies the same rule: ControlPermission disables Edit when no row is selected.
            If Me.bbiEdit.Enabled = False Then Exit Sub

            idxArray = Me.gvAssets.GetSelectedRows()
            If idxArray.Length > 0 Then

                _assetID = 0
                For Each idx As Integer In idxArray
                    _assetID = 0
                    ' A missing or non-numeric cell leaves _assetID at 0, so that row is skipped
                    ' without any message.
                    Integer.TryParse(Me.gvAssets.GetRowCellValue(idx, Me.colIDAsset), _assetID)
                    If _assetID > 0 Then

                        ' A new modal dialog is created and disposed for each selected row, so
                        ' several selected rows are edited one after another.
                        frmEditAsset = New Aldatec.AddEditAssetForm()

                        frmEditAsset.Edit(_assetID)

                        If frmEditAsset.ShowDialog() = DialogResult.OK Then
                            reload = True
                        End If
                        frmEditAsset.Dispose()
                    End If
                Next
                ' The reload runs once after the loop, because reloading clears the data source
                ' and would invalidate the remaining selected row handles.
                If reload Then LoadAllAssetsUsingThread()
            End If
        Catch ex As Exception
            LogError.Write("System error showing edit asset form.", _
                "Showing edit asset form - operation was interrupted due to a system error.", _
                "Please check the error below and try again.", _
                ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub
#End Region

#Region " Form Control "
    ''' <summary>
    ''' At this point the grid is still empty, so ControlPermission disables Edit and Delete. The
    ''' grid event handlers below call it again as rows and selection change.
    ''' </summary>
    Private Sub ManageAssetsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            LoadAllAssetsUsingThread()
            ControlPermission()
        Catch exp As System.Exception
            LogError.Write(exp.Message + vbCrLf + exp.StackTrace)
            XtraMessageBox.Show("System error loading manage assets form.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Close Form"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#End Region

#Region " Asset Events "
    ''' <summary>
    ''' Add opens the dialog without calling Edit, and the list reloads only when the dialog returns
    ''' OK.
    ''' </summary>
    Private Sub bbiAdd_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick
        Using frmEditAsset As New AddEditAssetForm()

            If frmEditAsset.ShowDialog() = DialogResult.OK Then
                LoadAllAssetsUsingThread()
            End If
        End Using
    End Sub

    Private Sub bbiEdit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick
        DisplayEditForm()
    End Sub

    Private Sub bbiDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick
        Dim _assetID As Integer
        Dim idxArray As Integer()
        Dim assetName As String = String.Empty
        Try
            idxArray = Me.gvAssets.GetSelectedRows()
            If idxArray.Length > 0 Then
                _assetID = 0
                ' Highest handles first, so removing a row leaves the remaining handles valid.
                Array.Sort(idxArray)
                ' For example, selected handles {2, 5, 3} are sorted to {2, 3, 5} and then
                ' reversed to {5, 3, 2}.
                Array.Reverse(idxArray)
                For Each idx As Integer In idxArray
                    _assetID = 0
                    ' A missing or non-numeric cell leaves _assetID at 0, so this row goes to the
                    ' wrong-ID message below.
                    Integer.TryParse(Me.gvAssets.GetRowCellValue(idx, Me.colIDAsset), _assetID)

                    ' The AssetID cell supplies the name shown in the confirmation; an empty cell
                    ' gives an empty name.
                    If Not Me.gvAssets.GetRowCellValue(idx, Me.colAssetID) Is Nothing Then
                        assetName = Me.gvAssets.GetRowCellValue(idx, Me.colAssetID).ToString()
                    Else
                        assetName = String.Empty
                    End If

                    If _assetID > 0 Then
                        'confirm delete
                        If XtraMessageBox.Show("Are you sure you want to delete asset: " & assetName & "?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            ' The store delete runs before the grid row is removed. If it throws,
                            ' the catch ends the whole loop, the row stays in the grid, and rows
                            ' deleted earlier in this pass stay deleted.
                            Asset.delete(_assetID)
                            Me.gvAssets.DeleteRow(idx)
                        End If
                    Else
                        XtraMessageBox.Show("Selected asset has a wrong asset ID. We cannot delete it.", "Delete Asset", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Leaving here skips any remaining selected rows, but deletions already
                        ' confirmed in this pass are kept.
                        Exit Sub
                    End If
                Next
            End If
        Catch exp As System.Exception
            LogError.Write(exp.Message + vbCrLf + exp.StackTrace)
            XtraMessageBox.Show("System error deleting asset.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub bbiRefresh_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        LoadAllAssetsUsingThread()
    End Sub

    Private Sub gvAssets_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvAssets.DataSourceChanged
        ControlPermission()
    End Sub

    Private Sub gvAssets_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvAssets.DoubleClick
        DisplayEditForm()
    End Sub

    Private Sub gvAssets_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvAssets.FocusedRowChanged
        ControlPermission()
    End Sub

    ''' <summary>
    ''' Add depends only on the permission, Edit needs only a selection, and Delete needs both a
    ''' selection and the permission. For example, with two rows selected and no delete permission,
    ''' Edit is enabled and Delete is disabled.
    ''' </summary>
    Private Sub ControlPermission()
        Dim idxArray As Integer()
        Try
            ' New permission
            Me.bbiAdd.Enabled = m_HasAdd

            idxArray = Me.gvAssets.GetSelectedRows()
            If idxArray.Length > 0 Then
                Me.bbiEdit.Enabled = True
                Me.bbiDelete.Enabled = m_HasDelete
            Else
                Me.bbiEdit.Enabled = False
                Me.bbiDelete.Enabled = False
            End If
        Catch ex As Exception
            XtraMessageBox.Show("An error occured during layout selection:" & ex.Message)
        End Try
    End Sub

    Private Sub gvAssets_RowCountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvAssets.RowCountChanged
        ControlPermission()
    End Sub

    ''' <summary>
    ''' The column names here must match those written in AddAssetToDataSource, or the assignments
    ''' there throw and the rows are skipped.
    ''' </summary>
    Private Function CreateAssetsDataSource() As DataTable
        Dim dt As New DataTable("Assets")

        dt.Columns.Add(New DataColumn("IDAsset", GetType(Integer)))
        dt.Columns.Add(New DataColumn("MachineID", GetType(Integer)))
        dt.Columns.Add(New DataColumn("MachineName", GetType(String)))
        dt.Columns.Add(New DataColumn("AssetID", GetType(String)))
        dt.Columns.Add(New DataColumn("MakeName", GetType(String)))
        dt.Columns.Add(New DataColumn("ModelName", GetType(String)))
        dt.Columns.Add(New DataColumn("Year", GetType(String)))
        ' Archived is the only non-string, non-integer column; a value that cannot convert to
        ' Boolean throws during row assignment and is logged.
        dt.Columns.Add("Archived", GetType(Boolean))

        Return dt
    End Function
#End Region

End Class
