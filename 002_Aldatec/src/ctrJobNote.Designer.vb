<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrJobNote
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
        Me.bbiAddNote = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditNote = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteNote = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshNotes = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.gridMain = New DevExpress.XtraGrid.GridControl()
        Me.vwMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colJobNoteID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDateCreated = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSubject = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCreatedBy = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAddNote, Me.bbiEditNote, Me.bbiDeleteNote, Me.bbiRefreshNotes})
        Me.BarManager1.MaxItemId = 4
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAddNote), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEditNote), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDeleteNote), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefreshNotes, True)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'bbiAddNote
        '
        Me.bbiAddNote.Caption = "Add"
        Me.bbiAddNote.Id = 0
        Me.bbiAddNote.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.bbiAddNote.Name = "bbiAddNote"
        Me.bbiAddNote.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiEditNote
        '
        Me.bbiEditNote.Caption = "Edit"
        Me.bbiEditNote.Id = 1
        Me.bbiEditNote.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiEditNote.Name = "bbiEditNote"
        Me.bbiEditNote.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiDeleteNote
        '
        Me.bbiDeleteNote.Caption = "Delete"
        Me.bbiDeleteNote.Id = 2
        Me.bbiDeleteNote.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiDeleteNote.Name = "bbiDeleteNote"
        Me.bbiDeleteNote.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bbiRefreshNotes
        '
        Me.bbiRefreshNotes.Caption = "Refresh"
        Me.bbiRefreshNotes.Id = 3
        Me.bbiRefreshNotes.ImageOptions.Image = My.Resources.Resources.Refresh_16
        Me.bbiRefreshNotes.Name = "bbiRefreshNotes"
        Me.bbiRefreshNotes.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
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
        Me.vwMain.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colJobNoteID, Me.colDateCreated, Me.colSubject, Me.colDescription, Me.colCreatedBy})
        Me.vwMain.GridControl = Me.gridMain
        Me.vwMain.Name = "vwMain"
        Me.vwMain.OptionsBehavior.Editable = False
        Me.vwMain.OptionsView.ShowGroupPanel = False
        '
        'colJobNoteID
        '
        Me.colJobNoteID.Caption = "ID"
        Me.colJobNoteID.FieldName = "JobNoteID"
        Me.colJobNoteID.Name = "colJobNoteID"
        '
        'colDateCreated
        '
        Me.colDateCreated.Caption = "Date"
        Me.colDateCreated.FieldName = "DateCreated"
        Me.colDateCreated.Name = "colDateCreated"
        Me.colDateCreated.Visible = True
        Me.colDateCreated.VisibleIndex = 0
        Me.colDateCreated.Width = 120
        '
        'colSubject
        '
        Me.colSubject.Caption = "Subject"
        Me.colSubject.FieldName = "Subject"
        Me.colSubject.Name = "colSubject"
        Me.colSubject.Visible = True
        Me.colSubject.VisibleIndex = 1
        Me.colSubject.Width = 200
        '
        'colDescription
        '
        Me.colDescription.Caption = "Description"
        Me.colDescription.FieldName = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.Visible = True
        Me.colDescription.VisibleIndex = 2
        Me.colDescription.Width = 350
        '
        'colCreatedBy
        '
        Me.colCreatedBy.Caption = "By"
        Me.colCreatedBy.FieldName = "CreatedByName"
        Me.colCreatedBy.Name = "colCreatedBy"
        Me.colCreatedBy.Visible = True
        Me.colCreatedBy.VisibleIndex = 3
        Me.colCreatedBy.Width = 120
        '
        'ctrJobNote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gridMain)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ctrJobNote"
        Me.Size = New System.Drawing.Size(700, 300)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents bbiAddNote As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditNote As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteNote As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRefreshNotes As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents gridMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colJobNoteID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateCreated As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSubject As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCreatedBy As DevExpress.XtraGrid.Columns.GridColumn

End Class
