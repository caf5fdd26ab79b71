Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddEditSupplierForm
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
        Me.panelTopDetails = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblSupplierID = New DevExpress.XtraEditors.LabelControl()
        Me.btnAddSupplierType = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.lueState = New DevExpress.XtraEditors.LookUpEdit()
        Me.lueCountry = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtContactNumber = New DevExpress.XtraEditors.TextEdit()
        Me.txtContactName = New DevExpress.XtraEditors.TextEdit()
        Me.chkActive = New DevExpress.XtraEditors.CheckEdit()
        Me.checkCompany = New DevExpress.XtraEditors.CheckEdit()
        Me.txtMobile = New DevExpress.XtraEditors.TextEdit()
        Me.txtWWW = New DevExpress.XtraEditors.TextEdit()
        Me.txtLastName = New DevExpress.XtraEditors.TextEdit()
        Me.txtEmail = New DevExpress.XtraEditors.TextEdit()
        Me.txtFirstName = New DevExpress.XtraEditors.TextEdit()
        Me.lueSupplierType = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtFax = New DevExpress.XtraEditors.TextEdit()
        Me.txtAddress = New DevExpress.XtraEditors.TextEdit()
        Me.txtSuburb = New DevExpress.XtraEditors.TextEdit()
        Me.txtPhone = New DevExpress.XtraEditors.TextEdit()
        Me.txtPostcode = New DevExpress.XtraEditors.TextEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.loLastName = New DevExpress.XtraLayout.LayoutControlItem()
        Me.loFirstName = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAddEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.tabcSupplierDetails = New DevExpress.XtraTab.XtraTabControl()
        Me.tabGeneral = New DevExpress.XtraTab.XtraTabPage()
        Me.tabAssets = New DevExpress.XtraTab.XtraTabPage()
        Me.ctrSupplierAsset1 = New Aldatec.ctrSupplierAssets()
        Me.tabOperator = New DevExpress.XtraTab.XtraTabPage()
        Me.ctrSupplierOperator1 = New Aldatec.ctrSupplierContacts()
        Me.PanelControl9 = New DevExpress.XtraEditors.PanelControl()
        Me.MachineToolBar = New DevExpress.XtraBars.Bar()
        CType(Me.panelTopDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelTopDetails.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.lueState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContactNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContactName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkActive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkCompany.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWWW.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLastName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFirstName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueSupplierType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSuburb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPhone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPostcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loLastName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loFirstName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabcSupplierDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcSupplierDetails.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.tabAssets.SuspendLayout()
        Me.tabOperator.SuspendLayout()
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl9.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelTopDetails
        '
        Me.panelTopDetails.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.panelTopDetails.Controls.Add(Me.LabelControl2)
        Me.panelTopDetails.Controls.Add(Me.lblSupplierID)
        Me.panelTopDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelTopDetails.Location = New System.Drawing.Point(0, 0)
        Me.panelTopDetails.Name = "panelTopDetails"
        Me.panelTopDetails.Size = New System.Drawing.Size(594, 21)
        Me.panelTopDetails.TabIndex = 45
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(14, 3)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(65, 13)
        Me.LabelControl2.TabIndex = 30
        Me.LabelControl2.Text = "Supplier ID:"
        '
        'lblSupplierID
        '
        Me.lblSupplierID.AccessibleDescription = "Supplier ID"
        Me.lblSupplierID.AccessibleName = "Supplier ID"
        Me.lblSupplierID.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblSupplierID.Location = New System.Drawing.Point(126, 3)
        Me.lblSupplierID.Name = "lblSupplierID"
        Me.lblSupplierID.Size = New System.Drawing.Size(68, 13)
        Me.lblSupplierID.TabIndex = 35
        Me.lblSupplierID.Text = "<Supplier ID>"
        '
        'btnAddSupplierType
        '
        Me.btnAddSupplierType.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.btnAddSupplierType.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAddSupplierType.Location = New System.Drawing.Point(547, 92)
        Me.btnAddSupplierType.Name = "btnAddSupplierType"
        Me.btnAddSupplierType.Size = New System.Drawing.Size(33, 22)
        Me.btnAddSupplierType.StyleController = Me.LayoutControl1
        Me.btnAddSupplierType.TabIndex = 44
        Me.btnAddSupplierType.Text = "SimpleButton3"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomization = False
        Me.LayoutControl1.Controls.Add(Me.lueState)
        Me.LayoutControl1.Controls.Add(Me.lueCountry)
        Me.LayoutControl1.Controls.Add(Me.btnAddSupplierType)
        Me.LayoutControl1.Controls.Add(Me.txtContactNumber)
        Me.LayoutControl1.Controls.Add(Me.txtContactName)
        Me.LayoutControl1.Controls.Add(Me.chkActive)
        Me.LayoutControl1.Controls.Add(Me.checkCompany)
        Me.LayoutControl1.Controls.Add(Me.txtMobile)
        Me.LayoutControl1.Controls.Add(Me.txtWWW)
        Me.LayoutControl1.Controls.Add(Me.txtLastName)
        Me.LayoutControl1.Controls.Add(Me.txtEmail)
        Me.LayoutControl1.Controls.Add(Me.txtFirstName)
        Me.LayoutControl1.Controls.Add(Me.lueSupplierType)
        Me.LayoutControl1.Controls.Add(Me.txtFax)
        Me.LayoutControl1.Controls.Add(Me.txtAddress)
        Me.LayoutControl1.Controls.Add(Me.txtSuburb)
        Me.LayoutControl1.Controls.Add(Me.txtPhone)
        Me.LayoutControl1.Controls.Add(Me.txtPostcode)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(617, 450, 650, 400)
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(592, 445)
        Me.LayoutControl1.TabIndex = 50
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'lueState
        '
        Me.lueState.Location = New System.Drawing.Point(298, 214)
        Me.lueState.Name = "lueState"
        Me.lueState.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueState.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StateID", "StateID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StateName", "State Name", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.lueState.Properties.NullText = ""
        Me.lueState.Size = New System.Drawing.Size(282, 20)
        Me.lueState.StyleController = Me.LayoutControl1
        Me.lueState.TabIndex = 46
        '
        'lueCountry
        '
        Me.lueCountry.Location = New System.Drawing.Point(12, 214)
        Me.lueCountry.Name = "lueCountry"
        Me.lueCountry.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueCountry.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CountryID", "CountryID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CountryName", "Country Name", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.lueCountry.Properties.NullText = ""
        Me.lueCountry.Size = New System.Drawing.Size(282, 20)
        Me.lueCountry.StyleController = Me.LayoutControl1
        Me.lueCountry.TabIndex = 45
        '
        'txtContactNumber
        '
        Me.txtContactNumber.Location = New System.Drawing.Point(283, 374)
        Me.txtContactNumber.Name = "txtContactNumber"
        Me.txtContactNumber.Size = New System.Drawing.Size(297, 20)
        Me.txtContactNumber.StyleController = Me.LayoutControl1
        Me.txtContactNumber.TabIndex = 41
        '
        'txtContactName
        '
        Me.txtContactName.Location = New System.Drawing.Point(12, 374)
        Me.txtContactName.Name = "txtContactName"
        Me.txtContactName.Size = New System.Drawing.Size(267, 20)
        Me.txtContactName.StyleController = Me.LayoutControl1
        Me.txtContactName.TabIndex = 40
        '
        'chkActive
        '
        Me.chkActive.EditValue = True
        Me.chkActive.Location = New System.Drawing.Point(256, 12)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkActive.Properties.Appearance.Options.UseFont = True
        Me.chkActive.Properties.Caption = "Active:"
        Me.chkActive.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.chkActive.Size = New System.Drawing.Size(324, 20)
        Me.chkActive.StyleController = Me.LayoutControl1
        Me.chkActive.TabIndex = 39
        '
        'checkCompany
        '
        Me.checkCompany.EditValue = True
        Me.checkCompany.Location = New System.Drawing.Point(12, 12)
        Me.checkCompany.Name = "checkCompany"
        Me.checkCompany.Properties.Caption = "Supplier is business or company?"
        Me.checkCompany.Size = New System.Drawing.Size(240, 20)
        Me.checkCompany.StyleController = Me.LayoutControl1
        Me.checkCompany.TabIndex = 0
        '
        'txtMobile
        '
        Me.txtMobile.Location = New System.Drawing.Point(12, 254)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(180, 20)
        Me.txtMobile.StyleController = Me.LayoutControl1
        Me.txtMobile.TabIndex = 9
        '
        'txtWWW
        '
        Me.txtWWW.Location = New System.Drawing.Point(12, 334)
        Me.txtWWW.Name = "txtWWW"
        Me.txtWWW.Size = New System.Drawing.Size(568, 20)
        Me.txtWWW.StyleController = Me.LayoutControl1
        Me.txtWWW.TabIndex = 13
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(12, 52)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(240, 20)
        Me.txtLastName.StyleController = Me.LayoutControl1
        Me.txtLastName.TabIndex = 1
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(12, 294)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(568, 20)
        Me.txtEmail.StyleController = Me.LayoutControl1
        Me.txtEmail.TabIndex = 12
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(256, 52)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(324, 20)
        Me.txtFirstName.StyleController = Me.LayoutControl1
        Me.txtFirstName.TabIndex = 2
        '
        'lueSupplierType
        '
        Me.lueSupplierType.Location = New System.Drawing.Point(12, 92)
        Me.lueSupplierType.Name = "lueSupplierType"
        Me.lueSupplierType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueSupplierType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TypeName", "TypeName")})
        Me.lueSupplierType.Properties.NullText = ""
        Me.lueSupplierType.Properties.ShowFooter = False
        Me.lueSupplierType.Properties.ShowHeader = False
        Me.lueSupplierType.Size = New System.Drawing.Size(531, 20)
        Me.lueSupplierType.StyleController = Me.LayoutControl1
        Me.lueSupplierType.TabIndex = 3
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(395, 254)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(185, 20)
        Me.txtFax.StyleController = Me.LayoutControl1
        Me.txtFax.TabIndex = 11
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(12, 134)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(568, 20)
        Me.txtAddress.StyleController = Me.LayoutControl1
        Me.txtAddress.TabIndex = 4
        '
        'txtSuburb
        '
        Me.txtSuburb.Location = New System.Drawing.Point(12, 174)
        Me.txtSuburb.Name = "txtSuburb"
        Me.txtSuburb.Size = New System.Drawing.Size(281, 20)
        Me.txtSuburb.StyleController = Me.LayoutControl1
        Me.txtSuburb.TabIndex = 5
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(196, 254)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(195, 20)
        Me.txtPhone.StyleController = Me.LayoutControl1
        Me.txtPhone.TabIndex = 10
        '
        'txtPostcode
        '
        Me.txtPostcode.Location = New System.Drawing.Point(297, 174)
        Me.txtPostcode.Name = "txtPostcode"
        Me.txtPostcode.Size = New System.Drawing.Size(283, 20)
        Me.txtPostcode.StyleController = Me.LayoutControl1
        Me.txtPostcode.TabIndex = 6
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.loLastName, Me.loFirstName, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem18, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem17, Me.LayoutControlItem19, Me.LayoutControlItem11, Me.LayoutControlItem2, Me.LayoutControlItem3})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(592, 445)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.checkCompany
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(244, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'loLastName
        '
        Me.loLastName.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.loLastName.AppearanceItemCaption.Options.UseFont = True
        Me.loLastName.Control = Me.txtLastName
        Me.loLastName.Location = New System.Drawing.Point(0, 24)
        Me.loLastName.Name = "loLastName"
        Me.loLastName.Size = New System.Drawing.Size(244, 40)
        Me.loLastName.Text = "Last Name:"
        Me.loLastName.TextLocation = DevExpress.Utils.Locations.Right
        Me.loLastName.TextSize = New System.Drawing.Size(94, 13)
        '
        'loFirstName
        '
        Me.loFirstName.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.loFirstName.AppearanceItemCaption.Options.UseFont = True
        Me.loFirstName.Control = Me.txtFirstName
        Me.loFirstName.Location = New System.Drawing.Point(244, 24)
        Me.loFirstName.Name = "loFirstName"
        Me.loFirstName.Size = New System.Drawing.Size(328, 40)
        Me.loFirstName.Text = "First Name:"
        Me.loFirstName.TextLocation = DevExpress.Utils.Locations.Right
        Me.loFirstName.TextSize = New System.Drawing.Size(94, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.lueSupplierType
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 64)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(535, 42)
        Me.LayoutControlItem4.Text = "Type:"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(94, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnAddSupplierType
        Me.LayoutControlItem5.Location = New System.Drawing.Point(535, 64)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(37, 0)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(37, 42)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(37, 42)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "  "
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(94, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.Control = Me.txtAddress
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 106)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(572, 40)
        Me.LayoutControlItem6.Text = "Address:"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(94, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.Control = Me.txtSuburb
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 146)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(285, 40)
        Me.LayoutControlItem7.Text = "Suburb:"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(94, 13)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem15.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem15.Control = Me.txtEmail
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 266)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(572, 40)
        Me.LayoutControlItem15.Text = "Email:"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(94, 13)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem16.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem16.Control = Me.txtWWW
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 306)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(572, 40)
        Me.LayoutControlItem16.Text = "WWW:"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(94, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem18.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem18.Control = Me.txtContactName
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 346)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(271, 79)
        Me.LayoutControlItem18.Text = "Contact Name:"
        Me.LayoutControlItem18.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(94, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem12.Control = Me.txtMobile
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 226)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(184, 40)
        Me.LayoutControlItem12.Text = "Mobile (SMS):"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(94, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem13.Control = Me.txtPhone
        Me.LayoutControlItem13.Location = New System.Drawing.Point(184, 226)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(199, 40)
        Me.LayoutControlItem13.Text = "Phone:"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(94, 13)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem14.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem14.Control = Me.txtFax
        Me.LayoutControlItem14.Location = New System.Drawing.Point(383, 226)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(189, 40)
        Me.LayoutControlItem14.Text = "Fax:"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(94, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.chkActive
        Me.LayoutControlItem17.Location = New System.Drawing.Point(244, 0)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(328, 24)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem19.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem19.Control = Me.txtContactNumber
        Me.LayoutControlItem19.Location = New System.Drawing.Point(271, 346)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(301, 79)
        Me.LayoutControlItem19.Text = "Contact Number:"
        Me.LayoutControlItem19.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(94, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem11.Control = Me.txtPostcode
        Me.LayoutControlItem11.Location = New System.Drawing.Point(285, 146)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(287, 40)
        Me.LayoutControlItem11.Text = "Postcode:"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(94, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.lueCountry
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 186)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(286, 40)
        Me.LayoutControlItem2.Text = "Country:"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(94, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.lueState
        Me.LayoutControlItem3.Location = New System.Drawing.Point(286, 186)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(286, 40)
        Me.LayoutControlItem3.Text = "State:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(94, 13)
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(122, 3)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(0, 30)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 30)
        Me.btnCancel.TabIndex = 17
        Me.btnCancel.Text = "&Cancel"
        '
        'btnAddEdit
        '
        Me.btnAddEdit.AccessibleDescription = "Update Supplier"
        Me.btnAddEdit.AccessibleName = "Update Supplier"
        Me.btnAddEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddEdit.Location = New System.Drawing.Point(12, 2)
        Me.btnAddEdit.MinimumSize = New System.Drawing.Size(0, 30)
        Me.btnAddEdit.Name = "btnAddEdit"
        Me.btnAddEdit.Size = New System.Drawing.Size(104, 30)
        Me.btnAddEdit.TabIndex = 16
        Me.btnAddEdit.Text = "&Update"
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'tabcSupplierDetails
        '
        Me.tabcSupplierDetails.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tabcSupplierDetails.AppearancePage.HeaderActive.Options.UseFont = True
        Me.tabcSupplierDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabcSupplierDetails.Location = New System.Drawing.Point(0, 21)
        Me.tabcSupplierDetails.Name = "tabcSupplierDetails"
        Me.tabcSupplierDetails.SelectedTabPage = Me.tabGeneral
        Me.tabcSupplierDetails.Size = New System.Drawing.Size(594, 470)
        Me.tabcSupplierDetails.TabIndex = 55
        Me.tabcSupplierDetails.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabGeneral, Me.tabAssets, Me.tabOperator})
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.LayoutControl1)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Size = New System.Drawing.Size(592, 445)
        Me.tabGeneral.Text = "General"
        '
        'tabAssets
        '
        Me.tabAssets.Controls.Add(Me.ctrSupplierAsset1)
        Me.tabAssets.Name = "tabAssets"
        Me.tabAssets.Size = New System.Drawing.Size(592, 445)
        Me.tabAssets.Text = "Assets"
        '
        'ctrSupplierAsset1
        '
        Me.ctrSupplierAsset1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrSupplierAsset1.Appearance.Options.UseFont = True
        Me.ctrSupplierAsset1.CloseWF = Nothing
        Me.ctrSupplierAsset1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrSupplierAsset1.Location = New System.Drawing.Point(0, 0)
        Me.ctrSupplierAsset1.Name = "ctrSupplierAsset1"
        Me.ctrSupplierAsset1.ShowWF = Nothing
        Me.ctrSupplierAsset1.Size = New System.Drawing.Size(592, 445)
        Me.ctrSupplierAsset1.TabIndex = 31
        '
        'tabOperator
        '
        Me.tabOperator.Controls.Add(Me.ctrSupplierOperator1)
        Me.tabOperator.Name = "tabOperator"
        Me.tabOperator.Size = New System.Drawing.Size(592, 445)
        Me.tabOperator.Text = "Labourers"
        '
        'ctrSupplierOperator1
        '
        Me.ctrSupplierOperator1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrSupplierOperator1.Appearance.Options.UseFont = True
        Me.ctrSupplierOperator1.CloseWF = Nothing
        Me.ctrSupplierOperator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrSupplierOperator1.Location = New System.Drawing.Point(0, 0)
        Me.ctrSupplierOperator1.Name = "ctrSupplierOperator1"
        Me.ctrSupplierOperator1.ShowWF = Nothing
        Me.ctrSupplierOperator1.Size = New System.Drawing.Size(592, 445)
        Me.ctrSupplierOperator1.TabIndex = 32
        '
        'PanelControl9
        '
        Me.PanelControl9.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl9.Controls.Add(Me.btnAddEdit)
        Me.PanelControl9.Controls.Add(Me.btnCancel)
        Me.PanelControl9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl9.Location = New System.Drawing.Point(0, 491)
        Me.PanelControl9.Name = "PanelControl9"
        Me.PanelControl9.Size = New System.Drawing.Size(594, 44)
        Me.PanelControl9.TabIndex = 56
        '
        'MachineToolBar
        '
        Me.MachineToolBar.BarName = "MachineToolBar"
        Me.MachineToolBar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Standalone
        Me.MachineToolBar.DockCol = 0
        Me.MachineToolBar.DockRow = 0
        Me.MachineToolBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.MachineToolBar.FloatLocation = New System.Drawing.Point(752, 828)
        Me.MachineToolBar.FloatSize = New System.Drawing.Size(46, 29)
        Me.MachineToolBar.OptionsBar.AllowQuickCustomization = False
        Me.MachineToolBar.OptionsBar.DisableClose = True
        Me.MachineToolBar.OptionsBar.DisableCustomization = True
        Me.MachineToolBar.OptionsBar.DrawBorder = False
        Me.MachineToolBar.OptionsBar.UseWholeRow = True
        Me.MachineToolBar.Text = "MachineToolBar"
        '
        'AddEditSupplierForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 535)
        Me.Controls.Add(Me.tabcSupplierDetails)
        Me.Controls.Add(Me.PanelControl9)
        Me.Controls.Add(Me.panelTopDetails)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddEditSupplierForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Supplier Information"
        CType(Me.panelTopDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelTopDetails.ResumeLayout(False)
        Me.panelTopDetails.PerformLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.lueState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContactNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContactName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkActive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkCompany.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWWW.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLastName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFirstName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueSupplierType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSuburb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPhone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPostcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loLastName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loFirstName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabcSupplierDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcSupplierDetails.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabAssets.ResumeLayout(False)
        Me.tabOperator.ResumeLayout(False)
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl9.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelTopDetails As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSupplierID As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lueSupplierType As LookUpEdit
    Friend WithEvents checkCompany As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtLastName As TextEdit
    Friend WithEvents txtFirstName As TextEdit
    Friend WithEvents txtAddress As TextEdit
    Friend WithEvents txtSuburb As TextEdit
    Friend WithEvents txtPostcode As TextEdit
    Friend WithEvents txtMobile As TextEdit
    Friend WithEvents txtWWW As TextEdit
    Friend WithEvents txtEmail As TextEdit
    Friend WithEvents txtFax As TextEdit
    Friend WithEvents txtPhone As TextEdit
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAddEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents errorProvider As DXErrorProvider
    Friend WithEvents txtContactNumber As TextEdit
    Friend WithEvents txtContactName As TextEdit
    Friend WithEvents chkActive As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnAddSupplierType As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControl1 As LayoutControl
    Friend WithEvents Root As LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As LayoutControlItem
    Friend WithEvents loLastName As LayoutControlItem
    Friend WithEvents loFirstName As LayoutControlItem
    Friend WithEvents LayoutControlItem4 As LayoutControlItem
    Friend WithEvents LayoutControlItem5 As LayoutControlItem
    Friend WithEvents LayoutControlItem6 As LayoutControlItem
    Friend WithEvents LayoutControlItem7 As LayoutControlItem
    Friend WithEvents LayoutControlItem11 As LayoutControlItem
    Friend WithEvents LayoutControlItem12 As LayoutControlItem
    Friend WithEvents LayoutControlItem13 As LayoutControlItem
    Friend WithEvents LayoutControlItem15 As LayoutControlItem
    Friend WithEvents LayoutControlItem16 As LayoutControlItem
    Friend WithEvents LayoutControlItem17 As LayoutControlItem
    Friend WithEvents LayoutControlItem18 As LayoutControlItem
    Friend WithEvents LayoutControlItem19 As LayoutControlItem
    Friend WithEvents LayoutControlItem14 As LayoutControlItem
    Friend WithEvents tabcSupplierDetails As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabGeneral As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl9 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lueState As LookUpEdit
    Friend WithEvents lueCountry As LookUpEdit
    Friend WithEvents LayoutControlItem2 As LayoutControlItem
    Friend WithEvents LayoutControlItem3 As LayoutControlItem
    Friend WithEvents tabAssets As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabOperator As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents MachineToolBar As DevExpress.XtraBars.Bar

    Friend WithEvents ctrSupplierAsset1 As ctrSupplierAssets
    Friend WithEvents ctrSupplierOperator1 As ctrSupplierContacts
End Class
