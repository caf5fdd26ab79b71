Partial Class AldatecMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AldatecMain))
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim GalleryItemGroup1 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItem1 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem2 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem3 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem4 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Me.LastUpdatedDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DumpSiteIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvNumDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BookingIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BookingTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustomerContactIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DPICheckDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.RangeExceededDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ActualDurationDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UBDRefDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StreetNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UpdateVerDataGridViewImageColumn = New System.Windows.Forms.DataGridViewImageColumn()
        Me.CustomerIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SuburbDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SupplierIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DPICertNumberDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StreetNumDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NotesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaymentTypeIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EstDurationDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UpdatedByDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BookingDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustOrderNumDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BookingIDDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BookingTimeDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustomerDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SuburbDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EstDurationDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaymentNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SupplierIDDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pgbBookingGridStatus1 = New System.Windows.Forms.ProgressBar()
        Me.mainRibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.appStartMenu = New DevExpress.XtraBars.Ribbon.ApplicationMenu(Me.components)
        Me.NewBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.bbiNewJob = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNewInventoryItem = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNewFuelLog = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNewReading = New DevExpress.XtraBars.BarButtonItem()
        Me.PrintBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageSystemSettings = New DevExpress.XtraBars.BarButtonItem()
        Me.ExitBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.icRibbonSmallImage = New DevExpress.Utils.ImageCollection(Me.components)
        Me.bbiRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.DashboardBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonGroup1 = New DevExpress.XtraBars.BarButtonGroup()
        Me.ToolbarBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
        Me.StatusBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
        Me.SearchBarBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
        Me.bbiCMEditBooking = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCMMoveBooking = New DevExpress.XtraBars.BarButtonItem()
        Me.CMDuplicateBookingBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CMConfirmBookingBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CMExtendBookingBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CMCancelBookingBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CMDeleteBookingBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CMPrintBookingBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CMWorkCompletedBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CMSMSJobBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CMSMSConfirmedBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CMSMSOperatorBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CMClearSMSBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CMChangeSupplierBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CMCODCollectedBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CMProcessDocketBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CMGenerateInvoiceBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CMViewMapBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.qaRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchDateRangeBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiHelp = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageMyPreference = New DevExpress.XtraBars.BarButtonItem()
        Me.LayoutsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportToPDFBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.bbiSearchJobID = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSearchAsset = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSearchRef = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchAdvancedBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchOrderBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.ExportToHTMLBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportToMHTBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportToXLSBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExporttoXLSXBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportToRTFBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportToTextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.QuickFilterBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.bciAllJobs = New DevExpress.XtraBars.BarCheckItem()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.BarCheckItem1 = New DevExpress.XtraBars.BarCheckItem()
        Me.bciAllJobsByStatus = New DevExpress.XtraBars.BarCheckItem()
        Me.bciAllJobsByPriority = New DevExpress.XtraBars.BarCheckItem()
        Me.bciAllJobsByJobType = New DevExpress.XtraBars.BarCheckItem()
        Me.cmdViewColumn = New DevExpress.XtraBars.BarButtonItem()
        Me.BookingLayoutBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.DefaultViewBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
        Me.WeeklyViewBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
        Me.bbiManageUsers = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageAssetTypes = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageAssets = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageTemplates = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageInventoryItems = New DevExpress.XtraBars.BarButtonItem()
        Me.CompanyDetailsBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
        Me.ChangePasswordBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.HelpEnterProductKeyBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.HelpAboutEMSBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.HelpCheckForUpdatesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageMakeModels = New DevExpress.XtraBars.BarButtonItem()
        Me.DataConfigurationBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.subEquipment = New DevExpress.XtraBars.BarSubItem()
        Me.subCompliance = New DevExpress.XtraBars.BarSubItem()
        Me.bbiPortfolio = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPortfolioType = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBroker = New DevExpress.XtraBars.BarButtonItem()
        Me.subJobs = New DevExpress.XtraBars.BarSubItem()
        Me.bbiManageLabourType = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiJobType = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageLabourer = New DevExpress.XtraBars.BarButtonItem()
        Me.subSuppliers = New DevExpress.XtraBars.BarSubItem()
        Me.bbiManageSupplier = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageSupplierType = New DevExpress.XtraBars.BarButtonItem()
        Me.subInventory = New DevExpress.XtraBars.BarSubItem()
        Me.bbiManageStore = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageInventoryType = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageTaxCodes = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageMeasureUnitForm = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageManufacturer = New DevExpress.XtraBars.BarButtonItem()
        Me.subFuels = New DevExpress.XtraBars.BarSubItem()
        Me.bbiManageFuelBrand = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageFuelType = New DevExpress.XtraBars.BarButtonItem()
        Me.ViewBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.bbiGenerateJobConfirmation = New DevExpress.XtraBars.BarButtonItem()
        Me.CMbbiAddMachine = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiHelp = New DevExpress.XtraBars.BarSubItem()
        Me.bbiOnlineHelp = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiReportsCenter = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiTools = New DevExpress.XtraBars.BarSubItem()
        Me.bbiSearchTipOrder = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddNote = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditNote = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteNote = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageRateTypes = New DevExpress.XtraBars.BarButtonItem()
        Me.bciAsset = New DevExpress.XtraBars.BarCheckItem()
        Me.CMbbiEmailJob = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSearchWorkOrder = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageFuelLog = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManagePurchaseOrders = New DevExpress.XtraBars.BarButtonItem()
        Me.bciStartDate = New DevExpress.XtraBars.BarCheckItem()
        Me.bciJobID = New DevExpress.XtraBars.BarCheckItem()
        Me.bciStatusCode = New DevExpress.XtraBars.BarCheckItem()
        Me.bciStartTime = New DevExpress.XtraBars.BarCheckItem()
        Me.bciTypeCode = New DevExpress.XtraBars.BarCheckItem()
        Me.bciAsset1 = New DevExpress.XtraBars.BarCheckItem()
        Me.bciDescription = New DevExpress.XtraBars.BarCheckItem()
        Me.bciReference = New DevExpress.XtraBars.BarCheckItem()
        Me.bciPriorityDescription = New DevExpress.XtraBars.BarCheckItem()
        Me.bttPMSchedule = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCreateJobFromAlert = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRemoveAlert = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiWorkspace = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdVisualise = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdPrintWorkSheet = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdEmailWorkSheet = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem()
        Me.cmdCommunicationLog = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdSQL = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdViewCurrentLocation = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdChangePriority = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdChangeJobType = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdChangeStatus = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdChangeStartDate = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdChangeEndDate = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdSiteAddress = New DevExpress.XtraBars.BarButtonItem()
        Me.icRibbonLargeImage = New DevExpress.Utils.ImageCollection(Me.components)
        Me.rpHome = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup8 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ReportsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup9 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.HelpRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpManage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup6 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup7 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.nbgAsset = New DevExpress.XtraNavBar.NavBarGroup()
        Me.AvailableSuppliersNavBarGCC = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.ctrAsset1 = New Aldatec.ctrAsset()
        Me.DefaultToolTipController1 = New DevExpress.Utils.DefaultToolTipController(Me.components)
        Me.DockPanel2_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.ctrMaintenaceAlert1 = New Aldatec.ctrAlert()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.ctrNote1 = New Aldatec.ctrNotes()
        Me.UicJobDetails1 = New Aldatec.ctrJobDetail()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.StatusBar1 = New DevExpress.XtraBars.Bar()
        Me.StatusBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgresStatusBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.InternetBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.panelContainer1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.dpMaintenanceAlert = New DevExpress.XtraBars.Docking.DockPanel()
        Me.dpNotes = New DevExpress.XtraBars.Docking.DockPanel()
        Me.bbiAssetRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAssetPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiASExpandAll = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiASCollapseAll = New DevExpress.XtraBars.BarButtonItem()
        Me.BarEditItem2 = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.MyViewsBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.bbiRefreshDumpSites = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddDumpSite = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditDumpSite = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshNotes = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAssetAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAssetEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAssetDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdFilterAssetType = New DevExpress.XtraBars.BarButtonItem()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colNoteID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNoteDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDetails = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDateAdded = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAddedBy = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLastUpdated = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colUpdatedBy = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.bs_DumpSites = New System.Windows.Forms.BindingSource(Me.components)
        Me.DS_MainForm1 = New Aldatec.DS_MainForm()
        Me.BarButtonItem10 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.BookingGridToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.BookingGridPopupMenu = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.GalleryDropDown1 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.bbiExport = New DevExpress.XtraBars.BarButtonItem()
        Me.icJobGridStatus = New DevExpress.Utils.ImageCollection(Me.components)
        Me.icJobGridWarning = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.tabcJobs = New DevExpress.XtraTab.XtraTabControl()
        Me.LeftMenuNavBarControl = New DevExpress.XtraNavBar.NavBarControl()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(Aldatec.Library.WaitForm1), True, True)
        CType(Me.mainRibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.appStartMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icRibbonSmallImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icRibbonLargeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AvailableSuppliersNavBarGCC.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.DockPanel2_Container.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelContainer1.SuspendLayout()
        Me.dpMaintenanceAlert.SuspendLayout()
        Me.dpNotes.SuspendLayout()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bs_DumpSites, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DS_MainForm1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookingGridPopupMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icJobGridStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icJobGridWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl2.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.Panel2.SuspendLayout()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.tabcJobs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftMenuNavBarControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LeftMenuNavBarControl.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LastUpdatedDataGridViewTextBoxColumn
        '
        Me.LastUpdatedDataGridViewTextBoxColumn.DataPropertyName = "LastUpdated"
        Me.LastUpdatedDataGridViewTextBoxColumn.HeaderText = "LastUpdated"
        Me.LastUpdatedDataGridViewTextBoxColumn.Name = "LastUpdatedDataGridViewTextBoxColumn"
        Me.LastUpdatedDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DumpSiteIDDataGridViewTextBoxColumn
        '
        Me.DumpSiteIDDataGridViewTextBoxColumn.DataPropertyName = "DumpSiteID"
        Me.DumpSiteIDDataGridViewTextBoxColumn.HeaderText = "DumpSiteID"
        Me.DumpSiteIDDataGridViewTextBoxColumn.Name = "DumpSiteIDDataGridViewTextBoxColumn"
        Me.DumpSiteIDDataGridViewTextBoxColumn.ReadOnly = True
        '
        'InvNumDataGridViewTextBoxColumn
        '
        Me.InvNumDataGridViewTextBoxColumn.DataPropertyName = "InvNum"
        Me.InvNumDataGridViewTextBoxColumn.HeaderText = "InvNum"
        Me.InvNumDataGridViewTextBoxColumn.Name = "InvNumDataGridViewTextBoxColumn"
        Me.InvNumDataGridViewTextBoxColumn.ReadOnly = True
        '
        'BookingIDDataGridViewTextBoxColumn
        '
        Me.BookingIDDataGridViewTextBoxColumn.DataPropertyName = "BookingID"
        Me.BookingIDDataGridViewTextBoxColumn.HeaderText = "BookingID"
        Me.BookingIDDataGridViewTextBoxColumn.Name = "BookingIDDataGridViewTextBoxColumn"
        Me.BookingIDDataGridViewTextBoxColumn.ReadOnly = True
        '
        'BookingTimeDataGridViewTextBoxColumn
        '
        Me.BookingTimeDataGridViewTextBoxColumn.DataPropertyName = "BookingTime"
        Me.BookingTimeDataGridViewTextBoxColumn.HeaderText = "BookingTime"
        Me.BookingTimeDataGridViewTextBoxColumn.Name = "BookingTimeDataGridViewTextBoxColumn"
        Me.BookingTimeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CustomerContactIDDataGridViewTextBoxColumn
        '
        Me.CustomerContactIDDataGridViewTextBoxColumn.DataPropertyName = "CustomerContactID"
        Me.CustomerContactIDDataGridViewTextBoxColumn.HeaderText = "CustomerContactID"
        Me.CustomerContactIDDataGridViewTextBoxColumn.Name = "CustomerContactIDDataGridViewTextBoxColumn"
        Me.CustomerContactIDDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DPICheckDataGridViewCheckBoxColumn
        '
        Me.DPICheckDataGridViewCheckBoxColumn.DataPropertyName = "DPICheck"
        Me.DPICheckDataGridViewCheckBoxColumn.HeaderText = "DPICheck"
        Me.DPICheckDataGridViewCheckBoxColumn.Name = "DPICheckDataGridViewCheckBoxColumn"
        Me.DPICheckDataGridViewCheckBoxColumn.ReadOnly = True
        '
        'RangeExceededDataGridViewCheckBoxColumn
        '
        Me.RangeExceededDataGridViewCheckBoxColumn.DataPropertyName = "RangeExceeded"
        Me.RangeExceededDataGridViewCheckBoxColumn.HeaderText = "RangeExceeded"
        Me.RangeExceededDataGridViewCheckBoxColumn.Name = "RangeExceededDataGridViewCheckBoxColumn"
        Me.RangeExceededDataGridViewCheckBoxColumn.ReadOnly = True
        '
        'ActualDurationDataGridViewTextBoxColumn
        '
        Me.ActualDurationDataGridViewTextBoxColumn.DataPropertyName = "ActualDuration"
        Me.ActualDurationDataGridViewTextBoxColumn.HeaderText = "ActualDuration"
        Me.ActualDurationDataGridViewTextBoxColumn.Name = "ActualDurationDataGridViewTextBoxColumn"
        Me.ActualDurationDataGridViewTextBoxColumn.ReadOnly = True
        '
        'UBDRefDataGridViewTextBoxColumn
        '
        Me.UBDRefDataGridViewTextBoxColumn.DataPropertyName = "UBDRef"
        Me.UBDRefDataGridViewTextBoxColumn.HeaderText = "UBDRef"
        Me.UBDRefDataGridViewTextBoxColumn.Name = "UBDRefDataGridViewTextBoxColumn"
        Me.UBDRefDataGridViewTextBoxColumn.ReadOnly = True
        '
        'StreetNameDataGridViewTextBoxColumn
        '
        Me.StreetNameDataGridViewTextBoxColumn.DataPropertyName = "StreetName"
        Me.StreetNameDataGridViewTextBoxColumn.HeaderText = "StreetName"
        Me.StreetNameDataGridViewTextBoxColumn.Name = "StreetNameDataGridViewTextBoxColumn"
        Me.StreetNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'UpdateVerDataGridViewImageColumn
        '
        Me.UpdateVerDataGridViewImageColumn.DataPropertyName = "UpdateVer"
        Me.UpdateVerDataGridViewImageColumn.HeaderText = "UpdateVer"
        Me.UpdateVerDataGridViewImageColumn.Name = "UpdateVerDataGridViewImageColumn"
        Me.UpdateVerDataGridViewImageColumn.ReadOnly = True
        '
        'CustomerIDDataGridViewTextBoxColumn
        '
        Me.CustomerIDDataGridViewTextBoxColumn.DataPropertyName = "CustomerID"
        Me.CustomerIDDataGridViewTextBoxColumn.HeaderText = "CustomerID"
        Me.CustomerIDDataGridViewTextBoxColumn.Name = "CustomerIDDataGridViewTextBoxColumn"
        Me.CustomerIDDataGridViewTextBoxColumn.ReadOnly = True
        '
        'SuburbDataGridViewTextBoxColumn
        '
        Me.SuburbDataGridViewTextBoxColumn.DataPropertyName = "Suburb"
        Me.SuburbDataGridViewTextBoxColumn.HeaderText = "Suburb"
        Me.SuburbDataGridViewTextBoxColumn.Name = "SuburbDataGridViewTextBoxColumn"
        Me.SuburbDataGridViewTextBoxColumn.ReadOnly = True
        '
        'SupplierIDDataGridViewTextBoxColumn
        '
        Me.SupplierIDDataGridViewTextBoxColumn.DataPropertyName = "SupplierID"
        Me.SupplierIDDataGridViewTextBoxColumn.HeaderText = "SupplierID"
        Me.SupplierIDDataGridViewTextBoxColumn.Name = "SupplierIDDataGridViewTextBoxColumn"
        Me.SupplierIDDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DPICertNumberDataGridViewTextBoxColumn
        '
        Me.DPICertNumberDataGridViewTextBoxColumn.DataPropertyName = "DPICertNumber"
        Me.DPICertNumberDataGridViewTextBoxColumn.HeaderText = "DPICertNumber"
        Me.DPICertNumberDataGridViewTextBoxColumn.Name = "DPICertNumberDataGridViewTextBoxColumn"
        Me.DPICertNumberDataGridViewTextBoxColumn.ReadOnly = True
        '
        'StreetNumDataGridViewTextBoxColumn
        '
        Me.StreetNumDataGridViewTextBoxColumn.DataPropertyName = "StreetNum"
        Me.StreetNumDataGridViewTextBoxColumn.HeaderText = "StreetNum"
        Me.StreetNumDataGridViewTextBoxColumn.Name = "StreetNumDataGridViewTextBoxColumn"
        Me.StreetNumDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NotesDataGridViewTextBoxColumn
        '
        Me.NotesDataGridViewTextBoxColumn.DataPropertyName = "Notes"
        Me.NotesDataGridViewTextBoxColumn.HeaderText = "Notes"
        Me.NotesDataGridViewTextBoxColumn.Name = "NotesDataGridViewTextBoxColumn"
        Me.NotesDataGridViewTextBoxColumn.ReadOnly = True
        '
        'StateDataGridViewTextBoxColumn
        '
        Me.StateDataGridViewTextBoxColumn.DataPropertyName = "State"
        Me.StateDataGridViewTextBoxColumn.HeaderText = "State"
        Me.StateDataGridViewTextBoxColumn.Name = "StateDataGridViewTextBoxColumn"
        Me.StateDataGridViewTextBoxColumn.ReadOnly = True
        '
        'PaymentTypeIDDataGridViewTextBoxColumn
        '
        Me.PaymentTypeIDDataGridViewTextBoxColumn.DataPropertyName = "PaymentTypeID"
        Me.PaymentTypeIDDataGridViewTextBoxColumn.HeaderText = "PaymentTypeID"
        Me.PaymentTypeIDDataGridViewTextBoxColumn.Name = "PaymentTypeIDDataGridViewTextBoxColumn"
        Me.PaymentTypeIDDataGridViewTextBoxColumn.ReadOnly = True
        '
        'EstDurationDataGridViewTextBoxColumn
        '
        Me.EstDurationDataGridViewTextBoxColumn.DataPropertyName = "EstDuration"
        Me.EstDurationDataGridViewTextBoxColumn.HeaderText = "EstDuration"
        Me.EstDurationDataGridViewTextBoxColumn.Name = "EstDurationDataGridViewTextBoxColumn"
        Me.EstDurationDataGridViewTextBoxColumn.ReadOnly = True
        '
        'UpdatedByDataGridViewTextBoxColumn
        '
        Me.UpdatedByDataGridViewTextBoxColumn.DataPropertyName = "UpdatedBy"
        Me.UpdatedByDataGridViewTextBoxColumn.HeaderText = "UpdatedBy"
        Me.UpdatedByDataGridViewTextBoxColumn.Name = "UpdatedByDataGridViewTextBoxColumn"
        Me.UpdatedByDataGridViewTextBoxColumn.ReadOnly = True
        '
        'BookingDateDataGridViewTextBoxColumn
        '
        Me.BookingDateDataGridViewTextBoxColumn.DataPropertyName = "BookingDate"
        Me.BookingDateDataGridViewTextBoxColumn.HeaderText = "BookingDate"
        Me.BookingDateDataGridViewTextBoxColumn.Name = "BookingDateDataGridViewTextBoxColumn"
        Me.BookingDateDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CustOrderNumDataGridViewTextBoxColumn
        '
        Me.CustOrderNumDataGridViewTextBoxColumn.DataPropertyName = "CustOrderNum"
        Me.CustOrderNumDataGridViewTextBoxColumn.HeaderText = "CustOrderNum"
        Me.CustOrderNumDataGridViewTextBoxColumn.Name = "CustOrderNumDataGridViewTextBoxColumn"
        Me.CustOrderNumDataGridViewTextBoxColumn.ReadOnly = True
        '
        'BookingIDDataGridViewTextBoxColumn1
        '
        Me.BookingIDDataGridViewTextBoxColumn1.DataPropertyName = "BookingID"
        Me.BookingIDDataGridViewTextBoxColumn1.HeaderText = "BookingID"
        Me.BookingIDDataGridViewTextBoxColumn1.Name = "BookingIDDataGridViewTextBoxColumn1"
        Me.BookingIDDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'BookingTimeDataGridViewTextBoxColumn1
        '
        Me.BookingTimeDataGridViewTextBoxColumn1.DataPropertyName = "BookingTime"
        Me.BookingTimeDataGridViewTextBoxColumn1.HeaderText = "BookingTime"
        Me.BookingTimeDataGridViewTextBoxColumn1.Name = "BookingTimeDataGridViewTextBoxColumn1"
        '
        'CustomerDataGridViewTextBoxColumn
        '
        Me.CustomerDataGridViewTextBoxColumn.DataPropertyName = "Customer"
        Me.CustomerDataGridViewTextBoxColumn.HeaderText = "Customer"
        Me.CustomerDataGridViewTextBoxColumn.Name = "CustomerDataGridViewTextBoxColumn"
        Me.CustomerDataGridViewTextBoxColumn.ReadOnly = True
        '
        'SuburbDataGridViewTextBoxColumn1
        '
        Me.SuburbDataGridViewTextBoxColumn1.DataPropertyName = "Suburb"
        Me.SuburbDataGridViewTextBoxColumn1.HeaderText = "Suburb"
        Me.SuburbDataGridViewTextBoxColumn1.Name = "SuburbDataGridViewTextBoxColumn1"
        '
        'EstDurationDataGridViewTextBoxColumn1
        '
        Me.EstDurationDataGridViewTextBoxColumn1.DataPropertyName = "EstDuration"
        Me.EstDurationDataGridViewTextBoxColumn1.HeaderText = "EstDuration"
        Me.EstDurationDataGridViewTextBoxColumn1.Name = "EstDurationDataGridViewTextBoxColumn1"
        '
        'PaymentNameDataGridViewTextBoxColumn
        '
        Me.PaymentNameDataGridViewTextBoxColumn.DataPropertyName = "PaymentName"
        Me.PaymentNameDataGridViewTextBoxColumn.HeaderText = "PaymentName"
        Me.PaymentNameDataGridViewTextBoxColumn.Name = "PaymentNameDataGridViewTextBoxColumn"
        '
        'SupplierIDDataGridViewTextBoxColumn1
        '
        Me.SupplierIDDataGridViewTextBoxColumn1.DataPropertyName = "SupplierID"
        Me.SupplierIDDataGridViewTextBoxColumn1.HeaderText = "SupplierID"
        Me.SupplierIDDataGridViewTextBoxColumn1.Name = "SupplierIDDataGridViewTextBoxColumn1"
        '
        'ContactNameDataGridViewTextBoxColumn
        '
        Me.ContactNameDataGridViewTextBoxColumn.DataPropertyName = "ContactName"
        Me.ContactNameDataGridViewTextBoxColumn.HeaderText = "ContactName"
        Me.ContactNameDataGridViewTextBoxColumn.Name = "ContactNameDataGridViewTextBoxColumn"
        Me.ContactNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'pgbBookingGridStatus1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.pgbBookingGridStatus1, DevExpress.Utils.DefaultBoolean.[Default])
        Me.pgbBookingGridStatus1.Location = New System.Drawing.Point(549, 2)
        Me.pgbBookingGridStatus1.Name = "pgbBookingGridStatus1"
        Me.pgbBookingGridStatus1.Size = New System.Drawing.Size(201, 15)
        Me.pgbBookingGridStatus1.TabIndex = 11
        '
        'mainRibbonControl
        '
        Me.mainRibbonControl.ApplicationButtonDropDownControl = Me.appStartMenu
        Me.mainRibbonControl.ApplicationButtonText = Nothing
        Me.mainRibbonControl.ExpandCollapseItem.Id = 0
        Me.mainRibbonControl.Images = Me.icRibbonSmallImage
        Me.mainRibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mainRibbonControl.ExpandCollapseItem, Me.bbiRefresh, Me.PrintBarButtonItem, Me.NewBarSubItem, Me.bbiNewJob, Me.DashboardBarButtonItem, Me.BarButtonItem8, Me.BarButtonItem9, Me.BarButtonGroup1, Me.ToolbarBarCheckItem, Me.StatusBarCheckItem, Me.SearchBarBarCheckItem, Me.bbiCMEditBooking, Me.bbiCMMoveBooking, Me.CMDuplicateBookingBarButtonItem, Me.CMConfirmBookingBarButtonItem, Me.CMExtendBookingBarButtonItem, Me.CMCancelBookingBarButtonItem, Me.CMDeleteBookingBarButtonItem, Me.CMPrintBookingBarButtonItem, Me.CMWorkCompletedBarButtonItem, Me.CMSMSJobBarButtonItem, Me.CMSMSConfirmedBarButtonItem, Me.CMSMSOperatorBarButtonItem, Me.CMClearSMSBarButtonItem, Me.CMChangeSupplierBarButtonItem, Me.CMCODCollectedBarButtonItem, Me.CMProcessDocketBarButtonItem, Me.CMGenerateInvoiceBarButtonItem, Me.CMViewMapBarButtonItem, Me.qaRefresh, Me.SearchDateRangeBarButtonItem, Me.bbiHelp, Me.ExitBarButtonItem, Me.bbiManageSystemSettings, Me.bbiManageMyPreference, Me.LayoutsBarButtonItem, Me.ExportToPDFBarButtonItem, Me.SearchBarSubItem, Me.bbiSearchJobID, Me.bbiSearchAsset, Me.bbiSearchRef, Me.SearchOrderBarButtonItem, Me.SearchAdvancedBarButtonItem, Me.ExportBarSubItem, Me.ExportToHTMLBarButtonItem, Me.ExportToMHTBarButtonItem, Me.ExportToXLSBarButtonItem, Me.ExportToRTFBarButtonItem, Me.ExportToTextBarButtonItem, Me.ExporttoXLSXBarButtonItem, Me.QuickFilterBarSubItem, Me.bciAllJobs, Me.bciAllJobsByStatus, Me.bciAllJobsByPriority, Me.bciAllJobsByJobType, Me.cmdViewColumn, Me.BookingLayoutBarSubItem, Me.DefaultViewBarCheckItem, Me.WeeklyViewBarCheckItem, Me.bbiManageUsers, Me.bbiManageAssetTypes, Me.bbiManageAssets, Me.bbiManageTemplates, Me.bbiManageInventoryItems, Me.CompanyDetailsBarCheckItem, Me.ChangePasswordBarButtonItem, Me.HelpEnterProductKeyBarButtonItem, Me.HelpAboutEMSBarButtonItem, Me.HelpCheckForUpdatesBarButtonItem, Me.bbiManageMakeModels, Me.DataConfigurationBarSubItem, Me.ViewBarSubItem, Me.bbiGenerateJobConfirmation, Me.CMbbiAddMachine, Me.bsiHelp, Me.bbiReportsCenter, Me.bsiTools, Me.bbiSearchTipOrder, Me.bbiOnlineHelp, Me.bbiAddNote, Me.bbiEditNote, Me.bbiDeleteNote, Me.bbiManageRateTypes, Me.bciAsset, Me.CMbbiEmailJob, Me.bbiSearchWorkOrder, Me.bbiNewInventoryItem, Me.bbiNewFuelLog, Me.bbiManageFuelLog, Me.bbiManagePurchaseOrders, Me.bbiManageLabourType, Me.bbiJobType, Me.bbiManageMeasureUnitForm, Me.bbiManageInventoryType, Me.bbiManageTaxCodes, Me.bbiManageStore, Me.bbiManageManufacturer, Me.bbiManageSupplier, Me.bbiManageSupplierType, Me.bbiManageFuelBrand, Me.bbiManageFuelType, Me.bbiNewReading, Me.bciStartDate, Me.bciJobID, Me.bciStatusCode, Me.bciStartTime, Me.bciTypeCode, Me.bciAsset1, Me.bciDescription, Me.bciReference, Me.bciPriorityDescription, Me.BarSubItem1, Me.BarCheckItem1, Me.bttPMSchedule, Me.bbiCreateJobFromAlert, Me.bbiRemoveAlert, Me.bbiWorkspace, Me.bbiManageLabourer, Me.cmdVisualise, Me.cmdPrintWorkSheet, Me.cmdEmailWorkSheet, Me.BarSubItem2, Me.cmdSQL, Me.cmdViewCurrentLocation, Me.bbiPortfolioType, Me.bbiPortfolio, Me.bbiBroker, Me.subEquipment, Me.subCompliance, Me.subJobs, Me.subSuppliers, Me.subInventory, Me.subFuels, Me.cmdCommunicationLog, Me.cmdChangePriority, Me.cmdChangeJobType, Me.cmdChangeStatus, Me.cmdChangeStartDate, Me.cmdChangeEndDate, Me.cmdSiteAddress})
        Me.mainRibbonControl.LargeImages = Me.icRibbonLargeImage
        Me.mainRibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.mainRibbonControl.MaxItemId = 194
        Me.mainRibbonControl.Name = "mainRibbonControl"
        Me.mainRibbonControl.PageHeaderItemLinks.Add(Me.bbiHelp)
        Me.mainRibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpHome, Me.rpManage})
        Me.mainRibbonControl.QuickToolbarItemLinks.Add(Me.bbiRefresh)
        Me.mainRibbonControl.QuickToolbarItemLinks.Add(Me.ExitBarButtonItem)
        Me.mainRibbonControl.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
        Me.mainRibbonControl.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.mainRibbonControl.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.mainRibbonControl.ShowToolbarCustomizeItem = False
        Me.mainRibbonControl.Size = New System.Drawing.Size(1139, 146)
        Me.mainRibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'appStartMenu
        '
        Me.appStartMenu.AllowRibbonQATMenu = False
        Me.appStartMenu.ItemLinks.Add(Me.NewBarSubItem)
        Me.appStartMenu.ItemLinks.Add(Me.PrintBarButtonItem)
        Me.appStartMenu.ItemLinks.Add(Me.bbiManageSystemSettings)
        Me.appStartMenu.ItemLinks.Add(Me.ExitBarButtonItem, True)
        Me.appStartMenu.MenuAppearance.AppearanceMenu.Normal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.appStartMenu.MenuAppearance.AppearanceMenu.Normal.Options.UseFont = True
        Me.appStartMenu.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesTextDescription
        Me.appStartMenu.Name = "appStartMenu"
        Me.appStartMenu.Ribbon = Me.mainRibbonControl
        '
        'NewBarSubItem
        '
        Me.NewBarSubItem.Caption = "New"
        Me.NewBarSubItem.Id = 8
        Me.NewBarSubItem.ImageOptions.ImageIndex = 3
        Me.NewBarSubItem.ImageOptions.LargeImageIndex = 0
        Me.NewBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiNewJob), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiNewInventoryItem), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiNewFuelLog), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiNewReading)})
        Me.NewBarSubItem.Name = "NewBarSubItem"
        Me.NewBarSubItem.Tag = "Booking#Add"
        '
        'bbiNewJob
        '
        Me.bbiNewJob.AccessibleDescription = "Job"
        Me.bbiNewJob.AccessibleName = "Job"
        Me.bbiNewJob.Caption = "Job"
        Me.bbiNewJob.Id = 9
        Me.bbiNewJob.Name = "bbiNewJob"
        Me.bbiNewJob.Tag = "Job#Add"
        '
        'bbiNewInventoryItem
        '
        Me.bbiNewInventoryItem.Caption = "Inventory Item"
        Me.bbiNewInventoryItem.Id = 139
        Me.bbiNewInventoryItem.Name = "bbiNewInventoryItem"
        Me.bbiNewInventoryItem.Tag = "Inventory#Add"
        '
        'bbiNewFuelLog
        '
        Me.bbiNewFuelLog.Caption = "Fuel Log"
        Me.bbiNewFuelLog.Id = 140
        Me.bbiNewFuelLog.Name = "bbiNewFuelLog"
        Me.bbiNewFuelLog.Tag = "FuelLog#Add"
        '
        'bbiNewReading
        '
        Me.bbiNewReading.Caption = "Reading"
        Me.bbiNewReading.Id = 155
        Me.bbiNewReading.Name = "bbiNewReading"
        Me.bbiNewReading.Tag = "Reading#Add"
        '
        'PrintBarButtonItem
        '
        Me.PrintBarButtonItem.Caption = "Print"
        Me.PrintBarButtonItem.Id = 5
        Me.PrintBarButtonItem.ImageOptions.ImageIndex = 7
        Me.PrintBarButtonItem.ImageOptions.LargeImageIndex = 17
        Me.PrintBarButtonItem.Name = "PrintBarButtonItem"
        '
        'bbiManageSystemSettings
        '
        Me.bbiManageSystemSettings.Caption = "System Settings"
        Me.bbiManageSystemSettings.Id = 44
        Me.bbiManageSystemSettings.ImageOptions.ImageIndex = 15
        Me.bbiManageSystemSettings.ImageOptions.LargeImageIndex = 27
        Me.bbiManageSystemSettings.Name = "bbiManageSystemSettings"
        Me.bbiManageSystemSettings.Tag = "SystemSetting#View"
        '
        'ExitBarButtonItem
        '
        Me.ExitBarButtonItem.Caption = "Exit Maintain"
        Me.ExitBarButtonItem.Id = 42
        Me.ExitBarButtonItem.ImageOptions.ImageIndex = 15
        Me.ExitBarButtonItem.ImageOptions.LargeImageIndex = 17
        Me.ExitBarButtonItem.Name = "ExitBarButtonItem"
        ToolTipTitleItem1.Text = "Exit"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Close and exit Maintain"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.ExitBarButtonItem.SuperTip = SuperToolTip1
        '
        'icRibbonSmallImage
        '
        Me.icRibbonSmallImage.ImageStream = CType(resources.GetObject("icRibbonSmallImage.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.icRibbonSmallImage.Images.SetKeyName(0, "ExportToPDF_16x16.png")
        Me.icRibbonSmallImage.Images.SetKeyName(1, "ExportToXML_16x16.png")
        Me.icRibbonSmallImage.Images.SetKeyName(2, "ExportToHTML_16x16.png")
        Me.icRibbonSmallImage.Images.SetKeyName(3, "ExportToMHT_16x16.png")
        Me.icRibbonSmallImage.Images.SetKeyName(4, "ExportToExcel_16x16.png")
        Me.icRibbonSmallImage.Images.SetKeyName(5, "ExportToRTF_16x16.png")
        Me.icRibbonSmallImage.Images.SetKeyName(6, "ExportToIMG_16x16.png")
        Me.icRibbonSmallImage.Images.SetKeyName(7, "ExportToTXT_16x16.png")
        Me.icRibbonSmallImage.Images.SetKeyName(8, "Add_16.png")
        Me.icRibbonSmallImage.Images.SetKeyName(9, "Collapse Arrow_16px.png")
        Me.icRibbonSmallImage.Images.SetKeyName(10, "Expand Arrow_16px.png")
        Me.icRibbonSmallImage.Images.SetKeyName(11, "FullScreen_16px.png")
        Me.icRibbonSmallImage.Images.SetKeyName(12, "Print_16px.png")
        Me.icRibbonSmallImage.Images.SetKeyName(13, "Refresh_16.png")
        Me.icRibbonSmallImage.Images.SetKeyName(14, "Help_16px.png")
        Me.icRibbonSmallImage.Images.SetKeyName(15, "Shutdown_16px.png")
        Me.icRibbonSmallImage.Images.SetKeyName(16, "Planner_16px.png")
        '
        'bbiRefresh
        '
        Me.bbiRefresh.AccessibleDescription = "Refresh Bookings"
        Me.bbiRefresh.AccessibleName = "Refresh Bookings"
        Me.bbiRefresh.Caption = "Refresh"
        Me.bbiRefresh.Id = 3
        Me.bbiRefresh.ImageOptions.ImageIndex = 13
        Me.bbiRefresh.ImageOptions.LargeImageIndex = 19
        Me.bbiRefresh.Name = "bbiRefresh"
        '
        'DashboardBarButtonItem
        '
        Me.DashboardBarButtonItem.Caption = "Dashboard"
        Me.DashboardBarButtonItem.Id = 11
        Me.DashboardBarButtonItem.ImageOptions.LargeImageIndex = 8
        Me.DashboardBarButtonItem.Name = "DashboardBarButtonItem"
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "BarButtonItem8"
        Me.BarButtonItem8.Id = 13
        Me.BarButtonItem8.Name = "BarButtonItem8"
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Caption = "BarButtonItem9"
        Me.BarButtonItem9.Id = 14
        Me.BarButtonItem9.Name = "BarButtonItem9"
        '
        'BarButtonGroup1
        '
        Me.BarButtonGroup1.Id = 16
        Me.BarButtonGroup1.Name = "BarButtonGroup1"
        '
        'ToolbarBarCheckItem
        '
        Me.ToolbarBarCheckItem.Caption = "Toolbar"
        Me.ToolbarBarCheckItem.Id = 17
        Me.ToolbarBarCheckItem.ImageOptions.ImageIndex = 14
        Me.ToolbarBarCheckItem.ImageOptions.LargeImageIndex = 11
        Me.ToolbarBarCheckItem.Name = "ToolbarBarCheckItem"
        '
        'StatusBarCheckItem
        '
        Me.StatusBarCheckItem.BindableChecked = True
        Me.StatusBarCheckItem.Caption = "Status Bar"
        Me.StatusBarCheckItem.Checked = True
        Me.StatusBarCheckItem.Id = 18
        Me.StatusBarCheckItem.ImageOptions.LargeImageIndex = 11
        Me.StatusBarCheckItem.Name = "StatusBarCheckItem"
        '
        'SearchBarBarCheckItem
        '
        Me.SearchBarBarCheckItem.BindableChecked = True
        Me.SearchBarBarCheckItem.Caption = "Search Bar"
        Me.SearchBarBarCheckItem.Checked = True
        Me.SearchBarBarCheckItem.Id = 19
        Me.SearchBarBarCheckItem.ImageOptions.LargeImageIndex = 11
        Me.SearchBarBarCheckItem.Name = "SearchBarBarCheckItem"
        '
        'bbiCMEditBooking
        '
        Me.bbiCMEditBooking.Caption = "Edit Job"
        Me.bbiCMEditBooking.Id = 21
        Me.bbiCMEditBooking.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiCMEditBooking.Name = "bbiCMEditBooking"
        Me.bbiCMEditBooking.Tag = "Job#Edit"
        '
        'bbiCMMoveBooking
        '
        Me.bbiCMMoveBooking.Caption = "Move Booking"
        Me.bbiCMMoveBooking.Id = 22
        Me.bbiCMMoveBooking.Name = "bbiCMMoveBooking"
        Me.bbiCMMoveBooking.Tag = "Booking#Move"
        '
        'CMDuplicateBookingBarButtonItem
        '
        Me.CMDuplicateBookingBarButtonItem.Caption = "Duplicate Booking"
        Me.CMDuplicateBookingBarButtonItem.Id = 23
        Me.CMDuplicateBookingBarButtonItem.Name = "CMDuplicateBookingBarButtonItem"
        Me.CMDuplicateBookingBarButtonItem.Tag = "Booking#Duplicate"
        '
        'CMConfirmBookingBarButtonItem
        '
        Me.CMConfirmBookingBarButtonItem.Caption = "Confirm Booking"
        Me.CMConfirmBookingBarButtonItem.Id = 24
        Me.CMConfirmBookingBarButtonItem.Name = "CMConfirmBookingBarButtonItem"
        Me.CMConfirmBookingBarButtonItem.Tag = "Booking#Confirm"
        '
        'CMExtendBookingBarButtonItem
        '
        Me.CMExtendBookingBarButtonItem.Caption = "Extend Booking"
        Me.CMExtendBookingBarButtonItem.Id = 25
        Me.CMExtendBookingBarButtonItem.Name = "CMExtendBookingBarButtonItem"
        Me.CMExtendBookingBarButtonItem.Tag = "Booking#Extend"
        '
        'CMCancelBookingBarButtonItem
        '
        Me.CMCancelBookingBarButtonItem.Caption = "Cancel Booking"
        Me.CMCancelBookingBarButtonItem.Id = 26
        Me.CMCancelBookingBarButtonItem.Name = "CMCancelBookingBarButtonItem"
        Me.CMCancelBookingBarButtonItem.Tag = "Booking#Cancel"
        '
        'CMDeleteBookingBarButtonItem
        '
        Me.CMDeleteBookingBarButtonItem.Caption = "Delete Job"
        Me.CMDeleteBookingBarButtonItem.Id = 27
        Me.CMDeleteBookingBarButtonItem.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.CMDeleteBookingBarButtonItem.Name = "CMDeleteBookingBarButtonItem"
        Me.CMDeleteBookingBarButtonItem.Tag = "Job#Delete"
        '
        'CMPrintBookingBarButtonItem
        '
        Me.CMPrintBookingBarButtonItem.Caption = "Print Job"
        Me.CMPrintBookingBarButtonItem.Id = 28
        Me.CMPrintBookingBarButtonItem.ImageOptions.Image = My.Resources.Resources.Print_16px
        Me.CMPrintBookingBarButtonItem.Name = "CMPrintBookingBarButtonItem"
        '
        'CMWorkCompletedBarButtonItem
        '
        Me.CMWorkCompletedBarButtonItem.Caption = "Work Completed"
        Me.CMWorkCompletedBarButtonItem.Id = 29
        Me.CMWorkCompletedBarButtonItem.Name = "CMWorkCompletedBarButtonItem"
        Me.CMWorkCompletedBarButtonItem.Tag = "Booking#Set_Work_Completed"
        '
        'CMSMSJobBarButtonItem
        '
        Me.CMSMSJobBarButtonItem.Caption = "SMS Job"
        Me.CMSMSJobBarButtonItem.Id = 30
        Me.CMSMSJobBarButtonItem.Name = "CMSMSJobBarButtonItem"
        Me.CMSMSJobBarButtonItem.Tag = "Booking#SMS"
        '
        'CMSMSConfirmedBarButtonItem
        '
        Me.CMSMSConfirmedBarButtonItem.Caption = "SMS Confirmed"
        Me.CMSMSConfirmedBarButtonItem.Id = 31
        Me.CMSMSConfirmedBarButtonItem.Name = "CMSMSConfirmedBarButtonItem"
        Me.CMSMSConfirmedBarButtonItem.Tag = "Booking#Confirm_SMS"
        '
        'CMSMSOperatorBarButtonItem
        '
        Me.CMSMSOperatorBarButtonItem.Caption = "SMS Operator"
        Me.CMSMSOperatorBarButtonItem.Id = 32
        Me.CMSMSOperatorBarButtonItem.Name = "CMSMSOperatorBarButtonItem"
        Me.CMSMSOperatorBarButtonItem.Tag = "Booking#SMS_Operator"
        '
        'CMClearSMSBarButtonItem
        '
        Me.CMClearSMSBarButtonItem.Caption = "Clear SMS"
        Me.CMClearSMSBarButtonItem.Id = 33
        Me.CMClearSMSBarButtonItem.Name = "CMClearSMSBarButtonItem"
        Me.CMClearSMSBarButtonItem.Tag = "Booking#Clear_SMS"
        '
        'CMChangeSupplierBarButtonItem
        '
        Me.CMChangeSupplierBarButtonItem.Caption = "Change Supplier"
        Me.CMChangeSupplierBarButtonItem.Id = 34
        Me.CMChangeSupplierBarButtonItem.Name = "CMChangeSupplierBarButtonItem"
        '
        'CMCODCollectedBarButtonItem
        '
        Me.CMCODCollectedBarButtonItem.Caption = "COD Collected"
        Me.CMCODCollectedBarButtonItem.Id = 35
        Me.CMCODCollectedBarButtonItem.Name = "CMCODCollectedBarButtonItem"
        '
        'CMProcessDocketBarButtonItem
        '
        Me.CMProcessDocketBarButtonItem.Caption = "Process Docket"
        Me.CMProcessDocketBarButtonItem.Id = 36
        Me.CMProcessDocketBarButtonItem.Name = "CMProcessDocketBarButtonItem"
        '
        'CMGenerateInvoiceBarButtonItem
        '
        Me.CMGenerateInvoiceBarButtonItem.Caption = "Generate Invoice"
        Me.CMGenerateInvoiceBarButtonItem.Id = 37
        Me.CMGenerateInvoiceBarButtonItem.Name = "CMGenerateInvoiceBarButtonItem"
        '
        'CMViewMapBarButtonItem
        '
        Me.CMViewMapBarButtonItem.Caption = "View Map"
        Me.CMViewMapBarButtonItem.Id = 38
        Me.CMViewMapBarButtonItem.Name = "CMViewMapBarButtonItem"
        '
        'qaRefresh
        '
        Me.qaRefresh.Caption = "Refresh"
        Me.qaRefresh.Id = 39
        Me.qaRefresh.ImageOptions.ImageIndex = 5
        Me.qaRefresh.Name = "qaRefresh"
        ToolTipTitleItem2.Text = "Refresh (F5)"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Refresh theh job list"
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.qaRefresh.SuperTip = SuperToolTip2
        '
        'SearchDateRangeBarButtonItem
        '
        Me.SearchDateRangeBarButtonItem.Caption = "Date Range"
        Me.SearchDateRangeBarButtonItem.Id = 40
        Me.SearchDateRangeBarButtonItem.ImageOptions.LargeImageIndex = 1
        Me.SearchDateRangeBarButtonItem.Name = "SearchDateRangeBarButtonItem"
        Me.SearchDateRangeBarButtonItem.Tag = "Job#View"
        '
        'bbiHelp
        '
        Me.bbiHelp.Caption = "Help"
        Me.bbiHelp.Id = 41
        Me.bbiHelp.ImageOptions.ImageIndex = 14
        Me.bbiHelp.Name = "bbiHelp"
        ToolTipTitleItem3.Text = "Help"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Get help on Maintain. Visit our website now."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.bbiHelp.SuperTip = SuperToolTip3
        '
        'bbiManageMyPreference
        '
        Me.bbiManageMyPreference.Caption = "My Preferences"
        Me.bbiManageMyPreference.Id = 46
        Me.bbiManageMyPreference.ImageOptions.LargeImageIndex = 15
        Me.bbiManageMyPreference.Name = "bbiManageMyPreference"
        '
        'LayoutsBarButtonItem
        '
        Me.LayoutsBarButtonItem.Caption = "Layouts"
        Me.LayoutsBarButtonItem.Id = 47
        Me.LayoutsBarButtonItem.ImageOptions.LargeImageIndex = 11
        Me.LayoutsBarButtonItem.Name = "LayoutsBarButtonItem"
        '
        'ExportToPDFBarButtonItem
        '
        Me.ExportToPDFBarButtonItem.AccessibleDescription = "Export to PDF"
        Me.ExportToPDFBarButtonItem.AccessibleName = "Export to PDF"
        Me.ExportToPDFBarButtonItem.Caption = "Export to PDF"
        Me.ExportToPDFBarButtonItem.Id = 50
        Me.ExportToPDFBarButtonItem.ImageOptions.ImageIndex = 0
        Me.ExportToPDFBarButtonItem.Name = "ExportToPDFBarButtonItem"
        '
        'SearchBarSubItem
        '
        Me.SearchBarSubItem.Caption = "Search"
        Me.SearchBarSubItem.Id = 51
        Me.SearchBarSubItem.ImageOptions.ImageIndex = 1
        Me.SearchBarSubItem.ImageOptions.LargeImageIndex = 22
        Me.SearchBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SearchDateRangeBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiSearchJobID), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiSearchAsset), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.bbiSearchRef, False), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.SearchAdvancedBarButtonItem, True)})
        Me.SearchBarSubItem.Name = "SearchBarSubItem"
        '
        'bbiSearchJobID
        '
        Me.bbiSearchJobID.Caption = JobIDTabName
        Me.bbiSearchJobID.Id = 56
        Me.bbiSearchJobID.Name = "bbiSearchJobID"
        Me.bbiSearchJobID.Tag = "Job#View"
        '
        'bbiSearchAsset
        '
        Me.bbiSearchAsset.Caption = "Asset #"
        Me.bbiSearchAsset.Id = 57
        Me.bbiSearchAsset.Name = "bbiSearchAsset"
        Me.bbiSearchAsset.Tag = "Job#View"
        '
        'bbiSearchRef
        '
        Me.bbiSearchRef.Caption = "Ref #"
        Me.bbiSearchRef.Id = 58
        Me.bbiSearchRef.Name = "bbiSearchRef"
        Me.bbiSearchRef.Tag = "Job#View"
        '
        'SearchAdvancedBarButtonItem
        '
        Me.SearchAdvancedBarButtonItem.AccessibleDescription = "Advance Find"
        Me.SearchAdvancedBarButtonItem.AccessibleName = "Advance Find"
        Me.SearchAdvancedBarButtonItem.Caption = "Advanced"
        Me.SearchAdvancedBarButtonItem.Id = 60
        Me.SearchAdvancedBarButtonItem.Name = "SearchAdvancedBarButtonItem"
        Me.SearchAdvancedBarButtonItem.Tag = "General#Advanced_Find"
        '
        'SearchOrderBarButtonItem
        '
        Me.SearchOrderBarButtonItem.Caption = "Cust Order #"
        Me.SearchOrderBarButtonItem.Id = 59
        Me.SearchOrderBarButtonItem.ImageOptions.ImageIndex = 1
        Me.SearchOrderBarButtonItem.ImageOptions.LargeImageIndex = 1
        Me.SearchOrderBarButtonItem.Name = "SearchOrderBarButtonItem"
        '
        'ExportBarSubItem
        '
        Me.ExportBarSubItem.Caption = "Export"
        Me.ExportBarSubItem.Id = 61
        Me.ExportBarSubItem.ImageOptions.LargeImageIndex = 7
        Me.ExportBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ExportToPDFBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExportToHTMLBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExportToMHTBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExportToXLSBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExporttoXLSXBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExportToRTFBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExportToTextBarButtonItem)})
        Me.ExportBarSubItem.Name = "ExportBarSubItem"
        '
        'ExportToHTMLBarButtonItem
        '
        Me.ExportToHTMLBarButtonItem.AccessibleDescription = "Export to HTML"
        Me.ExportToHTMLBarButtonItem.AccessibleName = "Export to HTML"
        Me.ExportToHTMLBarButtonItem.Caption = "Export to HTML"
        Me.ExportToHTMLBarButtonItem.Id = 63
        Me.ExportToHTMLBarButtonItem.ImageOptions.ImageIndex = 2
        Me.ExportToHTMLBarButtonItem.ImageOptions.LargeImageIndex = 14
        Me.ExportToHTMLBarButtonItem.Name = "ExportToHTMLBarButtonItem"
        '
        'ExportToMHTBarButtonItem
        '
        Me.ExportToMHTBarButtonItem.AccessibleDescription = "Export to MHT"
        Me.ExportToMHTBarButtonItem.AccessibleName = "Export to MHT"
        Me.ExportToMHTBarButtonItem.Caption = "Export to MHT"
        Me.ExportToMHTBarButtonItem.Id = 64
        Me.ExportToMHTBarButtonItem.ImageOptions.ImageIndex = 3
        Me.ExportToMHTBarButtonItem.ImageOptions.LargeImageIndex = 14
        Me.ExportToMHTBarButtonItem.Name = "ExportToMHTBarButtonItem"
        '
        'ExportToXLSBarButtonItem
        '
        Me.ExportToXLSBarButtonItem.AccessibleDescription = "Export to XLS"
        Me.ExportToXLSBarButtonItem.AccessibleName = "Export to XLS"
        Me.ExportToXLSBarButtonItem.Caption = "Export to XLS"
        Me.ExportToXLSBarButtonItem.Id = 65
        Me.ExportToXLSBarButtonItem.ImageOptions.ImageIndex = 4
        Me.ExportToXLSBarButtonItem.ImageOptions.LargeImageIndex = 14
        Me.ExportToXLSBarButtonItem.Name = "ExportToXLSBarButtonItem"
        '
        'ExporttoXLSXBarButtonItem
        '
        Me.ExporttoXLSXBarButtonItem.AccessibleDescription = "Export to XLSX"
        Me.ExporttoXLSXBarButtonItem.AccessibleName = "Export to XLSX"
        Me.ExporttoXLSXBarButtonItem.Caption = "Export to XLSX"
        Me.ExporttoXLSXBarButtonItem.Id = 69
        Me.ExporttoXLSXBarButtonItem.ImageOptions.ImageIndex = 4
        Me.ExporttoXLSXBarButtonItem.Name = "ExporttoXLSXBarButtonItem"
        '
        'ExportToRTFBarButtonItem
        '
        Me.ExportToRTFBarButtonItem.AccessibleDescription = "Export to RTF"
        Me.ExportToRTFBarButtonItem.AccessibleName = "Export to RTF"
        Me.ExportToRTFBarButtonItem.Caption = "Export to RTF"
        Me.ExportToRTFBarButtonItem.Id = 66
        Me.ExportToRTFBarButtonItem.ImageOptions.ImageIndex = 5
        Me.ExportToRTFBarButtonItem.ImageOptions.LargeImageIndex = 14
        Me.ExportToRTFBarButtonItem.Name = "ExportToRTFBarButtonItem"
        '
        'ExportToTextBarButtonItem
        '
        Me.ExportToTextBarButtonItem.AccessibleDescription = "Export to Text"
        Me.ExportToTextBarButtonItem.AccessibleName = "Export to Text"
        Me.ExportToTextBarButtonItem.Caption = "Export to Text"
        Me.ExportToTextBarButtonItem.Id = 68
        Me.ExportToTextBarButtonItem.ImageOptions.ImageIndex = 7
        Me.ExportToTextBarButtonItem.ImageOptions.LargeImageIndex = 14
        Me.ExportToTextBarButtonItem.Name = "ExportToTextBarButtonItem"
        '
        'QuickFilterBarSubItem
        '
        Me.QuickFilterBarSubItem.Caption = "Quick Filter"
        Me.QuickFilterBarSubItem.Id = 71
        Me.QuickFilterBarSubItem.ImageOptions.LargeImageIndex = 8
        Me.QuickFilterBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bciAllJobs), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.bciAllJobsByStatus), New DevExpress.XtraBars.LinkPersistInfo(Me.bciAllJobsByPriority), New DevExpress.XtraBars.LinkPersistInfo(Me.bciAllJobsByJobType)})
        Me.QuickFilterBarSubItem.Name = "QuickFilterBarSubItem"
        '
        'bciAllJobs
        '
        Me.bciAllJobs.BindableChecked = True
        Me.bciAllJobs.Caption = "All Jobs"
        Me.bciAllJobs.Checked = True
        Me.bciAllJobs.Id = 73
        Me.bciAllJobs.Name = "bciAllJobs"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "All Jobs By Status"
        Me.BarSubItem1.Id = 165
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarCheckItem1)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'BarCheckItem1
        '
        Me.BarCheckItem1.Caption = "temp"
        Me.BarCheckItem1.Id = 166
        Me.BarCheckItem1.Name = "BarCheckItem1"
        '
        'bciAllJobsByStatus
        '
        Me.bciAllJobsByStatus.Caption = "All Jobs By Status"
        Me.bciAllJobsByStatus.Id = 74
        Me.bciAllJobsByStatus.Name = "bciAllJobsByStatus"
        '
        'bciAllJobsByPriority
        '
        Me.bciAllJobsByPriority.Caption = "All Jobs By Priority"
        Me.bciAllJobsByPriority.Id = 75
        Me.bciAllJobsByPriority.Name = "bciAllJobsByPriority"
        '
        'bciAllJobsByJobType
        '
        Me.bciAllJobsByJobType.Caption = "All Jobs By Job Type"
        Me.bciAllJobsByJobType.Id = 76
        Me.bciAllJobsByJobType.Name = "bciAllJobsByJobType"
        '
        'cmdViewColumn
        '
        Me.cmdViewColumn.Caption = "View Columns"
        Me.cmdViewColumn.Id = 20
        Me.cmdViewColumn.ImageOptions.LargeImageIndex = 2
        Me.cmdViewColumn.Name = "cmdViewColumn"
        ToolTipTitleItem4.Text = "View Columns"
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        Me.cmdViewColumn.SuperTip = SuperToolTip4
        '
        'BookingLayoutBarSubItem
        '
        Me.BookingLayoutBarSubItem.Caption = "Booking Layout"
        Me.BookingLayoutBarSubItem.Id = 74
        Me.BookingLayoutBarSubItem.ImageOptions.LargeImageIndex = 11
        Me.BookingLayoutBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.DefaultViewBarCheckItem), New DevExpress.XtraBars.LinkPersistInfo(Me.WeeklyViewBarCheckItem)})
        Me.BookingLayoutBarSubItem.Name = "BookingLayoutBarSubItem"
        '
        'DefaultViewBarCheckItem
        '
        Me.DefaultViewBarCheckItem.BindableChecked = True
        Me.DefaultViewBarCheckItem.Caption = "Default View"
        Me.DefaultViewBarCheckItem.Checked = True
        Me.DefaultViewBarCheckItem.Id = 75
        Me.DefaultViewBarCheckItem.Name = "DefaultViewBarCheckItem"
        '
        'WeeklyViewBarCheckItem
        '
        Me.WeeklyViewBarCheckItem.Caption = "Weekly View"
        Me.WeeklyViewBarCheckItem.Id = 76
        Me.WeeklyViewBarCheckItem.Name = "WeeklyViewBarCheckItem"
        '
        'bbiManageUsers
        '
        Me.bbiManageUsers.Caption = "Security"
        Me.bbiManageUsers.Id = 77
        Me.bbiManageUsers.ImageOptions.ImageIndex = 12
        Me.bbiManageUsers.ImageOptions.LargeImageIndex = 23
        Me.bbiManageUsers.Name = "bbiManageUsers"
        Me.bbiManageUsers.Tag = "Security#View"
        '
        'bbiManageAssetTypes
        '
        Me.bbiManageAssetTypes.Caption = "Asset Types"
        Me.bbiManageAssetTypes.Id = 78
        Me.bbiManageAssetTypes.ImageOptions.LargeImageIndex = 19
        Me.bbiManageAssetTypes.Name = "bbiManageAssetTypes"
        Me.bbiManageAssetTypes.Tag = "AssetType#View"
        '
        'bbiManageAssets
        '
        Me.bbiManageAssets.Caption = "Assets"
        Me.bbiManageAssets.Id = 80
        Me.bbiManageAssets.ImageOptions.ImageIndex = 14
        Me.bbiManageAssets.ImageOptions.LargeImageIndex = 30
        Me.bbiManageAssets.Name = "bbiManageAssets"
        Me.bbiManageAssets.Tag = "Asset#View"
        '
        'bbiManageTemplates
        '
        Me.bbiManageTemplates.Caption = "Templates"
        Me.bbiManageTemplates.Id = 81
        Me.bbiManageTemplates.ImageOptions.ImageIndex = 12
        Me.bbiManageTemplates.ImageOptions.LargeImageIndex = 32
        Me.bbiManageTemplates.Name = "bbiManageTemplates"
        Me.bbiManageTemplates.Tag = "Templates#View"
        '
        'bbiManageInventoryItems
        '
        Me.bbiManageInventoryItems.Caption = "Inventory"
        Me.bbiManageInventoryItems.Id = 82
        Me.bbiManageInventoryItems.ImageOptions.ImageIndex = 14
        Me.bbiManageInventoryItems.ImageOptions.LargeImageIndex = 31
        Me.bbiManageInventoryItems.Name = "bbiManageInventoryItems"
        Me.bbiManageInventoryItems.Tag = "Inventory#View"
        '
        'CompanyDetailsBarCheckItem
        '
        Me.CompanyDetailsBarCheckItem.BindableChecked = True
        Me.CompanyDetailsBarCheckItem.Caption = "Company Details"
        Me.CompanyDetailsBarCheckItem.Checked = True
        Me.CompanyDetailsBarCheckItem.Id = 88
        Me.CompanyDetailsBarCheckItem.ImageOptions.LargeImageIndex = 11
        Me.CompanyDetailsBarCheckItem.Name = "CompanyDetailsBarCheckItem"
        '
        'ChangePasswordBarButtonItem
        '
        Me.ChangePasswordBarButtonItem.Caption = "Change Password"
        Me.ChangePasswordBarButtonItem.Id = 89
        Me.ChangePasswordBarButtonItem.ImageOptions.LargeImageIndex = 11
        Me.ChangePasswordBarButtonItem.Name = "ChangePasswordBarButtonItem"
        '
        'HelpEnterProductKeyBarButtonItem
        '
        Me.HelpEnterProductKeyBarButtonItem.Caption = "Enter Product Key"
        Me.HelpEnterProductKeyBarButtonItem.Id = 106
        Me.HelpEnterProductKeyBarButtonItem.ImageOptions.ImageIndex = 8
        Me.HelpEnterProductKeyBarButtonItem.ImageOptions.LargeImageIndex = 15
        Me.HelpEnterProductKeyBarButtonItem.Name = "HelpEnterProductKeyBarButtonItem"
        '
        'HelpAboutEMSBarButtonItem
        '
        Me.HelpAboutEMSBarButtonItem.Caption = "About Maintain"
        Me.HelpAboutEMSBarButtonItem.Id = 107
        Me.HelpAboutEMSBarButtonItem.Name = "HelpAboutEMSBarButtonItem"
        '
        'HelpCheckForUpdatesBarButtonItem
        '
        Me.HelpCheckForUpdatesBarButtonItem.Caption = "Check For Updates"
        Me.HelpCheckForUpdatesBarButtonItem.Id = 108
        Me.HelpCheckForUpdatesBarButtonItem.Name = "HelpCheckForUpdatesBarButtonItem"
        '
        'bbiManageMakeModels
        '
        Me.bbiManageMakeModels.Caption = "Make-Model"
        Me.bbiManageMakeModels.Id = 109
        Me.bbiManageMakeModels.ImageOptions.LargeImageIndex = 11
        Me.bbiManageMakeModels.Name = "bbiManageMakeModels"
        Me.bbiManageMakeModels.Tag = "MakeModel#View"
        '
        'DataConfigurationBarSubItem
        '
        Me.DataConfigurationBarSubItem.Caption = "Data Configuration"
        Me.DataConfigurationBarSubItem.Id = 111
        Me.DataConfigurationBarSubItem.ImageOptions.LargeImageIndex = 4
        Me.DataConfigurationBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.subEquipment), New DevExpress.XtraBars.LinkPersistInfo(Me.subCompliance), New DevExpress.XtraBars.LinkPersistInfo(Me.subJobs), New DevExpress.XtraBars.LinkPersistInfo(Me.subSuppliers), New DevExpress.XtraBars.LinkPersistInfo(Me.subInventory), New DevExpress.XtraBars.LinkPersistInfo(Me.subFuels)})
        Me.DataConfigurationBarSubItem.Name = "DataConfigurationBarSubItem"
        '
        'subEquipment
        '
        Me.subEquipment.Caption = "Equipment"
        Me.subEquipment.Id = 180
        Me.subEquipment.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiManageAssetTypes), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiManageMakeModels)})
        Me.subEquipment.Name = "subEquipment"
        '
        'subCompliance
        '
        Me.subCompliance.Caption = "Compliance"
        Me.subCompliance.Id = 181
        Me.subCompliance.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiPortfolio), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiPortfolioType), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiBroker)})
        Me.subCompliance.Name = "subCompliance"
        '
        'bbiPortfolio
        '
        Me.bbiPortfolio.Caption = "Portfolio"
        Me.bbiPortfolio.Id = 178
        Me.bbiPortfolio.Name = "bbiPortfolio"
        Me.bbiPortfolio.Tag = "Portfolio#View"
        '
        'bbiPortfolioType
        '
        Me.bbiPortfolioType.Caption = "Portfolio Type"
        Me.bbiPortfolioType.Id = 177
        Me.bbiPortfolioType.Name = "bbiPortfolioType"
        Me.bbiPortfolioType.Tag = "PortfolioType#View"
        '
        'bbiBroker
        '
        Me.bbiBroker.Caption = "Broker"
        Me.bbiBroker.Id = 178
        Me.bbiBroker.Name = "bbiBroker"
        Me.bbiBroker.Tag = "Broker#View"
        '
        'subJobs
        '
        Me.subJobs.Caption = "Jobs"
        Me.subJobs.Id = 182
        Me.subJobs.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiManageLabourType), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiJobType), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiManageLabourer)})
        Me.subJobs.Name = "subJobs"
        '
        'bbiManageLabourType
        '
        Me.bbiManageLabourType.Caption = "Labour Type"
        Me.bbiManageLabourType.Id = 143
        Me.bbiManageLabourType.Name = "bbiManageLabourType"
        Me.bbiManageLabourType.Tag = "LabourType#View"
        '
        'bbiJobType
        '
        Me.bbiJobType.Caption = "Sub-Types"
        Me.bbiJobType.Id = 144
        Me.bbiJobType.Name = "bbiJobType"
        Me.bbiJobType.Tag = "JobType#View"
        '
        'bbiManageLabourer
        '
        Me.bbiManageLabourer.Caption = "Labourer"
        Me.bbiManageLabourer.Id = 171
        Me.bbiManageLabourer.Name = "bbiManageLabourer"
        Me.bbiManageLabourer.Tag = "Labourer#View"
        '
        'subSuppliers
        '
        Me.subSuppliers.Caption = "Suppliers"
        Me.subSuppliers.Id = 183
        Me.subSuppliers.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiManageSupplier), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiManageSupplierType)})
        Me.subSuppliers.Name = "subSuppliers"
        '
        'bbiManageSupplier
        '
        Me.bbiManageSupplier.Caption = "Supplier"
        Me.bbiManageSupplier.Id = 150
        Me.bbiManageSupplier.Name = "bbiManageSupplier"
        Me.bbiManageSupplier.Tag = "Suppliers#View"
        '
        'bbiManageSupplierType
        '
        Me.bbiManageSupplierType.Caption = "Supplier Type"
        Me.bbiManageSupplierType.Id = 151
        Me.bbiManageSupplierType.Name = "bbiManageSupplierType"
        Me.bbiManageSupplierType.Tag = "SupplierType#View"
        '
        'subInventory
        '
        Me.subInventory.Caption = "Inventory"
        Me.subInventory.Id = 184
        Me.subInventory.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiManageStore), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiManageInventoryType), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiManageTaxCodes), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiManageMeasureUnitForm), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiManageManufacturer)})
        Me.subInventory.Name = "subInventory"
        '
        'bbiManageStore
        '
        Me.bbiManageStore.Caption = "Store"
        Me.bbiManageStore.Id = 148
        Me.bbiManageStore.Name = "bbiManageStore"
        Me.bbiManageStore.Tag = "Store#View"
        '
        'bbiManageInventoryType
        '
        Me.bbiManageInventoryType.Caption = "Inventory Type"
        Me.bbiManageInventoryType.Id = 146
        Me.bbiManageInventoryType.Name = "bbiManageInventoryType"
        Me.bbiManageInventoryType.Tag = "InventoryType#View"
        '
        'bbiManageTaxCodes
        '
        Me.bbiManageTaxCodes.Caption = "Tax Code"
        Me.bbiManageTaxCodes.Id = 147
        Me.bbiManageTaxCodes.Name = "bbiManageTaxCodes"
        Me.bbiManageTaxCodes.Tag = "TaxCode#View"
        '
        'bbiManageMeasureUnitForm
        '
        Me.bbiManageMeasureUnitForm.Caption = "Measure Unit"
        Me.bbiManageMeasureUnitForm.Id = 145
        Me.bbiManageMeasureUnitForm.Name = "bbiManageMeasureUnitForm"
        Me.bbiManageMeasureUnitForm.Tag = "MeasureUnit#View"
        '
        'bbiManageManufacturer
        '
        Me.bbiManageManufacturer.Caption = "Manufacturer"
        Me.bbiManageManufacturer.Id = 149
        Me.bbiManageManufacturer.Name = "bbiManageManufacturer"
        Me.bbiManageManufacturer.Tag = "Manufacturer#View"
        '
        'subFuels
        '
        Me.subFuels.Caption = "Fuels"
        Me.subFuels.Id = 185
        Me.subFuels.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiManageFuelBrand), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiManageFuelType)})
        Me.subFuels.Name = "subFuels"
        '
        'bbiManageFuelBrand
        '
        Me.bbiManageFuelBrand.Caption = "Fuel Brand"
        Me.bbiManageFuelBrand.Id = 153
        Me.bbiManageFuelBrand.Name = "bbiManageFuelBrand"
        Me.bbiManageFuelBrand.Tag = "FuelBrand#View"
        '
        'bbiManageFuelType
        '
        Me.bbiManageFuelType.Caption = "Fuel Type"
        Me.bbiManageFuelType.Id = 154
        Me.bbiManageFuelType.Name = "bbiManageFuelType"
        Me.bbiManageFuelType.Tag = "FuelType#View"
        '
        'ViewBarSubItem
        '
        Me.ViewBarSubItem.Caption = "Preference"
        Me.ViewBarSubItem.Id = 113
        Me.ViewBarSubItem.ImageOptions.LargeImageIndex = 15
        Me.ViewBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiManageMyPreference), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangePasswordBarButtonItem)})
        Me.ViewBarSubItem.Name = "ViewBarSubItem"
        '
        'bbiGenerateJobConfirmation
        '
        Me.bbiGenerateJobConfirmation.Caption = "Generate Job Confirmation"
        Me.bbiGenerateJobConfirmation.Id = 115
        Me.bbiGenerateJobConfirmation.Name = "bbiGenerateJobConfirmation"
        '
        'CMbbiAddMachine
        '
        Me.CMbbiAddMachine.Caption = "Add Machine"
        Me.CMbbiAddMachine.Id = 116
        Me.CMbbiAddMachine.Name = "CMbbiAddMachine"
        Me.CMbbiAddMachine.Tag = "Booking#Add"
        '
        'bsiHelp
        '
        Me.bsiHelp.Caption = "Help"
        Me.bsiHelp.Id = 117
        Me.bsiHelp.ImageOptions.LargeImageIndex = 9
        Me.bsiHelp.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiOnlineHelp)})
        Me.bsiHelp.Name = "bsiHelp"
        '
        'bbiOnlineHelp
        '
        Me.bbiOnlineHelp.Caption = "Online Help"
        Me.bbiOnlineHelp.Id = 123
        Me.bbiOnlineHelp.Name = "bbiOnlineHelp"
        '
        'bbiReportsCenter
        '
        Me.bbiReportsCenter.Caption = "Reports Center"
        Me.bbiReportsCenter.Id = 118
        Me.bbiReportsCenter.ImageOptions.LargeImageIndex = 20
        Me.bbiReportsCenter.Name = "bbiReportsCenter"
        Me.bbiReportsCenter.Tag = "Reports#View"
        '
        'bsiTools
        '
        Me.bsiTools.Caption = "Tools"
        Me.bsiTools.Id = 119
        Me.bsiTools.ImageOptions.LargeImageIndex = 31
        Me.bsiTools.Name = "bsiTools"
        '
        'bbiSearchTipOrder
        '
        Me.bbiSearchTipOrder.Caption = "Tip Order #"
        Me.bbiSearchTipOrder.Id = 121
        Me.bbiSearchTipOrder.ImageOptions.ImageIndex = 1
        Me.bbiSearchTipOrder.ImageOptions.LargeImageIndex = 1
        Me.bbiSearchTipOrder.Name = "bbiSearchTipOrder"
        '
        'bbiAddNote
        '
        Me.bbiAddNote.Caption = "Add Note"
        Me.bbiAddNote.Id = 125
        Me.bbiAddNote.Name = "bbiAddNote"
        '
        'bbiEditNote
        '
        Me.bbiEditNote.Caption = "Edit Note"
        Me.bbiEditNote.Id = 126
        Me.bbiEditNote.Name = "bbiEditNote"
        '
        'bbiDeleteNote
        '
        Me.bbiDeleteNote.Caption = "Delete Note"
        Me.bbiDeleteNote.Id = 127
        Me.bbiDeleteNote.Name = "bbiDeleteNote"
        '
        'bbiManageRateTypes
        '
        Me.bbiManageRateTypes.Caption = "Rate Types"
        Me.bbiManageRateTypes.Id = 129
        Me.bbiManageRateTypes.Name = "bbiManageRateTypes"
        '
        'bciAsset
        '
        Me.bciAsset.BindableChecked = True
        Me.bciAsset.Caption = JobAssetTabName
        Me.bciAsset.Checked = True
        Me.bciAsset.Id = 130
        Me.bciAsset.Name = "bciAsset"
        '
        'CMbbiEmailJob
        '
        Me.CMbbiEmailJob.Caption = "Email Job"
        Me.CMbbiEmailJob.Id = 131
        Me.CMbbiEmailJob.Name = "CMbbiEmailJob"
        '
        'bbiSearchWorkOrder
        '
        Me.bbiSearchWorkOrder.Caption = "Work Order #"
        Me.bbiSearchWorkOrder.Id = 135
        Me.bbiSearchWorkOrder.ImageOptions.ImageIndex = 1
        Me.bbiSearchWorkOrder.Name = "bbiSearchWorkOrder"
        '
        'bbiManageFuelLog
        '
        Me.bbiManageFuelLog.Caption = "Fuel Log"
        Me.bbiManageFuelLog.Id = 141
        Me.bbiManageFuelLog.ImageOptions.LargeImageIndex = 18
        Me.bbiManageFuelLog.Name = "bbiManageFuelLog"
        Me.bbiManageFuelLog.Tag = "FuelLog#View"
        '
        'bbiManagePurchaseOrders
        '
        Me.bbiManagePurchaseOrders.Caption = "Purchase Orders"
        Me.bbiManagePurchaseOrders.Id = 142
        Me.bbiManagePurchaseOrders.ImageOptions.LargeImageIndex = 16
        Me.bbiManagePurchaseOrders.Name = "bbiManagePurchaseOrders"
        Me.bbiManagePurchaseOrders.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bciStartDate
        '
        Me.bciStartDate.BindableChecked = True
        Me.bciStartDate.Caption = "Start Date"
        Me.bciStartDate.Checked = True
        Me.bciStartDate.Id = 156
        Me.bciStartDate.Name = "bciStartDate"
        '
        'bciJobID
        '
        Me.bciJobID.Caption = JobIDTabName
        Me.bciJobID.Id = 157
        Me.bciJobID.Name = "bciJobID"
        '
        'bciStatusCode
        '
        Me.bciStatusCode.BindableChecked = True
        Me.bciStatusCode.Caption = "Status Code"
        Me.bciStatusCode.Checked = True
        Me.bciStatusCode.Id = 158
        Me.bciStatusCode.Name = "bciStatusCode"
        '
        'bciStartTime
        '
        Me.bciStartTime.BindableChecked = True
        Me.bciStartTime.Caption = "Start Time"
        Me.bciStartTime.Checked = True
        Me.bciStartTime.Id = 159
        Me.bciStartTime.Name = "bciStartTime"
        '
        'bciTypeCode
        '
        Me.bciTypeCode.BindableChecked = True
        Me.bciTypeCode.Caption = "Type Code"
        Me.bciTypeCode.Checked = True
        Me.bciTypeCode.Id = 160
        Me.bciTypeCode.Name = "bciTypeCode"
        '
        'bciAsset1
        '
        Me.bciAsset1.BindableChecked = True
        Me.bciAsset1.Caption = JobAssetTabName
        Me.bciAsset1.Checked = True
        Me.bciAsset1.Id = 161
        Me.bciAsset1.Name = "bciAsset1"
        '
        'bciDescription
        '
        Me.bciDescription.BindableChecked = True
        Me.bciDescription.Caption = "Description"
        Me.bciDescription.Checked = True
        Me.bciDescription.Id = 162
        Me.bciDescription.Name = "bciDescription"
        '
        'bciReference
        '
        Me.bciReference.BindableChecked = True
        Me.bciReference.Caption = "Reference"
        Me.bciReference.Checked = True
        Me.bciReference.Id = 163
        Me.bciReference.Name = "bciReference"
        '
        'bciPriorityDescription
        '
        Me.bciPriorityDescription.BindableChecked = True
        Me.bciPriorityDescription.Caption = "Priority Description"
        Me.bciPriorityDescription.Checked = True
        Me.bciPriorityDescription.Id = 164
        Me.bciPriorityDescription.Name = "bciPriorityDescription"
        '
        'bttPMSchedule
        '
        Me.bttPMSchedule.Caption = "PM Schedules"
        Me.bttPMSchedule.Id = 167
        Me.bttPMSchedule.ImageOptions.LargeImageIndex = 21
        Me.bttPMSchedule.Name = "bttPMSchedule"
        Me.bttPMSchedule.Tag = "PMSchedule#View"
        '
        'bbiCreateJobFromAlert
        '
        Me.bbiCreateJobFromAlert.Caption = "Create Job"
        Me.bbiCreateJobFromAlert.Id = 168
        Me.bbiCreateJobFromAlert.Name = "bbiCreateJobFromAlert"
        '
        'bbiRemoveAlert
        '
        Me.bbiRemoveAlert.Caption = "Remove Job"
        Me.bbiRemoveAlert.Id = 169
        Me.bbiRemoveAlert.Name = "bbiRemoveAlert"
        '
        'bbiWorkspace
        '
        Me.bbiWorkspace.Caption = "Workspace"
        Me.bbiWorkspace.Id = 170
        Me.bbiWorkspace.ImageOptions.ImageIndex = 0
        Me.bbiWorkspace.ImageOptions.LargeImageIndex = 28
        Me.bbiWorkspace.Name = "bbiWorkspace"
        Me.bbiWorkspace.Tag = "Workspace#View"
        '
        'cmdVisualise
        '
        Me.cmdVisualise.Caption = "Schedule"
        Me.cmdVisualise.Id = 172
        Me.cmdVisualise.ImageOptions.LargeImageIndex = 21
        Me.cmdVisualise.Name = "cmdVisualise"
        Me.cmdVisualise.Tag = "Schedule#View"
        '
        'cmdPrintWorkSheet
        '
        Me.cmdPrintWorkSheet.Caption = "Print Worksheet"
        Me.cmdPrintWorkSheet.Id = 173
        Me.cmdPrintWorkSheet.ImageOptions.Image = My.Resources.Resources.Print_16px
        Me.cmdPrintWorkSheet.Name = "cmdPrintWorkSheet"
        '
        'cmdEmailWorkSheet
        '
        Me.cmdEmailWorkSheet.Caption = "Email Worksheet"
        Me.cmdEmailWorkSheet.Id = 201
        Me.cmdEmailWorkSheet.ImageOptions.Image = My.Resources.Resources.Mail_icon
        Me.cmdEmailWorkSheet.Name = "cmdEmailWorkSheet"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Caption = "Tools"
        Me.BarSubItem2.Id = 174
        Me.BarSubItem2.ImageOptions.Image = CType(resources.GetObject("BarSubItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.BarSubItem2.ImageOptions.LargeImageIndex = 29
        Me.BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdCommunicationLog), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdSQL)})
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'cmdCommunicationLog
        '
        Me.cmdCommunicationLog.Caption = "Communication Logs"
        Me.cmdCommunicationLog.Id = 187
        Me.cmdCommunicationLog.Name = "cmdCommunicationLog"
        '
        'cmdSQL
        '
        Me.cmdSQL.Caption = "Query Analyser"
        Me.cmdSQL.Id = 175
        Me.cmdSQL.Name = "cmdSQL"
        Me.cmdSQL.Tag = "QueryAnalyser#View"
        '
        'cmdViewCurrentLocation
        '
        Me.cmdViewCurrentLocation.Caption = "View Current Location"
        Me.cmdViewCurrentLocation.Id = 176
        Me.cmdViewCurrentLocation.Name = "cmdViewCurrentLocation"
        '
        'cmdChangePriority
        '
        Me.cmdChangePriority.Caption = "Change Priority"
        Me.cmdChangePriority.Id = 188
        Me.cmdChangePriority.Name = "cmdChangePriority"
        Me.cmdChangePriority.Tag = "Job#Edit"
        '
        'cmdChangeJobType
        '
        Me.cmdChangeJobType.Caption = "Change Job Type"
        Me.cmdChangeJobType.Id = 189
        Me.cmdChangeJobType.Name = "cmdChangeJobType"
        Me.cmdChangeJobType.Tag = "Job#Edit"
        '
        'cmdChangeStatus
        '
        Me.cmdChangeStatus.Caption = "Change Status"
        Me.cmdChangeStatus.Id = 190
        Me.cmdChangeStatus.Name = "cmdChangeStatus"
        Me.cmdChangeStatus.Tag = "Job#Edit"
        '
        'cmdChangeStartDate
        '
        Me.cmdChangeStartDate.Caption = "Change Start Date"
        Me.cmdChangeStartDate.Id = 191
        Me.cmdChangeStartDate.Name = "cmdChangeStartDate"
        Me.cmdChangeStartDate.Tag = "Job#Edit"
        '
        'cmdChangeEndDate
        '
        Me.cmdChangeEndDate.Caption = "Change Finish Date"
        Me.cmdChangeEndDate.Id = 192
        Me.cmdChangeEndDate.Name = "cmdChangeEndDate"
        Me.cmdChangeEndDate.Tag = "Job#Edit"
        '
        'cmdSiteAddress
        '
        Me.cmdSiteAddress.Caption = "Site Address"
        Me.cmdSiteAddress.Id = 193
        Me.cmdSiteAddress.ImageOptions.LargeImageIndex = 24
        Me.cmdSiteAddress.Name = "cmdSiteAddress"
        Me.cmdSiteAddress.Tag = "SiteAddress#View"
        '
        'icRibbonLargeImage
        '
        Me.icRibbonLargeImage.ImageSize = New System.Drawing.Size(32, 32)
        Me.icRibbonLargeImage.ImageStream = CType(resources.GetObject("icRibbonLargeImage.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.icRibbonLargeImage.Images.SetKeyName(0, "mnubtnAdd.png")
        Me.icRibbonLargeImage.Images.SetKeyName(1, "mnubtnBulkSMS.png")
        Me.icRibbonLargeImage.Images.SetKeyName(2, "mnubtnColumns.png")
        Me.icRibbonLargeImage.Images.SetKeyName(3, "mnubtnCustomer.png")
        Me.icRibbonLargeImage.Images.SetKeyName(4, "mnubtnDataConfiguration.png")
        Me.icRibbonLargeImage.Images.SetKeyName(5, "mnubtnDocket.png")
        Me.icRibbonLargeImage.Images.SetKeyName(6, "mnubtnDumpSite.png")
        Me.icRibbonLargeImage.Images.SetKeyName(7, "mnubtnExport.png")
        Me.icRibbonLargeImage.Images.SetKeyName(8, "mnubtnFilter.png")
        Me.icRibbonLargeImage.Images.SetKeyName(9, "mnubtnHelp.png")
        Me.icRibbonLargeImage.Images.SetKeyName(10, "mnubtnInvoice.png")
        Me.icRibbonLargeImage.Images.SetKeyName(11, "mnubtnLayout.png")
        Me.icRibbonLargeImage.Images.SetKeyName(12, "mnubtnMap.png")
        Me.icRibbonLargeImage.Images.SetKeyName(13, "mnubtnMobileDocketing.png")
        Me.icRibbonLargeImage.Images.SetKeyName(14, "mnubtnOperators.png")
        Me.icRibbonLargeImage.Images.SetKeyName(15, "mnubtnPreferences.png")
        Me.icRibbonLargeImage.Images.SetKeyName(16, "mnubtnPriceList.png")
        Me.icRibbonLargeImage.Images.SetKeyName(17, "mnubtnPrint.png")
        Me.icRibbonLargeImage.Images.SetKeyName(18, "mnubtnQuotes.png")
        Me.icRibbonLargeImage.Images.SetKeyName(19, "mnubtnRefresh.png")
        Me.icRibbonLargeImage.Images.SetKeyName(20, "mnubtnReport.png")
        Me.icRibbonLargeImage.Images.SetKeyName(21, "mnubtnRequest.png")
        Me.icRibbonLargeImage.Images.SetKeyName(22, "mnubtnSearch.png")
        Me.icRibbonLargeImage.Images.SetKeyName(23, "mnubtnSecurity.png")
        Me.icRibbonLargeImage.Images.SetKeyName(24, "mnubtnSiteAddress.png")
        Me.icRibbonLargeImage.Images.SetKeyName(25, "mnubtnSMS.png")
        Me.icRibbonLargeImage.Images.SetKeyName(26, "mnubtnSuppliers.png")
        Me.icRibbonLargeImage.Images.SetKeyName(27, "mnubtnSystemSettings.png")
        Me.icRibbonLargeImage.Images.SetKeyName(28, "mnubtnTimesheet.png")
        Me.icRibbonLargeImage.Images.SetKeyName(29, "mnubtnTools.png")
        Me.icRibbonLargeImage.Images.SetKeyName(30, "mnubtnTransport.png")
        Me.icRibbonLargeImage.Images.SetKeyName(31, "mnubtnVisualise.png")
        Me.icRibbonLargeImage.Images.SetKeyName(32, "mnutbnWHS.png")
        Me.icRibbonLargeImage.Images.SetKeyName(33, "Mobile.png")
        '
        'rpHome
        '
        Me.rpHome.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup3, Me.RibbonPageGroup8, Me.ReportsRibbonPageGroup, Me.RibbonPageGroup9, Me.HelpRibbonPageGroup})
        Me.rpHome.Name = "rpHome"
        Me.rpHome.Text = "Home"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonPageGroup1.ItemLinks.Add(Me.NewBarSubItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiRefresh)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SearchBarSubItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiWorkspace)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.cmdVisualise)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Job Management"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonPageGroup3.ItemLinks.Add(Me.PrintBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.ExportBarSubItem)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Print and Export"
        '
        'RibbonPageGroup8
        '
        Me.RibbonPageGroup8.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonPageGroup8.ItemLinks.Add(Me.LayoutsBarButtonItem)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.QuickFilterBarSubItem)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.cmdViewColumn)
        Me.RibbonPageGroup8.Name = "RibbonPageGroup8"
        Me.RibbonPageGroup8.Text = "Grid Configuration"
        '
        'ReportsRibbonPageGroup
        '
        Me.ReportsRibbonPageGroup.ItemLinks.Add(Me.bbiReportsCenter)
        Me.ReportsRibbonPageGroup.Name = "ReportsRibbonPageGroup"
        Me.ReportsRibbonPageGroup.Text = "Reports"
        '
        'RibbonPageGroup9
        '
        Me.RibbonPageGroup9.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonPageGroup9.ItemLinks.Add(Me.ViewBarSubItem)
        Me.RibbonPageGroup9.Name = "RibbonPageGroup9"
        Me.RibbonPageGroup9.Text = "Preference"
        '
        'HelpRibbonPageGroup
        '
        Me.HelpRibbonPageGroup.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.HelpRibbonPageGroup.ItemLinks.Add(Me.bsiHelp)
        Me.HelpRibbonPageGroup.Name = "HelpRibbonPageGroup"
        Me.HelpRibbonPageGroup.Text = "Help"
        '
        'rpManage
        '
        Me.rpManage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup6, Me.RibbonPageGroup7, Me.RibbonPageGroup4, Me.RibbonPageGroup2})
        Me.rpManage.Name = "rpManage"
        Me.rpManage.Text = "Manage"
        '
        'RibbonPageGroup6
        '
        Me.RibbonPageGroup6.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonPageGroup6.ItemLinks.Add(Me.bbiManageUsers)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.bbiManageAssets)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.bttPMSchedule)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.bbiManageInventoryItems)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.bbiManageFuelLog)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.bbiManagePurchaseOrders)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.bbiManageTemplates)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.cmdSiteAddress)
        Me.RibbonPageGroup6.Name = "RibbonPageGroup6"
        Me.RibbonPageGroup6.Text = "Common Data"
        '
        'RibbonPageGroup7
        '
        Me.RibbonPageGroup7.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonPageGroup7.ItemLinks.Add(Me.DataConfigurationBarSubItem)
        Me.RibbonPageGroup7.Name = "RibbonPageGroup7"
        Me.RibbonPageGroup7.Text = "Data Configuration"
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonPageGroup4.ItemLinks.Add(Me.bbiManageMyPreference)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.bbiManageSystemSettings)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.Text = "Settings"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarSubItem2)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Tools"
        '
        'nbgAsset
        '
        Me.nbgAsset.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nbgAsset.Appearance.Options.UseFont = True
        Me.nbgAsset.Caption = JobAssetTabName
        Me.nbgAsset.ControlContainer = Me.AvailableSuppliersNavBarGCC
        Me.nbgAsset.Expanded = True
        Me.nbgAsset.GroupClientHeight = 79
        Me.nbgAsset.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.nbgAsset.ImageOptions.SmallImageIndex = 16
        Me.nbgAsset.Name = "nbgAsset"
        '
        'AvailableSuppliersNavBarGCC
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.AvailableSuppliersNavBarGCC, DevExpress.Utils.DefaultBoolean.[Default])
        Me.AvailableSuppliersNavBarGCC.Controls.Add(Me.PanelControl2)
        Me.AvailableSuppliersNavBarGCC.Name = "AvailableSuppliersNavBarGCC"
        Me.AvailableSuppliersNavBarGCC.Size = New System.Drawing.Size(244, 414)
        Me.AvailableSuppliersNavBarGCC.TabIndex = 3
        '
        'PanelControl2
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.PanelControl2, DevExpress.Utils.DefaultBoolean.[Default])
        Me.PanelControl2.Controls.Add(Me.ctrAsset1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(244, 414)
        Me.PanelControl2.TabIndex = 0
        '
        'ctrAsset1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.ctrAsset1, DevExpress.Utils.DefaultBoolean.[Default])
        Me.ctrAsset1.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ctrAsset1.Appearance.Options.UseFont = True
        Me.ctrAsset1.Appearance.Options.UseTextOptions = True
        Me.ctrAsset1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ctrAsset1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.ctrAsset1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrAsset1.Location = New System.Drawing.Point(2, 2)
        Me.ctrAsset1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.ctrAsset1.Name = "ctrAsset1"
        Me.ctrAsset1.Size = New System.Drawing.Size(240, 410)
        Me.ctrAsset1.TabIndex = 6
        '
        'DefaultToolTipController1
        '
        Me.DefaultToolTipController1.DefaultController.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.DefaultToolTipController1.DefaultController.Appearance.Options.UseFont = True
        '
        'DockPanel2_Container
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.DockPanel2_Container, DevExpress.Utils.DefaultBoolean.[Default])
        Me.DockPanel2_Container.Controls.Add(Me.ctrMaintenaceAlert1)
        Me.DockPanel2_Container.Location = New System.Drawing.Point(4, 23)
        Me.DockPanel2_Container.Name = "DockPanel2_Container"
        Me.DockPanel2_Container.Size = New System.Drawing.Size(285, 177)
        Me.DockPanel2_Container.TabIndex = 0
        '
        'ctrMaintenaceAlert1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.ctrMaintenaceAlert1, DevExpress.Utils.DefaultBoolean.[Default])
        Me.ctrMaintenaceAlert1.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ctrMaintenaceAlert1.Appearance.Options.UseFont = True
        Me.ctrMaintenaceAlert1.Appearance.Options.UseTextOptions = True
        Me.ctrMaintenaceAlert1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ctrMaintenaceAlert1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.ctrMaintenaceAlert1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrMaintenaceAlert1.Location = New System.Drawing.Point(0, 0)
        Me.ctrMaintenaceAlert1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.ctrMaintenaceAlert1.Name = "ctrMaintenaceAlert1"
        Me.ctrMaintenaceAlert1.Size = New System.Drawing.Size(285, 177)
        Me.ctrMaintenaceAlert1.TabIndex = 20
        '
        'DockPanel1_Container
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.DockPanel1_Container, DevExpress.Utils.DefaultBoolean.[Default])
        Me.DockPanel1_Container.Controls.Add(Me.ctrNote1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(285, 285)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'ctrNote1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.ctrNote1, DevExpress.Utils.DefaultBoolean.[Default])
        Me.ctrNote1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ctrNote1.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.ctrNote1.Appearance.Options.UseBackColor = True
        Me.ctrNote1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrNote1.Location = New System.Drawing.Point(0, 0)
        Me.ctrNote1.Name = "ctrNote1"
        Me.ctrNote1.Size = New System.Drawing.Size(285, 285)
        Me.ctrNote1.TabIndex = 0
        '
        'UicJobDetails1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.UicJobDetails1, DevExpress.Utils.DefaultBoolean.[Default])
        Me.UicJobDetails1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UicJobDetails1.Location = New System.Drawing.Point(0, 0)
        Me.UicJobDetails1.Margin = New System.Windows.Forms.Padding(4)
        Me.UicJobDetails1.Name = "UicJobDetails1"
        Me.UicJobDetails1.Size = New System.Drawing.Size(593, 300)
        Me.UicJobDetails1.TabEnable = True
        Me.UicJobDetails1.TabIndex = 0
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.StatusBar1})
        Me.BarManager1.Controller = Me.BarAndDockingController1
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockManager = Me.DockManager1
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAssetRefresh, Me.bbiAssetPrint, Me.bbiASExpandAll, Me.bbiASCollapseAll, Me.BarEditItem2, Me.MyViewsBarSubItem, Me.StatusBarStaticItem, Me.ProgresStatusBarEditItem, Me.BarStaticItem1, Me.InternetBarStaticItem, Me.bbiRefreshDumpSites, Me.bbiAddDumpSite, Me.bbiEditDumpSite, Me.bbiRefreshNotes, Me.bbiAssetAdd, Me.bbiAssetEdit, Me.bbiAssetDelete, Me.cmdFilterAssetType})
        Me.BarManager1.MaxItemId = 69
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1, Me.RepositoryItemComboBox1, Me.RepositoryItemProgressBar1})
        Me.BarManager1.StatusBar = Me.StatusBar1
        '
        'StatusBar1
        '
        Me.StatusBar1.BarName = "Status Bar"
        Me.StatusBar1.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.StatusBar1.DockCol = 0
        Me.StatusBar1.DockRow = 0
        Me.StatusBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.StatusBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.StatusBarStaticItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ProgresStatusBarEditItem), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarStaticItem1, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.InternetBarStaticItem)})
        Me.StatusBar1.OptionsBar.AllowQuickCustomization = False
        Me.StatusBar1.OptionsBar.DrawDragBorder = False
        Me.StatusBar1.OptionsBar.UseWholeRow = True
        Me.StatusBar1.Text = "Status Bar"
        '
        'StatusBarStaticItem
        '
        Me.StatusBarStaticItem.Id = 54
        Me.StatusBarStaticItem.Name = "StatusBarStaticItem"
        '
        'ProgresStatusBarEditItem
        '
        Me.ProgresStatusBarEditItem.Caption = "BarEditItem1"
        Me.ProgresStatusBarEditItem.Edit = Me.RepositoryItemProgressBar1
        Me.ProgresStatusBarEditItem.EditWidth = 96
        Me.ProgresStatusBarEditItem.Id = 55
        Me.ProgresStatusBarEditItem.Name = "ProgresStatusBarEditItem"
        '
        'RepositoryItemProgressBar1
        '
        Me.RepositoryItemProgressBar1.Name = "RepositoryItemProgressBar1"
        Me.RepositoryItemProgressBar1.Step = 1
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "Internet:"
        Me.BarStaticItem1.Id = 56
        Me.BarStaticItem1.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.BarStaticItem1.ImageOptions.LargeImage = My.Resources.Resources.Add_16
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'InternetBarStaticItem
        '
        Me.InternetBarStaticItem.Id = 57
        Me.InternetBarStaticItem.Name = "InternetBarStaticItem"
        '
        'BarAndDockingController1
        '
        Me.BarAndDockingController1.AppearancesDocking.HidePanelButton.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController1.AppearancesDocking.HidePanelButton.Image = My.Resources.Resources.Add_16
        Me.BarAndDockingController1.AppearancesDocking.HidePanelButton.Options.UseFont = True
        Me.BarAndDockingController1.AppearancesDocking.HidePanelButton.Options.UseImage = True
        Me.BarAndDockingController1.AppearancesDocking.HidePanelButtonActive.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold)
        Me.BarAndDockingController1.AppearancesDocking.HidePanelButtonActive.Image = My.Resources.Resources.Add_16
        Me.BarAndDockingController1.AppearancesDocking.HidePanelButtonActive.Options.UseFont = True
        Me.BarAndDockingController1.AppearancesDocking.HidePanelButtonActive.Options.UseImage = True
        Me.BarAndDockingController1.PropertiesBar.AllowLinkLighting = False
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1139, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 661)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1139, 33)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 661)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1139, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 661)
        '
        'DockManager1
        '
        Me.DockManager1.Controller = Me.BarAndDockingController1
        Me.DockManager1.Form = Me
        Me.DockManager1.MenuManager = Me.BarManager1
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.panelContainer1})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl"})
        '
        'panelContainer1
        '
        Me.panelContainer1.Controls.Add(Me.dpMaintenanceAlert)
        Me.panelContainer1.Controls.Add(Me.dpNotes)
        Me.panelContainer1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.panelContainer1.ID = New System.Guid("235d0a05-189b-494a-8430-23174eb5132a")
        Me.panelContainer1.Location = New System.Drawing.Point(847, 146)
        Me.panelContainer1.Name = "panelContainer1"
        Me.panelContainer1.OriginalSize = New System.Drawing.Size(292, 200)
        Me.panelContainer1.Size = New System.Drawing.Size(292, 515)
        Me.panelContainer1.Text = "panelContainer1"
        '
        'dpMaintenanceAlert
        '
        Me.dpMaintenanceAlert.Controls.Add(Me.DockPanel2_Container)
        Me.dpMaintenanceAlert.Dock = DevExpress.XtraBars.Docking.DockingStyle.Fill
        Me.dpMaintenanceAlert.ID = New System.Guid("5309ee96-f062-4637-9297-16a11121f990")
        Me.dpMaintenanceAlert.Location = New System.Drawing.Point(0, 0)
        Me.dpMaintenanceAlert.Name = "dpMaintenanceAlert"
        Me.dpMaintenanceAlert.Options.ShowCloseButton = False
        Me.dpMaintenanceAlert.OriginalSize = New System.Drawing.Size(292, 202)
        Me.dpMaintenanceAlert.Size = New System.Drawing.Size(292, 204)
        Me.dpMaintenanceAlert.Text = "Maintenance Alerts"
        '
        'dpNotes
        '
        Me.dpNotes.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.dpNotes.Appearance.Options.UseBackColor = True
        Me.dpNotes.Controls.Add(Me.DockPanel1_Container)
        Me.dpNotes.Dock = DevExpress.XtraBars.Docking.DockingStyle.Fill
        Me.dpNotes.ID = New System.Guid("aa0d0314-4093-4fd0-8fe1-63de99b7767a")
        Me.dpNotes.Location = New System.Drawing.Point(0, 204)
        Me.dpNotes.Name = "dpNotes"
        Me.dpNotes.Options.AllowDockBottom = False
        Me.dpNotes.Options.AllowDockFill = False
        Me.dpNotes.Options.AllowDockLeft = False
        Me.dpNotes.Options.AllowDockTop = False
        Me.dpNotes.Options.AllowFloating = False
        Me.dpNotes.Options.FloatOnDblClick = False
        Me.dpNotes.Options.ShowCloseButton = False
        Me.dpNotes.OriginalSize = New System.Drawing.Size(292, 307)
        Me.dpNotes.Size = New System.Drawing.Size(292, 311)
        Me.dpNotes.Text = "Notes"
        '
        'bbiAssetRefresh
        '
        Me.bbiAssetRefresh.Caption = "Refresh"
        Me.bbiAssetRefresh.Id = 3
        Me.bbiAssetRefresh.ImageOptions.Image = My.Resources.Resources.Refresh_16
        Me.bbiAssetRefresh.Name = "bbiAssetRefresh"
        '
        'bbiAssetPrint
        '
        Me.bbiAssetPrint.Caption = "Print"
        Me.bbiAssetPrint.Id = 4
        Me.bbiAssetPrint.ImageOptions.Image = My.Resources.Resources.Print_16px
        Me.bbiAssetPrint.Name = "bbiAssetPrint"
        '
        'bbiASExpandAll
        '
        Me.bbiASExpandAll.Caption = "Expand All"
        Me.bbiASExpandAll.Id = 8
        Me.bbiASExpandAll.ImageOptions.Image = My.Resources.Resources.Expand_Arrow_16px
        Me.bbiASExpandAll.Name = "bbiASExpandAll"
        '
        'bbiASCollapseAll
        '
        Me.bbiASCollapseAll.Caption = "Collapse All"
        Me.bbiASCollapseAll.Id = 9
        Me.bbiASCollapseAll.ImageOptions.Image = My.Resources.Resources.Collapse_Arrow_16px
        Me.bbiASCollapseAll.Name = "bbiASCollapseAll"
        '
        'BarEditItem2
        '
        Me.BarEditItem2.Caption = "BarEditItem2"
        Me.BarEditItem2.Edit = Me.RepositoryItemComboBox1
        Me.BarEditItem2.EditWidth = 112
        Me.BarEditItem2.Id = 35
        Me.BarEditItem2.Name = "BarEditItem2"
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        '
        'MyViewsBarSubItem
        '
        Me.MyViewsBarSubItem.Caption = "My Views"
        Me.MyViewsBarSubItem.Id = 36
        Me.MyViewsBarSubItem.Name = "MyViewsBarSubItem"
        '
        'bbiRefreshDumpSites
        '
        Me.bbiRefreshDumpSites.Caption = "Refresh"
        Me.bbiRefreshDumpSites.Id = 58
        Me.bbiRefreshDumpSites.ImageOptions.Image = My.Resources.Resources.Refresh_16
        Me.bbiRefreshDumpSites.Name = "bbiRefreshDumpSites"
        '
        'bbiAddDumpSite
        '
        Me.bbiAddDumpSite.Caption = "AddDumpSite"
        Me.bbiAddDumpSite.Id = 59
        Me.bbiAddDumpSite.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.bbiAddDumpSite.Name = "bbiAddDumpSite"
        Me.bbiAddDumpSite.Tag = "DumpSites#Add"
        '
        'bbiEditDumpSite
        '
        Me.bbiEditDumpSite.Caption = "EditDumpSite"
        Me.bbiEditDumpSite.Id = 60
        Me.bbiEditDumpSite.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiEditDumpSite.Name = "bbiEditDumpSite"
        Me.bbiEditDumpSite.Tag = "DumpSites#Edit"
        '
        'bbiRefreshNotes
        '
        Me.bbiRefreshNotes.Caption = "BarButtonItem4"
        Me.bbiRefreshNotes.Id = 64
        Me.bbiRefreshNotes.ImageOptions.Image = My.Resources.Resources.Refresh_16
        Me.bbiRefreshNotes.Name = "bbiRefreshNotes"
        '
        'bbiAssetAdd
        '
        Me.bbiAssetAdd.Caption = "Add"
        Me.bbiAssetAdd.Id = 65
        Me.bbiAssetAdd.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.bbiAssetAdd.Name = "bbiAssetAdd"
        '
        'bbiAssetEdit
        '
        Me.bbiAssetEdit.Caption = "Edit"
        Me.bbiAssetEdit.Id = 66
        Me.bbiAssetEdit.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiAssetEdit.Name = "bbiAssetEdit"
        '
        'bbiAssetDelete
        '
        Me.bbiAssetDelete.Caption = "Delete"
        Me.bbiAssetDelete.Id = 67
        Me.bbiAssetDelete.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiAssetDelete.Name = "bbiAssetDelete"
        '
        'cmdFilterAssetType
        '
        Me.cmdFilterAssetType.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.cmdFilterAssetType.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.cmdFilterAssetType.Caption = "Filter"
        Me.cmdFilterAssetType.Id = 68
        Me.cmdFilterAssetType.ImageOptions.Image = My.Resources.Resources.Filter_16px
        Me.cmdFilterAssetType.Name = "cmdFilterAssetType"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'colNoteID
        '
        Me.colNoteID.Caption = "NoteID"
        Me.colNoteID.FieldName = "NoteID"
        Me.colNoteID.Name = "colNoteID"
        '
        'colNoteDate
        '
        Me.colNoteDate.Caption = "Note Date"
        Me.colNoteDate.FieldName = "NoteDate"
        Me.colNoteDate.Name = "colNoteDate"
        '
        'colTitle
        '
        Me.colTitle.Caption = "Title"
        Me.colTitle.FieldName = "Title"
        Me.colTitle.Name = "colTitle"
        Me.colTitle.OptionsColumn.AllowEdit = False
        Me.colTitle.OptionsColumn.ReadOnly = True
        Me.colTitle.Visible = True
        Me.colTitle.VisibleIndex = 0
        Me.colTitle.Width = 122
        '
        'colDetails
        '
        Me.colDetails.Caption = "Details"
        Me.colDetails.FieldName = "Details"
        Me.colDetails.Name = "colDetails"
        '
        'colDateAdded
        '
        Me.colDateAdded.Caption = "DateAdded"
        Me.colDateAdded.FieldName = "DateAdded"
        Me.colDateAdded.Name = "colDateAdded"
        '
        'colAddedBy
        '
        Me.colAddedBy.Caption = "AddedBy"
        Me.colAddedBy.FieldName = "AddedBy"
        Me.colAddedBy.Name = "colAddedBy"
        '
        'colLastUpdated
        '
        Me.colLastUpdated.Caption = "LastUpdated"
        Me.colLastUpdated.FieldName = "LastUpdated"
        Me.colLastUpdated.Name = "colLastUpdated"
        '
        'colUpdatedBy
        '
        Me.colUpdatedBy.Caption = "UpdatedBy"
        Me.colUpdatedBy.FieldName = "UpdatedBy"
        Me.colUpdatedBy.Name = "colUpdatedBy"
        '
        'bs_DumpSites
        '
        Me.bs_DumpSites.DataMember = "DT_DumpSites"
        Me.bs_DumpSites.DataSource = Me.DS_MainForm1
        '
        'DS_MainForm1
        '
        Me.DS_MainForm1.DataSetName = "DS_MainForm"
        Me.DS_MainForm1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'BarButtonItem10
        '
        Me.BarButtonItem10.Name = "BarButtonItem10"
        '
        'BarButtonItem11
        '
        Me.BarButtonItem11.Name = "BarButtonItem11"
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.FloatLocation = New System.Drawing.Point(381, 481)
        Me.Bar1.Offset = 294
        Me.Bar1.Text = "Tools"
        '
        'BookingGridPopupMenu
        '
        Me.BookingGridPopupMenu.ItemLinks.Add(Me.bbiCMEditBooking)
        Me.BookingGridPopupMenu.ItemLinks.Add(Me.CMDeleteBookingBarButtonItem)
        Me.BookingGridPopupMenu.ItemLinks.Add(Me.cmdChangePriority, True)
        Me.BookingGridPopupMenu.ItemLinks.Add(Me.cmdChangeStatus)
        Me.BookingGridPopupMenu.ItemLinks.Add(Me.cmdChangeJobType)
        Me.BookingGridPopupMenu.ItemLinks.Add(Me.cmdChangeStartDate)
        Me.BookingGridPopupMenu.ItemLinks.Add(Me.cmdChangeEndDate)
        Me.BookingGridPopupMenu.ItemLinks.Add(Me.CMPrintBookingBarButtonItem, True)
        Me.BookingGridPopupMenu.ItemLinks.Add(Me.cmdPrintWorkSheet)
        Me.BookingGridPopupMenu.ItemLinks.Add(Me.cmdEmailWorkSheet)
        Me.BookingGridPopupMenu.ItemLinks.Add(Me.cmdViewCurrentLocation, True)
        Me.BookingGridPopupMenu.Name = "BookingGridPopupMenu"
        Me.BookingGridPopupMenu.Ribbon = Me.mainRibbonControl
        '
        'GalleryDropDown1
        '
        GalleryItemGroup1.Caption = "Group1"
        GalleryItem1.Caption = "Item1"
        GalleryItem2.Caption = "Item2"
        GalleryItem3.Caption = "Item3"
        GalleryItem4.Caption = "Item4"
        GalleryItemGroup1.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {GalleryItem1, GalleryItem2, GalleryItem3, GalleryItem4})
        Me.GalleryDropDown1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup1})
        Me.GalleryDropDown1.Name = "GalleryDropDown1"
        Me.GalleryDropDown1.Ribbon = Me.mainRibbonControl
        '
        'bbiExport
        '
        Me.bbiExport.ActAsDropDown = True
        Me.bbiExport.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.bbiExport.Caption = "Export"
        Me.bbiExport.Id = 37
        Me.bbiExport.Name = "bbiExport"
        Me.bbiExport.Tag = "AllowQuickAccess"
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
        Me.icJobGridStatus.Images.SetKeyName(7, "Email")
        '
        'icJobGridWarning
        '
        Me.icJobGridWarning.ImageStream = CType(resources.GetObject("icJobGridWarning.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.icJobGridWarning.Images.SetKeyName(0, "Transparent.png")
        Me.icJobGridWarning.Images.SetKeyName(1, "Exclamation.png")
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl2.Horizontal = False
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.AutoScroll = True
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.tabcJobs)
        Me.SplitContainerControl2.Panel1.ShowCaption = True
        Me.SplitContainerControl2.Panel1.Text = "Jobs"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.UicJobDetails1)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(593, 515)
        Me.SplitContainerControl2.SplitterPosition = 300
        Me.SplitContainerControl2.TabIndex = 16
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        Me.SplitContainerControl2.ToolTipController = Me.DefaultToolTipController1.DefaultController
        '
        'tabcJobs
        '
        Me.tabcJobs.AllowDrop = True
        Me.tabcJobs.ClosePageButtonShowMode = DevExpress.XtraTab.ClosePageButtonShowMode.InAllTabPageHeaders
        Me.tabcJobs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabcJobs.Location = New System.Drawing.Point(0, 0)
        Me.tabcJobs.Name = "tabcJobs"
        Me.tabcJobs.Size = New System.Drawing.Size(593, 209)
        Me.tabcJobs.TabIndex = 15
        '
        'LeftMenuNavBarControl
        '
        Me.LeftMenuNavBarControl.ActiveGroup = Me.nbgAsset
        Me.LeftMenuNavBarControl.Controls.Add(Me.AvailableSuppliersNavBarGCC)
        Me.LeftMenuNavBarControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LeftMenuNavBarControl.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.nbgAsset})
        Me.LeftMenuNavBarControl.LargeImages = Me.icRibbonLargeImage
        Me.LeftMenuNavBarControl.Location = New System.Drawing.Point(0, 0)
        Me.LeftMenuNavBarControl.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LeftMenuNavBarControl.Name = "LeftMenuNavBarControl"
        Me.LeftMenuNavBarControl.OptionsNavPane.ExpandedWidth = 248
        Me.LeftMenuNavBarControl.OptionsNavPane.ShowExpandButton = False
        Me.LeftMenuNavBarControl.OptionsNavPane.ShowOverflowButton = False
        Me.LeftMenuNavBarControl.Size = New System.Drawing.Size(248, 515)
        Me.LeftMenuNavBarControl.SmallImages = Me.icRibbonSmallImage
        Me.LeftMenuNavBarControl.TabIndex = 1
        Me.LeftMenuNavBarControl.Text = "NavBarControl1"
        Me.LeftMenuNavBarControl.View = New DevExpress.XtraNavBar.ViewInfo.SkinNavigationPaneViewInfoRegistrator()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 146)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.LeftMenuNavBarControl)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SplitContainerControl2)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(847, 515)
        Me.SplitContainerControl1.SplitterPosition = 248
        Me.SplitContainerControl1.TabIndex = 12
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        Me.SplitContainerControl1.ToolTipController = Me.DefaultToolTipController1.DefaultController
        '
        'SplashScreenManager1
        '
        Me.SplashScreenManager1.ClosingDelay = 500
        '
        'AldatecMain
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me, DevExpress.Utils.DefaultBoolean.[Default])
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1139, 694)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.panelContainer1)
        Me.Controls.Add(Me.mainRibbonControl)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Icon = CType(resources.GetObject("AldatecMain.IconOptions.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "AldatecMain"
        Me.Ribbon = Me.mainRibbonControl
        Me.Text = "Maintain"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.mainRibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.appStartMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icRibbonSmallImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icRibbonLargeImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AvailableSuppliersNavBarGCC.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.DockPanel2_Container.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelContainer1.ResumeLayout(False)
        Me.dpMaintenanceAlert.ResumeLayout(False)
        Me.dpNotes.ResumeLayout(False)
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bs_DumpSites, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DS_MainForm1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookingGridPopupMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icJobGridStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icJobGridWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl2.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl2.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.tabcJobs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftMenuNavBarControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LeftMenuNavBarControl.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
