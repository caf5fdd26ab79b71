<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrJobInventory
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.bbiAddJobInventory = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditJobInventory = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteJobInventory = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshJobInventorys = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.gridMain = New DevExpress.XtraGrid.GridControl()
        Me.vwMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colJobInventoryID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStore = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colUOM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEstQty = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEstTotal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colActualQty = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colActualTotal = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAddJobInventory, Me.bbiEditJobInventory, Me.bbiDeleteJobInventory, Me.bbiRefreshJobInventorys})
        Me.BarManager1.MaxItemId = 4
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAddJobInventory), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEditJobInventory), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDeleteJobInventory), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefreshJobInventorys, True)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'bbiAddJobInventory
        '
        Me.bbiAddJobInventory.Caption = "Add"
        Me.bbiAddJobInventory.Id = 0
        Me.bbiAddJobInventory.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.bbiAddJobInventory.Name = "bbiAddJobInventory"
        Me.bbiAddJobInventory.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiEditJobInventory
        '
        Me.bbiEditJobInventory.Caption = "Edit"
        Me.bbiEditJobInventory.Id = 1
        Me.bbiEditJobInventory.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiEditJobInventory.Name = "bbiEditJobInventory"
        Me.bbiEditJobInventory.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiDeleteJobInventory
        '
        Me.bbiDeleteJobInventory.Caption = "Delete"
        Me.bbiDeleteJobInventory.Id = 2
        Me.bbiDeleteJobInventory.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiDeleteJobInventory.Name = "bbiDeleteJobInventory"
        Me.bbiDeleteJobInventory.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiRefreshJobInventorys
        '
        Me.bbiRefreshJobInventorys.Caption = "Refresh"
        Me.bbiRefreshJobInventorys.Id = 3
        Me.bbiRefreshJobInventorys.ImageOptions.Image = My.Resources.Resources.Refresh_16
        Me.bbiRefreshJobInventorys.Name = "bbiRefreshJobInventorys"
        Me.bbiRefreshJobInventorys.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(700, 31)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 300)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(700, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 31)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 269)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(700, 31)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 269)
        '
        'gridMain
        '
        Me.gridMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridMain.Location = New System.Drawing.Point(0, 31)
        Me.gridMain.MainView = Me.vwMain
        Me.gridMain.MenuManager = Me.BarManager1
        Me.gridMain.Name = "gridMain"
        Me.gridMain.Size = New System.Drawing.Size(700, 269)
        Me.gridMain.TabIndex = 0
        Me.gridMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwMain})
        '
        'vwMain
        '
        Me.vwMain.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colJobInventoryID, Me.colCode, Me.colDescription, Me.colStore, Me.colUOM, Me.colEstQty, Me.colEstTotal, Me.colActualQty, Me.colActualTotal})
        Me.vwMain.GridControl = Me.gridMain
        Me.vwMain.Name = "vwMain"
        Me.vwMain.OptionsBehavior.Editable = False
        Me.vwMain.OptionsView.ShowGroupPanel = False
        '
        'colJobInventoryID
        '
        Me.colJobInventoryID.Caption = "ID"
        Me.colJobInventoryID.FieldName = "JobInventoryID"
        Me.colJobInventoryID.Name = "colJobInventoryID"
        '
        'colCode
        '
        Me.colCode.Caption = "Code"
        Me.colCode.FieldName = "Code"
        Me.colCode.Name = "colCode"
        Me.colCode.Visible = True
        Me.colCode.VisibleIndex = 0
        Me.colCode.Width = 90
        '
        'colDescription
        '
        Me.colDescription.Caption = "Description"
        Me.colDescription.FieldName = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.Visible = True
        Me.colDescription.VisibleIndex = 1
        Me.colDescription.Width = 200
        '
        'colStore
        '
        Me.colStore.Caption = "Store"
        Me.colStore.FieldName = "StoreDescription"
        Me.colStore.Name = "colStore"
        Me.colStore.Visible = True
        Me.colStore.VisibleIndex = 2
        Me.colStore.Width = 120
        '
        'colUOM
        '
        Me.colUOM.Caption = "UOM"
        Me.colUOM.FieldName = "MeasureUnitCode"
        Me.colUOM.Name = "colUOM"
        Me.colUOM.Visible = True
        Me.colUOM.VisibleIndex = 3
        Me.colUOM.Width = 60
        '
        'colEstQty
        '
        Me.colEstQty.Caption = "Est. Qty"
        Me.colEstQty.FieldName = "EstQty"
        Me.colEstQty.Name = "colEstQty"
        Me.colEstQty.Visible = True
        Me.colEstQty.VisibleIndex = 4
        Me.colEstQty.Width = 70
        '
        'colEstTotal
        '
        Me.colEstTotal.Caption = "Est. Total"
        Me.colEstTotal.FieldName = "EstTotal"
        Me.colEstTotal.Name = "colEstTotal"
        Me.colEstTotal.Visible = True
        Me.colEstTotal.VisibleIndex = 5
        Me.colEstTotal.Width = 80
        '
        'colActualQty
        '
        Me.colActualQty.Caption = "Act. Qty"
        Me.colActualQty.FieldName = "ActualQty"
        Me.colActualQty.Name = "colActualQty"
        Me.colActualQty.Visible = True
        Me.colActualQty.VisibleIndex = 6
        Me.colActualQty.Width = 70
        '
        'colActualTotal
        '
        Me.colActualTotal.Caption = "Act. Total"
        Me.colActualTotal.FieldName = "ActualTotal"
        Me.colActualTotal.Name = "colActualTotal"
        Me.colActualTotal.Visible = True
        Me.colActualTotal.VisibleIndex = 7
        Me.colActualTotal.Width = 80
        '
        'ctrJobInventory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gridMain)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ctrJobInventory"
        Me.Size = New System.Drawing.Size(700, 300)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents bbiAddJobInventory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditJobInventory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteJobInventory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRefreshJobInventorys As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents gridMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colJobInventoryID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStore As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colUOM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEstQty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEstTotal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colActualQty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colActualTotal As DevExpress.XtraGrid.Columns.GridColumn

End Class
