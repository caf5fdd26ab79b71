Partial Class frmAddEditSchedule
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabPage()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.chkBasedOnLastService = New DevExpress.XtraEditors.CheckEdit()
        Me.txtDesc = New DevExpress.XtraEditors.MemoEdit()
        Me.spEveryUnit = New DevExpress.XtraEditors.SpinEdit()
        Me.cboFrequency = New DevExpress.XtraEditors.LookUpEdit()
        Me.spFirstStartUnit = New DevExpress.XtraEditors.SpinEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.gridAsset = New DevExpress.XtraGrid.GridControl()
        Me.vwAsset = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.StandaloneBarAsset = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.bbAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.bbEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.bbDel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSaveTemplate = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiLoadTemplate = New DevExpress.XtraBars.BarButtonItem()
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.bbAddInventory = New DevExpress.XtraBars.BarButtonItem()
        Me.bbEditInventory = New DevExpress.XtraBars.BarButtonItem()
        Me.bbDeleteInventory = New DevExpress.XtraBars.BarButtonItem()
        Me.StandaloneBarDockControl2 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.barAsset = New DevExpress.XtraBars.Bar()
        Me.cmdLayout = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdFilterAssetType = New DevExpress.XtraBars.BarButtonItem()
        Me.popUpFilterAssetType = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.lstAssetType = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.PanelControl9 = New DevExpress.XtraEditors.PanelControl()
        Me.chkSelectAllAssetType = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdFilterAssetTypeOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdFilterAssetTypeCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.Bar4 = New DevExpress.XtraBars.Bar()
        Me.cmdAddLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdEditLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdDeleteLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.Standalone_Labour = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.cboJobPriority = New DevExpress.XtraEditors.LookUpEdit()
        Me.cboJobStatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.dtFirstStartDate = New DevExpress.XtraEditors.DateEdit()
        Me.spEstDuration = New DevExpress.XtraEditors.SpinEdit()
        Me.cboScheduleType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboJobType = New DevExpress.XtraEditors.LookUpEdit()
        Me.spTriggerUnit = New DevExpress.XtraEditors.SpinEdit()
        Me.cboTriggerType = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtPMName = New DevExpress.XtraEditors.TextEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tabInstruction = New DevExpress.XtraTab.XtraTabPage()
        Me.gridInstruction = New DevExpress.XtraGrid.GridControl()
        Me.viewInstruction = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cboButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemMemoEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.RepositoryItemMemoExEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit()
        Me.tabInventory = New DevExpress.XtraTab.XtraTabPage()
        Me.gridInventory = New DevExpress.XtraGrid.GridControl()
        Me.viewInventory = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cboInventory = New DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit()
        Me.RepositoryItemSearchLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabLabour = New DevExpress.XtraTab.XtraTabPage()
        Me.griLabour = New DevExpress.XtraGrid.GridControl()
        Me.vwLabour = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemSearchLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabAttachment = New DevExpress.XtraTab.XtraTabPage()
        Me.FileAttachment1 = New _365.Attachment.ctrFileAttachment()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout
        Me.tabDetail.SuspendLayout
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout
        CType(Me.chkBasedOnLastService.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spEveryUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboFrequency.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spFirstStartUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout
        CType(Me.gridAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popUpFilterAssetType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popUpFilterAssetType.SuspendLayout
        CType(Me.lstAssetType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl9.SuspendLayout
        CType(Me.chkSelectAllAssetType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboJobPriority.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboJobStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFirstStartDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFirstStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spEstDuration.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboScheduleType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboJobType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spTriggerUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTriggerType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPMName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabInstruction.SuspendLayout
        CType(Me.gridInstruction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.viewInstruction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoExEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabInventory.SuspendLayout
        CType(Me.gridInventory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.viewInventory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboInventory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLabour.SuspendLayout
        CType(Me.griLabour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwLabour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSearchLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAttachment.SuspendLayout
        Me.SuspendLayout
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(5, 6)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(68, 30)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "Add"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(79, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(68, 30)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.btnCancel)
        Me.PanelControl1.Controls.Add(Me.btnAdd)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 607)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1003, 44)
        Me.PanelControl1.TabIndex = 4
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.XtraTabControl1.AppearancePage.HeaderActive.Options.UseFont = true
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl1.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.tabDetail
        Me.XtraTabControl1.Size = New System.Drawing.Size(1003, 607)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabDetail, Me.tabInstruction, Me.tabInventory, Me.tabLabour, Me.tabAttachment})
        '
        'tabDetail
        '
        Me.tabDetail.Controls.Add(Me.LayoutControl1)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.Size = New System.Drawing.Size(999, 583)
        Me.tabDetail.Text = "Details "
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.chkBasedOnLastService)
        Me.LayoutControl1.Controls.Add(Me.txtDesc)
        Me.LayoutControl1.Controls.Add(Me.spEveryUnit)
        Me.LayoutControl1.Controls.Add(Me.cboFrequency)
        Me.LayoutControl1.Controls.Add(Me.spFirstStartUnit)
        Me.LayoutControl1.Controls.Add(Me.GroupControl2)
        Me.LayoutControl1.Controls.Add(Me.cboJobPriority)
        Me.LayoutControl1.Controls.Add(Me.cboJobStatus)
        Me.LayoutControl1.Controls.Add(Me.dtFirstStartDate)
        Me.LayoutControl1.Controls.Add(Me.spEstDuration)
        Me.LayoutControl1.Controls.Add(Me.cboScheduleType)
        Me.LayoutControl1.Controls.Add(Me.cboJobType)
        Me.LayoutControl1.Controls.Add(Me.spTriggerUnit)
        Me.LayoutControl1.Controls.Add(Me.cboTriggerType)
        Me.LayoutControl1.Controls.Add(Me.txtPMName)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(691, 479, 650, 400)
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(999, 583)
        Me.LayoutControl1.TabIndex = 29
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'chkBasedOnLastService
        '
        Me.chkBasedOnLastService.Location = New System.Drawing.Point(24, 285)
        Me.chkBasedOnLastService.Name = "chkBasedOnLastService"
        Me.chkBasedOnLastService.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkBasedOnLastService.Properties.Appearance.Options.UseFont = true
        Me.chkBasedOnLastService.Properties.Caption = "Based on last service"
        Me.chkBasedOnLastService.Size = New System.Drawing.Size(440, 19)
        Me.chkBasedOnLastService.StyleController = Me.LayoutControl1
        Me.chkBasedOnLastService.TabIndex = 28
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(480, 377)
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Properties.MaxLength = 200
        Me.txtDesc.Size = New System.Drawing.Size(507, 194)
        Me.txtDesc.StyleController = Me.LayoutControl1
        Me.txtDesc.TabIndex = 9
        '
        'spEveryUnit
        '
        Me.spEveryUnit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spEveryUnit.Location = New System.Drawing.Point(24, 261)
        Me.spEveryUnit.Name = "spEveryUnit"
        Me.spEveryUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spEveryUnit.Properties.IsFloatValue = false
        Me.spEveryUnit.Properties.Mask.EditMask = "N00"
        Me.spEveryUnit.Size = New System.Drawing.Size(218, 20)
        Me.spEveryUnit.StyleController = Me.LayoutControl1
        Me.spEveryUnit.TabIndex = 7
        '
        'cboFrequency
        '
        Me.cboFrequency.Location = New System.Drawing.Point(246, 261)
        Me.cboFrequency.Name = "cboFrequency"
        Me.cboFrequency.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboFrequency.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FrequencyDescription", "Frequency")})
        Me.cboFrequency.Properties.NullText = ""
        Me.cboFrequency.Size = New System.Drawing.Size(218, 20)
        Me.cboFrequency.StyleController = Me.LayoutControl1
        Me.cboFrequency.TabIndex = 4
        '
        'spFirstStartUnit
        '
        Me.spFirstStartUnit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spFirstStartUnit.Location = New System.Drawing.Point(246, 364)
        Me.spFirstStartUnit.Name = "spFirstStartUnit"
        Me.spFirstStartUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spFirstStartUnit.Properties.IsFloatValue = false
        Me.spFirstStartUnit.Properties.Mask.EditMask = "N00"
        Me.spFirstStartUnit.Size = New System.Drawing.Size(218, 20)
        Me.spFirstStartUnit.StyleController = Me.LayoutControl1
        Me.spFirstStartUnit.TabIndex = 6
        '
        'GroupControl2
        '
        Me.GroupControl2.AccessibleDescription = "Job Location"
        Me.GroupControl2.AccessibleName = "Job Location"
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = true
        Me.GroupControl2.Controls.Add(Me.gridAsset)
        Me.GroupControl2.Controls.Add(Me.StandaloneBarAsset)
        Me.GroupControl2.Controls.Add(Me.popUpFilterAssetType)
        Me.GroupControl2.Location = New System.Drawing.Point(480, 12)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(507, 345)
        Me.GroupControl2.TabIndex = 10
        Me.GroupControl2.Text = "Asset"
        '
        'gridAsset
        '
        Me.gridAsset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridAsset.Location = New System.Drawing.Point(2, 52)
        Me.gridAsset.MainView = Me.vwAsset
        Me.gridAsset.Name = "gridAsset"
        Me.gridAsset.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.chkSelect})
        Me.gridAsset.Size = New System.Drawing.Size(503, 291)
        Me.gridAsset.TabIndex = 0
        Me.gridAsset.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwAsset})
        '
        'vwAsset
        '
        Me.vwAsset.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn6, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23})
        Me.vwAsset.GridControl = Me.gridAsset
        Me.vwAsset.GroupCount = 1
        Me.vwAsset.GroupFormat = "{1}"
        Me.vwAsset.Name = "vwAsset"
        Me.vwAsset.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwAsset.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwAsset.OptionsBehavior.AutoExpandAllGroups = true
        Me.vwAsset.OptionsSelection.EnableAppearanceFocusedCell = false
        Me.vwAsset.OptionsView.ShowGroupPanel = false
        Me.vwAsset.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn1, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Select"
        Me.GridColumn6.ColumnEdit = Me.chkSelect
        Me.GridColumn6.FieldName = "chk"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.FixedWidth = true
        Me.GridColumn6.Visible = true
        Me.GridColumn6.VisibleIndex = 0
        Me.GridColumn6.Width = 60
        '
        'chkSelect
        '
        Me.chkSelect.AutoHeight = false
        Me.chkSelect.Caption = "Check"
        Me.chkSelect.Name = "chkSelect"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Asset Type"
        Me.GridColumn1.FieldName = "MachineName"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = true
        Me.GridColumn1.VisibleIndex = 1
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Asset ID"
        Me.GridColumn2.FieldName = "AssetID"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = false
        Me.GridColumn2.Visible = true
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 20
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Make"
        Me.GridColumn3.FieldName = "MakeName"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = false
        Me.GridColumn3.OptionsColumn.FixedWidth = true
        Me.GridColumn3.Visible = true
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 144
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Model"
        Me.GridColumn4.FieldName = "ModelName"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = false
        Me.GridColumn4.OptionsColumn.FixedWidth = true
        Me.GridColumn4.Visible = true
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 120
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Year"
        Me.GridColumn5.FieldName = "year"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = false
        Me.GridColumn5.OptionsColumn.FixedWidth = true
        Me.GridColumn5.Visible = true
        Me.GridColumn5.VisibleIndex = 4
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "Supplier"
        Me.GridColumn21.FieldName = "Supplier"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.AllowEdit = false
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Rego"
        Me.GridColumn22.FieldName = "Rego"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.OptionsColumn.AllowEdit = false
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "VIN/Serial"
        Me.GridColumn23.FieldName = "Serial"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.OptionsColumn.AllowEdit = false
        '
        'StandaloneBarAsset
        '
        Me.StandaloneBarAsset.CausesValidation = false
        Me.StandaloneBarAsset.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarAsset.Location = New System.Drawing.Point(2, 23)
        Me.StandaloneBarAsset.Manager = Me.BarManager1
        Me.StandaloneBarAsset.Margin = New System.Windows.Forms.Padding(2)
        Me.StandaloneBarAsset.Name = "StandaloneBarAsset"
        Me.StandaloneBarAsset.Size = New System.Drawing.Size(503, 29)
        Me.StandaloneBarAsset.Text = "StandaloneBarDockControl3"
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = false
        Me.BarManager1.AllowQuickCustomization = false
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar2, Me.barAsset, Me.Bar4})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.BarDockControl1)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl2)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarAsset)
        Me.BarManager1.DockControls.Add(Me.Standalone_Labour)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbAdd, Me.bbEdit, Me.bbDel, Me.bbAddInventory, Me.bbEditInventory, Me.bbDeleteInventory, Me.cmdFilterAssetType, Me.bbiSaveTemplate, Me.bbiLoadTemplate, Me.cmdAddLabour, Me.cmdEditLabour, Me.cmdDeleteLabour, Me.cmdLayout})
        Me.BarManager1.MaxItemId = 13
        '
        'Bar1
        '
        Me.Bar1.BarName = "BarInstruction"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbAdd), New DevExpress.XtraBars.LinkPersistInfo(Me.bbEdit), New DevExpress.XtraBars.LinkPersistInfo(Me.bbDel), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiSaveTemplate, true), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiLoadTemplate, true)})
        Me.Bar1.OptionsBar.AllowRename = true
        Me.Bar1.OptionsBar.DrawBorder = false
        Me.Bar1.OptionsBar.UseWholeRow = true
        Me.Bar1.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar1.Text = "BarInstruction"
        '
        'bbAdd
        '
        Me.bbAdd.Caption = "Add"
        Me.bbAdd.Id = 0
        Me.bbAdd.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.bbAdd.Name = "bbAdd"
        '
        'bbEdit
        '
        Me.bbEdit.Caption = "Edit"
        Me.bbEdit.Id = 1
        Me.bbEdit.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbEdit.Name = "bbEdit"
        '
        'bbDel
        '
        Me.bbDel.Caption = "Delete"
        Me.bbDel.Id = 2
        Me.bbDel.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbDel.Name = "bbDel"
        '
        'bbiSaveTemplate
        '
        Me.bbiSaveTemplate.Caption = "Save Template"
        Me.bbiSaveTemplate.Id = 7
        Me.bbiSaveTemplate.Name = "bbiSaveTemplate"
        '
        'bbiLoadTemplate
        '
        Me.bbiLoadTemplate.Caption = "Load Template"
        Me.bbiLoadTemplate.Id = 8
        Me.bbiLoadTemplate.Name = "bbiLoadTemplate"
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.CausesValidation = false
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.StandaloneBarDockControl1.Manager = Me.BarManager1
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(999, 27)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'Bar2
        '
        Me.Bar2.BarName = "BarInventory"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbAddInventory), New DevExpress.XtraBars.LinkPersistInfo(Me.bbEditInventory), New DevExpress.XtraBars.LinkPersistInfo(Me.bbDeleteInventory)})
        Me.Bar2.OptionsBar.AllowDelete = true
        Me.Bar2.OptionsBar.AllowRename = true
        Me.Bar2.OptionsBar.DrawDragBorder = false
        Me.Bar2.OptionsBar.UseWholeRow = true
        Me.Bar2.StandaloneBarDockControl = Me.StandaloneBarDockControl2
        Me.Bar2.Text = "BarInventory"
        '
        'bbAddInventory
        '
        Me.bbAddInventory.Caption = "Add"
        Me.bbAddInventory.Id = 3
        Me.bbAddInventory.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.bbAddInventory.Name = "bbAddInventory"
        '
        'bbEditInventory
        '
        Me.bbEditInventory.Caption = "Edit"
        Me.bbEditInventory.Id = 4
        Me.bbEditInventory.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbEditInventory.Name = "bbEditInventory"
        '
        'bbDeleteInventory
        '
        Me.bbDeleteInventory.Caption = "Delete"
        Me.bbDeleteInventory.Id = 5
        Me.bbDeleteInventory.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbDeleteInventory.Name = "bbDeleteInventory"
        '
        'StandaloneBarDockControl2
        '
        Me.StandaloneBarDockControl2.CausesValidation = false
        Me.StandaloneBarDockControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl2.Location = New System.Drawing.Point(0, 0)
        Me.StandaloneBarDockControl2.Manager = Me.BarManager1
        Me.StandaloneBarDockControl2.Name = "StandaloneBarDockControl2"
        Me.StandaloneBarDockControl2.Size = New System.Drawing.Size(999, 27)
        Me.StandaloneBarDockControl2.Text = "StandaloneBarDockControl2"
        '
        'barAsset
        '
        Me.barAsset.BarName = "BarAsset"
        Me.barAsset.DockCol = 0
        Me.barAsset.DockRow = 0
        Me.barAsset.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.barAsset.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdLayout), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdFilterAssetType)})
        Me.barAsset.OptionsBar.AllowQuickCustomization = false
        Me.barAsset.OptionsBar.AllowRename = true
        Me.barAsset.OptionsBar.DisableClose = true
        Me.barAsset.OptionsBar.DisableCustomization = true
        Me.barAsset.OptionsBar.DrawBorder = false
        Me.barAsset.OptionsBar.UseWholeRow = true
        Me.barAsset.StandaloneBarDockControl = Me.StandaloneBarAsset
        Me.barAsset.Text = "BarAsset"
        '
        'cmdLayout
        '
        Me.cmdLayout.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.cmdLayout.Caption = "Save / Load Layout"
        Me.cmdLayout.Id = 12
        Me.cmdLayout.ImageOptions.Image = My.Resources.Resources.Layout_16px
        Me.cmdLayout.Name = "cmdLayout"
        '
        'cmdFilterAssetType
        '
        Me.cmdFilterAssetType.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.cmdFilterAssetType.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.cmdFilterAssetType.Caption = "Filter"
        Me.cmdFilterAssetType.DropDownControl = Me.popUpFilterAssetType
        Me.cmdFilterAssetType.Id = 6
        Me.cmdFilterAssetType.ImageOptions.Image = My.Resources.Resources.Filter_16px
        Me.cmdFilterAssetType.Name = "cmdFilterAssetType"
        '
        'popUpFilterAssetType
        '
        Me.popUpFilterAssetType.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.popUpFilterAssetType.Controls.Add(Me.lstAssetType)
        Me.popUpFilterAssetType.Controls.Add(Me.PanelControl9)
        Me.popUpFilterAssetType.Location = New System.Drawing.Point(75, 30)
        Me.popUpFilterAssetType.Manager = Me.BarManager1
        Me.popUpFilterAssetType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.popUpFilterAssetType.Name = "popUpFilterAssetType"
        Me.popUpFilterAssetType.Size = New System.Drawing.Size(214, 260)
        Me.popUpFilterAssetType.TabIndex = 45
        Me.popUpFilterAssetType.Visible = false
        '
        'lstAssetType
        '
        Me.lstAssetType.CheckOnClick = true
        Me.lstAssetType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstAssetType.Location = New System.Drawing.Point(0, 0)
        Me.lstAssetType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lstAssetType.Name = "lstAssetType"
        Me.lstAssetType.Size = New System.Drawing.Size(214, 228)
        Me.lstAssetType.TabIndex = 0
        '
        'PanelControl9
        '
        Me.PanelControl9.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl9.Controls.Add(Me.chkSelectAllAssetType)
        Me.PanelControl9.Controls.Add(Me.cmdFilterAssetTypeOK)
        Me.PanelControl9.Controls.Add(Me.cmdFilterAssetTypeCancel)
        Me.PanelControl9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl9.Location = New System.Drawing.Point(0, 228)
        Me.PanelControl9.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl9.Name = "PanelControl9"
        Me.PanelControl9.Size = New System.Drawing.Size(214, 32)
        Me.PanelControl9.TabIndex = 1
        '
        'chkSelectAllAssetType
        '
        Me.chkSelectAllAssetType.EditValue = True
        Me.chkSelectAllAssetType.Location = New System.Drawing.Point(2, 8)
        Me.chkSelectAllAssetType.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSelectAllAssetType.Name = "chkSelectAllAssetType"
        Me.chkSelectAllAssetType.Properties.Caption = "Select All"
        Me.chkSelectAllAssetType.Size = New System.Drawing.Size(69, 19)
        Me.chkSelectAllAssetType.TabIndex = 21
        '
        'cmdFilterAssetTypeOK
        '
        Me.cmdFilterAssetTypeOK.AccessibleDescription = "Close"
        Me.cmdFilterAssetTypeOK.AccessibleName = "Close"
        Me.cmdFilterAssetTypeOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdFilterAssetTypeOK.Location = New System.Drawing.Point(101, 5)
        Me.cmdFilterAssetTypeOK.Name = "cmdFilterAssetTypeOK"
        Me.cmdFilterAssetTypeOK.Size = New System.Drawing.Size(47, 23)
        Me.cmdFilterAssetTypeOK.TabIndex = 20
        Me.cmdFilterAssetTypeOK.Text = "Ok"
        '
        'cmdFilterAssetTypeCancel
        '
        Me.cmdFilterAssetTypeCancel.AccessibleDescription = "Close"
        Me.cmdFilterAssetTypeCancel.AccessibleName = "Close"
        Me.cmdFilterAssetTypeCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdFilterAssetTypeCancel.Location = New System.Drawing.Point(155, 5)
        Me.cmdFilterAssetTypeCancel.Name = "cmdFilterAssetTypeCancel"
        Me.cmdFilterAssetTypeCancel.Size = New System.Drawing.Size(53, 23)
        Me.cmdFilterAssetTypeCancel.TabIndex = 19
        Me.cmdFilterAssetTypeCancel.Text = "Cancel"
        '
        'Bar4
        '
        Me.Bar4.BarName = "Custom 5"
        Me.Bar4.DockCol = 0
        Me.Bar4.DockRow = 0
        Me.Bar4.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar4.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdAddLabour), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdEditLabour), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdDeleteLabour)})
        Me.Bar4.OptionsBar.DisableClose = true
        Me.Bar4.OptionsBar.DrawBorder = false
        Me.Bar4.OptionsBar.UseWholeRow = true
        Me.Bar4.StandaloneBarDockControl = Me.Standalone_Labour
        Me.Bar4.Text = "Custom 5"
        '
        'cmdAddLabour
        '
        Me.cmdAddLabour.Caption = "Add"
        Me.cmdAddLabour.Id = 9
        Me.cmdAddLabour.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.cmdAddLabour.Name = "cmdAddLabour"
        '
        'cmdEditLabour
        '
        Me.cmdEditLabour.Caption = "Edit"
        Me.cmdEditLabour.Id = 10
        Me.cmdEditLabour.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.cmdEditLabour.Name = "cmdEditLabour"
        '
        'cmdDeleteLabour
        '
        Me.cmdDeleteLabour.Caption = "Delete"
        Me.cmdDeleteLabour.Id = 11
        Me.cmdDeleteLabour.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.cmdDeleteLabour.Name = "cmdDeleteLabour"
        '
        'Standalone_Labour
        '
        Me.Standalone_Labour.CausesValidation = false
        Me.Standalone_Labour.Dock = System.Windows.Forms.DockStyle.Top
        Me.Standalone_Labour.Location = New System.Drawing.Point(0, 0)
        Me.Standalone_Labour.Manager = Me.BarManager1
        Me.Standalone_Labour.Name = "Standalone_Labour"
        Me.Standalone_Labour.Size = New System.Drawing.Size(999, 29)
        Me.Standalone_Labour.Text = "StandaloneBarDockControl3"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = false
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1003, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = false
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 651)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1003, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = false
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 651)
        '
        'BarDockControl1
        '
        Me.BarDockControl1.CausesValidation = false
        Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl1.Location = New System.Drawing.Point(1003, 0)
        Me.BarDockControl1.Manager = Me.BarManager1
        Me.BarDockControl1.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.BarDockControl1.Size = New System.Drawing.Size(0, 651)
        '
        'cboJobPriority
        '
        Me.cboJobPriority.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboJobPriority.Location = New System.Drawing.Point(24, 141)
        Me.cboJobPriority.Name = "cboJobPriority"
        Me.cboJobPriority.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboJobPriority.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PriorityDescription", "Priority")})
        Me.cboJobPriority.Properties.NullText = ""
        Me.cboJobPriority.Size = New System.Drawing.Size(440, 20)
        Me.cboJobPriority.StyleController = Me.LayoutControl1
        Me.cboJobPriority.TabIndex = 1
        '
        'cboJobStatus
        '
        Me.cboJobStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboJobStatus.Location = New System.Drawing.Point(24, 181)
        Me.cboJobStatus.Name = "cboJobStatus"
        Me.cboJobStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboJobStatus.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StatusDescription", "Status")})
        Me.cboJobStatus.Properties.NullText = ""
        Me.cboJobStatus.Size = New System.Drawing.Size(218, 20)
        Me.cboJobStatus.StyleController = Me.LayoutControl1
        Me.cboJobStatus.TabIndex = 2
        '
        'dtFirstStartDate
        '
        Me.dtFirstStartDate.EditValue = Nothing
        Me.dtFirstStartDate.Location = New System.Drawing.Point(24, 364)
        Me.dtFirstStartDate.Name = "dtFirstStartDate"
        Me.dtFirstStartDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtFirstStartDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtFirstStartDate.Size = New System.Drawing.Size(218, 20)
        Me.dtFirstStartDate.StyleController = Me.LayoutControl1
        Me.dtFirstStartDate.TabIndex = 5
        '
        'spEstDuration
        '
        Me.spEstDuration.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spEstDuration.Location = New System.Drawing.Point(246, 181)
        Me.spEstDuration.Name = "spEstDuration"
        Me.spEstDuration.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spEstDuration.Properties.IsFloatValue = false
        Me.spEstDuration.Properties.Mask.EditMask = "N00"
        Me.spEstDuration.Size = New System.Drawing.Size(218, 20)
        Me.spEstDuration.StyleController = Me.LayoutControl1
        Me.spEstDuration.TabIndex = 8
        '
        'cboScheduleType
        '
        Me.cboScheduleType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboScheduleType.Location = New System.Drawing.Point(24, 221)
        Me.cboScheduleType.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.cboScheduleType.Name = "cboScheduleType"
        Me.cboScheduleType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboScheduleType.Properties.Items.AddRange(New Object() {"Calendar Based", "Meter Based"})
        Me.cboScheduleType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboScheduleType.Size = New System.Drawing.Size(440, 20)
        Me.cboScheduleType.StyleController = Me.LayoutControl1
        Me.cboScheduleType.TabIndex = 3
        '
        'cboJobType
        '
        Me.cboJobType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboJobType.Location = New System.Drawing.Point(24, 101)
        Me.cboJobType.Name = "cboJobType"
        Me.cboJobType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboJobType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TypeDescription", "Type")})
        Me.cboJobType.Properties.NullText = ""
        Me.cboJobType.Size = New System.Drawing.Size(440, 20)
        Me.cboJobType.StyleController = Me.LayoutControl1
        Me.cboJobType.TabIndex = 0
        '
        'spTriggerUnit
        '
        Me.spTriggerUnit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spTriggerUnit.Location = New System.Drawing.Point(246, 324)
        Me.spTriggerUnit.Name = "spTriggerUnit"
        Me.spTriggerUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spTriggerUnit.Properties.IsFloatValue = false
        Me.spTriggerUnit.Properties.Mask.EditMask = "N00"
        Me.spTriggerUnit.Size = New System.Drawing.Size(218, 20)
        Me.spTriggerUnit.StyleController = Me.LayoutControl1
        Me.spTriggerUnit.TabIndex = 24
        '
        'cboTriggerType
        '
        Me.cboTriggerType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboTriggerType.Location = New System.Drawing.Point(24, 324)
        Me.cboTriggerType.Name = "cboTriggerType"
        Me.cboTriggerType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTriggerType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TriggerDescription", "Trigger")})
        Me.cboTriggerType.Properties.NullText = ""
        Me.cboTriggerType.Size = New System.Drawing.Size(218, 20)
        Me.cboTriggerType.StyleController = Me.LayoutControl1
        Me.cboTriggerType.TabIndex = 25
        '
        'txtPMName
        '
        Me.txtPMName.Location = New System.Drawing.Point(24, 61)
        Me.txtPMName.MenuManager = Me.BarManager1
        Me.txtPMName.Name = "txtPMName"
        Me.txtPMName.Size = New System.Drawing.Size(440, 20)
        Me.txtPMName.StyleController = Me.LayoutControl1
        Me.txtPMName.TabIndex = 27
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = false
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1, Me.LayoutControlItem9, Me.LayoutControlItem10})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(999, 583)
        Me.Root.TextVisible = false
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = true
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.EmptySpaceItem1, Me.LayoutControlItem8, Me.LayoutControlItem14, Me.LayoutControlItem11, Me.LayoutControlItem15, Me.LayoutControlItem12, Me.LayoutControlItem13})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(468, 563)
        Me.LayoutControlGroup1.Text = "PM Details"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtPMName
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(444, 40)
        Me.LayoutControlItem1.Text = "Name:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(218, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cboJobType
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(444, 40)
        Me.LayoutControlItem2.Text = "Job Type:"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(218, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cboJobPriority
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 80)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(444, 40)
        Me.LayoutControlItem3.Text = "Job Priority:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(218, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cboJobStatus
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(222, 40)
        Me.LayoutControlItem4.Text = "Job Status:"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(218, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cboScheduleType
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 160)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(444, 40)
        Me.LayoutControlItem5.Text = "Schedule Type:"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(218, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cboTriggerType
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 263)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(222, 40)
        Me.LayoutControlItem6.Text = "Alert Type:"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(218, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.spEstDuration
        Me.LayoutControlItem8.Location = New System.Drawing.Point(222, 120)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(222, 40)
        Me.LayoutControlItem8.Text = "Est. Duration:"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(218, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.spTriggerUnit
        Me.LayoutControlItem7.Location = New System.Drawing.Point(222, 263)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(1, 40)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(222, 40)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = "Alert Unit:"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(218, 13)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = false
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 343)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(444, 175)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.GroupControl2
        Me.LayoutControlItem9.Location = New System.Drawing.Point(468, 0)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(5, 5)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(511, 349)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = false
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem10.Control = Me.txtDesc
        Me.LayoutControlItem10.Location = New System.Drawing.Point(468, 349)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(511, 214)
        Me.LayoutControlItem10.Text = "PM Brief Description:"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(218, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cboFrequency
        Me.LayoutControlItem11.Location = New System.Drawing.Point(222, 200)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(222, 40)
        Me.LayoutControlItem11.Text = "Meter Frequency:"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(218, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.dtFirstStartDate
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 303)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(222, 40)
        Me.LayoutControlItem12.Text = "First Start Date:"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(218, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.spFirstStartUnit
        Me.LayoutControlItem13.Location = New System.Drawing.Point(222, 303)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(222, 40)
        Me.LayoutControlItem13.Text = "First Start Unit:"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(218, 13)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.spEveryUnit
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 200)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(222, 40)
        Me.LayoutControlItem14.Text = "Occur Every Unit (0 = Once Time Only):"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(218, 13)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.chkBasedOnLastService
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 240)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(444, 23)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = false
        '
        'tabInstruction
        '
        Me.tabInstruction.Controls.Add(Me.gridInstruction)
        Me.tabInstruction.Controls.Add(Me.StandaloneBarDockControl1)
        Me.tabInstruction.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.tabInstruction.Name = "tabInstruction"
        Me.tabInstruction.Size = New System.Drawing.Size(999, 583)
        Me.tabInstruction.Text = "Instructions "
        '
        'gridInstruction
        '
        Me.gridInstruction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridInstruction.Location = New System.Drawing.Point(0, 27)
        Me.gridInstruction.MainView = Me.viewInstruction
        Me.gridInstruction.Name = "gridInstruction"
        Me.gridInstruction.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.RepositoryItemMemoEdit1, Me.RepositoryItemMemoExEdit1, Me.cboButtonEdit1})
        Me.gridInstruction.Size = New System.Drawing.Size(999, 556)
        Me.gridInstruction.TabIndex = 1
        Me.gridInstruction.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.viewInstruction})
        '
        'viewInstruction
        '
        Me.viewInstruction.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn8, Me.GridColumn10})
        Me.viewInstruction.GridControl = Me.gridInstruction
        Me.viewInstruction.GroupFormat = "{1}"
        Me.viewInstruction.Name = "viewInstruction"
        Me.viewInstruction.NewItemRowText = "Click here to add new Instruction"
        Me.viewInstruction.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.viewInstruction.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.viewInstruction.OptionsBehavior.AutoExpandAllGroups = true
        Me.viewInstruction.OptionsBehavior.Editable = false
        Me.viewInstruction.OptionsCustomization.AllowRowSizing = true
        Me.viewInstruction.OptionsSelection.EnableAppearanceFocusedCell = false
        Me.viewInstruction.OptionsView.ShowGroupPanel = false
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Sequence"
        Me.GridColumn8.FieldName = "SeqNo"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.FixedWidth = true
        Me.GridColumn8.Visible = true
        Me.GridColumn8.VisibleIndex = 0
        Me.GridColumn8.Width = 79
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Description"
        Me.GridColumn10.ColumnEdit = Me.cboButtonEdit1
        Me.GridColumn10.FieldName = "Description"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = true
        Me.GridColumn10.VisibleIndex = 1
        Me.GridColumn10.Width = 773
        '
        'cboButtonEdit1
        '
        Me.cboButtonEdit1.AutoHeight = false
        Me.cboButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.cboButtonEdit1.Name = "cboButtonEdit1"
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = false
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'RepositoryItemMemoEdit1
        '
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        '
        'RepositoryItemMemoExEdit1
        '
        Me.RepositoryItemMemoExEdit1.AutoHeight = false
        Me.RepositoryItemMemoExEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemMemoExEdit1.Name = "RepositoryItemMemoExEdit1"
        '
        'tabInventory
        '
        Me.tabInventory.Controls.Add(Me.gridInventory)
        Me.tabInventory.Controls.Add(Me.StandaloneBarDockControl2)
        Me.tabInventory.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.tabInventory.Name = "tabInventory"
        Me.tabInventory.Size = New System.Drawing.Size(999, 583)
        Me.tabInventory.Text = "Inventory "
        '
        'gridInventory
        '
        Me.gridInventory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridInventory.Location = New System.Drawing.Point(0, 27)
        Me.gridInventory.MainView = Me.viewInventory
        Me.gridInventory.Name = "gridInventory"
        Me.gridInventory.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.cboInventory})
        Me.gridInventory.Size = New System.Drawing.Size(999, 556)
        Me.gridInventory.TabIndex = 2
        Me.gridInventory.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.viewInventory})
        '
        'viewInventory
        '
        Me.viewInventory.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn7, Me.GridColumn9, Me.GridColumn11, Me.GridColumn12})
        Me.viewInventory.GridControl = Me.gridInventory
        Me.viewInventory.GroupFormat = "{1}"
        Me.viewInventory.Name = "viewInventory"
        Me.viewInventory.NewItemRowText = "Click here to add new inventory for this Schedule"
        Me.viewInventory.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.viewInventory.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.viewInventory.OptionsBehavior.AutoExpandAllGroups = true
        Me.viewInventory.OptionsBehavior.Editable = false
        Me.viewInventory.OptionsSelection.EnableAppearanceFocusedCell = false
        Me.viewInventory.OptionsView.ShowGroupPanel = false
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Inventory"
        Me.GridColumn7.ColumnEdit = Me.cboInventory
        Me.GridColumn7.FieldName = "InventoryItemID"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = true
        Me.GridColumn7.VisibleIndex = 0
        Me.GridColumn7.Width = 198
        '
        'cboInventory
        '
        Me.cboInventory.AutoHeight = false
        Me.cboInventory.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboInventory.Name = "cboInventory"
        Me.cboInventory.NullText = ""
        Me.cboInventory.PopupView = Me.RepositoryItemSearchLookUpEdit1View
        '
        'RepositoryItemSearchLookUpEdit1View
        '
        Me.RepositoryItemSearchLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn16, Me.GridColumn17, Me.GridColumn18})
        Me.RepositoryItemSearchLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.RepositoryItemSearchLookUpEdit1View.Name = "RepositoryItemSearchLookUpEdit1View"
        Me.RepositoryItemSearchLookUpEdit1View.OptionsBehavior.Editable = false
        Me.RepositoryItemSearchLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = false
        Me.RepositoryItemSearchLookUpEdit1View.OptionsView.ShowGroupPanel = false
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "InventoryItemID"
        Me.GridColumn16.FieldName = "InventoryItemID"
        Me.GridColumn16.Name = "GridColumn16"
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "Code"
        Me.GridColumn17.FieldName = "Code"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.FixedWidth = true
        Me.GridColumn17.Visible = true
        Me.GridColumn17.VisibleIndex = 0
        Me.GridColumn17.Width = 145
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "Description"
        Me.GridColumn18.FieldName = "Description"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = true
        Me.GridColumn18.VisibleIndex = 1
        Me.GridColumn18.Width = 1007
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Options.UseTextOptions = true
        Me.GridColumn9.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn9.Caption = "Estimated Qty."
        Me.GridColumn9.DisplayFormat.FormatString = "{0:#,##0}"
        Me.GridColumn9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn9.FieldName = "EstQty"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.FixedWidth = true
        Me.GridColumn9.Visible = true
        Me.GridColumn9.VisibleIndex = 1
        Me.GridColumn9.Width = 143
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Inventory Code"
        Me.GridColumn11.FieldName = "Code"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowEdit = false
        Me.GridColumn11.OptionsColumn.FixedWidth = true
        Me.GridColumn11.Visible = true
        Me.GridColumn11.VisibleIndex = 2
        Me.GridColumn11.Width = 146
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Description"
        Me.GridColumn12.FieldName = "Description"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowEdit = false
        Me.GridColumn12.Visible = true
        Me.GridColumn12.VisibleIndex = 3
        Me.GridColumn12.Width = 615
        '
        'tabLabour
        '
        Me.tabLabour.Controls.Add(Me.griLabour)
        Me.tabLabour.Controls.Add(Me.Standalone_Labour)
        Me.tabLabour.Name = "tabLabour"
        Me.tabLabour.Size = New System.Drawing.Size(999, 583)
        Me.tabLabour.Text = "Labour"
        '
        'griLabour
        '
        Me.griLabour.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griLabour.Location = New System.Drawing.Point(0, 29)
        Me.griLabour.MainView = Me.vwLabour
        Me.griLabour.Name = "griLabour"
        Me.griLabour.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemSearchLookUpEdit1})
        Me.griLabour.Size = New System.Drawing.Size(999, 554)
        Me.griLabour.TabIndex = 3
        Me.griLabour.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwLabour})
        '
        'vwLabour
        '
        Me.vwLabour.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn13, Me.GridColumn20})
        Me.vwLabour.GridControl = Me.griLabour
        Me.vwLabour.GroupFormat = "{1}"
        Me.vwLabour.Name = "vwLabour"
        Me.vwLabour.NewItemRowText = "Click here to add new inventory for this Schedule"
        Me.vwLabour.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwLabour.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwLabour.OptionsBehavior.AutoExpandAllGroups = true
        Me.vwLabour.OptionsBehavior.Editable = false
        Me.vwLabour.OptionsSelection.EnableAppearanceFocusedCell = false
        Me.vwLabour.OptionsView.ColumnAutoWidth = false
        Me.vwLabour.OptionsView.ShowGroupPanel = false
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Labour"
        Me.GridColumn13.FieldName = "Name"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = true
        Me.GridColumn13.VisibleIndex = 0
        Me.GridColumn13.Width = 182
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceCell.Options.UseTextOptions = true
        Me.GridColumn20.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn20.Caption = "Estimated Hours"
        Me.GridColumn20.DisplayFormat.FormatString = "{0:#,##0.00}"
        Me.GridColumn20.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn20.FieldName = "EstHour"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.OptionsColumn.FixedWidth = true
        Me.GridColumn20.Visible = true
        Me.GridColumn20.VisibleIndex = 1
        Me.GridColumn20.Width = 129
        '
        'RepositoryItemSearchLookUpEdit1
        '
        Me.RepositoryItemSearchLookUpEdit1.AutoHeight = false
        Me.RepositoryItemSearchLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemSearchLookUpEdit1.Name = "RepositoryItemSearchLookUpEdit1"
        Me.RepositoryItemSearchLookUpEdit1.NullText = ""
        Me.RepositoryItemSearchLookUpEdit1.PopupView = Me.GridView3
        '
        'GridView3
        '
        Me.GridView3.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn14, Me.GridColumn15, Me.GridColumn19})
        Me.GridView3.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsBehavior.Editable = false
        Me.GridView3.OptionsSelection.EnableAppearanceFocusedCell = false
        Me.GridView3.OptionsView.ShowGroupPanel = false
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "InventoryItemID"
        Me.GridColumn14.FieldName = "InventoryItemID"
        Me.GridColumn14.Name = "GridColumn14"
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Code"
        Me.GridColumn15.FieldName = "Code"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.FixedWidth = true
        Me.GridColumn15.Visible = true
        Me.GridColumn15.VisibleIndex = 0
        Me.GridColumn15.Width = 145
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Description"
        Me.GridColumn19.FieldName = "Description"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = true
        Me.GridColumn19.VisibleIndex = 1
        Me.GridColumn19.Width = 1007
        '
        'tabAttachment
        '
        Me.tabAttachment.Controls.Add(Me.FileAttachment1)
        Me.tabAttachment.Name = "tabAttachment"
        Me.tabAttachment.Size = New System.Drawing.Size(999, 583)
        Me.tabAttachment.Text = "Attachments"
        '
        'FileAttachment1
        '
        Me.FileAttachment1.DisableShowHideFromOperator = false
        Me.FileAttachment1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileAttachment1.Location = New System.Drawing.Point(0, 0)
        Me.FileAttachment1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FileAttachment1.Name = "FileAttachment1"
        Me.FileAttachment1.ShowPreview = true
        Me.FileAttachment1.Size = New System.Drawing.Size(999, 583)
        Me.FileAttachment1.SourceId = 0
        Me.FileAttachment1.SourceType = _365.Attachment.DAL.SourceType.ScheduledMaintenanceTemplate
        Me.FileAttachment1.TabIndex = 1
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = false
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1003, 0)
        Me.barDockControlRight.Manager = Nothing
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 651)
        '
        'Bar3
        '
        Me.Bar3.BarName = "BarInventory"
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbAddInventory), New DevExpress.XtraBars.LinkPersistInfo(Me.bbEditInventory), New DevExpress.XtraBars.LinkPersistInfo(Me.bbDeleteInventory)})
        Me.Bar3.OptionsBar.AllowDelete = true
        Me.Bar3.OptionsBar.AllowRename = true
        Me.Bar3.OptionsBar.DrawDragBorder = false
        Me.Bar3.OptionsBar.UseWholeRow = true
        Me.Bar3.StandaloneBarDockControl = Me.StandaloneBarDockControl2
        Me.Bar3.Text = "BarInventory"
        '
        'frmAddEditSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1003, 651)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.BarDockControl1)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.ShowIcon = false
        Me.Name = "frmAddEditSchedule"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Schedule"
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(false)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(false)
        Me.tabDetail.ResumeLayout(false)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(false)
        CType(Me.chkBasedOnLastService.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spEveryUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboFrequency.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spFirstStartUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(false)
        CType(Me.gridAsset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwAsset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popUpFilterAssetType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popUpFilterAssetType.ResumeLayout(false)
        CType(Me.lstAssetType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl9.ResumeLayout(false)
        CType(Me.chkSelectAllAssetType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboJobPriority.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboJobStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFirstStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFirstStartDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spEstDuration.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboScheduleType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboJobType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spTriggerUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTriggerType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPMName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabInstruction.ResumeLayout(false)
        CType(Me.gridInstruction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.viewInstruction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoExEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabInventory.ResumeLayout(false)
        CType(Me.gridInventory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.viewInventory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboInventory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLabour.ResumeLayout(false)
        CType(Me.griLabour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwLabour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSearchLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAttachment.ResumeLayout(false)
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
End Class
