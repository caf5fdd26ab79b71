' Edits the general system settings (company details, logo and the attachment storage location,
' either a shared folder or SharePoint) as one page of a settings host. The host is expected to
' call InitMe first, which fills the controls once from a DAL.SystemSetting, then read isDirty and
' call save. Control change handlers raise a shared dirty flag that loading clears again. The
' SharePoint connection is stored on its own through Attachment.DAL.FileLocations.Sharepoint when
' Connect or Disconnect is clicked, apart from the general save.
Imports System.IO
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.Errors
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient
Imports _365

Public Class ctrSettingGeneral
    Implements ISetting

    ''' <summary>
    ''' The settings object passed to InitMe; the load reads from it, and the save falls back to its
    ''' Logo bytes when no new logo file was chosen.
    ''' </summary>
    Private mSetting As DAL.SystemSetting
    ''' <summary>
    ''' Set only after a successful InitMe, so the page loads once and save does nothing before
    ''' that.
    ''' </summary>
    Private mIsLoaded As Boolean = False
    Private mIsDirty As Boolean = False

    ''' <summary>
    ''' A Nothing argument leaves mIsLoaded False, so a later call with real settings can still
    ''' load.
    ''' </summary>
    Public Sub InitMe(settings As DAL.SystemSetting) Implements ISetting.InitMe

        If mIsLoaded Then Exit Sub
        If settings Is Nothing Then Exit Sub

        mSetting = settings

        'Load system settings
        LoadSystemSettings()
        mIsLoaded = True
        ' Filling the text boxes raises the change handlers, which set the flag, so it is cleared
        ' after loading.
        mIsDirty = False
    End Sub

    Public ReadOnly Property isDirty As Boolean Implements ISetting.isDirty
        Get
            Return mIsDirty
        End Get
    End Property

    ''' <summary>
    ''' Does nothing until loaded and edited, so the host can call it for every page.
    ''' </summary>
    Public Sub save() Implements ISetting.save
        If Not mIsLoaded Then Exit Sub
        If Not mIsDirty Then Exit Sub

        UpdateSystemSettings()
    End Sub

    Private Sub LoadSystemSettings()
        Try
            If mSetting IsNot Nothing Then


                txtPhone.Text = mSetting.Phone
                txtFax.Text = mSetting.Fax
                txtEmail.Text = mSetting.Email
                txtURL.Text = mSetting.URL
                ' The stored type is used directly as the list index, where 0 means shared folder
                ' and any other value means SharePoint.
                cboFileLocationTypes.SelectedIndex = mSetting.FileLocationType
                txtAttachmentLocation.Text = mSetting.AttachmentLocation
                ' Called explicitly so the layout matches the stored type even when setting
                ' SelectedIndex raised no change event.
                cboFileLocationTypes_SelectedIndexChanged(cboFileLocationTypes, Nothing)
                If mSetting.FileLocationType = Attachment.DAL.FileLocations.FileLocationTypes.Sharepoint Then
                    loadSharePointConfig()
                End If

                txtCompanyName.Text = mSetting.CompanyName
                txtAddress1.Text = mSetting.Address1
                txtAddress2.Text = mSetting.Address2
                txtABN.Text = mSetting.ABN
                txtACN.Text = mSetting.ACN
                ' A logo that fails to decode is skipped so the rest of the settings still load.
                Try

                    If mSetting.Logo IsNot Nothing Then
                        picLogo.Image = New System.Drawing.Bitmap(New MemoryStream(mSetting.Logo))
                    End If
                Catch ex As Exception
                    'Ignore
                End Try

            End If

            ' Clears the flag that the text assignments and the location handler raised during
            ' loading.
            mIsDirty = False
        Catch ex As Exception
            LogError.Write("System error loading system settings.", "Loading system settings - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Button1)
        End Try
    End Sub

    Private Sub loadSharePointConfig()
        'load sharepoints info

        Try
            ' Reads the stored SharePoint values from the database of the active connection. Any
            ' failure is swallowed, so the fields stay as they were.
            Dim ss = New Attachment.DAL.FileLocations.Sharepoint(GlobalApp.ActiveConnection.ConnectionString)
            txtSiteName.Text = ss.sitename
            txtSharepointFolder.Text = ss.folder
            ' The disconnect option is shown only while a refresh token is stored. Disconnect
            ' clears the token, which hides it again.
            If ss.refreshtoken.Length > 0 Then
                loDisConnect.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Else
                loDisConnect.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If
        Catch Ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Checks stop at the first failure, so with an empty phone the fax error is not refreshed.
    ''' Each passed field has its old error cleared.
    ''' </summary>
    Private Function IsFormValid() As Boolean

        If (txtPhone.Text.Length < 1) Then
            DxErrorProvider1.SetError(txtPhone, "Phone number required.")
            Return False
        Else
            DxErrorProvider1.SetError(txtPhone, String.Empty)
        End If

        If txtFax.Text.Length < 1 Then
            DxErrorProvider1.SetError(txtFax, "Fax number required.")
            Return False
        Else
            DxErrorProvider1.SetError(txtFax, String.Empty)
        End If


        Return True

    End Function

    Private Sub UpdateSystemSettings()
        Try
            ' An invalid form leaves mIsDirty True, so the host's next save tries again.
            If Not IsFormValid() Then Exit Sub

            'Get Logo
            Dim imgData() As Byte

            ' A logo file picked in this session is read fresh; otherwise the stored bytes are
            ' saved unchanged.
            If txtFilename.Text.Length > 0 AndAlso System.IO.File.Exists(txtFilename.Text) Then
                Try
                    Dim fs As New FileStream(txtFilename.Text, FileMode.Open, FileAccess.Read)
                    ' VB arrays take an upper bound, so a 2048-byte file gives indices 0 to 2047.
                    ReDim imgData(fs.Length - 1)
                    fs.Read(imgData, 0, fs.Length)
                    fs.Close()
                Catch ex As Exception
                    LogError.Write("System error reading the logo selected.", "Reading the logo selected - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Button1)
                    ' A logo that cannot be read stops the whole save, and none of the text fields
                    ' are written.
                    Exit Sub
                End Try
            Else
                'Existing Data 
                imgData = mSetting.Logo
            End If

            ' Only ABN and ACN are trimmed. The combo index is saved as the location type,
            ' matching the mapping used on load.
            DAL.SystemSetting.save_Setting_General(txtCompanyName.Text, txtAddress1.Text, txtAddress2.Text, txtPhone.Text, txtFax.Text, txtEmail.Text, txtABN.Text.Trim(), txtURL.Text, txtAttachmentLocation.Text, imgData, cboFileLocationTypes.SelectedIndex, txtACN.Text.Trim())
            mIsDirty = False

        Catch ex As Exception
            LogError.Write("System error saving system settings.", "Saving system settings - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Button1)
        Finally
            ' Restores the cursor whether the save worked or failed.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnBrowseLogo_Click(sender As Object, e As EventArgs) Handles btnBrowseLogo.Click

        Dim dlg As New OpenFileDialog
        dlg.Filter = "Image|*.gif;*.jpeg;*.jpg;*.bmp;*.tiff|All Files|*.*"

        If dlg.ShowDialog = DialogResult.OK Then
            ' A file that can't be read as an image is reported and not taken as the logo.
            Try
                ' A file that fails to open or decode leaves txtFilename and the dirty flag
                ' unchanged.
                Using ifile As New FileStream(dlg.FileName, FileMode.Open, FileAccess.Read), picked As Image = Image.FromStream(ifile)
                    ' A copy: an image read from a stream needs that stream open while it is drawn.
                    picLogo.Image = New Bitmap(picked)
                End Using
            Catch ex As Exception
                LogError.Write("System error reading the logo selected.", "Reading the logo selected - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Button1)
                Exit Sub
            End Try
            ' The path is kept so UpdateSystemSettings reads the file again when saving.
            txtFilename.Text = dlg.FileName

            mIsDirty = True
        End If
    End Sub

    ''' <summary>
    ''' Any edit in these boxes marks the page for saving.
    ''' </summary>
    Private Sub _TextChanged(sender As Object, e As EventArgs) Handles txtCompanyName.TextChanged, txtAddress1.TextChanged, txtAddress2.TextChanged, txtPhone.TextChanged, txtFax.TextChanged, txtEmail.TextChanged, txtURL.TextChanged, txtAttachmentLocation.TextChanged, txtACN.TextChanged, txtABN.TextChanged
        mIsDirty = True
    End Sub

    Private Sub cboFileLocationTypes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFileLocationTypes.SelectedIndexChanged
        mIsDirty = True
        ' Index 0 shows the folder path and hides the SharePoint fields and disconnect. Any other
        ' index shows the SharePoint fields, and loadSharePointConfig decides the disconnect
        ' visibility.
        If cboFileLocationTypes.SelectedIndex = 0 Then
            'Shared File 
            lofolder.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            lositename.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            losharepointFolder.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            cmdConnectFolder.Text = "Test Connection to the folder"
            loDisConnect.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Else
            'Sharepoint location 
            lofolder.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            lositename.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            losharepointFolder.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            cmdConnectFolder.Text = "Connect to Sharepoint"
            loadSharePointConfig()
        End If
    End Sub

    Private Sub cmdConnectFolder_Click(sender As Object, e As EventArgs) Handles cmdConnectFolder.Click

        If cboFileLocationTypes.SelectedIndex = 0 Then
            'File Location type 
            If txtAttachmentLocation.Text.Trim().Length = 0 Then
                DxErrorProvider1.SetError(txtAttachmentLocation, "Please enter the server shared folder")
                txtAttachmentLocation.Focus()
                Exit Sub
            Else
                'Try connect the folder 
                Try
                    ' Exists only shows the folder can be seen; creating and deleting a scratch
                    ' subfolder proves it can be written.
                    If Not IO.Directory.Exists(txtAttachmentLocation.Text) Then
                        XtraMessageBox.Show("Cannot access the folder: " & txtAttachmentLocation.Text, "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    Else
                        ' The forward slash is accepted by Windows path APIs alongside
                        ' backslashes.
                        Dim tmpNewSubfolder = txtAttachmentLocation.Text & "/newdolfer"
                        IO.Directory.CreateDirectory(tmpNewSubfolder)
                        IO.Directory.Delete(tmpNewSubfolder)
                        XtraMessageBox.Show("Connect to : " & txtAttachmentLocation.Text & " successfully!", "Ok", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If


                Catch ex As Exception
                    XtraMessageBox.Show(ex.Message, "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

            End If
        Else
            'Sharepoint Location type 
            If txtSiteName.Text.Trim().Length = 0 Then
                DxErrorProvider1.SetError(txtSiteName, "Please enter the sharepoint site name")
                txtSiteName.Focus()
                Exit Sub
            ElseIf txtSharepointFolder.Text.Trim().Length = 0 Then
                ' An empty folder defaults to "SOLMETIA" and is written back into the box, so the
                ' saved value is visible.
                txtSharepointFolder.Text = "SOLMETIA"

            End If
            Try
                Dim shs = New Attachment.DAL.FileLocations.Sharepoint(GlobalApp.ActiveConnection.ConnectionString)
                shs.folder = txtSharepointFolder.Text.Trim()
                shs.sitename = txtSiteName.Text.Trim()
                ' Settings are stored only when Connect returns True. A False result shows no
                ' message and saves nothing.
                If shs.Connect Then
                    shs.save()
                    XtraMessageBox.Show("Connect to sharepoint successfully!", "Connect", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    loDisConnect.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                End If
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try


        End If
    End Sub

    Private Sub txtAttachmentLocation_EditValueChanged(sender As Object, e As EventArgs) Handles txtAttachmentLocation.EditValueChanged
        ' Typing a new path clears the error set by the connection test.
        DxErrorProvider1.SetError(txtAttachmentLocation, "", DevExpress.XtraEditors.DXErrorProvider.ErrorType.None)
        mIsDirty = True

    End Sub

    ''' <summary>
    ''' Also handles the SharePoint folder box, and clears only the site name error in either case.
    ''' </summary>
    Private Sub txtSiteName_EditValueChanged(sender As Object, e As EventArgs) Handles txtSiteName.EditValueChanged, txtSharepointFolder.EditValueChanged
        DxErrorProvider1.SetError(txtSiteName, "", DevExpress.XtraEditors.DXErrorProvider.ErrorType.None)
        mIsDirty = True
    End Sub

    Private Sub cmdDiscconect_Click(sender As Object, e As EventArgs) Handles cmdDiscconect.Click
        Try
            ' Needs a Yes to go on; any other answer leaves the stored connection as it is.
            If XtraMessageBox.Show("Are you sure want to disconnect SOLMETIA with the sharepoint?" & vbCrLf & "File cannot be uploaded or downloaded if you disconnect the connection", "Disconnect", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                Dim shs = New Attachment.DAL.FileLocations.Sharepoint(GlobalApp.ActiveConnection.ConnectionString)
                ' Empty token and site id stop any SharePoint use; the empty token also keeps the
                ' disconnect option hidden on the next load.
                shs.refreshtoken = ""
                shs.siteid = ""
                shs.save()
                loDisConnect.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
