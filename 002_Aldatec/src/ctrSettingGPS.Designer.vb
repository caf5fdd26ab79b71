<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrSettingGPS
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
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.griVehcle = New DevExpress.XtraGrid.GridControl()
        Me.vwVehicles = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn50 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn51 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn52 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn53 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemMemoExEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit()
        Me.cmdListVehicles = New Allocate365.Library.BaseButton(Me.components)
        Me.btnTestGPSConnection = New Allocate365.Library.BaseButton(Me.components)
        Me.txtGPSPassword = New DevExpress.XtraEditors.TextEdit()
        Me.txtAppId = New DevExpress.XtraEditors.TextEdit()
        Me.txtGPSUsername = New DevExpress.XtraEditors.TextEdit()
        Me.cboGPSProvider = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutGPSApplicationID = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutVehicles = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.griVehcle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwVehicles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoExEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGPSPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAppId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGPSUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboGPSProvider.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutGPSApplicationID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutVehicles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.griVehcle)
        Me.LayoutControl1.Controls.Add(Me.cmdListVehicles)
        Me.LayoutControl1.Controls.Add(Me.btnTestGPSConnection)
        Me.LayoutControl1.Controls.Add(Me.txtGPSPassword)
        Me.LayoutControl1.Controls.Add(Me.txtAppId)
        Me.LayoutControl1.Controls.Add(Me.txtGPSUsername)
        Me.LayoutControl1.Controls.Add(Me.cboGPSProvider)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(5, 5)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(923, 325, 650, 400)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(866, 485)
        Me.LayoutControl1.TabIndex = 11
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'griVehcle
        '
        Me.griVehcle.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.griVehcle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.griVehcle.Location = New System.Drawing.Point(355, 16)
        Me.griVehcle.MainView = Me.vwVehicles
        Me.griVehcle.Name = "griVehcle"
        Me.griVehcle.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoExEdit1})
        Me.griVehcle.Size = New System.Drawing.Size(495, 453)
        Me.griVehcle.TabIndex = 11
        Me.griVehcle.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwVehicles})
        '
        'vwVehicles
        '
        Me.vwVehicles.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn50, Me.GridColumn51, Me.GridColumn52, Me.GridColumn53})
        Me.vwVehicles.GridControl = Me.griVehcle
        Me.vwVehicles.GroupFormat = "{1}"
        Me.vwVehicles.Name = "vwVehicles"
        Me.vwVehicles.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwVehicles.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwVehicles.OptionsClipboard.AllowCopy = DevExpress.Utils.DefaultBoolean.[True]
        Me.vwVehicles.OptionsClipboard.ClipboardMode = DevExpress.Export.ClipboardMode.PlainText
        Me.vwVehicles.OptionsClipboard.CopyColumnHeaders = DevExpress.Utils.DefaultBoolean.[True]
        Me.vwVehicles.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.vwVehicles.OptionsSelection.EnableAppearanceHideSelection = False
        Me.vwVehicles.OptionsSelection.MultiSelect = True
        Me.vwVehicles.OptionsView.ShowGroupPanel = False
        Me.vwVehicles.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[True]
        Me.vwVehicles.OptionsView.ShowViewCaption = True
        Me.vwVehicles.ViewCaption = "Vehicles"
        '
        'GridColumn50
        '
        Me.GridColumn50.Caption = "Rego"
        Me.GridColumn50.FieldName = "rego"
        Me.GridColumn50.Name = "GridColumn50"
        Me.GridColumn50.OptionsColumn.ReadOnly = True
        Me.GridColumn50.Visible = True
        Me.GridColumn50.VisibleIndex = 1
        Me.GridColumn50.Width = 95
        '
        'GridColumn51
        '
        Me.GridColumn51.Caption = "Identifier"
        Me.GridColumn51.FieldName = "id"
        Me.GridColumn51.Name = "GridColumn51"
        Me.GridColumn51.OptionsColumn.ReadOnly = True
        Me.GridColumn51.Visible = True
        Me.GridColumn51.VisibleIndex = 0
        Me.GridColumn51.Width = 148
        '
        'GridColumn52
        '
        Me.GridColumn52.Caption = "Name"
        Me.GridColumn52.FieldName = "name"
        Me.GridColumn52.Name = "GridColumn52"
        Me.GridColumn52.OptionsColumn.ReadOnly = True
        Me.GridColumn52.Visible = True
        Me.GridColumn52.VisibleIndex = 2
        Me.GridColumn52.Width = 178
        '
        'GridColumn53
        '
        Me.GridColumn53.Caption = "Note"
        Me.GridColumn53.ColumnEdit = Me.RepositoryItemMemoExEdit1
        Me.GridColumn53.FieldName = "note"
        Me.GridColumn53.Name = "GridColumn53"
        Me.GridColumn53.OptionsColumn.ReadOnly = True
        Me.GridColumn53.Visible = True
        Me.GridColumn53.VisibleIndex = 3
        Me.GridColumn53.Width = 59
        '
        'RepositoryItemMemoExEdit1
        '
        Me.RepositoryItemMemoExEdit1.AutoHeight = False
        Me.RepositoryItemMemoExEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemMemoExEdit1.Name = "RepositoryItemMemoExEdit1"
        '
        'cmdListVehicles
        '
        Me.cmdListVehicles.Appearance.Options.UseFont = True
        Me.cmdListVehicles.Location = New System.Drawing.Point(179, 228)
        Me.cmdListVehicles.Name = "cmdListVehicles"
        Me.cmdListVehicles.Size = New System.Drawing.Size(170, 28)
        Me.cmdListVehicles.StyleController = Me.LayoutControl1
        Me.cmdListVehicles.TabIndex = 9
        Me.cmdListVehicles.Text = "List Vehicles"
        '
        'btnTestGPSConnection
        '
        Me.btnTestGPSConnection.Appearance.Options.UseFont = True
        Me.btnTestGPSConnection.Location = New System.Drawing.Point(16, 228)
        Me.btnTestGPSConnection.Name = "btnTestGPSConnection"
        Me.btnTestGPSConnection.Size = New System.Drawing.Size(157, 28)
        Me.btnTestGPSConnection.StyleController = Me.LayoutControl1
        Me.btnTestGPSConnection.TabIndex = 8
        Me.btnTestGPSConnection.Text = "&Test Connection"
        '
        'txtGPSPassword
        '
        Me.txtGPSPassword.EditValue = ""
        Me.txtGPSPassword.Location = New System.Drawing.Point(16, 194)
        Me.txtGPSPassword.Name = "txtGPSPassword"
        Me.txtGPSPassword.Properties.Appearance.Options.UseFont = True
        Me.txtGPSPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtGPSPassword.Size = New System.Drawing.Size(333, 28)
        Me.txtGPSPassword.StyleController = Me.LayoutControl1
        Me.txtGPSPassword.TabIndex = 2
        '
        'txtAppId
        '
        Me.txtAppId.AllowDrop = True
        Me.txtAppId.EditValue = ""
        Me.txtAppId.Location = New System.Drawing.Point(16, 88)
        Me.txtAppId.Name = "txtAppId"
        Me.txtAppId.Properties.Appearance.Options.UseFont = True
        Me.txtAppId.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtAppId.Properties.MaskSettings.Set("mask", "n0")
        Me.txtAppId.Size = New System.Drawing.Size(333, 28)
        Me.txtAppId.StyleController = Me.LayoutControl1
        Me.txtAppId.TabIndex = 0
        '
        'txtGPSUsername
        '
        Me.txtGPSUsername.EditValue = ""
        Me.txtGPSUsername.Location = New System.Drawing.Point(16, 141)
        Me.txtGPSUsername.Name = "txtGPSUsername"
        Me.txtGPSUsername.Properties.Appearance.Options.UseFont = True
        Me.txtGPSUsername.Size = New System.Drawing.Size(333, 28)
        Me.txtGPSUsername.StyleController = Me.LayoutControl1
        Me.txtGPSUsername.TabIndex = 1
        '
        'cboGPSProvider
        '
        Me.cboGPSProvider.Location = New System.Drawing.Point(16, 35)
        Me.cboGPSProvider.Name = "cboGPSProvider"
        Me.cboGPSProvider.Properties.Appearance.Options.UseFont = True
        Me.cboGPSProvider.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboGPSProvider.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboGPSProvider.Size = New System.Drawing.Size(333, 28)
        Me.cboGPSProvider.StyleController = Me.LayoutControl1
        Me.cboGPSProvider.TabIndex = 1
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.layoutGPSApplicationID, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.layoutVehicles, Me.LayoutControlItem2, Me.LayoutControlItem5})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(866, 485)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.cboGPSProvider
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(339, 53)
        Me.LayoutControlItem1.Text = "GPS Provider:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(82, 13)
        '
        'layoutGPSApplicationID
        '
        Me.layoutGPSApplicationID.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.layoutGPSApplicationID.AppearanceItemCaption.Options.UseFont = True
        Me.layoutGPSApplicationID.Control = Me.txtAppId
        Me.layoutGPSApplicationID.Location = New System.Drawing.Point(0, 53)
        Me.layoutGPSApplicationID.Name = "layoutGPSApplicationID"
        Me.layoutGPSApplicationID.Size = New System.Drawing.Size(339, 53)
        Me.layoutGPSApplicationID.Text = "Application ID:"
        Me.layoutGPSApplicationID.TextLocation = DevExpress.Utils.Locations.Top
        Me.layoutGPSApplicationID.TextSize = New System.Drawing.Size(82, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.txtGPSUsername
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 106)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(339, 53)
        Me.LayoutControlItem3.Text = "User Name:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(82, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.txtGPSPassword
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 159)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(339, 53)
        Me.LayoutControlItem4.Text = "Password:"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(82, 13)
        '
        'layoutVehicles
        '
        Me.layoutVehicles.Control = Me.griVehcle
        Me.layoutVehicles.Location = New System.Drawing.Point(339, 0)
        Me.layoutVehicles.Name = "layoutVehicles"
        Me.layoutVehicles.Size = New System.Drawing.Size(501, 459)
        Me.layoutVehicles.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutVehicles.TextVisible = False
        Me.layoutVehicles.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmdListVehicles
        Me.LayoutControlItem2.Location = New System.Drawing.Point(163, 212)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(176, 247)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnTestGPSConnection
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 212)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(163, 247)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'ctrSettingGPS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "ctrSettingGPS"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(876, 495)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.griVehcle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwVehicles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoExEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGPSPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAppId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGPSUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboGPSProvider.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutGPSApplicationID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutVehicles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents griVehcle As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwVehicles As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn50 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn51 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn52 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn53 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemMemoExEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
    Friend WithEvents txtGPSPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAppId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGPSUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cboGPSProvider As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layoutGPSApplicationID As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layoutVehicles As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdListVehicles As Allocate365.Library.BaseButton
    Friend WithEvents btnTestGPSConnection As Allocate365.Library.BaseButton

End Class
