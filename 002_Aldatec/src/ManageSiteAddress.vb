' Shows site addresses in a grid filtered by an active/non-active combo, and lets the user add,
' edit and delete them through the AddEditSiteAddress dialog, or, in select mode, pick one and
' return its ID. Search reloads the whole table into mData and binds it to the grid. After an add
' or edit, LoadSiteAddressByID fetches just that one row and merges it into mData, so the grid
' keeps its position. ControlBtt keeps the edit and delete buttons in step with the grid
' selection. OnShown sets the default filter and runs the first search.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports Aldatec.Library

Public Class ManageSiteAddress
    Private mIsInSelectMode As Boolean = False
    ''' <summary>
    ''' Both permission flags are read once, when the form is constructed, for the current user;
    ''' later permission changes are not seen until a new form is created.
    ''' </summary>
    Private m_HasAdd As Boolean = Aldatec.Library.NewSecurity.Security.HasPermission("SiteAddress", "Add", Aldatec.Library.GlobalApp.UsUserID)
    Private m_HasDelete As Boolean = Aldatec.Library.NewSecurity.Security.HasPermission("SiteAddress", "Delete", Aldatec.Library.GlobalApp.UsUserID)

    Public Sub New(Optional isSelectMode As Boolean = False)
        InitializeComponent()
        mIsInSelectMode = isSelectMode
        ' The select button exists only in select mode; the double-click handler also checks this
        ' flag to choose between selecting and editing.
        Me.cmdSelectSelectedSite.Visible = mIsInSelectMode
    End Sub

    ''' <summary>
    ''' Set by cmdSelectSelectedSite_Click before the form closes with OK; otherwise it keeps
    ''' whatever value it had, starting at 0.
    ''' </summary>
    Private _SelectedSiteAddressID As Integer = 0
    Public Property SelectedSiteAddressID() As Integer
        Get
            Return _SelectedSiteAddressID
        End Get
        Set(ByVal Value As Integer)
            _SelectedSiteAddressID = Value
        End Set
    End Property

    ''' <summary>
    ''' Merges one freshly fetched row into mData instead of reloading everything. A new ID gets
    ''' appended and an existing one is overwritten. If the search returns no row, mData is left
    ''' unchanged.
    ''' </summary>
    Private Sub LoadSiteAddressByID(SiteAdddressID As Integer)
        ' Get updated site address
        ' ------------------------
        If mData Is Nothing Then
            ' Before the first Search there is no table to merge into, so the call does nothing.
            Exit Sub
        End If

        Dim data As DataTable = DAL.SiteAddressExtended.Search(SiteAdddressID, Nothing, Nothing, "")
        If data.Rows.Count > 0 Then
            Dim updatedRow As DataRow = data.Rows(0)

            ' Get the old row
            ' ---------------
            Dim oldRows As DataRow() = mData.[Select]("SiteAddressID=" & SiteAdddressID)
            Dim oldRow As DataRow = Nothing
            If oldRows.Length > 0 Then
                oldRow = oldRows(0)
            Else
                oldRow = mData.NewRow
            End If

            ' Copy updated row into old row to avoid recreating new datatable and reseting grid
            ' ---------------------------------------------------------------------------------
            For Each col As DataColumn In mData.Columns
                ' Copies by column name, so every column in mData must also exist in the
                ' single-row search result, or this throws.
                oldRow(col.ColumnName) = updatedRow(col.ColumnName)
            Next

            If oldRows.Length = 0 Then
                mData.Rows.Add(oldRow)
            End If
            ' Marks the merged row as unchanged so the table carries no pending edits.
            mData.AcceptChanges()

            ' Find row after update
            ' ---------------------
            If SiteAdddressID > 0 Then
                Dim rowHandle As Integer = vwSiteAddress.LocateByValue("SiteAddressID", SiteAdddressID)
                If rowHandle <> DevExpress.XtraGrid.GridControl.InvalidRowHandle Then
                    vwSiteAddress.MakeRowVisible(rowHandle)
                    vwSiteAddress.FocusedRowHandle = rowHandle
                End If
            End If

        End If
    End Sub

    Private mData As DataTable = Nothing

    Private Sub Search()
        ' A Tag of 1 suppresses searching. OnShown sets it while assigning the default filter, so
        ' the EditValueChanged event does not trigger an extra search.
        If cboFilter.Tag IsNot Nothing AndAlso cboFilter.Tag = 1 Then Exit Sub

        Try
            ' BeginDataUpdate pauses grid redraws during the rebind; the matching EndDataUpdate
            ' sits in Finally, so the grid resumes even if the load fails.
            vwSiteAddress.BeginDataUpdate()
            Dim ActiveFlag As Integer = 0
            If cboFilter.EditValue = "Active" Then
                ActiveFlag = 1
            ElseIf cboFilter.EditValue = "Non Active" Then
                ActiveFlag = 2
            Else
                ' Assigning Nothing to an Integer gives 0. So "Active" maps to 1, "Non Active" to
                ' 2, and any other filter text to 0.
                ActiveFlag = Nothing
            End If
            Dim hasArchifeFlag As Integer = 0

            ' Replacing the DataSource raises DataSourceChanged, which refreshes the button states
            ' through ControlBtt.
            mData = Aldatec.Library.DAL.SiteAddressExtended.Search(Nothing, hasArchifeFlag, ActiveFlag, "")
            Me.griSiteAddress.DataSource = mData


        Catch ex As Exception
            Errors.LogError.Write("System error loading customer site address.", "Loading customer site address - operation was interrupted due to a system error.", _
                                  "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Errors.HandledExceptionManager.UserErrorDefaultButton.[Default])
        Finally
            vwSiteAddress.EndDataUpdate()
        End Try
    End Sub

    Private Sub AddNewSiteAddress()
        Using dlg As New AddEditSiteAddress
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The new record's ID comes from the dialog after OK, and that row is then merged
                ' in and focused.
                LoadSiteAddressByID(dlg.CurrentSiteID)
            End If
        End Using
    End Sub

    Private Sub DisplayEditForm()
        Try
            ' Double-click calls this directly, so the edit button's enabled state also gates
            ' editing by double-click.
            If Not bbiEdit.Enabled Then Exit Sub
            Dim SelectedSiteAddressRow As DataRow = vwSiteAddress.GetDataRow(vwSiteAddress.FocusedRowHandle)
            If SelectedSiteAddressRow Is Nothing Then Exit Sub
            Dim SiteAddressID As Integer = CInt(SelectedSiteAddressRow("SiteAddressID"))
            Using dlg As New AddEditSiteAddress
                dlg.Edit(SiteAddressID)
                If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    LoadSiteAddressByID(SiteAddressID)
                End If
            End Using
        Catch ex As Exception
            Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
            DevExpress.XtraEditors.XtraMessageBox.Show("System error showing edit site address form!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    Private Sub DeleteSiteAddress()
        Try
            ' Checks every selected row first. A single row linked to jobs aborts the whole delete
            ' before any confirmation is shown or anything is removed.
            Dim selectedRowHandler() As Integer = vwSiteAddress.GetSelectedRows()
            If selectedRowHandler.Length > 0 Then
                Dim selectedObjects As New List(Of DataRow)
                For Each index As Integer In selectedRowHandler
                    Dim row As DataRow = vwSiteAddress.GetDataRow(index)
                    ' GetDataRow returns Nothing for handles without a data row, such as group
                    ' rows; these are skipped.
                    If row Is Nothing Then Continue For
                    If DAL.SiteAddress.canDeleteMe(CInt(row("SiteAddressID"))) = False Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("The selected site address can not be removed as it is associated to jobs!", "Delete", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    selectedObjects.Add(row)
                Next
                If selectedObjects.Count > 0 Then
                    ' The count is formatted with thousands separators, so 1234 rows show as
                    ' "1,234". The default button is No.
                    If DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Are you sure you want to delete {0:#,##0} rows?",
                                                    selectedObjects.Count), "Confirm Delete",
                                                    MessageBoxButtons.YesNo, MessageBoxIcon.Warning,
                                                    MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
                    ' Each row is deleted from the database and then from mData. If a delete
                    ' throws partway through, the rows handled before it are already gone and the
                    ' error is shown.
                    For countIndex As Integer = selectedObjects.Count - 1 To 0 Step -1
                        DAL.SiteAddress.DeleteSiteAddress(CInt(selectedObjects(countIndex)("SiteAddressID")))
                        mData.Rows.Remove(selectedObjects(countIndex))
                    Next
                    mData.AcceptChanges()
                End If
            End If
        Catch ex As Exception
            Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    Private Sub ManageSiteAddress_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only Add is gated here; Edit and Delete are enabled in ControlBtt.
        Me.bbiAdd.Enabled = m_HasAdd
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        ' Sets the default filter with the suppression flag on, then runs exactly one search
        ' explicitly.
        Me.cboFilter.Tag = 1
        Me.cboFilter.EditValue = "Active"
        Me.cboFilter.Tag = 0
        Search()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Cancel tells a select-mode caller that no address was chosen.
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub bbiAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick
        AddNewSiteAddress()
    End Sub

    Private Sub bbiEdit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEdit.ItemClick
        DisplayEditForm()
    End Sub

    Private Sub bbiDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick
        DeleteSiteAddress()
    End Sub

    Private Sub bbiRefresh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefresh.ItemClick
        Search()
    End Sub


    Private Sub gvSiteAddress_DataSourceChanged(sender As Object, e As EventArgs) Handles vwSiteAddress.DataSourceChanged
        ControlBtt()
    End Sub

    Private Sub gvSiteAddress_MouseDown(sender As Object, e As MouseEventArgs) Handles vwSiteAddress.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' MousePosition is in screen coordinates, which is what ShowPopup takes.
                PopupMenuSiteAddress.ShowPopup(MousePosition)
                Exit Sub
            End If
        Catch ex As Exception
            Errors.LogError.Write("System error showing site address grid context menu.", "Showing site address grid context menu was interrupted due to a system error.", _
                                  "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Errors.HandledExceptionManager.UserErrorDefaultButton.[Default])
        End Try
    End Sub

    Private Sub gvSiteAddress_DoubleClick(sender As Object, e As EventArgs) Handles vwSiteAddress.DoubleClick
        Dim eventArgs As DXMouseEventArgs = TryCast(e, DXMouseEventArgs)
        Dim v As GridView = TryCast(sender, GridView)
        ' Hit-testing ensures that double-clicks on headers or on empty grid space do nothing.
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = v.CalcHitInfo(eventArgs.Location)
        If (info.InRow OrElse info.InRowCell) Then
            If mIsInSelectMode Then
                ' PerformClick routes through the select button's handler, so the ID is stored and
                ' the form closes with OK.
                cmdSelectSelectedSite.PerformClick()
            Else
                DisplayEditForm()
            End If

        End If
    End Sub


    Private Sub bbiEditSiteAddress_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        DisplayEditForm()
    End Sub

    Private Sub bbiDeleteSiteAddress_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        DeleteSiteAddress()
    End Sub

    Private Sub gvSiteAddress_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles vwSiteAddress.FocusedRowChanged
        ControlBtt()
    End Sub

    ''' <summary>
    ''' Edit is enabled whenever any row is selected. Delete also requires the delete permission
    ''' captured at construction.
    ''' </summary>
    Private Sub ControlBtt()

        Try
            Dim selectedRowHandler() As Integer = vwSiteAddress.GetSelectedRows()
            If selectedRowHandler.Length > 0 Then
                bbiEdit.Enabled = True
                bbiDelete.Enabled = m_HasDelete
            Else
                bbiEdit.Enabled = False
                bbiDelete.Enabled = False
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("An error occured during layout selection:" & ex.Message)
        End Try
    End Sub

    Private Sub gvSiteAddress_RowCountChanged(sender As Object, e As EventArgs) Handles vwSiteAddress.RowCountChanged
        ControlBtt()
    End Sub

    Private Sub cboFilter_EditValueChanged(sender As Object, e As EventArgs) Handles cboFilter.EditValueChanged
        ' Every filter change reruns Search, except while Tag is 1.
        Search()
    End Sub

    Private Sub cmdSelectSelectedSite_Click(sender As Object, e As EventArgs) Handles cmdSelectSelectedSite.Click
        ' Uses the focused row rather than the multi-row selection, so only one ID is ever
        ' returned.
        Dim currentSiteAddressRow As DataRow = vwSiteAddress.GetDataRow(vwSiteAddress.FocusedRowHandle)
        If currentSiteAddressRow Is Nothing Then Exit Sub

        _SelectedSiteAddressID = CInt(currentSiteAddressRow("SiteAddressID"))

        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub
End Class
