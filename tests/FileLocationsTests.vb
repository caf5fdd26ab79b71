' The SharePoint token model of part 001: the expiry margin and the permission scope.
Public Class SharepointTokenTests

    <Fact>
    Public Sub TokenWithoutExpiryIsExpiredAndFreshOneIsNot()
        Dim token As New SharepointToken()
        Assert.True(token.isExpired)
        token.expires_in = 3600
        Assert.False(token.isExpired)
        token.expires_in = 10
        Assert.True(token.isExpired)
    End Sub

    <Fact>
    Public Sub OnlyTheExactScopeEntryGivesFullPermission()
        Assert.False(New SharepointToken().hasFullSharePointPermission())
        Assert.False(New SharepointToken With {.scope = "Files.ReadWrite.AllX Sites.Read"}.hasFullSharePointPermission())
        Assert.True(New SharepointToken With {.scope = "Sites.Read Files.ReadWrite.All"}.hasFullSharePointPermission())
    End Sub

End Class

' Job 77: SharePoint chosen and connected on the settings page's General tab, against the host
' stand-in (a class of its own: after the SharePoint sign-in, SetAppSetting no longer reaches the
' process's configuration).
Public Class SharepointLocationTests
    Inherits FormAccess
    Implements IClassFixture(Of HostStandInFixture)

    Private ReadOnly hosts As HostStandInFixture

    Public Sub New(fixture As HostStandInFixture)
        hosts = fixture
        hosts.PointSettingsHere()
        LoginAsAdministrator()
    End Sub

    <Fact>
    Public Sub SharepointConnectedOnTheGeneralSettingsPageIsKeptAsTheAttachmentLocation()
        IO.Directory.CreateDirectory(IO.Path.Combine(hosts.DataDir, "store", "graph.microsoft.com", "sites", "Works"))
        Scalar("update SharepointSetting set RefreshToken = ''")
        Try
            Using dlg As New Aldatec.ViewSystemSettings()
                dlg.Show()
                Dim general = Ctl(Of Object)(dlg, "ctrSettingGeneral1")
                Ctl(Of DevExpress.XtraEditors.ComboBoxEdit)(general, "cboFileLocationTypes").SelectedIndex = 1
                Ctl(Of Control)(general, "txtSiteName").Text = "Works"
                Ctl(Of Control)(general, "txtSharepointFolder").Text = "Files"
                Dim said = Answer(DialogResult.OK)
                Press(general, "cmdConnectFolder")
                Assert.Contains("successfully", said.Single())
                Press(dlg, "cmdOK")
            End Using
            Assert.Equal(_365.Attachment.DAL.FileLocations.FileLocationTypes.Sharepoint, SystemSetting.getFirstSetting().FileLocationType)
            Assert.Equal("Works", New _365.Attachment.DAL.FileLocations.Sharepoint(TestDatabase.ConnectionString).siteid)
        Finally
            Scalar("update SystemSetting set FileLocationType = 0")
        End Try
    End Sub

End Class
