<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageAssetsForm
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
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.bbiAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.bsiStatus = New DevExpress.XtraBars.BarStaticItem()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.gcAssets = New DevExpress.XtraGrid.GridControl()
        Me.gvAssets = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colIDAsset = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMachineName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAssetID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMakeName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colModelName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colYear = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcAssets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAssets, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAdd, Me.bbiEdit, Me.bbiDelete, Me.bbiRefresh, Me.bsiStatus})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 7
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAdd), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEdit), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDelete), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefresh, True)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'bbiAdd
        '
        Me.bbiAdd.Caption = "Add"
        Me.bbiAdd.Id = 0
        Me.bbiAdd.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.bbiAdd.Name = "bbiAdd"
        Me.bbiAdd.Tag = "Asset#Add"
        '
        'bbiEdit
        '
        Me.bbiEdit.Caption = "Edit"
        Me.bbiEdit.Enabled = False
        Me.bbiEdit.Id = 1
        Me.bbiEdit.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiEdit.Name = "bbiEdit"
        Me.bbiEdit.Tag = "Asset#Edit"
        '
        'bbiDelete
        '
        Me.bbiDelete.Caption = "Delete"
        Me.bbiDelete.Enabled = False
        Me.bbiDelete.Id = 2
        Me.bbiDelete.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiDelete.Name = "bbiDelete"
        Me.bbiDelete.Tag = "Asset#Delete"
        '
        'bbiRefresh
        '
        Me.bbiRefresh.Caption = "Refresh"
        Me.bbiRefresh.Id = 3
        Me.bbiRefresh.ImageOptions.Image = My.Resources.Resources.Refresh_16
        Me.bbiRefresh.Name = "bbiRefresh"
        Me.bbiRefresh.Tag = "Asset#View"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(692, 39)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 389)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(692, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 39)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 350)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(692, 39)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 350)
        '
        'bsiStatus
        '
        Me.bsiStatus.Caption = "Status"
        Me.bsiStatus.Id = 6
        Me.bsiStatus.Name = "bsiStatus"
        '
        'btnClose
        '
        Me.btnClose.AccessibleDescription = "Close"
        Me.btnClose.AccessibleName = "Close"
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnClose.Location = New System.Drawing.Point(309, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 30)
        Me.btnClose.TabIndex = 18
        Me.btnClose.Text = "&Close"
        '
        'gcAssets
        '
        Me.gcAssets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAssets.Location = New System.Drawing.Point(0, 39)
        Me.gcAssets.MainView = Me.gvAssets
        Me.gcAssets.Name = "gcAssets"
        Me.gcAssets.Size = New System.Drawing.Size(692, 303)
        Me.gcAssets.TabIndex = 28
        Me.gcAssets.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAssets})
        '
        'gvAssets
        '
        Me.gvAssets.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colIDAsset, Me.colMachineName, Me.colAssetID, Me.colMakeName, Me.colModelName, Me.colYear, Me.GridColumn1})
        Me.gvAssets.GridControl = Me.gcAssets
        Me.gvAssets.GroupCount = 1
        Me.gvAssets.Name = "gvAssets"
        Me.gvAssets.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvAssets.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvAssets.OptionsBehavior.AutoExpandAllGroups = True
        Me.gvAssets.OptionsBehavior.Editable = False
        Me.gvAssets.OptionsBehavior.ReadOnly = True
        Me.gvAssets.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAssets.OptionsView.ShowGroupPanel = False
        Me.gvAssets.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colMachineName, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colIDAsset
        '
        Me.colIDAsset.Caption = "IDAsset"
        Me.colIDAsset.FieldName = "IDAsset"
        Me.colIDAsset.Name = "colIDAsset"
        '
        'colMachineName
        '
        Me.colMachineName.Caption = "Machine"
        Me.colMachineName.FieldName = "MachineName"
        Me.colMachineName.Name = "colMachineName"
        '
        'colAssetID
        '
        Me.colAssetID.Caption = "Asset"
        Me.colAssetID.FieldName = "AssetID"
        Me.colAssetID.Name = "colAssetID"
        Me.colAssetID.Visible = True
        Me.colAssetID.VisibleIndex = 0
        Me.colAssetID.Width = 180
        '
        'colMakeName
        '
        Me.colMakeName.Caption = "Make"
        Me.colMakeName.FieldName = "MakeName"
        Me.colMakeName.Name = "colMakeName"
        Me.colMakeName.Visible = True
        Me.colMakeName.VisibleIndex = 1
        Me.colMakeName.Width = 152
        '
        'colModelName
        '
        Me.colModelName.Caption = "Model"
        Me.colModelName.FieldName = "ModelName"
        Me.colModelName.Name = "colModelName"
        Me.colModelName.Visible = True
        Me.colModelName.VisibleIndex = 2
        Me.colModelName.Width = 146
        '
        'colYear
        '
        Me.colYear.FieldName = "Year"
        Me.colYear.Name = "colYear"
        Me.colYear.Visible = True
        Me.colYear.VisibleIndex = 3
        Me.colYear.Width = 86
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Archived"
        Me.GridColumn1.FieldName = "Archived"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 4
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.btnClose)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 342)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(692, 47)
        Me.PanelControl2.TabIndex = 33
        '
        'ManageAssetsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 389)
        Me.Controls.Add(Me.gcAssets)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.ShowIcon = False
        Me.Name = "ManageAssetsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Assets"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAssets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAssets, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents bbiRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bsiStatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents gcAssets As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAssets As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colIDAsset As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMachineName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAssetID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMakeName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colModelName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colYear As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
End Class
