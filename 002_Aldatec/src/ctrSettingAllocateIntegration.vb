' Edits the Allocate365 integration settings: a check box that turns the connection on or off and
' a text box for the database name. InitMe copies both values from a SystemSetting once, and the
' change handlers then mark the panel dirty. save writes the values only after loading and only
' when something changed. The test button tries a connection to the typed name and shows a wait
' form while it runs.
Imports Aldatec.Library.DAL
Imports Aldatec.Library.Errors
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports Aldatec.Library

Public Class ctrSettingAllocateIntegration
    Implements ISetting

    ''' <summary>
    ''' Set once by InitMe, so later InitMe calls return without reloading and save does nothing
    ''' before the first load.
    ''' </summary>
    Dim mIsLoaded As Boolean = False
    Private mIsDirty As Boolean = False
    Public ReadOnly Property isDirty As Boolean Implements ISetting.isDirty
        Get
            Return mIsDirty
        End Get
    End Property
    Public Sub InitMe(settings As SystemSetting) Implements ISetting.InitMe
        If mIsLoaded Then Exit Sub
        If settings Is Nothing Then Exit Sub

        LoadSystemSettings(settings)
        mIsLoaded = True
        ' Writing the check box and text box during loading raises their change handlers, which
        ' set mIsDirty to True, so it is cleared here after loading.
        mIsDirty = False
    End Sub

    Public Sub save() Implements ISetting.save
        If Not mIsLoaded Then Exit Sub
        If Not mIsDirty Then Exit Sub

        ' The name is saved only while the check box is ticked. For example, unticked with
        ' "SalesDB" in the box saves False and an empty name.
        SystemSetting.saveAllocateIntegration(chkConnect365.Checked, CStr(IIf(chkConnect365.Checked, txtAllocate365DBName.Text.Trim(), "")))

        mIsDirty = False
    End Sub

    Private Sub LoadSystemSettings(info As SystemSetting)
        Try
            chkConnect365.Checked = info.isConnect2Allocate365
            txtAllocate365DBName.Text = info.Allocate365DBName

        Catch ex As Exception
            LogError.Write("System error loading system settings.", "Loading system settings - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub


    Private Sub chkConnect365_CheckedChanged(sender As Object, e As EventArgs) Handles chkConnect365.CheckedChanged
        ' Any change clears an error shown next to the name box, and the name and test controls
        ' are enabled only while the connection is ticked.
        Me.DxErrorProvider1.SetError(txtAllocate365DBName, "")
        txtAllocate365DBName.Enabled = chkConnect365.Checked
        cmdTestAllocate365.Enabled = chkConnect365.Checked
        mIsDirty = True
    End Sub

    Private Sub txtAllocate365DBName_EditValueChanged(sender As Object, e As EventArgs) Handles txtAllocate365DBName.EditValueChanged
        Me.DxErrorProvider1.SetError(txtAllocate365DBName, "")
        mIsDirty = True
    End Sub

    Private Sub cmdTestAllocate365_Click(sender As Object, e As EventArgs) Handles cmdTestAllocate365.Click
        Try
            ' An empty or whitespace-only name returns without a message or a wait form.
            If Me.txtAllocate365DBName.Text.Trim().Length = 0 Then Exit Sub

            If Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()
            SplashScreenManager1.SetWaitFormDescription("Connecting to " + Me.txtAllocate365DBName.Text + " ....")
            ' If the connection fails, this throws, and the Catch shows the exception message
            ' instead of the success box.
            Aldatec.Library.DAL.SystemSettingsExtended.TestCnn(Me.txtAllocate365DBName.Text)
            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()

            DevExpress.XtraEditors.XtraMessageBox.Show("Connect to " + Me.txtAllocate365DBName.Text + " successfully !", "Test Connection", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Test Connection", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Every close is guarded by IsSplashFormVisible, so the form is not closed twice after
            ' the success or Catch paths.
            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
        End Try
    End Sub

End Class
