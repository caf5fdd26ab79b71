Imports Aldatec.Library

''' <summary>
''' The user's preferences: the layout of the job tabs and the saved view the job grid opens with.
''' Save stores them and closes with OK; the main window then applies them.
''' </summary>
Public Class ManageUserSettings

    Private m_setting As UserSetting

    Private Sub ManageUserSettings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        m_setting = UserSetting.CurrentUserSettings()
        If m_setting Is Nothing Then m_setting = New UserSetting With {.UserID = GlobalApp.UsUserID}
        cboLayout.Properties.Items.AddRange([Enum].GetNames(GetType(AldatecMain.JobLayout)))
        cboLayout.SelectedIndex = m_setting.BookingLayout
        cboView.Properties.DataSource = UserViewExtended.getViewNamesByFormId(GlobalApp.UsUserID, FormIDs.Main)
        cboView.EditValue = m_setting.UserViewID
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Try
            m_setting.BookingLayout = Math.Max(0, cboLayout.SelectedIndex)
            m_setting.UserViewID = If(IsNumeric(cboView.EditValue), CInt(cboView.EditValue), 0)
            UserSetting.Save(m_setting, GlobalApp.UsUserID)
            DialogResult = DialogResult.OK
            Close()
        Catch ex As Exception
            Library.Errors.LogError.Write("System error saving the preferences.", "The preferences were not saved due to a system error.", "Please check the error below and try again.", ex)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

End Class
