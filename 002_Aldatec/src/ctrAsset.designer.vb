<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrAsset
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
Dim IndicatorState1 As DevExpress.XtraGauges.Core.Model.IndicatorState = New DevExpress.XtraGauges.Core.Model.IndicatorState()
Dim IndicatorState2 As DevExpress.XtraGauges.Core.Model.IndicatorState = New DevExpress.XtraGauges.Core.Model.IndicatorState()
Dim IndicatorState3 As DevExpress.XtraGauges.Core.Model.IndicatorState = New DevExpress.XtraGauges.Core.Model.IndicatorState()
Dim IndicatorState4 As DevExpress.XtraGauges.Core.Model.IndicatorState = New DevExpress.XtraGauges.Core.Model.IndicatorState()
Dim IndicatorState5 As DevExpress.XtraGauges.Core.Model.IndicatorState = New DevExpress.XtraGauges.Core.Model.IndicatorState()
Dim IndicatorState6 As DevExpress.XtraGauges.Core.Model.IndicatorState = New DevExpress.XtraGauges.Core.Model.IndicatorState()
Dim IndicatorState7 As DevExpress.XtraGauges.Core.Model.IndicatorState = New DevExpress.XtraGauges.Core.Model.IndicatorState()
Dim IndicatorState8 As DevExpress.XtraGauges.Core.Model.IndicatorState = New DevExpress.XtraGauges.Core.Model.IndicatorState()
Dim IndicatorState9 As DevExpress.XtraGauges.Core.Model.IndicatorState = New DevExpress.XtraGauges.Core.Model.IndicatorState()
Dim IndicatorState10 As DevExpress.XtraGauges.Core.Model.IndicatorState = New DevExpress.XtraGauges.Core.Model.IndicatorState()
Dim IndicatorState11 As DevExpress.XtraGauges.Core.Model.IndicatorState = New DevExpress.XtraGauges.Core.Model.IndicatorState()
Dim IndicatorState12 As DevExpress.XtraGauges.Core.Model.IndicatorState = New DevExpress.XtraGauges.Core.Model.IndicatorState()
Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
Me.Bar1 = New DevExpress.XtraBars.Bar()
Me.bbiAssetAdd = New DevExpress.XtraBars.BarButtonItem()
Me.bbiAssetEdit = New DevExpress.XtraBars.BarButtonItem()
Me.bbiAssetDelete = New DevExpress.XtraBars.BarButtonItem()
Me.bbiAssetRefresh = New DevExpress.XtraBars.BarButtonItem()
Me.bbiASExpandAll = New DevExpress.XtraBars.BarButtonItem()
Me.bbiASCollapseAll = New DevExpress.XtraBars.BarButtonItem()
Me.cmdFilterAssetType = New DevExpress.XtraBars.BarButtonItem()
Me.popUpFilterAssetType = New DevExpress.XtraBars.PopupControlContainer(Me.components)
Me.lstAssetType = New DevExpress.XtraEditors.CheckedListBoxControl()
Me.PanelControl9 = New DevExpress.XtraEditors.PanelControl()
Me.chkSelectAllAssetType = New DevExpress.XtraEditors.CheckEdit()
Me.cmdFilterAssetTypeOK = New DevExpress.XtraEditors.SimpleButton()
Me.cmdFilterAssetTypeCancel = New DevExpress.XtraEditors.SimpleButton()
Me.StandaloneBarDockControl2 = New DevExpress.XtraBars.StandaloneBarDockControl()
Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
Me.bbiAssetPrint = New DevExpress.XtraBars.BarButtonItem()
Me.bbiRefreshDumpSites = New DevExpress.XtraBars.BarButtonItem()
Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
Me.RepositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
Me.griList = New DevExpress.XtraGrid.GridControl()
Me.vwList = New DevExpress.XtraGrid.Views.Grid.GridView()
Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
Me.RepositoryItemImageComboBox2 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
Me.Bar2 = New DevExpress.XtraBars.Bar()
Me.StateIndicatorGauge1 = New DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorGauge()
Me.StateIndicatorComponent1 = New DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorComponent()
Me.StateIndicatorGauge2 = New DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorGauge()
Me.StateIndicatorComponent2 = New DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorComponent()
Me.GaugeControl1 = New DevExpress.XtraGauges.Win.GaugeControl()
Me.StateIndicatorGauge3 = New DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorGauge()
Me.StateIndicatorComponent3 = New DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorComponent()
CType(Me.BarManager1,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.popUpFilterAssetType,System.ComponentModel.ISupportInitialize).BeginInit
Me.popUpFilterAssetType.SuspendLayout
CType(Me.lstAssetType,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.PanelControl9,System.ComponentModel.ISupportInitialize).BeginInit
Me.PanelControl9.SuspendLayout
CType(Me.chkSelectAllAssetType.Properties,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.RepositoryItemTextEdit1,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.RepositoryItemComboBox1,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.RepositoryItemProgressBar1,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.griList,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.vwList,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.RepositoryItemImageComboBox2,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.StateIndicatorGauge1,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.StateIndicatorComponent1,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.StateIndicatorGauge2,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.StateIndicatorComponent2,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.StateIndicatorGauge3,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.StateIndicatorComponent3,System.ComponentModel.ISupportInitialize).BeginInit
Me.SuspendLayout
'
'BarManager1
'
Me.BarManager1.AllowCustomization = false
Me.BarManager1.AllowQuickCustomization = false
Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
Me.BarManager1.DockControls.Add(Me.barDockControlTop)
Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
Me.BarManager1.DockControls.Add(Me.barDockControlRight)
Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl2)
Me.BarManager1.Form = Me
Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAssetRefresh, Me.bbiAssetPrint, Me.bbiASExpandAll, Me.bbiASCollapseAll, Me.bbiRefreshDumpSites, Me.bbiAssetAdd, Me.bbiAssetEdit, Me.bbiAssetDelete, Me.cmdFilterAssetType})
Me.BarManager1.MaxItemId = 69
Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1, Me.RepositoryItemComboBox1, Me.RepositoryItemProgressBar1})
'
'Bar1
'
Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.Bar1.BarAppearance.Normal.Options.UseFont = true
Me.Bar1.BarName = "Custom 2"
Me.Bar1.DockCol = 0
Me.Bar1.DockRow = 0
Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
Me.Bar1.FloatLocation = New System.Drawing.Point(207, 384)
Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAssetAdd), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAssetEdit), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAssetDelete), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAssetRefresh, true), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiASExpandAll, true), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiASCollapseAll), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdFilterAssetType)})
Me.Bar1.OptionsBar.AllowQuickCustomization = false
Me.Bar1.OptionsBar.DisableClose = true
Me.Bar1.OptionsBar.DisableCustomization = true
Me.Bar1.OptionsBar.DrawDragBorder = false
Me.Bar1.OptionsBar.UseWholeRow = true
Me.Bar1.StandaloneBarDockControl = Me.StandaloneBarDockControl2
Me.Bar1.Text = "Available Suppliers"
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
'bbiAssetRefresh
'
Me.bbiAssetRefresh.Caption = "Refresh"
Me.bbiAssetRefresh.Id = 3
Me.bbiAssetRefresh.ImageOptions.Image = My.Resources.Resources.Refresh_16
Me.bbiAssetRefresh.Name = "bbiAssetRefresh"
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
'cmdFilterAssetType
'
Me.cmdFilterAssetType.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
Me.cmdFilterAssetType.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
Me.cmdFilterAssetType.Caption = "Filter"
Me.cmdFilterAssetType.DropDownControl = Me.popUpFilterAssetType
Me.cmdFilterAssetType.Id = 68
Me.cmdFilterAssetType.ImageOptions.Image = My.Resources.Resources.Filter_16px
Me.cmdFilterAssetType.Name = "cmdFilterAssetType"
'
'popUpFilterAssetType
'
Me.popUpFilterAssetType.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
Me.popUpFilterAssetType.Controls.Add(Me.lstAssetType)
Me.popUpFilterAssetType.Controls.Add(Me.PanelControl9)
Me.popUpFilterAssetType.Location = New System.Drawing.Point(659, 167)
Me.popUpFilterAssetType.Manager = Me.BarManager1
Me.popUpFilterAssetType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
Me.popUpFilterAssetType.Name = "popUpFilterAssetType"
Me.popUpFilterAssetType.Size = New System.Drawing.Size(214, 370)
Me.popUpFilterAssetType.TabIndex = 74
Me.popUpFilterAssetType.Visible = false
'
'lstAssetType
'
Me.lstAssetType.CheckOnClick = true
Me.lstAssetType.Dock = System.Windows.Forms.DockStyle.Fill
Me.lstAssetType.Location = New System.Drawing.Point(0, 0)
Me.lstAssetType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
Me.lstAssetType.Name = "lstAssetType"
Me.lstAssetType.Size = New System.Drawing.Size(214, 338)
Me.lstAssetType.TabIndex = 0
'
'PanelControl9
'
Me.PanelControl9.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
Me.PanelControl9.Controls.Add(Me.chkSelectAllAssetType)
Me.PanelControl9.Controls.Add(Me.cmdFilterAssetTypeOK)
Me.PanelControl9.Controls.Add(Me.cmdFilterAssetTypeCancel)
Me.PanelControl9.Dock = System.Windows.Forms.DockStyle.Bottom
Me.PanelControl9.Location = New System.Drawing.Point(0, 338)
Me.PanelControl9.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
Me.PanelControl9.Name = "PanelControl9"
Me.PanelControl9.Size = New System.Drawing.Size(214, 32)
Me.PanelControl9.TabIndex = 1
'
'chkSelectAllAssetType
'
Me.chkSelectAllAssetType.EditValue = true
Me.chkSelectAllAssetType.Location = New System.Drawing.Point(2, 8)
Me.chkSelectAllAssetType.Margin = New System.Windows.Forms.Padding(2)
Me.chkSelectAllAssetType.Name = "chkSelectAllAssetType"
Me.chkSelectAllAssetType.Properties.Caption = "Select All"
Me.chkSelectAllAssetType.Size = New System.Drawing.Size(69, 20)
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
'StandaloneBarDockControl2
'
Me.StandaloneBarDockControl2.CausesValidation = false
Me.StandaloneBarDockControl2.Dock = System.Windows.Forms.DockStyle.Top
Me.StandaloneBarDockControl2.Location = New System.Drawing.Point(0, 0)
Me.StandaloneBarDockControl2.Manager = Me.BarManager1
Me.StandaloneBarDockControl2.Name = "StandaloneBarDockControl2"
Me.StandaloneBarDockControl2.Size = New System.Drawing.Size(894, 28)
Me.StandaloneBarDockControl2.Text = "StandaloneBarDockControl2"
'
'barDockControlTop
'
Me.barDockControlTop.CausesValidation = false
Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
Me.barDockControlTop.Manager = Me.BarManager1
Me.barDockControlTop.Size = New System.Drawing.Size(894, 0)
'
'barDockControlBottom
'
Me.barDockControlBottom.CausesValidation = false
Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
Me.barDockControlBottom.Location = New System.Drawing.Point(0, 436)
Me.barDockControlBottom.Manager = Me.BarManager1
Me.barDockControlBottom.Size = New System.Drawing.Size(894, 0)
'
'barDockControlLeft
'
Me.barDockControlLeft.CausesValidation = false
Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
Me.barDockControlLeft.Manager = Me.BarManager1
Me.barDockControlLeft.Size = New System.Drawing.Size(0, 436)
'
'barDockControlRight
'
Me.barDockControlRight.CausesValidation = false
Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
Me.barDockControlRight.Location = New System.Drawing.Point(894, 0)
Me.barDockControlRight.Manager = Me.BarManager1
Me.barDockControlRight.Size = New System.Drawing.Size(0, 436)
'
'bbiAssetPrint
'
Me.bbiAssetPrint.Caption = "Print"
Me.bbiAssetPrint.Id = 4
Me.bbiAssetPrint.ImageOptions.Image = My.Resources.Resources.Print_16px
Me.bbiAssetPrint.Name = "bbiAssetPrint"
'
'bbiRefreshDumpSites
'
Me.bbiRefreshDumpSites.Caption = "Refresh"
Me.bbiRefreshDumpSites.Id = 58
Me.bbiRefreshDumpSites.ImageOptions.Image = My.Resources.Resources.Refresh_16
Me.bbiRefreshDumpSites.Name = "bbiRefreshDumpSites"
'
'RepositoryItemTextEdit1
'
Me.RepositoryItemTextEdit1.AutoHeight = false
Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
'
'RepositoryItemComboBox1
'
Me.RepositoryItemComboBox1.AutoHeight = false
Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
'
'RepositoryItemProgressBar1
'
Me.RepositoryItemProgressBar1.Name = "RepositoryItemProgressBar1"
Me.RepositoryItemProgressBar1.Step = 1
'
'griList
'
Me.griList.Dock = System.Windows.Forms.DockStyle.Fill
Me.griList.Location = New System.Drawing.Point(0, 28)
Me.griList.MainView = Me.vwList
Me.griList.Name = "griList"
Me.griList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemImageComboBox2})
Me.griList.Size = New System.Drawing.Size(894, 408)
Me.griList.TabIndex = 66
Me.griList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwList})
'
'vwList
'
Me.vwList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3})
Me.vwList.GridControl = Me.griList
Me.vwList.GroupCount = 1
Me.vwList.GroupFormat = "{1} {2}"
Me.vwList.Name = "vwList"
Me.vwList.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
Me.vwList.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
Me.vwList.OptionsBehavior.AutoExpandAllGroups = true
Me.vwList.OptionsBehavior.Editable = false
Me.vwList.OptionsMenu.EnableColumnMenu = false
Me.vwList.OptionsSelection.EnableAppearanceFocusedCell = false
Me.vwList.OptionsView.ShowGroupPanel = false
Me.vwList.OptionsView.ShowIndicator = false
Me.vwList.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn1, DevExpress.Data.ColumnSortOrder.Ascending)})
'
'GridColumn1
'
Me.GridColumn1.Caption = "Asset Type"
Me.GridColumn1.FieldName = "MachineName"
Me.GridColumn1.Name = "GridColumn1"
Me.GridColumn1.OptionsColumn.AllowEdit = false
Me.GridColumn1.Visible = true
Me.GridColumn1.VisibleIndex = 0
'
'GridColumn2
'
Me.GridColumn2.Caption = "Asset"
Me.GridColumn2.FieldName = "DisplayName"
Me.GridColumn2.Name = "GridColumn2"
Me.GridColumn2.OptionsColumn.AllowEdit = false
Me.GridColumn2.Visible = true
Me.GridColumn2.VisibleIndex = 1
Me.GridColumn2.Width = 842
'
'GridColumn3
'
Me.GridColumn3.AppearanceCell.Options.UseTextOptions = true
Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = true
Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
Me.GridColumn3.Caption = "Status"
Me.GridColumn3.FieldName = "HealthStatus"
Me.GridColumn3.Name = "GridColumn3"
Me.GridColumn3.OptionsColumn.AllowEdit = false
Me.GridColumn3.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
Me.GridColumn3.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
Me.GridColumn3.OptionsColumn.FixedWidth = true
Me.GridColumn3.OptionsFilter.AllowAutoFilter = false
Me.GridColumn3.OptionsFilter.AllowFilter = false
Me.GridColumn3.Visible = true
Me.GridColumn3.VisibleIndex = 0
Me.GridColumn3.Width = 45
'
'RepositoryItemImageComboBox2
'
Me.RepositoryItemImageComboBox2.AutoHeight = false
Me.RepositoryItemImageComboBox2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
Me.RepositoryItemImageComboBox2.Name = "RepositoryItemImageComboBox2"
'
'Bar2
'
Me.Bar2.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.Bar2.BarAppearance.Normal.Options.UseFont = true
Me.Bar2.BarName = "Custom 2"
Me.Bar2.DockCol = 0
Me.Bar2.DockRow = 0
Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
Me.Bar2.FloatLocation = New System.Drawing.Point(207, 384)
Me.Bar2.OptionsBar.AllowQuickCustomization = false
Me.Bar2.OptionsBar.DisableClose = true
Me.Bar2.OptionsBar.DisableCustomization = true
Me.Bar2.OptionsBar.DrawDragBorder = false
Me.Bar2.OptionsBar.UseWholeRow = true
Me.Bar2.Text = "Available Suppliers"
'
'StateIndicatorGauge1
'
Me.StateIndicatorGauge1.Bounds = New System.Drawing.Rectangle(-39, 2, 227, 239)
Me.StateIndicatorGauge1.Indicators.AddRange(New DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorComponent() {Me.StateIndicatorComponent1})
Me.StateIndicatorGauge1.Name = "StateIndicatorGauge1"
'
'StateIndicatorComponent1
'
Me.StateIndicatorComponent1.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(124!, 124!)
Me.StateIndicatorComponent1.Name = "stateIndicatorComponent4"
Me.StateIndicatorComponent1.Size = New System.Drawing.SizeF(100!, 200!)
Me.StateIndicatorComponent1.StateIndex = 3
IndicatorState1.Name = "State1"
IndicatorState1.ShapeType = CType(20, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
IndicatorState2.Name = "State2"
IndicatorState2.ShapeType = CType(21, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
IndicatorState3.Name = "State3"
IndicatorState3.ShapeType = CType(22, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
IndicatorState4.Name = "State4"
IndicatorState4.ShapeType = CType(23, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
Me.StateIndicatorComponent1.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {IndicatorState1, IndicatorState2, IndicatorState3, IndicatorState4})
'
'StateIndicatorGauge2
'
Me.StateIndicatorGauge2.Bounds = New System.Drawing.Rectangle(-39, 2, 227, 239)
Me.StateIndicatorGauge2.Indicators.AddRange(New DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorComponent() {Me.StateIndicatorComponent2})
Me.StateIndicatorGauge2.Name = "StateIndicatorGauge2"
'
'StateIndicatorComponent2
'
Me.StateIndicatorComponent2.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(124!, 124!)
Me.StateIndicatorComponent2.Name = "stateIndicatorComponent4"
Me.StateIndicatorComponent2.Size = New System.Drawing.SizeF(100!, 200!)
Me.StateIndicatorComponent2.StateIndex = 3
IndicatorState5.Name = "State1"
IndicatorState5.ShapeType = CType(20, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
IndicatorState6.Name = "State2"
IndicatorState6.ShapeType = CType(21, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
IndicatorState7.Name = "State3"
IndicatorState7.ShapeType = CType(22, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
IndicatorState8.Name = "State4"
IndicatorState8.ShapeType = CType(23, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
Me.StateIndicatorComponent2.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {IndicatorState5, IndicatorState6, IndicatorState7, IndicatorState8})
'
'GaugeControl1
'
Me.GaugeControl1.AutoLayout = false
Me.GaugeControl1.Gauges.AddRange(New DevExpress.XtraGauges.Base.IGauge() {Me.StateIndicatorGauge3})
Me.GaugeControl1.Location = New System.Drawing.Point(344, 114)
Me.GaugeControl1.Name = "GaugeControl1"
Me.GaugeControl1.Size = New System.Drawing.Size(35, 22)
Me.GaugeControl1.TabIndex = 80
Me.GaugeControl1.Visible = false
'
'StateIndicatorGauge3
'
Me.StateIndicatorGauge3.Bounds = New System.Drawing.Rectangle(1, -1, 30, 21)
Me.StateIndicatorGauge3.Indicators.AddRange(New DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorComponent() {Me.StateIndicatorComponent3})
Me.StateIndicatorGauge3.Name = "StateIndicatorGauge3"
'
'StateIndicatorComponent3
'
Me.StateIndicatorComponent3.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(124!, 124!)
Me.StateIndicatorComponent3.Name = "stateIndicatorComponent1"
Me.StateIndicatorComponent3.Size = New System.Drawing.SizeF(250!, 250!)
Me.StateIndicatorComponent3.StateIndex = 0
IndicatorState9.Name = "State1"
IndicatorState9.ShapeType = DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType.ElectricLight1
IndicatorState10.Name = "State2"
IndicatorState10.ShapeType = DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType.ElectricLight2
IndicatorState11.Name = "State3"
IndicatorState11.ShapeType = DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType.ElectricLight3
IndicatorState12.Name = "State4"
IndicatorState12.ShapeType = DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType.ElectricLight4
Me.StateIndicatorComponent3.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {IndicatorState9, IndicatorState10, IndicatorState11, IndicatorState12})
'
'ctrAsset
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.Controls.Add(Me.griList)
Me.Controls.Add(Me.GaugeControl1)
Me.Controls.Add(Me.popUpFilterAssetType)
Me.Controls.Add(Me.StandaloneBarDockControl2)
Me.Controls.Add(Me.barDockControlLeft)
Me.Controls.Add(Me.barDockControlRight)
Me.Controls.Add(Me.barDockControlBottom)
Me.Controls.Add(Me.barDockControlTop)
Me.Name = "ctrAsset"
Me.Size = New System.Drawing.Size(894, 436)
CType(Me.BarManager1,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.popUpFilterAssetType,System.ComponentModel.ISupportInitialize).EndInit
Me.popUpFilterAssetType.ResumeLayout(false)
CType(Me.lstAssetType,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.PanelControl9,System.ComponentModel.ISupportInitialize).EndInit
Me.PanelControl9.ResumeLayout(false)
CType(Me.chkSelectAllAssetType.Properties,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.RepositoryItemTextEdit1,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.RepositoryItemComboBox1,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.RepositoryItemProgressBar1,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.griList,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.vwList,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.RepositoryItemImageComboBox2,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.StateIndicatorGauge1,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.StateIndicatorComponent1,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.StateIndicatorGauge2,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.StateIndicatorComponent2,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.StateIndicatorGauge3,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.StateIndicatorComponent3,System.ComponentModel.ISupportInitialize).EndInit
Me.ResumeLayout(false)
Me.PerformLayout

End Sub
    Friend WithEvents dtNoteFilter As DevExpress.XtraEditors.DateEdit
    Friend WithEvents BaseLabel1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents imageAlert As DevExpress.Utils.ImageCollection
    Friend WithEvents AlertControl1 As DevExpress.XtraBars.Alerter.AlertControl
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents spRefreshSecond As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents bbiEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents griList As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemImageComboBox2 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents BarDockControl3 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager2 As DevExpress.XtraBars.BarManager
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl4 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents bbiAssetAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAssetEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAssetDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAssetRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAssetPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiASExpandAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiASCollapseAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdFilterAssetType As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents StandaloneBarDockControl2 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents RepositoryItemProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents bbiRefreshDumpSites As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents popUpFilterAssetType As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents lstAssetType As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents PanelControl9 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents chkSelectAllAssetType As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdFilterAssetTypeOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdFilterAssetTypeCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents StateIndicatorGauge1 As DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorGauge
    Private WithEvents StateIndicatorComponent1 As DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorComponent
    Friend WithEvents GaugeControl1 As DevExpress.XtraGauges.Win.GaugeControl
    Friend WithEvents StateIndicatorGauge3 As DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorGauge
    Private WithEvents StateIndicatorComponent3 As DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorComponent
    Friend WithEvents StateIndicatorGauge2 As DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorGauge
    Private WithEvents StateIndicatorComponent2 As DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorComponent
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
End Class
