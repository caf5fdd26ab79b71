Partial Class AddEditAssetForm
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim State1 As DevExpress.XtraGauges.Core.Model.IndicatorState = New DevExpress.XtraGauges.Core.Model.IndicatorState()
        Dim State2 As DevExpress.XtraGauges.Core.Model.IndicatorState = New DevExpress.XtraGauges.Core.Model.IndicatorState()
        Dim State3 As DevExpress.XtraGauges.Core.Model.IndicatorState = New DevExpress.XtraGauges.Core.Model.IndicatorState()
        Dim State4 As DevExpress.XtraGauges.Core.Model.IndicatorState = New DevExpress.XtraGauges.Core.Model.IndicatorState()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(AddEditAssetForm))
        Me.tabcJobs = New DevExpress.XtraTab.XtraTabControl()
        Me.tabpGeneralDetails = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.dateWarrantyFinish = New DevExpress.XtraEditors.DateEdit()
        Me.txtRegistered = New DevExpress.XtraEditors.TextEdit()
        Me.datePurchase = New DevExpress.XtraEditors.DateEdit()
        Me.txtPurchaseCost = New DevExpress.XtraEditors.TextEdit()
        Me.cboSupplier = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtOperator = New DevExpress.XtraEditors.TextEdit()
        Me.dateWarrantyStart = New DevExpress.XtraEditors.DateEdit()
        Me.spSecondReading = New DevExpress.XtraEditors.SpinEdit()
        Me.cboLabels = New DevExpress.XtraEditors.TokenEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.bbiAddFuelLog = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditFuelLog = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteFuelLog = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshFuelLog = New DevExpress.XtraBars.BarButtonItem()
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.GaugeControl1 = New DevExpress.XtraGauges.Win.GaugeControl()
        Me.cboHealthStatus = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.StateIndicatorGauge1 = New DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorGauge()
        Me.StateIndicatorComponent1 = New DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorComponent()
        Me.chkOutOfService = New DevExpress.XtraEditors.CheckEdit()
        Me.chkArchived = New DevExpress.XtraEditors.CheckEdit()
        Me.txtYear = New DevExpress.XtraEditors.TextEdit()
        Me.btnAddModel = New DevExpress.XtraEditors.SimpleButton()
        Me.txtGPS = New DevExpress.XtraEditors.TextEdit()
        Me.btnAddMake = New DevExpress.XtraEditors.SimpleButton()
        Me.hleViewHistory = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.cboAssetType = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtSerial = New DevExpress.XtraEditors.TextEdit()
        Me.cboModel = New DevExpress.XtraEditors.LookUpEdit()
        Me.cboMake = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnAddAssetType = New DevExpress.XtraEditors.SimpleButton()
        Me.spReading = New DevExpress.XtraEditors.SpinEdit()
        Me.txtRego = New DevExpress.XtraEditors.TextEdit()
        Me.txtCapacity = New DevExpress.XtraEditors.TextEdit()
        Me.txtAsset = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tabpFuelLog = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.gcFuelLog = New DevExpress.XtraGrid.GridControl()
        Me.gvFuelLog = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colAssetFuelLogID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFuelDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLastReading = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCurrentReading = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReadingCalc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLitres = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTotalCost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFuelBrandName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFuelTypeName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabpJobs = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.gcJobs = New DevExpress.XtraGrid.GridControl()
        Me.gvJobs = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colIconStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepItemImageComboStatus = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.icJobGridStatus = New DevExpress.Utils.ImageCollection(Me.components)
        Me.colIconWarning = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepItemImageComboWarning = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.icJobGridWarning = New DevExpress.Utils.ImageCollection(Me.components)
        Me.colJobID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colJobPriorityID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStatusCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStartDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStartTime = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTypeCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAsset = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReference = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPriorityDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabpAttachments = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.FileAttachment1 = New _365.Attachment.ctrFileAttachment()
        Me.tabPortfolio = New DevExpress.XtraTab.XtraTabPage()
        Me.ctrPortfolio1 = New Aldatec.ctrPortfolio()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnUpdate = New DevExpress.XtraEditors.SimpleButton()
        Me.DxErrorProvider1 = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        CType(Me.tabcJobs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcJobs.SuspendLayout()
        Me.tabpGeneralDetails.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.dateWarrantyFinish.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateWarrantyFinish.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRegistered.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.datePurchase.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.datePurchase.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPurchaseCost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSupplier.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateWarrantyStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateWarrantyStart.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spSecondReading.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboLabels.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GaugeControl1.SuspendLayout()
        CType(Me.cboHealthStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateIndicatorGauge1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateIndicatorComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOutOfService.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkArchived.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtYear.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGPS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hleViewHistory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAssetType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSerial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboModel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMake.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spReading.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRego.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCapacity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAsset.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpFuelLog.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.gcFuelLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvFuelLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpJobs.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.gcJobs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvJobs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepItemImageComboStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icJobGridStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepItemImageComboWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icJobGridWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpAttachments.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        Me.tabPortfolio.SuspendLayout()
        CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabcJobs
        '
        Me.tabcJobs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabcJobs.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tabcJobs.AppearancePage.HeaderActive.Options.UseFont = True
        Me.tabcJobs.Location = New System.Drawing.Point(2, 3)
        Me.tabcJobs.Name = "tabcJobs"
        Me.tabcJobs.SelectedTabPage = Me.tabpGeneralDetails
        Me.tabcJobs.Size = New System.Drawing.Size(760, 665)
        Me.tabcJobs.TabIndex = 0
        Me.tabcJobs.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabpGeneralDetails, Me.tabpFuelLog, Me.tabpJobs, Me.tabpAttachments, Me.tabPortfolio})
        '
        'tabpGeneralDetails
        '
        Me.tabpGeneralDetails.Controls.Add(Me.PanelControl2)
        Me.tabpGeneralDetails.Name = "tabpGeneralDetails"
        Me.tabpGeneralDetails.Size = New System.Drawing.Size(758, 634)
        Me.tabpGeneralDetails.Text = "General Details"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.LayoutControl1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(758, 634)
        Me.PanelControl2.TabIndex = 0
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.dateWarrantyFinish)
        Me.LayoutControl1.Controls.Add(Me.txtRegistered)
        Me.LayoutControl1.Controls.Add(Me.datePurchase)
        Me.LayoutControl1.Controls.Add(Me.txtPurchaseCost)
        Me.LayoutControl1.Controls.Add(Me.cboSupplier)
        Me.LayoutControl1.Controls.Add(Me.txtOperator)
        Me.LayoutControl1.Controls.Add(Me.dateWarrantyStart)
        Me.LayoutControl1.Controls.Add(Me.spSecondReading)
        Me.LayoutControl1.Controls.Add(Me.cboLabels)
        Me.LayoutControl1.Controls.Add(Me.GaugeControl1)
        Me.LayoutControl1.Controls.Add(Me.chkOutOfService)
        Me.LayoutControl1.Controls.Add(Me.chkArchived)
        Me.LayoutControl1.Controls.Add(Me.txtYear)
        Me.LayoutControl1.Controls.Add(Me.btnAddModel)
        Me.LayoutControl1.Controls.Add(Me.txtGPS)
        Me.LayoutControl1.Controls.Add(Me.btnAddMake)
        Me.LayoutControl1.Controls.Add(Me.hleViewHistory)
        Me.LayoutControl1.Controls.Add(Me.cboAssetType)
        Me.LayoutControl1.Controls.Add(Me.txtSerial)
        Me.LayoutControl1.Controls.Add(Me.cboModel)
        Me.LayoutControl1.Controls.Add(Me.cboMake)
        Me.LayoutControl1.Controls.Add(Me.btnAddAssetType)
        Me.LayoutControl1.Controls.Add(Me.spReading)
        Me.LayoutControl1.Controls.Add(Me.txtRego)
        Me.LayoutControl1.Controls.Add(Me.txtCapacity)
        Me.LayoutControl1.Controls.Add(Me.txtAsset)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(978, 493, 336, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(754, 630)
        Me.LayoutControl1.TabIndex = 24
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'dateWarrantyFinish
        '
        Me.dateWarrantyFinish.EditValue = Nothing
        Me.dateWarrantyFinish.Location = New System.Drawing.Point(208, 517)
        Me.dateWarrantyFinish.Name = "dateWarrantyFinish"
        Me.dateWarrantyFinish.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.dateWarrantyFinish.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateWarrantyFinish.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateWarrantyFinish.Size = New System.Drawing.Size(157, 28)
        Me.dateWarrantyFinish.StyleController = Me.LayoutControl1
        Me.dateWarrantyFinish.TabIndex = 7
        '
        'txtRegistered
        '
        Me.txtRegistered.Location = New System.Drawing.Point(389, 570)
        Me.txtRegistered.Name = "txtRegistered"
        Me.txtRegistered.Properties.MaxLength = 100
        Me.txtRegistered.Size = New System.Drawing.Size(340, 28)
        Me.txtRegistered.StyleController = Me.LayoutControl1
        Me.txtRegistered.TabIndex = 7
        '
        'datePurchase
        '
        Me.datePurchase.EditValue = Nothing
        Me.datePurchase.Location = New System.Drawing.Point(25, 464)
        Me.datePurchase.Name = "datePurchase"
        Me.datePurchase.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.datePurchase.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.datePurchase.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.datePurchase.Size = New System.Drawing.Size(177, 28)
        Me.datePurchase.StyleController = Me.LayoutControl1
        Me.datePurchase.TabIndex = 1
        '
        'txtPurchaseCost
        '
        Me.txtPurchaseCost.EditValue = "0"
        Me.txtPurchaseCost.Location = New System.Drawing.Point(208, 464)
        Me.txtPurchaseCost.Name = "txtPurchaseCost"
        Me.txtPurchaseCost.Properties.DisplayFormat.FormatString = "n2"
        Me.txtPurchaseCost.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPurchaseCost.Properties.EditFormat.FormatString = "n2"
        Me.txtPurchaseCost.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPurchaseCost.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtPurchaseCost.Size = New System.Drawing.Size(157, 28)
        Me.txtPurchaseCost.StyleController = Me.LayoutControl1
        Me.txtPurchaseCost.TabIndex = 3
        '
        'cboSupplier
        '
        Me.cboSupplier.Location = New System.Drawing.Point(389, 464)
        Me.cboSupplier.Name = "cboSupplier"
        Me.cboSupplier.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSupplier.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SupplierID", "SupplierID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Name")})
        Me.cboSupplier.Properties.NullText = ""
        Me.cboSupplier.Size = New System.Drawing.Size(340, 28)
        Me.cboSupplier.StyleController = Me.LayoutControl1
        Me.cboSupplier.TabIndex = 2
        '
        'txtOperator
        '
        Me.txtOperator.Location = New System.Drawing.Point(389, 517)
        Me.txtOperator.Name = "txtOperator"
        Me.txtOperator.Properties.MaxLength = 100
        Me.txtOperator.Size = New System.Drawing.Size(340, 28)
        Me.txtOperator.StyleController = Me.LayoutControl1
        Me.txtOperator.TabIndex = 5
        '
        'dateWarrantyStart
        '
        Me.dateWarrantyStart.EditValue = Nothing
        Me.dateWarrantyStart.Location = New System.Drawing.Point(25, 517)
        Me.dateWarrantyStart.Name = "dateWarrantyStart"
        Me.dateWarrantyStart.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.dateWarrantyStart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateWarrantyStart.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateWarrantyStart.Size = New System.Drawing.Size(177, 28)
        Me.dateWarrantyStart.StyleController = Me.LayoutControl1
        Me.dateWarrantyStart.TabIndex = 5
        '
        'spSecondReading
        '
        Me.spSecondReading.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spSecondReading.Location = New System.Drawing.Point(434, 88)
        Me.spSecondReading.Name = "spSecondReading"
        Me.spSecondReading.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.spSecondReading.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.spSecondReading.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.spSecondReading.Properties.DisplayFormat.FormatString = "{0:#,##0}"
        Me.spSecondReading.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.spSecondReading.Properties.IsFloatValue = False
        Me.spSecondReading.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.spSecondReading.Properties.MaskSettings.Set("mask", "d")
        Me.spSecondReading.Size = New System.Drawing.Size(148, 28)
        Me.spSecondReading.StyleController = Me.LayoutControl1
        Me.spSecondReading.TabIndex = 80
        '
        'cboLabels
        '
        Me.cboLabels.Location = New System.Drawing.Point(16, 300)
        Me.cboLabels.MenuManager = Me.BarManager1
        Me.cboLabels.Name = "cboLabels"
        Me.cboLabels.Properties.CheckMode = DevExpress.XtraEditors.TokenEditCheckMode.Multiple
        Me.cboLabels.Properties.DeleteTokenOnGlyphClick = DevExpress.Utils.DefaultBoolean.[True]
        Me.cboLabels.Properties.EditMode = DevExpress.XtraEditors.TokenEditMode.Manual
        Me.cboLabels.Properties.Separators.AddRange(New String() {","})
        Me.cboLabels.Size = New System.Drawing.Size(566, 28)
        Me.cboLabels.StyleController = Me.LayoutControl1
        Me.cboLabels.TabIndex = 79
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAddFuelLog, Me.bbiEditFuelLog, Me.bbiDeleteFuelLog, Me.bbiRefreshFuelLog})
        Me.BarManager1.MaxItemId = 4
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar1.FloatLocation = New System.Drawing.Point(345, 252)
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAddFuelLog), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEditFuelLog), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDeleteFuelLog), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefreshFuelLog, True)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar1.Text = "Tools"
        '
        'bbiAddFuelLog
        '
        Me.bbiAddFuelLog.Caption = "Add"
        Me.bbiAddFuelLog.Id = 0
        Me.bbiAddFuelLog.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.bbiAddFuelLog.Name = "bbiAddFuelLog"
        '
        'bbiEditFuelLog
        '
        Me.bbiEditFuelLog.Caption = "Edit"
        Me.bbiEditFuelLog.Id = 1
        Me.bbiEditFuelLog.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiEditFuelLog.Name = "bbiEditFuelLog"
        '
        'bbiDeleteFuelLog
        '
        Me.bbiDeleteFuelLog.Caption = "Delete"
        Me.bbiDeleteFuelLog.Id = 2
        Me.bbiDeleteFuelLog.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiDeleteFuelLog.Name = "bbiDeleteFuelLog"
        '
        'bbiRefreshFuelLog
        '
        Me.bbiRefreshFuelLog.Caption = "Refresh"
        Me.bbiRefreshFuelLog.Id = 3
        Me.bbiRefreshFuelLog.ImageOptions.Image = My.Resources.Resources.Refresh_16
        Me.bbiRefreshFuelLog.Name = "bbiRefreshFuelLog"
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.CausesValidation = False
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(2, 2)
        Me.StandaloneBarDockControl1.Manager = Me.BarManager1
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(754, 27)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(763, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 706)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(763, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 706)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(763, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 706)
        '
        'GaugeControl1
        '
        Me.GaugeControl1.AutoLayout = False
        Me.GaugeControl1.Controls.Add(Me.cboHealthStatus)
        Me.GaugeControl1.Gauges.AddRange(New DevExpress.XtraGauges.Base.IGauge() {Me.StateIndicatorGauge1})
        Me.GaugeControl1.Location = New System.Drawing.Point(588, 35)
        Me.GaugeControl1.Name = "GaugeControl1"
        Me.GaugeControl1.Size = New System.Drawing.Size(150, 368)
        Me.GaugeControl1.TabIndex = 27
        '
        'cboHealthStatus
        '
        Me.cboHealthStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboHealthStatus.Location = New System.Drawing.Point(0, 0)
        Me.cboHealthStatus.Name = "cboHealthStatus"
        Me.cboHealthStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboHealthStatus.Properties.Items.AddRange(New Object() {"", "Red", "Orange", "Green"})
        Me.cboHealthStatus.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboHealthStatus.Size = New System.Drawing.Size(150, 28)
        Me.cboHealthStatus.StyleController = Me.LayoutControl1
        Me.cboHealthStatus.TabIndex = 7
        '
        'StateIndicatorGauge1
        '
        Me.StateIndicatorGauge1.Bounds = New System.Drawing.Rectangle(-39, 2, 227, 282)
        Me.StateIndicatorGauge1.Indicators.AddRange(New DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorComponent() {Me.StateIndicatorComponent1})
        Me.StateIndicatorGauge1.Name = "StateIndicatorGauge1"
        '
        'StateIndicatorComponent1
        '
        Me.StateIndicatorComponent1.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(124.0!, 124.0!)
        Me.StateIndicatorComponent1.Name = "stateIndicatorComponent4"
        Me.StateIndicatorComponent1.Size = New System.Drawing.SizeF(100.0!, 200.0!)
        Me.StateIndicatorComponent1.StateIndex = 3
        State1.Name = "State1"
        State1.ShapeType = CType(20, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        State2.Name = "State2"
        State2.ShapeType = CType(21, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        State3.Name = "State3"
        State3.ShapeType = CType(22, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        State4.Name = "State4"
        State4.ShapeType = CType(23, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.StateIndicatorComponent1.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {State1, State2, State3, State4})
        '
        'chkOutOfService
        '
        Me.chkOutOfService.Location = New System.Drawing.Point(16, 381)
        Me.chkOutOfService.Name = "chkOutOfService"
        Me.chkOutOfService.Properties.Caption = "Out of Service"
        Me.chkOutOfService.Size = New System.Drawing.Size(566, 22)
        Me.chkOutOfService.StyleController = Me.LayoutControl1
        Me.chkOutOfService.TabIndex = 26
        '
        'chkArchived
        '
        Me.chkArchived.Location = New System.Drawing.Point(16, 353)
        Me.chkArchived.Name = "chkArchived"
        Me.chkArchived.Properties.Caption = "Archived"
        Me.chkArchived.Size = New System.Drawing.Size(566, 22)
        Me.chkArchived.StyleController = Me.LayoutControl1
        Me.chkArchived.TabIndex = 25
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(16, 247)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Properties.Mask.EditMask = "n0"
        Me.txtYear.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtYear.Size = New System.Drawing.Size(270, 28)
        Me.txtYear.StyleController = Me.LayoutControl1
        Me.txtYear.TabIndex = 12
        '
        'btnAddModel
        '
        Me.btnAddModel.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.btnAddModel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAddModel.Location = New System.Drawing.Point(256, 194)
        Me.btnAddModel.Name = "btnAddModel"
        Me.btnAddModel.Size = New System.Drawing.Size(30, 28)
        Me.btnAddModel.StyleController = Me.LayoutControl1
        Me.btnAddModel.TabIndex = 10
        Me.btnAddModel.ToolTip = "Add new Model"
        '
        'txtGPS
        '
        Me.txtGPS.Location = New System.Drawing.Point(292, 247)
        Me.txtGPS.Name = "txtGPS"
        Me.txtGPS.Properties.MaxLength = 255
        Me.txtGPS.Size = New System.Drawing.Size(290, 28)
        Me.txtGPS.StyleController = Me.LayoutControl1
        Me.txtGPS.TabIndex = 25
        '
        'btnAddMake
        '
        Me.btnAddMake.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.btnAddMake.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAddMake.Location = New System.Drawing.Point(256, 141)
        Me.btnAddMake.Name = "btnAddMake"
        Me.btnAddMake.Size = New System.Drawing.Size(30, 28)
        Me.btnAddMake.StyleController = Me.LayoutControl1
        Me.btnAddMake.TabIndex = 7
        Me.btnAddMake.ToolTip = "Add new Make"
        '
        'hleViewHistory
        '
        Me.hleViewHistory.EditValue = "View History"
        Me.hleViewHistory.Location = New System.Drawing.Point(361, 88)
        Me.hleViewHistory.Name = "hleViewHistory"
        Me.hleViewHistory.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.hleViewHistory.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.hleViewHistory.Properties.Appearance.Options.UseBackColor = True
        Me.hleViewHistory.Properties.Appearance.Options.UseForeColor = True
        Me.hleViewHistory.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hleViewHistory.Size = New System.Drawing.Size(67, 28)
        Me.hleViewHistory.StyleController = Me.LayoutControl1
        Me.hleViewHistory.TabIndex = 22
        '
        'cboAssetType
        '
        Me.cboAssetType.Location = New System.Drawing.Point(16, 35)
        Me.cboAssetType.Name = "cboAssetType"
        Me.cboAssetType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboAssetType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MachineID", "Machine ID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MachineName", "Machine Name")})
        Me.cboAssetType.Properties.NullText = ""
        Me.cboAssetType.Size = New System.Drawing.Size(235, 28)
        Me.cboAssetType.StyleController = Me.LayoutControl1
        Me.cboAssetType.TabIndex = 1
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(292, 194)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.Properties.MaxLength = 100
        Me.txtSerial.Size = New System.Drawing.Size(290, 28)
        Me.txtSerial.StyleController = Me.LayoutControl1
        Me.txtSerial.TabIndex = 20
        '
        'cboModel
        '
        Me.cboModel.Location = New System.Drawing.Point(16, 194)
        Me.cboModel.Name = "cboModel"
        Me.cboModel.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboModel.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ModelID", "ModelID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ModelName", "Model Name")})
        Me.cboModel.Properties.NullText = ""
        Me.cboModel.Size = New System.Drawing.Size(234, 28)
        Me.cboModel.StyleController = Me.LayoutControl1
        Me.cboModel.TabIndex = 9
        '
        'cboMake
        '
        Me.cboMake.Location = New System.Drawing.Point(16, 141)
        Me.cboMake.Name = "cboMake"
        Me.cboMake.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboMake.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MakeID", "Make ID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MakeName", "Make Name")})
        Me.cboMake.Properties.NullText = ""
        Me.cboMake.Size = New System.Drawing.Size(234, 28)
        Me.cboMake.StyleController = Me.LayoutControl1
        Me.cboMake.TabIndex = 6
        '
        'btnAddAssetType
        '
        Me.btnAddAssetType.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.btnAddAssetType.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAddAssetType.Location = New System.Drawing.Point(257, 35)
        Me.btnAddAssetType.Name = "btnAddAssetType"
        Me.btnAddAssetType.Size = New System.Drawing.Size(31, 28)
        Me.btnAddAssetType.StyleController = Me.LayoutControl1
        Me.btnAddAssetType.TabIndex = 2
        Me.btnAddAssetType.ToolTip = "Add new Asset Type"
        '
        'spReading
        '
        Me.spReading.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spReading.Location = New System.Drawing.Point(253, 88)
        Me.spReading.Name = "spReading"
        Me.spReading.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.spReading.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.spReading.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.spReading.Properties.DisplayFormat.FormatString = "{0:#,##0}"
        Me.spReading.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.spReading.Properties.IsFloatValue = False
        Me.spReading.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.spReading.Properties.MaskSettings.Set("mask", "d")
        Me.spReading.Size = New System.Drawing.Size(102, 28)
        Me.spReading.StyleController = Me.LayoutControl1
        Me.spReading.TabIndex = 16
        '
        'txtRego
        '
        Me.txtRego.Location = New System.Drawing.Point(292, 141)
        Me.txtRego.Name = "txtRego"
        Me.txtRego.Properties.MaxLength = 20
        Me.txtRego.Size = New System.Drawing.Size(290, 28)
        Me.txtRego.StyleController = Me.LayoutControl1
        Me.txtRego.TabIndex = 18
        '
        'txtCapacity
        '
        Me.txtCapacity.Location = New System.Drawing.Point(294, 35)
        Me.txtCapacity.Name = "txtCapacity"
        Me.txtCapacity.Properties.MaxLength = 20
        Me.txtCapacity.Size = New System.Drawing.Size(288, 28)
        Me.txtCapacity.StyleController = Me.LayoutControl1
        Me.txtCapacity.TabIndex = 14
        '
        'txtAsset
        '
        Me.txtAsset.Location = New System.Drawing.Point(16, 88)
        Me.txtAsset.Name = "txtAsset"
        Me.txtAsset.Properties.MaxLength = 100
        Me.txtAsset.Size = New System.Drawing.Size(231, 28)
        Me.txtAsset.StyleController = Me.LayoutControl1
        Me.txtAsset.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem15, Me.LayoutControlItem2, Me.LayoutControlItem8, Me.LayoutControlItem11, Me.LayoutControlItem19, Me.LayoutControlItem18, Me.LayoutControlItem14, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.LayoutControlGroup2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(754, 630)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.cboAssetType
        Me.LayoutControlItem1.CustomizationFormText = "Asset Type:"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(241, 53)
        Me.LayoutControlItem1.Text = "Asset Type:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.txtCapacity
        Me.LayoutControlItem3.CustomizationFormText = "Capacity:"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(278, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(294, 53)
        Me.LayoutControlItem3.Text = "Capacity:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.txtAsset
        Me.LayoutControlItem4.CustomizationFormText = "Asset #:"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 53)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(237, 53)
        Me.LayoutControlItem4.Text = "Asset #:"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.spReading
        Me.LayoutControlItem5.CustomizationFormText = "Hours/Km:"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(237, 53)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(108, 0)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(108, 40)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(108, 53)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "Hours/Km:"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.hleViewHistory
        Me.LayoutControlItem6.CustomizationFormText = " "
        Me.LayoutControlItem6.Location = New System.Drawing.Point(345, 53)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(73, 0)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(73, 38)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(73, 53)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = " "
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.Control = Me.cboMake
        Me.LayoutControlItem7.CustomizationFormText = "Make:"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 106)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(240, 53)
        Me.LayoutControlItem7.Text = "Make:"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem9.Control = Me.txtRego
        Me.LayoutControlItem9.CustomizationFormText = "Rego #:"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(276, 106)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(296, 53)
        Me.LayoutControlItem9.Text = "Rego #:"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem10.Control = Me.cboModel
        Me.LayoutControlItem10.CustomizationFormText = "Model:"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 159)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(240, 53)
        Me.LayoutControlItem10.Text = "Model:"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem12.Control = Me.txtSerial
        Me.LayoutControlItem12.CustomizationFormText = "VIN/SN:"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(276, 159)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(296, 53)
        Me.LayoutControlItem12.Text = "VIN/SN:"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem13.Control = Me.txtYear
        Me.LayoutControlItem13.CustomizationFormText = "Year:"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 212)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(276, 53)
        Me.LayoutControlItem13.Text = "Year:"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem15.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem15.Control = Me.txtGPS
        Me.LayoutControlItem15.CustomizationFormText = "GPS Identifier:"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(276, 212)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(296, 53)
        Me.LayoutControlItem15.Text = "GPS Identifier:"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.btnAddAssetType
        Me.LayoutControlItem2.CustomizationFormText = " "
        Me.LayoutControlItem2.Location = New System.Drawing.Point(241, 0)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(37, 0)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(37, 26)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(37, 53)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = " "
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.btnAddMake
        Me.LayoutControlItem8.CustomizationFormText = " "
        Me.LayoutControlItem8.Location = New System.Drawing.Point(240, 106)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(36, 0)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(36, 42)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(36, 53)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = " "
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.btnAddModel
        Me.LayoutControlItem11.CustomizationFormText = " "
        Me.LayoutControlItem11.Location = New System.Drawing.Point(240, 159)
        Me.LayoutControlItem11.MaxSize = New System.Drawing.Size(36, 0)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(36, 42)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(36, 53)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.Text = " "
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem19.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem19.Control = Me.GaugeControl1
        Me.LayoutControlItem19.Location = New System.Drawing.Point(572, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(156, 393)
        Me.LayoutControlItem19.Text = "Health Status:"
        Me.LayoutControlItem19.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.chkOutOfService
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 365)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(572, 28)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.chkArchived
        Me.LayoutControlItem14.CustomizationFormText = " "
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 318)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(572, 47)
        Me.LayoutControlItem14.Text = " "
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem20.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem20.Control = Me.cboLabels
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 265)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(572, 53)
        Me.LayoutControlItem20.Text = "Tags:"
        Me.LayoutControlItem20.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem21.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem21.Control = Me.spSecondReading
        Me.LayoutControlItem21.Location = New System.Drawing.Point(418, 53)
        Me.LayoutControlItem21.MaxSize = New System.Drawing.Size(154, 40)
        Me.LayoutControlItem21.MinSize = New System.Drawing.Size(154, 40)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(154, 53)
        Me.LayoutControlItem21.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem21.Text = "Second Engine Hours/Kms:"
        Me.LayoutControlItem21.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem22, Me.LayoutControlItem23, Me.LayoutControlItem24, Me.LayoutControlItem25})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 393)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(364, 211)
        Me.LayoutControlGroup2.Text = "Purchase Information"
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.datePurchase
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(183, 53)
        Me.LayoutControlItem22.Text = "Purchase Date:"
        Me.LayoutControlItem22.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.txtPurchaseCost
        Me.LayoutControlItem23.Location = New System.Drawing.Point(183, 0)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(163, 53)
        Me.LayoutControlItem23.Text = "Purchase Cost:"
        Me.LayoutControlItem23.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.dateWarrantyStart
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 53)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(183, 113)
        Me.LayoutControlItem24.Text = "Warranty Start:"
        Me.LayoutControlItem24.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.dateWarrantyFinish
        Me.LayoutControlItem25.Location = New System.Drawing.Point(183, 53)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(163, 113)
        Me.LayoutControlItem25.Text = "Warranty Finish:"
        Me.LayoutControlItem25.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem16, Me.LayoutControlItem26, Me.LayoutControlItem27})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(364, 393)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(364, 211)
        Me.LayoutControlGroup3.Text = "Extra Information"
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.cboSupplier
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(346, 53)
        Me.LayoutControlItem16.Text = "Supplier:"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.txtOperator
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 53)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(346, 53)
        Me.LayoutControlItem26.Text = "Operator/Driver:"
        Me.LayoutControlItem26.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(150, 13)
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.txtRegistered
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 106)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(346, 60)
        Me.LayoutControlItem27.Text = "Registered Entity:"
        Me.LayoutControlItem27.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(150, 13)
        '
        'tabpFuelLog
        '
        Me.tabpFuelLog.Controls.Add(Me.PanelControl4)
        Me.tabpFuelLog.Name = "tabpFuelLog"
        Me.tabpFuelLog.Size = New System.Drawing.Size(758, 634)
        Me.tabpFuelLog.Text = "Fuel Log"
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.gcFuelLog)
        Me.PanelControl4.Controls.Add(Me.StandaloneBarDockControl1)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl4.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(758, 634)
        Me.PanelControl4.TabIndex = 0
        '
        'gcFuelLog
        '
        Me.gcFuelLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcFuelLog.Location = New System.Drawing.Point(2, 29)
        Me.gcFuelLog.MainView = Me.gvFuelLog
        Me.gcFuelLog.MenuManager = Me.BarManager1
        Me.gcFuelLog.Name = "gcFuelLog"
        Me.gcFuelLog.Size = New System.Drawing.Size(754, 603)
        Me.gcFuelLog.TabIndex = 1
        Me.gcFuelLog.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFuelLog})
        '
        'gvFuelLog
        '
        Me.gvFuelLog.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colAssetFuelLogID, Me.colFuelDate, Me.colLastReading, Me.colCurrentReading, Me.colReadingCalc, Me.colLitres, Me.colTotalCost, Me.colFuelBrandName, Me.colFuelTypeName})
        Me.gvFuelLog.GridControl = Me.gcFuelLog
        Me.gvFuelLog.Name = "gvFuelLog"
        Me.gvFuelLog.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvFuelLog.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvFuelLog.OptionsBehavior.Editable = False
        Me.gvFuelLog.OptionsBehavior.ReadOnly = True
        Me.gvFuelLog.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvFuelLog.OptionsView.ShowGroupPanel = False
        '
        'colAssetFuelLogID
        '
        Me.colAssetFuelLogID.Caption = "AssetFuelLogID"
        Me.colAssetFuelLogID.FieldName = "AssetFuelLogID"
        Me.colAssetFuelLogID.Name = "colAssetFuelLogID"
        '
        'colFuelDate
        '
        Me.colFuelDate.Caption = "Date"
        Me.colFuelDate.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.colFuelDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colFuelDate.FieldName = "FuelDate"
        Me.colFuelDate.Name = "colFuelDate"
        Me.colFuelDate.Visible = True
        Me.colFuelDate.VisibleIndex = 0
        '
        'colLastReading
        '
        Me.colLastReading.Caption = "Last Reading"
        Me.colLastReading.FieldName = "LastReading"
        Me.colLastReading.Name = "colLastReading"
        Me.colLastReading.Visible = True
        Me.colLastReading.VisibleIndex = 1
        '
        'colCurrentReading
        '
        Me.colCurrentReading.Caption = "Current Reading"
        Me.colCurrentReading.FieldName = "CurrentReading"
        Me.colCurrentReading.Name = "colCurrentReading"
        Me.colCurrentReading.Visible = True
        Me.colCurrentReading.VisibleIndex = 2
        '
        'colReadingCalc
        '
        Me.colReadingCalc.Caption = "Hrs/Kms"
        Me.colReadingCalc.FieldName = "ReadingCalc"
        Me.colReadingCalc.Name = "colReadingCalc"
        Me.colReadingCalc.Visible = True
        Me.colReadingCalc.VisibleIndex = 3
        '
        'colLitres
        '
        Me.colLitres.Caption = "Litres"
        Me.colLitres.FieldName = "Litres"
        Me.colLitres.Name = "colLitres"
        Me.colLitres.Visible = True
        Me.colLitres.VisibleIndex = 4
        '
        'colTotalCost
        '
        Me.colTotalCost.Caption = "Total Cost"
        Me.colTotalCost.FieldName = "TotalCost"
        Me.colTotalCost.Name = "colTotalCost"
        Me.colTotalCost.Visible = True
        Me.colTotalCost.VisibleIndex = 5
        '
        'colFuelBrandName
        '
        Me.colFuelBrandName.Caption = "Fuel Brand"
        Me.colFuelBrandName.FieldName = "FuelBrandName"
        Me.colFuelBrandName.Name = "colFuelBrandName"
        Me.colFuelBrandName.Visible = True
        Me.colFuelBrandName.VisibleIndex = 6
        '
        'colFuelTypeName
        '
        Me.colFuelTypeName.Caption = "Fuel Type"
        Me.colFuelTypeName.FieldName = "FuelTypeName"
        Me.colFuelTypeName.Name = "colFuelTypeName"
        Me.colFuelTypeName.Visible = True
        Me.colFuelTypeName.VisibleIndex = 7
        '
        'tabpJobs
        '
        Me.tabpJobs.Controls.Add(Me.PanelControl1)
        Me.tabpJobs.Name = "tabpJobs"
        Me.tabpJobs.Size = New System.Drawing.Size(758, 634)
        Me.tabpJobs.Text = "Jobs"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.gcJobs)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(758, 634)
        Me.PanelControl1.TabIndex = 0
        '
        'gcJobs
        '
        Me.gcJobs.AllowDrop = True
        Me.gcJobs.DataMember = "DataTable1"
        Me.gcJobs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcJobs.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcJobs.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcJobs.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcJobs.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcJobs.EmbeddedNavigator.Buttons.First.Visible = False
        Me.gcJobs.EmbeddedNavigator.Buttons.Last.Visible = False
        Me.gcJobs.EmbeddedNavigator.Buttons.Next.Visible = False
        Me.gcJobs.EmbeddedNavigator.Buttons.NextPage.Visible = False
        Me.gcJobs.EmbeddedNavigator.Buttons.Prev.Visible = False
        Me.gcJobs.EmbeddedNavigator.Buttons.PrevPage.Visible = False
        Me.gcJobs.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcJobs.EmbeddedNavigator.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.gcJobs.EmbeddedNavigator.TextStringFormat = "{0} of {1} jobs in list"
        Me.gcJobs.Location = New System.Drawing.Point(2, 2)
        Me.gcJobs.MainView = Me.gvJobs
        Me.gcJobs.Name = "gcJobs"
        Me.gcJobs.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepItemImageComboStatus, Me.RepItemImageComboWarning})
        Me.gcJobs.Size = New System.Drawing.Size(754, 630)
        Me.gcJobs.TabIndex = 1
        Me.gcJobs.UseEmbeddedNavigator = True
        Me.gcJobs.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvJobs})
        '
        'gvJobs
        '
        Me.gvJobs.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colIconStatus, Me.colIconWarning, Me.colJobID, Me.colJobPriorityID, Me.colStatusCode, Me.colStartDate, Me.colStartTime, Me.GridColumn1, Me.colTypeCode, Me.colAsset, Me.colDescription, Me.colReference, Me.colPriorityDescription})
        Me.gvJobs.GridControl = Me.gcJobs
        Me.gvJobs.GroupCount = 1
        Me.gvJobs.Name = "gvJobs"
        Me.gvJobs.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvJobs.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvJobs.OptionsBehavior.AutoExpandAllGroups = True
        Me.gvJobs.OptionsBehavior.Editable = False
        Me.gvJobs.OptionsBehavior.ReadOnly = True
        Me.gvJobs.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvJobs.OptionsSelection.MultiSelect = True
        Me.gvJobs.OptionsView.ColumnAutoWidth = False
        Me.gvJobs.OptionsView.ShowGroupPanel = False
        Me.gvJobs.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colStatusCode, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colIconStatus
        '
        Me.colIconStatus.Caption = " "
        Me.colIconStatus.ColumnEdit = Me.RepItemImageComboStatus
        Me.colIconStatus.FieldName = "StatusIcon"
        Me.colIconStatus.Name = "colIconStatus"
        Me.colIconStatus.Width = 41
        '
        'RepItemImageComboStatus
        '
        Me.RepItemImageComboStatus.AutoHeight = False
        Me.RepItemImageComboStatus.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepItemImageComboStatus.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.RepItemImageComboStatus.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("RedFlag", 1, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("GreenFlag", 2, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("YellowFlag", 3, 2), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("BlueFlag", 4, 3), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("OrangeFlag", 5, 4), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("WhiteFlag", 6, 5), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Exclamation", 7, 6), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Transparent", 8, 7)})
        Me.RepItemImageComboStatus.Name = "RepItemImageComboStatus"
        Me.RepItemImageComboStatus.SmallImages = Me.icJobGridStatus
        '
        'icJobGridStatus
        '
        Me.icJobGridStatus.ImageStream = CType(resources.GetObject("icJobGridStatus.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.icJobGridStatus.Images.SetKeyName(0, "RedFlag")
        Me.icJobGridStatus.Images.SetKeyName(1, "GreenFlag")
        Me.icJobGridStatus.Images.SetKeyName(2, "YellowFlag")
        Me.icJobGridStatus.Images.SetKeyName(3, "BlueFlag")
        Me.icJobGridStatus.Images.SetKeyName(4, "OrangeFlag")
        Me.icJobGridStatus.Images.SetKeyName(5, "WhiteFlag")
        Me.icJobGridStatus.Images.SetKeyName(6, "Exclamation.png")
        '
        'colIconWarning
        '
        Me.colIconWarning.Caption = " "
        Me.colIconWarning.ColumnEdit = Me.RepItemImageComboWarning
        Me.colIconWarning.FieldName = "WarningIcon"
        Me.colIconWarning.Name = "colIconWarning"
        Me.colIconWarning.Width = 41
        '
        'RepItemImageComboWarning
        '
        Me.RepItemImageComboWarning.AutoHeight = False
        Me.RepItemImageComboWarning.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepItemImageComboWarning.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.RepItemImageComboWarning.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Transparent", 1, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Exclamation", 2, 1)})
        Me.RepItemImageComboWarning.Name = "RepItemImageComboWarning"
        Me.RepItemImageComboWarning.SmallImages = Me.icJobGridWarning
        '
        'icJobGridWarning
        '
        Me.icJobGridWarning.ImageStream = CType(resources.GetObject("icJobGridWarning.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.icJobGridWarning.Images.SetKeyName(0, "Transparent.png")
        Me.icJobGridWarning.Images.SetKeyName(1, "Exclamation.png")
        '
        'colJobID
        '
        Me.colJobID.Caption = "Job ID"
        Me.colJobID.FieldName = "JobID"
        Me.colJobID.Name = "colJobID"
        Me.colJobID.Visible = True
        Me.colJobID.VisibleIndex = 0
        '
        'colJobPriorityID
        '
        Me.colJobPriorityID.Caption = "Job Priority ID"
        Me.colJobPriorityID.FieldName = "JobPriorityID"
        Me.colJobPriorityID.Name = "colJobPriorityID"
        Me.colJobPriorityID.Width = 20
        '
        'colStatusCode
        '
        Me.colStatusCode.Caption = "Status"
        Me.colStatusCode.FieldName = "StatusCode"
        Me.colStatusCode.Name = "colStatusCode"
        Me.colStatusCode.Width = 90
        '
        'colStartDate
        '
        Me.colStartDate.Caption = "Date"
        Me.colStartDate.DisplayFormat.FormatString = "dd/MM/yy"
        Me.colStartDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colStartDate.FieldName = "DTSDate"
        Me.colStartDate.Name = "colStartDate"
        Me.colStartDate.Visible = True
        Me.colStartDate.VisibleIndex = 1
        Me.colStartDate.Width = 66
        '
        'colStartTime
        '
        Me.colStartTime.Caption = "Time"
        Me.colStartTime.DisplayFormat.FormatString = "HH:mm"
        Me.colStartTime.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colStartTime.FieldName = "DTSTime"
        Me.colStartTime.Name = "colStartTime"
        Me.colStartTime.Width = 40
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Completed"
        Me.GridColumn1.DisplayFormat.FormatString = "dd/MM/yy"
        Me.GridColumn1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn1.FieldName = "FinishDate"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 2
        '
        'colTypeCode
        '
        Me.colTypeCode.Caption = "Type"
        Me.colTypeCode.FieldName = "TypeCode"
        Me.colTypeCode.Name = "colTypeCode"
        Me.colTypeCode.Visible = True
        Me.colTypeCode.VisibleIndex = 3
        '
        'colAsset
        '
        Me.colAsset.Caption = "Asset"
        Me.colAsset.FieldName = "Asset"
        Me.colAsset.Name = "colAsset"
        Me.colAsset.Width = 220
        '
        'colDescription
        '
        Me.colDescription.Caption = "Description"
        Me.colDescription.FieldName = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.Visible = True
        Me.colDescription.VisibleIndex = 4
        Me.colDescription.Width = 264
        '
        'colReference
        '
        Me.colReference.Caption = "Reference"
        Me.colReference.FieldName = "Reference"
        Me.colReference.Name = "colReference"
        Me.colReference.Visible = True
        Me.colReference.VisibleIndex = 5
        Me.colReference.Width = 125
        '
        'colPriorityDescription
        '
        Me.colPriorityDescription.Caption = "Priority"
        Me.colPriorityDescription.FieldName = "PriorityDescription"
        Me.colPriorityDescription.Name = "colPriorityDescription"
        Me.colPriorityDescription.Visible = True
        Me.colPriorityDescription.VisibleIndex = 6
        Me.colPriorityDescription.Width = 220
        '
        'tabpAttachments
        '
        Me.tabpAttachments.Controls.Add(Me.PanelControl3)
        Me.tabpAttachments.Name = "tabpAttachments"
        Me.tabpAttachments.Size = New System.Drawing.Size(758, 634)
        Me.tabpAttachments.Text = "Attachments"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.FileAttachment1)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl3.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(758, 634)
        Me.PanelControl3.TabIndex = 0
        '
        'FileAttachment1
        '
        Me.FileAttachment1.DisableShowHideFromOperator = False
        Me.FileAttachment1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileAttachment1.Location = New System.Drawing.Point(2, 2)
        Me.FileAttachment1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FileAttachment1.Name = "FileAttachment1"
        Me.FileAttachment1.ShowPreview = True
        Me.FileAttachment1.Size = New System.Drawing.Size(754, 630)
        Me.FileAttachment1.SourceId = 0
        Me.FileAttachment1.SourceType = _365.Attachment.DAL.SourceType.Assets
        Me.FileAttachment1.TabIndex = 0
        '
        'tabPortfolio
        '
        Me.tabPortfolio.Controls.Add(Me.ctrPortfolio1)
        Me.tabPortfolio.Name = "tabPortfolio"
        Me.tabPortfolio.PageVisible = False
        Me.tabPortfolio.Size = New System.Drawing.Size(758, 634)
        Me.tabPortfolio.Text = "Portfolio"
        '
        'ctrPortfolio1
        '
        Me.ctrPortfolio1.AllowDrag = False
        Me.ctrPortfolio1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrPortfolio1.Appearance.Options.UseFont = True
        Me.ctrPortfolio1.Appearance.Options.UseTextOptions = True
        Me.ctrPortfolio1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctrPortfolio1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrPortfolio1.isReadOnly = False
        Me.ctrPortfolio1.Location = New System.Drawing.Point(0, 0)
        Me.ctrPortfolio1.Name = "ctrPortfolio1"
        Me.ctrPortfolio1.Size = New System.Drawing.Size(758, 634)
        Me.ctrPortfolio1.TabIndex = 4
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(87, 669)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        '
        'btnUpdate
        '
        Me.btnUpdate.AccessibleDescription = "Update Supplier Machine"
        Me.btnUpdate.AccessibleName = "Update Supplier Machine"
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(6, 669)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(75, 30)
        Me.btnUpdate.TabIndex = 1
        Me.btnUpdate.Text = "&Update"
        '
        'DxErrorProvider1
        '
        Me.DxErrorProvider1.ContainerControl = Me
        '
        'AddEditAssetForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(763, 706)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.tabcJobs)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddEditAssetForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Asset"
        CType(Me.tabcJobs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcJobs.ResumeLayout(False)
        Me.tabpGeneralDetails.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.dateWarrantyFinish.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateWarrantyFinish.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRegistered.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.datePurchase.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.datePurchase.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPurchaseCost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSupplier.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateWarrantyStart.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateWarrantyStart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spSecondReading.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboLabels.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GaugeControl1.ResumeLayout(False)
        CType(Me.cboHealthStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StateIndicatorGauge1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StateIndicatorComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOutOfService.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkArchived.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtYear.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGPS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hleViewHistory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAssetType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSerial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboModel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMake.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spReading.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRego.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCapacity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAsset.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpFuelLog.ResumeLayout(False)
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.gcFuelLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvFuelLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpJobs.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.gcJobs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvJobs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepItemImageComboStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icJobGridStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepItemImageComboWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icJobGridWarning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpAttachments.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.tabPortfolio.ResumeLayout(False)
        CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
