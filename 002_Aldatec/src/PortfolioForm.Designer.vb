<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PortfolioForm
    Inherits Allocate365.Library.BaseForm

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
        Me.cmdSave = New Allocate365.Library.BaseButton(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.chkIsHide = New Allocate365.Library.BaseCheckEdit(Me.components)
        Me.chkIsPublic = New Allocate365.Library.BaseCheckEdit(Me.components)
        Me.cboBroker = New DevExpress.XtraEditors.LookUpEdit()
        Me.cboLabels = New DevExpress.XtraEditors.TokenEdit()
        Me.txtBrokerCompanyName = New DevExpress.XtraEditors.TextEdit()
        Me.txtBrokerPhone = New DevExpress.XtraEditors.TextEdit()
        Me.txtBrokerEmail = New DevExpress.XtraEditors.TextEdit()
        Me.txtBrokerName = New DevExpress.XtraEditors.TextEdit()
        Me.cboMachine = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.glueGVMachinesDelivery = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSupplierMachineConfigID = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.colSupplierMachineID = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.colMachineID1 = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.colMachineName = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.colAssetID = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.colMakeName = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.colModelName = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.colYear = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.cboOperator = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkArchive = New Allocate365.Library.BaseCheckEdit(Me.components)
        Me.griUser = New DevExpress.XtraGrid.GridControl()
        Me.vwUser = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkAllowUser = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colName = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.colIdentifier = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.chkPrivate = New Allocate365.Library.BaseCheckEdit(Me.components)
        Me.memoNotes = New DevExpress.XtraEditors.MemoEdit()
        Me.dateObtained = New DevExpress.XtraEditors.DateEdit()
        Me.checkBookingReminder = New Allocate365.Library.BaseCheckEdit(Me.components)
        Me.checkReceiveSMS = New Allocate365.Library.BaseCheckEdit(Me.components)
        Me.dateExpiry = New DevExpress.XtraEditors.DateEdit()
        Me.cboPortfolioType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmdSaveAndKeep = New Allocate365.Library.BaseButton(Me.components)
        Me.FileAttachment1 = New _365.Attachment.ctrFileAttachment()
        Me.btnCancel = New Allocate365.Library.BaseButton(Me.components)
        Me.memoDescription = New DevExpress.XtraEditors.MemoEdit()
        Me.txtName = New DevExpress.XtraEditors.TextEdit()
        Me.txtIdentifier = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.tabDetail = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.groupDetail = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutOperator = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutMachine = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.loBroker = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tabBrokerDetail = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutGroupAttachment = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutSaveAndKeep = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.chkIsHide.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsPublic.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboBroker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboLabels.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBrokerCompanyName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBrokerPhone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBrokerEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBrokerName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMachine.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueGVMachinesDelivery, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkArchive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.griUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAllowUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPrivate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.memoNotes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateObtained.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateObtained.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkBookingReminder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkReceiveSMS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateExpiry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateExpiry.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPortfolioType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.memoDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIdentifier.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.groupDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutOperator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutMachine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loBroker, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabBrokerDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutGroupAttachment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutSaveAndKeep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(7, 544)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(110, 30)
        Me.cmdSave.StyleController = Me.LayoutControl1
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Add && Close"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomization = False
        Me.LayoutControl1.Controls.Add(Me.chkIsHide)
        Me.LayoutControl1.Controls.Add(Me.chkIsPublic)
        Me.LayoutControl1.Controls.Add(Me.cboBroker)
        Me.LayoutControl1.Controls.Add(Me.cboLabels)
        Me.LayoutControl1.Controls.Add(Me.txtBrokerCompanyName)
        Me.LayoutControl1.Controls.Add(Me.txtBrokerPhone)
        Me.LayoutControl1.Controls.Add(Me.txtBrokerEmail)
        Me.LayoutControl1.Controls.Add(Me.txtBrokerName)
        Me.LayoutControl1.Controls.Add(Me.cboMachine)
        Me.LayoutControl1.Controls.Add(Me.cboOperator)
        Me.LayoutControl1.Controls.Add(Me.chkArchive)
        Me.LayoutControl1.Controls.Add(Me.griUser)
        Me.LayoutControl1.Controls.Add(Me.chkPrivate)
        Me.LayoutControl1.Controls.Add(Me.memoNotes)
        Me.LayoutControl1.Controls.Add(Me.dateObtained)
        Me.LayoutControl1.Controls.Add(Me.checkBookingReminder)
        Me.LayoutControl1.Controls.Add(Me.checkReceiveSMS)
        Me.LayoutControl1.Controls.Add(Me.dateExpiry)
        Me.LayoutControl1.Controls.Add(Me.cboPortfolioType)
        Me.LayoutControl1.Controls.Add(Me.cmdSaveAndKeep)
        Me.LayoutControl1.Controls.Add(Me.FileAttachment1)
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.memoDescription)
        Me.LayoutControl1.Controls.Add(Me.txtName)
        Me.LayoutControl1.Controls.Add(Me.txtIdentifier)
        Me.LayoutControl1.Controls.Add(Me.cmdSave)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(511, 157, 780, 581)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(868, 581)
        Me.LayoutControl1.TabIndex = 19
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'chkIsHide
        '
        Me.chkIsHide.Location = New System.Drawing.Point(571, 544)
        Me.chkIsHide.Name = "chkIsHide"
        Me.chkIsHide.Properties.Caption = "Hide"
        Me.chkIsHide.Size = New System.Drawing.Size(79, 20)
        Me.chkIsHide.StyleController = Me.LayoutControl1
        Me.chkIsHide.TabIndex = 83
        '
        'chkIsPublic
        '
        Me.chkIsPublic.Location = New System.Drawing.Point(375, 544)
        Me.chkIsPublic.Name = "chkIsPublic"
        Me.chkIsPublic.Properties.Caption = "Public"
        Me.chkIsPublic.Size = New System.Drawing.Size(84, 20)
        Me.chkIsPublic.StyleController = Me.LayoutControl1
        Me.chkIsPublic.TabIndex = 82
        '
        'cboBroker
        '
        Me.cboBroker.Location = New System.Drawing.Point(19, 98)
        Me.cboBroker.Name = "cboBroker"
        Me.cboBroker.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboBroker.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BrokerName", "Broker Name"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BrokerCompanyName", "Company")})
        Me.cboBroker.Properties.DisplayMember = "BrokerCompanyName"
        Me.cboBroker.Properties.NullText = ""
        Me.cboBroker.Properties.ValueMember = "Id"
        Me.cboBroker.Size = New System.Drawing.Size(533, 20)
        Me.cboBroker.StyleController = Me.LayoutControl1
        Me.cboBroker.TabIndex = 81
        '
        'cboLabels
        '
        Me.cboLabels.Location = New System.Drawing.Point(19, 508)
        Me.cboLabels.Name = "cboLabels"
        Me.cboLabels.Properties.DeleteTokenOnGlyphClick = DevExpress.Utils.DefaultBoolean.[True]
        Me.cboLabels.Properties.EditMode = DevExpress.XtraEditors.TokenEditMode.Manual
        Me.cboLabels.Properties.Separators.AddRange(New String() {","})
        Me.cboLabels.Size = New System.Drawing.Size(533, 20)
        Me.cboLabels.StyleController = Me.LayoutControl1
        Me.cboLabels.TabIndex = 80
        '
        'txtBrokerCompanyName
        '
        Me.txtBrokerCompanyName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBrokerCompanyName.Location = New System.Drawing.Point(19, 58)
        Me.txtBrokerCompanyName.MaximumSize = New System.Drawing.Size(400, 0)
        Me.txtBrokerCompanyName.Name = "txtBrokerCompanyName"
        Me.txtBrokerCompanyName.Properties.MaxLength = 125
        Me.txtBrokerCompanyName.Size = New System.Drawing.Size(400, 20)
        Me.txtBrokerCompanyName.StyleController = Me.LayoutControl1
        Me.txtBrokerCompanyName.TabIndex = 30
        '
        'txtBrokerPhone
        '
        Me.txtBrokerPhone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBrokerPhone.Location = New System.Drawing.Point(19, 178)
        Me.txtBrokerPhone.MaximumSize = New System.Drawing.Size(400, 0)
        Me.txtBrokerPhone.Name = "txtBrokerPhone"
        Me.txtBrokerPhone.Properties.MaxLength = 80
        Me.txtBrokerPhone.Size = New System.Drawing.Size(400, 20)
        Me.txtBrokerPhone.StyleController = Me.LayoutControl1
        Me.txtBrokerPhone.TabIndex = 29
        '
        'txtBrokerEmail
        '
        Me.txtBrokerEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBrokerEmail.Location = New System.Drawing.Point(19, 138)
        Me.txtBrokerEmail.MaximumSize = New System.Drawing.Size(400, 0)
        Me.txtBrokerEmail.Name = "txtBrokerEmail"
        Me.txtBrokerEmail.Properties.MaxLength = 125
        Me.txtBrokerEmail.Size = New System.Drawing.Size(400, 20)
        Me.txtBrokerEmail.StyleController = Me.LayoutControl1
        Me.txtBrokerEmail.TabIndex = 28
        '
        'txtBrokerName
        '
        Me.txtBrokerName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBrokerName.Location = New System.Drawing.Point(19, 98)
        Me.txtBrokerName.MaximumSize = New System.Drawing.Size(400, 0)
        Me.txtBrokerName.Name = "txtBrokerName"
        Me.txtBrokerName.Properties.MaxLength = 125
        Me.txtBrokerName.Size = New System.Drawing.Size(400, 20)
        Me.txtBrokerName.StyleController = Me.LayoutControl1
        Me.txtBrokerName.TabIndex = 27
        '
        'cboMachine
        '
        Me.cboMachine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboMachine.Location = New System.Drawing.Point(385, 58)
        Me.cboMachine.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMachine.Name = "cboMachine"
        Me.cboMachine.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.cboMachine.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboMachine.Properties.DisplayMember = "AssetID"
        Me.cboMachine.Properties.NullText = ""
        Me.cboMachine.Properties.PopupView = Me.glueGVMachinesDelivery
        Me.cboMachine.Properties.ValueMember = "SupplierMachineID"
        Me.cboMachine.Size = New System.Drawing.Size(167, 20)
        Me.cboMachine.StyleController = Me.LayoutControl1
        Me.cboMachine.TabIndex = 26
        '
        'glueGVMachinesDelivery
        '
        Me.glueGVMachinesDelivery.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSupplierMachineConfigID, Me.colSupplierMachineID, Me.colMachineID1, Me.colMachineName, Me.colAssetID, Me.colMakeName, Me.colModelName, Me.colYear})
        Me.glueGVMachinesDelivery.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.glueGVMachinesDelivery.GroupCount = 1
        Me.glueGVMachinesDelivery.GroupFormat = "{1}"
        Me.glueGVMachinesDelivery.Name = "glueGVMachinesDelivery"
        Me.glueGVMachinesDelivery.OptionsBehavior.AutoExpandAllGroups = True
        Me.glueGVMachinesDelivery.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.glueGVMachinesDelivery.OptionsView.ShowGroupPanel = False
        Me.glueGVMachinesDelivery.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colMachineName, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colSupplierMachineConfigID
        '
        Me.colSupplierMachineConfigID.FieldName = "SupplierMachineConfigID"
        Me.colSupplierMachineConfigID.Name = "colSupplierMachineConfigID"
        '
        'colSupplierMachineID
        '
        Me.colSupplierMachineID.FieldName = "SupplierMachineID"
        Me.colSupplierMachineID.Name = "colSupplierMachineID"
        '
        'colMachineID1
        '
        Me.colMachineID1.FieldName = "MachineID"
        Me.colMachineID1.Name = "colMachineID1"
        '
        'colMachineName
        '
        Me.colMachineName.FieldName = "MachineName"
        Me.colMachineName.Name = "colMachineName"
        Me.colMachineName.Visible = True
        Me.colMachineName.VisibleIndex = 0
        '
        'colAssetID
        '
        Me.colAssetID.FieldName = "AssetID"
        Me.colAssetID.Name = "colAssetID"
        Me.colAssetID.Visible = True
        Me.colAssetID.VisibleIndex = 0
        '
        'colMakeName
        '
        Me.colMakeName.Caption = "Make"
        Me.colMakeName.FieldName = "MakeName"
        Me.colMakeName.Name = "colMakeName"
        Me.colMakeName.Visible = True
        Me.colMakeName.VisibleIndex = 1
        '
        'colModelName
        '
        Me.colModelName.Caption = "Model"
        Me.colModelName.FieldName = "ModelName"
        Me.colModelName.Name = "colModelName"
        Me.colModelName.Visible = True
        Me.colModelName.VisibleIndex = 2
        '
        'colYear
        '
        Me.colYear.FieldName = "Year"
        Me.colYear.Name = "colYear"
        Me.colYear.Visible = True
        Me.colYear.VisibleIndex = 3
        '
        'cboOperator
        '
        Me.cboOperator.Location = New System.Drawing.Point(190, 58)
        Me.cboOperator.Name = "cboOperator"
        Me.cboOperator.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboOperator.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Display Name", 125, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.cboOperator.Properties.DisplayMember = "ContactName"
        Me.cboOperator.Properties.NullText = ""
        Me.cboOperator.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboOperator.Properties.ValueMember = "SupplierContactID"
        Me.cboOperator.Size = New System.Drawing.Size(191, 20)
        Me.cboOperator.StyleController = Me.LayoutControl1
        Me.cboOperator.TabIndex = 24
        '
        'chkArchive
        '
        Me.chkArchive.Location = New System.Drawing.Point(463, 544)
        Me.chkArchive.Name = "chkArchive"
        Me.chkArchive.Properties.Caption = "Archive"
        Me.chkArchive.Size = New System.Drawing.Size(104, 20)
        Me.chkArchive.StyleController = Me.LayoutControl1
        Me.chkArchive.TabIndex = 23
        '
        'griUser
        '
        Me.griUser.Enabled = False
        Me.griUser.Location = New System.Drawing.Point(556, 82)
        Me.griUser.MainView = Me.vwUser
        Me.griUser.Name = "griUser"
        Me.griUser.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.chkAllowUser})
        Me.griUser.Size = New System.Drawing.Size(293, 446)
        Me.griUser.TabIndex = 22
        Me.griUser.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwUser})
        '
        'vwUser
        '
        Me.vwUser.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.colName, Me.colIdentifier})
        Me.vwUser.GridControl = Me.griUser
        Me.vwUser.Name = "vwUser"
        Me.vwUser.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwUser.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwUser.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.vwUser.OptionsView.ShowGroupPanel = False
        Me.vwUser.OptionsView.ShowIndicator = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = " "
        Me.GridColumn1.ColumnEdit = Me.chkAllowUser
        Me.GridColumn1.FieldName = "isSelected"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn1.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn1.OptionsColumn.FixedWidth = True
        Me.GridColumn1.OptionsColumn.ShowCaption = False
        Me.GridColumn1.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn1.OptionsFilter.AllowFilter = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 26
        '
        'chkAllowUser
        '
        Me.chkAllowUser.AutoHeight = False
        Me.chkAllowUser.Name = "chkAllowUser"
        '
        'colName
        '
        Me.colName.Caption = "User Name"
        Me.colName.FieldName = "UserName"
        Me.colName.Name = "colName"
        Me.colName.OptionsColumn.AllowEdit = False
        Me.colName.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.colName.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colName.TranslationName = "Name"
        Me.colName.Visible = True
        Me.colName.VisibleIndex = 1
        Me.colName.Width = 172
        '
        'colIdentifier
        '
        Me.colIdentifier.Caption = "Name"
        Me.colIdentifier.FieldName = "FullName"
        Me.colIdentifier.Name = "colIdentifier"
        Me.colIdentifier.OptionsColumn.AllowEdit = False
        Me.colIdentifier.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.colIdentifier.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colIdentifier.TranslationName = "Identifier"
        Me.colIdentifier.Visible = True
        Me.colIdentifier.VisibleIndex = 2
        Me.colIdentifier.Width = 190
        '
        'chkPrivate
        '
        Me.chkPrivate.Location = New System.Drawing.Point(556, 42)
        Me.chkPrivate.Name = "chkPrivate"
        Me.chkPrivate.Properties.Caption = "Private"
        Me.chkPrivate.Size = New System.Drawing.Size(293, 20)
        Me.chkPrivate.StyleController = Me.LayoutControl1
        Me.chkPrivate.TabIndex = 21
        '
        'memoNotes
        '
        Me.memoNotes.Location = New System.Drawing.Point(19, 421)
        Me.memoNotes.Name = "memoNotes"
        Me.memoNotes.Properties.MaxLength = 1024
        Me.memoNotes.Size = New System.Drawing.Size(533, 67)
        Me.memoNotes.StyleController = Me.LayoutControl1
        Me.memoNotes.TabIndex = 8
        '
        'dateObtained
        '
        Me.dateObtained.EditValue = Nothing
        Me.dateObtained.Location = New System.Drawing.Point(19, 333)
        Me.dateObtained.Name = "dateObtained"
        Me.dateObtained.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateObtained.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateObtained.Size = New System.Drawing.Size(249, 20)
        Me.dateObtained.StyleController = Me.LayoutControl1
        Me.dateObtained.TabIndex = 4
        '
        'checkBookingReminder
        '
        Me.checkBookingReminder.Location = New System.Drawing.Point(19, 381)
        Me.checkBookingReminder.Name = "checkBookingReminder"
        Me.checkBookingReminder.Properties.Caption = "Reminder of expiration when allocating operator to job"
        Me.checkBookingReminder.Size = New System.Drawing.Size(533, 20)
        Me.checkBookingReminder.StyleController = Me.LayoutControl1
        Me.checkBookingReminder.TabIndex = 7
        Me.checkBookingReminder.TranslationName = "cbAllocationReminder"
        '
        'checkReceiveSMS
        '
        Me.checkReceiveSMS.Location = New System.Drawing.Point(19, 357)
        Me.checkReceiveSMS.Name = "checkReceiveSMS"
        Me.checkReceiveSMS.Properties.Caption = "Receive SMS reminder notice"
        Me.checkReceiveSMS.Size = New System.Drawing.Size(533, 20)
        Me.checkReceiveSMS.StyleController = Me.LayoutControl1
        Me.checkReceiveSMS.TabIndex = 6
        Me.checkReceiveSMS.TranslationName = "cbSMSReminder"
        '
        'dateExpiry
        '
        Me.dateExpiry.EditValue = Nothing
        Me.dateExpiry.Location = New System.Drawing.Point(272, 333)
        Me.dateExpiry.Name = "dateExpiry"
        Me.dateExpiry.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateExpiry.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateExpiry.Size = New System.Drawing.Size(280, 20)
        Me.dateExpiry.StyleController = Me.LayoutControl1
        Me.dateExpiry.TabIndex = 5
        '
        'cboPortfolioType
        '
        Me.cboPortfolioType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPortfolioType.Location = New System.Drawing.Point(19, 58)
        Me.cboPortfolioType.Name = "cboPortfolioType"
        Me.cboPortfolioType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPortfolioType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cboPortfolioType.Size = New System.Drawing.Size(167, 20)
        Me.cboPortfolioType.StyleController = Me.LayoutControl1
        Me.cboPortfolioType.TabIndex = 0
        '
        'cmdSaveAndKeep
        '
        Me.cmdSaveAndKeep.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveAndKeep.Location = New System.Drawing.Point(121, 544)
        Me.cmdSaveAndKeep.Name = "cmdSaveAndKeep"
        Me.cmdSaveAndKeep.Size = New System.Drawing.Size(110, 30)
        Me.cmdSaveAndKeep.StyleController = Me.LayoutControl1
        Me.cmdSaveAndKeep.TabIndex = 1
        Me.cmdSaveAndKeep.Text = "Add && Keep"
        '
        'FileAttachment1
        '
        Me.FileAttachment1.DisableShowHideFromOperator = False
        Me.FileAttachment1.Location = New System.Drawing.Point(19, 42)
        Me.FileAttachment1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FileAttachment1.Name = "FileAttachment1"
        Me.FileAttachment1.ShowPreview = True
        Me.FileAttachment1.Size = New System.Drawing.Size(830, 486)
        Me.FileAttachment1.SourceId = 0
        Me.FileAttachment1.SourceType = _365.Attachment.DAL.SourceType.None
        Me.FileAttachment1.TabIndex = 20
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(235, 544)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(112, 30)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Close"
        '
        'memoDescription
        '
        Me.memoDescription.Location = New System.Drawing.Point(19, 218)
        Me.memoDescription.Name = "memoDescription"
        Me.memoDescription.Properties.MaxLength = 1024
        Me.memoDescription.Size = New System.Drawing.Size(533, 95)
        Me.memoDescription.StyleController = Me.LayoutControl1
        Me.memoDescription.TabIndex = 3
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(19, 138)
        Me.txtName.Name = "txtName"
        Me.txtName.Properties.MaxLength = 255
        Me.txtName.Size = New System.Drawing.Size(533, 20)
        Me.txtName.StyleController = Me.LayoutControl1
        Me.txtName.TabIndex = 1
        '
        'txtIdentifier
        '
        Me.txtIdentifier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIdentifier.Location = New System.Drawing.Point(19, 178)
        Me.txtIdentifier.Name = "txtIdentifier"
        Me.txtIdentifier.Properties.MaxLength = 30
        Me.txtIdentifier.Size = New System.Drawing.Size(533, 20)
        Me.txtIdentifier.StyleController = Me.LayoutControl1
        Me.txtIdentifier.TabIndex = 2
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.tabDetail, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.layoutSaveAndKeep, Me.LayoutControlItem15, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.LayoutControlItem21, Me.LayoutControlItem22})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(868, 581)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'tabDetail
        '
        Me.tabDetail.Location = New System.Drawing.Point(0, 0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.groupDetail
        Me.tabDetail.Size = New System.Drawing.Size(858, 537)
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.groupDetail, Me.tabBrokerDetail, Me.layoutGroupAttachment})
        '
        'groupDetail
        '
        Me.groupDetail.CustomizationFormText = "Detail"
        Me.groupDetail.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem1, Me.LayoutControlItem14, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.layoutOperator, Me.layoutMachine, Me.LayoutControlItem13, Me.LayoutControlItem20, Me.LayoutControlItem10, Me.loBroker})
        Me.groupDetail.Location = New System.Drawing.Point(0, 0)
        Me.groupDetail.Name = "groupDetail"
        Me.groupDetail.Size = New System.Drawing.Size(834, 490)
        Me.groupDetail.Text = "Details"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.cboPortfolioType
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(171, 40)
        Me.LayoutControlItem5.Text = "Type:"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(167, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkPrivate
        Me.LayoutControlItem1.Location = New System.Drawing.Point(537, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(297, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem14.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem14.Control = Me.griUser
        Me.LayoutControlItem14.Location = New System.Drawing.Point(537, 24)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(297, 466)
        Me.LayoutControlItem14.Text = "Allowed Users"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(167, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.Control = Me.txtName
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 80)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(537, 40)
        Me.LayoutControlItem6.Text = "Name:"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(167, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.Control = Me.txtIdentifier
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(537, 40)
        Me.LayoutControlItem7.Text = "Identifier:"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(167, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.memoDescription
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 160)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(537, 115)
        Me.LayoutControlItem8.Text = "Description:"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(167, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem9.Control = Me.dateObtained
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 275)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(253, 40)
        Me.LayoutControlItem9.Text = "Obtained:"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(167, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.checkReceiveSMS
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 315)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(537, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.checkBookingReminder
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 339)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(537, 24)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'layoutOperator
        '
        Me.layoutOperator.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.layoutOperator.AppearanceItemCaption.Options.UseFont = True
        Me.layoutOperator.Control = Me.cboOperator
        Me.layoutOperator.Location = New System.Drawing.Point(171, 0)
        Me.layoutOperator.Name = "layoutOperator"
        Me.layoutOperator.Size = New System.Drawing.Size(195, 40)
        Me.layoutOperator.Text = "Labourer/Supplier:"
        Me.layoutOperator.TextLocation = DevExpress.Utils.Locations.Top
        Me.layoutOperator.TextSize = New System.Drawing.Size(167, 13)
        '
        'layoutMachine
        '
        Me.layoutMachine.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.layoutMachine.AppearanceItemCaption.Options.UseFont = True
        Me.layoutMachine.Control = Me.cboMachine
        Me.layoutMachine.Location = New System.Drawing.Point(366, 0)
        Me.layoutMachine.Name = "layoutMachine"
        Me.layoutMachine.Size = New System.Drawing.Size(171, 40)
        Me.layoutMachine.Text = "Asset#:"
        Me.layoutMachine.TextLocation = DevExpress.Utils.Locations.Top
        Me.layoutMachine.TextSize = New System.Drawing.Size(167, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem13.Control = Me.memoNotes
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 363)
        Me.LayoutControlItem13.MinSize = New System.Drawing.Size(83, 36)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(537, 87)
        Me.LayoutControlItem13.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem13.Text = "Notes:"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(167, 13)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem20.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem20.Control = Me.cboLabels
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 450)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(537, 40)
        Me.LayoutControlItem20.Text = "Tags:"
        Me.LayoutControlItem20.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(167, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem10.Control = Me.dateExpiry
        Me.LayoutControlItem10.Location = New System.Drawing.Point(253, 275)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(284, 40)
        Me.LayoutControlItem10.Text = "Expiry Date:"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(167, 13)
        '
        'loBroker
        '
        Me.loBroker.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.loBroker.AppearanceItemCaption.Options.UseFont = True
        Me.loBroker.Control = Me.cboBroker
        Me.loBroker.Location = New System.Drawing.Point(0, 40)
        Me.loBroker.Name = "loBroker"
        Me.loBroker.Size = New System.Drawing.Size(537, 40)
        Me.loBroker.Text = "Broker:"
        Me.loBroker.TextLocation = DevExpress.Utils.Locations.Top
        Me.loBroker.TextSize = New System.Drawing.Size(167, 13)
        Me.loBroker.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'tabBrokerDetail
        '
        Me.tabBrokerDetail.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tabBrokerDetail.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.tabBrokerDetail.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem16, Me.LayoutControlItem18, Me.LayoutControlItem17, Me.EmptySpaceItem3, Me.LayoutControlItem19})
        Me.tabBrokerDetail.Location = New System.Drawing.Point(0, 0)
        Me.tabBrokerDetail.Name = "tabBrokerDetail"
        Me.tabBrokerDetail.Size = New System.Drawing.Size(834, 490)
        Me.tabBrokerDetail.Text = "Broker Details"
        Me.tabBrokerDetail.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem16.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem16.Control = Me.txtBrokerName
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(834, 40)
        Me.LayoutControlItem16.Text = "Broker Name:"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(167, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem18.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem18.Control = Me.txtBrokerPhone
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(834, 40)
        Me.LayoutControlItem18.Text = "Broker Phone:"
        Me.LayoutControlItem18.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(167, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem17.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem17.Control = Me.txtBrokerEmail
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 80)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(834, 40)
        Me.LayoutControlItem17.Text = "Broker Email:"
        Me.LayoutControlItem17.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(167, 13)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 160)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(834, 330)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem19.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem19.Control = Me.txtBrokerCompanyName
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(834, 40)
        Me.LayoutControlItem19.Text = "Company Name:"
        Me.LayoutControlItem19.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(167, 13)
        '
        'layoutGroupAttachment
        '
        Me.layoutGroupAttachment.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4})
        Me.layoutGroupAttachment.Location = New System.Drawing.Point(0, 0)
        Me.layoutGroupAttachment.Name = "layoutGroupAttachment"
        Me.layoutGroupAttachment.Size = New System.Drawing.Size(834, 490)
        Me.layoutGroupAttachment.Text = "Documents"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.FileAttachment1
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(834, 490)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmdSave
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 537)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(114, 34)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(114, 34)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(114, 34)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnCancel
        Me.LayoutControlItem3.Location = New System.Drawing.Point(228, 537)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(116, 34)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(116, 34)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(116, 34)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'layoutSaveAndKeep
        '
        Me.layoutSaveAndKeep.Control = Me.cmdSaveAndKeep
        Me.layoutSaveAndKeep.Location = New System.Drawing.Point(114, 537)
        Me.layoutSaveAndKeep.MaxSize = New System.Drawing.Size(114, 34)
        Me.layoutSaveAndKeep.MinSize = New System.Drawing.Size(114, 34)
        Me.layoutSaveAndKeep.Name = "layoutSaveAndKeep"
        Me.layoutSaveAndKeep.Size = New System.Drawing.Size(114, 34)
        Me.layoutSaveAndKeep.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutSaveAndKeep.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutSaveAndKeep.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.chkArchive
        Me.LayoutControlItem15.Location = New System.Drawing.Point(456, 537)
        Me.LayoutControlItem15.MaxSize = New System.Drawing.Size(108, 23)
        Me.LayoutControlItem15.MinSize = New System.Drawing.Size(108, 23)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(108, 34)
        Me.LayoutControlItem15.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(647, 537)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(211, 34)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(344, 537)
        Me.EmptySpaceItem2.MaxSize = New System.Drawing.Size(24, 0)
        Me.EmptySpaceItem2.MinSize = New System.Drawing.Size(24, 10)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(24, 34)
        Me.EmptySpaceItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.chkIsPublic
        Me.LayoutControlItem21.Location = New System.Drawing.Point(368, 537)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(88, 34)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextVisible = False
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.chkIsHide
        Me.LayoutControlItem22.Location = New System.Drawing.Point(564, 537)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(83, 34)
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextVisible = False
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'PortfolioForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 581)
        Me.Controls.Add(Me.LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "PortfolioForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Portfolio Form"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.chkIsHide.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsPublic.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboBroker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboLabels.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBrokerCompanyName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBrokerPhone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBrokerEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBrokerName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMachine.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueGVMachinesDelivery, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkArchive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.griUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAllowUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPrivate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.memoNotes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateObtained.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateObtained.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkBookingReminder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkReceiveSMS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateExpiry.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateExpiry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPortfolioType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.memoDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIdentifier.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.groupDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutOperator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutMachine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loBroker, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabBrokerDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutGroupAttachment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutSaveAndKeep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents cmdSave As Allocate365.Library.BaseButton
    Friend WithEvents btnCancel As Allocate365.Library.BaseButton

    Friend WithEvents cboPortfolioType As DevExpress.XtraEditors.ComboBoxEdit

    Friend WithEvents txtName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtIdentifier As DevExpress.XtraEditors.TextEdit
    Friend WithEvents memoDescription As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents dateExpiry As DevExpress.XtraEditors.DateEdit
    Friend WithEvents checkReceiveSMS As Allocate365.Library.BaseCheckEdit
    Friend WithEvents checkBookingReminder As Allocate365.Library.BaseCheckEdit
    Friend WithEvents memoNotes As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents dateObtained As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents tabDetail As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents groupDetail As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FileAttachment1 As _365.Attachment.ctrFileAttachment
    Friend WithEvents layoutGroupAttachment As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents cmdSaveAndKeep As Allocate365.Library.BaseButton
    Friend WithEvents layoutSaveAndKeep As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkPrivate As Allocate365.Library.BaseCheckEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents griUser As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwUser As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colName As Allocate365.Library.BaseGridColumn
    Friend WithEvents colIdentifier As Allocate365.Library.BaseGridColumn
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkAllowUser As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents chkArchive As Allocate365.Library.BaseCheckEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents cboOperator As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents layoutOperator As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents cboMachine As DevExpress.XtraEditors.GridLookUpEdit

    Friend WithEvents glueGVMachinesDelivery As DevExpress.XtraGrid.Views.Grid.GridView


    Friend WithEvents colSupplierMachineConfigID As Allocate365.Library.BaseGridColumn

    Friend WithEvents colSupplierMachineID As Allocate365.Library.BaseGridColumn
    Friend WithEvents colMachineID1 As Allocate365.Library.BaseGridColumn
    Friend WithEvents colMachineName As Allocate365.Library.BaseGridColumn
    Friend WithEvents colAssetID As Allocate365.Library.BaseGridColumn
    Friend WithEvents colMakeName As Allocate365.Library.BaseGridColumn
    Friend WithEvents colModelName As Allocate365.Library.BaseGridColumn
    Friend WithEvents colYear As Allocate365.Library.BaseGridColumn
    Friend WithEvents layoutMachine As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtBrokerPhone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtBrokerEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtBrokerName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents tabBrokerDetail As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents txtBrokerCompanyName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cboLabels As DevExpress.XtraEditors.TokenEdit
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents cboBroker As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents loBroker As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkIsPublic As Allocate365.Library.BaseCheckEdit
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkIsHide As Allocate365.Library.BaseCheckEdit
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
End Class
