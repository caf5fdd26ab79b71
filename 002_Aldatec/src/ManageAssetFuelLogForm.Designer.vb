<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageAssetFuelLogForm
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
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.bbiAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdImport = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.gcFuelLog = New DevExpress.XtraGrid.GridControl()
        Me.gvFuelLog = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colAssetFuelLogID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMachineName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAssetName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFuelDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLastReading = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCurrentReading = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReadingCalc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLitres = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTotalCost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFuelBrandName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFuelTypeName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcFuelLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvFuelLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.FloatLocation = New System.Drawing.Point(430, 167)
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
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
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAdd, Me.bbiEdit, Me.DeleteBarButtonItem, Me.bbiDelete, Me.BarButtonItem1, Me.bbiRefresh, Me.cmdImport})
        Me.BarManager1.MainMenu = Me.Bar1
        Me.BarManager1.MaxItemId = 9
        '
        'Bar1
        '
        Me.Bar1.BarName = "Main menu"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.FloatLocation = New System.Drawing.Point(430, 167)
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAdd), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEdit), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDelete), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefresh, True), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdImport, True)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Main menu"
        '
        'bbiAdd
        '
        Me.bbiAdd.Caption = "Add"
        Me.bbiAdd.Id = 0
        Me.bbiAdd.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.bbiAdd.Name = "bbiAdd"
        '
        'bbiEdit
        '
        Me.bbiEdit.Caption = "Edit"
        Me.bbiEdit.Enabled = False
        Me.bbiEdit.Id = 1
        Me.bbiEdit.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiEdit.Name = "bbiEdit"
        '
        'bbiDelete
        '
        Me.bbiDelete.Caption = "Delete"
        Me.bbiDelete.Enabled = False
        Me.bbiDelete.Id = 3
        Me.bbiDelete.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiDelete.Name = "bbiDelete"
        '
        'bbiRefresh
        '
        Me.bbiRefresh.Caption = "Refresh"
        Me.bbiRefresh.Id = 7
        Me.bbiRefresh.ImageOptions.Image = My.Resources.Resources.Refresh_16
        Me.bbiRefresh.Name = "bbiRefresh"
        '
        'cmdImport
        '
        Me.cmdImport.Caption = "Import"
        Me.cmdImport.Id = 8
        Me.cmdImport.Name = "cmdImport"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(745, 39)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 428)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(745, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 39)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 389)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(745, 39)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 389)
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Delete"
        Me.DeleteBarButtonItem.Id = 2
        Me.DeleteBarButtonItem.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 5
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'btnClose
        '
        Me.btnClose.AccessibleDescription = "Close"
        Me.btnClose.AccessibleName = "Close"
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(335, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 30)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "&Close"
        '
        'gcFuelLog
        '
        Me.gcFuelLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcFuelLog.Location = New System.Drawing.Point(0, 39)
        Me.gcFuelLog.MainView = Me.gvFuelLog
        Me.gcFuelLog.MenuManager = Me.BarManager1
        Me.gcFuelLog.Name = "gcFuelLog"
        Me.gcFuelLog.Size = New System.Drawing.Size(745, 342)
        Me.gcFuelLog.TabIndex = 6
        Me.gcFuelLog.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFuelLog})
        '
        'gvFuelLog
        '
        Me.gvFuelLog.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colAssetFuelLogID, Me.colMachineName, Me.colAssetName, Me.colFuelDate, Me.colLastReading, Me.colCurrentReading, Me.colReadingCalc, Me.colLitres, Me.colTotalCost, Me.colFuelBrandName, Me.colFuelTypeName})
        Me.gvFuelLog.GridControl = Me.gcFuelLog
        Me.gvFuelLog.GroupCount = 2
        Me.gvFuelLog.Name = "gvFuelLog"
        Me.gvFuelLog.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvFuelLog.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvFuelLog.OptionsBehavior.AutoExpandAllGroups = True
        Me.gvFuelLog.OptionsBehavior.Editable = False
        Me.gvFuelLog.OptionsBehavior.ReadOnly = True
        Me.gvFuelLog.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvFuelLog.OptionsView.ColumnAutoWidth = False
        Me.gvFuelLog.OptionsView.ShowGroupPanel = False
        Me.gvFuelLog.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colMachineName, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colAssetName, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colAssetFuelLogID
        '
        Me.colAssetFuelLogID.Caption = "AssetFuelLogID"
        Me.colAssetFuelLogID.FieldName = "AssetFuelLogID"
        Me.colAssetFuelLogID.Name = "colAssetFuelLogID"
        '
        'colMachineName
        '
        Me.colMachineName.Caption = "Asset Type"
        Me.colMachineName.FieldName = "MachineName"
        Me.colMachineName.Name = "colMachineName"
        '
        'colAssetName
        '
        Me.colAssetName.Caption = "Asset"
        Me.colAssetName.FieldName = "AssetName"
        Me.colAssetName.Name = "colAssetName"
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
        Me.colFuelDate.Width = 119
        '
        'colLastReading
        '
        Me.colLastReading.Caption = "Last Reading"
        Me.colLastReading.FieldName = "LastReading"
        Me.colLastReading.Name = "colLastReading"
        Me.colLastReading.Visible = True
        Me.colLastReading.VisibleIndex = 1
        Me.colLastReading.Width = 80
        '
        'colCurrentReading
        '
        Me.colCurrentReading.Caption = "Current Reading"
        Me.colCurrentReading.FieldName = "CurrentReading"
        Me.colCurrentReading.Name = "colCurrentReading"
        Me.colCurrentReading.Visible = True
        Me.colCurrentReading.VisibleIndex = 2
        Me.colCurrentReading.Width = 89
        '
        'colReadingCalc
        '
        Me.colReadingCalc.Caption = "Hrs/Kms"
        Me.colReadingCalc.FieldName = "ReadingCalc"
        Me.colReadingCalc.Name = "colReadingCalc"
        Me.colReadingCalc.Visible = True
        Me.colReadingCalc.VisibleIndex = 3
        Me.colReadingCalc.Width = 79
        '
        'colLitres
        '
        Me.colLitres.Caption = "Litres"
        Me.colLitres.FieldName = "Litres"
        Me.colLitres.Name = "colLitres"
        Me.colLitres.Visible = True
        Me.colLitres.VisibleIndex = 4
        Me.colLitres.Width = 66
        '
        'colTotalCost
        '
        Me.colTotalCost.Caption = "Total Cost"
        Me.colTotalCost.FieldName = "TotalCost"
        Me.colTotalCost.Name = "colTotalCost"
        Me.colTotalCost.Visible = True
        Me.colTotalCost.VisibleIndex = 5
        Me.colTotalCost.Width = 79
        '
        'colFuelBrandName
        '
        Me.colFuelBrandName.Caption = "Fuel Brand"
        Me.colFuelBrandName.FieldName = "FuelBrandName"
        Me.colFuelBrandName.Name = "colFuelBrandName"
        Me.colFuelBrandName.Visible = True
        Me.colFuelBrandName.VisibleIndex = 6
        Me.colFuelBrandName.Width = 125
        '
        'colFuelTypeName
        '
        Me.colFuelTypeName.Caption = "Fuel Type"
        Me.colFuelTypeName.FieldName = "FuelTypeName"
        Me.colFuelTypeName.Name = "colFuelTypeName"
        Me.colFuelTypeName.Visible = True
        Me.colFuelTypeName.VisibleIndex = 7
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.btnClose)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 381)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(745, 47)
        Me.PanelControl2.TabIndex = 11
        '
        'ManageAssetFuelLogForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(745, 428)
        Me.Controls.Add(Me.gcFuelLog)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.ShowIcon = False
        Me.Name = "ManageAssetFuelLogForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Asset Fuel Log"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcFuelLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvFuelLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents bbiAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bbiRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcFuelLog As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvFuelLog As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colAssetFuelLogID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFuelDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLastReading As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCurrentReading As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReadingCalc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLitres As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTotalCost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFuelBrandName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMachineName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAssetName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFuelTypeName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
End Class
