<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrSupplierAssets
  Inherits DevExpress.XtraEditors.XtraUserControl

  'UserControl overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
    Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
    Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
    Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
    Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
    Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctrSupplierAssets))
    Dim GridLevelNode3 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
    Dim GridLevelNode4 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
    Me.popupMachineFilter = New DevExpress.XtraBars.PopupControlContainer(Me.components)
    Me.chkIncludeOutOfService = New Allocate365.Library.BaseCheckEdit(Me.components)
    Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
    Me.cboMachineType = New DevExpress.XtraEditors.CheckedComboBoxEdit()
    Me.cmdCancelFilterMachine = New Allocate365.Library.BaseButton(Me.components)
    Me.cmdOkFilterMachine = New Allocate365.Library.BaseButton(Me.components)
    Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
    Me.MachineToolBar = New DevExpress.XtraBars.Bar()
    Me.cmdAddMachine = New Allocate365.Library.BaseBarButtonItem(Me.components)
    Me.cmdEditMachine = New Allocate365.Library.BaseBarButtonItem(Me.components)
    Me.cmdDeleteMachine = New Allocate365.Library.BaseBarButtonItem(Me.components)
    Me.cmdViewAllMachineLocations = New Allocate365.Library.BaseBarButtonItem(Me.components)
    Me.cmdExpandMachine = New Allocate365.Library.BaseBarButtonItem(Me.components)
    Me.cmdColapseMachine = New Allocate365.Library.BaseBarButtonItem(Me.components)
    Me.cmdFilterMachine = New Allocate365.Library.BaseBarButtonItem(Me.components)
    Me.cmdPrintAllQR = New DevExpress.XtraBars.BarButtonItem()
    Me.cmdAssetRegisterLayout = New DevExpress.XtraBars.BarButtonItem()
    Me.StandaloneBarDockControl2 = New DevExpress.XtraBars.StandaloneBarDockControl()
    Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
    Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
    Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
    Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
    Me.bbiEditMachine = New Allocate365.Library.BaseBarButtonItem(Me.components)
    Me.bbiDeleteMachine = New Allocate365.Library.BaseBarButtonItem(Me.components)
    Me.bsiGPSMachine = New DevExpress.XtraBars.BarSubItem()
    Me.bbiViewMovements = New Allocate365.Library.BaseBarButtonItem(Me.components)
    Me.bbiViewCurrentLocation = New Allocate365.Library.BaseBarButtonItem(Me.components)
    Me.cmdDuplicateMachine = New Allocate365.Library.BaseBarButtonItem(Me.components)
    Me.cmdPrintQRCodeAssetID = New DevExpress.XtraBars.BarButtonItem()
    Me.cmdPrintQTSelectedAsset = New DevExpress.XtraBars.BarButtonItem()
    Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
    Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
    Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
    Me.griAsset = New DevExpress.XtraGrid.GridControl()
    Me.vwAssets = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.colMachineName = New Allocate365.Library.BaseGridColumn(Me.components)
    Me.colAssetID = New Allocate365.Library.BaseGridColumn(Me.components)
    Me.colMakeName = New Allocate365.Library.BaseGridColumn(Me.components)
    Me.colModelName = New Allocate365.Library.BaseGridColumn(Me.components)
    Me.colYear = New Allocate365.Library.BaseGridColumn(Me.components)
    Me.colArchived = New Allocate365.Library.BaseGridColumn(Me.components)
    Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.PopupMenuMachinesGrid = New DevExpress.XtraBars.PopupMenu(Me.components)
    Me.Bar6 = New DevExpress.XtraBars.Bar()
    CType(Me.popupMachineFilter, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.popupMachineFilter.SuspendLayout()
    CType(Me.chkIncludeOutOfService.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.cboMachineType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemDateEdit2.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.griAsset, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.vwAssets, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PopupMenuMachinesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'popupMachineFilter
    '
    Me.popupMachineFilter.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.popupMachineFilter.Controls.Add(Me.chkIncludeOutOfService)
    Me.popupMachineFilter.Controls.Add(Me.LabelControl5)
    Me.popupMachineFilter.Controls.Add(Me.cboMachineType)
    Me.popupMachineFilter.Controls.Add(Me.cmdCancelFilterMachine)
    Me.popupMachineFilter.Controls.Add(Me.cmdOkFilterMachine)
    Me.popupMachineFilter.Location = New System.Drawing.Point(640, 59)
    Me.popupMachineFilter.Manager = Me.BarManager1
    Me.popupMachineFilter.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
    Me.popupMachineFilter.Name = "popupMachineFilter"
    Me.popupMachineFilter.Size = New System.Drawing.Size(367, 121)
    Me.popupMachineFilter.TabIndex = 8
    Me.popupMachineFilter.Visible = False
    '
    'chkIncludeOutOfService
    '
    Me.chkIncludeOutOfService.Location = New System.Drawing.Point(19, 58)
    Me.chkIncludeOutOfService.Name = "chkIncludeOutOfService"
    Me.chkIncludeOutOfService.Properties.Caption = "Include Out Of Service"
    Me.chkIncludeOutOfService.Size = New System.Drawing.Size(163, 20)
    Me.chkIncludeOutOfService.TabIndex = 9
    '
    'LabelControl5
    '
    Me.LabelControl5.Location = New System.Drawing.Point(19, 12)
    Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
    Me.LabelControl5.Name = "LabelControl5"
    Me.LabelControl5.Size = New System.Drawing.Size(54, 13)
    Me.LabelControl5.TabIndex = 8
    Me.LabelControl5.Text = "Asset Type"
    '
    'cboMachineType
    '
    Me.cboMachineType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cboMachineType.EditValue = ""
    Me.cboMachineType.Location = New System.Drawing.Point(19, 30)
    Me.cboMachineType.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
    Me.cboMachineType.Name = "cboMachineType"
    Me.cboMachineType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.cboMachineType.Properties.PopupFormSize = New System.Drawing.Size(300, 400)
    Me.cboMachineType.Size = New System.Drawing.Size(329, 20)
    Me.cboMachineType.TabIndex = 7
    '
    'cmdCancelFilterMachine
    '
    Me.cmdCancelFilterMachine.Location = New System.Drawing.Point(78, 92)
    Me.cmdCancelFilterMachine.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
    Me.cmdCancelFilterMachine.Name = "cmdCancelFilterMachine"
    Me.cmdCancelFilterMachine.Size = New System.Drawing.Size(54, 18)
    Me.cmdCancelFilterMachine.TabIndex = 6
    Me.cmdCancelFilterMachine.Text = "Cancel"
    Me.cmdCancelFilterMachine.TranslationName = "btnCancel"
    '
    'cmdOkFilterMachine
    '
    Me.cmdOkFilterMachine.Location = New System.Drawing.Point(19, 92)
    Me.cmdOkFilterMachine.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
    Me.cmdOkFilterMachine.Name = "cmdOkFilterMachine"
    Me.cmdOkFilterMachine.Size = New System.Drawing.Size(54, 18)
    Me.cmdOkFilterMachine.TabIndex = 5
    Me.cmdOkFilterMachine.Text = "Ok"
    Me.cmdOkFilterMachine.TranslationName = "btnOk"
    '
    'BarManager1
    '
    Me.BarManager1.AllowCustomization = False
    Me.BarManager1.AllowQuickCustomization = False
    Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.MachineToolBar})
    Me.BarManager1.DockControls.Add(Me.barDockControlTop)
    Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
    Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
    Me.BarManager1.DockControls.Add(Me.barDockControlRight)
    Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl2)
    Me.BarManager1.Form = Me
    Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiEditMachine, Me.bbiDeleteMachine, Me.bsiGPSMachine, Me.bbiViewMovements, Me.bbiViewCurrentLocation, Me.cmdAddMachine, Me.cmdViewAllMachineLocations, Me.cmdExpandMachine, Me.cmdColapseMachine, Me.cmdFilterMachine, Me.cmdEditMachine, Me.cmdDeleteMachine, Me.cmdDuplicateMachine, Me.cmdPrintAllQR, Me.cmdPrintQRCodeAssetID, Me.cmdPrintQTSelectedAsset, Me.cmdAssetRegisterLayout})
    Me.BarManager1.MaxItemId = 79
    Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemDateEdit1, Me.RepositoryItemDateEdit2, Me.RepositoryItemTextEdit1, Me.RepositoryItemComboBox1})
    '
    'MachineToolBar
    '
    Me.MachineToolBar.BarName = "MachineToolBar"
    Me.MachineToolBar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Standalone
    Me.MachineToolBar.DockCol = 0
    Me.MachineToolBar.DockRow = 0
    Me.MachineToolBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
    Me.MachineToolBar.FloatLocation = New System.Drawing.Point(752, 828)
    Me.MachineToolBar.FloatSize = New System.Drawing.Size(46, 29)
    Me.MachineToolBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdAddMachine), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdEditMachine), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdDeleteMachine), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdViewAllMachineLocations), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdExpandMachine, True), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdColapseMachine), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdFilterMachine), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdPrintAllQR, True), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdAssetRegisterLayout, True)})
    Me.MachineToolBar.OptionsBar.AllowQuickCustomization = False
    Me.MachineToolBar.OptionsBar.DisableClose = True
    Me.MachineToolBar.OptionsBar.DisableCustomization = True
    Me.MachineToolBar.OptionsBar.DrawBorder = False
    Me.MachineToolBar.OptionsBar.UseWholeRow = True
    Me.MachineToolBar.StandaloneBarDockControl = Me.StandaloneBarDockControl2
    Me.MachineToolBar.Text = "MachineToolBar"
    '
    'cmdAddMachine
    '
    Me.cmdAddMachine.Caption = "Add"
    Me.cmdAddMachine.FunctionGroup = 0
    Me.cmdAddMachine.Id = 31
    Me.cmdAddMachine.ImageOptions.Image = My.Resources.Resources.Add_16
    Me.cmdAddMachine.Name = "cmdAddMachine"
    Me.cmdAddMachine.RuntimeName = ""
    ToolTipItem5.Text = "Add new Asset"
    SuperToolTip3.Items.Add(ToolTipItem5)
    Me.cmdAddMachine.SuperTip = SuperToolTip3
    '
    'cmdEditMachine
    '
    Me.cmdEditMachine.Caption = "Edit"
    Me.cmdEditMachine.FunctionGroup = 0
    Me.cmdEditMachine.Id = 37
    Me.cmdEditMachine.ImageOptions.Image = My.Resources.Resources.Edit_16px
    Me.cmdEditMachine.Name = "cmdEditMachine"
    Me.cmdEditMachine.RuntimeName = ""
    Me.cmdEditMachine.TranslationName = "bbEdit"
    '
    'cmdDeleteMachine
    '
    Me.cmdDeleteMachine.Caption = "Delete"
    Me.cmdDeleteMachine.FunctionGroup = 0
    Me.cmdDeleteMachine.Id = 38
    Me.cmdDeleteMachine.ImageOptions.Image = My.Resources.Resources.Delete_16px
    Me.cmdDeleteMachine.Name = "cmdDeleteMachine"
    Me.cmdDeleteMachine.RuntimeName = ""
    Me.cmdDeleteMachine.TranslationName = "btnDelete"
    '
    'cmdViewAllMachineLocations
    '
    Me.cmdViewAllMachineLocations.Caption = "View All Machine Locations"
    Me.cmdViewAllMachineLocations.FunctionGroup = 0
    Me.cmdViewAllMachineLocations.Id = 33
    Me.cmdViewAllMachineLocations.ImageOptions.Image = My.Resources.Resources.pin
    Me.cmdViewAllMachineLocations.Name = "cmdViewAllMachineLocations"
    Me.cmdViewAllMachineLocations.RuntimeName = ""
    Me.cmdViewAllMachineLocations.TranslationName = "cmdViewAllMachineLocations"
    '
    'cmdExpandMachine
    '
    Me.cmdExpandMachine.Caption = "Expand"
    Me.cmdExpandMachine.FunctionGroup = 0
    Me.cmdExpandMachine.Id = 34
    Me.cmdExpandMachine.ImageOptions.Image = My.Resources.Resources.Expand_Arrow_16px
    Me.cmdExpandMachine.Name = "cmdExpandMachine"
    Me.cmdExpandMachine.RuntimeName = ""
    ToolTipItem6.Text = "Expand"
    SuperToolTip4.Items.Add(ToolTipItem6)
    Me.cmdExpandMachine.SuperTip = SuperToolTip4
    '
    'cmdColapseMachine
    '
    Me.cmdColapseMachine.Caption = "Collapse"
    Me.cmdColapseMachine.FunctionGroup = 0
    Me.cmdColapseMachine.Id = 35
    Me.cmdColapseMachine.ImageOptions.Image = My.Resources.Resources.Collapse_Arrow_16px
    Me.cmdColapseMachine.Name = "cmdColapseMachine"
    Me.cmdColapseMachine.RuntimeName = ""
    ToolTipItem4.Text = "Collapse"
    SuperToolTip2.Items.Add(ToolTipItem4)
    Me.cmdColapseMachine.SuperTip = SuperToolTip2
    '
    'cmdFilterMachine
    '
    Me.cmdFilterMachine.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
    Me.cmdFilterMachine.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
    Me.cmdFilterMachine.Caption = "Filter"
    Me.cmdFilterMachine.DropDownControl = Me.popupMachineFilter
    Me.cmdFilterMachine.FunctionGroup = 0
    Me.cmdFilterMachine.Id = 36
    Me.cmdFilterMachine.ImageOptions.Image = My.Resources.Resources.Filter_16px
    Me.cmdFilterMachine.Name = "cmdFilterMachine"
    Me.cmdFilterMachine.RuntimeName = ""
    Me.cmdFilterMachine.TranslationName = "Filter"
    '
    'cmdPrintAllQR
    '
    Me.cmdPrintAllQR.Caption = "Print QR Code for all assets"
    Me.cmdPrintAllQR.Id = 71
    Me.cmdPrintAllQR.ImageOptions.Image = CType(resources.GetObject("cmdPrintAllQR.ImageOptions.Image"), System.Drawing.Image)
    Me.cmdPrintAllQR.Name = "cmdPrintAllQR"
    '
    'cmdAssetRegisterLayout
    '
    Me.cmdAssetRegisterLayout.Caption = "Layouts"
    Me.cmdAssetRegisterLayout.Id = 77
    Me.cmdAssetRegisterLayout.ImageOptions.Image = My.Resources.Resources.Layout_16px
    Me.cmdAssetRegisterLayout.Name = "cmdAssetRegisterLayout"
    '
    'StandaloneBarDockControl2
    '
    Me.StandaloneBarDockControl2.CausesValidation = False
    Me.StandaloneBarDockControl2.Dock = System.Windows.Forms.DockStyle.Top
    Me.StandaloneBarDockControl2.Location = New System.Drawing.Point(0, 0)
    Me.StandaloneBarDockControl2.Manager = Me.BarManager1
    Me.StandaloneBarDockControl2.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
    Me.StandaloneBarDockControl2.Name = "StandaloneBarDockControl2"
    Me.StandaloneBarDockControl2.Size = New System.Drawing.Size(848, 30)
    Me.StandaloneBarDockControl2.Text = "StandaloneBarDockControl2"
    '
    'barDockControlTop
    '
    Me.barDockControlTop.CausesValidation = False
    Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
    Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
    Me.barDockControlTop.Manager = Me.BarManager1
    Me.barDockControlTop.Size = New System.Drawing.Size(848, 0)
    '
    'barDockControlBottom
    '
    Me.barDockControlBottom.CausesValidation = False
    Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.barDockControlBottom.Location = New System.Drawing.Point(0, 626)
    Me.barDockControlBottom.Manager = Me.BarManager1
    Me.barDockControlBottom.Size = New System.Drawing.Size(848, 0)
    '
    'barDockControlLeft
    '
    Me.barDockControlLeft.CausesValidation = False
    Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
    Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
    Me.barDockControlLeft.Manager = Me.BarManager1
    Me.barDockControlLeft.Size = New System.Drawing.Size(0, 626)
    '
    'barDockControlRight
    '
    Me.barDockControlRight.CausesValidation = False
    Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
    Me.barDockControlRight.Location = New System.Drawing.Point(848, 0)
    Me.barDockControlRight.Manager = Me.BarManager1
    Me.barDockControlRight.Size = New System.Drawing.Size(0, 626)
    '
    'bbiEditMachine
    '
    Me.bbiEditMachine.Caption = "Edit Machine"
    Me.bbiEditMachine.FunctionGroup = 0
    Me.bbiEditMachine.Id = 0
    Me.bbiEditMachine.ImageOptions.Image = My.Resources.Resources.Edit_16px
    Me.bbiEditMachine.Name = "bbiEditMachine"
    Me.bbiEditMachine.RuntimeName = ""
    Me.bbiEditMachine.Tag = "SupplierMachines#Edit"
    Me.bbiEditMachine.TranslationName = "Edit"
    '
    'bbiDeleteMachine
    '
    Me.bbiDeleteMachine.Caption = "Delete Machine"
    Me.bbiDeleteMachine.FunctionGroup = 0
    Me.bbiDeleteMachine.Id = 1
    Me.bbiDeleteMachine.ImageOptions.Image = My.Resources.Resources.Delete_16px
    Me.bbiDeleteMachine.Name = "bbiDeleteMachine"
    Me.bbiDeleteMachine.RuntimeName = ""
    Me.bbiDeleteMachine.Tag = "SupplierMachines#Delete"
    Me.bbiDeleteMachine.TranslationName = "Delete"
    '
    'bsiGPSMachine
    '
    Me.bsiGPSMachine.Caption = "GPS"
    Me.bsiGPSMachine.Id = 23
    Me.bsiGPSMachine.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiViewMovements), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiViewCurrentLocation)})
    Me.bsiGPSMachine.Name = "bsiGPSMachine"
    '
    'bbiViewMovements
    '
    Me.bbiViewMovements.Caption = "View Movements"
    Me.bbiViewMovements.FunctionGroup = 0
    Me.bbiViewMovements.Id = 24
    Me.bbiViewMovements.Name = "bbiViewMovements"
    Me.bbiViewMovements.RuntimeName = ""
    Me.bbiViewMovements.TranslationName = "bbiViewMovements"
    '
    'bbiViewCurrentLocation
    '
    Me.bbiViewCurrentLocation.Caption = "View Current Location"
    Me.bbiViewCurrentLocation.FunctionGroup = 0
    Me.bbiViewCurrentLocation.Id = 25
    Me.bbiViewCurrentLocation.Name = "bbiViewCurrentLocation"
    Me.bbiViewCurrentLocation.RuntimeName = ""
    Me.bbiViewCurrentLocation.TranslationName = "bbiViewCurrentLocation"
    '
    'cmdDuplicateMachine
    '
    Me.cmdDuplicateMachine.Caption = "Duplicate"
    Me.cmdDuplicateMachine.FunctionGroup = 0
    Me.cmdDuplicateMachine.Id = 61
    Me.cmdDuplicateMachine.ImageOptions.Image = CType(resources.GetObject("cmdDuplicateMachine.ImageOptions.Image"), System.Drawing.Image)
    Me.cmdDuplicateMachine.ImageOptions.LargeImage = CType(resources.GetObject("cmdDuplicateMachine.ImageOptions.LargeImage"), System.Drawing.Image)
    Me.cmdDuplicateMachine.Name = "cmdDuplicateMachine"
    Me.cmdDuplicateMachine.RuntimeName = ""
    '
    'cmdPrintQRCodeAssetID
    '
    Me.cmdPrintQRCodeAssetID.Caption = "Print QR Code"
    Me.cmdPrintQRCodeAssetID.Id = 72
    Me.cmdPrintQRCodeAssetID.ImageOptions.Image = My.Resources.Resources.qrcode
    Me.cmdPrintQRCodeAssetID.Name = "cmdPrintQRCodeAssetID"
    '
    'cmdPrintQTSelectedAsset
    '
    Me.cmdPrintQTSelectedAsset.Caption = "Print ALL QR Code for [xxx]"
    Me.cmdPrintQTSelectedAsset.Id = 73
    Me.cmdPrintQTSelectedAsset.ImageOptions.Image = My.Resources.Resources.qrcode
    Me.cmdPrintQTSelectedAsset.Name = "cmdPrintQTSelectedAsset"
    '
    'RepositoryItemDateEdit1
    '
    Me.RepositoryItemDateEdit1.AutoHeight = False
    Me.RepositoryItemDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.RepositoryItemDateEdit1.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
    Me.RepositoryItemDateEdit1.Name = "RepositoryItemDateEdit1"
    '
    'RepositoryItemDateEdit2
    '
    Me.RepositoryItemDateEdit2.AutoHeight = False
    Me.RepositoryItemDateEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.RepositoryItemDateEdit2.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
    Me.RepositoryItemDateEdit2.Name = "RepositoryItemDateEdit2"
    '
    'RepositoryItemTextEdit1
    '
    Me.RepositoryItemTextEdit1.AutoHeight = False
    Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
    '
    'RepositoryItemComboBox1
    '
    Me.RepositoryItemComboBox1.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
    Me.RepositoryItemComboBox1.AutoHeight = False
    Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"All", "Active", "Archived"})
    Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
    Me.RepositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
    '
    'griAsset
    '
    Me.griAsset.Dock = System.Windows.Forms.DockStyle.Fill
    Me.griAsset.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
    GridLevelNode3.RelationName = "Level1"
    GridLevelNode4.RelationName = "Level2"
    Me.griAsset.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode3, GridLevelNode4})
    Me.griAsset.Location = New System.Drawing.Point(0, 30)
    Me.griAsset.MainView = Me.vwAssets
    Me.griAsset.Name = "griAsset"
    Me.griAsset.Size = New System.Drawing.Size(848, 596)
    Me.griAsset.TabIndex = 3
    Me.griAsset.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwAssets})
    '
    'vwAssets
    '
    Me.vwAssets.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colMachineName, Me.colAssetID, Me.colMakeName, Me.colModelName, Me.colYear, Me.colArchived, Me.GridColumn2, Me.GridColumn9})
    Me.vwAssets.GridControl = Me.griAsset
    Me.vwAssets.GroupCount = 1
    Me.vwAssets.GroupFormat = "{1} {2}"
    Me.vwAssets.Name = "vwAssets"
    Me.vwAssets.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
    Me.vwAssets.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
    Me.vwAssets.OptionsBehavior.AutoExpandAllGroups = True
    Me.vwAssets.OptionsBehavior.Editable = False
    Me.vwAssets.OptionsBehavior.ReadOnly = True
    Me.vwAssets.OptionsCustomization.AdvancedCustomizationFormSortMode = DevExpress.XtraGrid.Views.Grid.CustomizationFormSortMode.ByName
    Me.vwAssets.OptionsCustomization.CustomizationFormSearchBoxVisible = True
    Me.vwAssets.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.vwAssets.OptionsView.ShowGroupPanel = False
    Me.vwAssets.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colMachineName, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colAssetID, DevExpress.Data.ColumnSortOrder.Ascending)})
    '
    'colMachineName
    '
    Me.colMachineName.Caption = "Asset Type"
    Me.colMachineName.FieldName = "MachineName"
    Me.colMachineName.Name = "colMachineName"
    Me.colMachineName.TranslationName = "MachineName"
    Me.colMachineName.Visible = True
    Me.colMachineName.VisibleIndex = 0
    '
    'colAssetID
    '
    Me.colAssetID.Caption = "Asset #"
    Me.colAssetID.FieldName = "AssetID"
    Me.colAssetID.Name = "colAssetID"
    Me.colAssetID.TranslationName = "colAsset"
    Me.colAssetID.Visible = True
    Me.colAssetID.VisibleIndex = 0
    Me.colAssetID.Width = 73
    '
    'colMakeName
    '
    Me.colMakeName.Caption = "Make"
    Me.colMakeName.FieldName = "MakeName"
    Me.colMakeName.Name = "colMakeName"
    Me.colMakeName.TranslationName = "colMake"
    Me.colMakeName.Width = 102
    '
    'colModelName
    '
    Me.colModelName.Caption = "Model"
    Me.colModelName.FieldName = "ModelName"
    Me.colModelName.Name = "colModelName"
    Me.colModelName.TranslationName = "colModel"
    Me.colModelName.Width = 97
    '
    'colYear
    '
    Me.colYear.FieldName = "Year"
    Me.colYear.Name = "colYear"
    Me.colYear.TranslationName = "colYear"
    Me.colYear.Width = 43
    '
    'colArchived
    '
    Me.colArchived.Caption = "Archived"
    Me.colArchived.FieldName = "Archived"
    Me.colArchived.Name = "colArchived"
    Me.colArchived.TranslationName = "colOperated"
    Me.colArchived.Width = 66
    '
    'GridColumn2
    '
    Me.GridColumn2.Caption = "Rego"
    Me.GridColumn2.FieldName = "Rego"
    Me.GridColumn2.Name = "GridColumn2"
    Me.GridColumn2.OptionsColumn.AllowEdit = False
    Me.GridColumn2.Visible = True
    Me.GridColumn2.VisibleIndex = 1
    Me.GridColumn2.Width = 76
    '
    'GridColumn9
    '
    Me.GridColumn9.Caption = "Serial"
    Me.GridColumn9.FieldName = "Serial"
    Me.GridColumn9.Name = "GridColumn9"
    Me.GridColumn9.OptionsColumn.AllowEdit = False
    '
    'PopupMenuMachinesGrid
    '
    Me.PopupMenuMachinesGrid.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdEditMachine), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdDuplicateMachine), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdDeleteMachine), New DevExpress.XtraBars.LinkPersistInfo(Me.bsiGPSMachine, True), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdPrintQRCodeAssetID, True), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdPrintQTSelectedAsset)})
    Me.PopupMenuMachinesGrid.Manager = Me.BarManager1
    Me.PopupMenuMachinesGrid.Name = "PopupMenuMachinesGrid"
    '
    'Bar6
    '
    Me.Bar6.BarName = "Portofolio"
    Me.Bar6.DockCol = 0
    Me.Bar6.DockRow = 0
    Me.Bar6.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
    Me.Bar6.OptionsBar.AllowQuickCustomization = False
    Me.Bar6.OptionsBar.DisableClose = True
    Me.Bar6.OptionsBar.DisableCustomization = True
    Me.Bar6.OptionsBar.DrawDragBorder = False
    Me.Bar6.OptionsBar.UseWholeRow = True
    Me.Bar6.StandaloneBarDockControl = Me.StandaloneBarDockControl2
    Me.Bar6.Text = "Portofolio"
    '
    'ctrSupplierAssets
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.griAsset)
    Me.Controls.Add(Me.popupMachineFilter)
    Me.Controls.Add(Me.StandaloneBarDockControl2)
    Me.Controls.Add(Me.barDockControlLeft)
    Me.Controls.Add(Me.barDockControlRight)
    Me.Controls.Add(Me.barDockControlBottom)
    Me.Controls.Add(Me.barDockControlTop)
    Me.Name = "ctrSupplierAssets"
    Me.Size = New System.Drawing.Size(848, 626)
    CType(Me.popupMachineFilter, System.ComponentModel.ISupportInitialize).EndInit()
    Me.popupMachineFilter.ResumeLayout(False)
    Me.popupMachineFilter.PerformLayout()
    CType(Me.chkIncludeOutOfService.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.cboMachineType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemDateEdit2.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.griAsset, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.vwAssets, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PopupMenuMachinesGrid, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents griAsset As DevExpress.XtraGrid.GridControl
  Friend WithEvents vwAssets As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents colMachineName As Allocate365.Library.BaseGridColumn
  Friend WithEvents colAssetID As Allocate365.Library.BaseGridColumn
  Friend WithEvents colMakeName As Allocate365.Library.BaseGridColumn
  Friend WithEvents colModelName As Allocate365.Library.BaseGridColumn
  Friend WithEvents colYear As Allocate365.Library.BaseGridColumn
  Friend WithEvents colArchived As Allocate365.Library.BaseGridColumn
  Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
  Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
  Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
  Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
  Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
  Friend WithEvents PopupMenuMachinesGrid As DevExpress.XtraBars.PopupMenu
  Friend WithEvents bbiEditMachine As Allocate365.Library.BaseBarButtonItem
  Friend WithEvents bbiDeleteMachine As Allocate365.Library.BaseBarButtonItem
  Friend WithEvents bsiGPSMachine As DevExpress.XtraBars.BarSubItem
  Friend WithEvents bbiViewMovements As Allocate365.Library.BaseBarButtonItem
  Friend WithEvents bbiViewCurrentLocation As Allocate365.Library.BaseBarButtonItem
  Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
  Friend WithEvents RepositoryItemDateEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
  Friend WithEvents MachineToolBar As DevExpress.XtraBars.Bar
  Friend WithEvents cmdAddMachine As Allocate365.Library.BaseBarButtonItem
  Friend WithEvents cmdViewAllMachineLocations As Allocate365.Library.BaseBarButtonItem
  Friend WithEvents cmdExpandMachine As Allocate365.Library.BaseBarButtonItem
  Friend WithEvents cmdColapseMachine As Allocate365.Library.BaseBarButtonItem
  Friend WithEvents cmdFilterMachine As Allocate365.Library.BaseBarButtonItem
  Friend WithEvents StandaloneBarDockControl2 As DevExpress.XtraBars.StandaloneBarDockControl
  Friend WithEvents popupMachineFilter As DevExpress.XtraBars.PopupControlContainer
  Friend WithEvents cmdCancelFilterMachine As Allocate365.Library.BaseButton
  Friend WithEvents cmdOkFilterMachine As Allocate365.Library.BaseButton
  Friend WithEvents cboMachineType As DevExpress.XtraEditors.CheckedComboBoxEdit
  Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents cmdEditMachine As Allocate365.Library.BaseBarButtonItem
  Friend WithEvents cmdDeleteMachine As Allocate365.Library.BaseBarButtonItem
  Friend WithEvents cmdDuplicateMachine As Allocate365.Library.BaseBarButtonItem
  Friend WithEvents Bar6 As DevExpress.XtraBars.Bar
  Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents chkIncludeOutOfService As Allocate365.Library.BaseCheckEdit
  Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
  Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
  Friend WithEvents cmdPrintAllQR As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents cmdPrintQRCodeAssetID As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents cmdPrintQTSelectedAsset As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents cmdAssetRegisterLayout As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn

End Class
