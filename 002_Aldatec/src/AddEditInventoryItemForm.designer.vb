Partial Class AddEditInventoryItemForm
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddEditInventoryItemForm))
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.btnAddEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.griInventoryAsset = New DevExpress.XtraGrid.GridControl()
        Me.vwAsset = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cboMachine = New DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit()
        Me.vwMachine = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cboAsset = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.peItemImage = New DevExpress.XtraEditors.PictureEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.bbiAddInvStock = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditInvStock = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteInvStock = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshInvStock = New DevExpress.XtraBars.BarButtonItem()
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.bbiAddSupplier = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditSupplier = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteSupplier = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshSuppliers = New DevExpress.XtraBars.BarButtonItem()
        Me.StandaloneBarDockControl2 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.bbiDeleteModel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditModel = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdDeleteAssetLink = New DevExpress.XtraBars.BarButtonItem()
        Me.chkActive = New DevExpress.XtraEditors.CheckEdit()
        Me.txtCost = New DevExpress.XtraEditors.SpinEdit()
        Me.txtPictureFileName = New DevExpress.XtraEditors.TextEdit()
        Me.memoComments = New DevExpress.XtraEditors.MemoEdit()
        Me.txtCode = New DevExpress.XtraEditors.TextEdit()
        Me.memoDescription = New DevExpress.XtraEditors.MemoEdit()
        Me.lueInventoryItemTypes = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtQtyOnStock = New DevExpress.XtraEditors.TextEdit()
        Me.btnAddInventoryType = New DevExpress.XtraEditors.SimpleButton()
        Me.lueUOMs = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnAddTax = New DevExpress.XtraEditors.SimpleButton()
        Me.cboTax = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnAddUOM = New DevExpress.XtraEditors.SimpleButton()
        Me.lueManufacturer = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnAddManufacturer = New DevExpress.XtraEditors.SimpleButton()
        Me.txtBarcode = New DevExpress.XtraEditors.TextEdit()
        Me.gcJobs = New DevExpress.XtraGrid.GridControl()
        Me.gvJobs = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colIconStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepItemImageComboStatus = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.colIconWarning = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepItemImageComboWarning = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.colJobID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colJobPriorityID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStatusCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStartDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStartTime = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTypeCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAsset = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReference = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPriorityDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEstQty = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcSuppliers = New DevExpress.XtraGrid.GridControl()
        Me.bgvSuppliers = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.GridBand3 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colInventoryItemID = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colInventoryItemSupplierID = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSupplierID = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colName = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand4 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colSupplierPartNumber = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colCost = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colPrefered = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.gcInvStock = New DevExpress.XtraGrid.GridControl()
        Me.bgvInvStock = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colInvStockID = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colStoreID = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colStoreCode = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colStoreDescription = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colBinLocation = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colStockQuantity = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colMaximumQuantity = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colMinimumQuantity = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colReorderQuantity = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colQtyOnOrder = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Tabs = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.tabAsset = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tabDetail = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.loImage = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tabStore = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tabSupplier = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tabJob = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.TabbedControlGroup2 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.griInventoryAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMachine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwMachine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peItemImage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkActive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPictureFileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.memoComments.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.memoDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueInventoryItemTypes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtQtyOnStock.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueUOMs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueManufacturer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcJobs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvJobs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepItemImageComboStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepItemImageComboWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcSuppliers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bgvSuppliers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcInvStock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bgvInvStock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tabs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabStore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabSupplier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabJob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = "Cancel"
        Me.btnCancel.AccessibleName = "Cancel"
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(132, 504)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(116, 22)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomization = False
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.btnAddEdit)
        Me.LayoutControl1.Controls.Add(Me.griInventoryAsset)
        Me.LayoutControl1.Controls.Add(Me.peItemImage)
        Me.LayoutControl1.Controls.Add(Me.chkActive)
        Me.LayoutControl1.Controls.Add(Me.txtCost)
        Me.LayoutControl1.Controls.Add(Me.txtPictureFileName)
        Me.LayoutControl1.Controls.Add(Me.memoComments)
        Me.LayoutControl1.Controls.Add(Me.txtCode)
        Me.LayoutControl1.Controls.Add(Me.memoDescription)
        Me.LayoutControl1.Controls.Add(Me.lueInventoryItemTypes)
        Me.LayoutControl1.Controls.Add(Me.txtQtyOnStock)
        Me.LayoutControl1.Controls.Add(Me.btnAddInventoryType)
        Me.LayoutControl1.Controls.Add(Me.lueUOMs)
        Me.LayoutControl1.Controls.Add(Me.btnAddTax)
        Me.LayoutControl1.Controls.Add(Me.cboTax)
        Me.LayoutControl1.Controls.Add(Me.btnAddUOM)
        Me.LayoutControl1.Controls.Add(Me.lueManufacturer)
        Me.LayoutControl1.Controls.Add(Me.btnAddManufacturer)
        Me.LayoutControl1.Controls.Add(Me.txtBarcode)
        Me.LayoutControl1.Controls.Add(Me.gcJobs)
        Me.LayoutControl1.Controls.Add(Me.StandaloneBarDockControl2)
        Me.LayoutControl1.Controls.Add(Me.gcSuppliers)
        Me.LayoutControl1.Controls.Add(Me.StandaloneBarDockControl1)
        Me.LayoutControl1.Controls.Add(Me.gcInvStock)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(664, 200, 650, 400)
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(730, 538)
        Me.LayoutControl1.TabIndex = 7
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'btnAddEdit
        '
        Me.btnAddEdit.AccessibleDescription = "Delete"
        Me.btnAddEdit.AccessibleName = "Delete"
        Me.btnAddEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddEdit.Location = New System.Drawing.Point(12, 504)
        Me.btnAddEdit.Name = "btnAddEdit"
        Me.btnAddEdit.Size = New System.Drawing.Size(116, 22)
        Me.btnAddEdit.StyleController = Me.LayoutControl1
        Me.btnAddEdit.TabIndex = 1
        Me.btnAddEdit.Text = "&Add"
        '
        'griInventoryAsset
        '
        Me.griInventoryAsset.AllowDrop = True
        Me.griInventoryAsset.DataMember = "DataTable1"
        Me.griInventoryAsset.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.griInventoryAsset.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.griInventoryAsset.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.griInventoryAsset.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.griInventoryAsset.EmbeddedNavigator.Buttons.First.Visible = False
        Me.griInventoryAsset.EmbeddedNavigator.Buttons.Last.Visible = False
        Me.griInventoryAsset.EmbeddedNavigator.Buttons.Next.Visible = False
        Me.griInventoryAsset.EmbeddedNavigator.Buttons.NextPage.Visible = False
        Me.griInventoryAsset.EmbeddedNavigator.Buttons.Prev.Visible = False
        Me.griInventoryAsset.EmbeddedNavigator.Buttons.PrevPage.Visible = False
        Me.griInventoryAsset.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.griInventoryAsset.EmbeddedNavigator.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.griInventoryAsset.EmbeddedNavigator.TextStringFormat = "{0} of {1} jobs in list"
        Me.griInventoryAsset.Location = New System.Drawing.Point(24, 44)
        Me.griInventoryAsset.MainView = Me.vwAsset
        Me.griInventoryAsset.Name = "griInventoryAsset"
        Me.griInventoryAsset.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.cboMachine, Me.cboAsset})
        Me.griInventoryAsset.Size = New System.Drawing.Size(682, 418)
        Me.griInventoryAsset.TabIndex = 3
        Me.griInventoryAsset.UseEmbeddedNavigator = True
        Me.griInventoryAsset.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwAsset})
        '
        'vwAsset
        '
        Me.vwAsset.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2})
        Me.vwAsset.GridControl = Me.griInventoryAsset
        Me.vwAsset.Name = "vwAsset"
        Me.vwAsset.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwAsset.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwAsset.OptionsBehavior.AutoExpandAllGroups = True
        Me.vwAsset.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.vwAsset.OptionsSelection.MultiSelect = True
        Me.vwAsset.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.vwAsset.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Asset Type"
        Me.GridColumn1.ColumnEdit = Me.cboMachine
        Me.GridColumn1.FieldName = "MachineId"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 135
        '
        'cboMachine
        '
        Me.cboMachine.AutoHeight = False
        Me.cboMachine.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboMachine.Name = "cboMachine"
        Me.cboMachine.NullText = "Select an Asset Type"
        Me.cboMachine.PopupView = Me.vwMachine
        Me.cboMachine.ValueMember = "MachineID"
        Me.cboMachine.ViewType = DevExpress.XtraEditors.Repository.GridLookUpViewType.GridView
        '
        'vwMachine
        '
        Me.vwMachine.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn3})
        Me.vwMachine.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.vwMachine.Name = "vwMachine"
        Me.vwMachine.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.vwMachine.OptionsView.ShowGroupPanel = False
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Asset"
        Me.GridColumn3.FieldName = "MachineName"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Asset #"
        Me.GridColumn2.ColumnEdit = Me.cboAsset
        Me.GridColumn2.FieldName = "IDAsset"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 165
        '
        'cboAsset
        '
        Me.cboAsset.AutoHeight = False
        Me.cboAsset.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboAsset.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AssetID", "Asset #")})
        Me.cboAsset.DisplayMember = "DisplayName"
        Me.cboAsset.Name = "cboAsset"
        Me.cboAsset.NullText = "Select an asset"
        Me.cboAsset.ValueMember = "IDAsset"
        '
        'peItemImage
        '
        Me.peItemImage.Location = New System.Drawing.Point(462, 305)
        Me.peItemImage.MenuManager = Me.BarManager1
        Me.peItemImage.Name = "peItemImage"
        Me.peItemImage.Properties.AllowFocused = False
        Me.peItemImage.Properties.ReadOnly = True
        Me.peItemImage.Properties.ShowMenu = False
        Me.peItemImage.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.peItemImage.Size = New System.Drawing.Size(232, 145)
        Me.peItemImage.StyleController = Me.LayoutControl1
        Me.peItemImage.TabIndex = 32
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl2)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiDeleteModel, Me.bbiEditModel, Me.bbiAddInvStock, Me.bbiEditInvStock, Me.bbiDeleteInvStock, Me.bbiRefreshInvStock, Me.bbiAddSupplier, Me.bbiEditSupplier, Me.bbiDeleteSupplier, Me.bbiRefreshSuppliers, Me.cmdDeleteAssetLink})
        Me.BarManager1.MaxItemId = 11
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 2"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar1.FloatLocation = New System.Drawing.Point(391, 234)
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAddInvStock), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEditInvStock), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDeleteInvStock), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefreshInvStock, True)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar1.Text = "Custom 2"
        '
        'bbiAddInvStock
        '
        Me.bbiAddInvStock.Caption = "Add"
        Me.bbiAddInvStock.Id = 2
        Me.bbiAddInvStock.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.bbiAddInvStock.Name = "bbiAddInvStock"
        '
        'bbiEditInvStock
        '
        Me.bbiEditInvStock.Caption = "Edit"
        Me.bbiEditInvStock.Id = 3
        Me.bbiEditInvStock.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiEditInvStock.Name = "bbiEditInvStock"
        '
        'bbiDeleteInvStock
        '
        Me.bbiDeleteInvStock.Caption = "Delete"
        Me.bbiDeleteInvStock.Id = 4
        Me.bbiDeleteInvStock.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiDeleteInvStock.Name = "bbiDeleteInvStock"
        '
        'bbiRefreshInvStock
        '
        Me.bbiRefreshInvStock.Caption = "Refresh"
        Me.bbiRefreshInvStock.Id = 5
        Me.bbiRefreshInvStock.ImageOptions.Image = My.Resources.Resources.Refresh_16
        Me.bbiRefreshInvStock.Name = "bbiRefreshInvStock"
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.CausesValidation = False
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(24, 44)
        Me.StandaloneBarDockControl1.Manager = Me.BarManager1
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(682, 28)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 3"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAddSupplier), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEditSupplier), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDeleteSupplier), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefreshSuppliers, True)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.StandaloneBarDockControl = Me.StandaloneBarDockControl2
        Me.Bar2.Text = "Custom 3"
        '
        'bbiAddSupplier
        '
        Me.bbiAddSupplier.Caption = "Add"
        Me.bbiAddSupplier.Id = 6
        Me.bbiAddSupplier.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.bbiAddSupplier.Name = "bbiAddSupplier"
        '
        'bbiEditSupplier
        '
        Me.bbiEditSupplier.Caption = "Edit"
        Me.bbiEditSupplier.Id = 7
        Me.bbiEditSupplier.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiEditSupplier.Name = "bbiEditSupplier"
        '
        'bbiDeleteSupplier
        '
        Me.bbiDeleteSupplier.Caption = "Delete"
        Me.bbiDeleteSupplier.Id = 8
        Me.bbiDeleteSupplier.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiDeleteSupplier.Name = "bbiDeleteSupplier"
        '
        'bbiRefreshSuppliers
        '
        Me.bbiRefreshSuppliers.Caption = "Refresh"
        Me.bbiRefreshSuppliers.Id = 9
        Me.bbiRefreshSuppliers.ImageOptions.Image = My.Resources.Resources.Refresh_16
        Me.bbiRefreshSuppliers.Name = "bbiRefreshSuppliers"
        '
        'StandaloneBarDockControl2
        '
        Me.StandaloneBarDockControl2.CausesValidation = False
        Me.StandaloneBarDockControl2.Location = New System.Drawing.Point(24, 44)
        Me.StandaloneBarDockControl2.Manager = Me.BarManager1
        Me.StandaloneBarDockControl2.Name = "StandaloneBarDockControl2"
        Me.StandaloneBarDockControl2.Size = New System.Drawing.Size(682, 28)
        Me.StandaloneBarDockControl2.Text = "StandaloneBarDockControl2"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(730, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 538)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(730, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 538)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(730, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 538)
        '
        'bbiDeleteModel
        '
        Me.bbiDeleteModel.Caption = "Delete Model"
        Me.bbiDeleteModel.Id = 0
        Me.bbiDeleteModel.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiDeleteModel.Name = "bbiDeleteModel"
        '
        'bbiEditModel
        '
        Me.bbiEditModel.Caption = "Edit Model"
        Me.bbiEditModel.Id = 1
        Me.bbiEditModel.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiEditModel.Name = "bbiEditModel"
        '
        'cmdDeleteAssetLink
        '
        Me.cmdDeleteAssetLink.Caption = "Delete Asset Link"
        Me.cmdDeleteAssetLink.Id = 10
        Me.cmdDeleteAssetLink.Name = "cmdDeleteAssetLink"
        '
        'chkActive
        '
        Me.chkActive.EditValue = True
        Me.chkActive.Location = New System.Drawing.Point(450, 60)
        Me.chkActive.MenuManager = Me.BarManager1
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkActive.Properties.Appearance.Options.UseFont = True
        Me.chkActive.Properties.Caption = "Active:"
        Me.chkActive.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkActive.Size = New System.Drawing.Size(256, 19)
        Me.chkActive.StyleController = Me.LayoutControl1
        Me.chkActive.TabIndex = 27
        '
        'txtCost
        '
        Me.txtCost.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtCost.Location = New System.Drawing.Point(24, 411)
        Me.txtCost.Name = "txtCost"
        Me.txtCost.Properties.DisplayFormat.FormatString = "c2"
        Me.txtCost.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtCost.Properties.EditFormat.FormatString = "c2"
        Me.txtCost.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtCost.Properties.MaskSettings.Set("mask", "c2")
        Me.txtCost.Size = New System.Drawing.Size(202, 20)
        Me.txtCost.StyleController = Me.LayoutControl1
        Me.txtCost.TabIndex = 21
        '
        'txtPictureFileName
        '
        Me.txtPictureFileName.Location = New System.Drawing.Point(462, 281)
        Me.txtPictureFileName.Name = "txtPictureFileName"
        Me.txtPictureFileName.Properties.ReadOnly = True
        Me.txtPictureFileName.Size = New System.Drawing.Size(232, 20)
        Me.txtPictureFileName.StyleController = Me.LayoutControl1
        Me.txtPictureFileName.TabIndex = 23
        '
        'memoComments
        '
        Me.memoComments.Location = New System.Drawing.Point(450, 100)
        Me.memoComments.MenuManager = Me.BarManager1
        Me.memoComments.Name = "memoComments"
        Me.memoComments.Properties.MaxLength = 255
        Me.memoComments.Size = New System.Drawing.Size(256, 123)
        Me.memoComments.StyleController = Me.LayoutControl1
        Me.memoComments.TabIndex = 29
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(24, 60)
        Me.txtCode.MenuManager = Me.BarManager1
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Properties.MaxLength = 125
        Me.txtCode.Size = New System.Drawing.Size(194, 20)
        Me.txtCode.StyleController = Me.LayoutControl1
        Me.txtCode.TabIndex = 1
        '
        'memoDescription
        '
        Me.memoDescription.Location = New System.Drawing.Point(24, 100)
        Me.memoDescription.MenuManager = Me.BarManager1
        Me.memoDescription.Name = "memoDescription"
        Me.memoDescription.Properties.MaxLength = 1000
        Me.memoDescription.Size = New System.Drawing.Size(422, 123)
        Me.memoDescription.StyleController = Me.LayoutControl1
        Me.memoDescription.TabIndex = 3
        '
        'lueInventoryItemTypes
        '
        Me.lueInventoryItemTypes.Location = New System.Drawing.Point(24, 243)
        Me.lueInventoryItemTypes.Name = "lueInventoryItemTypes"
        Me.lueInventoryItemTypes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueInventoryItemTypes.Properties.NullText = ""
        Me.lueInventoryItemTypes.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.FrameResize
        Me.lueInventoryItemTypes.Size = New System.Drawing.Size(386, 20)
        Me.lueInventoryItemTypes.StyleController = Me.LayoutControl1
        Me.lueInventoryItemTypes.TabIndex = 7
        '
        'txtQtyOnStock
        '
        Me.txtQtyOnStock.Location = New System.Drawing.Point(230, 411)
        Me.txtQtyOnStock.Name = "txtQtyOnStock"
        Me.txtQtyOnStock.Properties.ReadOnly = True
        Me.txtQtyOnStock.Size = New System.Drawing.Size(216, 20)
        Me.txtQtyOnStock.StyleController = Me.LayoutControl1
        Me.txtQtyOnStock.TabIndex = 26
        '
        'btnAddInventoryType
        '
        Me.btnAddInventoryType.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.btnAddInventoryType.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAddInventoryType.Location = New System.Drawing.Point(414, 243)
        Me.btnAddInventoryType.Name = "btnAddInventoryType"
        Me.btnAddInventoryType.Size = New System.Drawing.Size(32, 22)
        Me.btnAddInventoryType.StyleController = Me.LayoutControl1
        Me.btnAddInventoryType.TabIndex = 8
        '
        'lueUOMs
        '
        Me.lueUOMs.Location = New System.Drawing.Point(24, 285)
        Me.lueUOMs.Name = "lueUOMs"
        Me.lueUOMs.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueUOMs.Properties.NullText = ""
        Me.lueUOMs.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.FrameResize
        Me.lueUOMs.Size = New System.Drawing.Size(386, 20)
        Me.lueUOMs.StyleController = Me.LayoutControl1
        Me.lueUOMs.TabIndex = 10
        '
        'btnAddTax
        '
        Me.btnAddTax.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.btnAddTax.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAddTax.Location = New System.Drawing.Point(414, 369)
        Me.btnAddTax.Name = "btnAddTax"
        Me.btnAddTax.Size = New System.Drawing.Size(32, 22)
        Me.btnAddTax.StyleController = Me.LayoutControl1
        Me.btnAddTax.TabIndex = 17
        '
        'cboTax
        '
        Me.cboTax.Location = New System.Drawing.Point(24, 369)
        Me.cboTax.Name = "cboTax"
        Me.cboTax.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTax.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TaxCode", "Code", 60, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TaxDescription", "Tax", 150, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TaxPercentage", "Tax %", 50, DevExpress.Utils.FormatType.Numeric, "#,##0.00", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.cboTax.Properties.NullText = ""
        Me.cboTax.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.FrameResize
        Me.cboTax.Size = New System.Drawing.Size(386, 20)
        Me.cboTax.StyleController = Me.LayoutControl1
        Me.cboTax.TabIndex = 16
        '
        'btnAddUOM
        '
        Me.btnAddUOM.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.btnAddUOM.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAddUOM.Location = New System.Drawing.Point(414, 285)
        Me.btnAddUOM.Name = "btnAddUOM"
        Me.btnAddUOM.Size = New System.Drawing.Size(32, 22)
        Me.btnAddUOM.StyleController = Me.LayoutControl1
        Me.btnAddUOM.TabIndex = 11
        '
        'lueManufacturer
        '
        Me.lueManufacturer.Location = New System.Drawing.Point(24, 327)
        Me.lueManufacturer.Name = "lueManufacturer"
        Me.lueManufacturer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueManufacturer.Properties.NullText = ""
        Me.lueManufacturer.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.FrameResize
        Me.lueManufacturer.Size = New System.Drawing.Size(386, 20)
        Me.lueManufacturer.StyleController = Me.LayoutControl1
        Me.lueManufacturer.TabIndex = 13
        '
        'btnAddManufacturer
        '
        Me.btnAddManufacturer.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.btnAddManufacturer.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAddManufacturer.Location = New System.Drawing.Point(414, 327)
        Me.btnAddManufacturer.Name = "btnAddManufacturer"
        Me.btnAddManufacturer.Size = New System.Drawing.Size(32, 22)
        Me.btnAddManufacturer.StyleController = Me.LayoutControl1
        Me.btnAddManufacturer.TabIndex = 14
        '
        'txtBarcode
        '
        Me.txtBarcode.Location = New System.Drawing.Point(222, 60)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(224, 20)
        Me.txtBarcode.StyleController = Me.LayoutControl1
        Me.txtBarcode.TabIndex = 19
        '
        'gcJobs
        '
        Me.gcJobs.AllowDrop = True
        Me.gcJobs.DataMember = "DataTable1"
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
        Me.gcJobs.Location = New System.Drawing.Point(24, 44)
        Me.gcJobs.MainView = Me.gvJobs
        Me.gcJobs.Name = "gcJobs"
        Me.gcJobs.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepItemImageComboStatus, Me.RepItemImageComboWarning})
        Me.gcJobs.Size = New System.Drawing.Size(682, 418)
        Me.gcJobs.TabIndex = 2
        Me.gcJobs.UseEmbeddedNavigator = True
        Me.gcJobs.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvJobs})
        '
        'gvJobs
        '
        Me.gvJobs.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colIconStatus, Me.colIconWarning, Me.colJobID, Me.colJobPriorityID, Me.colStatusCode, Me.colStartDate, Me.colStartTime, Me.colTypeCode, Me.colAsset, Me.colDescription, Me.colReference, Me.colPriorityDescription, Me.colEstQty})
        Me.gvJobs.GridControl = Me.gcJobs
        Me.gvJobs.GroupCount = 1
        Me.gvJobs.Name = "gvJobs"
        Me.gvJobs.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvJobs.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvJobs.OptionsBehavior.AutoExpandAllGroups = True
        Me.gvJobs.OptionsBehavior.Editable = False
        Me.gvJobs.OptionsBehavior.[ReadOnly] = True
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
        '
        'colJobID
        '
        Me.colJobID.Caption = "Job ID"
        Me.colJobID.FieldName = "JobID"
        Me.colJobID.Name = "colJobID"
        Me.colJobID.Visible = True
        Me.colJobID.VisibleIndex = 0
        Me.colJobID.Width = 50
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
        Me.colStartDate.VisibleIndex = 2
        Me.colStartDate.Width = 50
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
        Me.colAsset.Visible = True
        Me.colAsset.VisibleIndex = 6
        Me.colAsset.Width = 220
        '
        'colDescription
        '
        Me.colDescription.Caption = "Description"
        Me.colDescription.FieldName = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.Visible = True
        Me.colDescription.VisibleIndex = 4
        Me.colDescription.Width = 246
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
        Me.colPriorityDescription.VisibleIndex = 7
        Me.colPriorityDescription.Width = 220
        '
        'colEstQty
        '
        Me.colEstQty.Caption = "Est Qty"
        Me.colEstQty.FieldName = "EstQty"
        Me.colEstQty.Name = "colEstQty"
        Me.colEstQty.Visible = True
        Me.colEstQty.VisibleIndex = 1
        '
        'gcSuppliers
        '
        Me.gcSuppliers.Location = New System.Drawing.Point(24, 76)
        Me.gcSuppliers.MainView = Me.bgvSuppliers
        Me.gcSuppliers.MenuManager = Me.BarManager1
        Me.gcSuppliers.Name = "gcSuppliers"
        Me.gcSuppliers.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.gcSuppliers.Size = New System.Drawing.Size(682, 386)
        Me.gcSuppliers.TabIndex = 2
        Me.gcSuppliers.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.bgvSuppliers})
        '
        'bgvSuppliers
        '
        Me.bgvSuppliers.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand3, Me.GridBand4})
        Me.bgvSuppliers.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.colInventoryItemSupplierID, Me.colSupplierID, Me.colInventoryItemID, Me.colSupplierPartNumber, Me.colCost, Me.colPrefered, Me.colName})
        Me.bgvSuppliers.GridControl = Me.gcSuppliers
        Me.bgvSuppliers.Name = "bgvSuppliers"
        Me.bgvSuppliers.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.bgvSuppliers.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.bgvSuppliers.OptionsBehavior.Editable = False
        Me.bgvSuppliers.OptionsBehavior.[ReadOnly] = True
        Me.bgvSuppliers.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.bgvSuppliers.OptionsView.ColumnAutoWidth = False
        Me.bgvSuppliers.OptionsView.ShowFooter = True
        Me.bgvSuppliers.OptionsView.ShowGroupPanel = False
        '
        'GridBand3
        '
        Me.GridBand3.Caption = "Suppliers - Supplier Details"
        Me.GridBand3.Columns.Add(Me.colInventoryItemID)
        Me.GridBand3.Columns.Add(Me.colInventoryItemSupplierID)
        Me.GridBand3.Columns.Add(Me.colSupplierID)
        Me.GridBand3.Columns.Add(Me.colName)
        Me.GridBand3.Name = "GridBand3"
        Me.GridBand3.VisibleIndex = 0
        Me.GridBand3.Width = 164
        '
        'colInventoryItemID
        '
        Me.colInventoryItemID.Caption = "Inventory Item ID"
        Me.colInventoryItemID.FieldName = "InventoryItemID"
        Me.colInventoryItemID.Name = "colInventoryItemID"
        Me.colInventoryItemID.Width = 83
        '
        'colInventoryItemSupplierID
        '
        Me.colInventoryItemSupplierID.Caption = "Inventory Item Supplier ID"
        Me.colInventoryItemSupplierID.FieldName = "InventoryItemSupplierID"
        Me.colInventoryItemSupplierID.Name = "colInventoryItemSupplierID"
        '
        'colSupplierID
        '
        Me.colSupplierID.Caption = "Supplier ID"
        Me.colSupplierID.FieldName = "SupplierID"
        Me.colSupplierID.Name = "colSupplierID"
        '
        'colName
        '
        Me.colName.Caption = "Supplier Name"
        Me.colName.FieldName = "Name"
        Me.colName.Name = "colName"
        Me.colName.Visible = True
        Me.colName.Width = 164
        '
        'GridBand4
        '
        Me.GridBand4.Caption = "General Information"
        Me.GridBand4.Columns.Add(Me.colSupplierPartNumber)
        Me.GridBand4.Columns.Add(Me.colCost)
        Me.GridBand4.Columns.Add(Me.colPrefered)
        Me.GridBand4.Name = "GridBand4"
        Me.GridBand4.VisibleIndex = 1
        Me.GridBand4.Width = 412
        '
        'colSupplierPartNumber
        '
        Me.colSupplierPartNumber.Caption = "Supplier Part Number"
        Me.colSupplierPartNumber.FieldName = "SupplierPartNumber"
        Me.colSupplierPartNumber.Name = "colSupplierPartNumber"
        Me.colSupplierPartNumber.Visible = True
        Me.colSupplierPartNumber.Width = 208
        '
        'colCost
        '
        Me.colCost.Caption = "Cost"
        Me.colCost.DisplayFormat.FormatString = "${0:n2}"
        Me.colCost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colCost.FieldName = "Cost"
        Me.colCost.Name = "colCost"
        Me.colCost.Visible = True
        Me.colCost.Width = 102
        '
        'colPrefered
        '
        Me.colPrefered.Caption = "Prefered"
        Me.colPrefered.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colPrefered.FieldName = "Prefered"
        Me.colPrefered.Name = "colPrefered"
        Me.colPrefered.Visible = True
        Me.colPrefered.Width = 102
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'gcInvStock
        '
        Me.gcInvStock.Location = New System.Drawing.Point(24, 76)
        Me.gcInvStock.MainView = Me.bgvInvStock
        Me.gcInvStock.MenuManager = Me.BarManager1
        Me.gcInvStock.Name = "gcInvStock"
        Me.gcInvStock.Size = New System.Drawing.Size(682, 386)
        Me.gcInvStock.TabIndex = 1
        Me.gcInvStock.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.bgvInvStock})
        '
        'bgvInvStock
        '
        Me.bgvInvStock.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand1, Me.GridBand2})
        Me.bgvInvStock.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.colInvStockID, Me.colStoreID, Me.colStoreCode, Me.colStoreDescription, Me.colBinLocation, Me.colStockQuantity, Me.colMinimumQuantity, Me.colMaximumQuantity, Me.colReorderQuantity, Me.colQtyOnOrder})
        Me.bgvInvStock.GridControl = Me.gcInvStock
        Me.bgvInvStock.Name = "bgvInvStock"
        Me.bgvInvStock.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.bgvInvStock.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.bgvInvStock.OptionsBehavior.Editable = False
        Me.bgvInvStock.OptionsBehavior.[ReadOnly] = True
        Me.bgvInvStock.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.bgvInvStock.OptionsView.ColumnAutoWidth = False
        Me.bgvInvStock.OptionsView.ShowFooter = True
        Me.bgvInvStock.OptionsView.ShowGroupPanel = False
        '
        'GridBand1
        '
        Me.GridBand1.Caption = "Stores - Store Details"
        Me.GridBand1.Columns.Add(Me.colInvStockID)
        Me.GridBand1.Columns.Add(Me.colStoreID)
        Me.GridBand1.Columns.Add(Me.colStoreCode)
        Me.GridBand1.Columns.Add(Me.colStoreDescription)
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.VisibleIndex = 0
        Me.GridBand1.Width = 255
        '
        'colInvStockID
        '
        Me.colInvStockID.Caption = "InvStockID"
        Me.colInvStockID.FieldName = "InvStockID"
        Me.colInvStockID.Name = "colInvStockID"
        '
        'colStoreID
        '
        Me.colStoreID.Caption = "StoreID"
        Me.colStoreID.FieldName = "StoreID"
        Me.colStoreID.Name = "colStoreID"
        '
        'colStoreCode
        '
        Me.colStoreCode.Caption = "Store Code"
        Me.colStoreCode.FieldName = "StoreCode"
        Me.colStoreCode.Name = "colStoreCode"
        Me.colStoreCode.Visible = True
        Me.colStoreCode.Width = 124
        '
        'colStoreDescription
        '
        Me.colStoreDescription.Caption = "Store Description"
        Me.colStoreDescription.FieldName = "StoreDescription"
        Me.colStoreDescription.Name = "colStoreDescription"
        Me.colStoreDescription.Visible = True
        Me.colStoreDescription.Width = 131
        '
        'GridBand2
        '
        Me.GridBand2.Caption = "General Information"
        Me.GridBand2.Columns.Add(Me.colBinLocation)
        Me.GridBand2.Columns.Add(Me.colStockQuantity)
        Me.GridBand2.Columns.Add(Me.colMaximumQuantity)
        Me.GridBand2.Columns.Add(Me.colMinimumQuantity)
        Me.GridBand2.Columns.Add(Me.colReorderQuantity)
        Me.GridBand2.Columns.Add(Me.colQtyOnOrder)
        Me.GridBand2.Name = "GridBand2"
        Me.GridBand2.VisibleIndex = 1
        Me.GridBand2.Width = 891
        '
        'colBinLocation
        '
        Me.colBinLocation.Caption = "Bin Location"
        Me.colBinLocation.FieldName = "BinLocation"
        Me.colBinLocation.Name = "colBinLocation"
        Me.colBinLocation.Visible = True
        Me.colBinLocation.Width = 118
        '
        'colStockQuantity
        '
        Me.colStockQuantity.Caption = "Stock Quantity"
        Me.colStockQuantity.DisplayFormat.FormatString = "n2"
        Me.colStockQuantity.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colStockQuantity.FieldName = "StockQuantity"
        Me.colStockQuantity.Name = "colStockQuantity"
        Me.colStockQuantity.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "StockQuantity", "{0:n2}")})
        Me.colStockQuantity.Visible = True
        Me.colStockQuantity.Width = 157
        '
        'colMaximumQuantity
        '
        Me.colMaximumQuantity.Caption = "Maximum Quantity"
        Me.colMaximumQuantity.DisplayFormat.FormatString = "n2"
        Me.colMaximumQuantity.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colMaximumQuantity.FieldName = "MaximumQuantity"
        Me.colMaximumQuantity.Name = "colMaximumQuantity"
        Me.colMaximumQuantity.Visible = True
        Me.colMaximumQuantity.Width = 188
        '
        'colMinimumQuantity
        '
        Me.colMinimumQuantity.Caption = "Minimum Quantity"
        Me.colMinimumQuantity.DisplayFormat.FormatString = "n2"
        Me.colMinimumQuantity.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colMinimumQuantity.FieldName = "MinimumQuantity"
        Me.colMinimumQuantity.Name = "colMinimumQuantity"
        Me.colMinimumQuantity.Visible = True
        Me.colMinimumQuantity.Width = 195
        '
        'colReorderQuantity
        '
        Me.colReorderQuantity.Caption = "Reorder Quantity"
        Me.colReorderQuantity.DisplayFormat.FormatString = "n2"
        Me.colReorderQuantity.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colReorderQuantity.FieldName = "ReorderQuantity"
        Me.colReorderQuantity.Name = "colReorderQuantity"
        Me.colReorderQuantity.Visible = True
        Me.colReorderQuantity.Width = 137
        '
        'colQtyOnOrder
        '
        Me.colQtyOnOrder.Caption = "Qty On Order"
        Me.colQtyOnOrder.DisplayFormat.FormatString = "n2"
        Me.colQtyOnOrder.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colQtyOnOrder.FieldName = "QtyOnOrder"
        Me.colQtyOnOrder.Name = "colQtyOnOrder"
        Me.colQtyOnOrder.Visible = True
        Me.colQtyOnOrder.Width = 96
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Tabs, Me.LayoutControlItem25, Me.LayoutControlItem26, Me.EmptySpaceItem1, Me.EmptySpaceItem2})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(730, 538)
        Me.Root.TextVisible = False
        '
        'Tabs
        '
        Me.Tabs.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Tabs.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.Tabs.Location = New System.Drawing.Point(0, 0)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedTabPage = Me.tabDetail
        Me.Tabs.Size = New System.Drawing.Size(710, 466)
        Me.Tabs.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.tabDetail, Me.tabStore, Me.tabSupplier, Me.tabAsset, Me.tabJob})
        '
        'tabAsset
        '
        Me.tabAsset.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem21})
        Me.tabAsset.Location = New System.Drawing.Point(0, 0)
        Me.tabAsset.Name = "tabAsset"
        Me.tabAsset.Size = New System.Drawing.Size(686, 422)
        Me.tabAsset.Text = "Assets"
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.griInventoryAsset
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(686, 422)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextVisible = False
        '
        'tabDetail
        '
        Me.tabDetail.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tabDetail.AppearanceItemCaption.Options.UseFont = True
        Me.tabDetail.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.loImage, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem12, Me.LayoutControlItem14, Me.LayoutControlItem11})
        Me.tabDetail.Location = New System.Drawing.Point(0, 0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.Size = New System.Drawing.Size(686, 422)
        Me.tabDetail.Text = "Details"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtCode
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(198, 40)
        Me.LayoutControlItem1.Text = "Code:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.memoDescription
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(426, 143)
        Me.LayoutControlItem2.Text = "Description"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.chkActive
        Me.LayoutControlItem15.Location = New System.Drawing.Point(426, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(260, 40)
        Me.LayoutControlItem15.Text = " "
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.memoComments
        Me.LayoutControlItem16.Location = New System.Drawing.Point(426, 40)
        Me.LayoutControlItem16.MaxSize = New System.Drawing.Size(260, 0)
        Me.LayoutControlItem16.MinSize = New System.Drawing.Size(260, 36)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(260, 143)
        Me.LayoutControlItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem16.Text = "Comments:"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(100, 13)
        '
        'loImage
        '
        ButtonImageOptions1.Location = DevExpress.XtraEditors.ButtonPanel.ImageLocation.AfterText
        ButtonImageOptions1.SvgImage = CType(resources.GetObject("ButtonImageOptions1.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        ButtonImageOptions1.SvgImageSize = New System.Drawing.Size(16, 16)
        Me.loImage.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Select File ...", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1)})
        Me.loImage.HeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.loImage.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem23, Me.LayoutControlItem13})
        Me.loImage.Location = New System.Drawing.Point(426, 183)
        Me.loImage.Name = "loImage"
        Me.loImage.Size = New System.Drawing.Size(260, 239)
        Me.loImage.Text = "Image"
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.peItemImage
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem23.MaxSize = New System.Drawing.Size(236, 0)
        Me.LayoutControlItem23.MinSize = New System.Drawing.Size(236, 24)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(236, 149)
        Me.LayoutControlItem23.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem23.Text = "Image"
        Me.LayoutControlItem23.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.txtPictureFileName
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(236, 40)
        Me.LayoutControlItem13.Text = "Picture File Name:"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.lueInventoryItemTypes
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 183)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(390, 42)
        Me.LayoutControlItem3.Text = "Inventory Type:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnAddInventoryType
        Me.LayoutControlItem4.Location = New System.Drawing.Point(390, 183)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(36, 0)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(36, 42)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(36, 42)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = " "
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.lueUOMs
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 225)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(390, 42)
        Me.LayoutControlItem5.Text = "Unit Of Measure:"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.btnAddUOM
        Me.LayoutControlItem6.Location = New System.Drawing.Point(390, 225)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(36, 0)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(36, 42)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(36, 42)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = " "
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.lueManufacturer
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 267)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(390, 42)
        Me.LayoutControlItem7.Text = "Manufacturer:"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.btnAddManufacturer
        Me.LayoutControlItem8.Location = New System.Drawing.Point(390, 267)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(36, 0)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(36, 42)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(36, 42)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = " "
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cboTax
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 309)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(390, 42)
        Me.LayoutControlItem9.Text = "Tax Code:"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.btnAddTax
        Me.LayoutControlItem10.Location = New System.Drawing.Point(390, 309)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(36, 0)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(36, 42)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(36, 42)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.Text = " "
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.txtCost
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 351)
        Me.LayoutControlItem12.MinSize = New System.Drawing.Size(10, 40)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(206, 71)
        Me.LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem12.Text = "Item Cost:"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.txtQtyOnStock
        Me.LayoutControlItem14.Location = New System.Drawing.Point(206, 351)
        Me.LayoutControlItem14.MinSize = New System.Drawing.Size(10, 24)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(220, 71)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.Text = "Qty On Stock:"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.txtBarcode
        Me.LayoutControlItem11.Location = New System.Drawing.Point(198, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(228, 40)
        Me.LayoutControlItem11.Text = "Barcode:"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(100, 13)
        '
        'tabStore
        '
        Me.tabStore.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem17, Me.LayoutControlItem18})
        Me.tabStore.Location = New System.Drawing.Point(0, 0)
        Me.tabStore.Name = "tabStore"
        Me.tabStore.Size = New System.Drawing.Size(686, 422)
        Me.tabStore.Text = "Stores"
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.gcInvStock
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 32)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(686, 390)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.StandaloneBarDockControl1
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(686, 32)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'tabSupplier
        '
        Me.tabSupplier.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem19, Me.LayoutControlItem20})
        Me.tabSupplier.Location = New System.Drawing.Point(0, 0)
        Me.tabSupplier.Name = "tabSupplier"
        Me.tabSupplier.Size = New System.Drawing.Size(686, 422)
        Me.tabSupplier.Text = "Suppliers"
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.gcSuppliers
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 32)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(686, 390)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.StandaloneBarDockControl2
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(686, 32)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextVisible = False
        '
        'tabJob
        '
        Me.tabJob.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem22})
        Me.tabJob.Location = New System.Drawing.Point(0, 0)
        Me.tabJob.Name = "tabJob"
        Me.tabJob.Size = New System.Drawing.Size(686, 422)
        Me.tabJob.Text = "Jobs"
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.gcJobs
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(686, 422)
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextVisible = False
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.btnAddEdit
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 492)
        Me.LayoutControlItem25.MaxSize = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem25.MinSize = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem25.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem25.TextVisible = False
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.btnCancel
        Me.LayoutControlItem26.Location = New System.Drawing.Point(120, 492)
        Me.LayoutControlItem26.MaxSize = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem26.MinSize = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem26.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem26.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 466)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(710, 26)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(240, 492)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(470, 26)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'TabbedControlGroup2
        '
        Me.TabbedControlGroup2.Location = New System.Drawing.Point(0, 40)
        Me.TabbedControlGroup2.Name = "TabbedControlGroup2"
        Me.TabbedControlGroup2.SelectedTabPage = Nothing
        Me.TabbedControlGroup2.Size = New System.Drawing.Size(833, 49)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(833, 383)
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdDeleteAssetLink)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'AddEditInventoryItemForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(730, 538)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddEditInventoryItemForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Job Inventory Item"
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.griInventoryAsset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwAsset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMachine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwMachine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAsset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peItemImage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkActive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPictureFileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.memoComments.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.memoDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueInventoryItemTypes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtQtyOnStock.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueUOMs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueManufacturer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcJobs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvJobs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepItemImageComboStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepItemImageComboWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcSuppliers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bgvSuppliers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcInvStock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bgvInvStock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tabs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabAsset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabStore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabSupplier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabJob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
