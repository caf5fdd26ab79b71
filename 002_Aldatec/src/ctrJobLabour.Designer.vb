<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrJobLabour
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
        Me.bbiAddJobLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditJobLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteJobLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshJobLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.gridMain = New DevExpress.XtraGrid.GridControl()
        Me.vwMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colJobLabourID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLabourType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLabourer = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEstimatedDuration = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEstimatedTotal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colActualDuration = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colActualTotal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDateDueStart = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAddJobLabour, Me.bbiEditJobLabour, Me.bbiDeleteJobLabour, Me.bbiRefreshJobLabour})
        Me.BarManager1.MaxItemId = 4
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAddJobLabour), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEditJobLabour), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDeleteJobLabour), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefreshJobLabour, True)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'bbiAddJobLabour
        '
        Me.bbiAddJobLabour.Caption = "Add"
        Me.bbiAddJobLabour.Id = 0
        Me.bbiAddJobLabour.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.bbiAddJobLabour.Name = "bbiAddJobLabour"
        Me.bbiAddJobLabour.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiEditJobLabour
        '
        Me.bbiEditJobLabour.Caption = "Edit"
        Me.bbiEditJobLabour.Id = 1
        Me.bbiEditJobLabour.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiEditJobLabour.Name = "bbiEditJobLabour"
        Me.bbiEditJobLabour.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiDeleteJobLabour
        '
        Me.bbiDeleteJobLabour.Caption = "Delete"
        Me.bbiDeleteJobLabour.Id = 2
        Me.bbiDeleteJobLabour.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiDeleteJobLabour.Name = "bbiDeleteJobLabour"
        Me.bbiDeleteJobLabour.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiRefreshJobLabour
        '
        Me.bbiRefreshJobLabour.Caption = "Refresh"
        Me.bbiRefreshJobLabour.Id = 3
        Me.bbiRefreshJobLabour.ImageOptions.Image = My.Resources.Resources.Refresh_16
        Me.bbiRefreshJobLabour.Name = "bbiRefreshJobLabour"
        Me.bbiRefreshJobLabour.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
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
        Me.vwMain.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colJobLabourID, Me.colLabourType, Me.colLabourer, Me.colPO, Me.colEstimatedDuration, Me.colEstimatedTotal, Me.colActualDuration, Me.colActualTotal, Me.colDateDueStart})
        Me.vwMain.GridControl = Me.gridMain
        Me.vwMain.Name = "vwMain"
        Me.vwMain.OptionsBehavior.Editable = False
        Me.vwMain.OptionsView.ShowGroupPanel = False
        '
        'colJobLabourID
        '
        Me.colJobLabourID.Caption = "ID"
        Me.colJobLabourID.FieldName = "JobLabourID"
        Me.colJobLabourID.Name = "colJobLabourID"
        '
        'colLabourType
        '
        Me.colLabourType.Caption = "Labour Type"
        Me.colLabourType.FieldName = "LabourTypeDescription"
        Me.colLabourType.Name = "colLabourType"
        Me.colLabourType.Visible = True
        Me.colLabourType.VisibleIndex = 0
        Me.colLabourType.Width = 130
        '
        'colLabourer
        '
        Me.colLabourer.Caption = "Labourer"
        Me.colLabourer.FieldName = "LabourerName"
        Me.colLabourer.Name = "colLabourer"
        Me.colLabourer.Visible = True
        Me.colLabourer.VisibleIndex = 1
        Me.colLabourer.Width = 150
        '
        'colPO
        '
        Me.colPO.Caption = "PO"
        Me.colPO.FieldName = "PO"
        Me.colPO.Name = "colPO"
        Me.colPO.Visible = True
        Me.colPO.VisibleIndex = 2
        Me.colPO.Width = 80
        '
        'colEstimatedDuration
        '
        Me.colEstimatedDuration.Caption = "Est. Duration"
        Me.colEstimatedDuration.FieldName = "EstimatedDuration"
        Me.colEstimatedDuration.Name = "colEstimatedDuration"
        Me.colEstimatedDuration.Visible = True
        Me.colEstimatedDuration.VisibleIndex = 3
        Me.colEstimatedDuration.Width = 80
        '
        'colEstimatedTotal
        '
        Me.colEstimatedTotal.Caption = "Est. Total"
        Me.colEstimatedTotal.FieldName = "EstimatedTotal"
        Me.colEstimatedTotal.Name = "colEstimatedTotal"
        Me.colEstimatedTotal.Visible = True
        Me.colEstimatedTotal.VisibleIndex = 4
        Me.colEstimatedTotal.Width = 80
        '
        'colActualDuration
        '
        Me.colActualDuration.Caption = "Act. Duration"
        Me.colActualDuration.FieldName = "ActualDuration"
        Me.colActualDuration.Name = "colActualDuration"
        Me.colActualDuration.Visible = True
        Me.colActualDuration.VisibleIndex = 5
        Me.colActualDuration.Width = 80
        '
        'colActualTotal
        '
        Me.colActualTotal.Caption = "Act. Total"
        Me.colActualTotal.FieldName = "ActualTotal"
        Me.colActualTotal.Name = "colActualTotal"
        Me.colActualTotal.Visible = True
        Me.colActualTotal.VisibleIndex = 6
        Me.colActualTotal.Width = 80
        '
        'colDateDueStart
        '
        Me.colDateDueStart.Caption = "Due Start"
        Me.colDateDueStart.FieldName = "DateDueStart"
        Me.colDateDueStart.Name = "colDateDueStart"
        Me.colDateDueStart.Visible = True
        Me.colDateDueStart.VisibleIndex = 7
        Me.colDateDueStart.Width = 90
        '
        'ctrJobLabour
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gridMain)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ctrJobLabour"
        Me.Size = New System.Drawing.Size(700, 300)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents bbiAddJobLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditJobLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteJobLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRefreshJobLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents gridMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colJobLabourID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLabourType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLabourer As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEstimatedDuration As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEstimatedTotal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colActualDuration As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colActualTotal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateDueStart As DevExpress.XtraGrid.Columns.GridColumn

End Class
