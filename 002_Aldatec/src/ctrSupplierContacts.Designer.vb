<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrSupplierContacts
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctrSupplierContacts))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.cmdAddOperator = New Allocate365.Library.BaseBarButtonItem(Me.components)
        Me.cmdEditOperator = New Allocate365.Library.BaseBarButtonItem(Me.components)
        Me.cmdDeleteOperator = New Allocate365.Library.BaseBarButtonItem(Me.components)
        Me.cmdPortfolio = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFilterOperator = New Allocate365.Library.BaseBarButtonItem(Me.components)
        Me.StandaloneBarDockOperator = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.bbiEditOperator = New Allocate365.Library.BaseBarButtonItem(Me.components)
        Me.bbiDeleteOperator = New Allocate365.Library.BaseBarButtonItem(Me.components)
        Me.bbiAddAvailability = New Allocate365.Library.BaseBarButtonItem(Me.components)
        Me.cmdPrintSupplierFleet = New Allocate365.Library.BaseBarButtonItem(Me.components)
        Me.cmdExpandMachine = New Allocate365.Library.BaseBarButtonItem(Me.components)
        Me.cmdColapseMachine = New Allocate365.Library.BaseBarButtonItem(Me.components)
        Me.cmdFilterMachine = New Allocate365.Library.BaseBarButtonItem(Me.components)
        Me.bbiDelete = New Allocate365.Library.BaseBarButtonItem(Me.components)
        Me.cmdDeleteAvailabilityMenu = New Allocate365.Library.BaseBarButtonItem(Me.components)
        Me.cmdEquipmentRegister = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiMoveOperator = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdPrintAllOperatorQRCode = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdPrintOperatorQRCode = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdRefreshAvailability = New DevExpress.XtraBars.BarButtonItem()
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.griContacts = New DevExpress.XtraGrid.GridControl()
        Me.vwContact = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colContactName = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.colContactNumber = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PopupMenuOperatorsGrid = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.Bar6 = New DevExpress.XtraBars.Bar()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.griContacts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwContact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuOperatorsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockOperator)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiEditOperator, Me.bbiDeleteOperator, Me.bbiAddAvailability, Me.cmdPrintSupplierFleet, Me.cmdExpandMachine, Me.cmdColapseMachine, Me.cmdFilterMachine, Me.cmdAddOperator, Me.cmdEditOperator, Me.cmdDeleteOperator, Me.bbiDelete, Me.bbiFilterOperator, Me.cmdDeleteAvailabilityMenu, Me.cmdPortfolio, Me.cmdEquipmentRegister, Me.bbiMoveOperator, Me.cmdPrintAllOperatorQRCode, Me.cmdPrintOperatorQRCode, Me.cmdRefreshAvailability})
        Me.BarManager1.MaxItemId = 79
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemDateEdit1, Me.RepositoryItemDateEdit2, Me.RepositoryItemTextEdit1, Me.RepositoryItemComboBox1})
        '
        'Bar2
        '
        Me.Bar2.BarName = "OperatorMenuBar"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar2.FloatLocation = New System.Drawing.Point(194, 265)
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdAddOperator), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdEditOperator), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdDeleteOperator), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.cmdPortfolio, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiFilterOperator)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawBorder = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.StandaloneBarDockControl = Me.StandaloneBarDockOperator
        Me.Bar2.Text = "OperatorMenuBar"
        '
        'cmdAddOperator
        '
        Me.cmdAddOperator.Caption = "Add"
        Me.cmdAddOperator.FunctionGroup = 0
        Me.cmdAddOperator.Id = 39
        Me.cmdAddOperator.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.cmdAddOperator.Name = "cmdAddOperator"
        Me.cmdAddOperator.RuntimeName = ""
        Me.cmdAddOperator.TranslationName = "btnAdd"
        '
        'cmdEditOperator
        '
        Me.cmdEditOperator.Caption = "Edit"
        Me.cmdEditOperator.FunctionGroup = 0
        Me.cmdEditOperator.Id = 40
        Me.cmdEditOperator.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.cmdEditOperator.Name = "cmdEditOperator"
        Me.cmdEditOperator.RuntimeName = ""
        Me.cmdEditOperator.TranslationName = "bbEdit"
        '
        'cmdDeleteOperator
        '
        Me.cmdDeleteOperator.Caption = "Delete"
        Me.cmdDeleteOperator.FunctionGroup = 0
        Me.cmdDeleteOperator.Id = 41
        Me.cmdDeleteOperator.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.cmdDeleteOperator.Name = "cmdDeleteOperator"
        Me.cmdDeleteOperator.RuntimeName = ""
        Me.cmdDeleteOperator.TranslationName = "btnDelete"
        '
        'cmdPortfolio
        '
        Me.cmdPortfolio.Caption = "Portfolio"
        Me.cmdPortfolio.Id = 65
        Me.cmdPortfolio.ImageOptions.Image = My.Resources.Resources.Certificate_16px
        Me.cmdPortfolio.Name = "cmdPortfolio"
        Me.cmdPortfolio.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiFilterOperator
        '
        Me.bbiFilterOperator.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bbiFilterOperator.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiFilterOperator.Caption = "Filter"
        Me.bbiFilterOperator.FunctionGroup = 0
        Me.bbiFilterOperator.Id = 59
        Me.bbiFilterOperator.ImageOptions.Image = My.Resources.Resources.Filter_16px
        Me.bbiFilterOperator.Name = "bbiFilterOperator"
        Me.bbiFilterOperator.RuntimeName = ""
        Me.bbiFilterOperator.TranslationName = "Filter"
        Me.bbiFilterOperator.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'StandaloneBarDockOperator
        '
        Me.StandaloneBarDockOperator.CausesValidation = False
        Me.StandaloneBarDockOperator.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockOperator.Location = New System.Drawing.Point(0, 0)
        Me.StandaloneBarDockOperator.Manager = Me.BarManager1
        Me.StandaloneBarDockOperator.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.StandaloneBarDockOperator.Name = "StandaloneBarDockOperator"
        Me.StandaloneBarDockOperator.Size = New System.Drawing.Size(848, 26)
        Me.StandaloneBarDockOperator.Text = "StandaloneBarDockControl3"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(848, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 626)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(848, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 626)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(848, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 626)
        '
        'bbiEditOperator
        '
        Me.bbiEditOperator.Caption = "Edit Operator"
        Me.bbiEditOperator.FunctionGroup = 0
        Me.bbiEditOperator.Id = 2
        Me.bbiEditOperator.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiEditOperator.Name = "bbiEditOperator"
        Me.bbiEditOperator.RuntimeName = ""
        Me.bbiEditOperator.Tag = "SupplierOperatorAsset#Edit"
        Me.bbiEditOperator.TranslationName = "Edit"
        '
        'bbiDeleteOperator
        '
        Me.bbiDeleteOperator.Caption = "Delete Operator"
        Me.bbiDeleteOperator.FunctionGroup = 0
        Me.bbiDeleteOperator.Id = 3
        Me.bbiDeleteOperator.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiDeleteOperator.Name = "bbiDeleteOperator"
        Me.bbiDeleteOperator.RuntimeName = ""
        Me.bbiDeleteOperator.Tag = "SupplierOperatorAsset#Delete"
        Me.bbiDeleteOperator.TranslationName = "Delete"
        '
        'bbiAddAvailability
        '
        Me.bbiAddAvailability.Caption = "Add Availability"
        Me.bbiAddAvailability.FunctionGroup = 0
        Me.bbiAddAvailability.Id = 5
        Me.bbiAddAvailability.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.bbiAddAvailability.Name = "bbiAddAvailability"
        Me.bbiAddAvailability.RuntimeName = ""
        Me.bbiAddAvailability.TranslationName = "Add"
        Me.bbiAddAvailability.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'cmdPrintSupplierFleet
        '
        Me.cmdPrintSupplierFleet.Caption = "Print"
        Me.cmdPrintSupplierFleet.FunctionGroup = 0
        Me.cmdPrintSupplierFleet.Id = 32
        Me.cmdPrintSupplierFleet.ImageOptions.Image = My.Resources.Resources.Print_16px
        Me.cmdPrintSupplierFleet.Name = "cmdPrintSupplierFleet"
        Me.cmdPrintSupplierFleet.RuntimeName = ""
        Me.cmdPrintSupplierFleet.TranslationName = "btnPrint"
        '
        'cmdExpandMachine
        '
        Me.cmdExpandMachine.Caption = "Expand"
        Me.cmdExpandMachine.FunctionGroup = 0
        Me.cmdExpandMachine.Id = 34
        Me.cmdExpandMachine.ImageOptions.Image = My.Resources.Resources.Expand_Arrow_16px
        Me.cmdExpandMachine.Name = "cmdExpandMachine"
        Me.cmdExpandMachine.RuntimeName = ""
        ToolTipItem17.Text = "Expand"
        SuperToolTip9.Items.Add(ToolTipItem17)
        Me.cmdExpandMachine.SuperTip = SuperToolTip9
        '
        'cmdColapseMachine
        '
        Me.cmdColapseMachine.Caption = "Collapse"
        Me.cmdColapseMachine.FunctionGroup = 0
        Me.cmdColapseMachine.Id = 35
        Me.cmdColapseMachine.ImageOptions.Image = My.Resources.Resources.Collapse_Arrow_16px
        Me.cmdColapseMachine.Name = "cmdColapseMachine"
        Me.cmdColapseMachine.RuntimeName = ""
        ToolTipItem18.Text = "Collapse"
        SuperToolTip10.Items.Add(ToolTipItem18)
        Me.cmdColapseMachine.SuperTip = SuperToolTip10
        '
        'cmdFilterMachine
        '
        Me.cmdFilterMachine.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.cmdFilterMachine.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.cmdFilterMachine.Caption = "Filter"
        Me.cmdFilterMachine.FunctionGroup = 0
        Me.cmdFilterMachine.Id = 36
        Me.cmdFilterMachine.ImageOptions.Image = My.Resources.Resources.Filter_16px
        Me.cmdFilterMachine.Name = "cmdFilterMachine"
        Me.cmdFilterMachine.RuntimeName = ""
        Me.cmdFilterMachine.TranslationName = "Filter"
        '
        'bbiDelete
        '
        Me.bbiDelete.Caption = "Delete"
        Me.bbiDelete.FunctionGroup = 0
        Me.bbiDelete.Id = 58
        Me.bbiDelete.Name = "bbiDelete"
        Me.bbiDelete.RuntimeName = ""
        '
        'cmdDeleteAvailabilityMenu
        '
        Me.cmdDeleteAvailabilityMenu.Caption = "Delete"
        Me.cmdDeleteAvailabilityMenu.FunctionGroup = 0
        Me.cmdDeleteAvailabilityMenu.Id = 60
        Me.cmdDeleteAvailabilityMenu.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.cmdDeleteAvailabilityMenu.Name = "cmdDeleteAvailabilityMenu"
        Me.cmdDeleteAvailabilityMenu.RuntimeName = ""
        '
        'cmdEquipmentRegister
        '
        Me.cmdEquipmentRegister.Caption = "Equipment Register"
        Me.cmdEquipmentRegister.Id = 67
        Me.cmdEquipmentRegister.ImageOptions.Image = CType(resources.GetObject("cmdEquipmentRegister.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdEquipmentRegister.ImageOptions.LargeImage = CType(resources.GetObject("cmdEquipmentRegister.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.cmdEquipmentRegister.Name = "cmdEquipmentRegister"
        Me.cmdEquipmentRegister.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiMoveOperator
        '
        Me.bbiMoveOperator.Caption = "Move ..."
        Me.bbiMoveOperator.Id = 68
        Me.bbiMoveOperator.ImageOptions.Image = CType(resources.GetObject("bbiMoveOperator.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiMoveOperator.ImageOptions.LargeImage = CType(resources.GetObject("bbiMoveOperator.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiMoveOperator.Name = "bbiMoveOperator"
        Me.bbiMoveOperator.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'cmdPrintAllOperatorQRCode
        '
        Me.cmdPrintAllOperatorQRCode.Caption = "Print QR Code for all operators"
        Me.cmdPrintAllOperatorQRCode.Id = 75
        Me.cmdPrintAllOperatorQRCode.ImageOptions.Image = My.Resources.Resources.qrcode
        Me.cmdPrintAllOperatorQRCode.Name = "cmdPrintAllOperatorQRCode"
        '
        'cmdPrintOperatorQRCode
        '
        Me.cmdPrintOperatorQRCode.Caption = "Print QR Code"
        Me.cmdPrintOperatorQRCode.Id = 76
        Me.cmdPrintOperatorQRCode.ImageOptions.Image = My.Resources.Resources.qrcode
        Me.cmdPrintOperatorQRCode.Name = "cmdPrintOperatorQRCode"
        Me.cmdPrintOperatorQRCode.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'cmdRefreshAvailability
        '
        Me.cmdRefreshAvailability.Caption = "Refresh"
        Me.cmdRefreshAvailability.Id = 78
        Me.cmdRefreshAvailability.ImageOptions.Image = My.Resources.Resources.Refresh_16
        Me.cmdRefreshAvailability.Name = "cmdRefreshAvailability"
        '
        'RepositoryItemDateEdit1
        '
        Me.RepositoryItemDateEdit1.AutoHeight = False
        Me.RepositoryItemDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemDateEdit1.Name = "RepositoryItemDateEdit1"
        '
        'RepositoryItemDateEdit2
        '
        Me.RepositoryItemDateEdit2.AutoHeight = False
        Me.RepositoryItemDateEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit2.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemDateEdit2.Name = "RepositoryItemDateEdit2"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"All", "Active", "Archived"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        Me.RepositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'griContacts
        '
        Me.griContacts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griContacts.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.griContacts.Location = New System.Drawing.Point(0, 26)
        Me.griContacts.MainView = Me.vwContact
        Me.griContacts.Name = "griContacts"
        Me.griContacts.Size = New System.Drawing.Size(848, 600)
        Me.griContacts.TabIndex = 3
        Me.griContacts.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwContact})
        '
        'vwContact
        '
        Me.vwContact.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colContactName, Me.colContactNumber, Me.GridColumn4})
        Me.vwContact.GridControl = Me.griContacts
        Me.vwContact.Name = "vwContact"
        Me.vwContact.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwContact.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwContact.OptionsBehavior.Editable = False
        Me.vwContact.OptionsBehavior.ReadOnly = True
        Me.vwContact.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.vwContact.OptionsView.ShowGroupPanel = False
        Me.vwContact.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colContactName, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colContactName
        '
        Me.colContactName.Caption = "Name"
        Me.colContactName.FieldName = "Name"
        Me.colContactName.Name = "colContactName"
        Me.colContactName.TranslationName = "colOperatorName"
        Me.colContactName.Visible = True
        Me.colContactName.VisibleIndex = 0
        Me.colContactName.Width = 225
        '
        'colContactNumber
        '
        Me.colContactNumber.Caption = "Number"
        Me.colContactNumber.FieldName = "ContactPhone"
        Me.colContactNumber.Name = "colContactNumber"
        Me.colContactNumber.TranslationName = "colOperatorNumber"
        Me.colContactNumber.Visible = True
        Me.colContactNumber.VisibleIndex = 2
        Me.colContactNumber.Width = 127
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Email"
        Me.GridColumn4.FieldName = "Email"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 1
        Me.GridColumn4.Width = 145
        '
        'PopupMenuOperatorsGrid
        '
        Me.PopupMenuOperatorsGrid.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAddAvailability), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdEditOperator), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdDeleteOperator), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiMoveOperator, True), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdPrintOperatorQRCode)})
        Me.PopupMenuOperatorsGrid.Manager = Me.BarManager1
        Me.PopupMenuOperatorsGrid.Name = "PopupMenuOperatorsGrid"
        '
        'Bar6
        '
        Me.Bar6.BarName = "Portofolio"
        Me.Bar6.DockCol = 0
        Me.Bar6.DockRow = 0
        Me.Bar6.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar6.OptionsBar.AllowQuickCustomization = False
        Me.Bar6.OptionsBar.DisableClose = True
        Me.Bar6.OptionsBar.DisableCustomization = True
        Me.Bar6.OptionsBar.DrawDragBorder = False
        Me.Bar6.OptionsBar.UseWholeRow = True
        Me.Bar6.Text = "Portofolio"
        '
        'ctrSupplierContacts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.griContacts)
        Me.Controls.Add(Me.StandaloneBarDockOperator)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ctrSupplierContacts"
        Me.Size = New System.Drawing.Size(848, 626)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.griContacts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwContact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuOperatorsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DxErrorProvider1 As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents griContacts As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwContact As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents PopupMenuMachinesGrid As DevExpress.XtraBars.PopupMenu
    Friend WithEvents colContactNumber As Allocate365.Library.BaseGridColumn
    Friend WithEvents colContactName As Allocate365.Library.BaseGridColumn
    Friend WithEvents bbiEditOperator As Allocate365.Library.BaseBarButtonItem
    Friend WithEvents bbiDeleteOperator As Allocate365.Library.BaseBarButtonItem
    Friend WithEvents PopupMenuOperatorsGrid As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiAddAvailability As Allocate365.Library.BaseBarButtonItem
    Friend WithEvents PopupMenuNotesGrid As DevExpress.XtraBars.PopupMenu
    Friend WithEvents PopupMenuExportRates As DevExpress.XtraBars.PopupMenu
    Friend WithEvents LogCallPopupMenu As DevExpress.XtraBars.PopupMenu
    Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemDateEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents cmdPrintSupplierFleet As Allocate365.Library.BaseBarButtonItem
    Friend WithEvents cmdExpandMachine As Allocate365.Library.BaseBarButtonItem
    Friend WithEvents cmdColapseMachine As Allocate365.Library.BaseBarButtonItem
    Friend WithEvents cmdFilterMachine As Allocate365.Library.BaseBarButtonItem
    Friend WithEvents StandaloneBarDockOperator As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents cmdAddOperator As Allocate365.Library.BaseBarButtonItem
    Friend WithEvents cmdEditOperator As Allocate365.Library.BaseBarButtonItem
    Friend WithEvents cmdDeleteOperator As Allocate365.Library.BaseBarButtonItem
    Friend WithEvents bbiDelete As Allocate365.Library.BaseBarButtonItem
    Friend WithEvents bbiFilterOperator As Allocate365.Library.BaseBarButtonItem
    Friend WithEvents cmdDeleteAvailabilityMenu As Allocate365.Library.BaseBarButtonItem
    Friend WithEvents Bar6 As DevExpress.XtraBars.Bar
    Friend WithEvents cmdPortfolio As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdEquipmentRegister As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiMoveOperator As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents cmdPrintAllOperatorQRCode As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdPrintOperatorQRCode As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdRefreshAvailability As DevExpress.XtraBars.BarButtonItem

End Class
