Imports DevExpress.XtraEditors
Imports Aldatec.Library

''' <summary>
''' The current user's saved views (grid layouts) of one screen. Save stores the screen's layout
''' under the name typed (over the view of that name when there is one); a chosen view can be
''' applied through ApplyGridLayoutSub, deleted, shared, or made the screen's default.
''' </summary>
Public Class SaveUserViewDialog

    ''' <summary>
    ''' Called by Apply with the chosen view's layout and id; this dialog always passes filterIDs as
    ''' an empty string.
    ''' </summary>
    Public Delegate Sub ApplyGridLayoutDelegate(ByVal layout As String, ByVal userViewID As Integer, ByVal filterIDs As String)

    ''' <summary>
    ''' The UserSetting column of each screen's default view, in FormIDs order.
    ''' </summary>
    Private Shared ReadOnly DefaultViewFields As String() = {"UserViewID", "SupplierAssetViewId", "PMScheduleAssetViewId", "PMScheduleListViewId", "MaintenaceAlertViewId"}

    ''' <summary>
    ''' The layout handed in by the screen; Save writes this same text, whatever name it is saved
    ''' under.
    ''' </summary>
    Private ReadOnly m_layout As String
    Private ReadOnly m_formID As FormIDs
    ''' <summary>
    ''' The view to select when the list loads; after a save it becomes the saved view's id.
    ''' </summary>
    Private m_viewID As Integer

    Public Property ApplyGridLayoutSub As ApplyGridLayoutDelegate

    Public Sub New(ByVal layout As String, ByVal userViewID As Integer, ByVal formID As FormIDs)
        InitializeComponent()
        m_layout = layout
        m_viewID = userViewID
        m_formID = formID
    End Sub

    Private ReadOnly Property SelectedViewID As Integer
        Get
            ' 0 when nothing is selected; every button that acts on a view returns when this is 0
            ' or less.
            Return If(lstViews.SelectedIndex < 0, 0, CInt(lstViews.SelectedValue))
        End Get
    End Property

    Private Sub SaveUserViewDialog_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Apply is enabled only if the delegate was set before the dialog loads.
        btnApply.Enabled = ApplyGridLayoutSub IsNot Nothing
        LoadViews()
    End Sub

    Private Sub LoadViews()
        lstViews.DataSource = UserViewExtended.getViewNamesByFormId(GlobalApp.UsUserID, m_formID)
        ' Selecting by id makes the list open on the current view, or on the one just saved.
        lstViews.SelectedValue = m_viewID
    End Sub

    Private Sub lstViews_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstViews.SelectedIndexChanged
        If lstViews.SelectedIndex >= 0 Then txtViewName.Text = lstViews.GetItemText(lstViews.SelectedIndex)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Dim name As String = txtViewName.Text.Trim()
        If name = "" Then
            XtraMessageBox.Show("Please enter a name for the view.", "Save View", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Try
            ' A name this user already used on this screen overwrites that view; otherwise a new
            ' view is inserted, and any non-zero result of the insert counts as failure.
            Dim id As Integer = UserViewExtended.SelectViewIDByName(GlobalApp.UsUserID, name, m_formID)
            If id > 0 Then
                UserView.UpdateUserView(id, name, m_layout, GlobalApp.UsUserID, m_formID)
            ElseIf UserView.InsertUserView(name, m_layout, GlobalApp.UsUserID, Now, Nothing, id, m_formID) <> 0 Then
                XtraMessageBox.Show("The view was not saved.", "Save View", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            ' The found id, or whatever the insert call left in id, becomes the view selected when
            ' the list reloads.
            m_viewID = id
            LoadViews()
        Catch ex As Exception
            ' On error the list is not reloaded, and the error goes to LogError.
            Library.Errors.LogError.Write("System error saving the view.", "The view was not saved due to a system error.", "Please check the error below and try again.", ex)
        End Try
    End Sub

    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnApply.Click
        If SelectedViewID <= 0 Then Return
        ' The layout is read by id at this moment, so it is the stored one, not the layout the
        ' dialog was opened with.
        ApplyGridLayoutSub.Invoke(UserView.getViewLayout(SelectedViewID), SelectedViewID, String.Empty)
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        If SelectedViewID <= 0 Then Return
        If XtraMessageBox.Show("Delete the view " & txtViewName.Text & "?", "Delete View", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        UserView.DeleteUserView(SelectedViewID)
        LoadViews()
    End Sub

    Private Sub btnShare_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShare.Click
        If SelectedViewID <= 0 Then Return
        Using f As New frmShareUserLayout(SelectedViewID)
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDefault.Click
        If SelectedViewID <= 0 Then Return
        ' The FormIDs value indexes DefaultViewFields, so it must be 0 to 4: a value of 2 picks
        ' PMScheduleAssetViewId.
        UserSetting.Save_UserSettingDefaultView(GlobalApp.UsUserID, SelectedViewID, DefaultViewFields(m_formID))
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

End Class
