<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ctrSettingGeneral
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.DxErrorProvider1 = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtACN = New DevExpress.XtraEditors.TextEdit()
        Me.cmdDiscconect = New Allocate365.Library.BaseButton(Me.components)
        Me.cmdConnectFolder = New Allocate365.Library.BaseButton(Me.components)
        Me.txtSharepointFolder = New DevExpress.XtraEditors.TextEdit()
        Me.txtSiteName = New DevExpress.XtraEditors.TextEdit()
        Me.cboFileLocationTypes = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtABN = New DevExpress.XtraEditors.TextEdit()
        Me.txtAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtCompanyName = New DevExpress.XtraEditors.TextEdit()
        Me.txtPhone = New DevExpress.XtraEditors.TextEdit()
        Me.txtAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtFax = New DevExpress.XtraEditors.TextEdit()
        Me.btnBrowseLogo = New Allocate365.Library.BaseButton(Me.components)
        Me.txtAttachmentLocation = New DevExpress.XtraEditors.TextEdit()
        Me.txtEmail = New DevExpress.XtraEditors.TextEdit()
        Me.txtURL = New DevExpress.XtraEditors.TextEdit()
        Me.txtFilename = New DevExpress.XtraEditors.TextEdit()
        Me.picLogo = New DevExpress.XtraEditors.PictureEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lofolder = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lositename = New DevExpress.XtraLayout.LayoutControlItem()
        Me.losharepointFolder = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.loDisConnect = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txtACN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSharepointFolder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSiteName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboFileLocationTypes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtABN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPhone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAttachmentLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtURL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFilename.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lofolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lositename, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.losharepointFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loDisConnect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DxErrorProvider1
        '
        Me.DxErrorProvider1.ContainerControl = Me
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomization = False
        Me.LayoutControl1.Controls.Add(Me.txtACN)
        Me.LayoutControl1.Controls.Add(Me.cmdDiscconect)
        Me.LayoutControl1.Controls.Add(Me.cmdConnectFolder)
        Me.LayoutControl1.Controls.Add(Me.txtSharepointFolder)
        Me.LayoutControl1.Controls.Add(Me.txtSiteName)
        Me.LayoutControl1.Controls.Add(Me.cboFileLocationTypes)
        Me.LayoutControl1.Controls.Add(Me.txtABN)
        Me.LayoutControl1.Controls.Add(Me.txtAddress2)
        Me.LayoutControl1.Controls.Add(Me.txtCompanyName)
        Me.LayoutControl1.Controls.Add(Me.txtPhone)
        Me.LayoutControl1.Controls.Add(Me.txtAddress1)
        Me.LayoutControl1.Controls.Add(Me.txtFax)
        Me.LayoutControl1.Controls.Add(Me.btnBrowseLogo)
        Me.LayoutControl1.Controls.Add(Me.txtAttachmentLocation)
        Me.LayoutControl1.Controls.Add(Me.txtEmail)
        Me.LayoutControl1.Controls.Add(Me.txtURL)
        Me.LayoutControl1.Controls.Add(Me.txtFilename)
        Me.LayoutControl1.Controls.Add(Me.picLogo)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(5, 5)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(953, 307, 650, 400)
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(548, 769)
        Me.LayoutControl1.TabIndex = 42
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'txtACN
        '
        Me.txtACN.Location = New System.Drawing.Point(268, 247)
        Me.txtACN.Name = "txtACN"
        Me.txtACN.Properties.Appearance.Options.UseFont = True
        Me.txtACN.Properties.MaxLength = 100
        Me.txtACN.Size = New System.Drawing.Size(237, 28)
        Me.txtACN.StyleController = Me.LayoutControl1
        Me.txtACN.TabIndex = 48
        '
        'cmdDiscconect
        '
        Me.cmdDiscconect.Appearance.Options.UseFont = True
        Me.cmdDiscconect.Location = New System.Drawing.Point(269, 642)
        Me.cmdDiscconect.Name = "cmdDiscconect"
        Me.cmdDiscconect.Size = New System.Drawing.Size(220, 28)
        Me.cmdDiscconect.StyleController = Me.LayoutControl1
        Me.cmdDiscconect.TabIndex = 47
        Me.cmdDiscconect.Text = "Disconnect"
        '
        'cmdConnectFolder
        '
        Me.cmdConnectFolder.Appearance.Options.UseFont = True
        Me.cmdConnectFolder.Location = New System.Drawing.Point(32, 642)
        Me.cmdConnectFolder.Name = "cmdConnectFolder"
        Me.cmdConnectFolder.Size = New System.Drawing.Size(231, 28)
        Me.cmdConnectFolder.StyleController = Me.LayoutControl1
        Me.cmdConnectFolder.TabIndex = 46
        Me.cmdConnectFolder.Text = "Connect"
        '
        'txtSharepointFolder
        '
        Me.txtSharepointFolder.Location = New System.Drawing.Point(32, 608)
        Me.txtSharepointFolder.Name = "txtSharepointFolder"
        Me.txtSharepointFolder.Properties.Appearance.Options.UseFont = True
        Me.txtSharepointFolder.Properties.MaxLength = 255
        Me.txtSharepointFolder.Size = New System.Drawing.Size(457, 28)
        Me.txtSharepointFolder.StyleController = Me.LayoutControl1
        Me.txtSharepointFolder.TabIndex = 45
        Me.txtSharepointFolder.ToolTip = "This is a folder name inside the Documents session in the sharepoint site"
        '
        'txtSiteName
        '
        Me.txtSiteName.Location = New System.Drawing.Point(32, 555)
        Me.txtSiteName.Name = "txtSiteName"
        Me.txtSiteName.Properties.Appearance.Options.UseFont = True
        Me.txtSiteName.Properties.MaxLength = 255
        Me.txtSiteName.Size = New System.Drawing.Size(457, 28)
        Me.txtSiteName.StyleController = Me.LayoutControl1
        Me.txtSiteName.TabIndex = 44
        Me.txtSiteName.ToolTip = "Enter the site name to search. You should enter full site name to exact match."
        '
        'cboFileLocationTypes
        '
        Me.cboFileLocationTypes.Location = New System.Drawing.Point(32, 449)
        Me.cboFileLocationTypes.Name = "cboFileLocationTypes"
        Me.cboFileLocationTypes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboFileLocationTypes.Properties.Items.AddRange(New Object() {"Shared Server Folder", "Microsoft Sharepoint"})
        Me.cboFileLocationTypes.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboFileLocationTypes.Size = New System.Drawing.Size(457, 28)
        Me.cboFileLocationTypes.StyleController = Me.LayoutControl1
        Me.cboFileLocationTypes.TabIndex = 43
        '
        'txtABN
        '
        Me.txtABN.Location = New System.Drawing.Point(16, 247)
        Me.txtABN.Name = "txtABN"
        Me.txtABN.Properties.Appearance.Options.UseFont = True
        Me.txtABN.Properties.MaxLength = 100
        Me.txtABN.Size = New System.Drawing.Size(246, 28)
        Me.txtABN.StyleController = Me.LayoutControl1
        Me.txtABN.TabIndex = 6
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(16, 141)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Properties.Appearance.Options.UseFont = True
        Me.txtAddress2.Properties.MaxLength = 255
        Me.txtAddress2.Size = New System.Drawing.Size(489, 28)
        Me.txtAddress2.StyleController = Me.LayoutControl1
        Me.txtAddress2.TabIndex = 2
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Location = New System.Drawing.Point(16, 35)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Properties.Appearance.Options.UseFont = True
        Me.txtCompanyName.Properties.MaxLength = 255
        Me.txtCompanyName.Size = New System.Drawing.Size(489, 28)
        Me.txtCompanyName.StyleController = Me.LayoutControl1
        Me.txtCompanyName.TabIndex = 0
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(16, 194)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Properties.Appearance.Options.UseFont = True
        Me.txtPhone.Properties.MaxLength = 20
        Me.txtPhone.Size = New System.Drawing.Size(246, 28)
        Me.txtPhone.StyleController = Me.LayoutControl1
        Me.txtPhone.TabIndex = 3
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(16, 88)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Properties.Appearance.Options.UseFont = True
        Me.txtAddress1.Properties.MaxLength = 255
        Me.txtAddress1.Size = New System.Drawing.Size(489, 28)
        Me.txtAddress1.StyleController = Me.LayoutControl1
        Me.txtAddress1.TabIndex = 1
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(268, 194)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Properties.Appearance.Options.UseFont = True
        Me.txtFax.Properties.MaxLength = 20
        Me.txtFax.Size = New System.Drawing.Size(237, 28)
        Me.txtFax.StyleController = Me.LayoutControl1
        Me.txtFax.TabIndex = 4
        '
        'btnBrowseLogo
        '
        Me.btnBrowseLogo.Appearance.Options.UseFont = True
        Me.btnBrowseLogo.Location = New System.Drawing.Point(224, 769)
        Me.btnBrowseLogo.Name = "btnBrowseLogo"
        Me.btnBrowseLogo.Size = New System.Drawing.Size(265, 28)
        Me.btnBrowseLogo.StyleController = Me.LayoutControl1
        Me.btnBrowseLogo.TabIndex = 10
        Me.btnBrowseLogo.Text = "Change"
        '
        'txtAttachmentLocation
        '
        Me.txtAttachmentLocation.Location = New System.Drawing.Point(32, 502)
        Me.txtAttachmentLocation.Name = "txtAttachmentLocation"
        Me.txtAttachmentLocation.Properties.Appearance.Options.UseFont = True
        Me.txtAttachmentLocation.Properties.MaxLength = 255
        Me.txtAttachmentLocation.Size = New System.Drawing.Size(457, 28)
        Me.txtAttachmentLocation.StyleController = Me.LayoutControl1
        Me.txtAttachmentLocation.TabIndex = 8
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(16, 300)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Properties.Appearance.Options.UseFont = True
        Me.txtEmail.Properties.MaxLength = 50
        Me.txtEmail.Size = New System.Drawing.Size(489, 28)
        Me.txtEmail.StyleController = Me.LayoutControl1
        Me.txtEmail.TabIndex = 5
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(16, 353)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Properties.Appearance.Options.UseFont = True
        Me.txtURL.Properties.MaxLength = 255
        Me.txtURL.Size = New System.Drawing.Size(489, 28)
        Me.txtURL.StyleController = Me.LayoutControl1
        Me.txtURL.TabIndex = 7
        '
        'txtFilename
        '
        Me.txtFilename.Location = New System.Drawing.Point(224, 735)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.Properties.Appearance.Options.UseFont = True
        Me.txtFilename.Size = New System.Drawing.Size(265, 28)
        Me.txtFilename.StyleController = Me.LayoutControl1
        Me.txtFilename.TabIndex = 9
        '
        'picLogo
        '
        Me.picLogo.Location = New System.Drawing.Point(32, 735)
        Me.picLogo.MaximumSize = New System.Drawing.Size(200, 100)
        Me.picLogo.MinimumSize = New System.Drawing.Size(50, 100)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Properties.AllowFocused = False
        Me.picLogo.Properties.ShowMenu = False
        Me.picLogo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picLogo.Size = New System.Drawing.Size(186, 100)
        Me.picLogo.StyleController = Me.LayoutControl1
        Me.picLogo.TabIndex = 34
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem8, Me.LayoutControlGroup1, Me.LayoutControlGroup2, Me.EmptySpaceItem2, Me.LayoutControlItem7, Me.LayoutControlItem14})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(531, 877)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.txtCompanyName
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(495, 53)
        Me.LayoutControlItem1.Text = "Company:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(128, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.txtAddress1
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 53)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(495, 53)
        Me.LayoutControlItem2.Text = "Address 1:"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(128, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.txtAddress2
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 106)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(495, 53)
        Me.LayoutControlItem3.Text = "Address 2:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(128, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.txtPhone
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 159)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(252, 53)
        Me.LayoutControlItem4.Text = "Phone:"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(128, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.txtFax
        Me.LayoutControlItem5.Location = New System.Drawing.Point(252, 159)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(243, 53)
        Me.LayoutControlItem5.Text = "Fax:"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(128, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.Control = Me.txtEmail
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 265)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(495, 53)
        Me.LayoutControlItem6.Text = "Email:"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(128, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.txtURL
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 318)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(495, 53)
        Me.LayoutControlItem8.Text = "URL:"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(128, 13)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.EmptySpaceItem1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 676)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(495, 175)
        Me.LayoutControlGroup1.Text = "Logo"
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.picLogo
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(192, 106)
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.txtFilename
        Me.LayoutControlItem10.Location = New System.Drawing.Point(192, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(271, 34)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.btnBrowseLogo
        Me.LayoutControlItem11.Location = New System.Drawing.Point(192, 34)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(271, 72)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 106)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(463, 10)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lofolder, Me.LayoutControlItem13, Me.lositename, Me.losharepointFolder, Me.LayoutControlItem12, Me.loDisConnect})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 371)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(495, 305)
        Me.LayoutControlGroup2.Text = "File Location:"
        '
        'lofolder
        '
        Me.lofolder.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lofolder.AppearanceItemCaption.Options.UseFont = True
        Me.lofolder.Control = Me.txtAttachmentLocation
        Me.lofolder.Location = New System.Drawing.Point(0, 53)
        Me.lofolder.Name = "lofolder"
        Me.lofolder.Size = New System.Drawing.Size(463, 53)
        Me.lofolder.Text = "Server Shared Folder:"
        Me.lofolder.TextLocation = DevExpress.Utils.Locations.Top
        Me.lofolder.TextSize = New System.Drawing.Size(128, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem13.Control = Me.cboFileLocationTypes
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(463, 53)
        Me.LayoutControlItem13.Text = "Location Type:"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(128, 13)
        '
        'lositename
        '
        Me.lositename.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lositename.AppearanceItemCaption.Options.UseFont = True
        Me.lositename.Control = Me.txtSiteName
        Me.lositename.Location = New System.Drawing.Point(0, 106)
        Me.lositename.Name = "lositename"
        Me.lositename.Size = New System.Drawing.Size(463, 53)
        Me.lositename.Text = "Site Name:"
        Me.lositename.TextLocation = DevExpress.Utils.Locations.Top
        Me.lositename.TextSize = New System.Drawing.Size(128, 13)
        '
        'losharepointFolder
        '
        Me.losharepointFolder.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.losharepointFolder.AppearanceItemCaption.Options.UseFont = True
        Me.losharepointFolder.Control = Me.txtSharepointFolder
        Me.losharepointFolder.Location = New System.Drawing.Point(0, 159)
        Me.losharepointFolder.Name = "losharepointFolder"
        Me.losharepointFolder.Size = New System.Drawing.Size(463, 53)
        Me.losharepointFolder.Text = "Folder (in Documents):"
        Me.losharepointFolder.TextLocation = DevExpress.Utils.Locations.Top
        Me.losharepointFolder.TextSize = New System.Drawing.Size(128, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.cmdConnectFolder
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 212)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(237, 34)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'loDisConnect
        '
        Me.loDisConnect.Control = Me.cmdDiscconect
        Me.loDisConnect.Location = New System.Drawing.Point(237, 212)
        Me.loDisConnect.Name = "loDisConnect"
        Me.loDisConnect.Size = New System.Drawing.Size(226, 34)
        Me.loDisConnect.TextSize = New System.Drawing.Size(0, 0)
        Me.loDisConnect.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(495, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(10, 851)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.Control = Me.txtABN
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 212)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(252, 53)
        Me.LayoutControlItem7.Text = "ABN:"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(128, 13)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem14.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem14.Control = Me.txtACN
        Me.LayoutControlItem14.Location = New System.Drawing.Point(252, 212)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(243, 53)
        Me.LayoutControlItem14.Text = "ACN:"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(128, 13)
        '
        'ctrSettingGeneral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "ctrSettingGeneral"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(558, 779)
        CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txtACN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSharepointFolder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSiteName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboFileLocationTypes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtABN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPhone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAttachmentLocation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtURL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFilename.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lofolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lositename, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.losharepointFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loDisConnect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtABN As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCompanyName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPhone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtURL As DevExpress.XtraEditors.TextEdit
    Friend WithEvents picLogo As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents txtFilename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAttachmentLocation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DxErrorProvider1 As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnBrowseLogo As Allocate365.Library.BaseButton
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lofolder As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cboFileLocationTypes As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents txtSharepointFolder As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSiteName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lositename As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents losharepointFolder As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdConnectFolder As Allocate365.Library.BaseButton
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdDiscconect As Allocate365.Library.BaseButton
    Friend WithEvents loDisConnect As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents txtACN As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
End Class
