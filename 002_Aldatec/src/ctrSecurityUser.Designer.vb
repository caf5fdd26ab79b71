<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrSecurityUser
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
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.cmdAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.cboFilter = New DevExpress.XtraBars.BarEditItem()
        Me.cboFilter1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.griUser = New DevExpress.XtraGrid.GridControl()
        Me.viewUser = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.UserIDColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.FullNameColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.UserNameColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.EmailColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.MobileColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AccountLockedColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.IsAdministratorColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboFilter1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.griUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.viewUser, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cboFilter})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 8
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.cboFilter1})
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.FloatLocation = New System.Drawing.Point(430, 167)
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdAdd), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdEdit), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdDelete), New DevExpress.XtraBars.LinkPersistInfo(Me.cboFilter)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'cmdAdd
        '
        Me.cmdAdd.Caption = "Add"
        Me.cmdAdd.Id = 0
        Me.cmdAdd.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.cmdAdd.Name = "cmdAdd"
        ToolTipTitleItem5.Text = "Add User"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Create a new user"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem5)
        Me.cmdAdd.SuperTip = SuperToolTip3
        '
        'cmdEdit
        '
        Me.cmdEdit.Caption = "Edit"
        Me.cmdEdit.Enabled = False
        Me.cmdEdit.Id = 1
        Me.cmdEdit.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.cmdEdit.Name = "cmdEdit"
        ToolTipTitleItem6.Text = "Edit User"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Edit an existing user"
        SuperToolTip4.Items.Add(ToolTipTitleItem6)
        SuperToolTip4.Items.Add(ToolTipItem6)
        Me.cmdEdit.SuperTip = SuperToolTip4
        '
        'cmdDelete
        '
        Me.cmdDelete.Caption = "Delete"
        Me.cmdDelete.Id = 2
        Me.cmdDelete.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cboFilter
        '
        Me.cboFilter.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.cboFilter.Edit = Me.cboFilter1
        Me.cboFilter.EditWidth = 100
        Me.cboFilter.Id = 7
        Me.cboFilter.ImageOptions.Image = My.Resources.Resources.Filter_16px
        Me.cboFilter.Name = "cboFilter"
        Me.cboFilter.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'cboFilter1
        '
        Me.cboFilter1.AutoHeight = False
        Me.cboFilter1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboFilter1.Items.AddRange(New Object() {"All", "Active", "Inactive"})
        Me.cboFilter1.Name = "cboFilter1"
        Me.cboFilter1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(740, 24)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 365)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(740, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 24)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 341)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(740, 24)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 341)
        '
        'Bar3
        '
        Me.Bar3.BarName = "Main menu"
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar3.FloatLocation = New System.Drawing.Point(430, 167)
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdAdd), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdEdit, True)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DisableClose = True
        Me.Bar3.OptionsBar.DisableCustomization = True
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Main menu"
        '
        'griUser
        '
        Me.griUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griUser.Location = New System.Drawing.Point(0, 24)
        Me.griUser.MainView = Me.viewUser
        Me.griUser.Name = "griUser"
        Me.griUser.Size = New System.Drawing.Size(740, 341)
        Me.griUser.TabIndex = 15
        Me.griUser.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.viewUser})
        '
        'viewUser
        '
        Me.viewUser.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.UserIDColumn, Me.FullNameColumn, Me.UserNameColumn, Me.EmailColumn, Me.MobileColumn, Me.AccountLockedColumn, Me.IsAdministratorColumn, Me.GridColumn1})
        Me.viewUser.GridControl = Me.griUser
        Me.viewUser.Name = "viewUser"
        Me.viewUser.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.viewUser.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.viewUser.OptionsBehavior.AllowIncrementalSearch = True
        Me.viewUser.OptionsBehavior.Editable = False
        Me.viewUser.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.viewUser.OptionsView.EnableAppearanceEvenRow = True
        Me.viewUser.OptionsView.ShowGroupPanel = False
        '
        'UserIDColumn
        '
        Me.UserIDColumn.Caption = "User ID"
        Me.UserIDColumn.FieldName = "UserID"
        Me.UserIDColumn.Name = "UserIDColumn"
        Me.UserIDColumn.Width = 55
        '
        'FullNameColumn
        '
        Me.FullNameColumn.Caption = "Full Name"
        Me.FullNameColumn.FieldName = "FullName"
        Me.FullNameColumn.Name = "FullNameColumn"
        Me.FullNameColumn.Visible = True
        Me.FullNameColumn.VisibleIndex = 0
        Me.FullNameColumn.Width = 175
        '
        'UserNameColumn
        '
        Me.UserNameColumn.Caption = "User Name"
        Me.UserNameColumn.FieldName = "UserName"
        Me.UserNameColumn.Name = "UserNameColumn"
        Me.UserNameColumn.Visible = True
        Me.UserNameColumn.VisibleIndex = 1
        Me.UserNameColumn.Width = 133
        '
        'EmailColumn
        '
        Me.EmailColumn.Caption = "Email"
        Me.EmailColumn.FieldName = "Email"
        Me.EmailColumn.Name = "EmailColumn"
        Me.EmailColumn.Visible = True
        Me.EmailColumn.VisibleIndex = 3
        Me.EmailColumn.Width = 194
        '
        'MobileColumn
        '
        Me.MobileColumn.Caption = "Mobile"
        Me.MobileColumn.FieldName = "Mobile"
        Me.MobileColumn.Name = "MobileColumn"
        Me.MobileColumn.Visible = True
        Me.MobileColumn.VisibleIndex = 4
        Me.MobileColumn.Width = 176
        '
        'AccountLockedColumn
        '
        Me.AccountLockedColumn.Caption = "Locked"
        Me.AccountLockedColumn.FieldName = "AccountLocked"
        Me.AccountLockedColumn.Name = "AccountLockedColumn"
        Me.AccountLockedColumn.Visible = True
        Me.AccountLockedColumn.VisibleIndex = 5
        Me.AccountLockedColumn.Width = 97
        '
        'IsAdministratorColumn
        '
        Me.IsAdministratorColumn.Caption = "Admin"
        Me.IsAdministratorColumn.FieldName = "IsAdministrator"
        Me.IsAdministratorColumn.Name = "IsAdministratorColumn"
        Me.IsAdministratorColumn.Visible = True
        Me.IsAdministratorColumn.VisibleIndex = 6
        Me.IsAdministratorColumn.Width = 96
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Position"
        Me.GridColumn1.FieldName = "Position"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 2
        Me.GridColumn1.Width = 98
        '
        'ctrSecurityUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.griUser)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ctrSecurityUser"
        Me.Size = New System.Drawing.Size(740, 365)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboFilter1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.griUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.viewUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents cmdAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents cmdDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents griUser As DevExpress.XtraGrid.GridControl
    Friend WithEvents viewUser As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents UserIDColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents FullNameColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents UserNameColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EmailColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents MobileColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AccountLockedColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents IsAdministratorColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cboFilter As DevExpress.XtraBars.BarEditItem
    Friend WithEvents cboFilter1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox

End Class
