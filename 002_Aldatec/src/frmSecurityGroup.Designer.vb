<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSecurityGroup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSecurityGroup))
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.pageInfo = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.griGroupUser = New DevExpress.XtraGrid.GridControl()
        Me.viewUser = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.StandaloneBarDockControl2 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.cmdAddUserGroup = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdRemoveUserGroup = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtName = New DevExpress.XtraEditors.TextEdit()
        Me.chkEnable = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.griPermission = New DevExpress.XtraGrid.GridControl()
        Me.viewPermission = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colFunctionalArea = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkPermission = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.BaseButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.BaseButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.BaseButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.chkGrantDenied = New DevExpress.XtraEditors.CheckEdit()
        Me.BaseLabel2 = New DevExpress.XtraEditors.LabelControl()
        Me.cboPer = New DevExpress.XtraEditors.LookUpEdit()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.pageInfo.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.griGroupUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.viewUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEnable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.griPermission, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.viewPermission, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPermission, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkGrantDenied.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Location = New System.Drawing.Point(12, 12)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.pageInfo
        Me.XtraTabControl1.Size = New System.Drawing.Size(734, 420)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageInfo, Me.XtraTabPage2})
        '
        'pageInfo
        '
        Me.pageInfo.Controls.Add(Me.PanelControl1)
        Me.pageInfo.Name = "pageInfo"
        Me.pageInfo.Size = New System.Drawing.Size(728, 392)
        Me.pageInfo.Text = "Group Information"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Controls.Add(Me.LayoutControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(728, 392)
        Me.PanelControl1.TabIndex = 0
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.griGroupUser)
        Me.GroupControl1.Controls.Add(Me.StandaloneBarDockControl2)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(306, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(420, 388)
        Me.GroupControl1.TabIndex = 42
        Me.GroupControl1.Text = "Users in this Group"
        '
        'griGroupUser
        '
        Me.griGroupUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griGroupUser.Location = New System.Drawing.Point(2, 55)
        Me.griGroupUser.MainView = Me.viewUser
        Me.griGroupUser.Name = "griGroupUser"
        Me.griGroupUser.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2})
        Me.griGroupUser.Size = New System.Drawing.Size(416, 331)
        Me.griGroupUser.TabIndex = 41
        Me.griGroupUser.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.viewUser})
        '
        'viewUser
        '
        Me.viewUser.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2})
        Me.viewUser.GridControl = Me.griGroupUser
        Me.viewUser.Name = "viewUser"
        Me.viewUser.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.viewUser.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.viewUser.OptionsBehavior.Editable = False
        Me.viewUser.OptionsView.EnableAppearanceEvenRow = True
        Me.viewUser.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "User Name"
        Me.GridColumn1.FieldName = "UserName"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 107
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Full Name"
        Me.GridColumn2.FieldName = "FullName"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 293
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.Caption = "Check"
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        '
        'StandaloneBarDockControl2
        '
        Me.StandaloneBarDockControl2.CausesValidation = False
        Me.StandaloneBarDockControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl2.Location = New System.Drawing.Point(2, 20)
        Me.StandaloneBarDockControl2.Manager = Me.BarManager1
        Me.StandaloneBarDockControl2.Name = "StandaloneBarDockControl2"
        Me.StandaloneBarDockControl2.Size = New System.Drawing.Size(416, 35)
        Me.StandaloneBarDockControl2.Text = "StandaloneBarDockControl2"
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
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl2)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.cmdAddUserGroup, Me.cmdRemoveUserGroup})
        Me.BarManager1.MaxItemId = 5
        '
        'Bar1
        '
        Me.Bar1.BarName = "UserGroup"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdAddUserGroup), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdRemoveUserGroup)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.AllowRename = True
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.StandaloneBarDockControl = Me.StandaloneBarDockControl2
        Me.Bar1.Text = "UserGroup"
        '
        'cmdAddUserGroup
        '
        Me.cmdAddUserGroup.Caption = "Add User"
        Me.cmdAddUserGroup.Id = 3
        Me.cmdAddUserGroup.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.cmdAddUserGroup.Name = "cmdAddUserGroup"
        '
        'cmdRemoveUserGroup
        '
        Me.cmdRemoveUserGroup.Caption = "Remove User"
        Me.cmdRemoveUserGroup.Id = 4
        Me.cmdRemoveUserGroup.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.cmdRemoveUserGroup.Name = "cmdRemoveUserGroup"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(758, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 478)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(758, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 478)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(758, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 478)
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.txtName)
        Me.LayoutControl1.Controls.Add(Me.chkEnable)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(1006, 172, 250, 350))
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(304, 388)
        Me.LayoutControl1.TabIndex = 40
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(87, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Properties.AccessibleDescription = "User Name"
        Me.txtName.Properties.AccessibleName = "User Name"
        Me.txtName.Properties.MaxLength = 125
        Me.txtName.Size = New System.Drawing.Size(205, 20)
        Me.txtName.StyleController = Me.LayoutControl1
        Me.txtName.TabIndex = 0
        '
        'chkEnable
        '
        Me.chkEnable.Location = New System.Drawing.Point(85, 36)
        Me.chkEnable.Name = "chkEnable"
        Me.chkEnable.Properties.AccessibleDescription = "Administrator privileges"
        Me.chkEnable.Properties.AccessibleName = "Administrator privileges"
        Me.chkEnable.Properties.AutoWidth = True
        Me.chkEnable.Properties.Caption = "Enable"
        Me.chkEnable.Size = New System.Drawing.Size(54, 19)
        Me.chkEnable.StyleController = Me.LayoutControl1
        Me.chkEnable.TabIndex = 6
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.EmptySpaceItem1})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(304, 388)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.txtName
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(284, 24)
        Me.LayoutControlItem1.Text = "Group Name:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(72, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkEnable
        Me.LayoutControlItem2.Location = New System.Drawing.Point(73, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(211, 344)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 24)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(73, 344)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.PanelControl2)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(728, 392)
        Me.XtraTabPage2.Text = "Permissions"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.griPermission)
        Me.PanelControl2.Controls.Add(Me.PanelControl3)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(728, 392)
        Me.PanelControl2.TabIndex = 11
        '
        'griPermission
        '
        Me.griPermission.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griPermission.Location = New System.Drawing.Point(2, 44)
        Me.griPermission.MainView = Me.viewPermission
        Me.griPermission.Name = "griPermission"
        Me.griPermission.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.chkPermission})
        Me.griPermission.Size = New System.Drawing.Size(724, 346)
        Me.griPermission.TabIndex = 0
        Me.griPermission.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.viewPermission})
        '
        'viewPermission
        '
        Me.viewPermission.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colFunctionalArea})
        Me.viewPermission.GridControl = Me.griPermission
        Me.viewPermission.Name = "viewPermission"
        Me.viewPermission.OptionsView.ColumnAutoWidth = False
        Me.viewPermission.OptionsView.ShowGroupPanel = False
        '
        'colFunctionalArea
        '
        Me.colFunctionalArea.FieldName = "Name"
        Me.colFunctionalArea.Name = "colFunctionalArea"
        Me.colFunctionalArea.OptionsColumn.AllowEdit = False
        Me.colFunctionalArea.Visible = True
        Me.colFunctionalArea.VisibleIndex = 0
        Me.colFunctionalArea.Width = 97
        '
        'chkPermission
        '
        Me.chkPermission.AutoHeight = False
        Me.chkPermission.Name = "chkPermission"
        '
        'PanelControl3
        '
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.BaseButton3)
        Me.PanelControl3.Controls.Add(Me.BaseButton2)
        Me.PanelControl3.Controls.Add(Me.BaseButton1)
        Me.PanelControl3.Controls.Add(Me.chkGrantDenied)
        Me.PanelControl3.Controls.Add(Me.BaseLabel2)
        Me.PanelControl3.Controls.Add(Me.cboPer)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl3.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(724, 42)
        Me.PanelControl3.TabIndex = 1
        '
        'BaseButton3
        '
        Me.BaseButton3.Location = New System.Drawing.Point(516, 5)
        Me.BaseButton3.MinimumSize = New System.Drawing.Size(0, 30)
        Me.BaseButton3.Name = "BaseButton3"
        Me.BaseButton3.Size = New System.Drawing.Size(83, 30)
        Me.BaseButton3.StyleController = Me.LayoutControl2
        Me.BaseButton3.TabIndex = 20
        Me.BaseButton3.Text = "Deny All"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.cmdCancel)
        Me.LayoutControl2.Controls.Add(Me.cmdSave)
        Me.LayoutControl2.Controls.Add(Me.XtraTabControl1)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(538, 297, 250, 350))
        Me.LayoutControl2.Root = Me.LayoutControlGroup2
        Me.LayoutControl2.Size = New System.Drawing.Size(758, 478)
        Me.LayoutControl2.TabIndex = 5
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(91, 436)
        Me.cmdCancel.MaximumSize = New System.Drawing.Size(75, 30)
        Me.cmdCancel.MinimumSize = New System.Drawing.Size(75, 30)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 30)
        Me.cmdCancel.StyleController = Me.LayoutControl2
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(12, 436)
        Me.cmdSave.MaximumSize = New System.Drawing.Size(75, 30)
        Me.cmdSave.MinimumSize = New System.Drawing.Size(75, 30)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 30)
        Me.cmdSave.StyleController = Me.LayoutControl2
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Update"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.EmptySpaceItem2})
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(758, 478)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.XtraTabControl1
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(738, 424)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cmdSave
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 424)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(79, 34)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cmdCancel
        Me.LayoutControlItem5.Location = New System.Drawing.Point(79, 424)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(79, 34)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(158, 424)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(580, 34)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'BaseButton2
        '
        Me.BaseButton2.Location = New System.Drawing.Point(427, 5)
        Me.BaseButton2.MinimumSize = New System.Drawing.Size(0, 30)
        Me.BaseButton2.Name = "BaseButton2"
        Me.BaseButton2.Size = New System.Drawing.Size(83, 30)
        Me.BaseButton2.StyleController = Me.LayoutControl2
        Me.BaseButton2.TabIndex = 19
        Me.BaseButton2.Text = "Grant All"
        '
        'BaseButton1
        '
        Me.BaseButton1.Location = New System.Drawing.Point(259, 5)
        Me.BaseButton1.MinimumSize = New System.Drawing.Size(0, 30)
        Me.BaseButton1.Name = "BaseButton1"
        Me.BaseButton1.Size = New System.Drawing.Size(83, 30)
        Me.BaseButton1.StyleController = Me.LayoutControl2
        Me.BaseButton1.TabIndex = 18
        Me.BaseButton1.Text = "Apply"
        '
        'chkGrantDenied
        '
        Me.chkGrantDenied.EditValue = True
        Me.chkGrantDenied.Location = New System.Drawing.Point(203, 11)
        Me.chkGrantDenied.MenuManager = Me.BarManager1
        Me.chkGrantDenied.Name = "chkGrantDenied"
        Me.chkGrantDenied.Properties.Caption = "Grant"
        Me.chkGrantDenied.Size = New System.Drawing.Size(102, 19)
        Me.chkGrantDenied.TabIndex = 17
        '
        'BaseLabel2
        '
        Me.BaseLabel2.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BaseLabel2.Appearance.Options.UseFont = True
        Me.BaseLabel2.Location = New System.Drawing.Point(13, 14)
        Me.BaseLabel2.Name = "BaseLabel2"
        Me.BaseLabel2.Size = New System.Drawing.Size(76, 13)
        Me.BaseLabel2.TabIndex = 16
        Me.BaseLabel2.Text = "Permission:"
        '
        'cboPer
        '
        Me.cboPer.Location = New System.Drawing.Point(97, 10)
        Me.cboPer.MenuManager = Me.BarManager1
        Me.cboPer.Name = "cboPer"
        Me.cboPer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPer.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Permission", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.cboPer.Properties.DisplayMember = "Name"
        Me.cboPer.Properties.DropDownRows = 20
        Me.cboPer.Properties.NullText = ""
        Me.cboPer.Properties.ValueMember = "Code"
        Me.cboPer.Size = New System.Drawing.Size(100, 20)
        Me.cboPer.TabIndex = 0
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'frmSecurityGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(758, 478)
        Me.Controls.Add(Me.LayoutControl2)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmSecurityGroup"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Group"
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.pageInfo.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.griGroupUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.viewUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEnable.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.griPermission, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.viewPermission, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPermission, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkGrantDenied.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageInfo As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents griPermission As DevExpress.XtraGrid.GridControl
    Friend WithEvents viewPermission As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colFunctionalArea As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkEnable As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents griGroupUser As DevExpress.XtraGrid.GridControl
    Friend WithEvents viewUser As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents StandaloneBarDockControl2 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents cmdAddUserGroup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdRemoveUserGroup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkPermission As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cboPer As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents BaseButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkGrantDenied As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents BaseLabel2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BaseButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BaseButton2 As DevExpress.XtraEditors.SimpleButton
End Class
