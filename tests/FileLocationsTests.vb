' The SharePoint token model of part 001: the expiry margin and the permission scope.
Public Class SharepointTokenTests

    <Fact>
    Public Sub TokenWithoutExpiryIsExpiredAndFreshOneIsNot()
        ' A new token has no expiry set and counts as expired. With expires_in at 3600 it is
        ' fresh, but at 10 it counts as expired again, so isExpired must treat a token as expired
        ' more than ten seconds before its stated lifetime runs out.
        Dim token As New SharepointToken()
        Assert.True(token.isExpired)
        token.expires_in = 3600
        Assert.False(token.isExpired)
        token.expires_in = 10
        Assert.True(token.isExpired)
    End Sub

    <Fact>
    Public Sub OnlyTheExactScopeEntryGivesFullPermission()
        ' The scope is matched entry by entry. An empty scope gives False, and so does
        ' "Files.ReadWrite.AllX", which only starts with the needed entry. The exact entry gives
        ' True even when it is not the first in the list.
        Assert.False(New SharepointToken().hasFullSharePointPermission())
        Assert.False(New SharepointToken With {.scope = "Files.ReadWrite.AllX Sites.Read"}.hasFullSharePointPermission())
        Assert.True(New SharepointToken With {.scope = "Sites.Read Files.ReadWrite.All"}.hasFullSharePointPermission())
    End Sub

End Class

' SharePoint chosen and connected on the settings page's General tab, against the host
' stand-in (a class of its own: after the SharePoint sign-in, SetAppSetting no longer reaches the
' process's configuration).
Public Class SharepointLocationTests
    Inherits FormAccess
    Implements IClassFixture(Of HostStandInFixture)

    Private ReadOnly hosts As HostStandInFixture

    ''' <summary>
    ''' xUnit builds a new instance for each test but shares one fixture. The fixture is set up for
    ''' this class before LoginAsAdministrator, which reads the first SystemSetting row into
    ''' GlobalApp.Settings.
    ''' </summary>
    Public Sub New(fixture As HostStandInFixture)
        hosts = fixture
        hosts.PointSettingsHere()
        LoginAsAdministrator()
    End Sub

    <Fact>
    Public Sub SharepointConnectedOnTheGeneralSettingsPageIsKeptWithThePageAtOkAndNotAtCancel()
        ' Creates the folder for a site named Works under the fixture's data directory, which
        ' matches the txtSiteName typed below. The later siteid check expects that same name.
        IO.Directory.CreateDirectory(IO.Path.Combine(hosts.DataDir, "store", "graph.microsoft.com", "sites", "Works"))
        ' Clears the stored refresh token before either Connect runs.
        Scalar("update SharepointSetting set RefreshToken = ''")
        ' The sign-in loads System.Web, whose configuration takes the place of the program's: the
        ' program's is put back before each Connect.
        Dim config = Type.GetType("System.Configuration.ConfigurationManager, System.Configuration, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a").GetField("configSystem", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
        ' Read once, before any sign-in, so that every pass of the loop can put the same object
        ' back.
        Dim programConfig = config.GetValue(Nothing)
        ' The row as it stood before the test. It gives the expected values after Cancel and the
        ' values restored in Finally.
        Dim before = SystemSetting.getFirstSetting()
        Try
            ' Cancel runs first, so the stored row is checked unchanged before OK writes it.
            For Each button In {"cmdCancel", "cmdOK"}
                config.SetValue(Nothing, programConfig)
                Using dlg As New Aldatec.ViewSystemSettings()
                    dlg.Show()
                    Dim general = Ctl(Of Object)(dlg, "ctrSettingGeneral1")
                    Ctl(Of Control)(general, "txtCompanyName").Text = "Works Pty"
                    Ctl(Of Control)(general, "txtPhone").Text = "02 9999 0000"
                    Ctl(Of Control)(general, "txtFax").Text = "02 9999 0001"
                    ' Index 1 picks the location type that OK is expected to store as
                    ' FileLocationTypes.Sharepoint.
                    Ctl(Of DevExpress.XtraEditors.ComboBoxEdit)(general, "cboFileLocationTypes").SelectedIndex = 1
                    Ctl(Of Control)(general, "txtSiteName").Text = "Works"
                    Ctl(Of Control)(general, "txtSharepointFolder").Text = "Files"
                    ' Armed before the press because the result box is modal and would block Press
                    ' until it is answered. said collects its text for the "successfully" check.
                    Dim said = Answer(DialogResult.OK)
                    Press(general, "cmdConnectFolder")
                    Assert.Contains("successfully", said.Single())
                    Press(dlg, button)
                End Using
                ' Read after the Using block, so the dialog has been disposed before its outcome
                ' is checked.
                Dim stored = SystemSetting.getFirstSetting()
                Assert.Equal(If(button = "cmdOK", _365.Attachment.DAL.FileLocations.FileLocationTypes.Sharepoint, before.FileLocationType), stored.FileLocationType)
                Assert.Equal(If(button = "cmdOK", "Works Pty", before.CompanyName), stored.CompanyName)
            Next
            ' Read through the Sharepoint class from the database after both passes, so it shows
            ' the site id that the connecting saved.
            Assert.Equal("Works", New _365.Attachment.DAL.FileLocations.Sharepoint(TestDatabase.ConnectionString).siteid)
        Finally
            ' Puts the type and company name back, with a missing name as "", and clears Phone and
            ' Fax, so that later tests see the earlier settings.
            Scalar("update SystemSetting set FileLocationType = @p0, CompanyName = @p1, Phone = NULL, Fax = NULL", CInt(before.FileLocationType), If(before.CompanyName, ""))
        End Try
    End Sub

End Class
