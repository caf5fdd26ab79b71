<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddEditJobInstructionTemplateForm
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
        Me.btnUpdate = New DevExpress.XtraEditors.SimpleButton()
        Me.txtTemplateName = New DevExpress.XtraEditors.TextEdit()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.lueAssetType = New DevExpress.XtraEditors.LookUpEdit()
        Me.lueJobType = New DevExpress.XtraEditors.LookUpEdit()
        Me.groupInstructionDetails = New DevExpress.XtraEditors.GroupControl()
        Me.gcJobInstructionTemplateLink = New DevExpress.XtraGrid.GridControl()
        Me.gvJobInstructionTemplateLink = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colJitLinkID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colJitID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInstructionID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSeqNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.bbiAddInstruction = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditInstruction = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteInstruction = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshInstruction = New DevExpress.XtraBars.BarButtonItem()
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.txtTemplateName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueAssetType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueJobType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.groupInstructionDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupInstructionDetails.SuspendLayout()
        CType(Me.gcJobInstructionTemplateLink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvJobInstructionTemplateLink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(12, 132)
        Me.btnUpdate.MinimumSize = New System.Drawing.Size(0, 30)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(104, 30)
        Me.btnUpdate.StyleController = Me.LayoutControl1
        Me.btnUpdate.TabIndex = 6
        Me.btnUpdate.Text = "&Update"
        '
        'txtTemplateName
        '
        Me.txtTemplateName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTemplateName.Location = New System.Drawing.Point(12, 28)
        Me.txtTemplateName.Name = "txtTemplateName"
        Me.txtTemplateName.Properties.AccessibleDescription = "Machine Name"
        Me.txtTemplateName.Properties.AccessibleName = "Machine Name"
        Me.txtTemplateName.Properties.MaxLength = 50
        Me.txtTemplateName.Size = New System.Drawing.Size(767, 20)
        Me.txtTemplateName.StyleController = Me.LayoutControl1
        Me.txtTemplateName.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(12, 567)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(0, 30)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 30)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "&Cancel"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.btnDelete.Location = New System.Drawing.Point(120, 567)
        Me.btnDelete.MinimumSize = New System.Drawing.Size(0, 30)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(111, 30)
        Me.btnDelete.StyleController = Me.LayoutControl1
        Me.btnDelete.TabIndex = 9
        Me.btnDelete.Text = "&Delete"
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'lueAssetType
        '
        Me.lueAssetType.Location = New System.Drawing.Point(12, 68)
        Me.lueAssetType.Name = "lueAssetType"
        Me.lueAssetType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueAssetType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MachineID", "Machine ID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MachineName", "Machine Name")})
        Me.lueAssetType.Properties.NullText = ""
        Me.lueAssetType.Size = New System.Drawing.Size(767, 20)
        Me.lueAssetType.StyleController = Me.LayoutControl1
        Me.lueAssetType.TabIndex = 3
        '
        'lueJobType
        '
        Me.lueJobType.Location = New System.Drawing.Point(12, 108)
        Me.lueJobType.Name = "lueJobType"
        Me.lueJobType.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.lueJobType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueJobType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TypeCode", "Type Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TypeDescription", "Type Description")})
        Me.lueJobType.Properties.DisplayMember = "TypeCode"
        Me.lueJobType.Properties.NullText = ""
        Me.lueJobType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.lueJobType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lueJobType.Properties.ValueMember = "JobTypeID"
        Me.lueJobType.Size = New System.Drawing.Size(767, 20)
        Me.lueJobType.StyleController = Me.LayoutControl1
        Me.lueJobType.TabIndex = 5
        '
        'groupInstructionDetails
        '
        Me.groupInstructionDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.groupInstructionDetails.Controls.Add(Me.gcJobInstructionTemplateLink)
        Me.groupInstructionDetails.Controls.Add(Me.StandaloneBarDockControl1)
        Me.groupInstructionDetails.Location = New System.Drawing.Point(12, 166)
        Me.groupInstructionDetails.Name = "groupInstructionDetails"
        Me.groupInstructionDetails.Size = New System.Drawing.Size(767, 397)
        Me.groupInstructionDetails.TabIndex = 7
        Me.groupInstructionDetails.Text = "Instruction Description && Sequence"
        '
        'gcJobInstructionTemplateLink
        '
        Me.gcJobInstructionTemplateLink.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcJobInstructionTemplateLink.Location = New System.Drawing.Point(2, 52)
        Me.gcJobInstructionTemplateLink.MainView = Me.gvJobInstructionTemplateLink
        Me.gcJobInstructionTemplateLink.MenuManager = Me.BarManager1
        Me.gcJobInstructionTemplateLink.Name = "gcJobInstructionTemplateLink"
        Me.gcJobInstructionTemplateLink.Size = New System.Drawing.Size(763, 343)
        Me.gcJobInstructionTemplateLink.TabIndex = 0
        Me.gcJobInstructionTemplateLink.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvJobInstructionTemplateLink})
        '
        'gvJobInstructionTemplateLink
        '
        Me.gvJobInstructionTemplateLink.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colJitLinkID, Me.colJitID, Me.colInstructionID, Me.colSeqNo, Me.colDescription})
        Me.gvJobInstructionTemplateLink.GridControl = Me.gcJobInstructionTemplateLink
        Me.gvJobInstructionTemplateLink.Name = "gvJobInstructionTemplateLink"
        Me.gvJobInstructionTemplateLink.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvJobInstructionTemplateLink.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvJobInstructionTemplateLink.OptionsBehavior.Editable = False
        Me.gvJobInstructionTemplateLink.OptionsBehavior.[ReadOnly] = True
        Me.gvJobInstructionTemplateLink.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvJobInstructionTemplateLink.OptionsView.ShowGroupPanel = False
        Me.gvJobInstructionTemplateLink.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colSeqNo, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colJitLinkID
        '
        Me.colJitLinkID.Caption = "JitLinkID"
        Me.colJitLinkID.FieldName = "JitLinkID"
        Me.colJitLinkID.Name = "colJitLinkID"
        '
        'colJitID
        '
        Me.colJitID.Caption = "JitID"
        Me.colJitID.FieldName = "JitID"
        Me.colJitID.Name = "colJitID"
        '
        'colInstructionID
        '
        Me.colInstructionID.Caption = "InstructionID"
        Me.colInstructionID.FieldName = "InstructionID"
        Me.colInstructionID.Name = "colInstructionID"
        '
        'colSeqNo
        '
        Me.colSeqNo.Caption = "Sequence No"
        Me.colSeqNo.FieldName = "SeqNo"
        Me.colSeqNo.Name = "colSeqNo"
        Me.colSeqNo.Visible = True
        Me.colSeqNo.VisibleIndex = 0
        Me.colSeqNo.Width = 115
        '
        'colDescription
        '
        Me.colDescription.Caption = "Description"
        Me.colDescription.FieldName = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.Visible = True
        Me.colDescription.VisibleIndex = 1
        Me.colDescription.Width = 432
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
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAddInstruction, Me.bbiEditInstruction, Me.bbiDeleteInstruction, Me.bbiRefreshInstruction})
        Me.BarManager1.MaxItemId = 4
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar1.FloatLocation = New System.Drawing.Point(67, 292)
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAddInstruction), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEditInstruction), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDeleteInstruction), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefreshInstruction, True)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar1.Text = "Tools"
        '
        'bbiAddInstruction
        '
        Me.bbiAddInstruction.Caption = "Add "
        Me.bbiAddInstruction.Id = 0
        Me.bbiAddInstruction.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.bbiAddInstruction.Name = "bbiAddInstruction"
        '
        'bbiEditInstruction
        '
        Me.bbiEditInstruction.Caption = "Edit"
        Me.bbiEditInstruction.Id = 1
        Me.bbiEditInstruction.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiEditInstruction.Name = "bbiEditInstruction"
        '
        'bbiDeleteInstruction
        '
        Me.bbiDeleteInstruction.Caption = "Delete"
        Me.bbiDeleteInstruction.Id = 2
        Me.bbiDeleteInstruction.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiDeleteInstruction.Name = "bbiDeleteInstruction"
        '
        'bbiRefreshInstruction
        '
        Me.bbiRefreshInstruction.Caption = "Refresh"
        Me.bbiRefreshInstruction.Id = 3
        Me.bbiRefreshInstruction.ImageOptions.Image = My.Resources.Resources.Refresh_16
        Me.bbiRefreshInstruction.Name = "bbiRefreshInstruction"
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.CausesValidation = False
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(2, 23)
        Me.StandaloneBarDockControl1.Manager = Me.BarManager1
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(763, 29)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(791, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 609)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(791, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 609)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(791, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 609)
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomization = False
        Me.LayoutControl1.Controls.Add(Me.btnDelete)
        Me.LayoutControl1.Controls.Add(Me.groupInstructionDetails)
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.lueJobType)
        Me.LayoutControl1.Controls.Add(Me.btnUpdate)
        Me.LayoutControl1.Controls.Add(Me.txtTemplateName)
        Me.LayoutControl1.Controls.Add(Me.lueAssetType)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(1127, 354, 650, 400))
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(791, 609)
        Me.LayoutControl1.TabIndex = 14
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.EmptySpaceItem1, Me.EmptySpaceItem2})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(791, 609)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.txtTemplateName
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(771, 40)
        Me.LayoutControlItem1.Text = "Template Name:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(92, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.lueAssetType
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(771, 40)
        Me.LayoutControlItem2.Text = "Asset Type:"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(92, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.lueJobType
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 80)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(771, 40)
        Me.LayoutControlItem3.Text = "Job Type:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(92, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnUpdate
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(108, 34)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(108, 34)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(108, 34)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.groupInstructionDetails
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 154)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(771, 401)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.btnCancel
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 555)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(108, 34)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(108, 34)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(108, 34)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.btnDelete
        Me.LayoutControlItem7.Location = New System.Drawing.Point(108, 555)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(115, 34)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(115, 34)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(115, 34)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(108, 120)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(663, 34)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(223, 555)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(548, 34)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'AddEditJobInstructionTemplateForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(791, 609)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddEditJobInstructionTemplateForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Job Instruction Template"
        CType(Me.txtTemplateName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueAssetType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueJobType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.groupInstructionDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupInstructionDetails.ResumeLayout(False)
        CType(Me.gcJobInstructionTemplateLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvJobInstructionTemplateLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtTemplateName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnUpdate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents lueAssetType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lueJobType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents groupInstructionDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcJobInstructionTemplateLink As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvJobInstructionTemplateLink As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents StandaloneBarDockControl1 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents bbiAddInstruction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditInstruction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteInstruction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRefreshInstruction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colJitLinkID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colJitID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colInstructionID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSeqNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
End Class
