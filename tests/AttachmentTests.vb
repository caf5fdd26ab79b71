Imports System.IO
Imports System.Net
Imports System.Text
Imports _365.Attachment

' Starts the host stand-in on its own port and data folder, and points the program's appSettings at it.
Public Class HostStandInFixture
    Implements IDisposable

    ''' <summary>
    ''' Each fixture gets its own loopback port. Every test class that shares this fixture sends its
    ''' requests to the one host process started below.
    ''' </summary>
    Public ReadOnly Base As String = "http://127.0.0.1:" & FreePort()
    ''' <summary>
    ''' A fresh folder under the temp path is handed to the host process as its data folder. Tests
    ''' read what the host writes there (store, mail, requests, credits), and Dispose deletes it
    ''' with everything inside.
    ''' </summary>
    Public ReadOnly DataDir As String = Path.Combine(Path.GetTempPath(), "attach-standin-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly mHost As Process

    Public Sub New()
        ' Walks up from the test assembly's folder until a parent holds a "stubs" folder. If no
        ' ancestor has one, root becomes Nothing at the drive root and the next FullName throws.
        Dim root = New DirectoryInfo(Path.GetDirectoryName(GetType(HostStandInFixture).Assembly.Location))
        While Not Directory.Exists(Path.Combine(root.FullName, "stubs")) : root = root.Parent : End While
        ' Several builds of the host may sit under bin in different configuration folders, so the
        ' most recently written executable is started.
        Dim exe = Directory.GetFiles(Path.Combine(root.FullName, "stubs", "HostStandIns", "bin"), "HostStandIns.exe", SearchOption.AllDirectories).OrderBy(Function(f) File.GetLastWriteTime(f)).Last()
        mHost = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" --http {1} --smtp {2} --data ""{3}""", exe, Base.Substring(7), FreePort(), DataDir)) With {.UseShellExecute = False})
        ' Polls the root URL up to 100 times, 100 ms apart, so for about ten seconds. If the host
        ' never answers, the constructor still returns and the first request of a test fails
        ' instead.
        For i = 1 To 100
            Try
                Using c As New WebClient() : c.DownloadString(Base & "/") : End Using
                Exit For
            Catch ex As WebException
                ' A WebException covers both a refused connection and an error status, so either
                ' one counts as not ready yet.
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>The program's appSettings, as the start command's config file would give them.</summary>
    Public Sub PointSettingsHere()
        ' Each entry is "setting|host/path". The value becomes Base/host/path, so requests the
        ' program would send to that public host reach the host process, which files them under a
        ' folder named after the host.
        For Each key In {"Storage.Endpoint|fileupload.storage-host.example/api", "Sharepoint.Login|login.microsoftonline.com", "Sharepoint.Graph|graph.microsoft.com",
                         "GPSIntegration.Track365|track365.com.au/comGpsGate/api/v.1", "GoogleAPI.Maps|maps.googleapis.com"}
            FormAccess.SetAppSetting(key.Split("|"c)(0), Base & "/" & key.Split("|"c)(1))
        Next
    End Sub

    ''' <summary>POSTs a JSON record to the stand-in's store of a host.</summary>
    Public Sub Post(path As String, json As String)
        ' The path begins with the public host name the program calls, so a record posted here
        ' sits where the program's own request under that name will look.
        Using c As New WebClient()
            c.Headers(HttpRequestHeader.ContentType) = "application/json"
            c.UploadString(Base & "/" & path, json)
        End Using
    End Sub

    Private Shared Function FreePort() As Integer
        ' Binding to port 0 lets the operating system choose an unused loopback port. The listener
        ' is stopped at once so the port is free to hand on.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The host is killed only if still running, then given up to five seconds to exit so its
        ' files are released before the recursive delete.
        If Not mHost.HasExited Then mHost.Kill()
        mHost.WaitForExit(5000)
        Directory.Delete(DataDir, True)
    End Sub
End Class

' Attachments of a job (in a shared folder or the file-storage web API) and the GPS (providers,
' the map of a position or of a supplier asset's movements, the GPS settings
' page), against the host stand-in.
Public Class AttachmentTests
    Inherits FormAccess
    Implements IClassFixture(Of HostStandInFixture)

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test but passes the same fixture each
    ''' time. The constructor therefore repoints the settings and logs in before every test.
    ''' </summary>
    Private ReadOnly hosts As HostStandInFixture

    Public Sub New(fixture As HostStandInFixture)
        hosts = fixture
        hosts.PointSettingsHere()
        LoginAsAdministrator()
    End Sub

    ''' <summary>
    ''' Case 0 is the shared folder and case 1 the file-storage web API, as the two expected paths
    ''' below show.
    ''' </summary>
    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    Public Sub FilesAddedToANewJobAreStoredOnSaveListedAndDeleted(locationType As Integer)
        Dim folder = Path.Combine(Path.GetTempPath(), "attach-" & Guid.NewGuid().ToString("N"))
        ' The site record must exist before InitMe. For the web API case its site name and folder
        ' become the "Maintenance/Docs" part of the stored path.
        Dim site As New _365.Attachment.DAL.FileLocations.Sharepoint(TestDatabase.ConnectionString) With {.sitename = "Maintenance", .folder = "Docs"}
        site.save()
        Dim file = Path.GetTempFileName()
        IO.File.WriteAllText(file, "hello")
        Dim ctl As New ctrFileAttachment With {.SourceType = _365.Attachment.DAL.SourceType.JOB}
        ctl.InitMe(folder, GlobalApp.UsUserID, TestDatabase.ConnectionString, CType(locationType, _365.Attachment.DAL.FileLocations.FileLocationTypes))
        ' Loads with id 0 because the job does not exist yet. Files added now are held by the
        ' control until Save supplies the real job id.
        ctl.LoadAttachments(0)
        ctl.AddFiles({file})
        Dim jobId = NewJob(1, Today)
        ctl.Save(jobId)

        Dim rows = CType(ctl.Controls.OfType(Of DevExpress.XtraGrid.GridControl)().First().DataSource, DataTable)
        Assert.Equal(1, rows.Rows.Count)
        ' The file holds "hello", five bytes, which the size column shows as "5 B".
        Assert.Equal("5 B", rows.Rows(0)("Size"))
        Dim stored = FileAttachmentExtended.SelectAllAttachmentsByTypeAndID(1, CInt(jobId))
        Dim name = Path.GetFileName(file)
        Assert.Equal(name, stored.Single().Name)
        ' The shared-folder case keeps the file under folder/Jobs/<jobId>. The web API case keeps
        ' it in the host's store under the API host, then files/<site>/<folder>/Jobs/<jobId>.
        Dim kept = If(locationType = 0, Path.Combine(folder, "Jobs", jobId.ToString(), name),
                      Path.Combine(hosts.DataDir, "store", "fileupload.storage-host.example", "files", "Maintenance", "Docs", "Jobs", jobId.ToString(), name))
        Assert.Equal("hello", IO.File.ReadAllText(kept))

        ' Run calls the control's private DeleteAttachment with the grid row. That one call must
        ' clear the grid row, the database record, the stored file and the size rows.
        Run(ctl, "DeleteAttachment", rows.Rows(0))
        Assert.Equal(0, rows.Rows.Count)
        ' Once the last attachment is gone the lookup yields Nothing, not an empty list.
        Assert.Null(FileAttachmentExtended.SelectAllAttachmentsByTypeAndID(1, CInt(jobId)))
        Assert.False(IO.File.Exists(kept))
        ' stored was read before the delete, so the attachment id is still at hand for checking
        ' that its size rows went too.
        Assert.Equal(0, AttachmentSizeExtended.SelectAttachmentSizesByAttachmentID(stored(0).FileAttachmentId).Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub SharepointConnectFindsTheSiteMakesTheFolderAndRefusesAnUnknownSite()
        ' A folder under the Graph host's sites marks a site named "Works" as existing. Connecting
        ' with the lowercase "works" still finds it, and siteid comes back as "Works".
        Directory.CreateDirectory(Path.Combine(hosts.DataDir, "store", "graph.microsoft.com", "sites", "Works"))
        ' An empty refresh token makes Connect log in and obtain a new one, which the next
        ' assertion checks.
        Dim site As New _365.Attachment.DAL.FileLocations.Sharepoint(TestDatabase.ConnectionString) With {.sitename = "works", .folder = "Files", .refreshtoken = ""}
        Assert.True(site.Connect())
        Assert.Equal("Works", site.siteid)
        Assert.NotEqual("", site.refreshtoken)
        Assert.True(Directory.Exists(Path.Combine(hosts.DataDir, "store", "graph.microsoft.com", "sites", "Works", "Files")))
        site.sitename = "Nowhere"
        ' A site with no folder in the store must raise an exception carrying this text, not
        ' return False.
        Assert.Contains("Cannot find the sharepoint site", Assert.ThrowsAny(Of Exception)(Function() site.Connect()).Message)
    End Sub

    <Fact>
    Public Sub SupplierAssetMovementsAreShownOnTheMap()
        TestDatabase.EnsureUserSettings()
        ' The current GPSIntegration value is read first so the Finally block can put it back
        ' after the GPS login is saved.
        Dim before = Scalar("select GPSIntegration from SystemSetting")
        Aldatec.Library.DAL.GPSLoginInfo.Save(New Aldatec.Library.DAL.GPSLoginInfo With {.ProviderID = Aldatec.Library.DAL.GPSProvider.GPSProviderType.Track365, .UserName = "office", .Password = "secret", .AppID = "11"})
        Try
            Dim id = NewAsset()
            ' Spaces are removed because the identifier becomes a segment of the tracks URL.
            Dim gpsId = Unique("dozer").Replace(" ", "")
            Scalar("update Asset set GPSIdentifier=@p0 where IDAsset=@p1", gpsId, id)
            ' Two track points go to the asset's GPS identifier under application 11, the AppID
            ' saved above, so the map should get two pins in posting order.
            For Each latitude In {"-33.87", "-33.80"}
                hosts.Post("track365.com.au/comGpsGate/api/v.1/applications/11/users/" & gpsId & "/tracks", "{""position"":{""latitude"":" & latitude & ",""longitude"":151.21}}")
            Next
            Dim pins As String() = Nothing
            ' The control sits on a shown form so that pressing its button acts as it would in the
            ' program.
            Using host As New Form(), assets As New Aldatec.ctrSupplierAssets()
                host.Controls.Add(assets) : host.Show()
                assets.Init(CInt(Scalar("select SupplierID from Asset where IDAsset=@p0", id)))
                ' The handler is registered before the press because the map opens as a dialog
                ' while the press runs. It reads the pins, then closes the map so the press can
                ' return.
                OnDialog(Of _365.Maps.frmJobMap)(Sub(map)
                                                     pins = Ctl(Of ListView)(map, "lvPins").Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(0).Text & " " & i.SubItems(2).Text).ToArray()
                                                     map.Close()
                                                 End Sub)
                Press(assets, "bbiViewMovements")
            End Using
            ' The expected label is built in SQL from the asset's machine name, asset ID and make,
            ' with the rest of the text fixed.
            Dim label = Scalar("select concat('Machine:', m.MachineName, ' . Asset ID:', a.AssetID, ', ', k.MakeName, ', 950, 2019') from Asset a join Machine m on m.MachineID=a.MachineID join Make k on k.MakeID=a.MakeID where a.IDAsset=@p0", id)
            ' Latitudes show with six decimals, so -33.87 appears as "-33.870000".
            Assert.Equal({label & " -33.870000", label & " -33.800000"}, pins)
        Finally
            Scalar("update SystemSetting set GPSIntegration=@p0", before)
        End Try
    End Sub

    <Fact>
    Public Sub GPSSettingsPageListsTheTrack365Devices()
        ' Application 7 gets a user with one device. The settings grid should show the username as
        ' id and the device's IMEI as rego.
        hosts.Post("track365.com.au/comGpsGate/api/v.1/applications/7/users", "{""username"":""truck1"",""name"":""Truck one"",""devices"":[{""imei"":""356000""}]}")
        Dim page As New ctrSettingGPS()
        page.InitMe(GlobalApp.Settings)
        Dim cbo = Ctl(Of DevExpress.XtraEditors.ComboBoxEdit)(page, "cboGPSProvider")
        ' The combo items are objects, so the GPS provider is picked by its text.
        cbo.SelectedItem = cbo.Properties.Items.Cast(Of Object)().First(Function(i) i.ToString() = "Track365")
        Ctl(Of Control)(page, "txtGPSUsername").Text = "office"
        Ctl(Of Control)(page, "txtGPSPassword").Text = "secret"
        Ctl(Of Control)(page, "txtAppId").Text = "7"
        Press(page, "cmdListVehicles")
        Dim rows = CType(Ctl(Of DevExpress.XtraGrid.GridControl)(page, "griVehcle").DataSource, DataTable)
        Assert.Equal("truck1", rows.Rows(0)("id"))
        Assert.Equal("356000", rows.Rows(0)("rego"))
    End Sub

    <Fact>
    Public Sub CurrentPositionIsLookedUpAndShownOnTheMap()
        ' The second record answers the place lookup used to turn the position into an address.
        hosts.Post("track365.com.au/comGpsGate/api/v.1/applications/8/users", "{""username"":""digger"",""trackPoint"":{""position"":{""latitude"":-33.87,""longitude"":151.21,""altitude"":12}}}")
        hosts.Post("maps.googleapis.com/places", "{""formatted_address"":""1 George St, Sydney NSW"",""geometry"":{""location"":{""lat"":-33.86,""lng"":151.2}}}")
        Dim gps As New Allocate365.GPSIntegration.clsTrack365Rest(8, "office", "secret")
        Dim data = gps.getUserData("digger")
        Dim address = ""
        ' A String local can only change here through a by-reference argument, and that is how
        ' address gets filled.
        gps.GetAddressFromPosition(New Allocate365.GPSIntegration.Position With {.latitude = data.latitude, .longitude = data.longitude}, address)
        Assert.Equal("1 George St, Sydney NSW", address)
        Using map As New _365.Maps.frmJobMap(Nothing, data.latitude, data.longitude, address, "Machine: digger")
            Dim pin = Ctl(Of ListView)(map, "lvPins").Items(0)
            ' The pin's subitems run label, address, latitude and longitude, each coordinate with
            ' six decimals (151.21 gives "151.210000").
            Assert.Equal({"Machine: digger", "1 George St, Sydney NSW", "-33.870000", "151.210000"}, pin.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray())
        End Using
        ' An unknown user gives Nothing rather than an exception.
        Assert.Null(gps.getUserData("nobody"))
    End Sub

    <Fact>
    Public Sub RefusedGPSLoginIsReported()
        ' accounts.txt lists the credentials the host accepts for a given host name, so the
        ' password "wrong" is refused. The file is deleted in Finally so later tests run without
        ' it.
        IO.File.WriteAllText(Path.Combine(hosts.DataDir, "accounts.txt"), "track365.com.au office secret" & vbLf)
        Try
            ' The constructor itself logs in, so the refusal surfaces as an exception from New.
            Assert.Equal("Invalid user name or password", Assert.ThrowsAny(Of Exception)(Function() New Allocate365.GPSIntegration.clsTrack365Rest(9, "office", "wrong")).Message)
        Finally
            IO.File.Delete(Path.Combine(hosts.DataDir, "accounts.txt"))
        End Try
    End Sub

    <Fact>
    Public Sub DistanceBetweenTwoPointsInKilometres()
        ' One degree of latitude is about 111.2 km, checked to one decimal place. The same degree
        ' is 60 nautical miles when the unit is "N".
        Assert.Equal(111.2, _365.Maps.Libs.distance(0, 0, 1, 0, "K"c), 1)
        Assert.Equal(60.0, _365.Maps.Libs.distance(0, 0, 1, 0, "N"c), 0)
    End Sub

End Class
