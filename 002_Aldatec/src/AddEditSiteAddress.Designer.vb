Partial Class AddEditSiteAddress
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddEditSiteAddress))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.btnAddEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.chkLot = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.cmdSearchMap = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdCopy2SiteName = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.BaseButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPinPoint = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdMap = New DevExpress.XtraEditors.SimpleButton()
        Me.checkAutoAdd = New DevExpress.XtraEditors.CheckEdit()
        Me.pnlJobLocation = New System.Windows.Forms.Panel()
        Me.chkCorner = New DevExpress.XtraEditors.CheckEdit()
        Me.txtSiteJobNumber = New DevExpress.XtraEditors.TextEdit()
        Me.txtSiteName = New DevExpress.XtraEditors.TextEdit()
        Me.txtStreetNo = New DevExpress.XtraEditors.TextEdit()
        Me.memoNotes = New DevExpress.XtraEditors.MemoEdit()
        Me.cboStreetName = New DevExpress.XtraEditors.MRUEdit()
        Me.cboSecondStreet = New DevExpress.XtraEditors.MRUEdit()
        Me.cboStreetType = New DevExpress.XtraEditors.LookUpEdit()
        Me.cboSuburb = New DevExpress.XtraEditors.MRUEdit()
        Me.cboState = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtUbdRef = New DevExpress.XtraEditors.TextEdit()
        Me.spEstimatedTravelTime = New DevExpress.XtraEditors.SpinEdit()
        Me.txtPostalCode = New DevExpress.XtraEditors.TextEdit()
        Me.cboCornerStreetType = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.loCornerStreetName = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.loCornerStreetType = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.loSearchMap = New DevExpress.XtraLayout.LayoutControlItem()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.tabDetail = New Allocate365.Library.BaseXtraTabPage(Me.components)
        Me.tabExtra = New DevExpress.XtraTab.XtraTabPage()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.chkChargeMealAllowance = New DevExpress.XtraEditors.CheckEdit()
        Me.spEX_ContractualMinHire = New DevExpress.XtraEditors.SpinEdit()
        Me.chkEX_SiteAllowanceNoCharge = New DevExpress.XtraEditors.CheckEdit()
        Me.chkChargeFuelLevy = New DevExpress.XtraEditors.CheckEdit()
        Me.chkisIncludeLAHA = New DevExpress.XtraEditors.CheckEdit()
        Me.spEX_MeetingRate = New DevExpress.XtraEditors.SpinEdit()
        Me.spEX_TollRate = New DevExpress.XtraEditors.SpinEdit()
        Me.chkEX_ApplyTolls = New DevExpress.XtraEditors.CheckEdit()
        Me.chkEX_LunchIncluded = New DevExpress.XtraEditors.CheckEdit()
        Me.spContractualTravelTime = New DevExpress.XtraEditors.SpinEdit()
        Me.cboPriceList = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtEXNote = New DevExpress.XtraEditors.MemoEdit()
        Me.spEXAllowance = New DevExpress.XtraEditors.SpinEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.cmdAddContact = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdEditContact = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdDeleteContact = New DevExpress.XtraBars.BarButtonItem()
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAddCostCode = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdEditCostCode = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdDeleteCostCode = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAddAllowance = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdEditAllowance = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdDeleteAllowance = New DevExpress.XtraBars.BarButtonItem()
        Me.spEXMinium130 = New DevExpress.XtraEditors.SpinEdit()
        Me.dtEX_End = New DevExpress.XtraEditors.TimeEdit()
        Me.dtEX_Start = New DevExpress.XtraEditors.TimeEdit()
        Me.spEX_LunchDefault = New DevExpress.XtraEditors.SpinEdit()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tabContacts = New DevExpress.XtraTab.XtraTabPage()
        Me.griContact = New DevExpress.XtraGrid.GridControl()
        Me.vwContact = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabDocument = New DevExpress.XtraTab.XtraTabPage()
        Me.FileAttachment1 = New _365.Attachment.ctrFileAttachment()
        Me.tabWorkingDays = New DevExpress.XtraTab.XtraTabPage()
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
        Me.chkStandownNonWorkingDay = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSun = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSat = New DevExpress.XtraEditors.CheckEdit()
        Me.chkFri = New DevExpress.XtraEditors.CheckEdit()
        Me.chkThurs = New DevExpress.XtraEditors.CheckEdit()
        Me.chkWed = New DevExpress.XtraEditors.CheckEdit()
        Me.chkTues = New DevExpress.XtraEditors.CheckEdit()
        Me.chkMonday = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.chkAssetAlwaysAvailable = New DevExpress.XtraEditors.CheckEdit()
        Me.chkArchive = New DevExpress.XtraEditors.CheckEdit()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        CType(Me.chkLot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.cmdCopy2SiteName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkAutoAdd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlJobLocation.SuspendLayout()
        CType(Me.chkCorner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSiteJobNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSiteName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStreetNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.memoNotes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStreetName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSecondStreet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStreetType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSuburb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUbdRef.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spEstimatedTravelTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPostalCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCornerStreetType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loCornerStreetName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loCornerStreetType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loSearchMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.tabDetail.SuspendLayout()
        Me.tabExtra.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.chkChargeMealAllowance.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spEX_ContractualMinHire.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEX_SiteAllowanceNoCharge.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkChargeFuelLevy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkisIncludeLAHA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spEX_MeetingRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spEX_TollRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEX_ApplyTolls.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEX_LunchIncluded.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spContractualTravelTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPriceList.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEXNote.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spEXAllowance.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spEXMinium130.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEX_End.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEX_Start.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spEX_LunchDefault.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabContacts.SuspendLayout()
        CType(Me.griContact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwContact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDocument.SuspendLayout()
        Me.tabWorkingDays.SuspendLayout()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl3.SuspendLayout()
        CType(Me.chkStandownNonWorkingDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkFri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkThurs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkWed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTues.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMonday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.chkAssetAlwaysAvailable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkArchive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'btnAddEdit
        Me.btnAddEdit.Location = New System.Drawing.Point(12, 6)
        Me.btnAddEdit.MaximumSize = New System.Drawing.Size(100, 25)
        Me.btnAddEdit.MinimumSize = New System.Drawing.Size(100, 19)
        Me.btnAddEdit.Name = "btnAddEdit"
        Me.btnAddEdit.Size = New System.Drawing.Size(100, 25)
        Me.btnAddEdit.TabIndex = 25
        Me.btnAddEdit.Text = "Add"
        'btnCancel
        Me.btnCancel.Location = New System.Drawing.Point(118, 6)
        Me.btnCancel.MaximumSize = New System.Drawing.Size(100, 25)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(0, 19)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 25)
        Me.btnCancel.TabIndex = 26
        Me.btnCancel.Text = "&Close"
        'chkLot
        Me.chkLot.Location = New System.Drawing.Point(27, 1)
        Me.chkLot.Name = "chkLot"
        Me.chkLot.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkLot.Properties.Appearance.Options.UseFont = True
        Me.chkLot.Properties.Caption = "Is Lot:"
        Me.chkLot.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkLot.Size = New System.Drawing.Size(59, 22)
        Me.chkLot.TabIndex = 4
        'LayoutControl1
        Me.LayoutControl1.Controls.Add(Me.cmdSearchMap)
        Me.LayoutControl1.Controls.Add(Me.PanelControl2)
        Me.LayoutControl1.Controls.Add(Me.checkAutoAdd)
        Me.LayoutControl1.Controls.Add(Me.pnlJobLocation)
        Me.LayoutControl1.Controls.Add(Me.txtSiteJobNumber)
        Me.LayoutControl1.Controls.Add(Me.txtSiteName)
        Me.LayoutControl1.Controls.Add(Me.txtStreetNo)
        Me.LayoutControl1.Controls.Add(Me.memoNotes)
        Me.LayoutControl1.Controls.Add(Me.cboStreetName)
        Me.LayoutControl1.Controls.Add(Me.cboSecondStreet)
        Me.LayoutControl1.Controls.Add(Me.cboStreetType)
        Me.LayoutControl1.Controls.Add(Me.cboSuburb)
        Me.LayoutControl1.Controls.Add(Me.cboState)
        Me.LayoutControl1.Controls.Add(Me.txtUbdRef)
        Me.LayoutControl1.Controls.Add(Me.spEstimatedTravelTime)
        Me.LayoutControl1.Controls.Add(Me.txtPostalCode)
        Me.LayoutControl1.Controls.Add(Me.cboCornerStreetType)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(668, 498, 650, 400)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(588, 524)
        Me.LayoutControl1.TabIndex = 29
        Me.LayoutControl1.Text = "LayoutControl1"
        'cmdSearchMap
        Me.cmdSearchMap.ImageOptions.Image = CType(resources.GetObject("cmdSearchMap.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSearchMap.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdSearchMap.ImageOptions.SvgImage = CType(resources.GetObject("cmdSearchMap.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.cmdSearchMap.ImageOptions.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.cmdSearchMap.Location = New System.Drawing.Point(429, 112)
        Me.cmdSearchMap.Name = "cmdSearchMap"
        Me.cmdSearchMap.Size = New System.Drawing.Size(28, 28)
        Me.cmdSearchMap.StyleController = Me.LayoutControl1
        Me.cmdSearchMap.TabIndex = 32
        Me.cmdSearchMap.ToolTip = "Search Locations"
        'PanelControl2
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.cmdCopy2SiteName)
        Me.PanelControl2.Controls.Add(Me.BaseButton1)
        Me.PanelControl2.Controls.Add(Me.cmdPinPoint)
        Me.PanelControl2.Controls.Add(Me.cmdMap)
        Me.PanelControl2.Location = New System.Drawing.Point(281, 355)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(300, 47)
        Me.PanelControl2.TabIndex = 31
        'cmdCopy2SiteName
        Me.cmdCopy2SiteName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopy2SiteName.EditValue = "Copy To Site Name"
        Me.cmdCopy2SiteName.Location = New System.Drawing.Point(161, 10)
        Me.cmdCopy2SiteName.Name = "cmdCopy2SiteName"
        Me.cmdCopy2SiteName.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.cmdCopy2SiteName.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cmdCopy2SiteName.Properties.Appearance.Options.UseBackColor = True
        Me.cmdCopy2SiteName.Properties.Appearance.Options.UseForeColor = True
        Me.cmdCopy2SiteName.Properties.Appearance.Options.UseTextOptions = True
        Me.cmdCopy2SiteName.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.cmdCopy2SiteName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.cmdCopy2SiteName.Size = New System.Drawing.Size(134, 28)
        Me.cmdCopy2SiteName.TabIndex = 30
        'BaseButton1
        Me.BaseButton1.Location = New System.Drawing.Point(167, 3)
        Me.BaseButton1.MaximumSize = New System.Drawing.Size(0, 19)
        Me.BaseButton1.MinimumSize = New System.Drawing.Size(0, 19)
        Me.BaseButton1.Name = "BaseButton1"
        Me.BaseButton1.Size = New System.Drawing.Size(0, 19)
        Me.BaseButton1.TabIndex = 27
        Me.BaseButton1.Text = "Clear"
        'cmdPinPoint
        Me.cmdPinPoint.ImageOptions.Image = CType(resources.GetObject("cmdPinPoint.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdPinPoint.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdPinPoint.Location = New System.Drawing.Point(38, 4)
        Me.cmdPinPoint.MaximumSize = New System.Drawing.Size(30, 30)
        Me.cmdPinPoint.MinimumSize = New System.Drawing.Size(30, 30)
        Me.cmdPinPoint.Name = "cmdPinPoint"
        Me.cmdPinPoint.Size = New System.Drawing.Size(30, 30)
        ToolTipItem1.Text = "Pinpoint site location"
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.cmdPinPoint.SuperTip = SuperToolTip1
        Me.cmdPinPoint.TabIndex = 29
        'cmdMap
        Me.cmdMap.ImageOptions.Image = CType(resources.GetObject("cmdMap.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdMap.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdMap.Location = New System.Drawing.Point(2, 4)
        Me.cmdMap.MaximumSize = New System.Drawing.Size(30, 30)
        Me.cmdMap.MinimumSize = New System.Drawing.Size(30, 30)
        Me.cmdMap.Name = "cmdMap"
        Me.cmdMap.Size = New System.Drawing.Size(30, 30)
        ToolTipItem2.Text = "Map"
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.cmdMap.SuperTip = SuperToolTip2
        Me.cmdMap.TabIndex = 28
        'checkAutoAdd
        Me.checkAutoAdd.Location = New System.Drawing.Point(7, 496)
        Me.checkAutoAdd.Name = "checkAutoAdd"
        Me.checkAutoAdd.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.checkAutoAdd.Properties.Appearance.Options.UseFont = True
        Me.checkAutoAdd.Properties.Caption = "Auto Add"
        Me.checkAutoAdd.Size = New System.Drawing.Size(574, 22)
        Me.checkAutoAdd.StyleController = Me.LayoutControl1
        Me.checkAutoAdd.TabIndex = 24
        'pnlJobLocation
        Me.pnlJobLocation.Controls.Add(Me.chkLot)
        Me.pnlJobLocation.Controls.Add(Me.chkCorner)
        Me.pnlJobLocation.Location = New System.Drawing.Point(7, 112)
        Me.pnlJobLocation.Name = "pnlJobLocation"
        Me.pnlJobLocation.Size = New System.Drawing.Size(268, 28)
        Me.pnlJobLocation.TabIndex = 4
        'chkCorner
        Me.chkCorner.Location = New System.Drawing.Point(116, 1)
        Me.chkCorner.Name = "chkCorner"
        Me.chkCorner.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCorner.Properties.Appearance.Options.UseFont = True
        Me.chkCorner.Properties.Caption = "Corner:"
        Me.chkCorner.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkCorner.Size = New System.Drawing.Size(63, 22)
        Me.chkCorner.TabIndex = 5
        'txtSiteJobNumber
        Me.txtSiteJobNumber.Location = New System.Drawing.Point(7, 78)
        Me.txtSiteJobNumber.Name = "txtSiteJobNumber"
        Me.txtSiteJobNumber.Properties.MaxLength = 50
        Me.txtSiteJobNumber.Size = New System.Drawing.Size(574, 28)
        Me.txtSiteJobNumber.StyleController = Me.LayoutControl1
        Me.txtSiteJobNumber.TabIndex = 25
        'txtSiteName
        Me.txtSiteName.Location = New System.Drawing.Point(7, 25)
        Me.txtSiteName.Name = "txtSiteName"
        Me.txtSiteName.Properties.MaxLength = 100
        Me.txtSiteName.Size = New System.Drawing.Size(574, 28)
        Me.txtSiteName.StyleController = Me.LayoutControl1
        Me.txtSiteName.TabIndex = 3
        'txtStreetNo
        Me.txtStreetNo.Location = New System.Drawing.Point(356, 112)
        Me.txtStreetNo.Name = "txtStreetNo"
        Me.txtStreetNo.Properties.MaxLength = 15
        Me.txtStreetNo.Size = New System.Drawing.Size(67, 28)
        Me.txtStreetNo.StyleController = Me.LayoutControl1
        Me.txtStreetNo.TabIndex = 7
        'memoNotes
        Me.memoNotes.Location = New System.Drawing.Point(7, 427)
        Me.memoNotes.Name = "memoNotes"
        Me.memoNotes.Properties.MaxLength = 1000
        Me.memoNotes.Size = New System.Drawing.Size(574, 63)
        Me.memoNotes.StyleController = Me.LayoutControl1
        Me.memoNotes.TabIndex = 21
        'cboStreetName
        Me.cboStreetName.Location = New System.Drawing.Point(7, 165)
        Me.cboStreetName.Name = "cboStreetName"
        Me.cboStreetName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStreetName.Size = New System.Drawing.Size(450, 28)
        Me.cboStreetName.StyleController = Me.LayoutControl1
        Me.cboStreetName.TabIndex = 9
        'cboSecondStreet
        Me.cboSecondStreet.Location = New System.Drawing.Point(7, 215)
        Me.cboSecondStreet.Name = "cboSecondStreet"
        Me.cboSecondStreet.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSecondStreet.Size = New System.Drawing.Size(450, 28)
        Me.cboSecondStreet.StyleController = Me.LayoutControl1
        Me.cboSecondStreet.TabIndex = 11
        'cboStreetType
        Me.cboStreetType.Location = New System.Drawing.Point(463, 165)
        Me.cboStreetType.Name = "cboStreetType"
        Me.cboStreetType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStreetType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StreetType", "Street Type", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default)})
        Me.cboStreetType.Properties.NullText = ""
        Me.cboStreetType.Size = New System.Drawing.Size(118, 28)
        Me.cboStreetType.StyleController = Me.LayoutControl1
        Me.cboStreetType.TabIndex = 13
        'cboSuburb
        Me.cboSuburb.Location = New System.Drawing.Point(7, 268)
        Me.cboSuburb.Name = "cboSuburb"
        Me.cboSuburb.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSuburb.Size = New System.Drawing.Size(268, 28)
        Me.cboSuburb.StyleController = Me.LayoutControl1
        Me.cboSuburb.TabIndex = 15
        'cboState
        Me.cboState.Location = New System.Drawing.Point(281, 268)
        Me.cboState.Name = "cboState"
        Me.cboState.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboState.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StateID", "StateID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StateCode", "State Code", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default)})
        Me.cboState.Properties.NullText = ""
        Me.cboState.Size = New System.Drawing.Size(300, 28)
        Me.cboState.StyleController = Me.LayoutControl1
        Me.cboState.TabIndex = 17
        'txtUbdRef
        Me.txtUbdRef.Location = New System.Drawing.Point(7, 321)
        Me.txtUbdRef.Name = "txtUbdRef"
        Me.txtUbdRef.Properties.MaxLength = 10
        Me.txtUbdRef.Size = New System.Drawing.Size(268, 28)
        Me.txtUbdRef.StyleController = Me.LayoutControl1
        Me.txtUbdRef.TabIndex = 19
        'spEstimatedTravelTime
        Me.spEstimatedTravelTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spEstimatedTravelTime.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spEstimatedTravelTime.Location = New System.Drawing.Point(7, 374)
        Me.spEstimatedTravelTime.Name = "spEstimatedTravelTime"
        Me.spEstimatedTravelTime.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.spEstimatedTravelTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.SpinDown)})
        Me.spEstimatedTravelTime.Properties.IsFloatValue = False
        Me.spEstimatedTravelTime.Properties.Mask.EditMask = "N00"
        Me.spEstimatedTravelTime.Properties.MaxLength = 99
        Me.spEstimatedTravelTime.Properties.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.spEstimatedTravelTime.Size = New System.Drawing.Size(268, 28)
        Me.spEstimatedTravelTime.StyleController = Me.LayoutControl1
        Me.spEstimatedTravelTime.TabIndex = 26
        'txtPostalCode
        Me.txtPostalCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPostalCode.Location = New System.Drawing.Point(281, 321)
        Me.txtPostalCode.Name = "txtPostalCode"
        Me.txtPostalCode.Properties.MaxLength = 10
        Me.txtPostalCode.Size = New System.Drawing.Size(300, 28)
        Me.txtPostalCode.StyleController = Me.LayoutControl1
        Me.txtPostalCode.TabIndex = 20
        'cboCornerStreetType
        Me.cboCornerStreetType.Location = New System.Drawing.Point(463, 218)
        Me.cboCornerStreetType.Name = "cboCornerStreetType"
        Me.cboCornerStreetType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboCornerStreetType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StreetType", "Street Type", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default)})
        Me.cboCornerStreetType.Properties.NullText = ""
        Me.cboCornerStreetType.Size = New System.Drawing.Size(118, 28)
        Me.cboCornerStreetType.StyleController = Me.LayoutControl1
        Me.cboCornerStreetType.TabIndex = 13
        'LayoutControlGroup1
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem6, Me.loCornerStreetName, Me.LayoutControlItem9, Me.LayoutControlItem11, Me.LayoutControlItem13, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem5, Me.LayoutControlItem12, Me.LayoutControlItem10, Me.LayoutControlItem8, Me.loCornerStreetType, Me.EmptySpaceItem4, Me.LayoutControlItem38, Me.loSearchMap})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 3, 3)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(588, 524)
        Me.LayoutControlGroup1.TextVisible = False
        'LayoutControlItem2
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.txtSiteName
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(580, 53)
        Me.LayoutControlItem2.Text = "Site Name:"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(189, 13)
        'LayoutControlItem3
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.txtSiteJobNumber
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 53)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(580, 53)
        Me.LayoutControlItem3.Text = "Site Job #"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(189, 13)
        'LayoutControlItem4
        Me.LayoutControlItem4.Control = Me.pnlJobLocation
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 106)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(274, 34)
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        'LayoutControlItem6
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.Control = Me.cboStreetName
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 140)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(456, 53)
        Me.LayoutControlItem6.Text = "Street Name:"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(189, 13)
        'loCornerStreetName
        Me.loCornerStreetName.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.loCornerStreetName.AppearanceItemCaption.Options.UseFont = True
        Me.loCornerStreetName.Control = Me.cboSecondStreet
        Me.loCornerStreetName.Location = New System.Drawing.Point(0, 193)
        Me.loCornerStreetName.Name = "loCornerStreetName"
        Me.loCornerStreetName.Size = New System.Drawing.Size(456, 50)
        Me.loCornerStreetName.Text = "and"
        Me.loCornerStreetName.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.loCornerStreetName.TextLocation = DevExpress.Utils.Locations.Left
        Me.loCornerStreetName.TextSize = New System.Drawing.Size(50, 13)
        Me.loCornerStreetName.TextToControlDistance = 3
        Me.loCornerStreetName.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        'LayoutControlItem9
        Me.LayoutControlItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem9.Control = Me.cboSuburb
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 243)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(274, 53)
        Me.LayoutControlItem9.Text = "Suburb:"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(189, 13)
        'LayoutControlItem11
        Me.LayoutControlItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem11.Control = Me.txtUbdRef
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 296)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(274, 53)
        Me.LayoutControlItem11.Text = "UBD Ref:"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(189, 13)
        'LayoutControlItem13
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem13.Control = Me.spEstimatedTravelTime
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 349)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(274, 53)
        Me.LayoutControlItem13.Text = "Estimated Travel Time (minutes):"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(189, 13)
        'LayoutControlItem15
        Me.LayoutControlItem15.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem15.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem15.Control = Me.memoNotes
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 402)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(580, 88)
        Me.LayoutControlItem15.Text = "Extra Notes (Operator) :"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(189, 13)
        'LayoutControlItem16
        Me.LayoutControlItem16.Control = Me.checkAutoAdd
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 490)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(580, 28)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        'LayoutControlItem5
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.txtStreetNo
        Me.LayoutControlItem5.Location = New System.Drawing.Point(274, 106)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(148, 34)
        Me.LayoutControlItem5.Text = "Street No:"
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(70, 20)
        Me.LayoutControlItem5.TextToControlDistance = 5
        'LayoutControlItem12
        Me.LayoutControlItem12.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem12.Control = Me.txtPostalCode
        Me.LayoutControlItem12.Location = New System.Drawing.Point(274, 296)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(306, 53)
        Me.LayoutControlItem12.Text = "Postal Code:"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(189, 13)
        'LayoutControlItem10
        Me.LayoutControlItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem10.Control = Me.cboState
        Me.LayoutControlItem10.Location = New System.Drawing.Point(274, 243)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(306, 53)
        Me.LayoutControlItem10.Text = "State:"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(189, 13)
        'LayoutControlItem8
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.cboStreetType
        Me.LayoutControlItem8.Location = New System.Drawing.Point(456, 140)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(124, 0)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(124, 40)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(124, 53)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "Street Type:"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(189, 13)
        'loCornerStreetType
        Me.loCornerStreetType.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.loCornerStreetType.AppearanceItemCaption.Options.UseFont = True
        Me.loCornerStreetType.Control = Me.cboCornerStreetType
        Me.loCornerStreetType.CustomizationFormText = "Street Type:"
        Me.loCornerStreetType.Location = New System.Drawing.Point(456, 193)
        Me.loCornerStreetType.MaxSize = New System.Drawing.Size(124, 0)
        Me.loCornerStreetType.MinSize = New System.Drawing.Size(124, 40)
        Me.loCornerStreetType.Name = "loCornerStreetType"
        Me.loCornerStreetType.Size = New System.Drawing.Size(124, 50)
        Me.loCornerStreetType.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.loCornerStreetType.Text = "Street Type:"
        Me.loCornerStreetType.TextLocation = DevExpress.Utils.Locations.Left
        Me.loCornerStreetType.TextSize = New System.Drawing.Size(189, 13)
        Me.loCornerStreetType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        'EmptySpaceItem4
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(456, 106)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(124, 34)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem38
        Me.LayoutControlItem38.Control = Me.PanelControl2
        Me.LayoutControlItem38.Location = New System.Drawing.Point(274, 349)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(306, 53)
        Me.LayoutControlItem38.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem38.TextVisible = False
        'loSearchMap
        Me.loSearchMap.Control = Me.cmdSearchMap
        Me.loSearchMap.Location = New System.Drawing.Point(422, 106)
        Me.loSearchMap.Name = "loSearchMap"
        Me.loSearchMap.Size = New System.Drawing.Size(34, 34)
        Me.loSearchMap.Text = "Search Locations"
        Me.loSearchMap.TextSize = New System.Drawing.Size(0, 0)
        Me.loSearchMap.TextVisible = False
        'errorProvider
        Me.errorProvider.ContainerControl = Me
        'XtraTabControl1
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.tabDetail
        Me.XtraTabControl1.Size = New System.Drawing.Size(590, 555)
        Me.XtraTabControl1.TabIndex = 29
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabDetail, Me.tabExtra, Me.tabContacts, Me.tabDocument, Me.tabWorkingDays})
        'tabDetail
        Me.tabDetail.Controls.Add(Me.LayoutControl1)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.Size = New System.Drawing.Size(588, 524)
        Me.tabDetail.Text = "Details"
        Me.tabDetail.TranslationName = "Details"
        'tabExtra
        Me.tabExtra.Controls.Add(Me.LayoutControl2)
        Me.tabExtra.Name = "tabExtra"
        Me.tabExtra.PageVisible = False
        Me.tabExtra.Size = New System.Drawing.Size(588, 524)
        Me.tabExtra.Text = "Extras"
        'LayoutControl2
        Me.LayoutControl2.Controls.Add(Me.chkChargeMealAllowance)
        Me.LayoutControl2.Controls.Add(Me.spEX_ContractualMinHire)
        Me.LayoutControl2.Controls.Add(Me.chkEX_SiteAllowanceNoCharge)
        Me.LayoutControl2.Controls.Add(Me.chkChargeFuelLevy)
        Me.LayoutControl2.Controls.Add(Me.chkisIncludeLAHA)
        Me.LayoutControl2.Controls.Add(Me.spEX_MeetingRate)
        Me.LayoutControl2.Controls.Add(Me.spEX_TollRate)
        Me.LayoutControl2.Controls.Add(Me.chkEX_ApplyTolls)
        Me.LayoutControl2.Controls.Add(Me.chkEX_LunchIncluded)
        Me.LayoutControl2.Controls.Add(Me.spContractualTravelTime)
        Me.LayoutControl2.Controls.Add(Me.cboPriceList)
        Me.LayoutControl2.Controls.Add(Me.txtEXNote)
        Me.LayoutControl2.Controls.Add(Me.spEXAllowance)
        Me.LayoutControl2.Controls.Add(Me.spEXMinium130)
        Me.LayoutControl2.Controls.Add(Me.dtEX_End)
        Me.LayoutControl2.Controls.Add(Me.dtEX_Start)
        Me.LayoutControl2.Controls.Add(Me.spEX_LunchDefault)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem22})
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(856, 283, 650, 400)
        Me.LayoutControl2.Root = Me.Root
        Me.LayoutControl2.Size = New System.Drawing.Size(588, 524)
        Me.LayoutControl2.TabIndex = 66
        Me.LayoutControl2.Text = "LayoutControl2"
        'chkChargeMealAllowance
        Me.chkChargeMealAllowance.Location = New System.Drawing.Point(233, 277)
        Me.chkChargeMealAllowance.Name = "chkChargeMealAllowance"
        Me.chkChargeMealAllowance.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkChargeMealAllowance.Properties.Appearance.Options.UseFont = True
        Me.chkChargeMealAllowance.Properties.Caption = "Charge Meal Allowance"
        Me.chkChargeMealAllowance.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkChargeMealAllowance.Size = New System.Drawing.Size(238, 22)
        Me.chkChargeMealAllowance.StyleController = Me.LayoutControl2
        Me.chkChargeMealAllowance.TabIndex = 83
        'spEX_ContractualMinHire
        Me.spEX_ContractualMinHire.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spEX_ContractualMinHire.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spEX_ContractualMinHire.Location = New System.Drawing.Point(7, 318)
        Me.spEX_ContractualMinHire.Name = "spEX_ContractualMinHire"
        Me.spEX_ContractualMinHire.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.spEX_ContractualMinHire.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.SpinDown)})
        Me.spEX_ContractualMinHire.Properties.MaskSettings.Set("mask", "")
        Me.spEX_ContractualMinHire.Properties.MaxLength = 99
        Me.spEX_ContractualMinHire.Properties.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.spEX_ContractualMinHire.Size = New System.Drawing.Size(198, 28)
        Me.spEX_ContractualMinHire.StyleController = Me.LayoutControl2
        Me.spEX_ContractualMinHire.TabIndex = 82
        'chkEX_SiteAllowanceNoCharge
        Me.chkEX_SiteAllowanceNoCharge.Location = New System.Drawing.Point(7, 218)
        Me.chkEX_SiteAllowanceNoCharge.Name = "chkEX_SiteAllowanceNoCharge"
        Me.chkEX_SiteAllowanceNoCharge.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkEX_SiteAllowanceNoCharge.Properties.Appearance.Options.UseFont = True
        Me.chkEX_SiteAllowanceNoCharge.Properties.Caption = "Not Chargeable"
        Me.chkEX_SiteAllowanceNoCharge.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEX_SiteAllowanceNoCharge.Size = New System.Drawing.Size(198, 22)
        Me.chkEX_SiteAllowanceNoCharge.StyleController = Me.LayoutControl2
        Me.chkEX_SiteAllowanceNoCharge.TabIndex = 81
        'chkChargeFuelLevy
        Me.chkChargeFuelLevy.Location = New System.Drawing.Point(233, 249)
        Me.chkChargeFuelLevy.Name = "chkChargeFuelLevy"
        Me.chkChargeFuelLevy.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkChargeFuelLevy.Properties.Appearance.Options.UseFont = True
        Me.chkChargeFuelLevy.Properties.Caption = "Charge Fuel Levy"
        Me.chkChargeFuelLevy.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkChargeFuelLevy.Size = New System.Drawing.Size(238, 22)
        Me.chkChargeFuelLevy.StyleController = Me.LayoutControl2
        Me.chkChargeFuelLevy.TabIndex = 80
        'chkisIncludeLAHA
        Me.chkisIncludeLAHA.Location = New System.Drawing.Point(233, 221)
        Me.chkisIncludeLAHA.Name = "chkisIncludeLAHA"
        Me.chkisIncludeLAHA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkisIncludeLAHA.Properties.Appearance.Options.UseFont = True
        Me.chkisIncludeLAHA.Properties.Caption = "LAHA Included"
        Me.chkisIncludeLAHA.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkisIncludeLAHA.Size = New System.Drawing.Size(238, 22)
        Me.chkisIncludeLAHA.StyleController = Me.LayoutControl2
        Me.chkisIncludeLAHA.TabIndex = 79
        'spEX_MeetingRate
        Me.spEX_MeetingRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spEX_MeetingRate.Location = New System.Drawing.Point(233, 187)
        Me.spEX_MeetingRate.Name = "spEX_MeetingRate"
        Me.spEX_MeetingRate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.spEX_MeetingRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.spEX_MeetingRate.Properties.DisplayFormat.FormatString = "{0:#,##0}"
        Me.spEX_MeetingRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.spEX_MeetingRate.Properties.IsFloatValue = False
        Me.spEX_MeetingRate.Properties.Mask.EditMask = "f0"
        Me.spEX_MeetingRate.Size = New System.Drawing.Size(238, 28)
        Me.spEX_MeetingRate.StyleController = Me.LayoutControl2
        Me.spEX_MeetingRate.TabIndex = 78
        'spEX_TollRate
        Me.spEX_TollRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spEX_TollRate.Location = New System.Drawing.Point(233, 134)
        Me.spEX_TollRate.Name = "spEX_TollRate"
        Me.spEX_TollRate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.spEX_TollRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.spEX_TollRate.Properties.DisplayFormat.FormatString = "{0:c2}"
        Me.spEX_TollRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.spEX_TollRate.Size = New System.Drawing.Size(238, 28)
        Me.spEX_TollRate.StyleController = Me.LayoutControl2
        Me.spEX_TollRate.TabIndex = 77
        'chkEX_ApplyTolls
        Me.chkEX_ApplyTolls.Location = New System.Drawing.Point(233, 87)
        Me.chkEX_ApplyTolls.Name = "chkEX_ApplyTolls"
        Me.chkEX_ApplyTolls.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkEX_ApplyTolls.Properties.Appearance.Options.UseFont = True
        Me.chkEX_ApplyTolls.Properties.Caption = "Apply Tolls"
        Me.chkEX_ApplyTolls.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEX_ApplyTolls.Size = New System.Drawing.Size(238, 22)
        Me.chkEX_ApplyTolls.StyleController = Me.LayoutControl2
        Me.chkEX_ApplyTolls.TabIndex = 76
        'chkEX_LunchIncluded
        Me.chkEX_LunchIncluded.Location = New System.Drawing.Point(233, 6)
        Me.chkEX_LunchIncluded.Name = "chkEX_LunchIncluded"
        Me.chkEX_LunchIncluded.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkEX_LunchIncluded.Properties.Appearance.Options.UseFont = True
        Me.chkEX_LunchIncluded.Properties.Caption = "Mandatory Lunch"
        Me.chkEX_LunchIncluded.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEX_LunchIncluded.Size = New System.Drawing.Size(238, 22)
        Me.chkEX_LunchIncluded.StyleController = Me.LayoutControl2
        Me.chkEX_LunchIncluded.TabIndex = 75
        'spContractualTravelTime
        Me.spContractualTravelTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spContractualTravelTime.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spContractualTravelTime.Location = New System.Drawing.Point(7, 265)
        Me.spContractualTravelTime.Name = "spContractualTravelTime"
        Me.spContractualTravelTime.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.spContractualTravelTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.SpinDown)})
        Me.spContractualTravelTime.Properties.IsFloatValue = False
        Me.spContractualTravelTime.Properties.Mask.EditMask = "N00"
        Me.spContractualTravelTime.Properties.MaxLength = 99
        Me.spContractualTravelTime.Properties.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.spContractualTravelTime.Size = New System.Drawing.Size(198, 28)
        Me.spContractualTravelTime.StyleController = Me.LayoutControl2
        Me.spContractualTravelTime.TabIndex = 74
        'cboPriceList
        Me.cboPriceList.Location = New System.Drawing.Point(7, 25)
        Me.cboPriceList.Name = "cboPriceList"
        Me.cboPriceList.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPriceList.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ListName", "ListName", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default)})
        Me.cboPriceList.Properties.DisplayMember = "ListName"
        Me.cboPriceList.Properties.NullText = ""
        Me.cboPriceList.Properties.ShowHeader = False
        Me.cboPriceList.Properties.ValueMember = "PriceListID"
        Me.cboPriceList.Size = New System.Drawing.Size(198, 28)
        Me.cboPriceList.StyleController = Me.LayoutControl2
        Me.cboPriceList.TabIndex = 72
        'txtEXNote
        Me.txtEXNote.Location = New System.Drawing.Point(7, 371)
        Me.txtEXNote.Name = "txtEXNote"
        Me.txtEXNote.Properties.MaxLength = 255
        Me.txtEXNote.Size = New System.Drawing.Size(574, 147)
        Me.txtEXNote.StyleController = Me.LayoutControl2
        Me.txtEXNote.TabIndex = 69
        'spEXAllowance
        Me.spEXAllowance.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spEXAllowance.Location = New System.Drawing.Point(7, 184)
        Me.spEXAllowance.MenuManager = Me.BarManager1
        Me.spEXAllowance.Name = "spEXAllowance"
        Me.spEXAllowance.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.spEXAllowance.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.spEXAllowance.Properties.DisplayFormat.FormatString = "{0:c2}"
        Me.spEXAllowance.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.spEXAllowance.Size = New System.Drawing.Size(198, 28)
        Me.spEXAllowance.StyleController = Me.LayoutControl2
        Me.spEXAllowance.TabIndex = 70
        'BarManager1
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.cmdAddContact, Me.cmdEditContact, Me.cmdDeleteContact, Me.cmdAddCostCode, Me.cmdEditCostCode, Me.cmdDeleteCostCode, Me.cmdAddAllowance, Me.cmdEditAllowance, Me.cmdDeleteAllowance})
        Me.BarManager1.MaxItemId = 10
        'Bar1
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdAddContact), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdEditContact), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdDeleteContact)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar1.Text = "Tools"
        'cmdAddContact
        Me.cmdAddContact.Caption = "Add"
        Me.cmdAddContact.Id = 1
        Me.cmdAddContact.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Add_16
        Me.cmdAddContact.Name = "cmdAddContact"
        'cmdEditContact
        Me.cmdEditContact.Caption = "Edit"
        Me.cmdEditContact.Id = 2
        Me.cmdEditContact.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Edit_16px
        Me.cmdEditContact.Name = "cmdEditContact"
        'cmdDeleteContact
        Me.cmdDeleteContact.Caption = "Delete"
        Me.cmdDeleteContact.Id = 3
        Me.cmdDeleteContact.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Delete_16px
        Me.cmdDeleteContact.Name = "cmdDeleteContact"
        'StandaloneBarDockControl1
        Me.StandaloneBarDockControl1.CausesValidation = False
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.StandaloneBarDockControl1.Manager = Me.BarManager1
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(588, 29)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        'barDockControlTop
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(590, 0)
        'barDockControlBottom
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 605)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(590, 0)
        'barDockControlLeft
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 605)
        'barDockControlRight
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(590, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 605)
        'BarButtonItem1
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.Name = "BarButtonItem1"
        'cmdAddCostCode
        Me.cmdAddCostCode.Caption = "Add Cost Code"
        Me.cmdAddCostCode.Id = 4
        Me.cmdAddCostCode.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Add_16
        Me.cmdAddCostCode.Name = "cmdAddCostCode"
        'cmdEditCostCode
        Me.cmdEditCostCode.Caption = "Edit Cost Code"
        Me.cmdEditCostCode.Id = 5
        Me.cmdEditCostCode.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Edit_16px
        Me.cmdEditCostCode.Name = "cmdEditCostCode"
        'cmdDeleteCostCode
        Me.cmdDeleteCostCode.Caption = "Delete Cost Code"
        Me.cmdDeleteCostCode.Id = 6
        Me.cmdDeleteCostCode.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Delete_16px
        Me.cmdDeleteCostCode.Name = "cmdDeleteCostCode"
        'cmdAddAllowance
        Me.cmdAddAllowance.Caption = "Add Allowance"
        Me.cmdAddAllowance.Id = 7
        Me.cmdAddAllowance.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Add_16
        Me.cmdAddAllowance.Name = "cmdAddAllowance"
        'cmdEditAllowance
        Me.cmdEditAllowance.Caption = "Edit Allowance"
        Me.cmdEditAllowance.Id = 8
        Me.cmdEditAllowance.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Edit_16px
        Me.cmdEditAllowance.Name = "cmdEditAllowance"
        'cmdDeleteAllowance
        Me.cmdDeleteAllowance.Caption = "Delete Allowance"
        Me.cmdDeleteAllowance.Id = 9
        Me.cmdDeleteAllowance.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Delete_16px
        Me.cmdDeleteAllowance.Name = "cmdDeleteAllowance"
        'spEXMinium130
        Me.spEXMinium130.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spEXMinium130.Location = New System.Drawing.Point(276, 28)
        Me.spEXMinium130.MenuManager = Me.BarManager1
        Me.spEXMinium130.Name = "spEXMinium130"
        Me.spEXMinium130.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.spEXMinium130.Properties.DisplayFormat.FormatString = "{0:#,##0}"
        Me.spEXMinium130.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.spEXMinium130.Properties.IsFloatValue = False
        Me.spEXMinium130.Properties.Mask.EditMask = "N00"
        Me.spEXMinium130.Size = New System.Drawing.Size(350, 28)
        Me.spEXMinium130.StyleController = Me.LayoutControl2
        Me.spEXMinium130.TabIndex = 70
        'dtEX_End
        Me.dtEX_End.EditValue = New Date(2011, 2, 15, 7, 0, 0, 0)
        Me.dtEX_End.Location = New System.Drawing.Point(7, 131)
        Me.dtEX_End.Name = "dtEX_End"
        Me.dtEX_End.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtEX_End.Size = New System.Drawing.Size(198, 28)
        Me.dtEX_End.StyleController = Me.LayoutControl2
        Me.dtEX_End.TabIndex = 70
        'dtEX_Start
        Me.dtEX_Start.EditValue = New Date(2011, 2, 15, 7, 0, 0, 0)
        Me.dtEX_Start.Location = New System.Drawing.Point(7, 78)
        Me.dtEX_Start.Name = "dtEX_Start"
        Me.dtEX_Start.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtEX_Start.Size = New System.Drawing.Size(198, 28)
        Me.dtEX_Start.StyleController = Me.LayoutControl2
        Me.dtEX_Start.TabIndex = 70
        'spEX_LunchDefault
        Me.spEX_LunchDefault.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spEX_LunchDefault.Location = New System.Drawing.Point(233, 53)
        Me.spEX_LunchDefault.Name = "spEX_LunchDefault"
        Me.spEX_LunchDefault.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.spEX_LunchDefault.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.spEX_LunchDefault.Properties.DisplayFormat.FormatString = "{0:0}"
        Me.spEX_LunchDefault.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.spEX_LunchDefault.Properties.IsFloatValue = False
        Me.spEX_LunchDefault.Properties.Mask.EditMask = "N00"
        Me.spEX_LunchDefault.Size = New System.Drawing.Size(238, 28)
        Me.spEX_LunchDefault.StyleController = Me.LayoutControl2
        Me.spEX_LunchDefault.TabIndex = 70
        'LayoutControlItem22
        Me.LayoutControlItem22.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem22.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem22.Control = Me.spEXMinium130
        Me.LayoutControlItem22.Location = New System.Drawing.Point(264, 0)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(354, 40)
        Me.LayoutControlItem22.Text = "Minimum <130T Outside RWH:"
        Me.LayoutControlItem22.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(201, 13)
        'Root
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem18, Me.LayoutControlItem24, Me.LayoutControlItem30, Me.LayoutControlItem29, Me.LayoutControlItem26, Me.LayoutControlItem32, Me.LayoutControlItem33, Me.EmptySpaceItem3, Me.LayoutControlItem7, Me.LayoutControlItem31, Me.LayoutControlItem17, Me.LayoutControlItem27, Me.LayoutControlItem19, Me.EmptySpaceItem5, Me.LayoutControlItem1, Me.LayoutControlItem28, Me.LayoutControlItem39, Me.LayoutControlItem40})
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 3, 3)
        Me.Root.Size = New System.Drawing.Size(588, 524)
        Me.Root.TextVisible = False
        'LayoutControlItem18
        Me.LayoutControlItem18.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem18.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem18.Control = Me.dtEX_End
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 106)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(204, 53)
        Me.LayoutControlItem18.Text = "Regular Working Hours Finish:"
        Me.LayoutControlItem18.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(198, 13)
        'LayoutControlItem24
        Me.LayoutControlItem24.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem24.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem24.Control = Me.spEXAllowance
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 159)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(204, 53)
        Me.LayoutControlItem24.Text = "Site Allowance:"
        Me.LayoutControlItem24.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(198, 13)
        'LayoutControlItem30
        Me.LayoutControlItem30.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem30.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem30.Control = Me.spContractualTravelTime
        Me.LayoutControlItem30.Location = New System.Drawing.Point(0, 240)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(204, 53)
        Me.LayoutControlItem30.Text = "Contractual Travel Time (minutes):"
        Me.LayoutControlItem30.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(198, 13)
        'LayoutControlItem29
        Me.LayoutControlItem29.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem29.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem29.Control = Me.spEX_LunchDefault
        Me.LayoutControlItem29.CustomizationFormText = "Site Allowance:"
        Me.LayoutControlItem29.Location = New System.Drawing.Point(226, 28)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(244, 53)
        Me.LayoutControlItem29.Text = "Lunch Default (minutes):"
        Me.LayoutControlItem29.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(198, 13)
        'LayoutControlItem26
        Me.LayoutControlItem26.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem26.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem26.Control = Me.txtEXNote
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 346)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(580, 172)
        Me.LayoutControlItem26.Text = "Comments:"
        Me.LayoutControlItem26.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(198, 13)
        'LayoutControlItem32
        Me.LayoutControlItem32.Control = Me.chkEX_ApplyTolls
        Me.LayoutControlItem32.Location = New System.Drawing.Point(226, 81)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(244, 28)
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem32.TextVisible = False
        'LayoutControlItem33
        Me.LayoutControlItem33.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem33.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem33.Control = Me.spEX_TollRate
        Me.LayoutControlItem33.Location = New System.Drawing.Point(226, 109)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(244, 53)
        Me.LayoutControlItem33.Text = "Toll Rate:"
        Me.LayoutControlItem33.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(198, 13)
        'EmptySpaceItem3
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(470, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(110, 346)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem7
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.Control = Me.spEX_MeetingRate
        Me.LayoutControlItem7.Location = New System.Drawing.Point(226, 162)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(244, 53)
        Me.LayoutControlItem7.Text = "Toolbox Meeting Time (minutes):"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(198, 13)
        'LayoutControlItem31
        Me.LayoutControlItem31.Control = Me.chkEX_LunchIncluded
        Me.LayoutControlItem31.Location = New System.Drawing.Point(226, 0)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(244, 28)
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem31.TextVisible = False
        'LayoutControlItem17
        Me.LayoutControlItem17.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem17.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem17.Control = Me.dtEX_Start
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 53)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(204, 53)
        Me.LayoutControlItem17.Text = "Regular  Working Hours Start:"
        Me.LayoutControlItem17.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(198, 13)
        'LayoutControlItem27
        Me.LayoutControlItem27.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem27.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem27.Control = Me.cboPriceList
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(204, 53)
        Me.LayoutControlItem27.Text = "Site Price List:"
        Me.LayoutControlItem27.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(198, 13)
        'LayoutControlItem19
        Me.LayoutControlItem19.Control = Me.chkisIncludeLAHA
        Me.LayoutControlItem19.Location = New System.Drawing.Point(226, 215)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(244, 28)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextVisible = False
        'EmptySpaceItem5
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(204, 0)
        Me.EmptySpaceItem5.MaxSize = New System.Drawing.Size(22, 0)
        Me.EmptySpaceItem5.MinSize = New System.Drawing.Size(22, 10)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(22, 346)
        Me.EmptySpaceItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem1
        Me.LayoutControlItem1.Control = Me.chkChargeFuelLevy
        Me.LayoutControlItem1.Location = New System.Drawing.Point(226, 243)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(244, 28)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        'LayoutControlItem28
        Me.LayoutControlItem28.Control = Me.chkEX_SiteAllowanceNoCharge
        Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 212)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(204, 28)
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem28.TextVisible = False
        'LayoutControlItem39
        Me.LayoutControlItem39.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem39.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem39.Control = Me.spEX_ContractualMinHire
        Me.LayoutControlItem39.Location = New System.Drawing.Point(0, 293)
        Me.LayoutControlItem39.Name = "LayoutControlItem39"
        Me.LayoutControlItem39.Size = New System.Drawing.Size(204, 53)
        Me.LayoutControlItem39.Text = "Contractual Minimum Hire (hours):"
        Me.LayoutControlItem39.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem39.TextSize = New System.Drawing.Size(198, 13)
        'LayoutControlItem40
        Me.LayoutControlItem40.Control = Me.chkChargeMealAllowance
        Me.LayoutControlItem40.Location = New System.Drawing.Point(226, 271)
        Me.LayoutControlItem40.Name = "LayoutControlItem40"
        Me.LayoutControlItem40.Size = New System.Drawing.Size(244, 75)
        Me.LayoutControlItem40.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem40.TextVisible = False
        'tabContacts
        Me.tabContacts.Controls.Add(Me.griContact)
        Me.tabContacts.Controls.Add(Me.StandaloneBarDockControl1)
        Me.tabContacts.Name = "tabContacts"
        Me.tabContacts.Size = New System.Drawing.Size(588, 524)
        Me.tabContacts.Text = "Contacts"
        'griContact
        Me.griContact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griContact.Location = New System.Drawing.Point(0, 29)
        Me.griContact.MainView = Me.vwContact
        Me.griContact.Name = "griContact"
        Me.griContact.Size = New System.Drawing.Size(588, 495)
        Me.griContact.TabIndex = 66
        Me.griContact.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwContact})
        'vwContact
        Me.vwContact.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17})
        Me.vwContact.GridControl = Me.griContact
        Me.vwContact.Name = "vwContact"
        Me.vwContact.OptionsBehavior.Editable = False
        Me.vwContact.OptionsCustomization.AllowRowSizing = True
        Me.vwContact.OptionsView.RowAutoHeight = True
        Me.vwContact.OptionsView.ShowGroupPanel = False
        'GridColumn14
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.GridColumn14.Caption = "Name"
        Me.GridColumn14.FieldName = "Name"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 0
        Me.GridColumn14.Width = 65
        'GridColumn15
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.GridColumn15.Caption = "Email"
        Me.GridColumn15.FieldName = "Email"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 1
        Me.GridColumn15.Width = 59
        'GridColumn16
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.GridColumn16.Caption = "Phone"
        Me.GridColumn16.FieldName = "Phone"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 2
        Me.GridColumn16.Width = 55
        'GridColumn17
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.GridColumn17.Caption = "Position"
        Me.GridColumn17.FieldName = "Position"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 3
        Me.GridColumn17.Width = 48
        'tabDocument
        Me.tabDocument.Controls.Add(Me.FileAttachment1)
        Me.tabDocument.Name = "tabDocument"
        Me.tabDocument.Size = New System.Drawing.Size(588, 524)
        Me.tabDocument.Text = "Documents"
        'FileAttachment1
        Me.FileAttachment1.DisableShowHideFromOperator = False
        Me.FileAttachment1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileAttachment1.Location = New System.Drawing.Point(0, 0)
        Me.FileAttachment1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FileAttachment1.Name = "FileAttachment1"
        Me.FileAttachment1.ShowPreview = True
        Me.FileAttachment1.Size = New System.Drawing.Size(588, 524)
        Me.FileAttachment1.SourceId = 0
        Me.FileAttachment1.SourceType = _365.Attachment.DAL.SourceType.SiteAddress
        Me.FileAttachment1.TabIndex = 1
        'tabWorkingDays
        Me.tabWorkingDays.Controls.Add(Me.LayoutControl3)
        Me.tabWorkingDays.Name = "tabWorkingDays"
        Me.tabWorkingDays.PageVisible = False
        Me.tabWorkingDays.Size = New System.Drawing.Size(588, 524)
        Me.tabWorkingDays.Text = "Working Days"
        'LayoutControl3
        Me.LayoutControl3.Controls.Add(Me.chkStandownNonWorkingDay)
        Me.LayoutControl3.Controls.Add(Me.chkSun)
        Me.LayoutControl3.Controls.Add(Me.chkSat)
        Me.LayoutControl3.Controls.Add(Me.chkFri)
        Me.LayoutControl3.Controls.Add(Me.chkThurs)
        Me.LayoutControl3.Controls.Add(Me.chkWed)
        Me.LayoutControl3.Controls.Add(Me.chkTues)
        Me.LayoutControl3.Controls.Add(Me.chkMonday)
        Me.LayoutControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl3.Name = "LayoutControl3"
        Me.LayoutControl3.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(783, 337, 650, 400)
        Me.LayoutControl3.Root = Me.LayoutControlGroup2
        Me.LayoutControl3.Size = New System.Drawing.Size(588, 524)
        Me.LayoutControl3.TabIndex = 0
        Me.LayoutControl3.Text = "LayoutControl3"
        'chkStandownNonWorkingDay
        Me.chkStandownNonWorkingDay.Location = New System.Drawing.Point(16, 44)
        Me.chkStandownNonWorkingDay.Name = "chkStandownNonWorkingDay"
        Me.chkStandownNonWorkingDay.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkStandownNonWorkingDay.Properties.Appearance.Options.UseFont = True
        Me.chkStandownNonWorkingDay.Properties.Caption = "Stand Down on non working days"
        Me.chkStandownNonWorkingDay.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkStandownNonWorkingDay.Size = New System.Drawing.Size(556, 22)
        Me.chkStandownNonWorkingDay.StyleController = Me.LayoutControl3
        Me.chkStandownNonWorkingDay.TabIndex = 87
        'chkSun
        Me.chkSun.Location = New System.Drawing.Point(445, 16)
        Me.chkSun.Name = "chkSun"
        Me.chkSun.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkSun.Properties.Appearance.Options.UseFont = True
        Me.chkSun.Properties.Caption = "Sun "
        Me.chkSun.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkSun.Size = New System.Drawing.Size(127, 22)
        Me.chkSun.StyleController = Me.LayoutControl3
        Me.chkSun.TabIndex = 86
        'chkSat
        Me.chkSat.Location = New System.Drawing.Point(374, 16)
        Me.chkSat.Name = "chkSat"
        Me.chkSat.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkSat.Properties.Appearance.Options.UseFont = True
        Me.chkSat.Properties.Caption = "Sat"
        Me.chkSat.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkSat.Size = New System.Drawing.Size(65, 22)
        Me.chkSat.StyleController = Me.LayoutControl3
        Me.chkSat.TabIndex = 85
        'chkFri
        Me.chkFri.Location = New System.Drawing.Point(308, 16)
        Me.chkFri.Name = "chkFri"
        Me.chkFri.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkFri.Properties.Appearance.Options.UseFont = True
        Me.chkFri.Properties.Caption = "Fri"
        Me.chkFri.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkFri.Size = New System.Drawing.Size(60, 22)
        Me.chkFri.StyleController = Me.LayoutControl3
        Me.chkFri.TabIndex = 84
        'chkThurs
        Me.chkThurs.Location = New System.Drawing.Point(234, 16)
        Me.chkThurs.Name = "chkThurs"
        Me.chkThurs.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkThurs.Properties.Appearance.Options.UseFont = True
        Me.chkThurs.Properties.Caption = "Thurs"
        Me.chkThurs.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkThurs.Size = New System.Drawing.Size(68, 22)
        Me.chkThurs.StyleController = Me.LayoutControl3
        Me.chkThurs.TabIndex = 83
        'chkWed
        Me.chkWed.Location = New System.Drawing.Point(164, 16)
        Me.chkWed.Name = "chkWed"
        Me.chkWed.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkWed.Properties.Appearance.Options.UseFont = True
        Me.chkWed.Properties.Caption = "Wed"
        Me.chkWed.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkWed.Size = New System.Drawing.Size(64, 22)
        Me.chkWed.StyleController = Me.LayoutControl3
        Me.chkWed.TabIndex = 82
        'chkTues
        Me.chkTues.Location = New System.Drawing.Point(86, 16)
        Me.chkTues.Name = "chkTues"
        Me.chkTues.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkTues.Properties.Appearance.Options.UseFont = True
        Me.chkTues.Properties.Caption = "Tues"
        Me.chkTues.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkTues.Size = New System.Drawing.Size(72, 22)
        Me.chkTues.StyleController = Me.LayoutControl3
        Me.chkTues.TabIndex = 81
        'chkMonday
        Me.chkMonday.Location = New System.Drawing.Point(16, 16)
        Me.chkMonday.Name = "chkMonday"
        Me.chkMonday.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkMonday.Properties.Appearance.Options.UseFont = True
        Me.chkMonday.Properties.Caption = "Mon"
        Me.chkMonday.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkMonday.Size = New System.Drawing.Size(64, 22)
        Me.chkMonday.StyleController = Me.LayoutControl3
        Me.chkMonday.TabIndex = 80
        'LayoutControlGroup2
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem20, Me.LayoutControlItem37, Me.EmptySpaceItem2, Me.LayoutControlItem21, Me.LayoutControlItem23, Me.LayoutControlItem25, Me.LayoutControlItem34, Me.LayoutControlItem35, Me.LayoutControlItem36})
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(588, 524)
        Me.LayoutControlGroup2.TextVisible = False
        'LayoutControlItem20
        Me.LayoutControlItem20.Control = Me.chkMonday
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(70, 28)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextVisible = False
        'LayoutControlItem37
        Me.LayoutControlItem37.Control = Me.chkStandownNonWorkingDay
        Me.LayoutControlItem37.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(562, 28)
        Me.LayoutControlItem37.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem37.TextVisible = False
        'EmptySpaceItem2
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 56)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(562, 442)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem21
        Me.LayoutControlItem21.Control = Me.chkTues
        Me.LayoutControlItem21.Location = New System.Drawing.Point(70, 0)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(78, 28)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextVisible = False
        'LayoutControlItem23
        Me.LayoutControlItem23.Control = Me.chkWed
        Me.LayoutControlItem23.Location = New System.Drawing.Point(148, 0)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(70, 28)
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextVisible = False
        'LayoutControlItem25
        Me.LayoutControlItem25.Control = Me.chkThurs
        Me.LayoutControlItem25.Location = New System.Drawing.Point(218, 0)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(74, 28)
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem25.TextVisible = False
        'LayoutControlItem34
        Me.LayoutControlItem34.Control = Me.chkFri
        Me.LayoutControlItem34.Location = New System.Drawing.Point(292, 0)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(66, 28)
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem34.TextVisible = False
        'LayoutControlItem35
        Me.LayoutControlItem35.Control = Me.chkSat
        Me.LayoutControlItem35.Location = New System.Drawing.Point(358, 0)
        Me.LayoutControlItem35.Name = "LayoutControlItem35"
        Me.LayoutControlItem35.Size = New System.Drawing.Size(71, 28)
        Me.LayoutControlItem35.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem35.TextVisible = False
        'LayoutControlItem36
        Me.LayoutControlItem36.Control = Me.chkSun
        Me.LayoutControlItem36.Location = New System.Drawing.Point(429, 0)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(133, 28)
        Me.LayoutControlItem36.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem36.TextVisible = False
        'PanelControl1
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.chkAssetAlwaysAvailable)
        Me.PanelControl1.Controls.Add(Me.chkArchive)
        Me.PanelControl1.Controls.Add(Me.btnCancel)
        Me.PanelControl1.Controls.Add(Me.btnAddEdit)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 555)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(590, 50)
        Me.PanelControl1.TabIndex = 30
        'chkAssetAlwaysAvailable
        Me.chkAssetAlwaysAvailable.Location = New System.Drawing.Point(327, 12)
        Me.chkAssetAlwaysAvailable.Name = "chkAssetAlwaysAvailable"
        Me.chkAssetAlwaysAvailable.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAssetAlwaysAvailable.Properties.Appearance.Options.UseFont = True
        Me.chkAssetAlwaysAvailable.Properties.Caption = "Assets Always Available"
        Me.chkAssetAlwaysAvailable.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkAssetAlwaysAvailable.Size = New System.Drawing.Size(182, 22)
        Me.chkAssetAlwaysAvailable.TabIndex = 29
        'chkArchive
        Me.chkArchive.Location = New System.Drawing.Point(239, 12)
        Me.chkArchive.Name = "chkArchive"
        Me.chkArchive.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkArchive.Properties.Appearance.Options.UseFont = True
        Me.chkArchive.Properties.Caption = "Archive"
        Me.chkArchive.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkArchive.Size = New System.Drawing.Size(82, 22)
        Me.chkArchive.TabIndex = 28
        'Bar2
        Me.Bar2.BarName = "Tools"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdAddContact), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdEditContact), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdDeleteContact)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DrawBorder = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar2.Text = "Tools"
        'AddEditSiteAddress
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 605)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddEditSiteAddress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AddEditSiteAddress"
        CType(Me.chkLot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.cmdCopy2SiteName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkAutoAdd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlJobLocation.ResumeLayout(False)
        CType(Me.chkCorner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSiteJobNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSiteName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStreetNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.memoNotes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStreetName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSecondStreet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStreetType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSuburb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUbdRef.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spEstimatedTravelTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPostalCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboCornerStreetType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loCornerStreetName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loCornerStreetType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loSearchMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.tabDetail.ResumeLayout(False)
        Me.tabExtra.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.chkChargeMealAllowance.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spEX_ContractualMinHire.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEX_SiteAllowanceNoCharge.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkChargeFuelLevy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkisIncludeLAHA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spEX_MeetingRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spEX_TollRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEX_ApplyTolls.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEX_LunchIncluded.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spContractualTravelTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPriceList.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEXNote.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spEXAllowance.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spEXMinium130.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEX_End.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEX_Start.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spEX_LunchDefault.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabContacts.ResumeLayout(False)
        CType(Me.griContact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwContact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDocument.ResumeLayout(False)
        Me.tabWorkingDays.ResumeLayout(False)
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl3.ResumeLayout(False)
        CType(Me.chkStandownNonWorkingDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkFri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkThurs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTues.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMonday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.chkAssetAlwaysAvailable.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkArchive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
