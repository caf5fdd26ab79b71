<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageOperatorForm
    Inherits Allocate365.Library.BaseForm

    'Windows Form overrides dispose to clean up the component list.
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
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.FileAttachment1 = New _365.Attachment.ctrFileAttachment()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ddlSupplierType = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.griOperators = New DevExpress.XtraGrid.GridControl()
        Me.vwOperators = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colOperSupplierName = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.colOperContactName = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.colOperContactNumber = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupControl1 = New Allocate365.Library.BaseGroupControl(Me.components)
        Me.cboSupplier = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.vwSupplier = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSupplierName = New Allocate365.Library.BaseGridColumn(Me.components)
        Me.btnFilter = New Allocate365.Library.BaseButton(Me.components)
        Me.cboSupplierType = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl2 = New Allocate365.Library.BaseLabel(Me.components)
        Me.LabelControl1 = New Allocate365.Library.BaseLabel(Me.components)
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPagePortfolio = New Allocate365.Library.BaseXtraTabPage(Me.components)
        Me.ctrPortfolio1 = New Aldatec.ctrPortfolio()
        Me.XtraTabPage2 = New Allocate365.Library.BaseXtraTabPage(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.Bar4 = New DevExpress.XtraBars.Bar()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.griOperators, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwOperators, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.cboSupplier.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwSupplier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSupplierType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPagePortfolio.SuspendLayout()
        Me.XtraTabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'FileAttachment1
        '
        Me.FileAttachment1.AllowDrop = True
        Me.FileAttachment1.DisableShowHideFromOperator = False
        Me.FileAttachment1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileAttachment1.Location = New System.Drawing.Point(0, 0)
        Me.FileAttachment1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FileAttachment1.Name = "FileAttachment1"
        Me.FileAttachment1.ShowPreview = True
        Me.FileAttachment1.Size = New System.Drawing.Size(1102, 291)
        Me.FileAttachment1.SourceId = CType(0, Long)
        Me.FileAttachment1.SourceType = _365.Attachment.DAL.SourceType.Labourers
        Me.FileAttachment1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(62, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Rego:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(52, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Suburb:"
        '
        'ddlSupplierType
        '
        Me.ddlSupplierType.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ddlSupplierType.FormattingEnabled = True
        Me.ddlSupplierType.Location = New System.Drawing.Point(105, 55)
        Me.ddlSupplierType.Name = "ddlSupplierType"
        Me.ddlSupplierType.Size = New System.Drawing.Size(156, 21)
        Me.ddlSupplierType.TabIndex = 14
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(64, 58)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Type:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(49, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Number:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Contact Name:"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.griOperators)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GroupControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.XtraTabControl1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1104, 616)
        Me.SplitContainerControl1.SplitterPosition = 290
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'griOperators
        '
        Me.griOperators.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griOperators.Location = New System.Drawing.Point(0, 52)
        Me.griOperators.MainView = Me.vwOperators
        Me.griOperators.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.griOperators.Name = "griOperators"
        Me.griOperators.Size = New System.Drawing.Size(1104, 238)
        Me.griOperators.TabIndex = 1
        Me.griOperators.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwOperators})
        '
        'vwOperators
        '
        Me.vwOperators.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn2, Me.colOperSupplierName, Me.colOperContactName, Me.colOperContactNumber, Me.GridColumn1})
        Me.vwOperators.GridControl = Me.griOperators
        Me.vwOperators.GroupCount = 1
        Me.vwOperators.GroupFormat = "{1}"
        Me.vwOperators.Name = "vwOperators"
        Me.vwOperators.OptionsBehavior.AutoExpandAllGroups = True
        Me.vwOperators.OptionsBehavior.Editable = False
        Me.vwOperators.OptionsBehavior.ReadOnly = True
        Me.vwOperators.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.vwOperators.OptionsView.ShowGroupPanel = False
        Me.vwOperators.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colOperSupplierName, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colOperSupplierName
        '
        Me.colOperSupplierName.Caption = "Supplier Name"
        Me.colOperSupplierName.FieldName = "SupplierName"
        Me.colOperSupplierName.Name = "colOperSupplierName"
        Me.colOperSupplierName.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        Me.colOperSupplierName.TranslationName = "SupplierName"
        Me.colOperSupplierName.Visible = True
        Me.colOperSupplierName.VisibleIndex = 0
        '
        'colOperContactName
        '
        Me.colOperContactName.Caption = "Name"
        Me.colOperContactName.FieldName = "Name"
        Me.colOperContactName.Name = "colOperContactName"
        Me.colOperContactName.Visible = True
        Me.colOperContactName.VisibleIndex = 0
        Me.colOperContactName.Width = 209
        '
        'colOperContactNumber
        '
        Me.colOperContactNumber.Caption = "Number"
        Me.colOperContactNumber.FieldName = "ContactPhone"
        Me.colOperContactNumber.Name = "colOperContactNumber"
        Me.colOperContactNumber.TranslationName = "colOperatorNumber"
        Me.colOperContactNumber.Visible = True
        Me.colOperContactNumber.VisibleIndex = 1
        Me.colOperContactNumber.Width = 126
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Type"
        Me.GridColumn1.FieldName = "LabourType"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 3
        Me.GridColumn1.Width = 95
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.cboSupplier)
        Me.GroupControl1.Controls.Add(Me.btnFilter)
        Me.GroupControl1.Controls.Add(Me.cboSupplierType)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1104, 52)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Filter Operators"
        Me.GroupControl1.TranslationName = "gbFilterOption"
        '
        'cboSupplier
        '
        Me.cboSupplier.EditValue = ""
        Me.cboSupplier.Location = New System.Drawing.Point(77, 27)
        Me.cboSupplier.MenuManager = Me.BarManager1
        Me.cboSupplier.Name = "cboSupplier"
        Me.cboSupplier.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cboSupplier.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", "0", Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, False, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", "1", Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.cboSupplier.Properties.NullText = ""
        Me.cboSupplier.Properties.PopupView = Me.vwSupplier
        Me.cboSupplier.Size = New System.Drawing.Size(353, 20)
        Me.cboSupplier.TabIndex = 0
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.MaxItemId = 7
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox1})
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1104, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 616)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1104, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 616)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1104, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 616)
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
        'vwSupplier
        '
        Me.vwSupplier.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSupplierName})
        Me.vwSupplier.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.vwSupplier.Name = "vwSupplier"
        Me.vwSupplier.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.vwSupplier.OptionsView.ShowGroupPanel = False
        '
        'colSupplierName
        '
        Me.colSupplierName.Caption = "Supplier Name"
        Me.colSupplierName.FieldName = "Name"
        Me.colSupplierName.Name = "colSupplierName"
        Me.colSupplierName.Visible = True
        Me.colSupplierName.VisibleIndex = 0
        '
        'btnFilter
        '
        Me.btnFilter.AccessibleDescription = "Filter"
        Me.btnFilter.AccessibleName = "Filter"
        Me.btnFilter.Location = New System.Drawing.Point(720, 25)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(75, 23)
        Me.btnFilter.TabIndex = 2
        Me.btnFilter.Tag = "SupplierOperatorAsset#View"
        Me.btnFilter.Text = "&Filter"
        Me.btnFilter.TranslationName = "Search"
        '
        'cboSupplierType
        '
        Me.cboSupplierType.Location = New System.Drawing.Point(531, 27)
        Me.cboSupplierType.Name = "cboSupplierType"
        Me.cboSupplierType.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cboSupplierType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", "0", Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, False, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", "1", Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.cboSupplierType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TypeName", "Type Name")})
        Me.cboSupplierType.Properties.NullText = ""
        Me.cboSupplierType.Size = New System.Drawing.Size(184, 20)
        Me.cboSupplierType.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseTextOptions = True
        Me.LabelControl2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl2.Location = New System.Drawing.Point(381, 31)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(140, 13)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Supplier Type:"
        Me.LabelControl2.TranslationName = "SupplierType"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseTextOptions = True
        Me.LabelControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl1.Location = New System.Drawing.Point(21, 31)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Supplier:"
        Me.LabelControl1.TranslationName = "SupplierName"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPagePortfolio
        Me.XtraTabControl1.Size = New System.Drawing.Size(1104, 316)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPagePortfolio, Me.XtraTabPage2})
        Me.XtraTabControl1.Tag = "SupplierOperatorAsset#Edit"
        '
        'XtraTabPagePortfolio
        '
        Me.XtraTabPagePortfolio.Controls.Add(Me.ctrPortfolio1)
        Me.XtraTabPagePortfolio.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.XtraTabPagePortfolio.Name = "XtraTabPagePortfolio"
        Me.XtraTabPagePortfolio.Size = New System.Drawing.Size(1102, 291)
        Me.XtraTabPagePortfolio.Text = "Portfolio"
        Me.XtraTabPagePortfolio.TranslationName = "tpPortfolio"
        '
        'ctrPortfolio1
        '
        Me.ctrPortfolio1.AllowDrag = False
        Me.ctrPortfolio1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrPortfolio1.Appearance.Options.UseFont = True
        Me.ctrPortfolio1.Appearance.Options.UseTextOptions = True
        Me.ctrPortfolio1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctrPortfolio1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrPortfolio1.Location = New System.Drawing.Point(0, 0)
        Me.ctrPortfolio1.Name = "ctrPortfolio1"
        Me.ctrPortfolio1.Size = New System.Drawing.Size(1102, 291)
        Me.ctrPortfolio1.TabIndex = 2
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.FileAttachment1)
        Me.XtraTabPage2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(1102, 291)
        Me.XtraTabPage2.Text = "Attachments"
        Me.XtraTabPage2.TranslationName = "tpAttachments"
        '
        'Bar1
        '
        Me.Bar1.BarName = "Main menu"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.FloatLocation = New System.Drawing.Point(430, 167)
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Main menu"
        '
        'Bar4
        '
        Me.Bar4.BarName = "Portofolio"
        Me.Bar4.DockCol = 0
        Me.Bar4.DockRow = 0
        Me.Bar4.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar4.OptionsBar.AllowQuickCustomization = False
        Me.Bar4.OptionsBar.DisableClose = True
        Me.Bar4.OptionsBar.DisableCustomization = True
        Me.Bar4.OptionsBar.DrawDragBorder = False
        Me.Bar4.OptionsBar.UseWholeRow = True
        Me.Bar4.Text = "Portofolio"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Email"
        Me.GridColumn2.FieldName = "Email"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        '
        'ManageOperatorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1104, 616)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.ShowIcon = False
        Me.Name = "ManageOperatorForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Labourers"
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.griOperators, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwOperators, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.cboSupplier.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwSupplier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSupplierType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPagePortfolio.ResumeLayout(False)
        Me.XtraTabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ddlSupplierType As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FileAttachment1 As _365.Attachment.ctrFileAttachment
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GroupControl1 As Allocate365.Library.BaseGroupControl
    Friend WithEvents cboSupplierType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl2 As Allocate365.Library.BaseLabel
    Friend WithEvents LabelControl1 As Allocate365.Library.BaseLabel
    Friend WithEvents btnFilter As Allocate365.Library.BaseButton
    Friend WithEvents griOperators As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwOperators As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents cboSupplier As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents vwSupplier As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colSupplierName As Allocate365.Library.BaseGridColumn
    Friend WithEvents colOperSupplierName As Allocate365.Library.BaseGridColumn
    Friend WithEvents colOperContactName As Allocate365.Library.BaseGridColumn
    Friend WithEvents colOperContactNumber As Allocate365.Library.BaseGridColumn
    Friend WithEvents Bar4 As DevExpress.XtraBars.Bar
    Friend WithEvents XtraTabPagePortfolio As Allocate365.Library.BaseXtraTabPage
    Friend WithEvents XtraTabPage2 As Allocate365.Library.BaseXtraTabPage
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents ctrPortfolio1 As Aldatec.ctrPortfolio
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
End Class
