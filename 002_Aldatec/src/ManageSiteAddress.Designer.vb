Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageSiteAddress
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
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
        Me.cboFilter = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.RepositoryMRUCustomers = New DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.griSiteAddress = New DevExpress.XtraGrid.GridControl()
        Me.vwSiteAddress = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIsLot = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStreetNum = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStreetName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStreetType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSuburb = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colState = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colUBDRef = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSiteNotes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAutoAdd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.PopupMenuSiteAddress = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdSelectSelectedSite = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryMRUCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.griSiteAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwSiteAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuSiteAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAdd, Me.bbiEdit, Me.bbiDelete, Me.bbiRefresh, Me.cboFilter})
        Me.BarManager1.MaxItemId = 14
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryMRUCustomers, Me.RepositoryItemCheckEdit1, Me.RepositoryItemComboBox1})
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAdd, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEdit), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDelete), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefresh, True), New DevExpress.XtraBars.LinkPersistInfo(Me.cboFilter)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar2.Text = "Main menu"
        '
        'bbiAdd
        '
        Me.bbiAdd.Caption = "Add"
        Me.bbiAdd.Id = 0
        Me.bbiAdd.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Add_16
        Me.bbiAdd.Name = "bbiAdd"
        Me.bbiAdd.Tag = "SiteAddress#Add"
        '
        'bbiEdit
        '
        Me.bbiEdit.Caption = "Edit"
        Me.bbiEdit.Id = 1
        Me.bbiEdit.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Edit_16px
        Me.bbiEdit.Name = "bbiEdit"
        Me.bbiEdit.Tag = "SiteAddress#Edit"
        '
        'bbiDelete
        '
        Me.bbiDelete.Caption = "Delete"
        Me.bbiDelete.Id = 2
        Me.bbiDelete.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Delete_16px
        Me.bbiDelete.Name = "bbiDelete"
        Me.bbiDelete.Tag = "SiteAddress#Delete"
        '
        'bbiRefresh
        '
        Me.bbiRefresh.Caption = "Refresh"
        Me.bbiRefresh.Id = 3
        Me.bbiRefresh.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Refresh_16
        Me.bbiRefresh.Name = "bbiRefresh"
        Me.bbiRefresh.Tag = "Customer#View"
        '
        'cboFilter
        '
        Me.cboFilter.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.cboFilter.Caption = " "
        Me.cboFilter.Edit = Me.RepositoryItemComboBox1
        Me.cboFilter.EditWidth = 100
        Me.cboFilter.Id = 13
        Me.cboFilter.ImageOptions.Image = Global.Aldatec.My.Resources.Resources.Filter_16px
        Me.cboFilter.Name = "cboFilter"
        Me.cboFilter.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"Show All", "Active", "Non Active"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        Me.RepositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.CausesValidation = False
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.StandaloneBarDockControl1.Manager = Me.BarManager1
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(701, 34)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(701, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 477)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(701, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 477)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(701, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 477)
        '
        'RepositoryMRUCustomers
        '
        Me.RepositoryMRUCustomers.AutoHeight = False
        Me.RepositoryMRUCustomers.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryMRUCustomers.Name = "RepositoryMRUCustomers"
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Include Archive"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'griSiteAddress
        '
        Me.griSiteAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griSiteAddress.Location = New System.Drawing.Point(0, 34)
        Me.griSiteAddress.MainView = Me.vwSiteAddress
        Me.griSiteAddress.MenuManager = Me.BarManager1
        Me.griSiteAddress.Name = "griSiteAddress"
        Me.griSiteAddress.Size = New System.Drawing.Size(701, 395)
        Me.griSiteAddress.TabIndex = 1
        Me.griSiteAddress.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwSiteAddress})
        '
        'vwSiteAddress
        '
        Me.vwSiteAddress.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colName, Me.colIsLot, Me.colStreetNum, Me.colStreetName, Me.colStreetType, Me.colSuburb, Me.colState, Me.colUBDRef, Me.colSiteNotes, Me.colAutoAdd, Me.GridColumn1})
        Me.vwSiteAddress.GridControl = Me.griSiteAddress
        Me.vwSiteAddress.Name = "vwSiteAddress"
        Me.vwSiteAddress.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwSiteAddress.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwSiteAddress.OptionsBehavior.Editable = False
        Me.vwSiteAddress.OptionsBehavior.ReadOnly = True
        Me.vwSiteAddress.OptionsFind.AlwaysVisible = True
        Me.vwSiteAddress.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.vwSiteAddress.OptionsView.ShowGroupPanel = False
        '
        'colName
        '
        Me.colName.Caption = "Site Name"
        Me.colName.FieldName = "Name"
        Me.colName.Name = "colName"
        Me.colName.Visible = True
        Me.colName.VisibleIndex = 1
        Me.colName.Width = 321
        '
        'colIsLot
        '
        Me.colIsLot.Caption = " IsLot"
        Me.colIsLot.FieldName = "IsLot"
        Me.colIsLot.Name = "colIsLot"
        Me.colIsLot.Width = 38
        '
        'colStreetNum
        '
        Me.colStreetNum.Caption = "Street Number"
        Me.colStreetNum.FieldName = "StreetNum"
        Me.colStreetNum.Name = "colStreetNum"
        Me.colStreetNum.Width = 81
        '
        'colStreetName
        '
        Me.colStreetName.Caption = "Street Name"
        Me.colStreetName.FieldName = "StreetName"
        Me.colStreetName.Name = "colStreetName"
        Me.colStreetName.Width = 126
        '
        'colStreetType
        '
        Me.colStreetType.Caption = "Street Type"
        Me.colStreetType.FieldName = "StreetType"
        Me.colStreetType.Name = "colStreetType"
        '
        'colSuburb
        '
        Me.colSuburb.Caption = "Suburb"
        Me.colSuburb.FieldName = "Suburb"
        Me.colSuburb.Name = "colSuburb"
        Me.colSuburb.Visible = True
        Me.colSuburb.VisibleIndex = 2
        Me.colSuburb.Width = 114
        '
        'colState
        '
        Me.colState.Caption = "State"
        Me.colState.FieldName = "StateCode"
        Me.colState.Name = "colState"
        Me.colState.OptionsColumn.FixedWidth = True
        Me.colState.Visible = True
        Me.colState.VisibleIndex = 3
        Me.colState.Width = 73
        '
        'colUBDRef
        '
        Me.colUBDRef.Caption = "UBDRef"
        Me.colUBDRef.FieldName = "UBDRef"
        Me.colUBDRef.Name = "colUBDRef"
        Me.colUBDRef.Width = 85
        '
        'colSiteNotes
        '
        Me.colSiteNotes.Caption = "Site Notes"
        Me.colSiteNotes.FieldName = "SiteNotes"
        Me.colSiteNotes.Name = "colSiteNotes"
        Me.colSiteNotes.Width = 136
        '
        'colAutoAdd
        '
        Me.colAutoAdd.Caption = "Auto Add"
        Me.colAutoAdd.FieldName = "AutoAdd"
        Me.colAutoAdd.Name = "colAutoAdd"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Active"
        Me.GridColumn1.FieldName = "Active"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.FixedWidth = True
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 4
        Me.GridColumn1.Width = 55
        '
        'btnClose
        '
        Me.btnClose.AccessibleDescription = "Close"
        Me.btnClose.AccessibleName = "Close"
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnClose.Location = New System.Drawing.Point(313, 7)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 30)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "&Close"
        '
        'PopupMenuSiteAddress
        '
        Me.PopupMenuSiteAddress.Manager = Me.BarManager1
        Me.PopupMenuSiteAddress.Name = "PopupMenuSiteAddress"
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.cmdSelectSelectedSite)
        Me.PanelControl1.Controls.Add(Me.btnClose)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 429)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(701, 48)
        Me.PanelControl1.TabIndex = 2
        '
        'cmdSelectSelectedSite
        '
        Me.cmdSelectSelectedSite.AccessibleDescription = "Close"
        Me.cmdSelectSelectedSite.AccessibleName = "Close"
        Me.cmdSelectSelectedSite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSelectSelectedSite.Location = New System.Drawing.Point(12, 7)
        Me.cmdSelectSelectedSite.Name = "cmdSelectSelectedSite"
        Me.cmdSelectSelectedSite.Size = New System.Drawing.Size(157, 30)
        Me.cmdSelectSelectedSite.TabIndex = 1
        Me.cmdSelectSelectedSite.Text = "Select the selected site"
        '
        'ManageSiteAddress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(701, 477)
        Me.Controls.Add(Me.griSiteAddress)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.StandaloneBarDockControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.ShowIcon = False
        Me.Name = "ManageSiteAddress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Site Address"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryMRUCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.griSiteAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwSiteAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuSiteAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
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
    Friend WithEvents RepositoryMRUCustomers As DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit
    Friend WithEvents griSiteAddress As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwSiteAddress As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIsLot As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents StandaloneBarDockControl1 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents colStreetNum As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStreetName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStreetType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSuburb As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colState As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colUBDRef As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PopupMenuSiteAddress As DevExpress.XtraBars.PopupMenu
    Friend WithEvents colSiteNotes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAutoAdd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cboFilter As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdSelectSelectedSite As DevExpress.XtraEditors.SimpleButton
End Class
