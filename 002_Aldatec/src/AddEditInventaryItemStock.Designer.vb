<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddEditInventaryItemStock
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
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.txtBinLocation = New DevExpress.XtraEditors.TextEdit()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.btnAddStore = New DevExpress.XtraEditors.SimpleButton()
        Me.lueStores = New DevExpress.XtraEditors.LookUpEdit()
        Me.spinStockQuantity = New DevExpress.XtraEditors.SpinEdit()
        Me.spinMinimumQuantity = New DevExpress.XtraEditors.SpinEdit()
        Me.spinMaximumQuantity = New DevExpress.XtraEditors.SpinEdit()
        Me.spinReorderQuantity = New DevExpress.XtraEditors.SpinEdit()
        Me.spinQtyOnOrder = New DevExpress.XtraEditors.SpinEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.txtBinLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueStores.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinStockQuantity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinMinimumQuantity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinMaximumQuantity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinReorderQuantity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinQtyOnOrder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(12, 325)
        Me.btnAdd.MinimumSize = New System.Drawing.Size(0, 30)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(139, 30)
        Me.btnAdd.StyleController = Me.LayoutControl1
        Me.btnAdd.TabIndex = 15
        Me.btnAdd.Text = "Add"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(155, 325)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(0, 30)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(140, 30)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "Cancel"
        '
        'txtBinLocation
        '
        Me.txtBinLocation.Location = New System.Drawing.Point(12, 70)
        Me.txtBinLocation.Name = "txtBinLocation"
        Me.txtBinLocation.Size = New System.Drawing.Size(283, 20)
        Me.txtBinLocation.StyleController = Me.LayoutControl1
        Me.txtBinLocation.TabIndex = 4
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'btnAddStore
        '
        Me.btnAddStore.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.btnAddStore.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnAddStore.Location = New System.Drawing.Point(270, 28)
        Me.btnAddStore.Name = "btnAddStore"
        Me.btnAddStore.Size = New System.Drawing.Size(25, 22)
        Me.btnAddStore.StyleController = Me.LayoutControl1
        Me.btnAddStore.TabIndex = 2
        '
        'lueStores
        '
        Me.lueStores.Location = New System.Drawing.Point(12, 28)
        Me.lueStores.Name = "lueStores"
        Me.lueStores.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueStores.Properties.NullText = ""
        Me.lueStores.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.lueStores.Size = New System.Drawing.Size(254, 20)
        Me.lueStores.StyleController = Me.LayoutControl1
        Me.lueStores.TabIndex = 1
        '
        'spinStockQuantity
        '
        Me.spinStockQuantity.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spinStockQuantity.Location = New System.Drawing.Point(12, 110)
        Me.spinStockQuantity.Name = "spinStockQuantity"
        Me.spinStockQuantity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spinStockQuantity.Size = New System.Drawing.Size(283, 20)
        Me.spinStockQuantity.StyleController = Me.LayoutControl1
        Me.spinStockQuantity.TabIndex = 6
        '
        'spinMinimumQuantity
        '
        Me.spinMinimumQuantity.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spinMinimumQuantity.Location = New System.Drawing.Point(12, 150)
        Me.spinMinimumQuantity.Name = "spinMinimumQuantity"
        Me.spinMinimumQuantity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spinMinimumQuantity.Size = New System.Drawing.Size(283, 20)
        Me.spinMinimumQuantity.StyleController = Me.LayoutControl1
        Me.spinMinimumQuantity.TabIndex = 8
        '
        'spinMaximumQuantity
        '
        Me.spinMaximumQuantity.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spinMaximumQuantity.Location = New System.Drawing.Point(12, 190)
        Me.spinMaximumQuantity.Name = "spinMaximumQuantity"
        Me.spinMaximumQuantity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spinMaximumQuantity.Size = New System.Drawing.Size(283, 20)
        Me.spinMaximumQuantity.StyleController = Me.LayoutControl1
        Me.spinMaximumQuantity.TabIndex = 10
        '
        'spinReorderQuantity
        '
        Me.spinReorderQuantity.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spinReorderQuantity.Location = New System.Drawing.Point(12, 230)
        Me.spinReorderQuantity.Name = "spinReorderQuantity"
        Me.spinReorderQuantity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spinReorderQuantity.Size = New System.Drawing.Size(283, 20)
        Me.spinReorderQuantity.StyleController = Me.LayoutControl1
        Me.spinReorderQuantity.TabIndex = 12
        '
        'spinQtyOnOrder
        '
        Me.spinQtyOnOrder.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spinQtyOnOrder.Enabled = False
        Me.spinQtyOnOrder.Location = New System.Drawing.Point(12, 270)
        Me.spinQtyOnOrder.Name = "spinQtyOnOrder"
        Me.spinQtyOnOrder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spinQtyOnOrder.Size = New System.Drawing.Size(283, 20)
        Me.spinQtyOnOrder.StyleController = Me.LayoutControl1
        Me.spinQtyOnOrder.TabIndex = 14
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomization = False
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.spinQtyOnOrder)
        Me.LayoutControl1.Controls.Add(Me.btnAdd)
        Me.LayoutControl1.Controls.Add(Me.spinReorderQuantity)
        Me.LayoutControl1.Controls.Add(Me.lueStores)
        Me.LayoutControl1.Controls.Add(Me.spinMaximumQuantity)
        Me.LayoutControl1.Controls.Add(Me.btnAddStore)
        Me.LayoutControl1.Controls.Add(Me.txtBinLocation)
        Me.LayoutControl1.Controls.Add(Me.spinMinimumQuantity)
        Me.LayoutControl1.Controls.Add(Me.spinStockQuantity)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(307, 367)
        Me.LayoutControl1.TabIndex = 17
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(307, 367)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.lueStores
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(258, 42)
        Me.LayoutControlItem1.Text = "Store:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(101, 13)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 282)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(287, 31)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.btnAddStore
        Me.LayoutControlItem2.Location = New System.Drawing.Point(258, 0)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(29, 0)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(29, 42)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(29, 42)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "  "
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.txtBinLocation
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 42)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(287, 40)
        Me.LayoutControlItem3.Text = "Bin Location:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.spinStockQuantity
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 82)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(287, 40)
        Me.LayoutControlItem4.Text = "Qty on Hand:"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.spinMinimumQuantity
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 122)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(287, 40)
        Me.LayoutControlItem5.Text = "Min Qty on Hand:"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.Control = Me.spinMaximumQuantity
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 162)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(287, 40)
        Me.LayoutControlItem6.Text = "Max Qty on Hand:"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.Control = Me.spinReorderQuantity
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 202)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(287, 40)
        Me.LayoutControlItem7.Text = "Reorder Quantity:"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.spinQtyOnOrder
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 242)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(287, 40)
        Me.LayoutControlItem8.Text = "Qty on Order:"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.btnAdd
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 313)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(143, 34)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.btnCancel
        Me.LayoutControlItem10.Location = New System.Drawing.Point(143, 313)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(144, 34)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'AddEditInventaryItemStock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(307, 367)
        Me.Controls.Add(Me.LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddEditInventaryItemStock"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Inventory Item Stock"
        CType(Me.txtBinLocation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueStores.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinStockQuantity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinMinimumQuantity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinMaximumQuantity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinReorderQuantity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinQtyOnOrder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtBinLocation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents btnAddStore As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lueStores As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents spinReorderQuantity As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spinMaximumQuantity As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spinMinimumQuantity As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spinStockQuantity As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spinQtyOnOrder As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
End Class
