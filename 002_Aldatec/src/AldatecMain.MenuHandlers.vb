' Handles the main ribbon form's menu, context-menu and tab events. Most handlers either open
' another form or forward to job-grid helpers (filtering, editing, bulk changes, printing,
' worksheets) that act on whatever grid CurrentGrid returns. Job filter items reset the checked
' filter items, check the clicked one and pass a FilterType plus the item's Tag to the current
' grid. Tab changes flow through showDetail, which enables and loads UicJobDetails1 for the
' focused job or disables it. After the form is shown, the Shown handler hides the site-address
' item; then OnShown opens the single dashboard when permitted, starts a forced update check and
' begins loading alerts.
Imports AutoUpdaterDotNET
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab.ViewInfo
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports Aldatec.Library.NewSecurity
Imports DevExpress.XtraReports.UI
Imports Aldatec.Reporting
Imports Aldatec.UI
Imports FilterType = Aldatec.UI.FilterType
Imports System.Reflection

Partial Public Class AldatecMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Variables"

#End Region

#Region "Form Level Variables"

    ''' <summary>
    ''' Base address of the update manifests (appSettings "AutoUpdate.Address" replaces it). It takes
    ''' no trailing slash, because checkForNewVersion adds "/" before the client ID.
    ''' </summary>
    Private ReadOnly G_AUTO_UPDATE As String = If(Library.Utils.ReadConfig("AutoUpdate.Address") <> "", Library.Utils.ReadConfig("AutoUpdate.Address"), "https://update.example")

#End Region

#Region "Menus On Run"

    ''' <summary>
    ''' Only a dialog closed with OK reloads the system settings, so cancelling leaves the loaded
    ''' settings as they were.
    ''' </summary>
    Private Sub bbiManageSystemSettings_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageSystemSettings.ItemClick
        Dim frm As New Aldatec.ViewSystemSettings
        If frm.ShowDialog() = DialogResult.OK Then
            'Load the system settings
            LoadSystemSettings()
        End If
    End Sub

    ''' <summary>
    ''' Every column check item shares this handler and the sender is not inspected, so the custom
    ''' columns are rebuilt and column settings reapplied as a whole rather than for the one clicked
    ''' item.
    ''' </summary>
    Private Sub ColumnToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciAsset.ItemClick, bciJobID.ItemClick, bciStatusCode.ItemClick, bciStartDate.ItemClick, bciStartTime.ItemClick, bciTypeCode.ItemClick, bciAsset1.ItemClick, bciDescription.ItemClick, bciReference.ItemClick, bciPriorityDescription.ItemClick
        PopulateCustomColumnsAndApplyColumnSettings()
    End Sub

    ''' <summary>
    ''' Shows every job: it resets the filter items, checks the clicked one, then applies
    ''' FilterType.All_Jobs with -1 in place of a Tag value. Exceptions are logged, not shown to the
    ''' user.
    ''' </summary>
    Private Sub FilterMenuItem_AllJobs_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            ' Resetting first and then checking the clicked item leaves the clicked item as the
            ' checked filter.
            ResetFilterMenuCheckedItems()
            ' TryCast gives Nothing for items that are not a BarCheckItem, and in that case no
            ' filter is applied.
            Dim bci As DevExpress.XtraBars.BarCheckItem = TryCast(e.Item, DevExpress.XtraBars.BarCheckItem)
            If bci IsNot Nothing Then
                bci.Checked = True
                'Apply Filter
                If GridList(CurrentGrid) IsNot Nothing Then
                    ' When GridList gives Nothing for the current grid, the filter step is skipped
                    ' without a message.
                    GridList(CurrentGrid).ApplyFilterByType(FilterType.All_Jobs, -1)
                End If
            End If

        Catch ex As Exception
            LogError.Write(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Filters by status using the clicked item's Tag as the status value; CInt throws on a Tag
    ''' that is not numeric, and the catch logs it.
    ''' </summary>
    Private Sub FilterMenuItem_JobStatus_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            ResetFilterMenuCheckedItems()
            Dim bci As DevExpress.XtraBars.BarCheckItem = TryCast(e.Item, DevExpress.XtraBars.BarCheckItem)
            If bci IsNot Nothing Then
                bci.Checked = True
                'Need to load the complete and closed jobs into the grid
                If CInt(bci.Tag) = 1 Then
                    ' Loading has to come before ApplyFilterByType, otherwise a Tag of 1 would
                    ' filter only the rows already in the grid; any other Tag filters the rows
                    ' already loaded.
                    GetCurrentJobsIncludingCompleted()
                End If
                'Apply Filter
                If GridList(CurrentGrid) IsNot Nothing Then
                    GridList(CurrentGrid).ApplyFilterByType(FilterType.All_Jobs_By_Status, CInt(bci.Tag))
                End If
            End If

        Catch ex As Exception
            LogError.Write(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the status filter but with All_Jobs_By_Priority and no extra loading; the
    ''' Tag carries the priority value.
    ''' </summary>
    Private Sub FilterMenuItem_JobPriority_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            ResetFilterMenuCheckedItems()
            Dim bci As DevExpress.XtraBars.BarCheckItem = TryCast(e.Item, DevExpress.XtraBars.BarCheckItem)
            If bci IsNot Nothing Then
                bci.Checked = True
                'Apply Filter
                If GridList(CurrentGrid) IsNot Nothing Then
                    GridList(CurrentGrid).ApplyFilterByType(FilterType.All_Jobs_By_Priority, CInt(bci.Tag))
                End If
            End If

        Catch ex As Exception
            LogError.Write(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Job type variant of the same pattern; the Tag carries the job type value passed as the
    ''' filter argument.
    ''' </summary>
    Private Sub FilterMenuItem_JobType_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            ResetFilterMenuCheckedItems()
            Dim bci As DevExpress.XtraBars.BarCheckItem = TryCast(e.Item, DevExpress.XtraBars.BarCheckItem)
            If bci IsNot Nothing Then
                bci.Checked = True
                'Apply Filter
                If GridList(CurrentGrid) IsNot Nothing Then
                    GridList(CurrentGrid).ApplyFilterByType(FilterType.All_Jobs_By_Job_Type, CInt(bci.Tag))
                End If
            End If

        Catch ex As Exception
            LogError.Write(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The context-menu handlers pass CurrentGrid straight to the job helpers and make no checks of
    ''' their own.
    ''' </summary>
    Private Sub bbiCMEditBooking_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCMEditBooking.ItemClick
        EditJobDetails(CurrentGrid)
    End Sub

    Private Sub CMDeleteBookingBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles CMDeleteBookingBarButtonItem.ItemClick
        DeleteJob(CurrentGrid)
    End Sub

    Private Sub CMPrintBookingBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles CMPrintBookingBarButtonItem.ItemClick
        PrintJobDetails(CurrentGrid)
    End Sub

    ''' <summary>
    ''' The bulk handlers differ only in the key string handed to bulkChange.
    ''' </summary>
    Private Sub cmdChangePriority_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdChangePriority.ItemClick
        bulkChange(CurrentGrid, "bulk_priority")
    End Sub

    Private Sub cmdChangeStatus_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdChangeStatus.ItemClick
        bulkChange(CurrentGrid, "bulk_status")
    End Sub

    Private Sub cmdChangeJobType_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdChangeJobType.ItemClick
        bulkChange(CurrentGrid, "bulk_jobtype")
    End Sub

    Private Sub cmdChangeStartDate_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdChangeStartDate.ItemClick
        bulkChange(CurrentGrid, "bulk_startdate")
    End Sub

    Private Sub cmdChangeEndDate_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdChangeEndDate.ItemClick
        bulkChange(CurrentGrid, "bulk_finishdate")
    End Sub

#End Region

#Region "Selection Events"

    ''' <summary>
    ''' Keeps the job details panel in step with a grid view. No view or no selection disables its
    ''' tabs, a focused group row clears and disables it, and a data row enables it and loads that
    ''' row's JobID. forced is passed straight to InitMe.
    ''' </summary>
    Private Sub showDetail(ByVal v As DevExpress.XtraGrid.Views.Grid.GridView, Optional ByVal forced As Boolean = False)
        Try
            If v Is Nothing OrElse v.SelectedRowsCount = 0 Then

                'No Row selected
                UicJobDetails1.TabEnable = False
                Return
            End If

            ' The focused row, not the selection, decides which job is shown when several rows are
            ' selected.
            Dim row As DataRowView = CType(v.GetRow(v.FocusedRowHandle), DataRowView)
            If row IsNot Nothing Then

                If v.IsGroupRow(v.FocusedRowHandle) = True Then

                    'Group Row Selected
                    UicJobDetails1.ResetMe()
                    UicJobDetails1.TabEnable = False

                Else

                    'Legit Row Selected
                    UicJobDetails1.TabEnable = True

                    ' Requires a JobID column in the row's data.
                    Dim jobIdSelected As Integer = CInt(row("JobID"))

                    UicJobDetails1.InitMe(jobIdSelected, forced)
                End If
            Else
                UicJobDetails1.TabEnable = False
            End If

        Catch ex As Exception
            LogError.Write(ex)
        End Try

    End Sub

#End Region

#Region " XtraTabControl Events "

    ''' <summary>
    ''' The page comes from ClosePageButtonEventArgs; removing it from TabPages takes the tab off
    ''' the control, and event args of any other type are ignored.
    ''' </summary>
    Private Sub tabcJobs_CloseButtonClick(sender As Object, e As EventArgs) Handles tabcJobs.CloseButtonClick
        Try
            Dim r As ClosePageButtonEventArgs = TryCast(e, ClosePageButtonEventArgs)
            If r IsNot Nothing Then
                tabcJobs.TabPages.Remove(CType(r.Page, DevExpress.XtraTab.XtraTabPage))
            End If
        Catch ex As Exception
            LogError.Write(ex)
        End Try
    End Sub


#End Region

#Region "Workspace - New System Settings - Shortcut Keys - Email Support"
    Private Sub bbiReportsCenter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiReportsCenter.ItemClick
        Try
            ' ReportsCenter opens modeless and is not looked up first, so each click opens another
            ' instance.
            Dim f As New ReportsCenter
            f.Show()
        Catch ex As Exception
            LogError.Write(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Matches the ThreadException handler signature; any exception that reaches it goes to
    ''' LogError.Write with a fixed three-part message, an OK button and an error icon.
    ''' </summary>
    Private Sub UnhandledExceptionManager(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        LogError.Write("Aldatec has encountered an error!", "Support has been notified and will be looking into this issue.", "Please contact support if this problem persists.", e.Exception, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
    End Sub

    ''' <summary>
    ''' Opens the column chooser only when a current grid exists and its main view is a GridView;
    ''' other view types are left alone.
    ''' </summary>
    Private Sub cmdViewColumn_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdViewColumn.ItemClick
        Dim g As DevExpress.XtraGrid.GridControl = CurrentGrid
        If g IsNot Nothing Then
            Dim dx As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(g.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            If dx IsNot Nothing Then
                dx.ShowCustomization()
            End If
        End If
    End Sub

#End Region

#Region " Workspace "

    ''' <summary>
    ''' MyBase.OnShown raises the Shown event, so AldatecMain_Shown runs before the workspace
    ''' opens, the update check starts and alerts load.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        ' The dashboard opens only with view permission on Workspace; the update check and alert
        ' loading start either way.
        If Security.HasViewPermission("Workspace", 0) = True Then
            'Show the workspace screen
            showWorkspaceScreen()
        End If

        'Check for a new version
        checkForNewVersion(GlobalApp.ActiveConnection.ClientID)

        'Load Alerts
        StartCreateAlerts()
    End Sub


    ''' <summary>
    ''' Dispatcher for the dashboard's WorkSpaceFunctionClick event. Each enum value reuses an
    ''' existing handler or control call, passing the matching ribbon item as sender and Nothing as
    ''' the event args, so those handlers must not read e. Errors are shown to the user in a message
    ''' box rather than logged.
    ''' </summary>
    Private Sub WorkSpaceFunction(ByVal clickedfunction As Aldatec.ctrWidgetWorkspace.enuWorkspaceFunction)

        Try
            Dim frmAEL As Form

            Select Case clickedfunction
                Case ctrWidgetWorkspace.enuWorkspaceFunction.enuAddJob
                    NewJobForm()
                Case ctrWidgetWorkspace.enuWorkspaceFunction.enuAddInventory
                    bbiNewInventoryItem_ItemClick(Me.bbiNewInventoryItem, Nothing)
                Case ctrWidgetWorkspace.enuWorkspaceFunction.enuAddAsset
                    ctrAsset1.InvokeAddAsset()
                Case ctrWidgetWorkspace.enuWorkspaceFunction.enuAddAssetReading
                    bbiNewReading_ItemClick(Me.bbiNewReading, Nothing)
                Case ctrWidgetWorkspace.enuWorkspaceFunction.enuAddFuelLog
                    bbiNewFuelLog_ItemClick(Me.bbiNewFuelLog, Nothing)
                Case ctrWidgetWorkspace.enuWorkspaceFunction.enuAddPMSchedule
                    ' Only the PM schedule case builds its own dialog, and alerts reload only when
                    ' that dialog returns OK.
                    frmAEL = New Aldatec.frmAddEditSchedule(frmAddEditSchedule.Operation.Add)
                    If frmAEL.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        LoadAlert()
                    End If

            End Select

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub bbiOnlineHelp_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOnlineHelp.ItemClick
        Try

            ' A non-empty Helpdesk.Portal config value is used; otherwise the built-in portal
            ' address is opened in the default program.
            Library.Utils.OpenWithDefaultProgram(If(Library.Utils.ReadConfig("Helpdesk.Portal") <> "", Library.Utils.ReadConfig("Helpdesk.Portal"), "https://helpdesk.example/servicedesk/customer/portal/1/topic/a919ab49-9aa4-4a0e-af37-dc8f081fc372"))

        Catch ex As Exception
            LogError.Write(ex)
        End Try

    End Sub

    Private Sub ChangePasswordBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ChangePasswordBarButtonItem.ItemClick
        Dim f As New ChangeUserPasswordForm
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Keeps a single dashboard: an open form named frmDashboard is reloaded and brought forward
    ''' instead of creating a second one. Only a newly created instance gets the
    ''' WorkSpaceFunctionClick handler, so the handler is attached once per dashboard.
    ''' </summary>
    Private Sub showWorkspaceScreen()
        'Show Workspace Screen
        Dim frm As Form
        Dim f As frmDashboard
        For Each frm In Application.OpenForms
            If frm.Name = "frmDashboard" Then
                'The form is already open so just bring it to the front
                CType(frm, frmDashboard).ReloadMe()
                CType(frm, frmDashboard).Activate()
                frm.BringToFront()
                Exit Sub
            End If
        Next
        f = New frmDashboard
        ' Subscribing before Show means clicks on the new dashboard reach WorkSpaceFunction from
        ' the start.
        AddHandler f.WorkSpaceFunctionClick, AddressOf WorkSpaceFunction
        f.Show()
        f.BringToFront()
    End Sub

    Private Sub bbiWorkspace_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWorkspace.ItemClick

        ' Clicks do nothing unless the item's Visibility is Always; a hidden or customizing-only
        ' item exits here.
        If Me.bbiWorkspace.Visibility <> DevExpress.XtraBars.BarItemVisibility.Always Then
            Exit Sub
        End If

        'Show Workspace Screen
        Call showWorkspaceScreen()

    End Sub

    Private Sub bbiManageLabourer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageLabourer.ItemClick

        ' There is no single-instance check here, so every click opens another labourer form.
        Dim f As New frmManageLabourer
        f.Show()
        f.BringToFront()

    End Sub

#End Region

#Region " Suites "

    Private Sub cmdFilterAssetType_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdFilterAssetType.ItemClick
        ' The link is cast to BarButtonItemLink to open its popup; a link of another type throws
        ' InvalidCastException.
        CType(e.Link, DevExpress.XtraBars.BarButtonItemLink).ShowPopup()
    End Sub

    ''' <summary>
    ''' Returns False, after warning the user, when a top-level XtraForm other than the main form,
    ''' the splash screen or an unnamed form is open. Plain WinForms forms and forms with a parent
    ''' do not block exiting.
    ''' </summary>
    Private Function canExitApp() As Boolean

        Dim ok As Boolean = True

        'Check if any forms are open
        Dim frm As Form
        For Each frm In Application.OpenForms

            If frm.Parent Is Nothing Then
                If frm.Name <> "SplashScreen" Then
                    If frm.Name <> "" Then
                        If Not frm Is FormObjectsModule.MainForm Then
                            ' IsSubclassOf is False for XtraForm itself, so only types derived
                            ' from it count.
                            If frm.GetType.IsSubclassOf(GetType(DevExpress.XtraEditors.XtraForm)) = True Then
                                ok = False
                                Exit For
                            End If
                        End If
                    End If
                End If
            End If

        Next
        If Not ok Then
            DevExpress.XtraEditors.XtraMessageBox.Show("There are forms open, the system can not exit until they are saved or closed.", "Exit", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        canExitApp = ok

    End Function

    ''' <summary>
    ''' Application.Exit runs only after canExitApp returns True.
    ''' </summary>
    Private Sub ExitBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ExitBarButtonItem.ItemClick
        If Not canExitApp() Then Exit Sub
        Application.Exit()
    End Sub

#End Region

#Region "Custom Menus"

    Private Sub cmdVisualise_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdVisualise.ItemClick
        Dim f As New frmSchedule

        ' mnuVisualiseFormClosed runs when this schedule window closes; each click opens a new
        ' window with its own handler attached.
        AddHandler f.FormClosed, AddressOf mnuVisualiseFormClosed

        f.Show()
        f.BringToFront()

    End Sub

#End Region

#Region "Work Sheets"

    ''' <summary>
    ''' Shows the wait form if none is visible, moving to the UI thread through Invoke when called
    ''' from another thread. The visibility check is repeated inside the delegate because the state
    ''' can change before it runs. Any exception is swallowed.
    ''' </summary>
    Private Sub showWF(Optional caption As String = "")
        Try

            If Not SplashScreenManager1.IsSplashFormVisible Then

                If Me.InvokeRequired Then
                    Me.Invoke(New WFDelegate(
                        Sub()

                            If Not SplashScreenManager1.IsSplashFormVisible Then
                                SplashScreenManager1.ShowWaitForm()
                            End If

                        End Sub))
                Else
                    SplashScreenManager1.ShowWaitForm()
                End If

            End If

            ' An empty caption leaves the wait form's description unchanged; for example,
            ' showWF("") only shows the form.
            If caption.Length > 0 Then
                SplashScreenManager1.SetWaitFormDescription(caption)
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of showWF: it closes the wait form only when it is visible, on the UI thread and
    ''' ignoring errors, so a second call finds nothing visible and does nothing.
    ''' </summary>
    Private Sub closeWF()
        Try

            If SplashScreenManager1.IsSplashFormVisible Then

                If Me.InvokeRequired Then
                    Me.Invoke(New WFDelegate(
                        Sub()

                            If SplashScreenManager1.IsSplashFormVisible Then
                                SplashScreenManager1.CloseWaitForm()
                            End If

                        End Sub))
                Else
                    SplashScreenManager1.CloseWaitForm()
                End If

            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' showWF and closeWF are handed over so PrintWorksheet can show and close the wait form;
    ''' DefaultView must be a GridView or CType throws.
    ''' </summary>
    Private Sub cmdPrintWorkSheet_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdPrintWorkSheet.ItemClick
        PrintWorksheet(CType(CurrentGrid.DefaultView, DevExpress.XtraGrid.Views.Grid.GridView), AddressOf showWF, AddressOf closeWF)
    End Sub

    Private Sub cmdEmailWorkSheet_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdEmailWorkSheet.ItemClick
        EmailWorksheet(CType(CurrentGrid.DefaultView, DevExpress.XtraGrid.Views.Grid.GridView), AddressOf showWF, AddressOf closeWF)
    End Sub

    Private Sub cmdSQL_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdSQL.ItemClick
        ' Opens a new modeless query analyzer on each click.
        Dim f As New QueryAnalyzerForm
        f.Show()
    End Sub

    Private Sub bbiAssetPrint_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAssetPrint.ItemClick
        ' Prints the whole asset listing through its control, independent of the current job grid.
        ctlAssetListingReport.PrintAll()
    End Sub

    ''' <summary>
    ''' Shows each selected job's asset position on a map. It stops early for ProviderID 100, then
    ''' for each selected row reads the JobID, finds the booking's asset and queries provider 2, 1
    ''' or 3 by the asset's GPS identifier. A position opens a modal map for that job, while a job
    ''' with no asset or no position ends the loop with a message. Finally resets the cursor on
    ''' every exit path.
    ''' </summary>
    Private Sub bbiCMGPSViewCurrentLocation_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdViewCurrentLocation.ItemClick
        Try
            Dim gps As Aldatec.Library.DAL.GPSLoginInfo = Aldatec.Library.DAL.GPSLoginInfo.getInfo()
            If gps IsNot Nothing Then
                ' ProviderID 100 gets the no-provider message and stops before any lookup.
                If gps.ProviderID = 100 Then
                    XtraMessageBox.Show("There is no GPS Provider.", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If

            Cursor.Current = Cursors.WaitCursor

            Dim bv1 As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(CurrentGrid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim bookingNumber As Integer = 0
            Dim machineName As String = String.Empty

            Dim rows As Integer()

            If bv1 IsNot Nothing Then
                rows = bv1.GetSelectedRows()

                ' A missing or not-OK GPS login is checked inside the view check, so it is
                ' reported only when the main view is a GridView.
                If gps Is Nothing OrElse gps.isGPSOK = False Then
                    XtraMessageBox.Show("GPS Application is not set")
                    Exit Sub
                End If

                For Each i As Integer In rows
                    If bv1.GetRowCellValue(i, "JobID") IsNot Nothing Then
                        ' TryParse sets bookingNumber to 0 when the value does not parse, and the
                        ' asset lookup then uses 0.
                        Integer.TryParse(bv1.GetRowCellValue(i, "JobID"), bookingNumber)

                        Dim a As Asset = Asset.getBookingAsset(bookingNumber)
                        If a Is Nothing Then
                            XtraMessageBox.Show("Invalid Job or Job has no asset", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If

                        Dim gpsid As String = a.GPSIdentifier

                        ' An empty identifier only shows a message, and the loop moves on to the
                        ' next selected row.
                        If gpsid <> "" Then

                            Dim ModelHeadline = "Machine: " & machineName & ". Asset ID: " & a.AssetID
                            Dim ds As DataSet = Nothing
                            Dim pos As Allocate365.GPSIntegration.Position = Nothing
                            Dim strAddress As String = ""
                            ' Each provider fills a Position from its own data. Provider 1 gives
                            ' no altitude and supplies the address text itself, while providers 2
                            ' and 3 look up the address from the position.
                            If gps.ProviderID = 2 Then
                                Dim gpsapp As New Allocate365.GPSIntegration.clsTrack365Rest(gps.AppID, gps.UserName, gps.Password)
                                Dim userData As Allocate365.GPSIntegration.GPSGateRestUserData = gpsapp.getUserData(gpsid)
                                If userData IsNot Nothing Then
                                    pos = New Allocate365.GPSIntegration.Position
                                    pos.longitude = userData.longitude
                                    pos.latitude = userData.latitude
                                    pos.altitude = userData.altitude
                                    gpsapp.GetAddressFromPosition(pos, strAddress)
                                End If
                            ElseIf gps.ProviderID = 1 Then 'Navman
                                Dim gpsAppE As New Allocate365.GPSIntegration.clsNavmanWireless(gps.UserName, gps.Password)
                                Dim v As Allocate365.GPSIntegration.OnlineAVL2.VehicleSnapShot = gpsAppE.GetVehicleLocation(gpsid)
                                If v IsNot Nothing Then
                                    pos = New Allocate365.GPSIntegration.Position
                                    pos.longitude = v.Longitude
                                    pos.latitude = v.Latitude
                                    pos.altitude = 0
                                    strAddress = v.Location
                                End If
                            ElseIf gps.ProviderID = 3 Then

                                Dim dataInTransGPS As New Allocate365.GPSIntegration.clsDataInTrans
                                Dim userData As Allocate365.GPSIntegration.GPSGateRestUserData = dataInTransGPS.getUserData(gpsid)
                                If userData IsNot Nothing Then
                                    pos = New Allocate365.GPSIntegration.Position
                                    pos.longitude = userData.longitude
                                    pos.latitude = userData.latitude
                                    pos.altitude = userData.altitude
                                    dataInTransGPS.GetAddressFromPosition(pos, strAddress)
                                End If

                            End If

                            ' pos stays Nothing when the provider returned no data or the
                            ' ProviderID matched none of the three branches.
                            If pos IsNot Nothing Then

                                ' Using disposes the map form once its modal ShowDialog returns,
                                ' before the next row is handled.
                                Using frm As New _365.Maps.frmJobMap(ds, pos.latitude, pos.longitude, strAddress, ModelHeadline)
                                    frm.ShowDialog()
                                End Using

                            Else
                                XtraMessageBox.Show("There is no GPS Data", "No Data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If

                        Else
                            XtraMessageBox.Show("No GPSIdentifier")
                        End If

                    End If
                Next

            End If

        Catch ex As Exception
            LogError.Write(ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Heading defaults to JOBS LIST and is replaced by the selected tab's text in upper case; for
    ''' example, a tab named Open Jobs gives OPEN JOBS. The report is built from CurrentGrid and
    ''' shown in preview.
    ''' </summary>
    Private Sub PrintBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles PrintBarButtonItem.ItemClick
        Try
            If CurrentGrid Is Nothing Then
                Exit Sub
            End If

            Dim Heading As String = "JOBS LIST"

            If tabcJobs IsNot Nothing Then
                Heading = tabcJobs.SelectedTabPage.Text.ToUpper
            End If

            Dim rpt As New Aldatec.Reporting.rptJobs(Heading, CurrentGrid)

            rpt.ShowPreview()

        Catch ex As Exception
            LogError.Write(ex)
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Job Details Events"

    ''' <summary>
    ''' Only a page whose first control is a GridControl refreshes the details panel. An empty page
    ''' clears the panel, and a page with another first control leaves it as it was.
    ''' </summary>
    Private Sub tabcJobs_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabcJobs.SelectedPageChanged

        If e.Page Is Nothing Then
            Exit Sub
        End If

        If e.Page.Controls.Count = 0 Then
            UicJobDetails1.ResetMe()
            Exit Sub
        End If

        If TypeOf e.Page.Controls(0) Is DevExpress.XtraGrid.GridControl Then
            Dim gc As DevExpress.XtraGrid.GridControl = CType(e.Page.Controls(0), DevExpress.XtraGrid.GridControl)
            Dim dx As DevExpress.XtraGrid.Views.Grid.GridView = CType(gc.DefaultView, DevExpress.XtraGrid.Views.Grid.GridView)
            showDetail(dx, False)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Checks for the latest update.
    ''' </summary>
    Private Sub checkForNewVersion(clientId As String)
        ' Without a client ID there is no manifest path, so the update check is skipped.
        If String.IsNullOrEmpty(clientId) Then
            Return
        End If

        'Compose the URL
        Dim url As String = String.Format("{0}/{1}/M365/AutoUpdate.xml", G_AUTO_UPDATE, clientId)
        ' The manifest URL is G_AUTO_UPDATE/clientId/M365/AutoUpdate.xml; for example, client ID
        ' ABC gives <base>/ABC/M365/AutoUpdate.xml. Forced mode together with Mandatory means the
        ' user cannot skip or postpone an update found in the manifest.
        AutoUpdater.UpdateMode = Mode.Forced
        AutoUpdater.Mandatory = True
        ' Passing Nothing as the assembly makes AutoUpdater.NET compare against the entry
        ' assembly's version.
        AutoUpdater.Start(url, Nothing)

    End Sub

    Private Sub bbiHelp_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHelp.ItemClick

        Try

            ' Uses the same config fallback as bbiOnlineHelp, so both items open the same portal.
            Library.Utils.OpenWithDefaultProgram(If(Library.Utils.ReadConfig("Helpdesk.Portal") <> "", Library.Utils.ReadConfig("Helpdesk.Portal"), "https://helpdesk.example/servicedesk/customer/portal/1/topic/a919ab49-9aa4-4a0e-af37-dc8f081fc372"))

        Catch ex As Exception
            LogError.Write(ex)
        End Try

    End Sub

    Private Sub cmdCommunicationLog_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdCommunicationLog.ItemClick

        ' A new modeless SMS log form opens on each click.
        Dim frm As New frmSMSLog
        frm.Show()

    End Sub

    Private Sub cmdSiteAddress_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdSiteAddress.ItemClick

        Dim ff As ManageSiteAddress

        'Look to see if an instance of Manage Site Address Module is open if it is just bring it to the front
        For Each frm As Form In Application.OpenForms
            ' Single-instance: an open form named ManageSiteAddress is brought forward instead of
            ' opening another.
            If frm.Name = "ManageSiteAddress" Then
                frm.BringToFront()
                Exit Sub
            End If
        Next

        ff = New ManageSiteAddress(False)
        ' frmFormClosed is attached only to a newly created form, never to one that was already
        ' open.
        AddHandler ff.FormClosed, AddressOf frmFormClosed
        ff.Show()
        ff.BringToFront()

    End Sub


    Private Sub AldatecMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' This runs from MyBase.OnShown, so the item is hidden before the workspace opens; its
        ' click handler stays wired, but a hidden item cannot be clicked.
        Me.cmdSiteAddress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

    End Sub


End Class
