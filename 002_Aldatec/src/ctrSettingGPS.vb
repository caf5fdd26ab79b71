' Provides a settings page for choosing a GPS provider and entering its login details, loading
' them from and saving them back through the GPSLoginInfo and SystemSetting data classes. InitMe
' first fills the provider dropdown from GPSProvider.SelectAllAsListGPSProvider, then selects the
' stored provider and fills the text boxes; save turns the current inputs back into XML and stores
' it. A shared mIsDirty flag decides whether save does anything; the edit event handlers raise it,
' and it is cleared after loading and after a save. Changing the provider relabels and remasks the
' shared ID box, and two buttons use the typed credentials to test a connection or list the
' provider's vehicles in a grid.
Imports DevExpress.XtraEditors

Public Class ctrSettingGPS
    Implements ISetting

#Region "Private Varables"
    ''' <summary>
    ''' Set once InitMe has loaded the page, so repeated InitMe calls do not reload the controls
    ''' over the user's edits, and save does nothing before a load.
    ''' </summary>
    Private mIsLoaded As Boolean = False
    ''' <summary>
    ''' True when the user has changed a field since the last load or save; the TextChanged and
    ''' SelectedIndexChanged handlers set it.
    ''' </summary>
    Private mIsDirty As Boolean = False

#End Region

#Region "ISetting Implementation"


    ''' <summary>
    ''' Exposes mIsDirty; it is False right after InitMe and after any save that produced XML.
    ''' </summary>
    Public ReadOnly Property isDirty() As Boolean Implements ISetting.isDirty
        Get
            Return Me.mIsDirty
        End Get
    End Property

    Public Sub InitMe(ByVal settings As Aldatec.Library.DAL.SystemSetting) Implements ISetting.InitMe
        ' A Nothing settings argument leaves the page unloaded, so a later call with a value can
        ' still load it.
        If Me.mIsLoaded OrElse settings Is Nothing Then Exit Sub
        '- Initialize GPS Provider List and its XML 
        LoadGPSProviders()
        ' Must follow LoadGPSProviders, because it selects the stored provider by searching the
        ' dropdown items that call just added.
        LoadXMLGPSIntegration(settings)
        Me.mIsLoaded = True
        ' Selecting the provider and filling the text boxes raise the change handlers, which set
        ' mIsDirty; clearing it here keeps the loaded values from counting as user edits.
        Me.mIsDirty = False
    End Sub

    Public Sub save() Implements ISetting.save
        ' Skips the database write when nothing has been loaded or nothing has changed.
        If Me.mIsLoaded = False OrElse Me.mIsDirty = False Then Exit Sub
        '- Save GPS XML 
        Dim xmlGPS As String = GetXMLForGPSIntegration()
        ' GetXMLForGPSIntegration returns an empty string after logging a failure; returning here
        ' leaves mIsDirty True, so a later save tries again.
        If String.IsNullOrEmpty(xmlGPS) Then Exit Sub
        Aldatec.Library.DAL.SystemSetting.saveGPSTab(xmlGPS)
        Me.mIsDirty = False
    End Sub

#End Region

#Region "GPS Integration"

    ''' <summary>
    ''' Builds the XML by starting from the stored GPSLoginInfo and overwriting the provider ID,
    ''' user name, password and AppID with the page's values. Any value this page does not set is
    ''' carried through as getInfo returned it. Returns String.Empty if any step throws, after
    ''' logging the error.
    ''' </summary>
    Private Function GetXMLForGPSIntegration() As String
        '- Load GPS integration info 
        Try
            'Load xml GPS
            Dim GpsInfo As Aldatec.Library.DAL.GPSLoginInfo = Aldatec.Library.DAL.GPSLoginInfo.getInfo
            ' With no selection, the stored ProviderID is kept unchanged; TryCast skips an item
            ' that is not a GPSProviderItem.
            If cboGPSProvider.SelectedItem IsNot Nothing Then
                Dim item As GPSProviderItem = TryCast(cboGPSProvider.SelectedItem, GPSProviderItem)
                If item IsNot Nothing Then GpsInfo.ProviderID = item.GPSProviderID
            End If
            ' Text is copied untrimmed here, whereas the test and list buttons trim the user name
            ' and password for most providers.
            GpsInfo.UserName = txtGPSUsername.Text
            GpsInfo.Password = txtGPSPassword.Text
            GpsInfo.AppID = txtAppId.Text
            Dim gps_xml As String = Aldatec.Library.DAL.GPSLoginInfo.getGPSXML(GpsInfo)

            Return gps_xml
        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write("System error creating gps integration XML.", "Creating GPS integration XML - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Aldatec.Library.Errors.HandledExceptionManager.UserErrorDefaultButton.[Default])
        End Try
        Return String.Empty
    End Function

    ''' <summary>
    ''' Reads the stored values from GPSLoginInfo.getInfo; the settings argument is not consulted.
    ''' An error is logged and leaves the controls filled only as far as the failing step.
    ''' </summary>
    Private Sub LoadXMLGPSIntegration(ByVal settings As Aldatec.Library.DAL.SystemSetting)
        Try
            '- Load GPS integration info 
            Dim GpsInfo As Aldatec.Library.DAL.GPSLoginInfo = Aldatec.Library.DAL.GPSLoginInfo.getInfo
            ' Matches by numeric ID; if no item matches, no item is selected here.
            For Each item As GPSProviderItem In cboGPSProvider.Properties.Items
                If item.GPSProviderID.Equals(GpsInfo.ProviderID) Then
                    cboGPSProvider.SelectedItem = item
                    Exit For
                End If
            Next
            txtGPSUsername.Text = GpsInfo.UserName
            txtGPSPassword.Text = GpsInfo.Password
            txtAppId.Text = GpsInfo.AppID
            GpsInfo = Nothing
        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write("System error loading gps integration elements.", "Loading gps integration elements - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Aldatec.Library.Errors.HandledExceptionManager.UserErrorDefaultButton.[Default])
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the dropdown from the provider table; clearing first keeps a repeated call from
    ''' adding duplicate entries. An empty or Nothing list leaves the dropdown empty, and a thrown
    ''' error is logged with the list filled as far as it got.
    ''' </summary>
    Private Sub LoadGPSProviders()
        Dim lstProv As List(Of Aldatec.Library.DAL.GPSProvider) = Nothing
        Try
            Me.cboGPSProvider.Properties.Items.Clear()
            '- Load from SQL table gps_provider
            lstProv = Aldatec.Library.DAL.GPSProvider.SelectAllAsListGPSProvider()

            If lstProv IsNot Nothing AndAlso lstProv.Count > 0 Then
                For Each objProv As Aldatec.Library.DAL.GPSProvider In lstProv
                    ' Each entry keeps the ID for saving and lookups and shows the name, because
                    ' GPSProviderItem.ToString returns it.
                    Me.cboGPSProvider.Properties.Items.Add(New GPSProviderItem(objProv.GPSProviderID, objProv.ProviderName)) ' add gps_provider to dropdownlist
                Next objProv
            End If
            lstProv = Nothing
        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write("System error loading gps providers.", "Loading gps providers - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, Aldatec.Library.Errors.HandledExceptionManager.UserErrorDefaultButton.[Default])
        End Try
    End Sub

    ''' <summary>
    ''' One handler for all three text boxes, so any change in them marks the page dirty.
    ''' </summary>
    Private Sub txtAppId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAppId.TextChanged, txtGPSPassword.TextChanged, txtGPSUsername.TextChanged
        Me.mIsDirty = True
    End Sub

    ''' <summary>
    ''' Adapts the shared txtAppId box to the chosen provider: its caption, whether it is shown, and
    ''' whether its mask accepts digits only. For example, Track365 shows it as "Application Id"
    ''' with mask "d", so only a whole number can be typed, which cmdListVehicles later converts
    ''' with CInt.
    ''' </summary>
    Private Sub cboGPSProvider_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGPSProvider.EditValueChanged
        ' Clearing the selection hides the ID box.
        If Me.cboGPSProvider.EditValue Is Nothing Then
            Me.layoutGPSApplicationID.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Else
            Dim item As GPSProviderItem = CType(Me.cboGPSProvider.EditValue, GPSProviderItem)
            Dim gpsProvider As Aldatec.Library.DAL.GPSProvider.GPSProviderType = Aldatec.Library.DAL.GPSProvider.getGPSProviderByID(item.GPSProviderID)
            ' Listing vehicles is enabled for every provider type and turned off again only in the
            ' DataInTrans branch; a type with no branch keeps the previous caption, mask and
            ' visibility.
            cmdListVehicles.Enabled = True
            If gpsProvider = Aldatec.Library.DAL.GPSProvider.GPSProviderType.Track365 Then
                layoutGPSApplicationID.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                layoutGPSApplicationID.Text = "Application Id"
                txtAppId.Properties.Mask.EditMask = "d"
                txtAppId.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
            ElseIf gpsProvider = Aldatec.Library.DAL.GPSProvider.GPSProviderType.NavmanWireless Then
                ' NavmanWireless uses only the user name and password on this page, so the ID box
                ' is hidden.
                Me.layoutGPSApplicationID.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                ' DataIn Trans
            ElseIf gpsProvider = Aldatec.Library.DAL.GPSProvider.GPSProviderType.DataInTrans Then
                layoutGPSApplicationID.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                layoutGPSApplicationID.Text = "Client Name"
                txtAppId.Properties.Mask.EditMask = ""
                txtAppId.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
                ' cmdListVehicles has no DataInTrans branch, so the list button is disabled for
                ' this type.
                Me.cmdListVehicles.Enabled = False
            ElseIf gpsProvider = Aldatec.Library.DAL.GPSProvider.GPSProviderType.AVL Then
                layoutGPSApplicationID.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                layoutGPSApplicationID.Text = "Account Id"
                txtAppId.Properties.Mask.EditMask = "d"
                txtAppId.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
            ElseIf gpsProvider = Aldatec.Library.DAL.GPSProvider.GPSProviderType.EziwayGPS Then
                ' Hidden for EziwayGPS, whose listing and test use only the user name and
                ' password; the mask is still reset to free text.
                layoutGPSApplicationID.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutGPSApplicationID.Text = "User Name"
                txtAppId.Properties.Mask.EditMask = ""
                txtAppId.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
            End If
        End If
    End Sub

    Private Sub cboGPSProvider_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGPSProvider.SelectedIndexChanged
        ' A grid listed for the previous provider no longer matches the selection, so it is hidden
        ' until cmdListVehicles runs again.
        Me.layoutVehicles.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Me.mIsDirty = True
    End Sub

    ''' <summary>
    ''' Validates the inputs, asks the selected provider's client for its vehicles and shows them in
    ''' griVehcle. Every branch maps its own records onto the same four string columns, id, rego,
    ''' name and note, which the grid view's columns match by name, and then sets captions to suit.
    ''' </summary>
    Private Sub cmdListVehicles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdListVehicles.Click
        ' The outer handler catches failures during validation; the inner one catches provider and
        ' parsing errors and shows them with a warning icon.
        Try
            ' Checks run in the order provider, user name, password; the first failure shows a
            ' message, focuses its control and stops.
            If Me.cboGPSProvider.EditValue Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select a GPS Provider")
                Me.cboGPSProvider.Focus()
                Exit Sub
            End If
            If Me.txtGPSUsername.Text.Trim.Length = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please enter User Name")
                Me.txtGPSUsername.Focus()
                Exit Sub
            End If
            If Me.txtGPSPassword.Text.Trim.Length = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please enter Password")
                Me.txtGPSPassword.Focus()
                Exit Sub
            End If
            Try
                Dim dt As DataTable = New DataTable
                dt.Columns.Add("id", GetType(String))
                dt.Columns.Add("rego", GetType(String))
                dt.Columns.Add("name", GetType(String))
                dt.Columns.Add("note", GetType(String))
                ' Ungroups rego on every run, because the EziwayGPS branch groups by that column
                ' and the setting would otherwise carry over to another provider's list.
                Me.vwVehicles.Columns("rego").GroupIndex = -1
                Me.layoutVehicles.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Dim item As GPSProviderItem = CType(Me.cboGPSProvider.EditValue, GPSProviderItem)

                Dim gpsProvider As Aldatec.Library.DAL.GPSProvider.GPSProviderType = Aldatec.Library.DAL.GPSProvider.getGPSProviderByID(item.GPSProviderID)

                ' A provider type with no branch below, such as DataInTrans, binds the empty
                ' table.
                If gpsProvider = Aldatec.Library.DAL.GPSProvider.GPSProviderType.NavmanWireless Then
                    Dim navman As Allocate365.GPSIntegration.clsNavmanWireless = New Allocate365.GPSIntegration.clsNavmanWireless(Me.txtGPSUsername.Text.Trim, Me.txtGPSPassword.Text.Trim)

                    Dim devices As List(Of Allocate365.GPSIntegration.OnlineAVL2.VehicleInfo) = navman.getDevices()
                    If devices IsNot Nothing Then
                        For Each obj As Allocate365.GPSIntegration.OnlineAVL2.VehicleInfo In devices
                            Dim row As DataRow = dt.NewRow
                            row("id") = obj.VehicleId.ToString()
                            row("rego") = obj.Registration
                            row("name") = obj.DisplayName
                            If obj.Notes IsNot Nothing Then
                                ' Converts LF line endings to CRLF for display; a Nothing note is
                                ' stored unchanged.
                                row("note") = obj.Notes.Replace(vbLf, vbCrLf)
                            Else
                                row("note") = obj.Notes
                            End If
                            dt.Rows.Add(row)
                        Next
                    End If
                    Me.vwVehicles.Columns("id").Caption = "Vehicle Id"
                    Me.vwVehicles.Columns("rego").Caption = "Rego"
                    vwVehicles.Columns("note").Visible = True
                ElseIf gpsProvider = Aldatec.Library.DAL.GPSProvider.GPSProviderType.Track365 Then
                    ' Track365 needs the application ID; CInt below throws on text that is not a
                    ' number, and the inner handler shows that message.
                    If Me.txtAppId.Text.Trim.Length = 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Please enter Application ID")
                        Me.txtAppId.Focus()
                        Exit Sub
                    End If
                    ' Unlike the other branches, the user name and password are passed untrimmed.
                    Dim track As Allocate365.GPSIntegration.clsTrack365Rest = New Allocate365.GPSIntegration.clsTrack365Rest(CInt(Me.txtAppId.Text), Me.txtGPSUsername.Text, Me.txtGPSPassword.Text)

                    Dim lstObjUser As List(Of Allocate365.GPSIntegration.User) = track.getAllUsers
                    If lstObjUser IsNot Nothing Then
                        For Each objUser As Allocate365.GPSIntegration.User In lstObjUser
                            ' Users without devices are skipped, and only the first device's IMEI
                            ' is shown, so a user with three devices still gives one row.
                            If objUser.devices IsNot Nothing AndAlso objUser.devices.Count > 0 Then
                                Dim row As DataRow = dt.NewRow
                                row("id") = objUser.username
                                row("rego") = objUser.devices(0).imei
                                row("name") = objUser.name
                                dt.Rows.Add(row)
                            End If
                        Next
                    End If

                    Me.vwVehicles.Columns("id").Caption = "User Name"
                    Me.vwVehicles.Columns("rego").Caption = "IMEI"
                    vwVehicles.Columns("note").Visible = False
                    track = Nothing

                ElseIf gpsProvider = Aldatec.Library.DAL.GPSProvider.GPSProviderType.AVL Then
                    ' Online AVL
                    Dim track365 As Allocate365.GPSIntegration.FleetLocateAU.clsFleetLocateAU = New Allocate365.GPSIntegration.FleetLocateAU.clsFleetLocateAU(CInt(Me.txtAppId.Text.Trim), Me.txtGPSUsername.Text.Trim, Me.txtGPSPassword.Text.Trim)

                    ' For AVL, the ID box holds the account ID and was converted with CInt without
                    ' an emptiness check, so an empty box throws and the inner handler shows the
                    ' error.
                    Dim lstObjAssets As List(Of Allocate365.GPSIntegration.FleetLocateAU.Asset) = track365.getAssets
                    If lstObjAssets IsNot Nothing Then
                        For Each objAsset As Allocate365.GPSIntegration.FleetLocateAU.Asset In lstObjAssets
                            Dim row As DataRow = dt.NewRow
                            row("id") = objAsset.id.ToString()
                            row("rego") = objAsset.serial
                            row("name") = objAsset.name
                            If objAsset.notes IsNot Nothing Then
                                row("note") = objAsset.notes.Replace(vbLf, vbCrLf)
                            Else
                                row("note") = objAsset.notes
                            End If
                            dt.Rows.Add(row)
                        Next
                    End If
                    Me.vwVehicles.Columns("id").Caption = "Id"
                    Me.vwVehicles.Columns("rego").Caption = "Serial"
                    vwVehicles.Columns("note").Visible = True
                ElseIf gpsProvider = Aldatec.Library.DAL.GPSProvider.GPSProviderType.EziwayGPS Then
                    'Ezi Way GPS
                    Dim iEzi As Allocate365.GPSIntegration.EziwayTech.clsEziwayTech = New Allocate365.GPSIntegration.EziwayTech.clsEziwayTech(Me.txtGPSUsername.Text.Trim, Me.txtGPSPassword.Text.Trim)
                    Dim lstDevice As List(Of Allocate365.GPSIntegration.EziwayTech.Device) = iEzi.getAllDevices
                    If lstDevice IsNot Nothing Then
                        For Each objDevice As Allocate365.GPSIntegration.EziwayTech.Device In lstDevice
                            Dim row As DataRow = dt.NewRow
                            ' The device group goes into the rego column, so the grid can group by
                            ' it below.
                            row("id") = objDevice.imei.ToString()
                            row("name") = objDevice.name
                            row("rego") = objDevice.group
                            dt.Rows.Add(row)
                        Next
                    End If
                    Me.vwVehicles.Columns("id").Caption = "IMEI"
                    Me.vwVehicles.Columns("rego").Visible = True
                    vwVehicles.Columns("note").Visible = False

                    ' Groups rows by device group; the groups are expanded after binding so the
                    ' rows are visible.
                    Me.vwVehicles.Columns("rego").GroupIndex = 0
                    Me.vwVehicles.Columns("rego").Caption = "Group"
                End If
                ' Binding happens after the captions and grouping are set; ExpandAllGroups is
                ' called only after binding, once the grouped rows exist.
                Me.griVehcle.DataSource = dt
                If gpsProvider = Aldatec.Library.DAL.GPSProvider.GPSProviderType.EziwayGPS Then vwVehicles.ExpandAllGroups()
                Me.layoutVehicles.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

            Catch ex1 As Exception
                XtraMessageBox.Show(ex1.Message, "GPS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "GPS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the typed credentials against the selected provider and reports success or failure in
    ''' a message box, without saving anything. The vehicle grid is hidden first, and the same
    ''' validation as cmdListVehicles runs in the same order.
    ''' </summary>
    Private Sub btnTestGPSConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestGPSConnection.Click
        Try
            Me.layoutVehicles.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            If Me.cboGPSProvider.EditValue Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select a GPS Provider")
                Me.cboGPSProvider.Focus()
                Exit Sub
            End If
            If Me.txtGPSUsername.Text.Trim.Length = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please enter User Name")
                Me.txtGPSUsername.Focus()
                Exit Sub
            End If
            If Me.txtGPSPassword.Text.Trim.Length = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please enter Password")
                Me.txtGPSPassword.Focus()
                Exit Sub
            End If
            Try

                Dim item As GPSProviderItem = CType(Me.cboGPSProvider.EditValue, GPSProviderItem)
                Dim gpsProvider As Aldatec.Library.DAL.GPSProvider.GPSProviderType = Aldatec.Library.DAL.GPSProvider.getGPSProviderByID(item.GPSProviderID)
                ' NavmanWireless reports only pass or fail, with no reason text.
                If gpsProvider = Aldatec.Library.DAL.GPSProvider.GPSProviderType.NavmanWireless Then
                    If Allocate365.GPSIntegration.clsNavmanWireless.TestGPSConnection(Me.txtGPSUsername.Text.Trim, Me.txtGPSPassword.Text.Trim) = True Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Connect to {0} successfully !", item.ProviderName), "GPS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Connect to {0} FAILED", item.ProviderName), "GPS", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                ElseIf gpsProvider = Aldatec.Library.DAL.GPSProvider.GPSProviderType.Track365 Then
                    If Me.txtAppId.Text.Trim.Length = 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Please enter Application ID")
                        Me.txtAppId.Focus()
                        Exit Sub
                    End If
                    ' Success here means only that the client was constructed with the parsed ID;
                    ' Integer.Parse throws on non-numeric text, which the inner handler shows as
                    ' an error.
                    Dim track As New Allocate365.GPSIntegration.clsTrack365Rest(Integer.Parse(Me.txtAppId.Text), Me.txtGPSUsername.Text, Me.txtGPSPassword.Text)
                    DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Connect to {0} successfully !", item.ProviderName), "GPS", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ElseIf gpsProvider = Aldatec.Library.DAL.GPSProvider.GPSProviderType.DataInTrans Then
                    Dim err As String = ""
                    ' err is included in the failure message to give the provider's reason.
                    If Allocate365.GPSIntegration.clsDataInTrans.TestGPSConnection(Me.txtGPSUsername.Text.Trim, Me.txtGPSPassword.Text.Trim, err) = True Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Connect to {0} successfully !", item.ProviderName), "GPS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Connect to {0} FAILED: {1}", item.ProviderName, err), "GPS", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

                ElseIf gpsProvider = Aldatec.Library.DAL.GPSProvider.GPSProviderType.AVL Then
                    Dim err As String = ""
                    ' For AVL, the untrimmed ID text is passed as a string rather than converted,
                    ' as it is in cmdListVehicles.
                    If Allocate365.GPSIntegration.FleetLocateAU.clsFleetLocateAU.TestGPSConnection(Me.txtAppId.Text, Me.txtGPSUsername.Text.Trim, Me.txtGPSPassword.Text.Trim, err) = True Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Connect to {0} successfully !", item.ProviderName), "GPS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Connect to {0} FAILED: {1}", item.ProviderName, err), "GPS", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                ElseIf gpsProvider = Aldatec.Library.DAL.GPSProvider.GPSProviderType.EziwayGPS Then
                    Dim err As String = ""
                    If Allocate365.GPSIntegration.EziwayTech.clsEziwayTech.TestGPSConnection(Me.txtGPSUsername.Text.Trim, Me.txtGPSPassword.Text.Trim, err) = True Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Connect to {0} successfully !", item.ProviderName), "GPS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Connect to {0} FAILED: {1}", item.ProviderName, err), "GPS", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            Catch ex As Exception
                ' Errors from the provider calls show under the caption "Test GPS", and those from
                ' validation under "Error".
                XtraMessageBox.Show(ex.Message, "Test GPS", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Private Classes"

    ''' <summary>
    ''' Dropdown entry pairing a provider ID with its display name; the -1 and empty defaults are
    ''' always replaced by the constructor.
    ''' </summary>
    Private Class GPSProviderItem
        Private _gpsProviderID As Integer = -1
        Private _providerName As String = String.Empty

        Public Sub New(ByVal gpsProviderID As Integer, ByVal providerName As String)
            Me._gpsProviderID = gpsProviderID
            Me._providerName = providerName
        End Sub
        ''' <summary>
        ''' The dropdown shows this text, so entries appear by provider name.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return _providerName
        End Function

        Public ReadOnly Property GPSProviderID() As Integer
            Get
                Return Me._gpsProviderID
            End Get
        End Property

        Public ReadOnly Property ProviderName() As String
            Get
                Return Me._providerName
            End Get
        End Property
    End Class

#End Region
   
End Class
