' Code-behind for the asset add/edit dialog. The Load handler sets mIsLoading, applies permissions
' to buttons and attachments, fills the lookup lists, then picks add or edit mode from m_ID: 0
' hides the tabs that need a saved record, and any other value loads the asset, its jobs, fuel
' logs and attachments. Toolbar, grid and tab events route to helper methods such as
' LoadDetail_Logs, EditFuelLog and SaveMe. The label token editor reads mIsLoading so that its
' popup only opens after loading has finished.
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.DAL
Imports Aldatec.Library.Errors

Partial Public Class AddEditAssetForm
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Delegate type for a "was saved" notification that passes the saved record's Id and
    ''' MachineID.
    ''' </summary>
    Public Delegate Sub IWasSavedEventHandler(Id As Integer, MachineID As Integer)

    Private Sub DeleteFuelLog()
        Try
            Dim rowHandles() As Integer = Me.gvFuelLog.GetSelectedRows

            ' An empty selection does nothing. Only the first selected row is handled, because the
            ' loop exits after one pass.
            If rowHandles.Length > 0 Then
                Dim fuelLogID As Integer = 0
                For Each rowHandle As Integer In rowHandles
                    ' If the cell value cannot be parsed, fuelLogID becomes 0, and the row is
                    ' skipped without a prompt.
                    Integer.TryParse(gvFuelLog.GetRowCellValue(rowHandle, "AssetFuelLogID"), fuelLogID)
                    If fuelLogID > 0 Then
                        ' Choosing No returns before anything is read or deleted.
                        If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to delete selected fuel log?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
                        ' The log is fetched again so that a row already removed elsewhere gets
                        ' the error below instead of a delete call.
                        Dim fuelLog = AssetFuelLog.GetObject(fuelLogID)
                        If fuelLog IsNot Nothing Then
                            AssetFuelLog.delete(fuelLog.AssetFuelLogID)
                            ' The grid is reloaded so the deleted row disappears from it.
                            LoadDetail_Logs()
                        Else
                            XtraMessageBox.Show("Fuel log does not exist! An error occurred!", "Delete fuel log", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        End If
                    End If
                    Exit For
                Next
            End If

        Catch ex As System.Exception
            LogError.Write("System error deleting fuel log.", "Deleting fuel log - operation was interrupted due to a system error.", "Please check the error below and try again.", ex)
        End Try
    End Sub

    Private Sub AddEditAssetForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' mIsLoading stays True for the whole load, so setting values on cboLabels does not
            ' open its popup. The Finally block resets it even if loading fails.
            mIsLoading = True
            Cursor.Current = Windows.Forms.Cursors.WaitCursor

            FileAttachment1.DisableShowHideFromOperator = True

            FileAttachment1.InitMe(GlobalApp.AttachmentLocation, GlobalApp.UsUserID, Utils.ConnectionString, GlobalApp.Settings.FileLocationType)
            FileAttachment1.SourceType = _365.Attachment.DAL.SourceType.Assets
            ' Attachment add and delete rights come from the "Attachment" permissions, separate
            ' from the asset's own rights.
            FileAttachment1.ApplySecurity2025(NewSecurity.Security.HasAddPermission("Attachment"), NewSecurity.Security.HasDeletePermission("Attachment"))

            btnAddAssetType.Enabled = NewSecurity.Security.HasAddPermission("AssetType")
            btnAddMake.Enabled = NewSecurity.Security.HasAddPermission("MakeModel")
            btnAddModel.Enabled = NewSecurity.Security.HasAddPermission("MakeModel")

            bbiAddFuelLog.Enabled = NewSecurity.Security.HasAddPermission("FuelLog")
            bbiDeleteFuelLog.Enabled = NewSecurity.Security.HasDeletePermission("FuelLog")

            ' Labels are loaded first. An exception from the label query is caught by this
            ' method's Catch.
            loadLabels()

            DoInitialization()
            ' The lookup lists are filled before LoadAsset so the asset's stored IDs can match
            ' items in the combos.
            LoadAssetType()
            LoadSupplier()
            LoadMake()

            ' m_ID = 0 means a new asset. Jobs, attachments and fuel logs need an existing asset
            ' ID, so their tabs are hidden.
            If m_ID = 0 Then 'Add asset

                tabPortfolio.PageVisible = False

                btnUpdate.Text = "&Add"
                Me.Text = "Add New Asset"
                tabpJobs.PageVisible = False
                tabpAttachments.PageVisible = False
                tabpFuelLog.PageVisible = False

                ' When a default supplier was supplied, the supplier combo is fixed to it and its
                ' dropdown button is removed.
                If Me.mDefaultSupplierID > 0 Then
                    cboSupplier.EditValue = mDefaultSupplierID
                    cboSupplier.Properties.ReadOnly = True 'disable changes
                    cboSupplier.Properties.Buttons.Clear()  'get rid of the combobutton
                End If

                ' Setting the index also raises cboHealthStatus_SelectedIndexChanged, which moves
                ' the gauge to the first state.
                cboHealthStatus.SelectedIndex = 0

            Else

                Dim sConnstr As String = SystemSettingsExtended.Allocate365Connection

                ' The portfolio tab and shared module are set up only when an Allocate365
                ' connection string is configured. An empty string leaves the tab in its designer
                ' state.
                If sConnstr.Length > 0 Then
                    tabPortfolio.PageVisible = True

                    Allocate365.Library.SharedModule.InitSharedModule(GlobalApp.ActiveConnection.ClientID, sConnstr)
                End If

                btnUpdate.Text = "&Update"
                Me.Text = "Edit Asset"
                btnAddAssetType.Visible = False

                'Chcek the security on opening this record
                If NewSecurity.Security.HasEditPermission("Asset") = False Then Me.SetViewOnly()

                LoadAsset()

                ' An existing asset's type cannot be changed here.
                cboAssetType.Properties.ReadOnly = True

                LoadDetail_Jobs()
                LoadDetail_Logs()

                ' The attachment control is bound to this asset ID before its files are loaded.
                FileAttachment1.SourceId = m_ID
                FileAttachment1.LoadAttachments(m_ID)

            End If

        Catch ex As System.Exception
            LogError.Write("System error loading asset.", "Loading Asset - operation was interrupted due to a system error.", "Please check the error below and try again.", ex)
        Finally
            mIsLoading = False
            Cursor.Current = Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        SaveMe()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnAddAssetType_Click(sender As Object, e As EventArgs) Handles btnAddAssetType.Click

        Dim frm As New AddEditAssetTypeForm

        ' The type list is reloaded before the new ID is selected, so the value exists in the
        ' list's data source.
        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            LoadAssetType()

            Dim newAt As Machine = frm.CurrentAssetType
            If newAt IsNot Nothing Then
                cboAssetType.EditValue = newAt.MachineID
            End If
        End If
    End Sub

    Private Sub btnAddMake_Click(sender As Object, e As EventArgs) Handles btnAddMake.Click
        Dim frm As New AddEditMakeModelForm

        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The model list is cleared because its items depend on the make. Setting
            ' cboMake.EditValue below raises lueMake_EditValueChanged, which loads the models for
            ' the new make.
            cboModel.Properties.DataSource = Nothing
            LoadMake()

            Dim newMake As Make = frm.CurrentMake
            If newMake IsNot Nothing Then
                cboMake.EditValue = newMake.MakeID
            End If
        End If
    End Sub

    Private Sub btnAddModel_Click(sender As Object, e As EventArgs) Handles btnAddModel.Click
        Try
            ' A model can only be added under a selected make. A value that is not an integer is
            ' ignored.
            If cboMake.EditValue Is Nothing Then Return
            Dim cMakeID As Integer = 0
            If Integer.TryParse(cboMake.EditValue, cMakeID) Then
                Dim frm As New AddEditMakeModelForm(cMakeID)
                If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' Only the model list is reloaded. The make selection stays the same.
                    LoadModelByMake()
                End If
            End If
        Catch ex As System.Exception
            LogError.Write("System error adding a new model.", "Adding a new model - operation was interrupted due to a system error.", "Please check the error below and try again.", ex)
        End Try
    End Sub

    Private Sub lueMake_EditValueChanged(sender As Object, e As EventArgs) Handles cboMake.EditValueChanged
        LoadModelByMake()
    End Sub

    Private Sub gvJobs_DoubleClick(sender As Object, e As EventArgs) Handles gvJobs.DoubleClick
        Me.EditJobDetails(sender)
    End Sub

    Private Sub tabcJobs_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabcJobs.SelectedPageChanged
        ' Each time a tab is selected its grid is reloaded: page index 1 shows fuel logs and page
        ' index 2 shows jobs. Other pages load nothing here.
        Select Case tabcJobs.SelectedTabPageIndex
            Case 1
                LoadDetail_Logs()
            Case 2
                LoadDetail_Jobs()
        End Select
    End Sub

    Private Sub hleViewHistory_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleViewHistory.OpenLink
        Me.ViewAssetReadingHistory()
    End Sub

    Private Sub bbiAddFuelLog_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddFuelLog.ItemClick
        Me.AddFuelLog()
    End Sub
    Private Sub bbiEditFuelLog_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditFuelLog.ItemClick
        Me.EditFuelLog()
    End Sub
    Private Sub bbiDeleteFuelLog_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteFuelLog.ItemClick
        Me.DeleteFuelLog()
    End Sub
    Private Sub bbiRefreshFuelLog_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefreshFuelLog.ItemClick
        Me.LoadDetail_Logs()
    End Sub

    Private Sub gvFuelLog_DoubleClick(sender As Object, e As EventArgs) Handles gvFuelLog.DoubleClick
        EditFuelLog()
    End Sub

    Private Sub cboHealthStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboHealthStatus.SelectedIndexChanged
        ' The gauge state follows the list position, so index 2 selects gauge state 2. The list
        ' order must match the gauge's state order.
        StateIndicatorGauge1.Indicators(0).StateIndex = cboHealthStatus.SelectedIndex
    End Sub

#Region "Label Control"

    ''' <summary>
    ''' Gives the lambda a concrete delegate type so it can be passed to BeginInvoke.
    ''' </summary>
    Delegate Sub TaskDelegate() 'have a delegate for the anonymous function on the begininvoke

    Private Sub cboLabels_MouseDown(sender As Object, e As MouseEventArgs) Handles cboLabels.MouseDown
        'TokenEdit Problem Workaround
        'Issue: Datasource does not have anything so when the user clicks the dropdown button, nothing happens.... BeginInvoke has to be called so the control can trigger the click calls and then
        'code added to add your own ShowPopup event.  Besides the MouseDown on the control because alot of users just click the control

        Me.BeginInvoke(New TaskDelegate(Sub()
                                            ' BeginInvoke runs this after the mouse message has
                                            ' been processed, so the popup opens after the control
                                            ' has handled the click itself.
                                            cboLabels.ShowPopup()
                                        End Sub))
    End Sub

    Private Sub cboLabels_EditValueChanged(sender As Object, e As EventArgs) Handles cboLabels.EditValueChanged
        'Fix for when selecting a label for assignment, after the user clicks the + sign, the list stays visible allowing them to select additional assignments.
        'Fix operates from assumption that if loading is complete, we should reshow the popup list for additional selection...
        If mIsLoading = False Then cboLabels.ShowPopup()
    End Sub

    Private Sub cboLabels_GotFocus(sender As Object, e As EventArgs) Handles cboLabels.GotFocus
        'TokenEdit Problem Workaround
        'Issue: Datasource does not have anything so when the user clicks the dropdown button, nothing happens.... BeginInvoke has to be called so the control can trigger the click calls and then
        'code added to add your own ShowPopup event.  Besides the MouseDown on the control because alot of users just click the control

        Me.BeginInvoke(New TaskDelegate(Sub()
                                            ' Queued the same way as the mouse handler, and also
                                            ' skipped while the form is loading.
                                            If mIsLoading = False Then cboLabels.ShowPopup()
                                        End Sub))
    End Sub

    Private Sub cboLabels_ValidateToken(sender As Object, e As DevExpress.XtraEditors.TokenEditValidateTokenEventArgs) Handles cboLabels.ValidateToken
        ' Every typed token is accepted, so the user can enter new labels that are not in the
        ' list.
        e.IsValid = True
    End Sub

    Private Sub loadLabels()
        ' The labels are fetched for this asset ID from the "AssetTags" source. This call sits
        ' outside the Try, so a failure here goes to the caller.
        Dim dt As DataTable = Library.DAL.TagUtils.getLabels(m_ID, "AssetTags")
        Try
            cboLabels.Properties.BeginUpdate()
            For Each dr As DataRow In dt.Rows
                ' The Label column is used as both the token's text and its value.
                cboLabels.Properties.Tokens.AddToken(dr("Label").ToString, dr("Label").ToString)
            Next
        Catch
            'Ignore errors
        Finally
            ' EndUpdate runs in Finally so that a failed row cannot leave the token list locked in
            ' update mode.
            cboLabels.Properties.EndUpdate()
        End Try
    End Sub

#End Region

#Region "Portfolio Assignments"
    ''' <summary>
    ''' Shows the portfolio assignments linked to an external reference ID, as read-only.
    ''' </summary>
    Private Sub LoadPortfolio(ExternalRefID As Integer)

        ' IDs of zero or below are ignored. If the control already shows this ID, the reload is
        ' skipped.
        If ExternalRefID <= 0 Then Exit Sub

        'Do we already have these portfolio assignments?
        If ctrPortfolio1.SourceId = ExternalRefID Then Exit Sub

        'Load in the portfolio control based on this external ID reference
        ctrPortfolio1.isReadOnly = True
        ' The control loads its data from the external reference ID. No second value is passed
        ' (String.Empty).
        ctrPortfolio1.InitFromSupplierMachineConfigID(ExternalRefID, String.Empty)

    End Sub
#End Region

End Class
