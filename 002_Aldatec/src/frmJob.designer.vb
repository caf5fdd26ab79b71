Partial Class frmJob
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJob))
        Me.timerMain = New System.Windows.Forms.Timer(Me.components)
        Me.cboLeadMechanic = New DevExpress.XtraEditors.LookUpEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.StatusBar = New DevExpress.XtraBars.Bar()
        Me.bsiAddedBy = New DevExpress.XtraBars.BarStaticItem()
        Me.LastUpdatedBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.bbiAddJobLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditJobLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteJobLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshJobLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.bbiAddJobInventory = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditJobInventory = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteJobInventory = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshJobInventorys = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar4 = New DevExpress.XtraBars.Bar()
        Me.bbiAddNote = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditNote = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteNote = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshNotes = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.bbiAddJobInstruction = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditJobInstruction = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteJobInstruction = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshJobInstruction = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiJobInstructionAddTemplate = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiJobInstructionLoadTemplate = New DevExpress.XtraBars.BarButtonItem()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtPostalCode = New DevExpress.XtraEditors.TextEdit()
        Me.cboStreetType1 = New DevExpress.XtraEditors.LookUpEdit()
        Me.cmdSearchMap = New Allocate365.Library.BaseButton(Me.components)
        Me.cboState = New DevExpress.XtraEditors.LookUpEdit()
        Me.cboSuburb = New DevExpress.XtraEditors.MRUEdit()
        Me.cboStreet1 = New DevExpress.XtraEditors.LookUpEdit()
        Me.cboStreetType = New DevExpress.XtraEditors.LookUpEdit()
        Me.cboStreet = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtStreetNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtDescription = New DevExpress.XtraEditors.MemoEdit()
        Me.checkCorner = New DevExpress.XtraEditors.CheckEdit()
        Me.imgList_PrestartImages = New DevExpress.XtraBars.Ribbon.GalleryControl()
        Me.GalleryControlClient1 = New DevExpress.XtraBars.Ribbon.GalleryControlClient()
        Me.FileAttachment2 = New _365.Attachment.ctrFileAttachment()
        Me.checkLot = New DevExpress.XtraEditors.CheckEdit()
        Me.ctrJobNote1 = New Aldatec.ctrJobNote()
        Me.ctrJobInventory1 = New Aldatec.ctrJobInventory()
        Me.ctrJobLabour1 = New Aldatec.ctrJobLabour()
        Me.ctrJobInstruction1 = New Aldatec.ctrJobInstruction()
        Me.spTimeObJobReading = New DevExpress.XtraEditors.SpinEdit()
        Me.cmdUpdateReading = New DevExpress.XtraEditors.SimpleButton()
        Me.spCurrentReading = New DevExpress.XtraEditors.SpinEdit()
        Me.cboRequestedBy = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtlEstimatedDuration = New DevExpress.XtraEditors.SpinEdit()
        Me.txtEstimatedDowntime = New DevExpress.XtraEditors.SpinEdit()
        Me.txtActualDowntime = New DevExpress.XtraEditors.SpinEdit()
        Me.txtActualDuration = New DevExpress.XtraEditors.SpinEdit()
        Me.cboSupplier = New DevExpress.XtraEditors.LookUpEdit()
        Me.cmdAddSiteContact = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdEditSiteContact = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddSiteAddress = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdEditSiteAddress = New DevExpress.XtraEditors.SimpleButton()
        Me.txtInternalJobNumber = New DevExpress.XtraEditors.TextEdit()
        Me.cboSiteAddressContacts = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.cboCustomerContactView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cboSiteAddress = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.cboSiteAddressView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cboJobSubType = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtJobLocation = New DevExpress.XtraEditors.TextEdit()
        Me.btnCancelJob = New DevExpress.XtraEditors.SimpleButton()
        Me.dateJobFinished = New DevExpress.XtraEditors.DateEdit()
        Me.timeJobFinished = New DevExpress.XtraEditors.TimeEdit()
        Me.btnAddUpdate = New DevExpress.XtraEditors.SimpleButton()
        Me.timeJobStartTime = New DevExpress.XtraEditors.TimeEdit()
        Me.timeJobFinishTime = New DevExpress.XtraEditors.TimeEdit()
        Me.dtStartDate = New DevExpress.XtraEditors.DateEdit()
        Me.dateJobStarted = New DevExpress.XtraEditors.DateEdit()
        Me.timeJobStarted = New DevExpress.XtraEditors.TimeEdit()
        Me.dtFinishDate = New DevExpress.XtraEditors.DateEdit()
        Me.cboMachine = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colMachineID1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMachineName1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cboAsset = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.vwAsset = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colMachineID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMachineName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIDAsset = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAssetID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.txtReference = New DevExpress.XtraEditors.TextEdit()
        Me.cboJobType = New DevExpress.XtraEditors.LookUpEdit()
        Me.lueJobPriority = New DevExpress.XtraEditors.LookUpEdit()
        Me.lueJobStatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Tabs = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.loJobSubType = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem46 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem47 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.loCorAdd = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem51 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem52 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.loCorType = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem48 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.loAddNo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup10 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.loUpdateReading = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.tabInstruction = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tabLabour = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tabInventory = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tabNote = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tabAttachment = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.cboSiteAddressContactsView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.cboLeadMechanic.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txtPostalCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStreetType1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSuburb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStreet1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStreetType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStreet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStreetNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkCorner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgList_PrestartImages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.imgList_PrestartImages.SuspendLayout()
        CType(Me.checkLot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spTimeObJobReading.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spCurrentReading.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboRequestedBy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtlEstimatedDuration.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEstimatedDowntime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtActualDowntime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtActualDuration.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSupplier.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInternalJobNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSiteAddressContacts.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCustomerContactView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSiteAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSiteAddressView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboJobSubType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJobLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateJobFinished.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateJobFinished.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.timeJobFinished.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.timeJobStartTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.timeJobFinishTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtStartDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateJobStarted.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateJobStarted.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.timeJobStarted.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFinishDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFinishDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMachine.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAsset.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReference.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboJobType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueJobPriority.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueJobStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tabs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loJobSubType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loCorAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loCorType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loAddNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loUpdateReading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabInstruction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabLabour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabInventory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabNote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabAttachment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSiteAddressContactsView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'timerMain
        '
        Me.timerMain.Interval = 1
        '
        'cboLeadMechanic
        '
        Me.cboLeadMechanic.Location = New System.Drawing.Point(27, 449)
        Me.cboLeadMechanic.MenuManager = Me.BarManager1
        Me.cboLeadMechanic.Name = "cboLeadMechanic"
        Me.cboLeadMechanic.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboLeadMechanic.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Name"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ContactPhone", "Contact Number")})
        Me.cboLeadMechanic.Properties.DisplayMember = "Name"
        Me.cboLeadMechanic.Properties.NullText = ""
        Me.cboLeadMechanic.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboLeadMechanic.Properties.ValueMember = "LabourerID"
        Me.cboLeadMechanic.Size = New System.Drawing.Size(341, 20)
        Me.cboLeadMechanic.StyleController = Me.LayoutControl1
        Me.cboLeadMechanic.TabIndex = 19
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.StatusBar, Me.Bar2, Me.Bar3, Me.Bar4})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.LastUpdatedBarStaticItem, Me.bsiAddedBy, Me.bbiAddJobInstruction, Me.bbiEditJobInstruction, Me.bbiDeleteJobInstruction, Me.bbiRefreshJobInstruction, Me.bbiAddJobLabour, Me.bbiEditJobLabour, Me.bbiDeleteJobLabour, Me.bbiRefreshJobLabour, Me.bbiJobInstructionAddTemplate, Me.bbiJobInstructionLoadTemplate, Me.bbiAddJobInventory, Me.bbiEditJobInventory, Me.bbiDeleteJobInventory, Me.bbiRefreshJobInventorys, Me.bbiAddNote, Me.bbiEditNote, Me.bbiDeleteNote, Me.bbiRefreshNotes})
        Me.BarManager1.MaxItemId = 21
        Me.BarManager1.StatusBar = Me.StatusBar
        '
        'StatusBar
        '
        Me.StatusBar.BarName = "Status bar"
        Me.StatusBar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.StatusBar.DockCol = 0
        Me.StatusBar.DockRow = 0
        Me.StatusBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.StatusBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bsiAddedBy, True), New DevExpress.XtraBars.LinkPersistInfo(Me.LastUpdatedBarStaticItem)})
        Me.StatusBar.OptionsBar.AllowQuickCustomization = False
        Me.StatusBar.OptionsBar.DrawDragBorder = False
        Me.StatusBar.OptionsBar.UseWholeRow = True
        Me.StatusBar.Text = "Status bar"
        '
        'bsiAddedBy
        '
        Me.bsiAddedBy.Id = 2
        Me.bsiAddedBy.Name = "bsiAddedBy"
        Me.bsiAddedBy.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'LastUpdatedBarStaticItem
        '
        Me.LastUpdatedBarStaticItem.Id = 0
        Me.LastUpdatedBarStaticItem.Name = "LastUpdatedBarStaticItem"
        Me.LastUpdatedBarStaticItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 4"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar2.FloatLocation = New System.Drawing.Point(150, 416)
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAddJobLabour), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEditJobLabour), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDeleteJobLabour), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefreshJobLabour, True)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawBorder = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Custom 4"
        '
        'bbiAddJobLabour
        '
        Me.bbiAddJobLabour.Caption = "Add"
        Me.bbiAddJobLabour.Id = 7
        Me.bbiAddJobLabour.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Add_16
        Me.bbiAddJobLabour.Name = "bbiAddJobLabour"
        '
        'bbiEditJobLabour
        '
        Me.bbiEditJobLabour.Caption = "Edit"
        Me.bbiEditJobLabour.Id = 8
        Me.bbiEditJobLabour.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Edit_16px
        Me.bbiEditJobLabour.Name = "bbiEditJobLabour"
        '
        'bbiDeleteJobLabour
        '
        Me.bbiDeleteJobLabour.Caption = "Delete"
        Me.bbiDeleteJobLabour.Id = 9
        Me.bbiDeleteJobLabour.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Delete_16px
        Me.bbiDeleteJobLabour.Name = "bbiDeleteJobLabour"
        '
        'bbiRefreshJobLabour
        '
        Me.bbiRefreshJobLabour.Caption = "Refresh"
        Me.bbiRefreshJobLabour.Id = 10
        Me.bbiRefreshJobLabour.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Refresh_16
        Me.bbiRefreshJobLabour.Name = "bbiRefreshJobLabour"
        '
        'Bar3
        '
        Me.Bar3.BarName = "Custom 5"
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar3.FloatLocation = New System.Drawing.Point(57, 406)
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAddJobInventory), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEditJobInventory), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDeleteJobInventory), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefreshJobInventorys, True)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DisableClose = True
        Me.Bar3.OptionsBar.DisableCustomization = True
        Me.Bar3.OptionsBar.DrawBorder = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Custom 5"
        '
        'bbiAddJobInventory
        '
        Me.bbiAddJobInventory.Caption = "Add"
        Me.bbiAddJobInventory.Id = 13
        Me.bbiAddJobInventory.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Add_16
        Me.bbiAddJobInventory.Name = "bbiAddJobInventory"
        '
        'bbiEditJobInventory
        '
        Me.bbiEditJobInventory.Caption = "Edit"
        Me.bbiEditJobInventory.Id = 14
        Me.bbiEditJobInventory.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Edit_16px
        Me.bbiEditJobInventory.Name = "bbiEditJobInventory"
        '
        'bbiDeleteJobInventory
        '
        Me.bbiDeleteJobInventory.Caption = "Delete"
        Me.bbiDeleteJobInventory.Id = 15
        Me.bbiDeleteJobInventory.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Delete_16px
        Me.bbiDeleteJobInventory.Name = "bbiDeleteJobInventory"
        '
        'bbiRefreshJobInventorys
        '
        Me.bbiRefreshJobInventorys.Caption = "Refresh"
        Me.bbiRefreshJobInventorys.Id = 16
        Me.bbiRefreshJobInventorys.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Refresh_16
        Me.bbiRefreshJobInventorys.Name = "bbiRefreshJobInventorys"
        '
        'Bar4
        '
        Me.Bar4.BarName = "Custom 6"
        Me.Bar4.DockCol = 0
        Me.Bar4.DockRow = 0
        Me.Bar4.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar4.FloatLocation = New System.Drawing.Point(102, 414)
        Me.Bar4.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAddNote), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEditNote), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDeleteNote), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefreshNotes, True)})
        Me.Bar4.OptionsBar.AllowQuickCustomization = False
        Me.Bar4.OptionsBar.DisableClose = True
        Me.Bar4.OptionsBar.DisableCustomization = True
        Me.Bar4.OptionsBar.DrawBorder = False
        Me.Bar4.OptionsBar.DrawDragBorder = False
        Me.Bar4.OptionsBar.UseWholeRow = True
        Me.Bar4.Text = "Custom 6"
        '
        'bbiAddNote
        '
        Me.bbiAddNote.Caption = "Add"
        Me.bbiAddNote.Id = 17
        Me.bbiAddNote.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Add_16
        Me.bbiAddNote.Name = "bbiAddNote"
        '
        'bbiEditNote
        '
        Me.bbiEditNote.Caption = "Edit"
        Me.bbiEditNote.Id = 18
        Me.bbiEditNote.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Edit_16px
        Me.bbiEditNote.Name = "bbiEditNote"
        '
        'bbiDeleteNote
        '
        Me.bbiDeleteNote.Caption = "Delete"
        Me.bbiDeleteNote.Id = 19
        Me.bbiDeleteNote.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Delete_16px
        Me.bbiDeleteNote.Name = "bbiDeleteNote"
        '
        'bbiRefreshNotes
        '
        Me.bbiRefreshNotes.Caption = "Refresh"
        Me.bbiRefreshNotes.Id = 20
        Me.bbiRefreshNotes.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Refresh_16
        Me.bbiRefreshNotes.Name = "bbiRefreshNotes"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(904, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 706)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(904, 28)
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
        Me.barDockControlRight.Location = New System.Drawing.Point(904, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 706)
        '
        'bbiAddJobInstruction
        '
        Me.bbiAddJobInstruction.Caption = "Add Job Instruction"
        Me.bbiAddJobInstruction.Id = 3
        Me.bbiAddJobInstruction.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Add_16
        Me.bbiAddJobInstruction.Name = "bbiAddJobInstruction"
        '
        'bbiEditJobInstruction
        '
        Me.bbiEditJobInstruction.Caption = "Edit Job Instruction"
        Me.bbiEditJobInstruction.Id = 4
        Me.bbiEditJobInstruction.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Edit_16px
        Me.bbiEditJobInstruction.Name = "bbiEditJobInstruction"
        '
        'bbiDeleteJobInstruction
        '
        Me.bbiDeleteJobInstruction.Caption = "Delete Job Instruction"
        Me.bbiDeleteJobInstruction.Id = 5
        Me.bbiDeleteJobInstruction.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Delete_16px
        Me.bbiDeleteJobInstruction.Name = "bbiDeleteJobInstruction"
        '
        'bbiRefreshJobInstruction
        '
        Me.bbiRefreshJobInstruction.Caption = "Refresh Job Instruction"
        Me.bbiRefreshJobInstruction.Id = 6
        Me.bbiRefreshJobInstruction.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Refresh_16
        Me.bbiRefreshJobInstruction.Name = "bbiRefreshJobInstruction"
        '
        'bbiJobInstructionAddTemplate
        '
        Me.bbiJobInstructionAddTemplate.Caption = "Save as Template"
        Me.bbiJobInstructionAddTemplate.Id = 11
        Me.bbiJobInstructionAddTemplate.Name = "bbiJobInstructionAddTemplate"
        '
        'bbiJobInstructionLoadTemplate
        '
        Me.bbiJobInstructionLoadTemplate.Caption = "Load Template"
        Me.bbiJobInstructionLoadTemplate.Id = 12
        Me.bbiJobInstructionLoadTemplate.Name = "bbiJobInstructionLoadTemplate"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomization = False
        Me.LayoutControl1.Controls.Add(Me.txtPostalCode)
        Me.LayoutControl1.Controls.Add(Me.cboStreetType1)
        Me.LayoutControl1.Controls.Add(Me.cmdSearchMap)
        Me.LayoutControl1.Controls.Add(Me.cboState)
        Me.LayoutControl1.Controls.Add(Me.cboSuburb)
        Me.LayoutControl1.Controls.Add(Me.cboStreet1)
        Me.LayoutControl1.Controls.Add(Me.cboStreetType)
        Me.LayoutControl1.Controls.Add(Me.cboStreet)
        Me.LayoutControl1.Controls.Add(Me.txtStreetNo)
        Me.LayoutControl1.Controls.Add(Me.txtDescription)
        Me.LayoutControl1.Controls.Add(Me.checkCorner)
        Me.LayoutControl1.Controls.Add(Me.imgList_PrestartImages)
        Me.LayoutControl1.Controls.Add(Me.FileAttachment2)
        Me.LayoutControl1.Controls.Add(Me.checkLot)
        Me.LayoutControl1.Controls.Add(Me.ctrJobNote1)
        Me.LayoutControl1.Controls.Add(Me.ctrJobInventory1)
        Me.LayoutControl1.Controls.Add(Me.ctrJobLabour1)
        Me.LayoutControl1.Controls.Add(Me.ctrJobInstruction1)
        Me.LayoutControl1.Controls.Add(Me.spTimeObJobReading)
        Me.LayoutControl1.Controls.Add(Me.cmdUpdateReading)
        Me.LayoutControl1.Controls.Add(Me.cboLeadMechanic)
        Me.LayoutControl1.Controls.Add(Me.spCurrentReading)
        Me.LayoutControl1.Controls.Add(Me.cboRequestedBy)
        Me.LayoutControl1.Controls.Add(Me.txtlEstimatedDuration)
        Me.LayoutControl1.Controls.Add(Me.txtEstimatedDowntime)
        Me.LayoutControl1.Controls.Add(Me.txtActualDowntime)
        Me.LayoutControl1.Controls.Add(Me.txtActualDuration)
        Me.LayoutControl1.Controls.Add(Me.cboSupplier)
        Me.LayoutControl1.Controls.Add(Me.cmdAddSiteContact)
        Me.LayoutControl1.Controls.Add(Me.cmdEditSiteContact)
        Me.LayoutControl1.Controls.Add(Me.cmdAddSiteAddress)
        Me.LayoutControl1.Controls.Add(Me.cmdEditSiteAddress)
        Me.LayoutControl1.Controls.Add(Me.txtInternalJobNumber)
        Me.LayoutControl1.Controls.Add(Me.cboSiteAddressContacts)
        Me.LayoutControl1.Controls.Add(Me.cboSiteAddress)
        Me.LayoutControl1.Controls.Add(Me.cboJobSubType)
        Me.LayoutControl1.Controls.Add(Me.txtJobLocation)
        Me.LayoutControl1.Controls.Add(Me.btnCancelJob)
        Me.LayoutControl1.Controls.Add(Me.dateJobFinished)
        Me.LayoutControl1.Controls.Add(Me.timeJobFinished)
        Me.LayoutControl1.Controls.Add(Me.btnAddUpdate)
        Me.LayoutControl1.Controls.Add(Me.timeJobStartTime)
        Me.LayoutControl1.Controls.Add(Me.timeJobFinishTime)
        Me.LayoutControl1.Controls.Add(Me.dtStartDate)
        Me.LayoutControl1.Controls.Add(Me.dateJobStarted)
        Me.LayoutControl1.Controls.Add(Me.timeJobStarted)
        Me.LayoutControl1.Controls.Add(Me.dtFinishDate)
        Me.LayoutControl1.Controls.Add(Me.cboMachine)
        Me.LayoutControl1.Controls.Add(Me.cboAsset)
        Me.LayoutControl1.Controls.Add(Me.txtReference)
        Me.LayoutControl1.Controls.Add(Me.cboJobType)
        Me.LayoutControl1.Controls.Add(Me.lueJobPriority)
        Me.LayoutControl1.Controls.Add(Me.lueJobStatus)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem17, Me.LayoutControlGroup5})
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(552, 179, 829, 725))
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(904, 706)
        Me.LayoutControl1.TabIndex = 6
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'txtPostalCode
        '
        Me.txtPostalCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPostalCode.Location = New System.Drawing.Point(421, 328)
        Me.txtPostalCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtPostalCode.Name = "txtPostalCode"
        Me.txtPostalCode.Properties.MaxLength = 20
        Me.txtPostalCode.Size = New System.Drawing.Size(116, 20)
        Me.txtPostalCode.StyleController = Me.LayoutControl1
        Me.txtPostalCode.TabIndex = 72
        '
        'cboStreetType1
        '
        Me.cboStreetType1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboStreetType1.Location = New System.Drawing.Point(421, 288)
        Me.cboStreetType1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboStreetType1.Name = "cboStreetType1"
        Me.cboStreetType1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStreetType1.Properties.NullText = ""
        Me.cboStreetType1.Size = New System.Drawing.Size(116, 20)
        Me.cboStreetType1.StyleController = Me.LayoutControl1
        Me.cboStreetType1.TabIndex = 6
        Me.cboStreetType1.Visible = False
        '
        'cmdSearchMap
        '
        Me.cmdSearchMap.ImageOptions.Image = CType(resources.GetObject("cmdSearchMap.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSearchMap.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdSearchMap.ImageOptions.SvgImage = CType(resources.GetObject("cmdSearchMap.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdSearchMap.ImageOptions.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.cmdSearchMap.Location = New System.Drawing.Point(179, 192)
        Me.cmdSearchMap.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdSearchMap.Name = "cmdSearchMap"
        Me.cmdSearchMap.Size = New System.Drawing.Size(32, 22)
        Me.cmdSearchMap.StyleController = Me.LayoutControl1
        Me.cmdSearchMap.TabIndex = 42
        Me.cmdSearchMap.ToolTip = "Search Locations"
        '
        'cboState
        '
        Me.cboState.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboState.Location = New System.Drawing.Point(301, 328)
        Me.cboState.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboState.Name = "cboState"
        Me.cboState.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboState.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StateID", "StateID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StateCode", "State Code", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.cboState.Properties.NullText = ""
        Me.cboState.Size = New System.Drawing.Size(116, 20)
        Me.cboState.StyleController = Me.LayoutControl1
        Me.cboState.TabIndex = 8
        '
        'cboSuburb
        '
        Me.cboSuburb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSuburb.Location = New System.Drawing.Point(31, 328)
        Me.cboSuburb.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboSuburb.Name = "cboSuburb"
        Me.cboSuburb.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSuburb.Size = New System.Drawing.Size(266, 20)
        Me.cboSuburb.StyleController = Me.LayoutControl1
        Me.cboSuburb.TabIndex = 7
        '
        'cboStreet1
        '
        Me.cboStreet1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboStreet1.Location = New System.Drawing.Point(31, 288)
        Me.cboStreet1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboStreet1.Name = "cboStreet1"
        Me.cboStreet1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStreet1.Properties.NullText = ""
        Me.cboStreet1.Size = New System.Drawing.Size(386, 20)
        Me.cboStreet1.StyleController = Me.LayoutControl1
        Me.cboStreet1.TabIndex = 5
        Me.cboStreet1.Visible = False
        '
        'cboStreetType
        '
        Me.cboStreetType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboStreetType.Location = New System.Drawing.Point(421, 248)
        Me.cboStreetType.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboStreetType.Name = "cboStreetType"
        Me.cboStreetType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStreetType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StreetType", "Street Type", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.cboStreetType.Properties.NullText = ""
        Me.cboStreetType.Size = New System.Drawing.Size(116, 20)
        Me.cboStreetType.StyleController = Me.LayoutControl1
        Me.cboStreetType.TabIndex = 4
        '
        'cboStreet
        '
        Me.cboStreet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboStreet.Location = New System.Drawing.Point(31, 248)
        Me.cboStreet.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboStreet.Name = "cboStreet"
        Me.cboStreet.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStreet.Properties.NullText = ""
        Me.cboStreet.Size = New System.Drawing.Size(386, 20)
        Me.cboStreet.StyleController = Me.LayoutControl1
        Me.cboStreet.TabIndex = 3
        '
        'txtStreetNo
        '
        Me.txtStreetNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStreetNo.Location = New System.Drawing.Point(421, 208)
        Me.txtStreetNo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtStreetNo.Name = "txtStreetNo"
        Me.txtStreetNo.Properties.MaxLength = 20
        Me.txtStreetNo.Size = New System.Drawing.Size(116, 20)
        Me.txtStreetNo.StyleController = Me.LayoutControl1
        Me.txtStreetNo.TabIndex = 2
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(19, 539)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(530, 122)
        Me.txtDescription.StyleController = Me.LayoutControl1
        Me.txtDescription.TabIndex = 71
        '
        'checkCorner
        '
        Me.checkCorner.Location = New System.Drawing.Point(92, 192)
        Me.checkCorner.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.checkCorner.Name = "checkCorner"
        Me.checkCorner.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkCorner.Properties.Appearance.Options.UseFont = True
        Me.checkCorner.Properties.Caption = "Corner:"
        Me.checkCorner.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.checkCorner.Size = New System.Drawing.Size(83, 19)
        Me.checkCorner.StyleController = Me.LayoutControl1
        Me.checkCorner.TabIndex = 1
        '
        'imgList_PrestartImages
        '
        Me.imgList_PrestartImages.Controls.Add(Me.GalleryControlClient1)
        Me.imgList_PrestartImages.Gallery.ImageSize = New System.Drawing.Size(150, 150)
        Me.imgList_PrestartImages.Gallery.ItemImageLayout = DevExpress.Utils.Drawing.ImageLayoutMode.ZoomInside
        Me.imgList_PrestartImages.Gallery.RowCount = 1
        Me.imgList_PrestartImages.Gallery.ShowGroupCaption = False
        Me.imgList_PrestartImages.Location = New System.Drawing.Point(561, 419)
        Me.imgList_PrestartImages.Name = "imgList_PrestartImages"
        Me.imgList_PrestartImages.Size = New System.Drawing.Size(316, 234)
        Me.imgList_PrestartImages.StyleController = Me.LayoutControl1
        Me.imgList_PrestartImages.TabIndex = 70
        Me.imgList_PrestartImages.Text = "GalleryControl1"
        '
        'GalleryControlClient1
        '
        Me.GalleryControlClient1.GalleryControl = Me.imgList_PrestartImages
        Me.GalleryControlClient1.Location = New System.Drawing.Point(2, 2)
        Me.GalleryControlClient1.Size = New System.Drawing.Size(295, 230)
        '
        'FileAttachment2
        '
        Me.FileAttachment2.DisableShowHideFromOperator = False
        Me.FileAttachment2.Location = New System.Drawing.Point(19, 39)
        Me.FileAttachment2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FileAttachment2.Name = "FileAttachment2"
        Me.FileAttachment2.ShowPreview = True
        Me.FileAttachment2.Size = New System.Drawing.Size(866, 648)
        Me.FileAttachment2.SourceId = 0
        Me.FileAttachment2.SourceType = _365.Attachment.DAL.SourceType.Job
        Me.FileAttachment2.TabIndex = 0
        '
        'checkLot
        '
        Me.checkLot.Location = New System.Drawing.Point(31, 192)
        Me.checkLot.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.checkLot.Name = "checkLot"
        Me.checkLot.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkLot.Properties.Appearance.Options.UseFont = True
        Me.checkLot.Properties.Caption = "Lot:"
        Me.checkLot.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.checkLot.Size = New System.Drawing.Size(57, 19)
        Me.checkLot.StyleController = Me.LayoutControl1
        Me.checkLot.TabIndex = 0
        '
        'ctrJobNote1
        '
        Me.ctrJobNote1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrJobNote1.Appearance.Options.UseFont = True
        Me.ctrJobNote1.Location = New System.Drawing.Point(19, 39)
        Me.ctrJobNote1.Name = "ctrJobNote1"
        Me.ctrJobNote1.Size = New System.Drawing.Size(866, 648)
        Me.ctrJobNote1.TabIndex = 5
        '
        'ctrJobInventory1
        '
        Me.ctrJobInventory1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrJobInventory1.Appearance.Options.UseFont = True
        Me.ctrJobInventory1.Location = New System.Drawing.Point(19, 39)
        Me.ctrJobInventory1.Name = "ctrJobInventory1"
        Me.ctrJobInventory1.Size = New System.Drawing.Size(866, 648)
        Me.ctrJobInventory1.TabIndex = 1
        '
        'ctrJobLabour1
        '
        Me.ctrJobLabour1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrJobLabour1.Appearance.Options.UseFont = True
        Me.ctrJobLabour1.Location = New System.Drawing.Point(19, 39)
        Me.ctrJobLabour1.Name = "ctrJobLabour1"
        Me.ctrJobLabour1.Size = New System.Drawing.Size(866, 648)
        Me.ctrJobLabour1.TabIndex = 1
        '
        'ctrJobInstruction1
        '
        Me.ctrJobInstruction1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrJobInstruction1.Appearance.Options.UseFont = True
        Me.ctrJobInstruction1.Location = New System.Drawing.Point(19, 39)
        Me.ctrJobInstruction1.Name = "ctrJobInstruction1"
        Me.ctrJobInstruction1.Size = New System.Drawing.Size(866, 648)
        Me.ctrJobInstruction1.TabIndex = 1
        '
        'spTimeObJobReading
        '
        Me.spTimeObJobReading.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spTimeObJobReading.Location = New System.Drawing.Point(388, 409)
        Me.spTimeObJobReading.Name = "spTimeObJobReading"
        Me.spTimeObJobReading.Properties.DisplayFormat.FormatString = "n2"
        Me.spTimeObJobReading.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.spTimeObJobReading.Properties.MaskSettings.Set("mask", "n")
        Me.spTimeObJobReading.Properties.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.spTimeObJobReading.Size = New System.Drawing.Size(153, 20)
        Me.spTimeObJobReading.StyleController = Me.LayoutControl1
        Me.spTimeObJobReading.TabIndex = 17
        '
        'cmdUpdateReading
        '
        Me.cmdUpdateReading.Location = New System.Drawing.Point(388, 489)
        Me.cmdUpdateReading.Name = "cmdUpdateReading"
        Me.cmdUpdateReading.Size = New System.Drawing.Size(153, 22)
        Me.cmdUpdateReading.StyleController = Me.LayoutControl1
        Me.cmdUpdateReading.TabIndex = 5
        Me.cmdUpdateReading.Text = "Update Reading"
        '
        'spCurrentReading
        '
        Me.spCurrentReading.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spCurrentReading.Location = New System.Drawing.Point(388, 449)
        Me.spCurrentReading.MenuManager = Me.BarManager1
        Me.spCurrentReading.Name = "spCurrentReading"
        Me.spCurrentReading.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.spCurrentReading.Properties.Appearance.Options.UseTextOptions = True
        Me.spCurrentReading.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.spCurrentReading.Properties.IsFloatValue = False
        Me.spCurrentReading.Properties.MaskSettings.Set("mask", "N00")
        Me.spCurrentReading.Size = New System.Drawing.Size(153, 20)
        Me.spCurrentReading.StyleController = Me.LayoutControl1
        Me.spCurrentReading.TabIndex = 4
        '
        'cboRequestedBy
        '
        Me.cboRequestedBy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboRequestedBy.Location = New System.Drawing.Point(27, 489)
        Me.cboRequestedBy.Name = "cboRequestedBy"
        Me.cboRequestedBy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboRequestedBy.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserName", "Name", 37, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserID", "User ID", 83, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.cboRequestedBy.Properties.DisplayMember = "Name"
        Me.cboRequestedBy.Properties.NullText = ""
        Me.cboRequestedBy.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.cboRequestedBy.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboRequestedBy.Properties.ValueMember = "CustomerID"
        Me.cboRequestedBy.Size = New System.Drawing.Size(341, 20)
        Me.cboRequestedBy.StyleController = Me.LayoutControl1
        Me.cboRequestedBy.TabIndex = 1
        '
        'txtlEstimatedDuration
        '
        Me.txtlEstimatedDuration.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtlEstimatedDuration.Location = New System.Drawing.Point(561, 318)
        Me.txtlEstimatedDuration.Name = "txtlEstimatedDuration"
        Me.txtlEstimatedDuration.Properties.DisplayFormat.FormatString = "n2"
        Me.txtlEstimatedDuration.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtlEstimatedDuration.Properties.MaskSettings.Set("mask", "n")
        Me.txtlEstimatedDuration.Properties.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.txtlEstimatedDuration.Size = New System.Drawing.Size(159, 20)
        Me.txtlEstimatedDuration.StyleController = Me.LayoutControl1
        Me.txtlEstimatedDuration.TabIndex = 9
        '
        'txtEstimatedDowntime
        '
        Me.txtEstimatedDowntime.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtEstimatedDowntime.Location = New System.Drawing.Point(561, 358)
        Me.txtEstimatedDowntime.Name = "txtEstimatedDowntime"
        Me.txtEstimatedDowntime.Properties.DisplayFormat.FormatString = "n2"
        Me.txtEstimatedDowntime.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtEstimatedDowntime.Properties.MaskSettings.Set("mask", "n")
        Me.txtEstimatedDowntime.Properties.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.txtEstimatedDowntime.Size = New System.Drawing.Size(159, 20)
        Me.txtEstimatedDowntime.StyleController = Me.LayoutControl1
        Me.txtEstimatedDowntime.TabIndex = 15
        '
        'txtActualDowntime
        '
        Me.txtActualDowntime.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtActualDowntime.Location = New System.Drawing.Point(724, 358)
        Me.txtActualDowntime.Name = "txtActualDowntime"
        Me.txtActualDowntime.Properties.DisplayFormat.FormatString = "n2"
        Me.txtActualDowntime.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtActualDowntime.Properties.MaskSettings.Set("mask", "n")
        Me.txtActualDowntime.Properties.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.txtActualDowntime.Size = New System.Drawing.Size(153, 20)
        Me.txtActualDowntime.StyleController = Me.LayoutControl1
        Me.txtActualDowntime.TabIndex = 18
        '
        'txtActualDuration
        '
        Me.txtActualDuration.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtActualDuration.Location = New System.Drawing.Point(724, 318)
        Me.txtActualDuration.Name = "txtActualDuration"
        Me.txtActualDuration.Properties.DisplayFormat.FormatString = "n2"
        Me.txtActualDuration.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtActualDuration.Properties.MaskSettings.Set("mask", "n")
        Me.txtActualDuration.Properties.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.txtActualDuration.Size = New System.Drawing.Size(153, 20)
        Me.txtActualDuration.StyleController = Me.LayoutControl1
        Me.txtActualDuration.TabIndex = 12
        '
        'cboSupplier
        '
        Me.cboSupplier.Location = New System.Drawing.Point(27, 409)
        Me.cboSupplier.MenuManager = Me.BarManager1
        Me.cboSupplier.Name = "cboSupplier"
        Me.cboSupplier.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSupplier.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Supplier Name")})
        Me.cboSupplier.Properties.DisplayMember = "Name"
        Me.cboSupplier.Properties.NullText = ""
        Me.cboSupplier.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboSupplier.Properties.ValueMember = "SupplierID"
        Me.cboSupplier.Size = New System.Drawing.Size(341, 20)
        Me.cboSupplier.StyleController = Me.LayoutControl1
        Me.cboSupplier.TabIndex = 17
        '
        'cmdAddSiteContact
        '
        Me.cmdAddSiteContact.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddSiteContact.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Add_16
        Me.cmdAddSiteContact.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.cmdAddSiteContact.Location = New System.Drawing.Point(728, 527)
        Me.cmdAddSiteContact.Name = "cmdAddSiteContact"
        Me.cmdAddSiteContact.Size = New System.Drawing.Size(33, 22)
        Me.cmdAddSiteContact.StyleController = Me.LayoutControl1
        Me.cmdAddSiteContact.TabIndex = 69
        '
        'cmdEditSiteContact
        '
        Me.cmdEditSiteContact.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEditSiteContact.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Edit_16px
        Me.cmdEditSiteContact.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.cmdEditSiteContact.Location = New System.Drawing.Point(691, 527)
        Me.cmdEditSiteContact.Name = "cmdEditSiteContact"
        Me.cmdEditSiteContact.Size = New System.Drawing.Size(33, 22)
        Me.cmdEditSiteContact.StyleController = Me.LayoutControl1
        Me.cmdEditSiteContact.TabIndex = 69
        '
        'cmdAddSiteAddress
        '
        Me.cmdAddSiteAddress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddSiteAddress.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Add_16
        Me.cmdAddSiteAddress.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.cmdAddSiteAddress.Location = New System.Drawing.Point(350, 527)
        Me.cmdAddSiteAddress.Name = "cmdAddSiteAddress"
        Me.cmdAddSiteAddress.Size = New System.Drawing.Size(33, 22)
        Me.cmdAddSiteAddress.StyleController = Me.LayoutControl1
        Me.cmdAddSiteAddress.TabIndex = 68
        '
        'cmdEditSiteAddress
        '
        Me.cmdEditSiteAddress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEditSiteAddress.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Edit_16px
        Me.cmdEditSiteAddress.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.cmdEditSiteAddress.Location = New System.Drawing.Point(313, 527)
        Me.cmdEditSiteAddress.Name = "cmdEditSiteAddress"
        Me.cmdEditSiteAddress.Size = New System.Drawing.Size(33, 22)
        Me.cmdEditSiteAddress.StyleController = Me.LayoutControl1
        Me.cmdEditSiteAddress.TabIndex = 67
        '
        'txtInternalJobNumber
        '
        Me.txtInternalJobNumber.Location = New System.Drawing.Point(765, 527)
        Me.txtInternalJobNumber.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtInternalJobNumber.Name = "txtInternalJobNumber"
        Me.txtInternalJobNumber.Properties.MaxLength = 50
        Me.txtInternalJobNumber.Size = New System.Drawing.Size(232, 20)
        Me.txtInternalJobNumber.StyleController = Me.LayoutControl1
        Me.txtInternalJobNumber.TabIndex = 14
        '
        'cboSiteAddressContacts
        '
        Me.cboSiteAddressContacts.Location = New System.Drawing.Point(387, 527)
        Me.cboSiteAddressContacts.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboSiteAddressContacts.Name = "cboSiteAddressContacts"
        Me.cboSiteAddressContacts.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSiteAddressContacts.Properties.DisplayMember = "ContactNameWithPhone"
        Me.cboSiteAddressContacts.Properties.NullText = ""
        Me.cboSiteAddressContacts.Properties.PopupView = Me.cboCustomerContactView
        Me.cboSiteAddressContacts.Properties.ValueMember = "Id"
        Me.cboSiteAddressContacts.Properties.ViewType = DevExpress.XtraEditors.Repository.GridLookUpViewType.GridView
        Me.cboSiteAddressContacts.Size = New System.Drawing.Size(300, 20)
        Me.cboSiteAddressContacts.StyleController = Me.LayoutControl1
        Me.cboSiteAddressContacts.TabIndex = 13
        '
        'cboCustomerContactView
        '
        Me.cboCustomerContactView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn21})
        Me.cboCustomerContactView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.cboCustomerContactView.Name = "cboCustomerContactView"
        Me.cboCustomerContactView.OptionsFind.AlwaysVisible = True
        Me.cboCustomerContactView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.cboCustomerContactView.OptionsView.ShowGroupPanel = False
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "Name"
        Me.GridColumn21.FieldName = "Name"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.AllowEdit = False
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 0
        Me.GridColumn21.Width = 74
        '
        'cboSiteAddress
        '
        Me.cboSiteAddress.Location = New System.Drawing.Point(15, 527)
        Me.cboSiteAddress.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboSiteAddress.Name = "cboSiteAddress"
        Me.cboSiteAddress.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSiteAddress.Properties.DisplayMember = "Name"
        Me.cboSiteAddress.Properties.NullText = ""
        Me.cboSiteAddress.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.cboSiteAddress.Properties.PopupView = Me.cboSiteAddressView
        Me.cboSiteAddress.Properties.ValueMember = "SiteAddressID"
        Me.cboSiteAddress.Properties.ViewType = DevExpress.XtraEditors.Repository.GridLookUpViewType.GridView
        Me.cboSiteAddress.Size = New System.Drawing.Size(294, 20)
        Me.cboSiteAddress.StyleController = Me.LayoutControl1
        Me.cboSiteAddress.TabIndex = 12
        '
        'cboSiteAddressView
        '
        Me.cboSiteAddressView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn3})
        Me.cboSiteAddressView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.cboSiteAddressView.Name = "cboSiteAddressView"
        Me.cboSiteAddressView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.cboSiteAddressView.OptionsView.ShowGroupPanel = False
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Name"
        Me.GridColumn3.FieldName = "Name"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        Me.GridColumn3.Width = 74
        '
        'cboJobSubType
        '
        Me.cboJobSubType.Location = New System.Drawing.Point(176, 55)
        Me.cboJobSubType.Name = "cboJobSubType"
        Me.cboJobSubType.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.cboJobSubType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboJobSubType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Sub-Type")})
        Me.cboJobSubType.Properties.DisplayMember = "Name"
        Me.cboJobSubType.Properties.NullText = ""
        Me.cboJobSubType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.cboJobSubType.Properties.ValueMember = "Id"
        Me.cboJobSubType.Size = New System.Drawing.Size(373, 20)
        Me.cboJobSubType.StyleController = Me.LayoutControl1
        Me.cboJobSubType.TabIndex = 11
        '
        'txtJobLocation
        '
        Me.txtJobLocation.EditValue = ""
        Me.txtJobLocation.Location = New System.Drawing.Point(15, 132)
        Me.txtJobLocation.MenuManager = Me.BarManager1
        Me.txtJobLocation.Name = "txtJobLocation"
        Me.txtJobLocation.Properties.MaxLength = 255
        Me.txtJobLocation.Size = New System.Drawing.Size(549, 20)
        Me.txtJobLocation.StyleController = Me.LayoutControl1
        Me.txtJobLocation.TabIndex = 6
        '
        'btnCancelJob
        '
        Me.btnCancelJob.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancelJob.Location = New System.Drawing.Point(149, 665)
        Me.btnCancelJob.Name = "btnCancelJob"
        Me.btnCancelJob.Size = New System.Drawing.Size(126, 22)
        Me.btnCancelJob.StyleController = Me.LayoutControl1
        Me.btnCancelJob.TabIndex = 5
        Me.btnCancelJob.Text = "&Cancel"
        '
        'dateJobFinished
        '
        Me.dateJobFinished.EditValue = Nothing
        Me.dateJobFinished.Location = New System.Drawing.Point(561, 241)
        Me.dateJobFinished.Name = "dateJobFinished"
        Me.dateJobFinished.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateJobFinished.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateJobFinished.Properties.DisplayFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateJobFinished.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateJobFinished.Properties.EditFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateJobFinished.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateJobFinished.Properties.Mask.EditMask = "dddd, MMMM dd, yyyy"
        Me.dateJobFinished.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dateJobFinished.Size = New System.Drawing.Size(208, 20)
        Me.dateJobFinished.StyleController = Me.LayoutControl1
        Me.dateJobFinished.TabIndex = 2
        '
        'timeJobFinished
        '
        Me.timeJobFinished.EditValue = New Date(2011, 2, 15, 0, 0, 0, 0)
        Me.timeJobFinished.Location = New System.Drawing.Point(773, 241)
        Me.timeJobFinished.Name = "timeJobFinished"
        Me.timeJobFinished.Properties.Appearance.Options.UseTextOptions = True
        Me.timeJobFinished.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.timeJobFinished.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeJobFinished.Size = New System.Drawing.Size(104, 20)
        Me.timeJobFinished.StyleController = Me.LayoutControl1
        Me.timeJobFinished.TabIndex = 3
        '
        'btnAddUpdate
        '
        Me.btnAddUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddUpdate.Location = New System.Drawing.Point(19, 665)
        Me.btnAddUpdate.Name = "btnAddUpdate"
        Me.btnAddUpdate.Size = New System.Drawing.Size(126, 22)
        Me.btnAddUpdate.StyleController = Me.LayoutControl1
        Me.btnAddUpdate.TabIndex = 4
        Me.btnAddUpdate.Text = "&Confirm"
        '
        'timeJobStartTime
        '
        Me.timeJobStartTime.EditValue = New Date(2011, 2, 15, 0, 0, 0, 0)
        Me.timeJobStartTime.Location = New System.Drawing.Point(775, 84)
        Me.timeJobStartTime.Name = "timeJobStartTime"
        Me.timeJobStartTime.Properties.Appearance.Options.UseTextOptions = True
        Me.timeJobStartTime.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.timeJobStartTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeJobStartTime.Size = New System.Drawing.Size(102, 20)
        Me.timeJobStartTime.StyleController = Me.LayoutControl1
        Me.timeJobStartTime.TabIndex = 1
        '
        'timeJobFinishTime
        '
        Me.timeJobFinishTime.EditValue = New Date(2011, 2, 15, 0, 0, 0, 0)
        Me.timeJobFinishTime.Location = New System.Drawing.Point(775, 124)
        Me.timeJobFinishTime.Name = "timeJobFinishTime"
        Me.timeJobFinishTime.Properties.Appearance.Options.UseTextOptions = True
        Me.timeJobFinishTime.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.timeJobFinishTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeJobFinishTime.Size = New System.Drawing.Size(102, 20)
        Me.timeJobFinishTime.StyleController = Me.LayoutControl1
        Me.timeJobFinishTime.TabIndex = 3
        '
        'dtStartDate
        '
        Me.dtStartDate.EditValue = Nothing
        Me.dtStartDate.Location = New System.Drawing.Point(561, 84)
        Me.dtStartDate.Name = "dtStartDate"
        Me.dtStartDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtStartDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtStartDate.Properties.DisplayFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dtStartDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtStartDate.Properties.EditFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dtStartDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtStartDate.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtStartDate.Properties.MaskSettings.Set("mask", "dddd, MMMM dd, yyyy")
        Me.dtStartDate.Size = New System.Drawing.Size(210, 20)
        Me.dtStartDate.StyleController = Me.LayoutControl1
        Me.dtStartDate.TabIndex = 0
        '
        'dateJobStarted
        '
        Me.dateJobStarted.EditValue = Nothing
        Me.dateJobStarted.Location = New System.Drawing.Point(561, 201)
        Me.dateJobStarted.Name = "dateJobStarted"
        Me.dateJobStarted.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateJobStarted.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateJobStarted.Properties.DisplayFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateJobStarted.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateJobStarted.Properties.EditFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateJobStarted.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateJobStarted.Properties.Mask.EditMask = "dddd, MMMM dd, yyyy"
        Me.dateJobStarted.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dateJobStarted.Size = New System.Drawing.Size(208, 20)
        Me.dateJobStarted.StyleController = Me.LayoutControl1
        Me.dateJobStarted.TabIndex = 0
        '
        'timeJobStarted
        '
        Me.timeJobStarted.EditValue = New Date(2011, 2, 15, 0, 0, 0, 0)
        Me.timeJobStarted.Location = New System.Drawing.Point(773, 201)
        Me.timeJobStarted.Name = "timeJobStarted"
        Me.timeJobStarted.Properties.Appearance.Options.UseTextOptions = True
        Me.timeJobStarted.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.timeJobStarted.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeJobStarted.Size = New System.Drawing.Size(104, 20)
        Me.timeJobStarted.StyleController = Me.LayoutControl1
        Me.timeJobStarted.TabIndex = 1
        '
        'dtFinishDate
        '
        Me.dtFinishDate.EditValue = Nothing
        Me.dtFinishDate.Location = New System.Drawing.Point(561, 124)
        Me.dtFinishDate.Name = "dtFinishDate"
        Me.dtFinishDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtFinishDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtFinishDate.Properties.DisplayFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dtFinishDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtFinishDate.Properties.EditFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dtFinishDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtFinishDate.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtFinishDate.Properties.MaskSettings.Set("mask", "dddd, MMMM dd, yyyy")
        Me.dtFinishDate.Size = New System.Drawing.Size(210, 20)
        Me.dtFinishDate.StyleController = Me.LayoutControl1
        Me.dtFinishDate.TabIndex = 2
        '
        'cboMachine
        '
        Me.cboMachine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboMachine.Location = New System.Drawing.Point(19, 135)
        Me.cboMachine.Name = "cboMachine"
        Me.cboMachine.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboMachine.Properties.NullText = ""
        Me.cboMachine.Properties.PopupView = Me.GridView1
        Me.cboMachine.Properties.PopupWidthMode = DevExpress.XtraEditors.PopupWidthMode.ContentWidth
        Me.cboMachine.Size = New System.Drawing.Size(153, 20)
        Me.cboMachine.StyleController = Me.LayoutControl1
        Me.cboMachine.TabIndex = 0
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colMachineID1, Me.colMachineName1})
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colMachineID1
        '
        Me.colMachineID1.Caption = "Asset Type ID"
        Me.colMachineID1.FieldName = "MachineID"
        Me.colMachineID1.Name = "colMachineID1"
        '
        'colMachineName1
        '
        Me.colMachineName1.Caption = "Asset Type"
        Me.colMachineName1.FieldName = "MachineName"
        Me.colMachineName1.Name = "colMachineName1"
        Me.colMachineName1.Visible = True
        Me.colMachineName1.VisibleIndex = 0
        '
        'cboAsset
        '
        Me.cboAsset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboAsset.Location = New System.Drawing.Point(176, 135)
        Me.cboAsset.Name = "cboAsset"
        Me.cboAsset.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboAsset.Properties.NullText = ""
        Me.cboAsset.Properties.PopupView = Me.vwAsset
        Me.cboAsset.Properties.PopupWidthMode = DevExpress.XtraEditors.PopupWidthMode.ContentWidth
        Me.cboAsset.Size = New System.Drawing.Size(373, 20)
        Me.cboAsset.StyleController = Me.LayoutControl1
        Me.cboAsset.TabIndex = 1
        '
        'vwAsset
        '
        Me.vwAsset.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colMachineID, Me.colMachineName, Me.colIDAsset, Me.colAssetID})
        Me.vwAsset.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.vwAsset.GroupFormat = "{1}"
        Me.vwAsset.Name = "vwAsset"
        Me.vwAsset.OptionsBehavior.AutoExpandAllGroups = True
        Me.vwAsset.OptionsFind.AlwaysVisible = True
        Me.vwAsset.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.vwAsset.OptionsView.ShowGroupPanel = False
        '
        'colMachineID
        '
        Me.colMachineID.Caption = "MachineID"
        Me.colMachineID.FieldName = "MachineID"
        Me.colMachineID.Name = "colMachineID"
        Me.colMachineID.OptionsColumn.AllowEdit = False
        Me.colMachineID.OptionsColumn.ShowInCustomizationForm = False
        '
        'colMachineName
        '
        Me.colMachineName.Caption = "Asset Type"
        Me.colMachineName.FieldName = "MachineName"
        Me.colMachineName.Name = "colMachineName"
        '
        'colIDAsset
        '
        Me.colIDAsset.Caption = "IDAsset"
        Me.colIDAsset.FieldName = "IDAsset"
        Me.colIDAsset.Name = "colIDAsset"
        Me.colIDAsset.OptionsColumn.AllowEdit = False
        Me.colIDAsset.OptionsColumn.ShowInCustomizationForm = False
        '
        'colAssetID
        '
        Me.colAssetID.Caption = "Asset #"
        Me.colAssetID.FieldName = "AssetID"
        Me.colAssetID.Name = "colAssetID"
        Me.colAssetID.Visible = True
        Me.colAssetID.VisibleIndex = 0
        '
        'txtReference
        '
        Me.txtReference.Location = New System.Drawing.Point(288, 132)
        Me.txtReference.MenuManager = Me.BarManager1
        Me.txtReference.Name = "txtReference"
        Me.txtReference.Size = New System.Drawing.Size(276, 20)
        Me.txtReference.StyleController = Me.LayoutControl1
        Me.txtReference.TabIndex = 3
        '
        'cboJobType
        '
        Me.cboJobType.Location = New System.Drawing.Point(19, 55)
        Me.cboJobType.Name = "cboJobType"
        Me.cboJobType.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.cboJobType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboJobType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("JobTypeID", "Job Type ID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TypeCode", "Type Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TypeDescription", "Type Description")})
        Me.cboJobType.Properties.DisplayMember = "TypeCode"
        Me.cboJobType.Properties.NullText = ""
        Me.cboJobType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.cboJobType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboJobType.Properties.ValueMember = "JobTypeID"
        Me.cboJobType.Size = New System.Drawing.Size(153, 20)
        Me.cboJobType.StyleController = Me.LayoutControl1
        Me.cboJobType.TabIndex = 0
        '
        'lueJobPriority
        '
        Me.lueJobPriority.Location = New System.Drawing.Point(19, 95)
        Me.lueJobPriority.Name = "lueJobPriority"
        Me.lueJobPriority.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.lueJobPriority.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueJobPriority.Properties.NullText = ""
        Me.lueJobPriority.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.lueJobPriority.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lueJobPriority.Size = New System.Drawing.Size(153, 20)
        Me.lueJobPriority.StyleController = Me.LayoutControl1
        Me.lueJobPriority.TabIndex = 1
        '
        'lueJobStatus
        '
        Me.lueJobStatus.Location = New System.Drawing.Point(176, 95)
        Me.lueJobStatus.Name = "lueJobStatus"
        Me.lueJobStatus.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.lueJobStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueJobStatus.Properties.NullText = ""
        Me.lueJobStatus.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.lueJobStatus.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lueJobStatus.Size = New System.Drawing.Size(373, 20)
        Me.lueJobStatus.StyleController = Me.LayoutControl1
        Me.lueJobStatus.TabIndex = 2
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.txtReference
        Me.LayoutControlItem4.Location = New System.Drawing.Point(273, 80)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(280, 40)
        Me.LayoutControlItem4.Text = "Reference:"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(151, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem17.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem17.Control = Me.txtJobLocation
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 80)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(553, 40)
        Me.LayoutControlItem17.Text = "Location:"
        Me.LayoutControlItem17.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(151, 13)
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup5.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.LayoutControlItem23, Me.LayoutControlItem22, Me.LayoutControlItem24, Me.LayoutControlItem25})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 475)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(1004, 83)
        Me.LayoutControlGroup5.Text = "Site Address"
        Me.LayoutControlGroup5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem19.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem19.Control = Me.cboSiteAddress
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(298, 48)
        Me.LayoutControlItem19.Text = "Site Address:"
        Me.LayoutControlItem19.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem20.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem20.Control = Me.cboSiteAddressContacts
        Me.LayoutControlItem20.Location = New System.Drawing.Point(372, 0)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(304, 48)
        Me.LayoutControlItem20.Text = "Contact:"
        Me.LayoutControlItem20.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem21.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem21.Control = Me.txtInternalJobNumber
        Me.LayoutControlItem21.Location = New System.Drawing.Point(750, 0)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(236, 48)
        Me.LayoutControlItem21.Text = "Internal Job Number:"
        Me.LayoutControlItem21.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.cmdEditSiteAddress
        Me.LayoutControlItem23.Location = New System.Drawing.Point(298, 0)
        Me.LayoutControlItem23.MaxSize = New System.Drawing.Size(37, 42)
        Me.LayoutControlItem23.MinSize = New System.Drawing.Size(37, 42)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(37, 48)
        Me.LayoutControlItem23.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem23.Text = " "
        Me.LayoutControlItem23.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.cmdAddSiteAddress
        Me.LayoutControlItem22.Location = New System.Drawing.Point(335, 0)
        Me.LayoutControlItem22.MaxSize = New System.Drawing.Size(37, 42)
        Me.LayoutControlItem22.MinSize = New System.Drawing.Size(37, 42)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(37, 48)
        Me.LayoutControlItem22.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem22.Text = " "
        Me.LayoutControlItem22.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.cmdEditSiteContact
        Me.LayoutControlItem24.Location = New System.Drawing.Point(676, 0)
        Me.LayoutControlItem24.MaxSize = New System.Drawing.Size(37, 42)
        Me.LayoutControlItem24.MinSize = New System.Drawing.Size(37, 42)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(37, 48)
        Me.LayoutControlItem24.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem24.Text = " "
        Me.LayoutControlItem24.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.cmdAddSiteContact
        Me.LayoutControlItem25.Location = New System.Drawing.Point(713, 0)
        Me.LayoutControlItem25.MaxSize = New System.Drawing.Size(37, 42)
        Me.LayoutControlItem25.MinSize = New System.Drawing.Size(37, 42)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(37, 48)
        Me.LayoutControlItem25.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem25.Text = " "
        Me.LayoutControlItem25.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(119, 13)
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Tabs})
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.Root.Size = New System.Drawing.Size(904, 706)
        Me.Root.TextVisible = False
        '
        'Tabs
        '
        Me.Tabs.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Tabs.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.Tabs.Location = New System.Drawing.Point(0, 0)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedTabPage = Me.LayoutControlGroup3
        Me.Tabs.Size = New System.Drawing.Size(894, 696)
        Me.Tabs.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3, Me.tabInstruction, Me.tabLabour, Me.tabInventory, Me.tabNote, Me.tabAttachment})
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlGroup1, Me.LayoutControlGroup2, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlGroup7, Me.LayoutControlGroup8, Me.LayoutControlItem2, Me.loJobSubType, Me.LayoutControlGroup4, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlGroup6, Me.LayoutControlGroup10, Me.LayoutControlItem41, Me.EmptySpaceItem2})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(870, 652)
        Me.LayoutControlGroup3.Text = "Job Details"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.cboJobType
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(157, 40)
        Me.LayoutControlItem1.Text = "Job Type:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.lueJobStatus
        Me.LayoutControlItem3.Location = New System.Drawing.Point(157, 40)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(377, 40)
        Me.LayoutControlItem3.Text = "Status:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.LayoutControlItem9, Me.LayoutControlItem8, Me.LayoutControlItem10})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(534, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(336, 117)
        Me.LayoutControlGroup1.Text = "Scheduled/Estimated"
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.Control = Me.dtStartDate
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(214, 40)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(214, 40)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(214, 40)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = "Day To Start:"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem9.Control = Me.dtFinishDate
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(214, 40)
        Me.LayoutControlItem9.Text = "Day To Finish:"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.timeJobStartTime
        Me.LayoutControlItem8.Location = New System.Drawing.Point(214, 0)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(106, 0)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(106, 40)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(106, 40)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "Time:"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem10.Control = Me.timeJobFinishTime
        Me.LayoutControlItem10.Location = New System.Drawing.Point(214, 40)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(106, 0)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(106, 40)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(106, 40)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.Text = "Time:"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem14})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(534, 117)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(336, 117)
        Me.LayoutControlGroup2.Text = "Actual"
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem11.Control = Me.dateJobStarted
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.MaxSize = New System.Drawing.Size(212, 40)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(212, 40)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(212, 40)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.Text = "Day Started:"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem12.Control = Me.timeJobStarted
        Me.LayoutControlItem12.Location = New System.Drawing.Point(212, 0)
        Me.LayoutControlItem12.MaxSize = New System.Drawing.Size(108, 0)
        Me.LayoutControlItem12.MinSize = New System.Drawing.Size(108, 40)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(108, 40)
        Me.LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem12.Text = "Time:"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem13.Control = Me.dateJobFinished
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(212, 40)
        Me.LayoutControlItem13.Text = "Day Finished:"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem14.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem14.Control = Me.timeJobFinished
        Me.LayoutControlItem14.Location = New System.Drawing.Point(212, 40)
        Me.LayoutControlItem14.MaxSize = New System.Drawing.Size(108, 0)
        Me.LayoutControlItem14.MinSize = New System.Drawing.Size(108, 40)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(108, 40)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.Text = "Time:"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.cboMachine
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 80)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(157, 40)
        Me.LayoutControlItem5.Text = "Asset Type:"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.Control = Me.cboAsset
        Me.LayoutControlItem6.Location = New System.Drawing.Point(157, 80)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(377, 40)
        Me.LayoutControlItem6.Text = "Asset:"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup7.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem26, Me.LayoutControlItem27, Me.LayoutControlItem32})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 325)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(361, 159)
        Me.LayoutControlGroup7.Text = "Supplier"
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem26.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem26.Control = Me.cboSupplier
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(345, 40)
        Me.LayoutControlItem26.Text = "Supplier:"
        Me.LayoutControlItem26.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem27.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem27.Control = Me.cboLeadMechanic
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(345, 40)
        Me.LayoutControlItem27.Text = "Lead Mechanic:"
        Me.LayoutControlItem27.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem32
        '
        Me.LayoutControlItem32.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem32.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem32.Control = Me.cboRequestedBy
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 80)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(345, 42)
        Me.LayoutControlItem32.Text = "Requested By:"
        Me.LayoutControlItem32.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlGroup8
        '
        Me.LayoutControlGroup8.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup8.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem28, Me.LayoutControlItem29, Me.LayoutControlItem30, Me.LayoutControlItem31})
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(534, 234)
        Me.LayoutControlGroup8.Name = "LayoutControlGroup8"
        Me.LayoutControlGroup8.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(336, 117)
        Me.LayoutControlGroup8.Text = "Asset Durations"
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem28.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem28.Control = Me.txtlEstimatedDuration
        Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(163, 40)
        Me.LayoutControlItem28.Text = "Est. Duration (hrs):"
        Me.LayoutControlItem28.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem29.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem29.Control = Me.txtActualDuration
        Me.LayoutControlItem29.Location = New System.Drawing.Point(163, 0)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(157, 40)
        Me.LayoutControlItem29.Text = "Act. Duration (hrs):"
        Me.LayoutControlItem29.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem30
        '
        Me.LayoutControlItem30.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem30.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem30.Control = Me.txtEstimatedDowntime
        Me.LayoutControlItem30.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(163, 40)
        Me.LayoutControlItem30.Text = "Est. Downtime (hrs):"
        Me.LayoutControlItem30.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem31
        '
        Me.LayoutControlItem31.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem31.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem31.Control = Me.txtActualDowntime
        Me.LayoutControlItem31.Location = New System.Drawing.Point(163, 40)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(157, 40)
        Me.LayoutControlItem31.Text = "Act. Downtime (hrs):"
        Me.LayoutControlItem31.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.lueJobPriority
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(157, 40)
        Me.LayoutControlItem2.Text = "Priority:"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(116, 13)
        '
        'loJobSubType
        '
        Me.loJobSubType.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.loJobSubType.AppearanceItemCaption.Options.UseFont = True
        Me.loJobSubType.Control = Me.cboJobSubType
        Me.loJobSubType.Location = New System.Drawing.Point(157, 0)
        Me.loJobSubType.Name = "loJobSubType"
        Me.loJobSubType.Size = New System.Drawing.Size(377, 40)
        Me.loJobSubType.Text = "Job Sub-Type:"
        Me.loJobSubType.TextLocation = DevExpress.Utils.Locations.Top
        Me.loJobSubType.TextSize = New System.Drawing.Size(116, 13)
        Me.loJobSubType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem43, Me.LayoutControlItem44, Me.EmptySpaceItem3, Me.LayoutControlItem46, Me.LayoutControlItem47, Me.loCorAdd, Me.LayoutControlItem51, Me.LayoutControlItem52, Me.loCorType, Me.LayoutControlItem48, Me.loAddNo, Me.LayoutControlItem42})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(534, 205)
        Me.LayoutControlGroup4.Text = "Job Location"
        '
        'LayoutControlItem43
        '
        Me.LayoutControlItem43.Control = Me.checkLot
        Me.LayoutControlItem43.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem43.Name = "LayoutControlItem43"
        Me.LayoutControlItem43.Size = New System.Drawing.Size(61, 40)
        Me.LayoutControlItem43.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem43.TextVisible = False
        '
        'LayoutControlItem44
        '
        Me.LayoutControlItem44.Control = Me.checkCorner
        Me.LayoutControlItem44.Location = New System.Drawing.Point(61, 0)
        Me.LayoutControlItem44.Name = "LayoutControlItem44"
        Me.LayoutControlItem44.Size = New System.Drawing.Size(87, 40)
        Me.LayoutControlItem44.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem44.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(184, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(206, 40)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem46
        '
        Me.LayoutControlItem46.Control = Me.cmdSearchMap
        Me.LayoutControlItem46.Location = New System.Drawing.Point(148, 0)
        Me.LayoutControlItem46.Name = "LayoutControlItem46"
        Me.LayoutControlItem46.Size = New System.Drawing.Size(36, 40)
        Me.LayoutControlItem46.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem46.TextVisible = False
        '
        'LayoutControlItem47
        '
        Me.LayoutControlItem47.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem47.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem47.Control = Me.cboStreet
        Me.LayoutControlItem47.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem47.Name = "LayoutControlItem47"
        Me.LayoutControlItem47.Size = New System.Drawing.Size(390, 40)
        Me.LayoutControlItem47.Text = "Street Name:"
        Me.LayoutControlItem47.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem47.TextSize = New System.Drawing.Size(116, 13)
        '
        'loCorAdd
        '
        Me.loCorAdd.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.loCorAdd.AppearanceItemCaption.Options.UseFont = True
        Me.loCorAdd.Control = Me.cboStreet1
        Me.loCorAdd.Location = New System.Drawing.Point(0, 80)
        Me.loCorAdd.Name = "loCorAdd"
        Me.loCorAdd.Size = New System.Drawing.Size(390, 40)
        Me.loCorAdd.Text = "And"
        Me.loCorAdd.TextLocation = DevExpress.Utils.Locations.Top
        Me.loCorAdd.TextSize = New System.Drawing.Size(116, 13)
        Me.loCorAdd.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem51
        '
        Me.LayoutControlItem51.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem51.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem51.Control = Me.cboSuburb
        Me.LayoutControlItem51.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem51.Name = "LayoutControlItem51"
        Me.LayoutControlItem51.Size = New System.Drawing.Size(270, 40)
        Me.LayoutControlItem51.Text = "Suburb or Town:"
        Me.LayoutControlItem51.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem51.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem52
        '
        Me.LayoutControlItem52.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem52.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem52.Control = Me.cboState
        Me.LayoutControlItem52.Location = New System.Drawing.Point(270, 120)
        Me.LayoutControlItem52.MaxSize = New System.Drawing.Size(120, 40)
        Me.LayoutControlItem52.MinSize = New System.Drawing.Size(120, 40)
        Me.LayoutControlItem52.Name = "LayoutControlItem52"
        Me.LayoutControlItem52.Size = New System.Drawing.Size(120, 40)
        Me.LayoutControlItem52.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem52.Text = "State:"
        Me.LayoutControlItem52.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem52.TextSize = New System.Drawing.Size(116, 13)
        '
        'loCorType
        '
        Me.loCorType.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.loCorType.AppearanceItemCaption.Options.UseFont = True
        Me.loCorType.Control = Me.cboStreetType1
        Me.loCorType.Location = New System.Drawing.Point(390, 80)
        Me.loCorType.MaxSize = New System.Drawing.Size(120, 40)
        Me.loCorType.MinSize = New System.Drawing.Size(120, 40)
        Me.loCorType.Name = "loCorType"
        Me.loCorType.Size = New System.Drawing.Size(120, 40)
        Me.loCorType.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.loCorType.Text = "Type:"
        Me.loCorType.TextLocation = DevExpress.Utils.Locations.Top
        Me.loCorType.TextSize = New System.Drawing.Size(116, 13)
        Me.loCorType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem48
        '
        Me.LayoutControlItem48.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem48.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem48.Control = Me.cboStreetType
        Me.LayoutControlItem48.Location = New System.Drawing.Point(390, 40)
        Me.LayoutControlItem48.MaxSize = New System.Drawing.Size(120, 40)
        Me.LayoutControlItem48.MinSize = New System.Drawing.Size(120, 40)
        Me.LayoutControlItem48.Name = "LayoutControlItem48"
        Me.LayoutControlItem48.Size = New System.Drawing.Size(120, 40)
        Me.LayoutControlItem48.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem48.Text = "Type:"
        Me.LayoutControlItem48.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem48.TextSize = New System.Drawing.Size(116, 13)
        '
        'loAddNo
        '
        Me.loAddNo.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.loAddNo.AppearanceItemCaption.Options.UseFont = True
        Me.loAddNo.Control = Me.txtStreetNo
        Me.loAddNo.Location = New System.Drawing.Point(390, 0)
        Me.loAddNo.MaxSize = New System.Drawing.Size(120, 40)
        Me.loAddNo.MinSize = New System.Drawing.Size(120, 40)
        Me.loAddNo.Name = "loAddNo"
        Me.loAddNo.Size = New System.Drawing.Size(120, 40)
        Me.loAddNo.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.loAddNo.Text = "No:"
        Me.loAddNo.TextLocation = DevExpress.Utils.Locations.Top
        Me.loAddNo.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem42
        '
        Me.LayoutControlItem42.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem42.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem42.Control = Me.txtPostalCode
        Me.LayoutControlItem42.Location = New System.Drawing.Point(390, 120)
        Me.LayoutControlItem42.MaxSize = New System.Drawing.Size(120, 40)
        Me.LayoutControlItem42.MinSize = New System.Drawing.Size(120, 40)
        Me.LayoutControlItem42.Name = "LayoutControlItem42"
        Me.LayoutControlItem42.Size = New System.Drawing.Size(120, 40)
        Me.LayoutControlItem42.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem42.Text = "Postal Code:"
        Me.LayoutControlItem42.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem42.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.btnAddUpdate
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 626)
        Me.LayoutControlItem15.MaxSize = New System.Drawing.Size(130, 26)
        Me.LayoutControlItem15.MinSize = New System.Drawing.Size(130, 26)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(130, 26)
        Me.LayoutControlItem15.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.btnCancelJob
        Me.LayoutControlItem16.Location = New System.Drawing.Point(130, 626)
        Me.LayoutControlItem16.MaxSize = New System.Drawing.Size(130, 26)
        Me.LayoutControlItem16.MinSize = New System.Drawing.Size(130, 26)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(130, 26)
        Me.LayoutControlItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup6.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem18})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(534, 351)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(336, 275)
        Me.LayoutControlGroup6.Text = "Pre Start Image"
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.imgList_PrestartImages
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(320, 238)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlGroup10
        '
        Me.LayoutControlGroup10.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup10.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup10.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem33, Me.LayoutControlItem34, Me.loUpdateReading})
        Me.LayoutControlGroup10.Location = New System.Drawing.Point(361, 325)
        Me.LayoutControlGroup10.Name = "LayoutControlGroup10"
        Me.LayoutControlGroup10.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup10.Size = New System.Drawing.Size(173, 159)
        Me.LayoutControlGroup10.Text = "Asset Reading"
        '
        'LayoutControlItem33
        '
        Me.LayoutControlItem33.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem33.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem33.Control = Me.spTimeObJobReading
        Me.LayoutControlItem33.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem33.MaxSize = New System.Drawing.Size(157, 40)
        Me.LayoutControlItem33.MinSize = New System.Drawing.Size(157, 40)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(157, 40)
        Me.LayoutControlItem33.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem33.Text = "Time of Job:"
        Me.LayoutControlItem33.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem34
        '
        Me.LayoutControlItem34.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem34.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem34.Control = Me.spCurrentReading
        Me.LayoutControlItem34.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(157, 40)
        Me.LayoutControlItem34.Text = "Current Reading:"
        Me.LayoutControlItem34.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(116, 13)
        '
        'loUpdateReading
        '
        Me.loUpdateReading.Control = Me.cmdUpdateReading
        Me.loUpdateReading.Location = New System.Drawing.Point(0, 80)
        Me.loUpdateReading.Name = "loUpdateReading"
        Me.loUpdateReading.Size = New System.Drawing.Size(157, 42)
        Me.loUpdateReading.Text = " "
        Me.loUpdateReading.TextLocation = DevExpress.Utils.Locations.Top
        Me.loUpdateReading.TextSize = New System.Drawing.Size(116, 13)
        '
        'LayoutControlItem41
        '
        Me.LayoutControlItem41.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem41.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem41.Control = Me.txtDescription
        Me.LayoutControlItem41.Location = New System.Drawing.Point(0, 484)
        Me.LayoutControlItem41.Name = "LayoutControlItem41"
        Me.LayoutControlItem41.Size = New System.Drawing.Size(534, 142)
        Me.LayoutControlItem41.Text = "Description:"
        Me.LayoutControlItem41.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem41.TextSize = New System.Drawing.Size(116, 13)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(260, 626)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(610, 26)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'tabInstruction
        '
        Me.tabInstruction.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem36})
        Me.tabInstruction.Location = New System.Drawing.Point(0, 0)
        Me.tabInstruction.Name = "tabInstruction"
        Me.tabInstruction.Size = New System.Drawing.Size(870, 652)
        Me.tabInstruction.Text = "Instructions"
        '
        'LayoutControlItem36
        '
        Me.LayoutControlItem36.Control = Me.ctrJobInstruction1
        Me.LayoutControlItem36.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(870, 652)
        Me.LayoutControlItem36.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem36.TextVisible = False
        '
        'tabLabour
        '
        Me.tabLabour.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem37})
        Me.tabLabour.Location = New System.Drawing.Point(0, 0)
        Me.tabLabour.Name = "tabLabour"
        Me.tabLabour.Size = New System.Drawing.Size(870, 652)
        Me.tabLabour.Text = "Labour"
        '
        'LayoutControlItem37
        '
        Me.LayoutControlItem37.Control = Me.ctrJobLabour1
        Me.LayoutControlItem37.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(870, 652)
        Me.LayoutControlItem37.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem37.TextVisible = False
        '
        'tabInventory
        '
        Me.tabInventory.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem38})
        Me.tabInventory.Location = New System.Drawing.Point(0, 0)
        Me.tabInventory.Name = "tabInventory"
        Me.tabInventory.Size = New System.Drawing.Size(870, 652)
        Me.tabInventory.Text = "Inventory"
        '
        'LayoutControlItem38
        '
        Me.LayoutControlItem38.Control = Me.ctrJobInventory1
        Me.LayoutControlItem38.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(870, 652)
        Me.LayoutControlItem38.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem38.TextVisible = False
        '
        'tabNote
        '
        Me.tabNote.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem39})
        Me.tabNote.Location = New System.Drawing.Point(0, 0)
        Me.tabNote.Name = "tabNote"
        Me.tabNote.Size = New System.Drawing.Size(870, 652)
        Me.tabNote.Text = "Notes/Journal"
        '
        'LayoutControlItem39
        '
        Me.LayoutControlItem39.Control = Me.ctrJobNote1
        Me.LayoutControlItem39.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem39.Name = "LayoutControlItem39"
        Me.LayoutControlItem39.Size = New System.Drawing.Size(870, 652)
        Me.LayoutControlItem39.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem39.TextVisible = False
        '
        'tabAttachment
        '
        Me.tabAttachment.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem40})
        Me.tabAttachment.Location = New System.Drawing.Point(0, 0)
        Me.tabAttachment.Name = "tabAttachment"
        Me.tabAttachment.Size = New System.Drawing.Size(870, 652)
        Me.tabAttachment.Text = "Attachments"
        '
        'LayoutControlItem40
        '
        Me.LayoutControlItem40.Control = Me.FileAttachment2
        Me.LayoutControlItem40.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem40.Name = "LayoutControlItem40"
        Me.LayoutControlItem40.Size = New System.Drawing.Size(870, 652)
        Me.LayoutControlItem40.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem40.TextVisible = False
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'cboSiteAddressContactsView
        '
        Me.cboSiteAddressContactsView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn22})
        Me.cboSiteAddressContactsView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.cboSiteAddressContactsView.Name = "cboSiteAddressContactsView"
        Me.cboSiteAddressContactsView.OptionsFind.AlwaysVisible = True
        Me.cboSiteAddressContactsView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.cboSiteAddressContactsView.OptionsView.ShowGroupPanel = False
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Contact"
        Me.GridColumn22.FieldName = "ContactNameWithPhone"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.OptionsColumn.AllowEdit = False
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 0
        Me.GridColumn22.Width = 74
        '
        'GridView2
        '
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1})
        Me.GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsFind.AlwaysVisible = True
        Me.GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView2.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Contact"
        Me.GridColumn1.FieldName = "ContactNameWithPhone"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 74
        '
        'frmJob
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(904, 734)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Icon = CType(resources.GetObject("frmJob.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.ShowIcon = False
        Me.Name = "frmJob"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Job"
        CType(Me.cboLeadMechanic.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txtPostalCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStreetType1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSuburb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStreet1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStreetType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStreet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStreetNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkCorner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgList_PrestartImages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.imgList_PrestartImages.ResumeLayout(False)
        CType(Me.checkLot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spTimeObJobReading.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spCurrentReading.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboRequestedBy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtlEstimatedDuration.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEstimatedDowntime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtActualDowntime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtActualDuration.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSupplier.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInternalJobNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSiteAddressContacts.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboCustomerContactView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSiteAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSiteAddressView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboJobSubType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJobLocation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateJobFinished.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateJobFinished.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.timeJobFinished.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.timeJobStartTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.timeJobFinishTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtStartDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateJobStarted.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateJobStarted.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.timeJobStarted.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFinishDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFinishDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMachine.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAsset.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwAsset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReference.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboJobType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueJobPriority.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueJobStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tabs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loJobSubType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loCorAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loCorType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loAddNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loUpdateReading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabInstruction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabLabour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabInventory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabNote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabAttachment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSiteAddressContactsView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
