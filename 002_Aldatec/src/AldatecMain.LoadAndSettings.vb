' Holds the main form's startup, shutdown and settings logic, plus the helpers that read and act
' on the booking grids hosted in the tabcJobs tab pages. OnFormLoad runs the sequence: license and
' trial checks, the user's window and layout settings, quick filters, the default search period,
' side panels, and finally permission-based hiding of the navigation bar, menus and widgets.
' Column visibility is kept in step between the grid columns and the bci* menu check items, in
' both directions. On close, the window geometry, config file and dock layout are saved before
' every thread is stopped and the application exits.
Imports Aldatec.Library.NewSecurity
Imports Aldatec.Library
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports Aldatec.Library.Errors
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Data.SqlClient

Partial Public Class AldatecMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Export helper bound to this form, so exports can reach the form's grids.
    ''' </summary>
    Private m_gridExport As New Library.GridExport(Me)

    Private m_defaultLayout As String = String.Empty
    Private m_selectedGridLayout As String = String.Empty
    ''' <summary>
    ''' Stays -1 until LoadSettings finds a saved user view to load.
    ''' </summary>
    Private m_selectedGridLayoutID As Integer = -1

    Public Sub New()
        InitializeComponent()
        m_UpdateConnectionState = New UpdateConnectionStateDelegate(AddressOf UpdateConnectionState)
        ' The connection delegate is assigned first so it already exists when this timer fires.
        ' With a due time of 0, CheckConnectionState runs on a thread-pool thread right away and
        ' then every 60000 ms (one minute).
        m_ApplicationCheckTimer = New System.Threading.Timer(New System.Threading.TimerCallback(AddressOf CheckConnectionState), Nothing, 0, 60000)
        CreateFilterToolBarMenuItems()
        AddHandler Application.ThreadException, AddressOf UnhandledExceptionManager
    End Sub

    ''' <summary>
    ''' Created on first access, so callers never get Nothing. It maps each grid control to the
    ''' controller that manages it.
    ''' </summary>
    Public ReadOnly Property GridList() As Dictionary(Of DevExpress.XtraGrid.GridControl, UI.GridDevExController)
        Get
            If m_GridList Is Nothing Then m_GridList = New Dictionary(Of DevExpress.XtraGrid.GridControl, UI.GridDevExController)
            Return m_GridList
        End Get
    End Property

    Public Property BookingTabPageLayout() As JobLayout
        Get
            Return m_bookingTabPageLayout
        End Get
        Set(ByVal value As JobLayout)
            m_bookingTabPageLayout = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the first control of the selected tab page when that control is a GridControl. It
    ''' returns Nothing when there are no tabs, the tab is empty, or the first control is something
    ''' else.
    ''' </summary>
    Public ReadOnly Property CurrentGrid() As GridControl
        Get
            If tabcJobs.TabPages.Count > 0 Then
                If tabcJobs.SelectedTabPage.Controls.Count > 0 Then
                    Return TryCast(tabcJobs.SelectedTabPage.Controls(0), DevExpress.XtraGrid.GridControl)
                End If
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Returns the "ID" of the first selected row whose ID cell is not Nothing, and 0 when no grid,
    ''' no GridView or no such row exists. With rows 3 and 7 selected and row 3 empty, row 7's ID is
    ''' returned.
    ''' </summary>
    Public ReadOnly Property CurrentBookingID() As Integer
        Get
            If CurrentGrid Is Nothing Then Return 0
            Dim Grid As GridView = TryCast(CurrentGrid.MainView, GridView)
            If Grid IsNot Nothing Then
                For Each iIndex As Integer In Grid.GetSelectedRows
                    If Grid.GetRowCellValue(iIndex, "ID") IsNot Nothing Then
                        Return CInt(Grid.GetRowCellValue(iIndex, "ID"))
                    End If
                Next
            End If
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Works the same way as CurrentBookingID but reads the "Customer" cell, and falls back to an
    ''' empty string instead of 0.
    ''' </summary>
    Public ReadOnly Property CurrentCustomerName() As String
        Get
            If CurrentGrid Is Nothing Then Return String.Empty
            Dim Grid As GridView = TryCast(CurrentGrid.MainView, GridView)
            If Grid IsNot Nothing Then
                For Each iIndex As Integer In Grid.GetSelectedRows
                    If Grid.GetRowCellValue(iIndex, "Customer") IsNot Nothing Then
                        Return Grid.GetRowCellValue(iIndex, "Customer").ToString
                    End If
                Next
            End If
            Return String.Empty
        End Get
    End Property

    Private Property SelectedGridLayout() As String
        Get
            Return m_selectedGridLayout
        End Get
        Set(ByVal value As String)
            m_selectedGridLayout = value
        End Set
    End Property

    Private Property SelectedGridLayoutID() As Integer
        Get
            Return m_selectedGridLayoutID
        End Get
        Set(ByVal value As Integer)
            m_selectedGridLayoutID = value
        End Set
    End Property

    ''' <summary>
    ''' Only the job's DTSDate is used. Every tab is reloaded for that date, so each grid that shows
    ''' the job's day picks up the change.
    ''' </summary>
    Public Sub ReloadBookingGridsInTabsByData(ByVal jobID As Integer)
        Dim aJob As Library.Job = Library.Job.GetObject(jobID)
        If aJob IsNot Nothing Then
            ReloadJobsGridRowsByDate(aJob.DTSDate)
        End If
        aJob = Nothing
    End Sub

    ''' <summary>
    ''' The True argument together with jobDate asks GetJobsFromTabGrid to reload each tab for that
    ''' date. Any failure stops the loop and is logged, not raised.
    ''' </summary>
    Private Sub ReloadJobsGridRowsByDate(ByVal jobDate As Date)
        Try
            If tabcJobs.TabPages.Count > 0 Then
                For Each tab As XtraTabPage In tabcJobs.TabPages
                    GetJobsFromTabGrid(tab, True, jobDate)
                Next
            End If
        Catch ex As Exception
            LogError.Write("System error while reloading the bookings", "Booking reloading was not finished due to a system error.", "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The operation flag and the locked controls keep user actions out while loading. They are
    ''' released both on success and in the outer catch.
    ''' </summary>
    Private Sub OnFormLoad()
        Try
            m_OperationProcessing = True
            LockControls(True)
            ' System settings come first because they can end the application on a license or
            ' trial failure before the user's settings are loaded.
            LoadSystemSettings()
            LoadSettings()

            ' Call Init so Quick Filters are populated
            BarManager1.ForceInitialize()

            ' If any step in this block fails, the form closes quietly without logging. The
            ' security steps below then never run.
            Try
                ' New Code for Supplier Type Colours from Imports
                GlobalApp.SupplierTypeColours = New Dictionary(Of String, System.Drawing.Color)
                ' Stacks onto any evaluation suffix that LoadSystemSettings may already have
                ' added.
                Text = Text & " [Current User: " & GlobalApp.UsDisplayName & "]"

                Application.DoEvents()
                ' The default search window runs seven days from the moment of load. Loaded at
                ' 09:00 on a Monday, it ends at 09:00 the following Monday.
                m_SearchByPeriod = New FilterText(False, "")
                m_SearchByPeriod.FromDate = Now
                m_SearchByPeriod.ToDate = DateAdd(DateInterval.Day, 7, Now)

                Application.DoEvents()
                ' Must run after LoadSettings has applied the saved view, so the menu checks match
                ' the columns the user actually sees.
                SetMenuItemsCheckedValueByGridColumns()

                Application.DoEvents()
                LoadBookingsByBookingTabPageLayout(BookingTabPageLayout)

                ctrAsset1.InitMe()
                ctrAsset1.ApplySecurity()

                Application.DoEvents()
                ' The notes panel is only set up when the current user has the Notes/View
                ' permission.
                If Security.HasPermission("Notes", "View", GlobalApp.UsUserID) = True Then
                    ctrNote1.InitMe()
                    ctrNote1.RefreshMe()
                    ctrNote1.ApplySecurity()
                End If

                LoadAlert()

                Application.DoEvents()

            Catch ex As Exception
                Me.Close()
                Return
            End Try
            ' Both permission tables are fetched once and shared by the three apply calls, then
            ' cleared right after.
            Dim allPermissionsTable As DataTable = Aldatec.Library.NewSecurity.Security.allUserPermissions(GlobalApp.UsUserID)
            Dim allPermissionsList As DataTable = Aldatec.Library.NewSecurity.Security.permissionList
            ' Apply security to Navigation Bar

            ApplySecurityOnNaviationBar(allPermissionsTable, allPermissionsList)
            ApplySecurityOnMenus(allPermissionsTable, allPermissionsList)
            applySecurityOnWidgets(allPermissionsTable, allPermissionsList)
            allPermissionsTable.Clear()
            allPermissionsTable = Nothing

            allPermissionsList.Clear()
            allPermissionsList = Nothing

            UpdateStatusBarText("Ready")

            LockControls(False)
            m_OperationProcessing = False
        Catch ex As Exception
            LockControls(False)
            m_OperationProcessing = False
            LogError.Write("System error loading controls.", "Loading controls was not finished due to a system error.", "Please check the error below and try again.", ex)
        End Try
    End Sub

    Private Sub OnFormClosingEvent()

        ' Application.Exit raises FormClosing again. Detaching Main_FormClosing first keeps it
        ' from running a second time, and the Finally block reattaches it.
        RemoveHandler FormClosing, AddressOf Main_FormClosing
        Try
            SaveSettings()
            ' Settings are saved before threads are stopped and the application exits.
            KillAllThreads(True, True)
            Application.Exit()
        Catch ex As Exception
            LogError.Write(ex)
        Finally
            AddHandler FormClosing, AddressOf Main_FormClosing
        End Try

    End Sub

    ''' <summary>
    ''' DoEvents lets the cursor change show before long work starts or right after it ends. Any
    ''' exception here is ignored.
    ''' </summary>
    Private Sub LockControls(ByVal Value As Boolean)
        Try
            m_ControlsLocked = Value
            If m_ControlsLocked Then
                Cursor = Cursors.WaitCursor
                Application.DoEvents()
            Else
                Cursor = Cursors.Default
                Application.DoEvents()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The window state is compared without regard to case. An unrecognised value leaves the
    ''' current state as it is, while height and width are always applied.
    ''' </summary>
    Private Sub LoadSettings()
        Try
            'Load the user's defaults from Config methods   
            If GlobalApp.UsWindowState.ToLower = "maximized" Then
                WindowState = FormWindowState.Maximized
            ElseIf GlobalApp.UsWindowState.ToLower = "minimized" Then
                WindowState = FormWindowState.Minimized
            ElseIf GlobalApp.UsWindowState.ToLower = "normal" Then
                WindowState = FormWindowState.Normal
            End If
            Height = GlobalApp.UsHeight
            Width = GlobalApp.UsWidth

            m_userSetting = UserSetting.CurrentUserSettings()
            ' When the user has no settings yet, ManageUserSettings is shown. If it is cancelled,
            ' or still leaves no settings, the method returns without applying any booking layout
            ' or view.
            If m_userSetting Is Nothing Then
                Dim manageSetting As New ManageUserSettings
                If manageSetting.ShowDialog = Windows.Forms.DialogResult.OK Then
                    m_userSetting = UserSetting.CurrentUserSettings
                    If m_userSetting Is Nothing Then Return
                Else
                    Return
                End If
            End If
            ' The stored layout value is converted to the JobLayout enumeration. It then drives
            ' both the toolbar buttons and how the tab pages are arranged.
            BookingTabPageLayout = CType(m_userSetting.BookingLayout, JobLayout)
            ApplyTabPageLayoutOnButtons(BookingTabPageLayout)
            SetTabPageLayout(BookingTabPageLayout)
            Dim userViewObj As UserView = Library.UserView.GetObject(m_userSetting.UserViewID)
            ' A saved view is optional; without one, the ID stays -1 and the grids keep their
            ' default layout.
            If userViewObj IsNot Nothing Then
                SelectedGridLayoutID = userViewObj.UserViewID
                SelectedGridLayout = userViewObj.Layout
                LoadSelectedView(SelectedGridLayout)
            End If
        Catch ex As Exception
            LogError.Write("System error loading system settings.", "System settings were not loaded due to an system error.", "Please check the error below and try again.", ex)
        End Try
    End Sub

    Private Sub LoadSystemSettings()
        Try

            'Load the SYstem Settings for future use
            GlobalApp.Settings = DAL.SystemSetting.getFirstSetting()

            ' When no settings row exists, nothing below runs: trial status, button states and the
            ' attachment location all stay unchanged.
            If GlobalApp.Settings IsNot Nothing Then

                ' An empty license field is treated as invalid, so the user is told and the
                ' application is asked to exit.
                If String.IsNullOrEmpty(GlobalApp.Settings.IsTrial) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Aldatec can not validate your license, please contact Redwood Support Desk Immediately!", "Aldatec License", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                Else

                    ' The field is stored encrypted and is decrypted with the library's 128-bit
                    ' routine. Only the exact text "True" marks a trial.
                    Dim strIsTrialVer As String = Aldatec.Library.Utils.DecryptString128Bit(GlobalApp.Settings.IsTrial)

                    If strIsTrialVer = "True" Then
                        MyGlobals.IsTrial = True
                        ' The trial end date is also stored encrypted. After decrypting, CDate
                        ' parses it using the current culture.
                        Dim EndTrialDate As DateTime = CDate(Aldatec.Library.Utils.DecryptString128Bit(GlobalApp.Settings.EndTrialDate))

                        ' The comparison includes the time of day, so the trial ends at the exact
                        ' stored moment, not at midnight.
                        If Now > EndTrialDate Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Your trial period has expired, if you wish to evaluate Aldatec further please contact Redwood Support Desk.", "Aldatec Evaluation Period Expiry", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Application.Exit()
                        Else
                            Me.Text = Me.Text & " ** EVALUATION EDITION **"
                        End If
                    Else
                        MyGlobals.IsTrial = False
                    End If
                End If

                ' Disable Buttons if Trial
                HelpCheckForUpdatesBarButtonItem.Enabled = (MyGlobals.IsTrial = False)
                ' These administrative and update functions are turned off in the trial edition
                ' and turned back on otherwise.
                ChangePasswordBarButtonItem.Enabled = (MyGlobals.IsTrial = False)
                bbiManageUsers.Enabled = (MyGlobals.IsTrial = False)
                bbiManageSystemSettings.Enabled = (MyGlobals.IsTrial = False)

                ' Use global variable to store the attachment location
                GlobalApp.AttachmentLocation = GlobalApp.Settings.AttachmentLocation

            End If
        Catch ex As Exception
            LogError.Write("System error loading system settings.", "System settings were not loaded due to an system error.", "Please check the error below and try again.", ex)
        End Try
    End Sub

    Private Sub SaveSettings()
        Try
            ' Size is only recorded when the window is not minimized. Minimized dimensions would
            ' otherwise replace the last usable size, so restoring would open a tiny window.
            If Me.WindowState <> FormWindowState.Minimized Then
                GlobalApp.UsWindowState = Me.WindowState.ToString()
                GlobalApp.UsHeight = Me.Height
                GlobalApp.UsWidth = Me.Width
            End If
            Dim config As New ConfigFileMethods
            config.SaveSettings()
            config = Nothing

            Using ms As New System.IO.MemoryStream()
                ' The layout version is stamped with the save time. The dock layout is then
                ' written to memory and stored against the current user as a byte array.
                DockManager1.LayoutVersion = System.DateTime.Now.ToString()
                DockManager1.SaveLayoutToStream(ms)
                DAL.UserSettingExtended.saveMainScreenLayout(GlobalApp.UsUserID, ms.ToArray())
            End Using
        Catch ex As Exception
            LogError.Write(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Pushes the bci* menu check states onto the matching columns of every tab's grid. It is the
    ''' reverse of SetMenuItemsCheckedValueByGridColumns.
    ''' </summary>
    Private Sub ApplyVisibilityGridColumnSettings()
        Try
            Dim Grid As DevExpress.XtraGrid.GridControl = Nothing
            Dim aView As DevExpress.XtraGrid.Views.Base.ColumnView = Nothing
            For Each tabPage As XtraTabPage In tabcJobs.TabPages
                Grid = TryCast(tabPage.Controls(0), DevExpress.XtraGrid.GridControl)
                If Grid IsNot Nothing Then
                    aView = TryCast(Grid.MainView, DevExpress.XtraGrid.Views.Base.ColumnView)
                    If aView IsNot Nothing Then
                        aView.Columns("JobID").Visible = bciJobID.Checked
                        aView.Columns("StatusCode").Visible = bciStatusCode.Checked
                        aView.Columns("DTSDate").Visible = bciStartDate.Checked
                        aView.Columns("DTSTime").Visible = bciStartTime.Checked
                        aView.Columns("TypeCode").Visible = bciTypeCode.Checked
                        ' The asset column's field name comes from JobAssetTabName rather than a
                        ' fixed literal.
                        aView.Columns(JobAssetTabName).Visible = bciAsset1.Checked
                        aView.Columns("Description").Visible = bciDescription.Checked
                        aView.Columns("Reference").Visible = bciReference.Checked
                        aView.Columns("PriorityDescription").Visible = bciPriorityDescription.Checked
                    End If
                End If
            Next

        Catch ex As Exception
            LogError.Write("System error applying booking grid column settings.", "Booking grid column settings were not applied due to a system error.", "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only the first tab page is read, because the loop ends after one pass. The menu therefore
    ''' reflects that tab's column visibility, and errors are ignored.
    ''' </summary>
    Private Sub SetMenuItemsCheckedValueByGridColumns()
        ' initialise the menu items for the columns based on the defaults above. 
        ' If this is not done, then we have a problem if the user right clicks straight
        ' after the grid loads but before the column chooser is used. 
        Try
            For Each tabPage As XtraTabPage In tabcJobs.TabPages
                Dim grid As GridControl = Nothing
                If tabPage.Controls.Count > 0 Then
                    grid = TryCast(tabPage.Controls(0), DevExpress.XtraGrid.GridControl)
                End If
                If grid IsNot Nothing Then
                    Dim view As ColumnView = TryCast(grid.MainView, DevExpress.XtraGrid.Views.Base.ColumnView)
                    If view IsNot Nothing Then
                        For Each column As GridColumn In view.Columns
                            Select Case column.FieldName
                                Case "JobID"
                                    bciJobID.Checked = column.Visible
                                Case "StatusCode"
                                    bciStatusCode.Checked = column.Visible
                                Case "DTSDate"
                                    bciStartDate.Checked = column.Visible
                                Case "DTSTime"
                                    bciStartTime.Checked = column.Visible
                                Case "TypeCode"
                                    bciTypeCode.Checked = column.Visible
                                Case JobAssetTabName
                                    bciAsset1.Checked = column.Visible
                                Case "Description"
                                    bciDescription.Checked = column.Visible
                                Case "Reference"
                                    bciReference.Checked = column.Visible
                                Case "PriorityDescription"
                                    bciPriorityDescription.Checked = column.Visible
                            End Select
                        Next
                    End If
                End If
                Exit For
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PopulateCustomColumnsAndApplyColumnSettings()
        ApplyVisibilityGridColumnSettings()
    End Sub

    ''' <summary>
    ''' Makes the "All jobs" quick filter the only checked filter, then reloads the current grid
    ''' from the database.
    ''' </summary>
    Private Sub RefreshJobs()
        ':::::::::::::::::::::::::::::::::::::::::
        'Update the jobs form with database changes.
        ':::::::::::::::::::::::::::::::::::::::::
        Try
            ' The enumeration name is passed through PrepareString so it matches the caption
            ' format used for the quick filter items.
            Dim filterType As String = UI.GridDevExController.PrepareString(UI.FilterType.All_Jobs.ToString)

            For Each link As DevExpress.XtraBars.BarItemLink In QuickFilterBarSubItem.ItemLinks
                Dim item As DevExpress.XtraBars.BarCheckItem = TryCast(link.Item, DevExpress.XtraBars.BarCheckItem)
                If item IsNot Nothing Then
                    If item.Caption.Equals(filterType) Then
                        item.Checked = True
                    Else
                        item.Checked = False
                    End If
                Else
                    ' Submenus are searched one level deep, so nested filter items are also
                    ' checked or unchecked.
                    Dim subitem As DevExpress.XtraBars.BarSubItem = TryCast(link.Item, DevExpress.XtraBars.BarSubItem)
                    If subitem IsNot Nothing Then
                        For Each childLink As DevExpress.XtraBars.BarItemLink In subitem.ItemLinks
                            item = TryCast(childLink.Item, DevExpress.XtraBars.BarCheckItem)
                            If item IsNot Nothing AndAlso item.Caption.Equals(filterType) Then
                                item.Checked = True
                            ElseIf item IsNot Nothing Then
                                item.Checked = False
                            End If
                        Next
                    End If
                End If
            Next

            UpdateStatusBarText("Retrieving jobs...")

            '::::: Reload the data from the database
            GetJobs(JobDataSetType.CurrentGrid)

            UpdateStatusBarText("Ready")
        Catch ex As Exception
            LogError.Write(ex)
        End Try
    End Sub

#Region "Delete Methods - Jobs"

    ''' <summary>
    ''' The sender may be a GridControl or its GridView. Either way, nothing happens when no rows
    ''' are selected.
    ''' </summary>
    Private Sub DeleteJob(ByVal sender As Object)
        'Deletes the selected Code from the Job session code list and then deletes the Code from the database.
        Cursor.Current = Cursors.WaitCursor

        Try
            Dim aGrid As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
            Dim aView As DevExpress.XtraGrid.Views.Grid.GridView
            If aGrid Is Nothing Then
                aView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
                If (aView Is Nothing) OrElse (aView.SelectedRowsCount = 0) Then
                    Return
                End If
            Else
                aView = TryCast(aGrid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
                If (aView Is Nothing) OrElse (aView.SelectedRowsCount = 0) Then
                    Return
                End If
            End If

            ' Job IDs and their DataRows are collected together, so the database delete and the
            ' in-memory removal cover the same rows.
            Dim JobIDs As New List(Of Integer)()
            Dim DataRows As New List(Of DataRow)()
            If aView IsNot Nothing Then
                For Each iIndex As Integer In aView.GetSelectedRows
                    Dim aRow As DataRow = aView.GetDataRow(iIndex)
                    If aRow IsNot Nothing Then
                        JobIDs.Add(CInt(aRow("JobID")))
                        DataRows.Add(aRow)
                    End If
                Next
            End If

            If JobIDs.Count > 0 Then
                ' The prompt lists the IDs joined by commas. Selecting jobs 12 and 15 shows "Job
                ' Id#: 12,15", and the same string is passed to deleteManys.
                Dim strPrompt As String = String.Format("Are you sure you want to delete selected job(s)?{0}Job Id#: {1}", vbNewLine, String.Join(",", JobIDs.ToArray()))
                If XtraMessageBox.Show(strPrompt, "Delete Job", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                    Try
                        ' BeginDataUpdate stops the grid from redrawing after each row removal;
                        ' EndDataUpdate in Finally restores it even if the delete fails.
                        aView.BeginDataUpdate()
                        Dim bookingTable As DataTable = DirectCast(aView.GridControl.DataSource, DataTable)

                        ' The database delete runs before the rows are removed locally. If it
                        ' throws, the grid keeps its rows and the error is logged and shown by the
                        ' outer catch.
                        Library.Job.deleteManys(String.Join(",", JobIDs.ToArray()), GlobalApp.UsUserID)

                        ' Rows are removed from the last to the first. AcceptChanges then commits
                        ' the removals, so the table holds no pending deleted rows.
                        For i As Integer = DataRows.Count - 1 To 0 Step -1
                            bookingTable.Rows.Remove(DataRows(i))
                        Next
                        bookingTable.AcceptChanges()
                    Catch
                        Throw
                    Finally
                        aView.EndDataUpdate()
                    End Try
                    ' Called with False after the rows are gone, so the detail view no longer
                    ' refers to a deleted job.
                    showDetail(aView, False)
                End If
            End If
        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
