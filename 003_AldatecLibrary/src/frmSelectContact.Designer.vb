<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectContact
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectContact))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtEmails = New DevExpress.XtraEditors.TextEdit()
        Me.griSupplierContact = New DevExpress.XtraGrid.GridControl()
        Me.vwSupplierContact = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.layoutEmail = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabbedControlGroup2 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup_supplier = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.layout_SupplierName = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txtEmails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.griSupplierContact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwSupplierContact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup_supplier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layout_SupplierName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.txtEmails)
        Me.LayoutControl1.Controls.Add(Me.griSupplierContact)
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.btnOk)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(602, 444, 647, 588)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(564, 471)
        Me.LayoutControl1.TabIndex = 7
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'txtEmails
        '
        Me.txtEmails.Location = New System.Drawing.Point(12, 405)
        Me.txtEmails.Name = "txtEmails"
        Me.txtEmails.Size = New System.Drawing.Size(540, 20)
        Me.txtEmails.StyleController = Me.LayoutControl1
        Me.txtEmails.TabIndex = 45
        '
        'griSupplierContact
        '
        Me.griSupplierContact.Location = New System.Drawing.Point(24, 69)
        Me.griSupplierContact.MainView = Me.vwSupplierContact
        Me.griSupplierContact.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.griSupplierContact.Name = "griSupplierContact"
        Me.griSupplierContact.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.griSupplierContact.Size = New System.Drawing.Size(516, 304)
        Me.griSupplierContact.TabIndex = 13
        Me.griSupplierContact.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwSupplierContact})
        '
        'vwSupplierContact
        '
        Me.vwSupplierContact.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colName, Me.colNumber, Me.colEmail, Me.ColSelect})
        Me.vwSupplierContact.GridControl = Me.griSupplierContact
        Me.vwSupplierContact.GroupFormat = "{1}"
        Me.vwSupplierContact.Name = "vwSupplierContact"
        Me.vwSupplierContact.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.vwSupplierContact.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.vwSupplierContact.OptionsView.ShowGroupPanel = False
        '
        'colName
        '
        Me.colName.Caption = "Name"
        Me.colName.FieldName = "Name"
        Me.colName.Name = "colName"
        Me.colName.OptionsColumn.AllowEdit = False
        Me.colName.Visible = True
        Me.colName.VisibleIndex = 1
        Me.colName.Width = 147
        '
        'colNumber
        '
        Me.colNumber.Caption = "Number"
        Me.colNumber.FieldName = "ContactPhone"
        Me.colNumber.Name = "colNumber"
        Me.colNumber.OptionsColumn.AllowEdit = False
        Me.colNumber.Visible = True
        Me.colNumber.VisibleIndex = 3
        Me.colNumber.Width = 178
        '
        'colEmail
        '
        Me.colEmail.Caption = "Email"
        Me.colEmail.FieldName = "Email"
        Me.colEmail.Name = "colEmail"
        Me.colEmail.OptionsColumn.AllowEdit = False
        Me.colEmail.Visible = True
        Me.colEmail.VisibleIndex = 2
        Me.colEmail.Width = 168
        '
        'ColSelect
        '
        Me.ColSelect.Caption = "chk"
        Me.ColSelect.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.ColSelect.FieldName = "chk"
        Me.ColSelect.Name = "ColSelect"
        Me.ColSelect.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.ColSelect.OptionsColumn.AllowIncrementalSearch = False
        Me.ColSelect.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.ColSelect.OptionsColumn.AllowMove = False
        Me.ColSelect.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.ColSelect.OptionsColumn.FixedWidth = True
        Me.ColSelect.OptionsColumn.ShowCaption = False
        Me.ColSelect.OptionsFilter.AllowAutoFilter = False
        Me.ColSelect.OptionsFilter.AllowFilter = False
        Me.ColSelect.Visible = True
        Me.ColSelect.VisibleIndex = 0
        Me.ColSelect.Width = 29
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem6, Me.EmptySpaceItem3, Me.EmptySpaceItem1, Me.layoutEmail, Me.TabbedControlGroup2})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(564, 471)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'layoutEmail
        '
        Me.layoutEmail.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.layoutEmail.AppearanceItemCaption.Options.UseFont = True
        Me.layoutEmail.Control = Me.txtEmails
        Me.layoutEmail.Location = New System.Drawing.Point(0, 377)
        Me.layoutEmail.Name = "layoutEmail"
        Me.layoutEmail.Size = New System.Drawing.Size(544, 40)
        Me.layoutEmail.Text = "Emails:"
        Me.layoutEmail.TextLocation = DevExpress.Utils.Locations.Left
        Me.layoutEmail.TextSize = New System.Drawing.Size(46, 13)
        '
        'TabbedControlGroup2
        '
        Me.TabbedControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup2.Name = "TabbedControlGroup2"
        Me.TabbedControlGroup2.SelectedTabPage = Me.LayoutControlGroup_supplier
        Me.TabbedControlGroup2.Size = New System.Drawing.Size(544, 377)
        Me.TabbedControlGroup2.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup_supplier})
        '
        'LayoutControlGroup_supplier
        '
        Me.LayoutControlGroup_supplier.CustomizationFormText = "Labourers"
        Me.LayoutControlGroup_supplier.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layout_SupplierName, Me.LayoutControlItem2})
        Me.LayoutControlGroup_supplier.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup_supplier.Name = "LayoutControlGroup_supplier"
        Me.LayoutControlGroup_supplier.Size = New System.Drawing.Size(520, 333)
        Me.LayoutControlGroup_supplier.Text = "Labourers"
        '
        'layout_SupplierName
        '
        Me.layout_SupplierName.AllowHotTrack = False
        Me.layout_SupplierName.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.layout_SupplierName.AppearanceItemCaption.Options.UseForeColor = True
        Me.layout_SupplierName.AppearanceItemCaption.Options.UseTextOptions = True
        Me.layout_SupplierName.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.layout_SupplierName.Location = New System.Drawing.Point(0, 0)
        Me.layout_SupplierName.MaxSize = New System.Drawing.Size(0, 25)
        Me.layout_SupplierName.MinSize = New System.Drawing.Size(69, 25)
        Me.layout_SupplierName.Name = "layout_SupplierName"
        Me.layout_SupplierName.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 10)
        Me.layout_SupplierName.Size = New System.Drawing.Size(520, 25)
        Me.layout_SupplierName.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layout_SupplierName.Text = "[Supplier]"
        Me.layout_SupplierName.TextSize = New System.Drawing.Size(46, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.griSupplierContact
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 25)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(520, 308)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 417)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(188, 34)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(346, 417)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(198, 34)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.btnCancel
        Me.LayoutControlItem6.Location = New System.Drawing.Point(267, 417)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(79, 34)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(279, 429)
        Me.btnCancel.MaximumSize = New System.Drawing.Size(75, 30)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(75, 30)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnOk
        Me.LayoutControlItem5.Location = New System.Drawing.Point(188, 417)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(79, 34)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(200, 429)
        Me.btnOk.MaximumSize = New System.Drawing.Size(75, 30)
        Me.btnOk.MinimumSize = New System.Drawing.Size(75, 30)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 30)
        Me.btnOk.StyleController = Me.LayoutControl1
        Me.btnOk.TabIndex = 3
        Me.btnOk.Text = "&OK"
        '
        'frmSelectContact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 471)
        Me.Controls.Add(Me.LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("frmSelectContact.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectContact"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Labourers"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txtEmails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.griSupplierContact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwSupplierContact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup_supplier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layout_SupplierName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents griSupplierContact As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwSupplierContact As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEmail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColSelect As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents txtEmails As DevExpress.XtraEditors.TextEdit
    Friend WithEvents layoutEmail As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TabbedControlGroup2 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup_customer As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents layout_CustomerName As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlGroup_supplier As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents layout_SupplierName As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup_siteaddress As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents layout_SiteAddress As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
End Class
