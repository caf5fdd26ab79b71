<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchJobInstructionTemplate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchJobInstructionTemplate))
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton()
        Me.gcTemplates = New DevExpress.XtraGrid.GridControl()
        Me.gvTemplates = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colIsSelected = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colJitID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTemplateName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAssetType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colJobTypeID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMachineName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTypeDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cboJobType = New DevExpress.XtraEditors.LookUpEdit()
        Me.lJobType = New DevExpress.XtraEditors.LabelControl()
        Me.cboMachine = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblName = New DevExpress.XtraEditors.LabelControl()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSearch = New DevExpress.XtraEditors.SimpleButton()
        Me.txtTemplateName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.gcTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboJobType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMachine.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTemplateName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AccessibleDescription = "Advance Find Filters"
        Me.GroupControl1.AccessibleName = "Advance Find Filters"
        Me.GroupControl1.Controls.Add(Me.SimpleButton1)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.txtTemplateName)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.btnOk)
        Me.GroupControl1.Controls.Add(Me.gcTemplates)
        Me.GroupControl1.Controls.Add(Me.cboJobType)
        Me.GroupControl1.Controls.Add(Me.lJobType)
        Me.GroupControl1.Controls.Add(Me.cboMachine)
        Me.GroupControl1.Controls.Add(Me.lblName)
        Me.GroupControl1.Controls.Add(Me.btnClose)
        Me.GroupControl1.Controls.Add(Me.cmdSearch)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(701, 460)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Filters"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(16, 103)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(63, 13)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "Templates:"
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(87, 425)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(70, 21)
        Me.btnOk.TabIndex = 6
        Me.btnOk.Text = "&Select"
        '
        'gcTemplates
        '
        Me.gcTemplates.AllowDrop = True
        Me.gcTemplates.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcTemplates.Location = New System.Drawing.Point(87, 103)
        Me.gcTemplates.MainView = Me.gvTemplates
        Me.gcTemplates.Name = "gcTemplates"
        Me.gcTemplates.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.gcTemplates.Size = New System.Drawing.Size(602, 313)
        Me.gcTemplates.TabIndex = 5
        Me.gcTemplates.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvTemplates})
        '
        'gvTemplates
        '
        Me.gvTemplates.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colIsSelected, Me.colJitID, Me.colTemplateName, Me.colAssetType, Me.colJobTypeID, Me.colMachineName, Me.colTypeDescription})
        Me.gvTemplates.DetailHeight = 239
        Me.gvTemplates.FixedLineWidth = 1
        Me.gvTemplates.GridControl = Me.gcTemplates
        Me.gvTemplates.Name = "gvTemplates"
        Me.gvTemplates.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvTemplates.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvTemplates.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvTemplates.OptionsCustomization.AllowSort = False
        Me.gvTemplates.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvTemplates.OptionsView.ShowGroupPanel = False
        Me.gvTemplates.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colAssetType, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colIsSelected
        '
        Me.colIsSelected.Caption = " "
        Me.colIsSelected.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colIsSelected.FieldName = "IsSelected"
        Me.colIsSelected.MinWidth = 13
        Me.colIsSelected.Name = "colIsSelected"
        Me.colIsSelected.OptionsColumn.FixedWidth = True
        Me.colIsSelected.Visible = True
        Me.colIsSelected.VisibleIndex = 0
        Me.colIsSelected.Width = 25
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'colJitID
        '
        Me.colJitID.Caption = "JitID"
        Me.colJitID.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colJitID.FieldName = "JitID"
        Me.colJitID.MinWidth = 13
        Me.colJitID.Name = "colJitID"
        Me.colJitID.OptionsColumn.AllowEdit = False
        Me.colJitID.Width = 50
        '
        'colTemplateName
        '
        Me.colTemplateName.Caption = "Template Name"
        Me.colTemplateName.FieldName = "TemplateName"
        Me.colTemplateName.MinWidth = 13
        Me.colTemplateName.Name = "colTemplateName"
        Me.colTemplateName.OptionsColumn.AllowEdit = False
        Me.colTemplateName.Visible = True
        Me.colTemplateName.VisibleIndex = 1
        Me.colTemplateName.Width = 218
        '
        'colAssetType
        '
        Me.colAssetType.Caption = "Asset Type ID"
        Me.colAssetType.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colAssetType.FieldName = "AssetType"
        Me.colAssetType.MinWidth = 13
        Me.colAssetType.Name = "colAssetType"
        Me.colAssetType.OptionsColumn.AllowEdit = False
        Me.colAssetType.Width = 50
        '
        'colJobTypeID
        '
        Me.colJobTypeID.Caption = "JobTypeID"
        Me.colJobTypeID.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colJobTypeID.FieldName = "JobTypeID"
        Me.colJobTypeID.MinWidth = 13
        Me.colJobTypeID.Name = "colJobTypeID"
        Me.colJobTypeID.OptionsColumn.AllowEdit = False
        Me.colJobTypeID.Width = 50
        '
        'colMachineName
        '
        Me.colMachineName.Caption = "Asset Type"
        Me.colMachineName.FieldName = "MachineName"
        Me.colMachineName.MinWidth = 13
        Me.colMachineName.Name = "colMachineName"
        Me.colMachineName.OptionsColumn.AllowEdit = False
        Me.colMachineName.Visible = True
        Me.colMachineName.VisibleIndex = 2
        Me.colMachineName.Width = 92
        '
        'colTypeDescription
        '
        Me.colTypeDescription.Caption = "Type Description"
        Me.colTypeDescription.FieldName = "TypeDescription"
        Me.colTypeDescription.MinWidth = 13
        Me.colTypeDescription.Name = "colTypeDescription"
        Me.colTypeDescription.OptionsColumn.AllowEdit = False
        Me.colTypeDescription.Visible = True
        Me.colTypeDescription.VisibleIndex = 3
        Me.colTypeDescription.Width = 242
        '
        'cboJobType
        '
        Me.cboJobType.Location = New System.Drawing.Point(87, 51)
        Me.cboJobType.Name = "cboJobType"
        Me.cboJobType.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cboJobType.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.cboJobType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboJobType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("JobTypeID", "Job Type ID"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TypeCode", "Type Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TypeDescription", "Type Description")})
        Me.cboJobType.Properties.DisplayMember = "TypeCode"
        Me.cboJobType.Properties.NullText = ""
        Me.cboJobType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.cboJobType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboJobType.Properties.ValueMember = "JobTypeID"
        Me.cboJobType.Size = New System.Drawing.Size(274, 20)
        Me.cboJobType.TabIndex = 1
        '
        'lJobType
        '
        Me.lJobType.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lJobType.Appearance.Options.UseFont = True
        Me.lJobType.Location = New System.Drawing.Point(25, 54)
        Me.lJobType.Name = "lJobType"
        Me.lJobType.Size = New System.Drawing.Size(54, 13)
        Me.lJobType.TabIndex = 2
        Me.lJobType.Text = "Job Type:"
        '
        'cboMachine
        '
        Me.cboMachine.Location = New System.Drawing.Point(87, 25)
        Me.cboMachine.Name = "cboMachine"
        Me.cboMachine.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cboMachine.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboMachine.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MachineID", "Machine ID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MachineName", "Machine Name")})
        Me.cboMachine.Properties.NullText = ""
        Me.cboMachine.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboMachine.Size = New System.Drawing.Size(274, 20)
        Me.cboMachine.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.AccessibleDescription = "Machine Name"
        Me.lblName.AccessibleName = "Machine Name"
        Me.lblName.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Appearance.Options.UseFont = True
        Me.lblName.Location = New System.Drawing.Point(13, 28)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(66, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Asset Type:"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(163, 425)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(70, 21)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "&Close"
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(366, 25)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(70, 21)
        Me.cmdSearch.TabIndex = 3
        Me.cmdSearch.Text = "&Search"
        '
        'txtTemplateName
        '
        Me.txtTemplateName.Location = New System.Drawing.Point(87, 77)
        Me.txtTemplateName.Name = "txtTemplateName"
        Me.txtTemplateName.Size = New System.Drawing.Size(274, 20)
        Me.txtTemplateName.TabIndex = 2
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(44, 80)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(35, 13)
        Me.LabelControl2.TabIndex = 10
        Me.LabelControl2.Text = "Name:"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(366, 50)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(70, 21)
        Me.SimpleButton1.TabIndex = 4
        Me.SimpleButton1.Text = "&Clear"
        '
        'SearchJobInstructionTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(701, 460)
        Me.Controls.Add(Me.GroupControl1)
        Me.IconOptions.Icon = CType(resources.GetObject("SearchJobInstructionTemplate.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.ShowIcon = False
        Me.Name = "SearchJobInstructionTemplate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Search Job Instruction Template"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.gcTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboJobType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMachine.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTemplateName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmdSearch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboJobType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lJobType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboMachine As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcTemplates As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvTemplates As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colIsSelected As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colJitID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTemplateName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAssetType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colJobTypeID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMachineName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTypeDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTemplateName As DevExpress.XtraEditors.TextEdit
End Class
