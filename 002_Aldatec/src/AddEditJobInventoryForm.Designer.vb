<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddEditJobInventoryForm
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
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.btnAddEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.txtActCost = New DevExpress.XtraEditors.SpinEdit()
        Me.txtActTotal = New DevExpress.XtraEditors.SpinEdit()
        Me.txtEstTotal = New DevExpress.XtraEditors.SpinEdit()
        Me.txtEstCost = New DevExpress.XtraEditors.SpinEdit()
        Me.txtEstQuantity = New DevExpress.XtraEditors.SpinEdit()
        Me.txtActQuantity = New DevExpress.XtraEditors.SpinEdit()
        Me.btnAddUOM = New DevExpress.XtraEditors.SimpleButton()
        Me.lueUOMs = New DevExpress.XtraEditors.LookUpEdit()
        Me.lueInventoryItem = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnAddInventoryItem = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAddStore = New DevExpress.XtraEditors.SimpleButton()
        Me.lueStores = New DevExpress.XtraEditors.LookUpEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.bbiDeleteModel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditModel = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txtActCost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtActTotal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEstTotal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEstCost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEstQuantity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtActQuantity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueUOMs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueInventoryItem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueStores.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = "Cancel"
        Me.btnCancel.AccessibleName = "Cancel"
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(186, 281)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(0, 30)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(172, 30)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "&Cancel"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomization = False
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.btnAddEdit)
        Me.LayoutControl1.Controls.Add(Me.txtActCost)
        Me.LayoutControl1.Controls.Add(Me.txtActTotal)
        Me.LayoutControl1.Controls.Add(Me.txtEstTotal)
        Me.LayoutControl1.Controls.Add(Me.txtEstCost)
        Me.LayoutControl1.Controls.Add(Me.txtEstQuantity)
        Me.LayoutControl1.Controls.Add(Me.txtActQuantity)
        Me.LayoutControl1.Controls.Add(Me.btnAddUOM)
        Me.LayoutControl1.Controls.Add(Me.lueUOMs)
        Me.LayoutControl1.Controls.Add(Me.lueInventoryItem)
        Me.LayoutControl1.Controls.Add(Me.btnAddInventoryItem)
        Me.LayoutControl1.Controls.Add(Me.btnAddStore)
        Me.LayoutControl1.Controls.Add(Me.lueStores)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(1014, 290, 650, 400)
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(370, 323)
        Me.LayoutControl1.TabIndex = 19
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'btnAddEdit
        '
        Me.btnAddEdit.AccessibleDescription = "Delete"
        Me.btnAddEdit.AccessibleName = "Delete"
        Me.btnAddEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddEdit.Location = New System.Drawing.Point(12, 281)
        Me.btnAddEdit.MinimumSize = New System.Drawing.Size(0, 30)
        Me.btnAddEdit.Name = "btnAddEdit"
        Me.btnAddEdit.Size = New System.Drawing.Size(170, 30)
        Me.btnAddEdit.StyleController = Me.LayoutControl1
        Me.btnAddEdit.TabIndex = 13
        Me.btnAddEdit.Text = "&Add"
        '
        'txtActCost
        '
        Me.txtActCost.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtActCost.Location = New System.Drawing.Point(84, 228)
        Me.txtActCost.Name = "txtActCost"
        Me.txtActCost.Properties.DisplayFormat.FormatString = "c2"
        Me.txtActCost.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtActCost.Properties.EditFormat.FormatString = "c2"
        Me.txtActCost.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtActCost.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtActCost.Properties.MaskSettings.Set("mask", "c2")
        Me.txtActCost.Size = New System.Drawing.Size(132, 20)
        Me.txtActCost.StyleController = Me.LayoutControl1
        Me.txtActCost.TabIndex = 3
        '
        'txtActTotal
        '
        Me.txtActTotal.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtActTotal.Enabled = False
        Me.txtActTotal.Location = New System.Drawing.Point(257, 204)
        Me.txtActTotal.Name = "txtActTotal"
        Me.txtActTotal.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtActTotal.Properties.Appearance.Options.UseForeColor = True
        Me.txtActTotal.Properties.DisplayFormat.FormatString = "${0:n2}"
        Me.txtActTotal.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtActTotal.Properties.EditFormat.FormatString = "${0:n2}"
        Me.txtActTotal.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtActTotal.Properties.Mask.EditMask = "n2"
        Me.txtActTotal.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtActTotal.Properties.ReadOnly = True
        Me.txtActTotal.Size = New System.Drawing.Size(93, 20)
        Me.txtActTotal.StyleController = Me.LayoutControl1
        Me.txtActTotal.TabIndex = 5
        '
        'txtEstTotal
        '
        Me.txtEstTotal.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtEstTotal.Enabled = False
        Me.txtEstTotal.Location = New System.Drawing.Point(260, 119)
        Me.txtEstTotal.Name = "txtEstTotal"
        Me.txtEstTotal.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtEstTotal.Properties.Appearance.Options.UseForeColor = True
        Me.txtEstTotal.Properties.DisplayFormat.FormatString = "n2"
        Me.txtEstTotal.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtEstTotal.Properties.EditFormat.FormatString = "n2"
        Me.txtEstTotal.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtEstTotal.Properties.Mask.EditMask = "c2"
        Me.txtEstTotal.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtEstTotal.Properties.ReadOnly = True
        Me.txtEstTotal.Size = New System.Drawing.Size(90, 20)
        Me.txtEstTotal.StyleController = Me.LayoutControl1
        Me.txtEstTotal.TabIndex = 5
        '
        'txtEstCost
        '
        Me.txtEstCost.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtEstCost.Location = New System.Drawing.Point(84, 143)
        Me.txtEstCost.Name = "txtEstCost"
        Me.txtEstCost.Properties.DisplayFormat.FormatString = "c2"
        Me.txtEstCost.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtEstCost.Properties.EditFormat.FormatString = "c2"
        Me.txtEstCost.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtEstCost.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtEstCost.Properties.MaskSettings.Set("mask", "c2")
        Me.txtEstCost.Size = New System.Drawing.Size(135, 20)
        Me.txtEstCost.StyleController = Me.LayoutControl1
        Me.txtEstCost.TabIndex = 3
        '
        'txtEstQuantity
        '
        Me.txtEstQuantity.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtEstQuantity.Location = New System.Drawing.Point(84, 119)
        Me.txtEstQuantity.Name = "txtEstQuantity"
        Me.txtEstQuantity.Properties.DisplayFormat.FormatString = "n2"
        Me.txtEstQuantity.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtEstQuantity.Properties.EditFormat.FormatString = "n2"
        Me.txtEstQuantity.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtEstQuantity.Size = New System.Drawing.Size(135, 20)
        Me.txtEstQuantity.StyleController = Me.LayoutControl1
        Me.txtEstQuantity.TabIndex = 1
        '
        'txtActQuantity
        '
        Me.txtActQuantity.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtActQuantity.Location = New System.Drawing.Point(84, 204)
        Me.txtActQuantity.Name = "txtActQuantity"
        Me.txtActQuantity.Properties.DisplayFormat.FormatString = "n2"
        Me.txtActQuantity.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtActQuantity.Properties.EditFormat.FormatString = "n2"
        Me.txtActQuantity.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtActQuantity.Size = New System.Drawing.Size(132, 20)
        Me.txtActQuantity.StyleController = Me.LayoutControl1
        Me.txtActQuantity.TabIndex = 1
        '
        'btnAddUOM
        '
        Me.btnAddUOM.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.btnAddUOM.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAddUOM.Location = New System.Drawing.Point(324, 64)
        Me.btnAddUOM.Name = "btnAddUOM"
        Me.btnAddUOM.Size = New System.Drawing.Size(34, 22)
        Me.btnAddUOM.StyleController = Me.LayoutControl1
        Me.btnAddUOM.TabIndex = 8
        '
        'lueUOMs
        '
        Me.lueUOMs.Enabled = False
        Me.lueUOMs.Location = New System.Drawing.Point(76, 64)
        Me.lueUOMs.Name = "lueUOMs"
        Me.lueUOMs.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueUOMs.Properties.NullText = ""
        Me.lueUOMs.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.lueUOMs.Size = New System.Drawing.Size(244, 20)
        Me.lueUOMs.StyleController = Me.LayoutControl1
        Me.lueUOMs.TabIndex = 7
        '
        'lueInventoryItem
        '
        Me.lueInventoryItem.Location = New System.Drawing.Point(76, 12)
        Me.lueInventoryItem.Name = "lueInventoryItem"
        Me.lueInventoryItem.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueInventoryItem.Properties.NullText = ""
        Me.lueInventoryItem.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.lueInventoryItem.Properties.ThrowExceptionOnInvalidLookUpEditValueType = True
        Me.lueInventoryItem.Size = New System.Drawing.Size(244, 20)
        Me.lueInventoryItem.StyleController = Me.LayoutControl1
        Me.lueInventoryItem.TabIndex = 1
        '
        'btnAddInventoryItem
        '
        Me.btnAddInventoryItem.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.btnAddInventoryItem.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAddInventoryItem.Location = New System.Drawing.Point(324, 12)
        Me.btnAddInventoryItem.Name = "btnAddInventoryItem"
        Me.btnAddInventoryItem.Size = New System.Drawing.Size(34, 22)
        Me.btnAddInventoryItem.StyleController = Me.LayoutControl1
        Me.btnAddInventoryItem.TabIndex = 2
        Me.btnAddInventoryItem.Text = " "
        '
        'btnAddStore
        '
        Me.btnAddStore.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.btnAddStore.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAddStore.Location = New System.Drawing.Point(324, 38)
        Me.btnAddStore.Name = "btnAddStore"
        Me.btnAddStore.Size = New System.Drawing.Size(34, 22)
        Me.btnAddStore.StyleController = Me.LayoutControl1
        Me.btnAddStore.TabIndex = 5
        '
        'lueStores
        '
        Me.lueStores.Enabled = False
        Me.lueStores.Location = New System.Drawing.Point(76, 38)
        Me.lueStores.Name = "lueStores"
        Me.lueStores.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueStores.Properties.NullText = ""
        Me.lueStores.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.lueStores.Size = New System.Drawing.Size(244, 20)
        Me.lueStores.StyleController = Me.LayoutControl1
        Me.lueStores.TabIndex = 4
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlGroup1, Me.LayoutControlGroup2, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.EmptySpaceItem1})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(370, 323)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.lueInventoryItem
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(312, 26)
        Me.LayoutControlItem1.Text = "Item:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(52, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.btnAddInventoryItem
        Me.LayoutControlItem2.Location = New System.Drawing.Point(312, 0)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(38, 26)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(38, 26)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(38, 26)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.lueStores
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(312, 26)
        Me.LayoutControlItem3.Text = "Store:"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(52, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnAddStore
        Me.LayoutControlItem4.Location = New System.Drawing.Point(312, 26)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(38, 26)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(38, 26)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(38, 26)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.lueUOMs
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(312, 26)
        Me.LayoutControlItem5.Text = "UOM:"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(52, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.btnAddUOM
        Me.LayoutControlItem6.Location = New System.Drawing.Point(312, 52)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(38, 26)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(38, 26)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(38, 26)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.EmptySpaceItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 78)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(350, 85)
        Me.LayoutControlGroup1.Text = "Estimated values"
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.txtEstQuantity
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(203, 24)
        Me.LayoutControlItem8.Text = "Quantity:"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(52, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem9.Control = Me.txtEstCost
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(203, 24)
        Me.LayoutControlItem9.Text = "Cost:"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(52, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem10.Control = Me.txtEstTotal
        Me.LayoutControlItem10.Location = New System.Drawing.Point(203, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(131, 24)
        Me.LayoutControlItem10.Text = "Total:"
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(32, 20)
        Me.LayoutControlItem10.TextToControlDistance = 5
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(203, 24)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(131, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.EmptySpaceItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 163)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(350, 85)
        Me.LayoutControlGroup2.Text = "Actual values"
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem11.Control = Me.txtActQuantity
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(200, 24)
        Me.LayoutControlItem11.Text = "Quantity:"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(52, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem12.Control = Me.txtActTotal
        Me.LayoutControlItem12.Location = New System.Drawing.Point(200, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(134, 24)
        Me.LayoutControlItem12.Text = "Total:"
        Me.LayoutControlItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(32, 20)
        Me.LayoutControlItem12.TextToControlDistance = 5
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem13.Control = Me.txtActCost
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(200, 24)
        Me.LayoutControlItem13.Text = "Cost:"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(52, 13)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(200, 24)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(134, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.btnAddEdit
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 269)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(174, 34)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.btnCancel
        Me.LayoutControlItem15.Location = New System.Drawing.Point(174, 269)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(176, 34)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 248)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(350, 21)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiDeleteModel, Me.bbiEditModel})
        Me.BarManager1.MaxItemId = 2
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(370, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 323)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(370, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 323)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(370, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 323)
        '
        'bbiDeleteModel
        '
        Me.bbiDeleteModel.Caption = "Delete Model"
        Me.bbiDeleteModel.Id = 0
        Me.bbiDeleteModel.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiDeleteModel.Name = "bbiDeleteModel"
        '
        'bbiEditModel
        '
        Me.bbiEditModel.Caption = "Edit Model"
        Me.bbiEditModel.Id = 1
        Me.bbiEditModel.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiEditModel.Name = "bbiEditModel"
        '
        'AddEditJobInventoryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 323)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddEditJobInventoryForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Job Inventory"
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txtActCost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtActTotal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEstTotal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEstCost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEstQuantity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtActQuantity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueUOMs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueInventoryItem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueStores.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents btnAddEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents bbiDeleteModel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditModel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtActTotal As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtActCost As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtEstTotal As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents btnAddUOM As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lueUOMs As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnAddStore As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lueStores As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnAddInventoryItem As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lueInventoryItem As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtEstCost As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtEstQuantity As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents txtActQuantity As DevExpress.XtraEditors.SpinEdit
End Class
