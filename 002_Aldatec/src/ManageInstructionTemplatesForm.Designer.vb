<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageInstructionTemplatesForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ManageInstructionTemplatesForm))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.bbiAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdDuplicate = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdImport = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.gcTemplates = New DevExpress.XtraGrid.GridControl()
        Me.gvTemplates = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colJitID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTemplateName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAssetType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colJobTypeID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMachineName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTypeDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAdd, Me.bbiEdit, Me.bbiDelete, Me.bbiRefresh, Me.cmdDuplicate, Me.cmdImport})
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
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAdd), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEdit), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdDuplicate), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDelete), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefresh, True), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.cmdImport, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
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
        'cmdDuplicate
        '
        Me.cmdDuplicate.Caption = "Duplicate"
        Me.cmdDuplicate.Id = 7
        Me.cmdDuplicate.ImageOptions.Image = CType(resources.GetObject("cmdDuplicate.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdDuplicate.ImageOptions.LargeImage = CType(resources.GetObject("cmdDuplicate.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.cmdDuplicate.Name = "cmdDuplicate"
        '
        'bbiDelete
        '
        Me.bbiDelete.Caption = "Delete"
        Me.bbiDelete.Enabled = False
        Me.bbiDelete.Id = 3
        Me.bbiDelete.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiDelete.Name = "bbiDelete"
        Me.bbiDelete.Tag = ""
        '
        'bbiRefresh
        '
        Me.bbiRefresh.Caption = "Refresh"
        Me.bbiRefresh.Id = 6
        Me.bbiRefresh.ImageOptions.Image = My.Resources.Resources.Refresh_16
        Me.bbiRefresh.Name = "bbiRefresh"
        '
        'cmdImport
        '
        Me.cmdImport.Caption = "Import"
        Me.cmdImport.Id = 8
        Me.cmdImport.ImageOptions.Image = CType(resources.GetObject("cmdImport.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdImport.ImageOptions.LargeImage = CType(resources.GetObject("cmdImport.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.cmdImport.Name = "cmdImport"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(648, 39)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 428)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(648, 0)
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
        Me.barDockControlRight.Location = New System.Drawing.Point(648, 39)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 389)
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
        'gcTemplates
        '
        Me.gcTemplates.AllowDrop = True
        Me.gcTemplates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcTemplates.Location = New System.Drawing.Point(0, 39)
        Me.gcTemplates.MainView = Me.gvTemplates
        Me.gcTemplates.Name = "gcTemplates"
        Me.gcTemplates.Size = New System.Drawing.Size(648, 342)
        Me.gcTemplates.TabIndex = 19
        Me.gcTemplates.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvTemplates})
        '
        'gvTemplates
        '
        Me.gvTemplates.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colJitID, Me.colTemplateName, Me.colAssetType, Me.colJobTypeID, Me.colMachineName, Me.colTypeDescription})
        Me.gvTemplates.GridControl = Me.gcTemplates
        Me.gvTemplates.Name = "gvTemplates"
        Me.gvTemplates.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvTemplates.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvTemplates.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvTemplates.OptionsBehavior.Editable = False
        Me.gvTemplates.OptionsCustomization.AllowSort = False
        Me.gvTemplates.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvTemplates.OptionsView.ShowGroupPanel = False
        Me.gvTemplates.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colAssetType, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colJitID
        '
        Me.colJitID.Caption = "JitID"
        Me.colJitID.FieldName = "JitID"
        Me.colJitID.Name = "colJitID"
        '
        'colTemplateName
        '
        Me.colTemplateName.Caption = "Template Name"
        Me.colTemplateName.FieldName = "TemplateName"
        Me.colTemplateName.Name = "colTemplateName"
        Me.colTemplateName.Visible = True
        Me.colTemplateName.VisibleIndex = 0
        Me.colTemplateName.Width = 393
        '
        'colAssetType
        '
        Me.colAssetType.Caption = "Asset Type ID"
        Me.colAssetType.FieldName = "AssetType"
        Me.colAssetType.Name = "colAssetType"
        '
        'colJobTypeID
        '
        Me.colJobTypeID.Caption = "JobTypeID"
        Me.colJobTypeID.FieldName = "JobTypeID"
        Me.colJobTypeID.Name = "colJobTypeID"
        '
        'colMachineName
        '
        Me.colMachineName.Caption = "Asset Type"
        Me.colMachineName.FieldName = "MachineName"
        Me.colMachineName.Name = "colMachineName"
        Me.colMachineName.Visible = True
        Me.colMachineName.VisibleIndex = 1
        Me.colMachineName.Width = 209
        '
        'colTypeDescription
        '
        Me.colTypeDescription.Caption = "Type Description"
        Me.colTypeDescription.FieldName = "TypeDescription"
        Me.colTypeDescription.Name = "colTypeDescription"
        Me.colTypeDescription.Visible = True
        Me.colTypeDescription.VisibleIndex = 2
        Me.colTypeDescription.Width = 310
        '
        'btnClose
        '
        Me.btnClose.AccessibleDescription = "Close"
        Me.btnClose.AccessibleName = "Close"
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(287, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 30)
        Me.btnClose.TabIndex = 24
        Me.btnClose.Text = "&Close"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdDuplicate)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.btnClose)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 381)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(648, 47)
        Me.PanelControl2.TabIndex = 36
        '
        'ManageInstructionTemplatesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(648, 428)
        Me.Controls.Add(Me.gcTemplates)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.ShowIcon = False
        Me.Name = "ManageInstructionTemplatesForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Instruction Templates"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents gcTemplates As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvTemplates As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colJitID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTemplateName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAssetType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents colJobTypeID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMachineName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTypeDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents bbiRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdDuplicate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents cmdImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
End Class
