<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ctrSettingLocation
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
        Me.griState = New DevExpress.XtraGrid.GridControl()
        Me.vwState = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colStateName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDefaultLocation = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.cboCountry = New DevExpress.XtraEditors.LookUpEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.griState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.cboCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'griState
        '
        Me.griState.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.griState.Location = New System.Drawing.Point(12, 68)
        Me.griState.MainView = Me.vwState
        Me.griState.Name = "griState"
        Me.griState.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.griState.Size = New System.Drawing.Size(842, 405)
        Me.griState.TabIndex = 2
        Me.griState.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwState})
        '
        'vwState
        '
        Me.vwState.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colStateName, Me.colDefaultLocation})
        Me.vwState.GridControl = Me.griState
        Me.vwState.Name = "vwState"
        Me.vwState.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwState.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwState.OptionsView.ColumnAutoWidth = False
        Me.vwState.OptionsView.ShowGroupPanel = False
        '
        'colStateName
        '
        Me.colStateName.Caption = "State Name"
        Me.colStateName.FieldName = "StateName"
        Me.colStateName.Name = "colStateName"
        Me.colStateName.OptionsColumn.AllowEdit = False
        Me.colStateName.Visible = True
        Me.colStateName.VisibleIndex = 0
        Me.colStateName.Width = 241
        '
        'colDefaultLocation
        '
        Me.colDefaultLocation.Caption = "Default"
        Me.colDefaultLocation.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colDefaultLocation.FieldName = "DefaultSelect"
        Me.colDefaultLocation.Name = "colDefaultLocation"
        Me.colDefaultLocation.Visible = True
        Me.colDefaultLocation.VisibleIndex = 1
        Me.colDefaultLocation.Width = 105
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomization = False
        Me.LayoutControl1.Controls.Add(Me.griState)
        Me.LayoutControl1.Controls.Add(Me.cboCountry)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(5, 5)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(1109, 204, 650, 400)
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(866, 485)
        Me.LayoutControl1.TabIndex = 2
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'cboCountry
        '
        Me.cboCountry.Location = New System.Drawing.Point(12, 28)
        Me.cboCountry.Name = "cboCountry"
        Me.cboCountry.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cboCountry.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboCountry.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CountryName", "CountryName")})
        Me.cboCountry.Properties.DisplayMember = "CountryName"
        Me.cboCountry.Properties.NullText = "[Please select your country)"
        Me.cboCountry.Properties.ShowFooter = False
        Me.cboCountry.Properties.ShowHeader = False
        Me.cboCountry.Properties.ValueMember = "CountryID"
        Me.cboCountry.Size = New System.Drawing.Size(842, 20)
        Me.cboCountry.StyleController = Me.LayoutControl1
        Me.cboCountry.TabIndex = 0
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(866, 485)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.cboCountry
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(846, 40)
        Me.LayoutControlItem1.Text = "Country:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(48, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.griState
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(846, 425)
        Me.LayoutControlItem2.Text = "States:"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(48, 13)
        '
        'ctrSettingLocation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "ctrSettingLocation"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(876, 495)
        CType(Me.griState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.cboCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents griState As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwState As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colStateName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDefaultLocation As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cboCountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
End Class
