<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrJobInstruction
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
        Me.bbiAddJobInstruction = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditJobInstruction = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteJobInstruction = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiMoveUpJobInstruction = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiMoveDownJobInstruction = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshJobInstruction = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiJobInstructionAddTemplate = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiJobInstructionLoadTemplate = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.gridMain = New DevExpress.XtraGrid.GridControl()
        Me.vwMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colJobInstructionID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSeqNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDateDueStart = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDateDueFinish = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDateStarted = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDateFinished = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEstCost = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colActCost = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAddJobInstruction, Me.bbiEditJobInstruction, Me.bbiDeleteJobInstruction, Me.bbiMoveUpJobInstruction, Me.bbiMoveDownJobInstruction, Me.bbiRefreshJobInstruction, Me.bbiJobInstructionAddTemplate, Me.bbiJobInstructionLoadTemplate})
        Me.BarManager1.MaxItemId = 8
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAddJobInstruction), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEditJobInstruction), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDeleteJobInstruction), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiMoveUpJobInstruction, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiMoveDownJobInstruction), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefreshJobInstruction, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiJobInstructionAddTemplate, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiJobInstructionLoadTemplate, True)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'bbiAddJobInstruction
        '
        Me.bbiAddJobInstruction.Caption = "Add"
        Me.bbiAddJobInstruction.Id = 0
        Me.bbiAddJobInstruction.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.bbiAddJobInstruction.Name = "bbiAddJobInstruction"
        Me.bbiAddJobInstruction.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiEditJobInstruction
        '
        Me.bbiEditJobInstruction.Caption = "Edit"
        Me.bbiEditJobInstruction.Id = 1
        Me.bbiEditJobInstruction.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiEditJobInstruction.Name = "bbiEditJobInstruction"
        Me.bbiEditJobInstruction.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiDeleteJobInstruction
        '
        Me.bbiDeleteJobInstruction.Caption = "Delete"
        Me.bbiDeleteJobInstruction.Id = 2
        Me.bbiDeleteJobInstruction.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiDeleteJobInstruction.Name = "bbiDeleteJobInstruction"
        Me.bbiDeleteJobInstruction.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiMoveUpJobInstruction
        '
        Me.bbiMoveUpJobInstruction.Caption = "Move Up"
        Me.bbiMoveUpJobInstruction.Id = 3
        Me.bbiMoveUpJobInstruction.Name = "bbiMoveUpJobInstruction"
        Me.bbiMoveUpJobInstruction.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiMoveDownJobInstruction
        '
        Me.bbiMoveDownJobInstruction.Caption = "Move Down"
        Me.bbiMoveDownJobInstruction.Id = 4
        Me.bbiMoveDownJobInstruction.Name = "bbiMoveDownJobInstruction"
        Me.bbiMoveDownJobInstruction.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiRefreshJobInstruction
        '
        Me.bbiRefreshJobInstruction.Caption = "Refresh"
        Me.bbiRefreshJobInstruction.Id = 5
        Me.bbiRefreshJobInstruction.ImageOptions.Image = My.Resources.Resources.Refresh_16
        Me.bbiRefreshJobInstruction.Name = "bbiRefreshJobInstruction"
        Me.bbiRefreshJobInstruction.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiJobInstructionAddTemplate
        '
        Me.bbiJobInstructionAddTemplate.Caption = "Save as Template"
        Me.bbiJobInstructionAddTemplate.Id = 6
        Me.bbiJobInstructionAddTemplate.Name = "bbiJobInstructionAddTemplate"
        Me.bbiJobInstructionAddTemplate.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiJobInstructionLoadTemplate
        '
        Me.bbiJobInstructionLoadTemplate.Caption = "Load Template"
        Me.bbiJobInstructionLoadTemplate.Id = 7
        Me.bbiJobInstructionLoadTemplate.Name = "bbiJobInstructionLoadTemplate"
        Me.bbiJobInstructionLoadTemplate.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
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
        Me.vwMain.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colJobInstructionID, Me.colSeqNo, Me.colDescription, Me.colDateDueStart, Me.colDateDueFinish, Me.colDateStarted, Me.colDateFinished, Me.colEstCost, Me.colActCost})
        Me.vwMain.GridControl = Me.gridMain
        Me.vwMain.Name = "vwMain"
        Me.vwMain.OptionsBehavior.Editable = False
        Me.vwMain.OptionsView.ShowGroupPanel = False
        '
        'colJobInstructionID
        '
        Me.colJobInstructionID.Caption = "ID"
        Me.colJobInstructionID.FieldName = "JobInstructionID"
        Me.colJobInstructionID.Name = "colJobInstructionID"
        '
        'colSeqNo
        '
        Me.colSeqNo.Caption = "Seq"
        Me.colSeqNo.FieldName = "SeqNo"
        Me.colSeqNo.Name = "colSeqNo"
        Me.colSeqNo.Visible = True
        Me.colSeqNo.VisibleIndex = 0
        Me.colSeqNo.Width = 50
        '
        'colDescription
        '
        Me.colDescription.Caption = "Description"
        Me.colDescription.FieldName = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.Visible = True
        Me.colDescription.VisibleIndex = 1
        Me.colDescription.Width = 300
        '
        'colDateDueStart
        '
        Me.colDateDueStart.Caption = "Due Start"
        Me.colDateDueStart.FieldName = "DateDueStart"
        Me.colDateDueStart.Name = "colDateDueStart"
        Me.colDateDueStart.Visible = True
        Me.colDateDueStart.VisibleIndex = 2
        Me.colDateDueStart.Width = 90
        '
        'colDateDueFinish
        '
        Me.colDateDueFinish.Caption = "Due Finish"
        Me.colDateDueFinish.FieldName = "DateDueFinish"
        Me.colDateDueFinish.Name = "colDateDueFinish"
        Me.colDateDueFinish.Visible = True
        Me.colDateDueFinish.VisibleIndex = 3
        Me.colDateDueFinish.Width = 90
        '
        'colDateStarted
        '
        Me.colDateStarted.Caption = "Started"
        Me.colDateStarted.FieldName = "DateStarted"
        Me.colDateStarted.Name = "colDateStarted"
        Me.colDateStarted.Visible = True
        Me.colDateStarted.VisibleIndex = 4
        Me.colDateStarted.Width = 90
        '
        'colDateFinished
        '
        Me.colDateFinished.Caption = "Finished"
        Me.colDateFinished.FieldName = "DateFinished"
        Me.colDateFinished.Name = "colDateFinished"
        Me.colDateFinished.Visible = True
        Me.colDateFinished.VisibleIndex = 5
        Me.colDateFinished.Width = 90
        '
        'colEstCost
        '
        Me.colEstCost.Caption = "Est. Cost"
        Me.colEstCost.FieldName = "EstCost"
        Me.colEstCost.Name = "colEstCost"
        Me.colEstCost.Visible = True
        Me.colEstCost.VisibleIndex = 6
        Me.colEstCost.Width = 80
        '
        'colActCost
        '
        Me.colActCost.Caption = "Act. Cost"
        Me.colActCost.FieldName = "ActCost"
        Me.colActCost.Name = "colActCost"
        Me.colActCost.Visible = True
        Me.colActCost.VisibleIndex = 7
        Me.colActCost.Width = 80
        '
        'ctrJobInstruction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gridMain)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ctrJobInstruction"
        Me.Size = New System.Drawing.Size(700, 300)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents bbiAddJobInstruction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditJobInstruction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteJobInstruction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiMoveUpJobInstruction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiMoveDownJobInstruction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRefreshJobInstruction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiJobInstructionAddTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiJobInstructionLoadTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents gridMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colJobInstructionID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSeqNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateDueStart As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateDueFinish As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateStarted As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateFinished As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEstCost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colActCost As DevExpress.XtraGrid.Columns.GridColumn

End Class
