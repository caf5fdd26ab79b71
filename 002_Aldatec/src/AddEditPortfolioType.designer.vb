<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AddEditPortfolioType
    Inherits Allocate365.Library.BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ColumnStateRepository1 As ColumnStateRepository = New ColumnStateRepository()
        Dim ColumnStateRepository2 As ColumnStateRepository = New ColumnStateRepository()
        Me.btnAdd = New Allocate365.Library.BaseButton(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtNote = New DevExpress.XtraEditors.MemoEdit()
        Me.chkExcludeFromAlert = New Allocate365.Library.BaseCheckEdit(Me.components)
        Me.chkIsActive = New Allocate365.Library.BaseCheckEdit(Me.components)
        Me.chkShowBroker = New Allocate365.Library.BaseCheckEdit(Me.components)
        Me.txtDisplayIndex = New DevExpress.XtraEditors.TextEdit()
        Me.chkAsset = New Allocate365.Library.BaseCheckEdit(Me.components)
        Me.chkOperator = New Allocate365.Library.BaseCheckEdit(Me.components)
        Me.chkSupplier = New Allocate365.Library.BaseCheckEdit(Me.components)
        Me.griMachine = New DevExpress.XtraGrid.GridControl()
        Me.vwMachines = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colMachineID = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.colMachineName = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.colIsSelected = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.btnCancel = New Allocate365.Library.BaseButton(Me.components)
        Me.txtTypeName = New DevExpress.XtraEditors.TextEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.GridViewColumnCheckboxHeader_TypeOfWork = New Aldatec.GridViewColumnCheckboxHeader()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txtNote.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkExcludeFromAlert.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsActive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowBroker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDisplayIndex.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAsset.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSupplier.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.griMachine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwMachines, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTypeName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(12, 503)
        Me.btnAdd.MaximumSize = New System.Drawing.Size(75, 30)
        Me.btnAdd.MinimumSize = New System.Drawing.Size(75, 30)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 30)
        Me.btnAdd.StyleController = Me.LayoutControl1
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "Add"
        Me.btnAdd.TranslationName = "btnAdd"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.txtNote)
        Me.LayoutControl1.Controls.Add(Me.chkExcludeFromAlert)
        Me.LayoutControl1.Controls.Add(Me.chkIsActive)
        Me.LayoutControl1.Controls.Add(Me.chkShowBroker)
        Me.LayoutControl1.Controls.Add(Me.txtDisplayIndex)
        Me.LayoutControl1.Controls.Add(Me.chkAsset)
        Me.LayoutControl1.Controls.Add(Me.chkOperator)
        Me.LayoutControl1.Controls.Add(Me.chkSupplier)
        Me.LayoutControl1.Controls.Add(Me.griMachine)
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.btnAdd)
        Me.LayoutControl1.Controls.Add(Me.txtTypeName)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(679, 0, 650, 400)
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(485, 545)
        Me.LayoutControl1.TabIndex = 5
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'txtNote
        '
        Me.txtNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNote.Location = New System.Drawing.Point(12, 375)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Properties.MaxLength = 1000
        Me.txtNote.Size = New System.Drawing.Size(461, 101)
        Me.txtNote.StyleController = Me.LayoutControl1
        Me.txtNote.TabIndex = 22
        '
        'chkExcludeFromAlert
        '
        Me.chkExcludeFromAlert.Location = New System.Drawing.Point(143, 480)
        Me.chkExcludeFromAlert.Name = "chkExcludeFromAlert"
        Me.chkExcludeFromAlert.Properties.Caption = "Exclude from Alerts"
        Me.chkExcludeFromAlert.Size = New System.Drawing.Size(330, 19)
        Me.chkExcludeFromAlert.StyleController = Me.LayoutControl1
        Me.chkExcludeFromAlert.TabIndex = 21
        '
        'chkIsActive
        '
        Me.chkIsActive.Location = New System.Drawing.Point(371, 28)
        Me.chkIsActive.Name = "chkIsActive"
        Me.chkIsActive.Properties.Caption = "Is Active"
        Me.chkIsActive.Size = New System.Drawing.Size(102, 19)
        Me.chkIsActive.StyleController = Me.LayoutControl1
        Me.chkIsActive.TabIndex = 20
        Me.chkIsActive.TranslationName = "cbAlwaysAvailable"
        '
        'chkShowBroker
        '
        Me.chkShowBroker.Location = New System.Drawing.Point(12, 480)
        Me.chkShowBroker.Name = "chkShowBroker"
        Me.chkShowBroker.Properties.Caption = "Show Broker"
        Me.chkShowBroker.Size = New System.Drawing.Size(127, 19)
        Me.chkShowBroker.StyleController = Me.LayoutControl1
        Me.chkShowBroker.TabIndex = 19
        '
        'txtDisplayIndex
        '
        Me.txtDisplayIndex.Location = New System.Drawing.Point(264, 28)
        Me.txtDisplayIndex.Name = "txtDisplayIndex"
        Me.txtDisplayIndex.Properties.Mask.EditMask = "f0"
        Me.txtDisplayIndex.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtDisplayIndex.Size = New System.Drawing.Size(103, 20)
        Me.txtDisplayIndex.StyleController = Me.LayoutControl1
        Me.txtDisplayIndex.TabIndex = 18
        '
        'chkAsset
        '
        Me.chkAsset.Location = New System.Drawing.Point(210, 52)
        Me.chkAsset.Name = "chkAsset"
        Me.chkAsset.Properties.Caption = "Asset/Equipment"
        Me.chkAsset.Size = New System.Drawing.Size(263, 19)
        Me.chkAsset.StyleController = Me.LayoutControl1
        Me.chkAsset.TabIndex = 17
        Me.chkAsset.TranslationName = "cbAlwaysAvailable"
        '
        'chkOperator
        '
        Me.chkOperator.Location = New System.Drawing.Point(104, 52)
        Me.chkOperator.Name = "chkOperator"
        Me.chkOperator.Properties.Caption = "Operator"
        Me.chkOperator.Size = New System.Drawing.Size(102, 19)
        Me.chkOperator.StyleController = Me.LayoutControl1
        Me.chkOperator.TabIndex = 16
        Me.chkOperator.TranslationName = "cbAlwaysAvailable"
        '
        'chkSupplier
        '
        Me.chkSupplier.Location = New System.Drawing.Point(12, 52)
        Me.chkSupplier.Name = "chkSupplier"
        Me.chkSupplier.Properties.Caption = "Supplier"
        Me.chkSupplier.Size = New System.Drawing.Size(88, 19)
        Me.chkSupplier.StyleController = Me.LayoutControl1
        Me.chkSupplier.TabIndex = 15
        Me.chkSupplier.TranslationName = "cbAlwaysAvailable"
        '
        'griMachine
        '
        Me.griMachine.Location = New System.Drawing.Point(12, 91)
        Me.griMachine.MainView = Me.vwMachines
        Me.griMachine.Name = "griMachine"
        Me.griMachine.Size = New System.Drawing.Size(461, 264)
        Me.griMachine.TabIndex = 6
        Me.griMachine.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwMachines})
        '
        'vwMachines
        '
        Me.vwMachines.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colMachineID, Me.colMachineName, Me.colIsSelected})
        Me.vwMachines.GridControl = Me.griMachine
        Me.vwMachines.Name = "vwMachines"
        Me.vwMachines.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwMachines.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwMachines.OptionsView.ShowGroupPanel = False
        '
        'colMachineID
        '
        Me.colMachineID.FieldName = "MachineID"
        Me.colMachineID.Name = "colMachineID"
        '
        'colMachineName
        '
        Me.colMachineName.Caption = "Asset Type"
        Me.colMachineName.FieldName = "MachineName"
        Me.colMachineName.Name = "colMachineName"
        Me.colMachineName.OptionsColumn.AllowEdit = False
        Me.colMachineName.OptionsColumn.ReadOnly = True
        ColumnStateRepository1.Checked = False
        ColumnStateRepository1.State = DevExpress.Utils.Drawing.ObjectState.Normal
        Me.colMachineName.Tag = ColumnStateRepository1
        Me.colMachineName.TranslationName = "MachineName"
        Me.colMachineName.Visible = True
        Me.colMachineName.VisibleIndex = 1
        Me.colMachineName.Width = 223
        '
        'colIsSelected
        '
        Me.colIsSelected.Caption = " "
        Me.colIsSelected.FieldName = "IsSelected"
        Me.colIsSelected.Name = "colIsSelected"
        Me.colIsSelected.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.colIsSelected.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colIsSelected.OptionsColumn.AllowMove = False
        Me.colIsSelected.OptionsColumn.AllowShowHide = False
        Me.colIsSelected.OptionsColumn.ShowInCustomizationForm = False
        ColumnStateRepository2.Checked = False
        ColumnStateRepository2.State = DevExpress.Utils.Drawing.ObjectState.Normal
        Me.colIsSelected.Tag = ColumnStateRepository2
        Me.colIsSelected.Visible = True
        Me.colIsSelected.VisibleIndex = 0
        Me.colIsSelected.Width = 22
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(91, 503)
        Me.btnCancel.MaximumSize = New System.Drawing.Size(75, 30)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(75, 30)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TranslationName = "btnCancel"
        '
        'txtTypeName
        '
        Me.txtTypeName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTypeName.Location = New System.Drawing.Point(12, 28)
        Me.txtTypeName.Name = "txtTypeName"
        Me.txtTypeName.Size = New System.Drawing.Size(248, 20)
        Me.txtTypeName.StyleController = Me.LayoutControl1
        Me.txtTypeName.TabIndex = 1
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.EmptySpaceItem1, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(485, 545)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.txtTypeName
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(252, 40)
        Me.LayoutControlItem1.Text = "Portfolio Name:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(97, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.griMachine
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 63)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(465, 284)
        Me.LayoutControlItem2.Text = "Assets Operated:"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(97, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnAdd
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 491)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(79, 34)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnCancel
        Me.LayoutControlItem4.Location = New System.Drawing.Point(79, 491)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(79, 34)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(158, 491)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(307, 34)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.chkSupplier
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(92, 23)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.chkOperator
        Me.LayoutControlItem6.Location = New System.Drawing.Point(92, 40)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(106, 23)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.chkAsset
        Me.LayoutControlItem7.Location = New System.Drawing.Point(198, 40)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(267, 23)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.txtDisplayIndex
        Me.LayoutControlItem8.Location = New System.Drawing.Point(252, 0)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(107, 40)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(107, 40)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(107, 40)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "Display Order:"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(97, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.chkShowBroker
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 468)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(131, 23)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.chkIsActive
        Me.LayoutControlItem10.Location = New System.Drawing.Point(359, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(106, 40)
        Me.LayoutControlItem10.Text = " "
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(97, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.chkExcludeFromAlert
        Me.LayoutControlItem11.Location = New System.Drawing.Point(131, 468)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(334, 23)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem12.Control = Me.txtNote
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 347)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(465, 121)
        Me.LayoutControlItem12.Text = "Notes:"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(97, 13)
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'GridViewColumnCheckboxHeader_TypeOfWork
        '
        Me.GridViewColumnCheckboxHeader_TypeOfWork.CheckFieldName = "IsSelected"
        Me.GridViewColumnCheckboxHeader_TypeOfWork.DrawCheckBoxByDefault = True
        Me.GridViewColumnCheckboxHeader_TypeOfWork.View = Me.vwMachines
        '
        'AddEditPortfolioType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 545)
        Me.Controls.Add(Me.LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddEditPortfolioType"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Edit Portfolio Type"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txtNote.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkExcludeFromAlert.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsActive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkShowBroker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDisplayIndex.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAsset.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSupplier.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.griMachine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwMachines, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTypeName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnAdd As Allocate365.Library.BaseButton
    Friend WithEvents btnCancel As Allocate365.Library.BaseButton
    Friend WithEvents txtTypeName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents griMachine As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwMachines As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colMachineID As Allocate365.Library.BaseGridColumn
    Friend WithEvents colMachineName As Allocate365.Library.BaseGridColumn
    Friend WithEvents colIsSelected As Allocate365.Library.BaseGridColumn
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents chkAsset As Allocate365.Library.BaseCheckEdit
    Friend WithEvents chkOperator As Allocate365.Library.BaseCheckEdit
    Friend WithEvents chkSupplier As Allocate365.Library.BaseCheckEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents txtDisplayIndex As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkShowBroker As Allocate365.Library.BaseCheckEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkIsActive As Allocate365.Library.BaseCheckEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkExcludeFromAlert As Allocate365.Library.BaseCheckEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridViewColumnCheckboxHeader_TypeOfWork As GridViewColumnCheckboxHeader
    Friend WithEvents txtNote As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
End Class
