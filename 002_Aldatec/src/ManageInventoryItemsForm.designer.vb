<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageInventoryItemsForm
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ManageInventoryItemsForm))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.bbiAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdScanInv = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.gcInventoryItem = New DevExpress.XtraGrid.GridControl()
        Me.gvInventoryItem = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colInventoryItemID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInventoryTypeID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colManufacturerID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMeasureUnitID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colActive = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTaxID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInventoryComments = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBarcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colManufacturerName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInventoryTypeDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMeasureUnitDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTaxDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBinLocation = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStockQuantity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMinimumQuantity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMaximumQuantity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReorderQuantity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTotalEstQty = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcInventoryItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvInventoryItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAdd, Me.bbiEdit, Me.DeleteBarButtonItem, Me.bbiDelete, Me.bbiRefresh, Me.cmdScanInv, Me.BarButtonItem1})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 9
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.FloatLocation = New System.Drawing.Point(430, 167)
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAdd), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEdit), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDelete), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefresh, True), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdScanInv, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem1, True)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'bbiAdd
        '
        Me.bbiAdd.Caption = "Add"
        Me.bbiAdd.Id = 0
        Me.bbiAdd.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.bbiAdd.Name = "bbiAdd"
        Me.bbiAdd.Tag = "SupplierMachines#Add"
        '
        'bbiEdit
        '
        Me.bbiEdit.Caption = "Edit"
        Me.bbiEdit.Enabled = False
        Me.bbiEdit.Id = 1
        Me.bbiEdit.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiEdit.Name = "bbiEdit"
        Me.bbiEdit.Tag = "SupplierMachines#Edit"
        '
        'bbiDelete
        '
        Me.bbiDelete.Caption = "Delete"
        Me.bbiDelete.Enabled = False
        Me.bbiDelete.Id = 3
        Me.bbiDelete.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiDelete.Name = "bbiDelete"
        Me.bbiDelete.Tag = "SupplierMachines#Delete"
        '
        'bbiRefresh
        '
        Me.bbiRefresh.Caption = "Refresh"
        Me.bbiRefresh.Id = 6
        Me.bbiRefresh.ImageOptions.Image = My.Resources.Resources.Refresh_16
        Me.bbiRefresh.Name = "bbiRefresh"
        '
        'cmdScanInv
        '
        Me.cmdScanInv.Caption = "Scan Inventory"
        Me.cmdScanInv.Id = 7
        Me.cmdScanInv.ImageOptions.Image = CType(resources.GetObject("cmdScanInv.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdScanInv.ImageOptions.LargeImage = CType(resources.GetObject("cmdScanInv.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.cmdScanInv.Name = "cmdScanInv"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Report"
        Me.BarButtonItem1.Id = 8
        Me.BarButtonItem1.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem1.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem1.Name = "BarButtonItem1"
        ToolTipItem1.Text = "Stock Take Listing"
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.BarButtonItem1.SuperTip = SuperToolTip1
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1237, 28)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 458)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1237, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 28)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 430)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1237, 28)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 430)
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Delete"
        Me.DeleteBarButtonItem.Id = 2
        Me.DeleteBarButtonItem.ImageOptions.Image = CType(resources.GetObject("DeleteBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        '
        'Bar1
        '
        Me.Bar1.BarName = "Main menu"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.FloatLocation = New System.Drawing.Point(430, 167)
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAdd), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEdit), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDelete)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Main menu"
        '
        'gcInventoryItem
        '
        Me.gcInventoryItem.AllowDrop = True
        Me.gcInventoryItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcInventoryItem.Location = New System.Drawing.Point(0, 28)
        Me.gcInventoryItem.MainView = Me.gvInventoryItem
        Me.gcInventoryItem.Name = "gcInventoryItem"
        Me.gcInventoryItem.Size = New System.Drawing.Size(1237, 383)
        Me.gcInventoryItem.TabIndex = 19
        Me.gcInventoryItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvInventoryItem})
        '
        'gvInventoryItem
        '
        Me.gvInventoryItem.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colInventoryItemID, Me.colCode, Me.colDescription, Me.colInventoryTypeID, Me.colManufacturerID, Me.colMeasureUnitID, Me.colActive, Me.colCost, Me.colTaxID, Me.colInventoryComments, Me.colBarcode, Me.colManufacturerName, Me.colInventoryTypeDescription, Me.colMeasureUnitDescription, Me.colTaxDescription, Me.colBinLocation, Me.colStockQuantity, Me.colMinimumQuantity, Me.colMaximumQuantity, Me.colReorderQuantity, Me.colTotalEstQty})
        Me.gvInventoryItem.GridControl = Me.gcInventoryItem
        Me.gvInventoryItem.Name = "gvInventoryItem"
        Me.gvInventoryItem.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvInventoryItem.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvInventoryItem.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvInventoryItem.OptionsBehavior.Editable = False
        Me.gvInventoryItem.OptionsCustomization.AllowSort = False
        Me.gvInventoryItem.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvInventoryItem.OptionsView.ColumnAutoWidth = False
        Me.gvInventoryItem.OptionsView.ShowGroupPanel = False
        Me.gvInventoryItem.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colDescription, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colInventoryItemID
        '
        Me.colInventoryItemID.Caption = "InventoryItemID"
        Me.colInventoryItemID.FieldName = "InventoryItemID"
        Me.colInventoryItemID.Name = "colInventoryItemID"
        Me.colInventoryItemID.Width = 90
        '
        'colCode
        '
        Me.colCode.Caption = "Code"
        Me.colCode.FieldName = "Code"
        Me.colCode.Name = "colCode"
        Me.colCode.Visible = True
        Me.colCode.VisibleIndex = 0
        Me.colCode.Width = 87
        '
        'colDescription
        '
        Me.colDescription.Caption = "Description"
        Me.colDescription.FieldName = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.Visible = True
        Me.colDescription.VisibleIndex = 1
        Me.colDescription.Width = 243
        '
        'colInventoryTypeID
        '
        Me.colInventoryTypeID.Caption = "InventoryTypeID"
        Me.colInventoryTypeID.FieldName = "InventoryTypeID"
        Me.colInventoryTypeID.Name = "colInventoryTypeID"
        Me.colInventoryTypeID.Width = 125
        '
        'colManufacturerID
        '
        Me.colManufacturerID.Caption = "Manufacturer ID"
        Me.colManufacturerID.FieldName = "ManufacturerID"
        Me.colManufacturerID.Name = "colManufacturerID"
        Me.colManufacturerID.Width = 123
        '
        'colMeasureUnitID
        '
        Me.colMeasureUnitID.Caption = "MeasureUnitID"
        Me.colMeasureUnitID.FieldName = "MeasureUnitID"
        Me.colMeasureUnitID.Name = "colMeasureUnitID"
        Me.colMeasureUnitID.Width = 80
        '
        'colActive
        '
        Me.colActive.Caption = "Active"
        Me.colActive.FieldName = "Active"
        Me.colActive.Name = "colActive"
        Me.colActive.Visible = True
        Me.colActive.VisibleIndex = 2
        '
        'colCost
        '
        Me.colCost.Caption = "Item Cost"
        Me.colCost.DisplayFormat.FormatString = "${0:n2}"
        Me.colCost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colCost.FieldName = "Cost"
        Me.colCost.Name = "colCost"
        Me.colCost.Visible = True
        Me.colCost.VisibleIndex = 4
        Me.colCost.Width = 106
        '
        'colTaxID
        '
        Me.colTaxID.Caption = "TaxID"
        Me.colTaxID.FieldName = "TaxID"
        Me.colTaxID.Name = "colTaxID"
        '
        'colInventoryComments
        '
        Me.colInventoryComments.Caption = "Comments"
        Me.colInventoryComments.FieldName = "InventoryComments"
        Me.colInventoryComments.Name = "colInventoryComments"
        Me.colInventoryComments.Visible = True
        Me.colInventoryComments.VisibleIndex = 9
        Me.colInventoryComments.Width = 164
        '
        'colBarcode
        '
        Me.colBarcode.Caption = "Barcode"
        Me.colBarcode.FieldName = "Barcode"
        Me.colBarcode.Name = "colBarcode"
        '
        'colManufacturerName
        '
        Me.colManufacturerName.Caption = "Manufacturer"
        Me.colManufacturerName.FieldName = "ManufacturerName"
        Me.colManufacturerName.Name = "colManufacturerName"
        Me.colManufacturerName.Visible = True
        Me.colManufacturerName.VisibleIndex = 8
        Me.colManufacturerName.Width = 120
        '
        'colInventoryTypeDescription
        '
        Me.colInventoryTypeDescription.Caption = "Inventory Type"
        Me.colInventoryTypeDescription.FieldName = "InventoryTypeDescription"
        Me.colInventoryTypeDescription.Name = "colInventoryTypeDescription"
        Me.colInventoryTypeDescription.Visible = True
        Me.colInventoryTypeDescription.VisibleIndex = 5
        Me.colInventoryTypeDescription.Width = 134
        '
        'colMeasureUnitDescription
        '
        Me.colMeasureUnitDescription.Caption = "Unit Of Measure"
        Me.colMeasureUnitDescription.FieldName = "MeasureUnitDescription"
        Me.colMeasureUnitDescription.Name = "colMeasureUnitDescription"
        Me.colMeasureUnitDescription.Visible = True
        Me.colMeasureUnitDescription.VisibleIndex = 6
        Me.colMeasureUnitDescription.Width = 151
        '
        'colTaxDescription
        '
        Me.colTaxDescription.Caption = "Tax"
        Me.colTaxDescription.FieldName = "TaxDescription"
        Me.colTaxDescription.Name = "colTaxDescription"
        Me.colTaxDescription.Visible = True
        Me.colTaxDescription.VisibleIndex = 7
        Me.colTaxDescription.Width = 80
        '
        'colBinLocation
        '
        Me.colBinLocation.Caption = "Bin Location"
        Me.colBinLocation.FieldName = "BinLocation"
        Me.colBinLocation.Name = "colBinLocation"
        '
        'colStockQuantity
        '
        Me.colStockQuantity.Caption = "Stock Qty"
        Me.colStockQuantity.FieldName = "StockQuantity"
        Me.colStockQuantity.Name = "colStockQuantity"
        Me.colStockQuantity.Visible = True
        Me.colStockQuantity.VisibleIndex = 3
        Me.colStockQuantity.Width = 100
        '
        'colMinimumQuantity
        '
        Me.colMinimumQuantity.Caption = "Minimum Qty"
        Me.colMinimumQuantity.FieldName = "MinimumQuantity"
        Me.colMinimumQuantity.Name = "colMinimumQuantity"
        Me.colMinimumQuantity.Width = 91
        '
        'colMaximumQuantity
        '
        Me.colMaximumQuantity.Caption = "Maximum Qty"
        Me.colMaximumQuantity.FieldName = "MaximumQuantity"
        Me.colMaximumQuantity.Name = "colMaximumQuantity"
        Me.colMaximumQuantity.Width = 95
        '
        'colReorderQuantity
        '
        Me.colReorderQuantity.Caption = "Reorder Qty"
        Me.colReorderQuantity.FieldName = "ReorderQuantity"
        Me.colReorderQuantity.Name = "colReorderQuantity"
        Me.colReorderQuantity.Width = 90
        '
        'colTotalEstQty
        '
        Me.colTotalEstQty.Caption = "TotalEstQty"
        Me.colTotalEstQty.FieldName = "TotalEstQty"
        Me.colTotalEstQty.Name = "colTotalEstQty"
        '
        'btnClose
        '
        Me.btnClose.AccessibleDescription = "Close"
        Me.btnClose.AccessibleName = "Close"
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(581, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 30)
        Me.btnClose.TabIndex = 24
        Me.btnClose.Text = "&Close"
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.btnClose)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 411)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1237, 47)
        Me.PanelControl2.TabIndex = 37
        '
        'ManageInventoryItemsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1237, 458)
        Me.Controls.Add(Me.gcInventoryItem)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.ShowIcon = False
        Me.Name = "ManageInventoryItemsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Inventory Items"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcInventoryItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvInventoryItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents bbiAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents gcInventoryItem As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvInventoryItem As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colInventoryItemID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bbiRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colInventoryTypeID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colManufacturerID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMeasureUnitID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colActive As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTaxID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colInventoryComments As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBarcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colManufacturerName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colInventoryTypeDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMeasureUnitDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTaxDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBinLocation As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStockQuantity As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMinimumQuantity As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMaximumQuantity As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReorderQuantity As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTotalEstQty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdScanInv As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl

End Class
