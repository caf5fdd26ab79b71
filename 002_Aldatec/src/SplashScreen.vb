Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.DAL

''' <summary>
''' The start form. It picks the connection kept in the settings file (ConfigFileMethods), logs
''' the user in and opens the main window. It stays hidden while the main window runs; closing the
''' main window closes it, which ends Application.Run in Program.Main.
''' </summary>
Public Class SplashScreen

    Private m_Config As New ConfigFileMethods

    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        m_Config.LoadSettings()
        ' A settings file without user settings (the first start) is given the default ones by that
        ' read, which leaves the size at 0; a second read takes them up.
        If GlobalApp.UsWidth = 0 Then m_Config.LoadSettings()
        FillConnections()
        txtUsername.Text = GlobalApp.UsUsername
    End Sub

    Private Sub FillConnections()
        cboConnection.Properties.Items.Clear()
        For Each cnn As M365Connection In GlobalApp.Connections
            cboConnection.Properties.Items.Add(cnn.ClientID)
        Next
        If GlobalApp.ActiveConnection IsNot Nothing Then cboConnection.EditValue = GlobalApp.ActiveConnection.ClientID
    End Sub

    Private Function SelectedConnection() As M365Connection
        Return GlobalApp.Connections.FirstOrDefault(Function(c) c.ClientID = CStr(cboConnection.EditValue))
    End Function

    Private Sub cboConnection_EditValueChanged(sender As Object, e As EventArgs) Handles cboConnection.EditValueChanged
        Dim cnn = SelectedConnection()
        txtClientID.Text = If(cnn Is Nothing, "", cnn.ClientID)
        txtConnectionString.Text = If(cnn Is Nothing, "", cnn.ConnectionString)
    End Sub

    Private Sub btnNewConnection_Click(sender As Object, e As EventArgs) Handles btnNewConnection.Click
        cboConnection.EditValue = Nothing
        txtClientID.Focus()
    End Sub

    Private Sub btnSaveConnection_Click(sender As Object, e As EventArgs) Handles btnSaveConnection.Click
        Dim clientID = txtClientID.Text.Trim()
        If clientID = "" OrElse txtConnectionString.Text.Trim() = "" Then
            XtraMessageBox.Show("Enter a name and a connection string.", "Connection", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim cnn = SelectedConnection()
        If cnn Is Nothing Then
            m_Config.addConnection(New M365Connection With {.ClientID = clientID, .ConnectionString = txtConnectionString.Text.Trim()})
        Else
            Dim oldClientID = cnn.ClientID
            cnn.ClientID = clientID
            cnn.ConnectionString = txtConnectionString.Text.Trim()
            m_Config.updateConnection(cnn, oldClientID)
        End If
        m_Config.ReloadConnections()
        FillConnections()
        cboConnection.EditValue = clientID
    End Sub

    Private Sub btnDeleteConnection_Click(sender As Object, e As EventArgs) Handles btnDeleteConnection.Click
        Dim cnn = SelectedConnection()
        If cnn Is Nothing Then Return
        If XtraMessageBox.Show("Delete the connection " & cnn.ClientID & "?", "Connection", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        m_Config.deleteConnection(cnn)
        If GlobalApp.ActiveConnection Is cnn Then GlobalApp.ActiveConnection = Nothing
        m_Config.ReloadConnections()
        FillConnections()
    End Sub

    Private Sub btnImportConfig_Click(sender As Object, e As EventArgs) Handles btnImportConfig.Click
        Using dlg As New OpenFileDialog With {.Filter = "Config files (*.xml)|*.xml"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            If Not ConfigFileMethods.isValidConfigFile(dlg.FileName) OrElse Not ConfigFileMethods.useConfigFile(dlg.FileName) Then
                XtraMessageBox.Show("The file is not a valid config file.", "Import", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End Using
        GlobalApp.ActiveConnection = Nothing
        m_Config.LoadSettings()
        FillConnections()
    End Sub

    ''' <summary>
    ''' Passwords are stored either encrypted behind the "!=!enc!=!" marker or plain (see
    ''' ChangeUserPasswordForm), so both forms are tried.
    ''' </summary>
    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        Dim cnn = SelectedConnection()
        If cnn Is Nothing Then
            XtraMessageBox.Show("Choose a connection.", "Login", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        GlobalApp.ActiveConnection = cnn
        m_Config.saveActiveConnection(cnn)

        Dim login As New UserExtended()
        Dim password = txtPassword.Text.Trim()
        Dim result = login.UserLogin(txtUsername.Text.Trim(), "!=!enc!=!" & Utils.EncryptString128Bit(password))
        If result <> DataLayerResult.Success Then result = login.UserLogin(txtUsername.Text.Trim(), password)
        If result <> DataLayerResult.Success Then
            XtraMessageBox.Show("The user name or password is not correct.", "Login", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPassword.Text = ""
            txtPassword.Focus()
            Return
        End If

        GlobalApp.UsUserID = login.m_UserInfo.UserID
        GlobalApp.UsUsername = login.m_UserInfo.UserName
        GlobalApp.UsDisplayName = login.m_UserInfo.FullName
        GlobalApp.UsSMSMobileNumber = login.m_UserInfo.Mobile
        GlobalApp.isAdministrator = login.m_UserInfo.IsAdministrator
        m_Config.saveUserSettings()
        ShowMainWindow()
    End Sub

    Public Sub ShowMainWindow()
        Dim main As New AldatecMain()
        FormObjectsModule.MainForm = main
        AddHandler main.FormClosed, Sub(s, a) Close()
        Hide()
        Try
            main.Show()
        Catch ex As ObjectDisposedException
            ' The licence check of the window's load ended the program: Application.Exit disposed
            ' the window while it loaded, and a dialog shown after it may have taken its quit.
            Environment.Exit(0)
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub

End Class
