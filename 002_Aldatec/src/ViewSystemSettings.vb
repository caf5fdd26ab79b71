Imports DevExpress.XtraTab

''' <summary>
''' The system settings dialog: one page per ISetting control. A page loads when it is first shown;
''' OK saves every page (each saves only what was edited) and closes with OK, after which the caller
''' reloads the settings.
''' </summary>
Public Class ViewSystemSettings

    Private mSettings As Library.DAL.SystemSetting

    Private Sub ViewSystemSettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        mSettings = Library.DAL.SystemSetting.getFirstSetting()
        ensureTabLoaded(Tabs.SelectedTabPage)
    End Sub

    Private Sub Tabs_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles Tabs.SelectedPageChanged
        ensureTabLoaded(e.Page)
    End Sub

    Private Sub ensureTabLoaded(page As XtraTabPage)
        If mSettings Is Nothing OrElse page Is Nothing OrElse page.Controls.Count = 0 Then Return
        Dim uc As ISetting = TryCast(page.Controls(0), ISetting)
        If uc IsNot Nothing Then uc.InitMe(mSettings)
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        For Each page As XtraTabPage In Tabs.TabPages
            Dim uc As ISetting = TryCast(page.Controls(0), ISetting)
            If uc IsNot Nothing Then uc.save()
        Next
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
