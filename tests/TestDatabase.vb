' The connection the tests use: the MariaDB database that database/load.sh creates, reached
' through the program's own connection objects.
Public Module TestDatabase

    ' The database that database/load.sh loaded (DB_NAME, as there).
    Public ReadOnly ConnectionString As String = "Data Source=127.0.0.1;Initial Catalog=" & If(Environment.GetEnvironmentVariable("DB_NAME"), "aldatec") & ";User ID=aldatec;Password=aldatec"

    ''' <summary>The main window has the user make their settings (ManageUserSettings, a modal
    ''' dialog) when there are none; tests begin behind that.</summary>
    Public Sub EnsureUserSettings()
        If UserSetting.CurrentUserSettings() Is Nothing Then UserSetting.Save(New UserSetting(), GlobalApp.UsUserID)
    End Sub

    Public Sub UseTestDatabase()
        GlobalApp.ActiveConnection = New M365Connection With {.ClientID = "Tests", .ConnectionString = ConnectionString}
    End Sub

End Module
