Imports System.IO

' Jobs 2 and 3: the connection list of the settings file and the login.
Public Class SettingsFileTests

    Private ReadOnly configFile As String = Path.Combine(GlobalApp.XmlConnectionFilePath, GlobalApp.XmlConnectionFileName)

    <Fact>
    Public Sub ConnectionIsStoredEncryptedAndReadBackWithTimeout()
        If File.Exists(configFile) Then File.Delete(configFile)
        GlobalApp.ActiveConnection = Nothing
        Dim config As New ConfigFileMethods()
        config.addConnection(New M365Connection With {.ClientID = "A", .ConnectionString = TestDatabase.ConnectionString})
        config.addConnection(New M365Connection With {.ClientID = "B", .ConnectionString = "Data Source=other;Initial Catalog=x"})
        config.saveActiveConnection(New M365Connection With {.ClientID = "B"})
        Assert.DoesNotContain("Data Source", File.ReadAllText(configFile))

        config.LoadSettings()
        Assert.Equal(2, GlobalApp.Connections.Count)
        Assert.Equal("B", GlobalApp.ActiveConnection.ClientID)
        Assert.Equal(TestDatabase.ConnectionString & ";Connection Timeout=120", GlobalApp.Connections(0).ConnectionString)
        Assert.Equal(GlobalApp.ActiveConnection.ConnectionString, Utils.ConnectionString)

        config.deleteConnection(GlobalApp.Connections(1))
        GlobalApp.ActiveConnection = Nothing
        config.LoadSettings()
        Assert.Equal("A", GlobalApp.ActiveConnection.ClientID)
        File.Delete(configFile)
    End Sub

    <Fact>
    Public Sub ImportRefusesAFileWithoutConnections()
        Dim other = Path.GetTempFileName()
        File.WriteAllText(other, "<Settings><UserSettings/></Settings>")
        Assert.False(ConfigFileMethods.isValidConfigFile(other))
        File.WriteAllText(other, "<Settings><Connection ClientId=""X"" isSelected=""true""><connectionString>x</connectionString></Connection></Settings>")
        Assert.True(ConfigFileMethods.isValidConfigFile(other))
        File.Delete(other)
    End Sub

End Class

Public Class LoginTests

    <Fact>
    Public Sub SeededAdministratorLogsInAndWrongPasswordIsRefused()
        TestDatabase.UseTestDatabase()
        Dim login As New UserExtended()
        Assert.Equal(DataLayerResult.None, login.UserLogin("admin", "!=!enc!=!" & Utils.EncryptString128Bit("wrong")))
        Assert.Equal(DataLayerResult.Success, login.UserLogin("admin", "!=!enc!=!" & Utils.EncryptString128Bit("admin")))
        Assert.True(login.m_UserInfo.IsAdministrator)
    End Sub

End Class
