<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrEmail
    Inherits DevExpress.XtraEditors.XtraUserControl

    'ctrEmail overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctrEmail))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.cmdSelect = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdDeselect = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.txtContent = New DevExpress.XtraEditors.MemoEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtHTMLContent = New DevExpress.XtraRichEdit.RichEditControl()
        Me.griLinkedAssetWSH = New DevExpress.XtraGrid.GridControl()
        Me.vwLinkedAssetWSH = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cboTypeLinkedAsset = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.griJobAssetWSH = New DevExpress.XtraGrid.GridControl()
        Me.vwJobAssetWSH = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cboTypeJobAsset = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.txtCC = New DevExpress.XtraEditors.ButtonEdit()
        Me.griFile = New DevExpress.XtraGrid.GridControl()
        Me.vwFile = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmdSelectTemplate = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.txtSubject = New DevExpress.XtraEditors.TextEdit()
        Me.txtSendTo = New DevExpress.XtraEditors.ButtonEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.loPlainText = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.loCC = New DevExpress.XtraLayout.LayoutControlItem()
        Me.loAttachments = New DevExpress.XtraLayout.LayoutControlItem()
        Me.spSplitLeft = New DevExpress.XtraLayout.SplitterItem()
        Me.loWHS = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.tabJobAsset = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.tabLinkedAsset = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.SimpleSeparator2 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.SplitterItem_WHS = New DevExpress.XtraLayout.SplitterItem()
        Me.loHTML = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(WaitForm1), True, True, GetType(System.Windows.Forms.UserControl))
        Me.icBookingGrid = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.griLinkedAssetWSH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwLinkedAssetWSH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTypeLinkedAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.griJobAssetWSH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwJobAssetWSH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTypeJobAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.griFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdSelectTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubject.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSendTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loPlainText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loCC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loAttachments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spSplitLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loWHS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabJobAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabLinkedAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem_WHS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loHTML, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icBookingGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdSelect), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdDeselect)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'cmdSelect
        '
        Me.cmdSelect.Caption = "Select All"
        Me.cmdSelect.Id = 0
        Me.cmdSelect.ImageOptions.Image = CType(resources.GetObject("cmdSelect.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSelect.ImageOptions.LargeImage = CType(resources.GetObject("cmdSelect.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.cmdSelect.Name = "cmdSelect"
        '
        'cmdDeselect
        '
        Me.cmdDeselect.Caption = "Deselect all"
        Me.cmdDeselect.Id = 1
        Me.cmdDeselect.ImageOptions.Image = CType(resources.GetObject("cmdDeselect.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdDeselect.ImageOptions.LargeImage = CType(resources.GetObject("cmdDeselect.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.cmdDeselect.Name = "cmdDeselect"
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.cmdSelect, Me.cmdDeselect})
        Me.BarManager1.MaxItemId = 2
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1009, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 623)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1009, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 623)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1009, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 623)
        '
        'txtContent
        '
        Me.txtContent.Location = New System.Drawing.Point(7, 259)
        Me.txtContent.Name = "txtContent"
        Me.txtContent.Properties.Appearance.Options.UseTextOptions = True
        Me.txtContent.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.txtContent.Size = New System.Drawing.Size(547, 357)
        Me.txtContent.StyleController = Me.LayoutControl1
        Me.txtContent.TabIndex = 3
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.txtHTMLContent)
        Me.LayoutControl1.Controls.Add(Me.griLinkedAssetWSH)
        Me.LayoutControl1.Controls.Add(Me.griJobAssetWSH)
        Me.LayoutControl1.Controls.Add(Me.txtCC)
        Me.LayoutControl1.Controls.Add(Me.griFile)
        Me.LayoutControl1.Controls.Add(Me.txtSubject)
        Me.LayoutControl1.Controls.Add(Me.txtContent)
        Me.LayoutControl1.Controls.Add(Me.txtSendTo)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(785, 132, 650, 631)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(1009, 623)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'txtHTMLContent
        '
        Me.txtHTMLContent.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.txtHTMLContent.LayoutUnit = DevExpress.XtraRichEdit.DocumentLayoutUnit.Pixel
        Me.txtHTMLContent.Location = New System.Drawing.Point(7, 143)
        Me.txtHTMLContent.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtHTMLContent.MenuManager = Me.BarManager1
        Me.txtHTMLContent.Name = "txtHTMLContent"
        Me.txtHTMLContent.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.txtHTMLContent.Options.Printing.PrintPreviewFormKind = DevExpress.XtraRichEdit.PrintPreviewFormKind.Bars
        Me.txtHTMLContent.Options.VerticalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.txtHTMLContent.Size = New System.Drawing.Size(547, 96)
        Me.txtHTMLContent.TabIndex = 61
        '
        'griLinkedAssetWSH
        '
        Me.griLinkedAssetWSH.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.griLinkedAssetWSH.Location = New System.Drawing.Point(573, 324)
        Me.griLinkedAssetWSH.MainView = Me.vwLinkedAssetWSH
        Me.griLinkedAssetWSH.Name = "griLinkedAssetWSH"
        Me.griLinkedAssetWSH.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit3, Me.cboTypeLinkedAsset, Me.RepositoryItemCheckEdit2})
        Me.griLinkedAssetWSH.Size = New System.Drawing.Size(420, 283)
        Me.griLinkedAssetWSH.TabIndex = 60
        Me.griLinkedAssetWSH.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwLinkedAssetWSH})
        '
        'vwLinkedAssetWSH
        '
        Me.vwLinkedAssetWSH.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn24, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22})
        Me.vwLinkedAssetWSH.GridControl = Me.griLinkedAssetWSH
        Me.vwLinkedAssetWSH.GroupCount = 1
        Me.vwLinkedAssetWSH.GroupFormat = "{1}"
        Me.vwLinkedAssetWSH.Name = "vwLinkedAssetWSH"
        Me.vwLinkedAssetWSH.NewItemRowText = "Click here to add new WHS"
        Me.vwLinkedAssetWSH.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwLinkedAssetWSH.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwLinkedAssetWSH.OptionsEditForm.PopupEditFormWidth = 686
        Me.vwLinkedAssetWSH.OptionsPrint.AutoWidth = False
        Me.vwLinkedAssetWSH.OptionsSelection.InvertSelection = True
        Me.vwLinkedAssetWSH.OptionsView.ShowGroupPanel = False
        Me.vwLinkedAssetWSH.OptionsView.ShowIndicator = False
        Me.vwLinkedAssetWSH.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn24, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "Asset"
        Me.GridColumn24.FieldName = "displayName"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.OptionsColumn.AllowEdit = False
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 0
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "chk"
        Me.GridColumn17.ColumnEdit = Me.RepositoryItemCheckEdit2
        Me.GridColumn17.FieldName = "chk"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn17.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn17.OptionsColumn.AllowMove = False
        Me.GridColumn17.OptionsColumn.AllowShowHide = False
        Me.GridColumn17.OptionsColumn.FixedWidth = True
        Me.GridColumn17.OptionsColumn.ShowCaption = False
        Me.GridColumn17.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn17.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn17.OptionsFilter.AllowFilter = False
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 0
        Me.GridColumn17.Width = 30
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "Type"
        Me.GridColumn18.ColumnEdit = Me.cboTypeLinkedAsset
        Me.GridColumn18.FieldName = "WHSTypeId"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowEdit = False
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 1
        Me.GridColumn18.Width = 164
        '
        'cboTypeLinkedAsset
        '
        Me.cboTypeLinkedAsset.AutoHeight = False
        Me.cboTypeLinkedAsset.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.cboTypeLinkedAsset.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "WSH type", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.cboTypeLinkedAsset.DisplayMember = "Name"
        Me.cboTypeLinkedAsset.Name = "cboTypeLinkedAsset"
        Me.cboTypeLinkedAsset.NullText = ""
        Me.cboTypeLinkedAsset.ShowFooter = False
        Me.cboTypeLinkedAsset.ShowHeader = False
        Me.cboTypeLinkedAsset.ValueMember = "Id"
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Name"
        Me.GridColumn19.ColumnEdit = Me.RepositoryItemTextEdit3
        Me.GridColumn19.FieldName = "Name"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowEdit = False
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 2
        Me.GridColumn19.Width = 502
        '
        'RepositoryItemTextEdit3
        '
        Me.RepositoryItemTextEdit3.AutoHeight = False
        Me.RepositoryItemTextEdit3.MaxLength = 50
        Me.RepositoryItemTextEdit3.Name = "RepositoryItemTextEdit3"
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Template File"
        Me.GridColumn20.FieldName = "Template"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.OptionsColumn.AllowEdit = False
        Me.GridColumn20.OptionsColumn.ReadOnly = True
        Me.GridColumn20.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn20.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridColumn20.Width = 178
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.Caption = "Date Added"
        Me.GridColumn21.DisplayFormat.FormatString = "dd/MM/yy"
        Me.GridColumn21.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn21.FieldName = "DateAdded"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.AllowEdit = False
        Me.GridColumn21.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn21.Width = 107
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Asset Related"
        Me.GridColumn22.ColumnEdit = Me.RepositoryItemCheckEdit2
        Me.GridColumn22.FieldName = "isAssetRelated"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.OptionsColumn.AllowEdit = False
        Me.GridColumn22.OptionsColumn.FixedWidth = True
        Me.GridColumn22.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn22.Width = 88
        '
        'griJobAssetWSH
        '
        Me.griJobAssetWSH.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.griJobAssetWSH.Location = New System.Drawing.Point(573, 324)
        Me.griJobAssetWSH.MainView = Me.vwJobAssetWSH
        Me.griJobAssetWSH.Name = "griJobAssetWSH"
        Me.griJobAssetWSH.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit2, Me.cboTypeJobAsset, Me.RepositoryItemCheckEdit1})
        Me.griJobAssetWSH.Size = New System.Drawing.Size(420, 283)
        Me.griJobAssetWSH.TabIndex = 1
        Me.griJobAssetWSH.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwJobAssetWSH})
        '
        'vwJobAssetWSH
        '
        Me.vwJobAssetWSH.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn23, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16})
        Me.vwJobAssetWSH.GridControl = Me.griJobAssetWSH
        Me.vwJobAssetWSH.GroupCount = 1
        Me.vwJobAssetWSH.GroupFormat = "{1}"
        Me.vwJobAssetWSH.Name = "vwJobAssetWSH"
        Me.vwJobAssetWSH.NewItemRowText = "Click here to add new WHS"
        Me.vwJobAssetWSH.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwJobAssetWSH.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwJobAssetWSH.OptionsEditForm.PopupEditFormWidth = 686
        Me.vwJobAssetWSH.OptionsPrint.AutoWidth = False
        Me.vwJobAssetWSH.OptionsSelection.InvertSelection = True
        Me.vwJobAssetWSH.OptionsView.ShowGroupPanel = False
        Me.vwJobAssetWSH.OptionsView.ShowIndicator = False
        Me.vwJobAssetWSH.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn23, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "Asset"
        Me.GridColumn23.FieldName = "displayName"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.OptionsColumn.AllowEdit = False
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 0
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "chk"
        Me.GridColumn11.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn11.FieldName = "chk"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn11.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn11.OptionsColumn.AllowMove = False
        Me.GridColumn11.OptionsColumn.AllowShowHide = False
        Me.GridColumn11.OptionsColumn.FixedWidth = True
        Me.GridColumn11.OptionsColumn.ShowCaption = False
        Me.GridColumn11.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn11.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn11.OptionsFilter.AllowFilter = False
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 0
        Me.GridColumn11.Width = 30
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Type"
        Me.GridColumn12.ColumnEdit = Me.cboTypeJobAsset
        Me.GridColumn12.FieldName = "WHSTypeId"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowEdit = False
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 1
        Me.GridColumn12.Width = 164
        '
        'cboTypeJobAsset
        '
        Me.cboTypeJobAsset.AutoHeight = False
        Me.cboTypeJobAsset.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.cboTypeJobAsset.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "WSH type", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.cboTypeJobAsset.DisplayMember = "Name"
        Me.cboTypeJobAsset.Name = "cboTypeJobAsset"
        Me.cboTypeJobAsset.NullText = ""
        Me.cboTypeJobAsset.ShowFooter = False
        Me.cboTypeJobAsset.ShowHeader = False
        Me.cboTypeJobAsset.ValueMember = "Id"
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Name"
        Me.GridColumn13.ColumnEdit = Me.RepositoryItemTextEdit2
        Me.GridColumn13.FieldName = "Name"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 2
        Me.GridColumn13.Width = 502
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.MaxLength = 50
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Template File"
        Me.GridColumn14.FieldName = "Template"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.OptionsColumn.ReadOnly = True
        Me.GridColumn14.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn14.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridColumn14.Width = 178
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "Date Added"
        Me.GridColumn15.DisplayFormat.FormatString = "dd/MM/yy"
        Me.GridColumn15.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn15.FieldName = "DateAdded"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn15.Width = 107
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Asset Related"
        Me.GridColumn16.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn16.FieldName = "isAssetRelated"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.AllowEdit = False
        Me.GridColumn16.OptionsColumn.FixedWidth = True
        Me.GridColumn16.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn16.Width = 88
        '
        'txtCC
        '
        Me.txtCC.Location = New System.Drawing.Point(7, 63)
        Me.txtCC.Name = "txtCC"
        Me.txtCC.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "Select Contact", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtCC.Size = New System.Drawing.Size(547, 20)
        Me.txtCC.StyleController = Me.LayoutControl1
        Me.txtCC.TabIndex = 1
        '
        'griFile
        '
        Me.griFile.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.griFile.Location = New System.Drawing.Point(564, 23)
        Me.griFile.MainView = Me.vwFile
        Me.griFile.Name = "griFile"
        Me.griFile.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.cmdSelectTemplate, Me.chkSelect})
        Me.griFile.Size = New System.Drawing.Size(438, 258)
        Me.griFile.TabIndex = 4
        Me.griFile.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwFile})
        '
        'vwFile
        '
        Me.vwFile.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn2, Me.GridColumn28, Me.GridColumn1, Me.GridColumn3, Me.GridColumn4, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27})
        Me.vwFile.GridControl = Me.griFile
        Me.vwFile.GroupCount = 1
        Me.vwFile.GroupFormat = "{1} {2}"
        Me.vwFile.Name = "vwFile"
        Me.vwFile.NewItemRowText = "Click here to add new file"
        Me.vwFile.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwFile.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwFile.OptionsEditForm.PopupEditFormWidth = 686
        Me.vwFile.OptionsPrint.AutoWidth = False
        Me.vwFile.OptionsSelection.InvertSelection = True
        Me.vwFile.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.vwFile.OptionsView.ShowGroupPanel = False
        Me.vwFile.OptionsView.ShowIndicator = False
        Me.vwFile.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn4, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Select"
        Me.GridColumn2.ColumnEdit = Me.chkSelect
        Me.GridColumn2.FieldName = "isselected"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn2.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn2.OptionsColumn.AllowShowHide = False
        Me.GridColumn2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn2.OptionsColumn.FixedWidth = True
        Me.GridColumn2.OptionsColumn.ShowCaption = False
        Me.GridColumn2.OptionsFilter.AllowFilter = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        Me.GridColumn2.Width = 30
        '
        'chkSelect
        '
        Me.chkSelect.AutoHeight = False
        Me.chkSelect.Name = "chkSelect"
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "isExpired"
        Me.GridColumn28.FieldName = "isExpired1"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.OptionsColumn.AllowEdit = False
        Me.GridColumn28.OptionsColumn.AllowFocus = False
        Me.GridColumn28.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn28.OptionsColumn.AllowIncrementalSearch = False
        Me.GridColumn28.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn28.OptionsColumn.AllowMove = False
        Me.GridColumn28.OptionsColumn.FixedWidth = True
        Me.GridColumn28.OptionsColumn.Printable = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn28.OptionsColumn.ShowCaption = False
        Me.GridColumn28.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn28.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn28.OptionsFilter.AllowFilter = False
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 1
        Me.GridColumn28.Width = 23
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Item"
        Me.GridColumn1.FieldName = "displayname"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 2
        Me.GridColumn1.Width = 282
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "File Name"
        Me.GridColumn3.ColumnEdit = Me.cmdSelectTemplate
        Me.GridColumn3.FieldName = "filename"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.ReadOnly = True
        Me.GridColumn3.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 3
        Me.GridColumn3.Width = 157
        '
        'cmdSelectTemplate
        '
        Me.cmdSelectTemplate.AutoHeight = False
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions7.Image"), System.Drawing.Image)
        EditorButtonImageOptions4.Image = CType(resources.GetObject("EditorButtonImageOptions8.Image"), System.Drawing.Image)
        Me.cmdSelectTemplate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "Select file", "add", Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "View file", "open", Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "Delete attachment", "delete", Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.cmdSelectTemplate.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.cmdSelectTemplate.Name = "cmdSelectTemplate"
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Group"
        Me.GridColumn4.FieldName = "groupname"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "Supplier/Operator/Asset Name"
        Me.GridColumn25.FieldName = "operator_asset"
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.OptionsColumn.AllowEdit = False
        Me.GridColumn25.Width = 172
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "Portfolio Type"
        Me.GridColumn26.FieldName = "portfolio_type"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.OptionsColumn.AllowEdit = False
        Me.GridColumn26.Width = 106
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "Portfolio Expiry Date"
        Me.GridColumn27.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn27.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn27.FieldName = "expirydate"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.OptionsColumn.AllowEdit = False
        Me.GridColumn27.Width = 125
        '
        'txtSubject
        '
        Me.txtSubject.Location = New System.Drawing.Point(7, 103)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(547, 20)
        Me.txtSubject.StyleController = Me.LayoutControl1
        Me.txtSubject.TabIndex = 2
        '
        'txtSendTo
        '
        Me.txtSendTo.Location = New System.Drawing.Point(7, 23)
        Me.txtSendTo.Name = "txtSendTo"
        Me.txtSendTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "Select Contact", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtSendTo.Size = New System.Drawing.Size(547, 20)
        Me.txtSendTo.StyleController = Me.LayoutControl1
        Me.txtSendTo.TabIndex = 0
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.loPlainText, Me.LayoutControlItem3, Me.loCC, Me.loAttachments, Me.spSplitLeft, Me.loWHS, Me.SimpleSeparator1, Me.SimpleSeparator2, Me.SplitterItem_WHS, Me.loHTML})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1009, 623)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.txtSendTo
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(551, 40)
        Me.LayoutControlItem1.Text = "To:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(77, 13)
        '
        'loPlainText
        '
        Me.loPlainText.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.loPlainText.AppearanceItemCaption.Options.UseFont = True
        Me.loPlainText.Control = Me.txtContent
        Me.loPlainText.Location = New System.Drawing.Point(0, 236)
        Me.loPlainText.Name = "loPlainText"
        Me.loPlainText.Size = New System.Drawing.Size(551, 377)
        Me.loPlainText.Text = "Content:"
        Me.loPlainText.TextLocation = DevExpress.Utils.Locations.Top
        Me.loPlainText.TextSize = New System.Drawing.Size(77, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.txtSubject
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 80)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(551, 40)
        Me.LayoutControlItem3.Text = "Subject:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(77, 13)
        '
        'loCC
        '
        Me.loCC.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.loCC.AppearanceItemCaption.Options.UseFont = True
        Me.loCC.Control = Me.txtCC
        Me.loCC.Location = New System.Drawing.Point(0, 40)
        Me.loCC.Name = "loCC"
        Me.loCC.Size = New System.Drawing.Size(551, 40)
        Me.loCC.Text = "CC:"
        Me.loCC.TextLocation = DevExpress.Utils.Locations.Top
        Me.loCC.TextSize = New System.Drawing.Size(77, 13)
        '
        'loAttachments
        '
        Me.loAttachments.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.loAttachments.AppearanceItemCaption.Options.UseFont = True
        Me.loAttachments.Control = Me.griFile
        Me.loAttachments.Location = New System.Drawing.Point(557, 0)
        Me.loAttachments.Name = "loAttachments"
        Me.loAttachments.Size = New System.Drawing.Size(442, 278)
        Me.loAttachments.Text = "Attachments:"
        Me.loAttachments.TextLocation = DevExpress.Utils.Locations.Top
        Me.loAttachments.TextSize = New System.Drawing.Size(77, 13)
        '
        'spSplitLeft
        '
        Me.spSplitLeft.AllowHotTrack = True
        Me.spSplitLeft.Location = New System.Drawing.Point(551, 0)
        Me.spSplitLeft.Name = "spSplitLeft"
        Me.spSplitLeft.Size = New System.Drawing.Size(6, 613)
        '
        'loWHS
        '
        Me.loWHS.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.loWHS.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.loWHS.Location = New System.Drawing.Point(557, 288)
        Me.loWHS.Name = "loWHS"
        Me.loWHS.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.loWHS.SelectedTabPage = Me.LayoutControlGroup3
        Me.loWHS.Size = New System.Drawing.Size(442, 325)
        Me.loWHS.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3, Me.LayoutControlGroup4})
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.tabJobAsset})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(424, 287)
        Me.LayoutControlGroup3.Text = "Job Asset"
        '
        'tabJobAsset
        '
        Me.tabJobAsset.Control = Me.griJobAssetWSH
        Me.tabJobAsset.Location = New System.Drawing.Point(0, 0)
        Me.tabJobAsset.Name = "tabJobAsset"
        Me.tabJobAsset.Size = New System.Drawing.Size(424, 287)
        Me.tabJobAsset.TextSize = New System.Drawing.Size(0, 0)
        Me.tabJobAsset.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.tabLinkedAsset})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(424, 287)
        Me.LayoutControlGroup4.Text = "Linked Assets"
        '
        'tabLinkedAsset
        '
        Me.tabLinkedAsset.Control = Me.griLinkedAssetWSH
        Me.tabLinkedAsset.Location = New System.Drawing.Point(0, 0)
        Me.tabLinkedAsset.Name = "tabLinkedAsset"
        Me.tabLinkedAsset.Size = New System.Drawing.Size(424, 287)
        Me.tabLinkedAsset.TextSize = New System.Drawing.Size(0, 0)
        Me.tabLinkedAsset.TextVisible = False
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.Location = New System.Drawing.Point(557, 286)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(442, 2)
        '
        'SimpleSeparator2
        '
        Me.SimpleSeparator2.AllowHotTrack = False
        Me.SimpleSeparator2.Location = New System.Drawing.Point(557, 284)
        Me.SimpleSeparator2.Name = "SimpleSeparator2"
        Me.SimpleSeparator2.Size = New System.Drawing.Size(442, 2)
        '
        'SplitterItem_WHS
        '
        Me.SplitterItem_WHS.AllowHotTrack = True
        Me.SplitterItem_WHS.Location = New System.Drawing.Point(557, 278)
        Me.SplitterItem_WHS.Name = "SplitterItem_WHS"
        Me.SplitterItem_WHS.Size = New System.Drawing.Size(442, 6)
        '
        'loHTML
        '
        Me.loHTML.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.loHTML.AppearanceItemCaption.Options.UseFont = True
        Me.loHTML.Control = Me.txtHTMLContent
        Me.loHTML.Location = New System.Drawing.Point(0, 120)
        Me.loHTML.Name = "loHTML"
        Me.loHTML.Size = New System.Drawing.Size(551, 116)
        Me.loHTML.Text = "Content:"
        Me.loHTML.TextLocation = DevExpress.Utils.Locations.Top
        Me.loHTML.TextSize = New System.Drawing.Size(77, 13)
        Me.loHTML.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'SplashScreenManager1
        '
        Me.SplashScreenManager1.ClosingDelay = 500
        '
        'icBookingGrid
        '
        Me.icBookingGrid.ImageStream = CType(resources.GetObject("icBookingGrid.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.icBookingGrid.Images.SetKeyName(0, "Expired")
        '
        'ctrEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ctrEmail"
        Me.Size = New System.Drawing.Size(1009, 623)
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.griLinkedAssetWSH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwLinkedAssetWSH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTypeLinkedAsset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.griJobAssetWSH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwJobAssetWSH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTypeJobAsset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.griFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdSelectTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubject.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSendTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loPlainText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loCC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loAttachments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spSplitLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loWHS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabJobAsset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabLinkedAsset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem_WHS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loHTML, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icBookingGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents cmdSelect As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdDeselect As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents txtContent As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtSendTo As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtSubject As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents loPlainText As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents griFile As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwFile As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdSelectTemplate As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents loAttachments As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents txtCC As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents loCC As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents spSplitLeft As DevExpress.XtraLayout.SplitterItem
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager
    Friend WithEvents griLinkedAssetWSH As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwLinkedAssetWSH As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cboTypeLinkedAsset As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents griJobAssetWSH As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwJobAssetWSH As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cboTypeJobAsset As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents loWHS As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents tabJobAsset As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents tabLinkedAsset As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SimpleSeparator2 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SplitterItem_WHS As DevExpress.XtraLayout.SplitterItem
    Friend WithEvents icBookingGrid As DevExpress.Utils.ImageCollection
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents txtHTMLContent As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents loHTML As DevExpress.XtraLayout.LayoutControlItem
End Class
