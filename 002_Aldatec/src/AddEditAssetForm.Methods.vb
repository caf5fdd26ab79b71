' Supports an asset add/edit form: it fills lookup lists for asset type, make, model and supplier,
' copies a stored asset into the editors, checks the required fields, and builds an Asset object
' back from the editor values for saving. Alongside that it fills the asset's jobs and fuel-log
' grids and opens job and fuel-log editors, reloading the matching grid after one confirms with
' OK. The shared state is m_ID, the asset's key, which drives loading, the detail grids and the
' child dialogs, and the editor controls, which LoadAsset writes and getCurrentObject reads back
' using the same conventions. LoadModelByMake reads the current make selection, so the model list
' only follows whatever make is chosen when it runs. Most methods catch exceptions, log them
' through LogError.Write and fall back to Nothing or False.
Imports DevExpress.XtraGrid.Views.Grid
Imports Aldatec.Library.NewSecurity
Imports Aldatec.Library
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports Aldatec.Library.Errors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports Aldatec.Library.Forms
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraGauges.Win.Gauges.State
Imports DevExpress.XtraGrid

Partial Public Class AddEditAssetForm
    Inherits XtraForm

#Region " Methods "

    ''' <summary>
    ''' Starts from the stored record when m_ID is positive, otherwise a new Asset, and overwrites
    ''' its fields from the editors; on any exception it logs and returns Nothing, so callers must
    ''' check for Nothing before saving.
    ''' </summary>
    Private Function getCurrentObject() As Aldatec.Library.Asset
        Try

            Dim obj As Aldatec.Library.Asset = Nothing
            If m_ID > 0 Then
                obj = Aldatec.Library.Asset.GetObject(m_ID)
            Else
                obj = New Aldatec.Library.Asset
            End If

            ' Empty make or model combos are saved as -1 and an empty year as 0, rather than as
            ' missing values.
            Dim makeID As Integer = -1
            Dim modelID As Integer = -1
            Dim assetYear As Integer = 0

            If cboMake.EditValue IsNot Nothing Then
                makeID = CInt(cboMake.EditValue)
            End If

            If cboModel.EditValue IsNot Nothing Then
                modelID = CInt(cboModel.EditValue)
            End If

            If Not String.IsNullOrEmpty(txtYear.Text) Then
                ' Integer.TryParse writes 0 on failure, so text such as "20x4" is saved as year 0
                ' instead of raising an error.
                Integer.TryParse(txtYear.Text, assetYear)
            End If

            ' Health is stored as the combo's position, the same index LoadAsset puts back into
            ' the combo and the gauge; with no selection SelectedIndex is -1.
            obj.HealthStatus = cboHealthStatus.SelectedIndex
            obj.OutOfService = chkOutOfService.Checked
            obj.Archived = chkArchived.Checked
            ' IsFormValid rejects an empty asset type, so after validation this converts the
            ' MachineID value member set in LoadAssetType.
            obj.MachineID = CInt(cboAssetType.EditValue)
            obj.AssetID = txtAsset.Text
            obj.MakeID = makeID
            obj.ModelID = modelID
            obj.Year = assetYear
            obj.Capacity = txtCapacity.Text
            obj.Reading = spReading.Value
            obj.SecondReading = spSecondReading.Value
            obj.Rego = txtRego.Text
            obj.Serial = txtSerial.Text
            ' Description is overwritten with an empty string on every save.
            obj.Description = ""
            obj.GPSIdentifier = txtGPS.Text
            ' Date.MinValue is the "no date" marker LoadAsset writes, so a blank purchase date
            ' leaves the object's existing PurchaseDate untouched.
            If datePurchase.DateTime <> Date.MinValue Then obj.PurchaseDate = datePurchase.DateTime
            ' IsNumeric guards Double.Parse, so non-numeric or blank cost text becomes 0 instead
            ' of throwing.
            If Not String.IsNullOrEmpty(txtPurchaseCost.Text) AndAlso
                IsNumeric(txtPurchaseCost.Text) Then
                obj.PurchaseCost = Double.Parse(txtPurchaseCost.Text)
            Else
                obj.PurchaseCost = 0
            End If
            ' Warranty dates are only assigned when the editor holds a value, so on an existing
            ' asset a cleared editor leaves the stored date as it was.
            If dateWarrantyStart.EditValue IsNot Nothing Then obj.WarrantyStart = dateWarrantyStart.DateTime
            If dateWarrantyFinish.EditValue IsNot Nothing Then obj.WarrantyFinish = dateWarrantyFinish.DateTime
            obj.UpdatedBy = GlobalApp.UsUserID
            obj.LastUpdated = Now
            ' IDAsset 0 marks a record not yet saved, so creator and creation time are stamped
            ' only once and later updates only touch UpdatedBy and LastUpdated.
            If obj.IDAsset = 0 Then
                obj.AddedBy = GlobalApp.UsUserID
                obj.DateAdded = Now
            End If
            If cboSupplier.EditValue IsNot Nothing Then
                obj.SupplierID = cboSupplier.EditValue
            Else
                obj.SupplierID = Nothing
            End If
            obj.OperatorDriver = txtOperator.Text
            obj.RegisteredEntity = txtRegistered.Text
            ' Tags are kept as the label editor's value turned into a string, or an empty string
            ' when no label is chosen.
            Dim assetTags As String = ""
            If cboLabels.EditValue IsNot Nothing Then
                assetTags = cboLabels.EditValue.ToString()
            End If
            obj.AssetTags = assetTags
            Return obj
        Catch ex As Exception
            LogError.Write("System error getting asset details.",
                           "Getting asset details - operation was interrupted due to a system error.",
                           "Please check the error below and try again.", ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Initialization.
    ''' </summary>
    Private Sub DoInitialization()

        Try

            ' Grid columns bind to data columns by these names; EditJobDetails also reads the
            ' "JobID" cell by name, so a rename here or in the job data breaks both display and
            ' editing.
            colIconStatus.FieldName = "StatusIcon"
            colIconWarning.FieldName = "WarningIcon"
            colJobID.FieldName = "JobID"
            colJobPriorityID.FieldName = "JobPriorityID"
            colStatusCode.FieldName = "StatusCode"
            colStartDate.FieldName = "DTSDate"
            colStartTime.FieldName = "DTSTime"
            colTypeCode.FieldName = "TypeCode"
            colAsset.FieldName = "Asset"
            colDescription.FieldName = "Description"
            colReference.FieldName = "Reference"
            colPriorityDescription.FieldName = "PriorityDescription"

        Catch ex As Exception
            LogError.Write("System error initializing form.",
                          "Initializing form - operation was interrupted due to a system error.",
                          "Please check the error below and try again.", ex)
        End Try

    End Sub


    ''' <summary>
    ''' Validates the form data.
    ''' </summary>
    Private Function IsFormValid() As Boolean
        ' Earlier error icons are cleared first, so only the first failing field below is flagged;
        ' each check returns at once and switches to the General Details tab so the icon is
        ' visible.
        DxErrorProvider1.ClearErrors()

        'asset type
        If cboAssetType.EditValue Is Nothing Then
            tabcJobs.SelectedTabPage = tabpGeneralDetails
            cboAssetType.Focus()
            DxErrorProvider1.SetError(cboAssetType, "Please select an asset type.")
            Return False
        End If

        'Asset

        If txtAsset.Text.Trim.Length = 0 Then
            tabcJobs.SelectedTabPage = tabpGeneralDetails
            DxErrorProvider1.SetError(txtAsset, "You must set asset id value!")
            Return False
        End If

        'make
        If cboMake.EditValue Is Nothing Then
            tabcJobs.SelectedTabPage = tabpGeneralDetails
            DxErrorProvider1.SetError(cboMake, "You must select a make!")
            Return False
        End If

        'model
        If cboModel.EditValue Is Nothing Then
            tabcJobs.SelectedTabPage = tabpGeneralDetails
            DxErrorProvider1.SetError(cboModel, "You must select a model!")
            Return False
        End If

        If cboSupplier.EditValue Is Nothing Then
            tabcJobs.SelectedTabPage = tabpGeneralDetails
            DxErrorProvider1.SetError(cboSupplier, "Please select a supplier")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Loads the asset types for selection.
    ''' </summary>
    Private Sub LoadAssetType()
        Try
            ' The MachineID value member is what getCurrentObject converts with CInt and what
            ' LoadAsset assigns back.
            cboAssetType.Properties.DataSource = Aldatec.Library.Machine.getAll()
            cboAssetType.Properties.ValueMember = "MachineID"
            cboAssetType.Properties.DisplayMember = "MachineName"
        Catch ex As Exception
            LogError.Write("System error loading asset type.",
                           "Loading asset type - operation was interrupted due to a system error.",
                           "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads make data source.
    ''' </summary>
    Private Sub LoadMake()
        Try
            cboMake.Properties.DataSource = Library.Make.getAll()
            ' NameOf keeps the bound member names in step with the Make properties if they are
            ' renamed.
            cboMake.Properties.ValueMember = NameOf(Library.Make.MakeID)
            cboMake.Properties.DisplayMember = NameOf(Library.Make.MakeName)
        Catch ex As Exception
            LogError.Write("System error loading make data source.",
                           "Loading make data source was interrupted due to a system error.",
                           "Please check the error below and try again.", ex)
        End Try
    End Sub

    Private Sub LoadSupplier()
        Try
            ' SupplierID is the value getCurrentObject stores and LoadAsset restores through
            ' EditValue.
            cboSupplier.Properties.DataSource = Library.DAL.Supplier.SelectAllSupplier()
            cboSupplier.Properties.ValueMember = NameOf(Library.DAL.Supplier.SupplierID)
            cboSupplier.Properties.DisplayMember = NameOf(Library.DAL.Supplier.Name)
        Catch ex As Exception
            LogError.Write("System error loading supplier data source.",
                           "Loading supplier data source was interrupted due to a system error.",
                           "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads model by a given make.
    ''' </summary>
    Private Sub LoadModelByMake()
        Try
            ' With no make chosen, 0 is passed as the make filter; this must run again after the
            ' make changes for the model list to match it.
            Dim selectMakeID As Integer = 0
            If cboMake.EditValue IsNot Nothing Then
                selectMakeID = CInt(cboMake.EditValue)
            End If
            cboModel.Properties.DataSource = Library.Model.getAll(selectMakeID)
            cboModel.Properties.ValueMember = NameOf(Library.Model.ModelID)
            cboModel.Properties.DisplayMember = NameOf(Library.Model.ModelName)
        Catch ex As Exception
            LogError.Write("System error loading model data source.",
                           "Loading model data source was interrupted due to a system error.",
                           "Please check the error below and try again.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads asset.
    ''' </summary>
    Private Function LoadAsset() As Boolean
        Try

            ' Returns False for a new asset (m_ID 0) or a record that is not found, True once the
            ' editors are filled, and False after logging an exception.
            If m_ID = 0 Then
                Return False
            End If

            Dim asset As Library.Asset = Library.Asset.GetObject(m_ID)
            If asset Is Nothing Then Return False
            Dim healthIndex = asset.HealthStatus
            ' A negative stored health is clamped to 0, so the combo and the gauge state always
            ' get a usable index, e.g. -1 shows the first entry.
            If healthIndex < 0 Then healthIndex = 0
            cboHealthStatus.SelectedIndex = healthIndex

            ' The first indicator of the state gauge mirrors the health index.
            Dim ins As StateIndicatorComponent = StateIndicatorGauge1.Indicators(0)
            ins.StateIndex = healthIndex

            cboAssetType.EditValue = asset.MachineID
            txtAsset.Text = asset.AssetID
            cboMake.EditValue = asset.MakeID
            cboModel.EditValue = asset.ModelID
            ' A missing year shows as blank text, which getCurrentObject then saves as 0.
            If asset.Year.HasValue Then txtYear.Text = CStr(asset.Year.Value) Else txtYear.Text = ""
            chkOutOfService.Checked = asset.OutOfService
            ' Archived is read through .Value, so a record with no Archived value throws here; the
            ' Catch logs it and the method returns False.
            chkArchived.Checked = asset.Archived.Value
            txtCapacity.Text = asset.Capacity
            ' Reading is only set when present, so a null Reading leaves spReading with its
            ' previous value.
            spSecondReading.Value = asset.SecondReading
            If asset.Reading.HasValue Then spReading.Value = asset.Reading.Value
            txtRego.Text = asset.Rego
            txtSerial.Text = asset.Serial
            txtGPS.Text = asset.GPSIdentifier
            If asset.PurchaseDate.HasValue Then
                datePurchase.DateTime = asset.PurchaseDate.Value
            Else
                ' Date.MinValue stands for "no purchase date" and is skipped by getCurrentObject,
                ' so a missing date round-trips unchanged.
                datePurchase.DateTime = Date.MinValue
            End If
            If asset.PurchaseCost.HasValue Then txtPurchaseCost.EditValue = asset.PurchaseCost Else txtPurchaseCost.EditValue = Nothing
            ' Warranty editors are only written when a date exists, otherwise they keep whatever
            ' they held before.
            If asset.WarrantyStart.HasValue Then dateWarrantyStart.DateTime = asset.WarrantyStart.Value
            If asset.WarrantyFinish.HasValue Then dateWarrantyFinish.DateTime = asset.WarrantyFinish.Value
            If asset.SupplierID.HasValue Then cboSupplier.EditValue = asset.SupplierID Else cboSupplier.EditValue = Nothing
            txtOperator.Text = asset.OperatorDriver
            txtRegistered.Text = asset.RegisteredEntity
            cboLabels.EditValue = asset.AssetTags

            ' The portfolio tab is shown only when the setting is on, ExternalRefID is above 0 and
            ' a matching machine config record exists; every other case hides it.
            If GlobalApp.Settings.isConnect2Allocate365 AndAlso asset.ExternalRefID.HasValue AndAlso asset.ExternalRefID.Value > 0 Then
                Dim assetI365Data = Allocate365.Library.DAL.SupplierMachineConfig.SelectSupplierMachineConfig(asset.ExternalRefID.Value)
                If assetI365Data IsNot Nothing Then
                    tabPortfolio.PageVisible = True
                    LoadPortfolio(asset.ExternalRefID.Value)
                Else
                    tabPortfolio.PageVisible = False
                End If
            Else
                tabPortfolio.PageVisible = False
            End If

            Return True

        Catch ex As Exception
            LogError.Write("System error loading asset details.",
                           "Loading asset details - operation was interrupted due to a system error.",
                           "Please check the error below and try again.", ex)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Loads the jobs connected with this asset.
    ''' </summary>
    Private Sub LoadDetail_Jobs()

        Try

            ' Without view permission on jobs, the Jobs tab is hidden instead of filled.
            If NewSecurity.Security.HasViewPermission("Job", 0) Then

                ' The dataset is disposed at the end of the Using block; the grid keeps the
                ' separate DataTable produced by the helper.
                Using ds As DataSet = Aldatec.Library.Job.SelectAll_ByIDAsset(m_ID)

                    Dim dt As DataTable = Nothing

                    ' The grid is rebound only when the helper reports success; otherwise it keeps
                    ' its previous data.
                    If GridExUtils.LoadJobsInsideGridViewData(ds, dt) Then
                        ' Clearing DataMember makes the grid bind to the table itself, not to a
                        ' named member left over from an earlier binding.
                        gcJobs.DataMember = Nothing
                        gcJobs.DataSource = dt
                    End If

                End Using

            Else
                tabpJobs.PageVisible = False
            End If

        Catch ex As Exception
            LogError.Write("System error loading asset jobs.",
                           "Loading asset jobs. - operation was interrupted due to a system error.",
                           "Please check the error below and try again.", ex)
        End Try

    End Sub


    ''' <summary>
    ''' Switches the form to viewing: the listed editors become read-only, and the health gauge
    ''' indicator and btnUpdate are disabled.
    ''' </summary>
    Public Sub SetViewOnly()
        cboAssetType.Properties.ReadOnly = True
        txtAsset.Properties.ReadOnly = True
        cboMake.Properties.ReadOnly = True
        cboModel.Properties.ReadOnly = True
        txtYear.Properties.ReadOnly = True
        txtCapacity.Properties.ReadOnly = True
        spReading.Properties.ReadOnly = True
        spSecondReading.Properties.ReadOnly = True
        txtRego.Properties.ReadOnly = True
        txtSerial.Properties.ReadOnly = True
        chkArchived.Properties.ReadOnly = True
        chkOutOfService.Properties.ReadOnly = True
        datePurchase.Properties.ReadOnly = True
        txtPurchaseCost.Properties.ReadOnly = True
        dateWarrantyStart.Properties.ReadOnly = True
        dateWarrantyFinish.Properties.ReadOnly = True
        txtGPS.Properties.ReadOnly = True
        cboSupplier.Properties.ReadOnly = True
        txtOperator.Properties.ReadOnly = True
        txtRegistered.Properties.ReadOnly = True

        StateIndicatorGauge1.Indicators(0).Enabled = False
        btnUpdate.Enabled = False
    End Sub

    ''' <summary>
    ''' Edits selected job details.
    ''' </summary>
    Private Sub EditJobDetails(ByVal sender As Object)

        Try

            ' The wait cursor is reset in Finally, which also runs on each early Exit Sub inside
            ' the Try.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' The sender may be a GridControl, whose main view is used, or a GridView; any other
            ' sender, or a view with no selected rows, ends the method.
            Dim oGridControl As GridControl = TryCast(sender, GridControl)
            Dim oGridView As GridView = Nothing

            If oGridControl Is Nothing Then
                oGridView = TryCast(sender, GridView)
                If oGridView Is Nothing OrElse oGridView.SelectedRowsCount = 0 Then Exit Sub
            Else
                oGridView = TryCast(oGridControl.MainView, GridView)
                If oGridView Is Nothing OrElse oGridView.SelectedRowsCount = 0 Then Exit Sub
            End If

            Dim oGridViewDataSource As DataTable = TryCast(oGridView.GridControl.DataSource, DataTable)
            ' Requires the grid to be bound to a DataTable that has rows.
            If oGridViewDataSource Is Nothing OrElse (oGridViewDataSource IsNot Nothing AndAlso oGridViewDataSource.Rows.Count = 0) Then Exit Sub
            Dim selectedRows() As Integer = oGridView.GetSelectedRows()
            Dim jobID As Integer = 0

            ' Opens one non-modal job window for each selected row whose JobID parses, is nonzero
            ' and loads; for example, three such rows open three windows, and each close triggers
            ' AddEditJobFormClosed.
            For Each iRow As Integer In selectedRows
                If Integer.TryParse(CStr(oGridView.GetRowCellValue(iRow, "JobID")), jobID) AndAlso jobID <> 0 Then
                    Dim obj = Library.Job.GetObject(jobID)

                    If obj IsNot Nothing Then

                        ' The view and row index are passed to frmJob together with the job ID.
                        Dim frm As New frmJob(jobID, frmJob.Operation.Edit, oGridView, iRow)
                        AddHandler frm.FormClosed, AddressOf AddEditJobFormClosed
                        frm.Show()
                    End If
                End If
            Next

        Catch ex As Exception
            LogError.Write("System error loading jobs.",
                           "Jobs were not loaded due to a system error.",
                           "Please check the error below and try again.", ex)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub AddEditJobFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        Try
            Dim frm As frmJob = TryCast(sender, frmJob)
            If frm Is Nothing Then Exit Sub
            ' Jobs are reloaded only when the job form closed with OK and reports a job date other
            ' than DateTime.MinValue.
            If frm.DialogResult = System.Windows.Forms.DialogResult.OK Then
                Dim jobDate As DateTime = frm.GetJobDate
                If jobDate <> DateTime.MinValue Then LoadDetail_Jobs()
            End If

        Catch ex As Exception
            LogError.Write("System error reloading asset jobs.",
                           "Reloading asset jobs - operation was interrupted due to a system error.",
                           "Please check the error below and try again.", ex)
        End Try
    End Sub

    Private Sub ViewAssetReadingHistory()
        ' An unsaved asset (m_ID 0) has no history; the dialog is modal and disposed after it
        ' closes, and no Try guards it, so errors propagate to the caller.
        If m_ID = 0 Then Exit Sub

        Dim objForm As New ViewAssetReadingHistory(m_ID)
        objForm.ShowDialog()
        objForm.Dispose()
    End Sub

    Private Function CreateFuelLogDataSource() As DataTable
        Try
            ' LoadDetail_Logs fills this table with ImportRow, which matches columns by name, so a
            ' name that differs from the query's column leaves that field empty in the grid.
            Dim dt As New DataTable("FuelLog")

            dt.Columns.Add(New DataColumn("AssetFuelLogID", GetType(Integer)))
            dt.Columns.Add(New DataColumn("FuelDate", GetType(Date)))
            dt.Columns.Add(New DataColumn("LastReading", GetType(Double)))
            dt.Columns.Add(New DataColumn("CurrentReading", GetType(Double)))
            dt.Columns.Add(New DataColumn("ReadingCalc", GetType(Double)))
            dt.Columns.Add(New DataColumn("Litres", GetType(Double)))
            dt.Columns.Add(New DataColumn("TotalCost", GetType(Double)))
            dt.Columns.Add(New DataColumn("FuelBrandName", GetType(String)))
            dt.Columns.Add(New DataColumn("FuelTypeName", GetType(String)))
            Return dt
        Catch ex As Exception
            LogError.Write("System error creating job note data source.",
                           "Creating job note data source - operation was interrupted due to a system error.",
                           "Please check the error below and try again.", ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Loads the asset's fuel logs.
    ''' </summary>
    Private Sub LoadDetail_Logs()
        Try

            If NewSecurity.Security.HasViewPermission("FuelLog", 0) Then

                ' Reuses the table already bound to the grid, clearing its rows, and only builds a
                ' new one on the first load; if that fails, nothing is shown.
                Dim dt As DataTable = TryCast(gcFuelLog.DataSource, DataTable)

                If dt Is Nothing Then
                    dt = CreateFuelLogDataSource()
                    If dt Is Nothing Then Exit Sub
                End If

                dt.Rows.Clear()

                Using ds As DataSet = Library.AssetFuelLog.SelectAll_WithDetails(m_ID)

                    ' Rows are copied only when the query returns a first table with rows;
                    ' otherwise the grid shows the empty table.
                    If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count <> 0 Then

                        For Each dr As DataRow In ds.Tables(0).Rows
                            dt.ImportRow(dr)
                        Next

                    End If

                End Using

                gcFuelLog.DataSource = dt
                ' Column widths are refitted after every reload so they follow the new content.
                gvFuelLog.BestFitColumns()
            Else
                tabpFuelLog.PageVisible = False
            End If
        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write("System error loading job note details.",
                           "Job note details were not loaded.",
                           "Please check the error below and try again.", ex)
        End Try
    End Sub


    ''' <summary>
    ''' Adds an asset fuel log.
    ''' </summary>
    Private Sub AddFuelLog()

        Try

            Dim dt As DataTable = TryCast(gcFuelLog.DataSource, DataTable)
            If dt Is Nothing Then dt = CreateFuelLogDataSource()

            ' The add dialog is modal and scoped by Using; the fuel-log grid is reloaded only when
            ' it closes with OK.
            Using FuelLogForm As New AddEditAssetFuelLogForm(AddEditAssetFuelLogForm.Operation.Add, m_ID)
                If FuelLogForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    LoadDetail_Logs()
                End If
            End Using

            dt.Dispose()
            dt = Nothing

        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write("System error adding a new asset fuel log.",
                           "Adding a new asset fuel log - operation was interrupted due to a system error.",
                           "Please check the error below and try again.", ex)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Edit asset fuel log.
    ''' </summary>
    Private Sub EditFuelLog()

        Try

            ' Only the first selected row is handled, because Exit For ends the loop after one
            ' pass; e.g. with rows 4 and 7 selected only row 4 is edited.
            Dim selectedRows() As Integer = gvFuelLog.GetSelectedRows()
            If selectedRows.Length > 0 Then
                Dim assetFuelLogID As Integer = 0
                For Each iRow As Integer In selectedRows
                    ' A missing or unparsable ID leaves assetFuelLogID at 0, and the row is
                    ' skipped without opening a dialog.
                    Integer.TryParse(CStr(gvFuelLog.GetRowCellValue(iRow, "AssetFuelLogID")), assetFuelLogID)
                    If assetFuelLogID > 0 Then

                        Using fuelLogForm As New AddEditAssetFuelLogForm(AddEditAssetFuelLogForm.Operation.Edit, m_ID, assetFuelLogID)
                            If fuelLogForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                LoadDetail_Logs()
                            End If
                        End Using
                    End If
                    Exit For
                Next
            End If

        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write("System error editing asset fuel log.",
                           "Editing asset fuel log - operation was interrupted due to a system error.",
                           "Please check the error below and try again.", ex)
        End Try
    End Sub
#End Region
End Class
