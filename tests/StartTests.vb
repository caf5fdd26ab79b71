Imports System.IO

' The connection list of the settings file and the login.
Public Class SettingsFileTests

    ''' <summary>
    ''' Tests for the settings file's connection list, the login, the start form, the licence
    ''' refusal, the main window's job grid and menus, and saved grid views. Each settings-file test
    ''' deletes or rewrites one shared file and clears GlobalApp.ActiveConnection before it reads
    ''' the file back, so that the file, not an earlier test, decides the active connection. The
    ''' window tests log in as administrator, create the main window, and call its load steps and
    ''' menu handlers by name. They wait for its background loaders before asserting on the grid or
    ''' disposing the window. The file path is built the same way in SplashScreenTests, so both
    ''' classes work on the same file.
    ''' </summary>
    Private ReadOnly configFile As String = Path.Combine(GlobalApp.XmlConnectionFilePath, GlobalApp.XmlConnectionFileName)

    <Fact>
    Public Sub ConnectionIsStoredEncryptedAndReadBackWithTimeout()
        ' Start without a settings file so the two connections added below are the only ones in
        ' it.
        If File.Exists(configFile) Then File.Delete(configFile)
        GlobalApp.ActiveConnection = Nothing
        Dim config As New ConfigFileMethods()
        ' Only A's string has to reach a database; B's string only has to be stored and read back.
        config.addConnection(New M365Connection With {.ClientID = "A", .ConnectionString = TestDatabase.ConnectionString})
        config.addConnection(New M365Connection With {.ClientID = "B", .ConnectionString = "Data Source=other;Initial Catalog=x"})
        ' Only ClientID is set on this object, and the asserts after LoadSettings show that this
        ' is enough to mark B as the selected connection.
        config.saveActiveConnection(New M365Connection With {.ClientID = "B"})
        ' The plain "Data Source" key never appears in the written text, so each connection string
        ' is stored encrypted.
        Assert.DoesNotContain("Data Source", File.ReadAllText(configFile))

        config.LoadSettings()
        Assert.Equal(2, GlobalApp.Connections.Count)
        Assert.Equal("B", GlobalApp.ActiveConnection.ClientID)
        ' Reading back appends a timeout to each string, so a stored "X" comes back as
        ' "X;Connection Timeout=120".
        Assert.Equal(TestDatabase.ConnectionString & ";Connection Timeout=120", GlobalApp.Connections(0).ConnectionString)
        ' The shared Utils.ConnectionString follows whichever connection LoadSettings made active.
        Assert.Equal(GlobalApp.ActiveConnection.ConnectionString, Utils.ConnectionString)

        ' Removes B, the selected connection. With the active connection cleared again, the next
        ' load has to choose A, the only one left.
        config.deleteConnection(GlobalApp.Connections(1))
        GlobalApp.ActiveConnection = Nothing
        config.LoadSettings()
        Assert.Equal("A", GlobalApp.ActiveConnection.ClientID)
        ' Removed again so that later tests, including the start form's, begin without this file.
        File.Delete(configFile)
    End Sub

    <Fact>
    Public Sub ImportRefusesAFileWithoutConnections()
        Dim other = Path.GetTempFileName()
        ' A file that has settings but no Connection element is refused for import.
        File.WriteAllText(other, "<Settings><UserSettings/></Settings>")
        Assert.False(ConfigFileMethods.isValidConfigFile(other))
        ' A single Connection element with a client ID, the selected flag and a string is enough
        ' to be accepted.
        File.WriteAllText(other, "<Settings><Connection ClientId=""X"" isSelected=""true""><connectionString>x</connectionString></Connection></Settings>")
        Assert.True(ConfigFileMethods.isValidConfigFile(other))
        File.Delete(other)
    End Sub

End Class

Public Class LoginTests

    <Fact>
    Public Sub SeededAdministratorLogsInAndWrongPasswordIsRefused()
        ' Switches to the test database, where the "admin" user is seeded.
        TestDatabase.UseTestDatabase()
        Dim login As New UserExtended()
        ' The password goes in as the "!=!enc!=!" marker followed by its 128-bit encrypted form. A
        ' wrong one yields None, not an error value.
        Assert.Equal(DataLayerResult.None, login.UserLogin("admin", "!=!enc!=!" & Utils.EncryptString128Bit("wrong")))
        Assert.Equal(DataLayerResult.Success, login.UserLogin("admin", "!=!enc!=!" & Utils.EncryptString128Bit("admin")))
        ' A successful login fills m_UserInfo, which carries the administrator flag.
        Assert.True(login.m_UserInfo.IsAdministrator)
    End Sub

End Class

' The start form lists the settings file's connections and keeps a new one.
Public Class SplashScreenTests
    Inherits FormAccess

    ''' <summary>
    ''' The same file as in SettingsFileTests, so each test here also deletes or overwrites it
    ''' first.
    ''' </summary>
    Private ReadOnly configFile As String = IO.Path.Combine(GlobalApp.XmlConnectionFilePath, GlobalApp.XmlConnectionFileName)

    <Fact>
    Public Sub StartFormListsTheConnectionsAndSavesANewOne()
        If IO.File.Exists(configFile) Then IO.File.Delete(configFile)
        GlobalApp.ActiveConnection = Nothing
        Dim config As New ConfigFileMethods()
        config.addConnection(New M365Connection With {.ClientID = "Local", .ConnectionString = TestDatabase.ConnectionString})
        Using splash As New Aldatec.SplashScreen()
            splash.Show()
            ' "Local" is the only connection, so the combo box opens showing it.
            Dim cbo = Ctl(Of DevExpress.XtraEditors.ComboBoxEdit)(splash, "cboConnection")
            Assert.Equal("Local", cbo.EditValue)
            ' StartsWith rather than Equal, because the loaded string carries the appended
            ' timeout.
            Assert.StartsWith(TestDatabase.ConnectionString, Ctl(Of Control)(splash, "txtConnectionString").Text)

            ' The new-connection button readies the client ID and string fields, which the test
            ' fills before saving.
            Press(splash, "btnNewConnection")
            Ctl(Of Control)(splash, "txtClientID").Text = "Other"
            Ctl(Of Control)(splash, "txtConnectionString").Text = "Data Source=other;Initial Catalog=x"
            Press(splash, "btnSaveConnection")
            ' Saving adds the connection to the combo box's items and selects it.
            Assert.Equal(2, cbo.Properties.Items.Count)
            Assert.Equal("Other", cbo.EditValue)
        End Using
        ' Reloading from disk shows that the new connection reached the file, not only the combo
        ' box.
        config.LoadSettings()
        Assert.Contains(GlobalApp.Connections, Function(c) c.ClientID = "Other")
        IO.File.Delete(configFile)
    End Sub

    ' The first start, on a settings file without user settings (as start.sh writes it). A
    ' login's main window ends the program at the licence check, so the test saves what the login
    ' saves and runs the window's LoadSettings behind the check.
    <Fact>
    Public Sub FirstStartOpensTheMainWindowAtTheDefaultSize()
        IO.File.WriteAllText(configFile, "<Settings><Connection ClientId=""Local"" isSelected=""True""><connectionString>" & TestDatabase.ConnectionString & "</connectionString></Connection></Settings>")
        GlobalApp.ActiveConnection = Nothing
        ' A width and height of zero mean that no window size has been saved.
        GlobalApp.UsWidth = 0
        GlobalApp.UsHeight = 0
        Using splash As New Aldatec.SplashScreen()
            splash.Show()
            ' Calls the start form's private m_Config object, so that user settings are written
            ' the way a login writes them.
            Ctl(Of ConfigFileMethods)(splash, "m_Config").saveUserSettings()
        End Using
        LoginAsAdministrator()
        TestDatabase.EnsureUserSettings()
        Using main As New AldatecMain()
            ' Run calls the window's LoadSettings step by name, without the load that holds the
            ' licence check.
            Run(main, "LoadSettings")
            ' With no saved size, the window takes 1296 by 744.
            Assert.Equal(New Size(1296, 744), main.Size)
        End Using
        ' The size is also written back into the settings file.
        Assert.Contains("<Width>1296</Width>", IO.File.ReadAllText(configFile))
        IO.File.Delete(configFile)
    End Sub

End Class

' The seeded settings carry no licence, so the main window's check refuses to run (in a
' class of its own: the refusal ends the application's message loops).
Public Class LicenceTests
    Inherits FormAccess

    <Fact>
    Public Sub WithoutALicenceTheMainWindowRefusesToRun()
        LoginAsAdministrator()
        TestDatabase.EnsureUserSettings()
        Using main As New AldatecMain()
            ' Sets OK as the reply to the next message box. The returned collection gathers the
            ' texts of the boxes shown.
            Dim shown = Answer(DialogResult.OK)
            Run(main, "LoadSystemSettings")
            ' Exactly one message is expected, and it states the licence refusal.
            Assert.Contains("can not validate your license", shown.Single())
        End Using
    End Sub

End Class

' The main window behind the licence check. The tests create it and run the
' steps of its load and the handlers of its menus themselves.
Public Class MainWindowTests
    Inherits FormAccess
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance of the class for each test, so each test gets its own window
    ''' from the constructor.
    ''' </summary>
    Private ReadOnly main As AldatecMain

    Public Sub New()
        ' Log in and make sure user settings exist before the window is created, because its load
        ' steps read both.
        LoginAsAdministrator()
        TestDatabase.EnsureUserSettings()
        main = New AldatecMain()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Waits for the window's background loaders to end before disposing it, so no loader runs
        ' against a disposed window.
        WaitForLoaders(main)
        main.Dispose()
    End Sub

    ''' <summary>
    ''' The usual start for these tests: load settings, open the Current Jobs layout, wait for its
    ''' loader, and return the grid that is now current.
    ''' </summary>
    Private Function LoadJobs() As DevExpress.XtraGrid.GridControl
        Run(main, "LoadSettings")
        Run(main, "LoadBookingsByBookingTabPageLayout", AldatecMain.JobLayout.CurrentJobs)
        WaitForLoaders(main)
        Return main.CurrentGrid
    End Function

    <Fact>
    Public Sub LoadShowsTheCurrentJobsAndClosingSavesTheScreenLayout()
        ' Saves the current user settings, or a new empty set when none exist, so the user has a
        ' settings row to load.
        UserSetting.Save(If(UserSetting.CurrentUserSettings(), New UserSetting()), GlobalApp.UsUserID)
        Dim open = NewJob(2, Today)
        Dim done = NewJob(1, Today)
        Dim grid = LoadJobs()
        Dim tab = Ctl(Of DevExpress.XtraTab.XtraTabControl)(main, "tabcJobs").TabPages(0)
        Assert.Equal("Current Jobs", tab.Text)
        Assert.Equal(DevExpress.Utils.DefaultBoolean.False, tab.ShowCloseButton)
        ' The grid fills in the background, so WaitForRows polls until the open job's row arrives
        ' and then returns the table.
        Dim rows = WaitForRows(grid, Function(t) t.Select("JobID=" & open).Length = 1)
        Assert.Single(rows.Select("JobID=" & open))
        Assert.Empty(rows.Select("JobID=" & done))

        ' Clears the saved layout first, so the later NotNull shows that SaveSettings wrote a new
        ' one.
        UserSettingExtended.saveMainScreenLayout(GlobalApp.UsUserID, Nothing)
        Run(main, "SaveSettings")
        Assert.NotNull(UserSettingExtended.getMainScreenLayout(GlobalApp.UsUserID))
    End Sub

    <Fact>
    Public Sub RefreshBringsNewJobsAndExitIsAllowedWithNoOtherWindowOpen()
        Dim grid = LoadJobs()
        Dim added = NewJob(3, Today)
        ' The refresh handler is called directly, with no sender and no event arguments.
        Run(main, "bbiRefresh_ItemClick", Nothing, Nothing)
        Assert.Single(WaitForRows(grid, Function(t) t.Select("JobID=" & added).Length = 1).Select("JobID=" & added))
        Assert.True(CBool(Run(main, "canExitApp")))
    End Sub

    <Fact>
    Public Sub AssetSearchOpensAClosableTabOfThatAssetsJobs()
        ' Adding the ticks gives each run its own asset code.
        Dim code = "ST" & Now.Ticks
        Dim idAsset = CInt(Asset.save(New Asset With {.AssetID = code}, GlobalApp.UsUserID))
        Dim found = NewJob(2, Today, idAsset)
        ' A second job without that asset, which must not appear in the search tab.
        NewJob(2, Today)
        LoadJobs()
        ' Drops the last three characters of the code. With BeginWith chosen below, the shorter
        ' prefix still matches only this asset.
        Using dialog As New FilterAssetID("", Today.AddDays(-1), Today.AddDays(1), code.Substring(0, code.Length - 3))
            ' Binds the dialog's search delegate to the window's non-public GetBookingByAssetID,
            ' so pressing OK runs that search on this window.
            dialog.FilterByAssetSub = CType([Delegate].CreateDelegate(GetType(FilterAssetID.FilterByAssetIDDelegate), main, GetType(AldatecMain).GetMethod("GetBookingByAssetID", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)), FilterAssetID.FilterByAssetIDDelegate)
            dialog.Show()
            Ctl(Of DevExpress.XtraEditors.ComboBoxEdit)(dialog, "cboOperator").SelectedIndex = SearchTextOptions.BeginWith
            Press(dialog, "btnOk")
        End Using
        Dim tabs = Ctl(Of DevExpress.XtraTab.XtraTabControl)(main, "tabcJobs")
        ' The search opens a second tab beside Current Jobs, and unlike the first tab it has a
        ' close button.
        Assert.Equal(2, tabs.TabPages.Count)
        Assert.Equal(DevExpress.Utils.DefaultBoolean.True, tabs.SelectedTabPage.ShowCloseButton)
        Dim rows = WaitForRows(main.CurrentGrid, Function(t) t.Rows.Count > 0)
        Assert.Equal({CInt(found)}, rows.AsEnumerable().Select(Function(r) CInt(r("JobID"))).ToArray())
    End Sub

    <Fact>
    Public Sub AssetSearchShowsNoJobsToAUserWithoutJobView()
        Dim code = "NV" & Now.Ticks
        NewJob(2, Today, CInt(Asset.save(New Asset With {.AssetID = code}, GlobalApp.UsUserID)))
        LoadJobs()
        ' Switches to a new user who is not an administrator and has no group, and so lacks the
        ' right to view jobs.
        GlobalApp.UsUserID = NewID("insert into [User] (UserName, FullName, AccountLocked, IsAdministrator) values (@p0, @p0, 0, 0)", Unique("u"))
        Dim texts = Answer(DialogResult.OK)
        Run(main, "GetBookingByAssetID", Today.AddDays(-1), Today.AddDays(1), code, SearchTextOptions.Equal)
        WaitForLoaders(main)
        ' Processes pending window messages before the message and the grid are checked.
        Application.DoEvents()
        Assert.Contains("permission to view jobs", Assert.Single(texts))
        Assert.Empty(GridRows(main.CurrentGrid))
    End Sub

    <Fact>
    Public Sub StatusQuickFilterKeepsOnlyThatStatusAndAllJobsRestores()
        Dim scheduled = NewJob(2, Today)
        Dim started = NewJob(3, Today)
        Dim grid = LoadJobs()
        WaitForRows(grid, Function(t) t.Select("JobID=" & started).Length = 1)
        Dim menu = Ctl(Of DevExpress.XtraBars.BarSubItem)(main, "QuickFilterBarSubItem")
        ' Finds the "All Jobs By Status" submenu among the quick filter's links; its items are the
        ' statuses.
        Dim byStatus = CType(menu.ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink)().First(Function(l) TypeOf l.Item Is DevExpress.XtraBars.BarSubItem AndAlso l.Item.Caption = "All Jobs By Status").Item, DevExpress.XtraBars.BarSubItem)
        byStatus.ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink)().First(Function(l) l.Item.Caption = "Scheduled").Item.PerformClick()
        ' Read without waiting: the test expects the quick filter to have replaced the grid's
        ' table by the time PerformClick returns.
        Dim rows = CType(grid.DataSource, DataTable)
        Assert.Single(rows.Select("JobID=" & scheduled))
        Assert.Empty(rows.Select("JobID=" & started))
        ' Every row left after filtering carries the SCHED status code.
        Assert.All(rows.AsEnumerable(), Sub(r) Assert.Equal("SCHED", r("StatusCode")))

        ' "All Jobs" brings the started job back.
        menu.ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink)().First(Function(l) l.Item.Caption = "All Jobs").Item.PerformClick()
        Assert.Single(CType(grid.DataSource, DataTable).Select("JobID=" & started))
    End Sub

    <Fact>
    Public Sub InternetStateShowsInTheStatusBar()
        ' Calls the handler with False. It sets the global connection state and the status bar
        ' caption.
        Run(main, "UpdateConnectionState", False)
        Assert.False(MyGlobals.ConnectionState)
        Assert.Equal("Off", Ctl(Of DevExpress.XtraBars.BarStaticItem)(main, "InternetBarStaticItem").Caption)
        Run(main, "UpdateConnectionState", True)
        Assert.Equal("On", Ctl(Of DevExpress.XtraBars.BarStaticItem)(main, "InternetBarStaticItem").Caption)
    End Sub

End Class

' Saved views of the job grid and the user's preferences.
Public Class UserViewTests
    Inherits FormAccess
    Implements IDisposable

    ''' <summary>
    ''' Created per test by the constructor, which also loads the Current Jobs layout, so the tests
    ''' can go straight to the grid.
    ''' </summary>
    Private ReadOnly main As AldatecMain

    Public Sub New()
        LoginAsAdministrator()
        main = New AldatecMain()
        ' Saves the user's settings row before LoadSettings reads it.
        UserSetting.Save(If(UserSetting.CurrentUserSettings(), New UserSetting()), GlobalApp.UsUserID)
        Run(main, "LoadSettings")
        Run(main, "LoadBookingsByBookingTabPageLayout", AldatecMain.JobLayout.CurrentJobs)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WaitForLoaders(main)
        main.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the save dialog with the view's layout and -1 as the view ID for a new view. It then
    ''' types the name and saves, and returns the ID selected in the dialog's list after the save.
    ''' </summary>
    Private Function SaveView(view As DevExpress.XtraGrid.Views.Base.BaseView, name As String, form As FormIDs) As Integer
        Using dialog As New SaveUserViewDialog(MainShared.GetGridLayout(view), -1, form)
            dialog.Show()
            Ctl(Of Control)(dialog, "txtViewName").Text = name
            Press(dialog, "btnSave")
            Return CInt(Ctl(Of DevExpress.XtraEditors.ListBoxControl)(dialog, "lstViews").SelectedValue)
        End Using
    End Function

    <Fact>
    Public Sub SavedViewIsListedAppliedAndMadeTheDefault()
        Dim view = CType(main.CurrentGrid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        ' Hides a column so the saved layout differs from the visible one, and applying it can be
        ' checked.
        view.Columns("Reference").Visible = False
        Dim name = "View " & Now.Ticks
        Dim id = SaveView(view, name, FormIDs.PMScheduleList)
        Assert.Equal(id, UserViewExtended.SelectViewIDByName(GlobalApp.UsUserID, name, FormIDs.PMScheduleList))
        ' Views are kept per form: the same name under the Main form gives 0.
        Assert.Equal(0, UserViewExtended.SelectViewIDByName(GlobalApp.UsUserID, name, FormIDs.Main))

        view.Columns("Reference").Visible = True
        Dim applied As Integer = 0
        ' Opens the dialog on the saved view with no layout. The callback restores the layout onto
        ' the grid and records which view ID was applied.
        Using dialog As New SaveUserViewDialog("", id, FormIDs.PMScheduleList)
            dialog.ApplyGridLayoutSub = Sub(layout, userViewID, filter)
                                            MainShared.RestoreGridLayout(view, layout, Nothing)
                                            applied = userViewID
                                        End Sub
            dialog.Show()
            ' Default records the view as the default for its form; the last assert reads it back
            ' from the user settings.
            Press(dialog, "btnDefault")
            Press(dialog, "btnApply")
        End Using
        Assert.Equal(id, applied)
        Assert.False(view.Columns("Reference").Visible)
        Assert.Equal(id, UserSetting.CurrentUserSettings().viewSetting.PMScheduleListViewId)
    End Sub

    <Fact>
    Public Sub ViewSavedOrDeletedInTheLayoutsDialogIsListedUnderMyViews()
        Dim name = "Mine " & Now.Ticks
        ' A function, so each call re-reads the captions under My Views after the menu has been
        ' rebuilt.
        Dim myViews = Function() Ctl(Of DevExpress.XtraBars.BarSubItem)(main, "MyViewsBarSubItem").ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink)().Select(Function(l) l.Item.Caption).ToList()
        ' OnDialog sets up a handler that runs when a save-view dialog opens, here the one opened
        ' by the Layouts button.
        OnDialog(Of SaveUserViewDialog)(Sub(d)
                                            Ctl(Of Control)(d, "txtViewName").Text = name
                                            Press(d, "btnSave")
                                            d.Close()
                                        End Sub)
        Press(main, "LayoutsBarButtonItem")
        Assert.Contains(name, myViews())
        OnDialog(Of SaveUserViewDialog)(Sub(d)
                                            ' Selects the view by ID, looked up under the Main
                                            ' form, before deleting it.
                                            Ctl(Of DevExpress.XtraEditors.ListBoxControl)(d, "lstViews").SelectedValue = UserViewExtended.SelectViewIDByName(GlobalApp.UsUserID, name, FormIDs.Main)
                                            ' Yes answers the delete confirmation.
                                            Answer(DialogResult.Yes)
                                            Press(d, "btnDelete")
                                            d.Close()
                                        End Sub)
        Press(main, "LayoutsBarButtonItem")
        Assert.DoesNotContain(name, myViews())
        Dim loader = Ctl(Of Threading.Thread)(main, "m_currentJobsThread")
        ' Join(50) returns False while the loader thread is still running, so messages are pumped
        ' every 50 ms until it ends.
        While Not loader.Join(50) : Application.DoEvents() : End While
    End Sub

    <Fact>
    Public Sub PreferencesSaveTheDefaultViewAndTheWindowAppliesIt()
        Dim view = main.CurrentGrid.MainView
        ' Hides Description, saves the layout as a Main view, and shows the column again, so the
        ' window only hides it when the view is applied.
        CType(view, DevExpress.XtraGrid.Views.Grid.GridView).Columns("Description").Visible = False
        Dim id = SaveView(view, "Pref " & Now.Ticks, FormIDs.Main)
        CType(view, DevExpress.XtraGrid.Views.Grid.GridView).Columns("Description").Visible = True

        Using prefs As New ManageUserSettings()
            prefs.Show()
            Ctl(Of DevExpress.XtraEditors.LookUpEdit)(prefs, "cboView").EditValue = id
            ' Saving the preferences closes the dialog with OK and stores the chosen view as the
            ' user's view.
            Press(prefs, "btnSave")
            Assert.Equal(DialogResult.OK, prefs.DialogResult)
        End Using
        Assert.Equal(id, UserSetting.CurrentUserSettings().UserViewID)

        ' Reloading settings applies the stored view, which hides Description again.
        Run(main, "LoadSettings")
        Assert.False(CType(main.CurrentGrid.MainView, DevExpress.XtraGrid.Views.Grid.GridView).Columns("Description").Visible)
    End Sub

End Class
