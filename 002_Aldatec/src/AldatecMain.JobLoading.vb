' Loads job records into tabbed DevExpress grids on background threads and builds the quick-filter
' menu for those grids. GetJobs picks a loader for the requested data set, may create a new grid
' tab first, and starts the loader on its own thread. Each loader checks view permission, asks the
' search layer for a DataSet, and hands it to LoadGridViewData. LoadGridViewData marshals back to
' the UI thread, copies rows into a fresh job table, binds it, and resets the grid's filter. Grids
' created here are registered in GridList and become m_BookingsGrid, which the search, job ID and
' asset loaders read after the thread starts, so the grid must exist before its thread is started.
Imports System.Threading
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Card
Imports System.Data.SqlClient
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraScheduler
Imports Aldatec.UI
Imports Aldatec.Library.DAL
Imports Aldatec.Library.Tables
Imports Aldatec.Library.Errors

Partial Public Class AldatecMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Member Variables"

#End Region

#Region "Bookings Code"

    ''' <summary>
    ''' Retrieves a list of bookings from the database and then populates the grid that is displayed within the search panel.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GetJobs(ByVal jobsType As JobDataSetType)
        Try
            ' The delegates are assigned before any thread starts because LoadGridViewData uses
            ' m_LoadGridViewData to re-enter itself on the UI thread; a worker that got there
            ' first would invoke a null delegate.
            m_SetStatusProgressBarValue = New SetStatusProgressBarValueDelegate(AddressOf SetStatusProgressBarValue)
            m_IncrementStatusProgressBarValue = New IncrementStatusProgressBarValueDelegate(AddressOf IncrementStatusProgressBarValue)

            m_GetCurrentGridBookings = New GetCurrentGridBookingsDelegate(AddressOf GetCurrentGridJobs)
            m_LoadGridViewData = New LoadGridViewDataDelegate1(AddressOf LoadGridViewData)

            'Clear any existing items in the toolbar save progress bar
            pgbBookingGridStatus1.Maximum = 0
            pgbBookingGridStatus1.Value = 0
            ' Any loader threads still running from an earlier call are dealt with here, before
            ' the thread fields are overwritten with new Thread objects.
            KillAllThreads(False, False)

            ' Each case builds a fresh Thread because a Thread object can only be started once.
            ' The search, job ID and asset cases start their thread only when CreateNewJobGrid
            ' returns True, so no loader runs against a grid that was never created.
            Select Case jobsType
                Case JobDataSetType.All
                    m_currentJobsThread = New Thread(New ThreadStart(AddressOf GetCurrentJobs))
                    m_currentJobsThread.Name = "Aldatec.Todays Jobs Thread"
                    m_searchJobsThread = New Thread(New ThreadStart(AddressOf GetSearchQueryJobs))
                    m_searchJobsThread.Name = "Aldatec.Search Jobs Thread"

                    'Run in Synch if a new job tab was added
                    If CreateNewJobGrid(JobsGridType.Period) Then
                        ' Nothing converts to the zero ThreadState value, Running. A freshly built
                        ' thread reports Unstarted, so this test passes and the thread starts.
                        If m_searchJobsThread.ThreadState <> Nothing Then m_searchJobsThread.Start()
                    End If

                    ' In the All case the current jobs thread starts even when no new search tab
                    ' was created, because it loads into the first tab rather than into
                    ' m_BookingsGrid.
                    If m_currentJobsThread.ThreadState <> Nothing Then m_currentJobsThread.Start()
                Case JobDataSetType.Search
                    m_searchJobsThread = New Thread(New ThreadStart(AddressOf GetSearchQueryJobs))
                    m_searchJobsThread.Name = "Aldatec.Search Jobs Thread"
                    ' Highest priority is set only on the user-initiated search, job ID and asset
                    ' loads. The background current-job loads keep normal priority.
                    m_searchJobsThread.Priority = ThreadPriority.Highest

                    'Run in Synch if a new job tab was added
                    If CreateNewJobGrid(JobsGridType.Period) Then
                        If m_searchJobsThread.ThreadState <> Nothing Then m_searchJobsThread.Start()
                    End If

                Case JobDataSetType.CurrentJobs
                    m_currentJobsThread = New Thread(New ThreadStart(AddressOf GetCurrentJobs))
                    m_currentJobsThread.Name = "Aldatec.Current Jobs Thread"

                    If m_currentJobsThread.ThreadState <> Nothing Then m_currentJobsThread.Start()
                Case JobDataSetType.AllJobsIncludingCompleted
                    m_currentJobsThread = New Thread(New ThreadStart(AddressOf GetCurrentJobsIncludingCompleted))
                    m_currentJobsThread.Name = "Aldatec.Current Jobs Thread"

                    If m_currentJobsThread.ThreadState <> Nothing Then m_currentJobsThread.Start()
                Case JobDataSetType.CurrentGrid
                    m_currentGridJobsThread = New Thread(New ThreadStart(AddressOf GetCurrentGridJobs))
                    m_currentGridJobsThread.Name = "Aldatec.Current Grid Jobs Thread"

                    If m_currentGridJobsThread.ThreadState <> Nothing Then m_currentGridJobsThread.Start()
                Case JobDataSetType.JobID
                    m_jobIdJobsThread = New Thread(New ThreadStart(AddressOf GetJobsByIDJob))
                    m_jobIdJobsThread.Name = "Aldatec.JobID Jobs Thread"
                    m_jobIdJobsThread.Priority = ThreadPriority.Highest

                    'Run in Synch if a new job tab was added
                    If CreateNewJobGrid(JobsGridType.JobID) Then
                        If m_jobIdJobsThread.ThreadState <> Nothing Then
                            m_jobIdJobsThread.Start()
                        End If
                    End If
                Case JobDataSetType.Asset
                    m_assetJobsThread = New Thread(New ThreadStart(AddressOf GetJobsByAsset))
                    m_assetJobsThread.Name = "Aldatec.Asset Jobs Thread"
                    m_assetJobsThread.Priority = ThreadPriority.Highest

                    'Run in Synch if a new job tab was added
                    If CreateNewJobGrid(JobsGridType.Asset) Then
                        If m_assetJobsThread.ThreadState <> Nothing Then m_assetJobsThread.Start()
                    End If
            End Select

        Catch ex As Exception
            ' This catch covers only work done on the calling thread, such as grid creation and
            ' starting threads. Failures inside a loader are logged by that loader's own handler.
            LogError.Write("System error retrieving bookings for the current grid", "Retrieving bookings for the current grid was not finished due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Retrieves data from the database, based on the date range selected by the user.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetSearchQueryJobs()
        Try
            ' check permission
            If Not checkJobPermission() Then Exit Sub

            ' With no period criteria set, the thread ends quietly and the grid stays empty.
            ' FromDate and ToDate must both have values, otherwise reading Value throws and the
            ' catch below logs it.
            If m_SearchByPeriod Is Nothing Then Exit Sub
            Dim ds As DataSet = BookingSearchFunctions.SearchBookingByDateRange(m_SearchByPeriod.FromDate.Value, m_SearchByPeriod.ToDate.Value)
            ' m_BookingsGrid is the grid that CreateNewJobGrid assigned just before this thread
            ' was started, so the results land in the newly added tab.
            LoadGridViewData(m_BookingsGrid, ds)
        Catch ex As Exception
            LogError.Write("System error retrieving bookings", "Retrieving bookings - operation was not finished due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts current bookings into the current grid.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetCurrentJobs()
        Try
            ' check permission
            If Not checkJobPermission() Then Exit Sub

            'get current job
            Using ds As DataSet = BookingSearchFunctions.getCurrentJobs()

                'Pass the grid control into the begininvoke function
                LoadGridViewData(CType(tabcJobs.TabPages(0).Controls(0), GridControl), ds)

            End Using

        Catch ex As Exception
            LogError.Write("System error retrieving bookings", "Retrieving bookings - operation was not finished due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Retrieves current bookings together with jobs dated from today up to one month ahead.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetCurrentJobsIncludingCompleted()
        Try
            ' check permission
            If Not checkJobPermission() Then Exit Sub

            Dim currJobStatusID As Long = -1
            Dim finishedJobStatusID As Long = -1

            ' The range runs from today's date up to the same day next month, with times dropped.
            ' For example, a call on 31 January gives 31 January to 28 February, or 29 February in
            ' a leap year, because AddMonths clamps to the month's last day. Both status IDs are
            ' passed as -1.
            Dim ds As DataSet = Library.JobExtended.SelectAll_ByJobStatusIDAndDateRange(currJobStatusID, finishedJobStatusID, Now.Date, Now.AddMonths(1).Date)

            Using ds
                'Pass the grid control into the begininvoke function
                LoadGridViewData(CType(tabcJobs.TabPages(0).Controls(0), GridControl), ds)
            End Using
        Catch ex As Exception
            LogError.Write("System error retrieving bookings", "Retrieving bookings - operation was not finished due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' gets the jobs for the current grid tab
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetCurrentGridJobs()
        ' check permission
        If Not checkJobPermission() Then Exit Sub
        ' Unlike ReloadJobGridRowsByDate, which passes True and a job date, this asks for the
        ' selected tab's jobs with False and DateTime.MinValue. Nothing here catches an exception
        ' on this worker thread.
        GetJobsFromTabGrid(tabcJobs.SelectedTabPage, False, DateTime.MinValue)
    End Sub

    ''' <summary>
    ''' No return type is declared, so the Boolean comes back as Object. Callers use it directly in
    ''' If Not tests.
    ''' </summary>
    Private Function checkJobPermission()
        If Not Library.NewSecurity.Security.HasViewPermission("Job", 0) Then
            ' Loaders call this from worker threads, so the denial message is posted to the UI
            ' thread. BeginInvoke does not wait, so False returns at once and the loader exits
            ' while the message is still being shown.
            If Me.InvokeRequired Then
                Me.BeginInvoke(Sub()
                                   Library.GlobalApp.ShowPermissionDenied("You don't have permission to view jobs.")
                               End Sub)
            Else
                Library.GlobalApp.ShowPermissionDenied("You don't have permission to view jobs.")
            End If

            Return False
        End If

        Return True
    End Function

    Private Sub GetJobsByIDJob()
        Try
            If Not checkJobPermission() Then Exit Sub

            ' The job ID search reads m_SearchByJobID as it stands when the thread runs. Results
            ' go to the grid that CreateNewJobGrid(JobsGridType.JobID) just created.
            Using ds As DataSet = BookingSearchFunctions.SearchBookingID(Me.m_SearchByJobID)
                LoadGridViewData(m_BookingsGrid, ds)
            End Using
        Catch ex As Exception
            LogError.Write(ex)
        End Try
    End Sub

    Private Sub GetJobsByAsset()
        Try
            If Not checkJobPermission() Then Exit Sub

            ' This works like the period search, but passes the asset criteria's SQLValue as the
            ' third argument. Missing criteria end the thread without loading anything.
            If m_SearchByAssetID Is Nothing Then Exit Sub
            Dim ds As DataSet = BookingSearchFunctions.SearchBookingByAssetIDAndDateRange(m_SearchByAssetID.FromDate.Value, m_SearchByAssetID.ToDate.Value, m_SearchByAssetID.SQLValue)
            LoadGridViewData(m_BookingsGrid, ds)
        Catch ex As Exception
            LogError.Write(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a new jobs grid. This is not part of the creating a new grid wizard, that happens within CreateNewBookingGridWizard().
    ''' </summary>
    ''' <param name="type">The type of grid to be created.</param>
    ''' <returns>FALSE if the user closed the wizard before completion or if an exception occurred.</returns>
    ''' <remarks></remarks>
    Private Function CreateNewJobGrid(ByVal type As JobsGridType) As Boolean
        ' Passing an empty title always takes the CreateNewtabcJobs(type) branch of the full
        ' overload, and the tab may be closed by the user.
        Return CreateNewJobGrid(type, String.Empty, True)
    End Function

    ''' <summary>
    ''' Creates a new jobs grid. This is not part of the creating a new grid wizard, that happens within CreateNewBookingGridWizard().
    ''' </summary>
    ''' <param name="type">The type of grid to be created.</param>
    ''' <param name="text">The title for new grid.</param>
    ''' <returns>FALSE if the user closed the wizard before completion or if an exception occurred.</returns>
    ''' <remarks></remarks>
    Private Function CreateNewJobGrid(ByVal type As JobsGridType, ByVal text As String, ByVal allowClose As Boolean) As Boolean

        'create new grid
        Dim newGrid As GridControl = New GridControl()
        ' The grid comes from the library factory, so the repository items inspected below are the
        ' ones that factory attached.
        newGrid = Library.GridExUtils.CreateJobsGrid(String.Empty)

        For Each ri As RepositoryItem In newGrid.RepositoryItems
            If TypeOf ri Is RepositoryItemImageComboBox Then
                Dim ric As RepositoryItemImageComboBox = CType(ri, RepositoryItemImageComboBox)
                If ric IsNot Nothing Then
                    ' Image combo editors whose name contains the status marker get the status
                    ' image collection. Every other image combo gets the warning images, so adding
                    ' a new image combo editor gives it warning images unless its name matches.
                    If ric.Name.Contains("RepItemImageComboStatus") Then
                        ric.SmallImages = icJobGridStatus
                    Else
                        ric.SmallImages = icJobGridWarning
                    End If
                End If
            End If
        Next ri

        newGrid.ToolTipController = Me.BookingGridToolTipController

        ' The saved layout is restored against the same job table structure that LoadGridViewData
        ' later binds, so column names in the layout line up with the data.
        MainShared.RestoreGridLayout(newGrid.MainView, SelectedGridLayout, Library.GridExUtils.GenerateJobDataTableStructure())
        Dim view As GridView = TryCast(newGrid.MainView, GridView)
        ' The event handlers and selection options are attached only when the main view is a
        ' GridView. Any other view type gets a grid without row styling, drag-drop or focus
        ' tracking.
        If view IsNot Nothing Then

            view.OptionsView.ColumnAutoWidth = True
            AddHandler view.RowStyle, AddressOf JobGridView_RowStyle
            AddHandler view.CustomDrawCell, AddressOf JobGridView_CustomDrawCell

            AddHandler view.DoubleClick, AddressOf JobGridView_DoubleClick
            AddHandler view.MouseDown, AddressOf JobGridView_MouseDown
            AddHandler view.MouseMove, AddressOf BookingGridView_MouseMove
            AddHandler newGrid.DragDrop, AddressOf BookingGridControl_DragDrop
            AddHandler newGrid.DragOver, AddressOf BookingGridControl_DragOver
            AddHandler view.CustomRowFilter, AddressOf BookingGridView_CustomRowFilter
            AddHandler view.FocusedRowChanged, AddressOf JobGridView_FocusedRowChanged
            EnsureGrid(view)

        End If

        Dim tabPageIndex As Integer

        ' A non-empty title always produces a General tab with that caption and the given
        ' allowClose setting, ignoring the type argument. An empty title lets the type decide the
        ' tab.
        If text.Length > 0 Then
            'add new tab to tab control
            tabPageIndex = CreateNewJobTabPage(JobsGridType.General, text, allowClose)
        Else
            tabPageIndex = CreateNewtabcJobs(type)
        End If

        ' A negative index means no tab was added. The grid is then dropped unregistered and
        ' m_BookingsGrid keeps its previous value. GetJobs sees False and does not start the
        ' loader.
        If tabPageIndex >= 0 Then
            'add grid to grids collection
            m_BookingsGrid = newGrid
            ' GridList is keyed by the GridControl itself. LoadGridViewData looks the grid up here
            ' to take a row snapshot and reapply filtering after each load, so a grid missing from
            ' GridList is bound without filtering.
            GridList.Add(m_BookingsGrid, New GridDevExController(m_BookingsGrid))

            AddBookingGridToTab(tabPageIndex, m_BookingsGrid)

            TestCurrentJob(view)

            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Every job grid created here gets row-based multi-select, rows that grow to fit their
    ''' content, and rows the user can resize.
    ''' </summary>
    Private Sub EnsureGrid(ByVal view As GridView)


        view.OptionsSelection.MultiSelect = True
        view.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
        view.OptionsView.RowAutoHeight = True
        view.OptionsCustomization.AllowRowSizing = True
    End Sub

    Private Sub LoadGridViewData(ByVal grid As GridControl, ByVal jobsDS As DataSet)
        If grid.InvokeRequired Then
            ' Invoke blocks the worker until the UI thread finishes the call, so a loader thread
            ' does not end before its data is bound. The call re-enters this method through the
            ' delegate with the same grid and DataSet.
            grid.Invoke(m_LoadGridViewData, New Object() {grid, jobsDS})
        Else
            ' The lock on the grid keeps two loads targeting the same grid from interleaving their
            ' row copies and bindings.
            SyncLock grid

                'Wrapping in a try/catch to allow the thread to continue execution by handling the current exception internally.
                Dim currentJobID As Integer = 0
                Try
                    If grid Is Nothing Then Exit Sub
                    ' A null DataSet or an empty first table goes to the Else branch, which clears
                    ' the grid instead of binding new rows.
                    If jobsDS IsNot Nothing AndAlso jobsDS.Tables(0).Rows.Count > 0 Then

                        Dim numJobs As Integer = jobsDS.Tables(0).Rows.Count

                        ' The progress helpers are fed the total row count before the loop, then
                        ' the 1-based running index for each row, and 0 once the grid is bound.
                        SetStatusProgressBarValue(numJobs)

                        'Put the bookings in the grid
                        Dim dataRow As DataRow
                        Dim newRow As DataRow
                        Dim jobStarted As JobStatus.JobStarted

                        ' Rows are built in a new table with the grid's column structure and bound
                        ' in one step. The old bound table is replaced rather than edited.
                        Dim bookingsDT As DataTable = Library.GridExUtils.GenerateJobDataTableStructure

                        Dim index As Integer = 0
                        For Each dataRow In jobsDS.Tables(0).Rows

                            index = index + 1
                            IncrementStatusProgressBarValue(index)

                            ' currentJobID is set before any other column is read, so an error
                            ' later in this row names the right job. If the first row fails here,
                            ' the logged ID is still 0.
                            currentJobID = dataRow("JobID")

                            'Can start in these two cases.
                            ' - Pending and not started
                            ' - Request Revision
                            If CInt(dataRow("JobStatusID")).Equals(2) OrElse CInt(dataRow("JobStatusID")).Equals(5) Then
                                jobStarted = JobStatus.JobStarted.ReadyToStart
                            Else
                                jobStarted = JobStatus.JobStarted.Started
                            End If

                            newRow = bookingsDT.NewRow

                            'Add the row
                            newRow("StatusIcon") = dataRow("JobStatusID")
                            newRow("WarningIcon") = jobStarted

                            ' The core columns are copied without a check. A result set missing
                            ' any of them throws, and the catch logs the error against the current
                            ' job and stops the whole load.
                            newRow("JobID") = currentJobID

                            newRow("JobPriorityID") = dataRow("JobPriorityID")
                            newRow("StatusCode") = dataRow("StatusCode")

                            newRow("DTSDate") = dataRow("DTSDate")
                            newRow("DTSTime") = dataRow("DTSTime")

                            newRow("TypeCode") = dataRow("TypeCode")


                            newRow(JobAssetTabName) = dataRow(JobAssetTabName)
                            newRow("Description") = dataRow("Description")
                            newRow("Reference") = dataRow("Reference")
                            newRow("PriorityDescription") = dataRow("PriorityDescription")

                            ' Optional columns are copied only when both the query result and the
                            ' target table have them. This lets result sets from different
                            ' searches share this loader; absent values stay DBNull.
                            If dataRow.Table.Columns.Contains("FinishDate") AndAlso bookingsDT.Columns.Contains("FinishDate") Then
                                newRow("FinishDate") = dataRow("FinishDate")
                            End If
                            If dataRow.Table.Columns.Contains("FinishTime") AndAlso bookingsDT.Columns.Contains("FinishTime") Then
                                newRow("FinishTime") = dataRow("FinishTime")
                            End If

                            If dataRow.Table.Columns.Contains("SupplierName") AndAlso bookingsDT.Columns.Contains("SupplierName") Then
                                newRow("SupplierName") = dataRow("SupplierName")
                            End If

                            If dataRow.Table.Columns.Contains("SupplierSuburb") AndAlso bookingsDT.Columns.Contains("SupplierSuburb") Then
                                newRow("SupplierSuburb") = dataRow("SupplierSuburb")
                            End If

                            If dataRow.Table.Columns.Contains("JobLocation") AndAlso bookingsDT.Columns.Contains("JobLocation") Then
                                newRow("JobLocation") = dataRow("JobLocation")
                            End If

                            If dataRow.Table.Columns.Contains("LeadMechanic") AndAlso bookingsDT.Columns.Contains("LeadMechanic") Then
                                newRow("LeadMechanic") = dataRow("LeadMechanic")
                            End If

                            If dataRow.Table.Columns.Contains("AddedByName") AndAlso bookingsDT.Columns.Contains("AddedByName") Then
                                newRow("AddedByName") = dataRow("AddedByName")
                            End If

                            If dataRow.Table.Columns.Contains("DaysSince") AndAlso bookingsDT.Columns.Contains("DaysSince") Then
                                newRow("DaysSince") = dataRow("DaysSince")
                            End If

                            If dataRow.Table.Columns.Contains("SupplierId") AndAlso bookingsDT.Columns.Contains("SupplierId") Then
                                newRow("SupplierId") = dataRow("SupplierId")
                            End If

                            If dataRow.Table.Columns.Contains("LeadMechanicId") AndAlso bookingsDT.Columns.Contains("LeadMechanicId") Then
                                newRow("LeadMechanicId") = dataRow("LeadMechanicId")
                            End If

                            If dataRow.Table.Columns.Contains("isSupplierWorksheet") AndAlso bookingsDT.Columns.Contains("isSupplierWorksheet") Then
                                newRow("isSupplierWorksheet") = dataRow("isSupplierWorksheet")
                            End If

                            If dataRow.Table.Columns.Contains("JobSubType") AndAlso bookingsDT.Columns.Contains("JobSubType") Then
                                newRow("JobSubType") = dataRow("JobSubType")
                            End If

                            bookingsDT.Rows.Add(newRow)

                        Next

                        ' DataMember is cleared so the grid binds to the DataTable itself rather
                        ' than to a member name left over from an earlier binding.
                        grid.DataMember = Nothing
                        grid.DataSource = bookingsDT

                        If GridList.ContainsKey(grid) Then
                            GridList(grid).GetRowSnapShot()
                            ' Each successful load takes a new row snapshot and resets the grid's
                            ' filter to all jobs, so a filter the user had chosen is not kept
                            ' across reloads.
                            GridList(grid).ApplyFilterByType(FilterType.All_Jobs, -1, False)
                        End If

                        SetStatusProgressBarValue(0)

                        'expand all groups to show the grid records
                        CType(grid.MainView, GridView).ExpandAllGroups()

                        ' The processing flag is cleared only when rows were loaded. The
                        ' empty-result branch leaves it unchanged.
                        m_OperationProcessing = False
                    Else
                        If grid.DataSource IsNot Nothing Then
                            Dim dt As DataTable = TryCast(grid.DataSource, DataTable)
                            If dt IsNot Nothing Then
                                ' Clearing the rows of the already bound table empties the grid
                                ' instead of leaving stale jobs on screen. A data source that is
                                ' not a DataTable is left as it is.
                                dt.Rows.Clear()
                            End If

                        End If
                    End If

                    ' The rows have now been copied into the bound table, so the source DataSet is
                    ' disposed here, inside the lock.
                    If jobsDS IsNot Nothing Then jobsDS.Dispose()
                    jobsDS = Nothing

                Catch ex As Exception
                    Try
                        ' A worker thread being aborted is not reported to the user. The inner Try
                        ' keeps a failure while logging from escaping the handler and ending the
                        ' thread with an unhandled exception.
                        If Not TypeOf ex Is Threading.ThreadAbortException Then
                            LogError.Write("System error formatting job with ID " & currentJobID, "Job with ID " & currentJobID & " was not formatted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        End If
                    Catch ex2 As Exception
                        LogError.Write(ex2)
                    End Try
                End Try
            End SyncLock
        End If
    End Sub

    ''' <summary>
    ''' Reloads grid rows when a new date range is set in the scheduler. Only rows that fall within the range minus one month should be present.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReloadJobGridRowsByDate(ByVal jobDate As DateTime)
        Try
            If tabcJobs.TabPages.Count > 0 Then
                ' reload grid rows if the date of the updated job falls within grids date range
                Dim tab As XtraTabPage
                ' Every tab is asked to reload, with the flag set to True and the updated job's
                ' date. Each tab's grid then decides whether that date concerns it.
                For Each tab In tabcJobs.TabPages
                    GetJobsFromTabGrid(tab, True, jobDate)
                Next
            End If
        Catch ex As Exception
            LogError.Write(ex)
        End Try

    End Sub

    Private Sub CreateFilterToolBarMenuItems()

        ' Only the links are cleared here. The bar items created below are added to
        ' BarManager1.Items on every call.
        QuickFilterBarSubItem.ItemLinks.Clear()


        Dim filterMenu As BarSubItem = Nothing
        Dim filterMenuItem As BarCheckItem = Nothing

        ' Filter names are matched against the enum members' ToString values. A name with no
        ' matching case adds nothing to the menu.
        For Each filterTypeName As String In GridDevExController.FilterTypes
            Select Case filterTypeName
                Case FilterType.All_Jobs_By_Status.ToString

                    filterMenu = CreateJobStatusFilterMenu()

                Case FilterType.All_Jobs_By_Priority.ToString

                    filterMenu = CreateJobPriorityFilterMenu()

                Case FilterType.All_Jobs_By_Job_Type.ToString

                    filterMenu = CreateJobTypeFilterMenu()

                Case FilterType.All_Jobs.ToString

                    ' All Jobs is a single check item, checked by default, matching the All_Jobs
                    ' filter that LoadGridViewData applies after every load.
                    filterMenuItem = New BarCheckItem()
                    filterMenuItem.Caption = GridDevExController.PrepareString(FilterType.All_Jobs.ToString)
                    filterMenuItem.Name = "bciFilter_" & FilterType.All_Jobs.ToString
                    filterMenuItem.Visibility = BarItemVisibility.Always
                    filterMenuItem.Checked = True
                    AddHandler filterMenuItem.ItemClick, AddressOf FilterMenuItem_AllJobs_ItemClick
                    BarManager1.Items.Add(filterMenuItem)

            End Select


            ' Whichever menu object this iteration built is linked and then reset to Nothing, so
            ' it is not added again on the next iteration. A status menu that came back Nothing is
            ' skipped.
            If filterMenu IsNot Nothing Then
                QuickFilterBarSubItem.ItemLinks.Add(filterMenu)
                filterMenu = Nothing
            End If
            If filterMenuItem IsNot Nothing Then
                QuickFilterBarSubItem.ItemLinks.Add(filterMenuItem)
                filterMenuItem = Nothing
            End If
        Next

    End Sub

    Private Function CreateJobStatusFilterMenu() As BarSubItem

        ' iterator starts at 0 and gives each status item a unique name. For example, the third
        ' status row becomes bciFilter_All_Jobs_By_Status_2.
        Dim iterator As Integer

        Try

            Dim bsiFilterByJobStatus As New DevExpress.XtraBars.BarSubItem
            bsiFilterByJobStatus.Caption = GridDevExController.PrepareString(FilterType.All_Jobs_By_Status.ToString)
            bsiFilterByJobStatus.Name = "bciFilter_" & FilterType.All_Jobs_By_Status.ToString
            bsiFilterByJobStatus.Visibility = BarItemVisibility.Always
            BarManager1.Items.Add(bsiFilterByJobStatus)


            Dim jobStatusDT As DataTable = Library.JobStatus.getAll()
            ' If no status table comes back, the submenu is still returned, but it has no entries.
            If jobStatusDT IsNot Nothing Then

                For Each jobStatus As DataRow In jobStatusDT.Rows
                    Dim bciFilterJobStatus = New BarCheckItem

                    bciFilterJobStatus.Caption = jobStatus("StatusDescription").ToString()
                    bciFilterJobStatus.Name = "bciFilter_" & FilterType.All_Jobs_By_Status.ToString & "_" & iterator
                    bciFilterJobStatus.Visibility = BarItemVisibility.Always
                    ' The item's Tag holds the status row's JobStatusId, which is what the click
                    ' handler receives to filter by.
                    bciFilterJobStatus.Tag = jobStatus("JobStatusId")

                    AddHandler bciFilterJobStatus.ItemClick, AddressOf FilterMenuItem_JobStatus_ItemClick
                    BarManager1.Items.Add(bciFilterJobStatus)

                    bsiFilterByJobStatus.ItemLinks.Add(bciFilterJobStatus)

                    iterator += 1
                Next

            End If
            jobStatusDT = Nothing

            Return bsiFilterByJobStatus

        Catch ex As Exception

            ' Any failure while building the menu returns Nothing, so the caller adds no status
            ' submenu. The submenu may already have been added to BarManager1.Items at that point.
            Return Nothing

        End Try

    End Function

#End Region

End Class
