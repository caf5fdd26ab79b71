Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports Aldatec.Library
Imports Aldatec.Library.DAL
Imports Aldatec.Library.NewSecurity

Partial Public Class AldatecMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The editor bulkChange puts into its message box.
    ''' </summary>
    Private m_bulkChangeEditor As Control

#Region "Tab Page Layout"

    ''' <summary>
    ''' Ticks the layout on the Booking Layout menu; the current-jobs layout is the Default View.
    ''' </summary>
    Private Sub ApplyTabPageLayoutOnButtons(ByVal layout As JobLayout)
        DefaultViewBarCheckItem.Checked = (layout = JobLayout.CurrentJobs)
        WeeklyViewBarCheckItem.Checked = False
    End Sub

    ''' <summary>
    ''' Keeps the layout and gives the job tabs its first tab, the current jobs, which cannot be
    ''' closed. It is made only once.
    ''' </summary>
    Private Sub SetTabPageLayout(ByVal layout As JobLayout)
        BookingTabPageLayout = layout
        If tabcJobs.TabPages.Count = 0 Then
            m_CurrentTabText = "Current Jobs"
            CreateNewJobGrid(JobsGridType.General, m_CurrentTabText, False)
        End If
    End Sub

    Private Sub LoadBookingsByBookingTabPageLayout(ByVal layout As JobLayout)
        SetTabPageLayout(layout)
        GetJobs(JobDataSetType.CurrentJobs)
        LoadMyViews()
    End Sub

    ''' <summary>
    ''' Reloads a tab's grid by the search that made the tab (its Name and Tag): a date range, a job
    ''' ID or an asset; the first tab holds the current jobs. With refresh set, a tab with a date
    ''' range reloads only when jobDate falls within it.
    ''' </summary>
    Private Sub GetJobsFromTabGrid(ByVal tab As XtraTabPage, ByVal refresh As Boolean, ByVal jobDate As Date)
        If tab Is Nothing OrElse tab.Controls.Count = 0 Then Return
        Dim grid As GridControl = TryCast(tab.Controls(0), GridControl)
        Dim filter As FilterText = TryCast(tab.Tag, FilterText)
        If grid Is Nothing Then Return
        If refresh AndAlso filter IsNot Nothing AndAlso (jobDate.Date < filter.FromDate.Value.Date OrElse jobDate.Date > filter.ToDate.Value.Date) Then Return
        If tab.Name = "Search" Then
            LoadGridViewData(grid, BookingSearchFunctions.SearchBookingByDateRange(filter.FromDate.Value, filter.ToDate.Value))
        ElseIf tab.Name.StartsWith(JobIDTabName) Then
            LoadGridViewData(grid, BookingSearchFunctions.SearchBookingID(CLng(tab.Tag)))
        ElseIf tab.Name.StartsWith(JobAssetTabName) Then
            LoadGridViewData(grid, BookingSearchFunctions.SearchBookingByAssetIDAndDateRange(filter.FromDate.Value, filter.ToDate.Value, filter.SQLValue))
        Else
            LoadGridViewData(grid, BookingSearchFunctions.getCurrentJobs())
        End If
    End Sub

#End Region

#Region "Views"

    ''' <summary>
    ''' Applies a grid layout to the job grid of every tab. A tab opened later takes
    ''' SelectedGridLayout when its grid is made.
    ''' </summary>
    Private Sub LoadSelectedView(ByVal layout As String)
        For Each tab As XtraTabPage In tabcJobs.TabPages
            Dim grid As GridControl = If(tab.Controls.Count > 0, TryCast(tab.Controls(0), GridControl), Nothing)
            If grid IsNot Nothing Then MainShared.RestoreGridLayout(grid.MainView, layout, Library.GridExUtils.GenerateJobDataTableStructure())
        Next
    End Sub

    Private Sub SetSelectedLayoutToJobsGrid(ByVal layout As String, ByVal userViewID As Integer)
        SelectedGridLayout = layout
        SelectedGridLayoutID = userViewID
        LoadSelectedView(layout)
    End Sub

    ''' <summary>
    ''' Lists the user's saved views of the job grid under My Views; one clicked there is applied.
    ''' The current grid's layout is kept as the default layout.
    ''' </summary>
    Private Sub LoadMyViews()
        m_defaultLayout = MainShared.GetGridLayout(CurrentGrid.MainView)
        MyViewsBarSubItem.ItemLinks.Clear()
        For Each row As DataRow In UserViewExtended.getViewNamesByFormId(GlobalApp.UsUserID, FormIDs.Main).Rows
            Dim item As New BarButtonItem With {.Caption = row("ViewName").ToString(), .Tag = CInt(row("UserViewId"))}
            AddHandler item.ItemClick, Sub(s, e) SetSelectedLayoutToJobsGrid(UserView.getViewLayout(CInt(e.Item.Tag)), CInt(e.Item.Tag))
            BarManager1.Items.Add(item)
            MyViewsBarSubItem.ItemLinks.Add(item)
        Next
    End Sub

#End Region

#Region "Security"

    ''' <summary>
    ''' The navigation bar holds one group, the asset list, which needs Asset#View.
    ''' </summary>
    Private Sub ApplySecurityOnNaviationBar(ByVal allUserPermissions As DataTable, ByVal permissionList As DataTable)
        LeftMenuNavBarControl.Visible = Security.GetPermissionUsingTag("Asset#View", allUserPermissions, permissionList)
    End Sub

    ''' <summary>
    ''' The side panels: notes need Notes#View, the maintenance alerts MaintenanceAlert#View.
    ''' </summary>
    Private Sub applySecurityOnWidgets(ByVal allUserPermissions As DataTable, ByVal permissionList As DataTable)
        dpNotes.Visible = Security.GetPermissionUsingTag("Notes#View", allUserPermissions, permissionList)
        dpMaintenanceAlert.Visible = Security.GetPermissionUsingTag("MaintenanceAlert#View", allUserPermissions, permissionList)
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' A right click on a row opens the job menu for the selected rows (the clicked row is selected
    ''' when it was not). A left press on a row is kept as the start of a drag.
    ''' </summary>
    Private Sub JobGridView_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim view As GridView = CType(sender, GridView)
        Dim hitInfo = view.CalcHitInfo(e.Location)
        m_downHitInfo = If(e.Button = MouseButtons.Left AndAlso hitInfo.InRow, hitInfo, Nothing)
        If e.Button = MouseButtons.Right AndAlso hitInfo.InDataRow Then
            If Not view.GetSelectedRows().Contains(hitInfo.RowHandle) Then
                view.ClearSelection()
                view.FocusedRowHandle = hitInfo.RowHandle
                view.SelectRow(hitInfo.RowHandle)
            End If
            BookingGridPopupMenu.ShowPopup(view.GridControl.PointToScreen(e.Location))
        End If
    End Sub

    ''' <summary>
    ''' Puts the editor of bulkChange under the prompt of its message box.
    ''' </summary>
    Private Sub msgbox_customform(ByVal sender As Object, ByVal e As XtraMessageShowingArgs)
        m_bulkChangeEditor.Dock = DockStyle.Top
        e.Form.Content.Controls.Add(m_bulkChangeEditor)
    End Sub

    ''' <summary>
    ''' The schedule window and the site addresses can change the jobs shown, so the jobs are
    ''' reloaded when one of them closes.
    ''' </summary>
    Private Sub mnuVisualiseFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        RefreshMe()
    End Sub

    Private Sub frmFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        RefreshMe()
    End Sub

#End Region

End Class
