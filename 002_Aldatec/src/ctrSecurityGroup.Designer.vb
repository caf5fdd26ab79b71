<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrSecurityGroup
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctrSecurityGroup))
        Me.gridGroup = New DevExpress.XtraGrid.GridControl()
        Me.viewGroup = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.FullNameColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.UserNameColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.cmdAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdCopy = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        CType(Me.gridGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.viewGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridGroup
        '
        Me.gridGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridGroup.Location = New System.Drawing.Point(0, 24)
        Me.gridGroup.MainView = Me.viewGroup
        Me.gridGroup.Name = "gridGroup"
        Me.gridGroup.Size = New System.Drawing.Size(740, 341)
        Me.gridGroup.TabIndex = 10
        Me.gridGroup.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.viewGroup})
        '
        'viewGroup
        '
        Me.viewGroup.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.FullNameColumn, Me.UserNameColumn})
        Me.viewGroup.GridControl = Me.gridGroup
        Me.viewGroup.Name = "viewGroup"
        Me.viewGroup.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.viewGroup.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.viewGroup.OptionsBehavior.AllowIncrementalSearch = True
        Me.viewGroup.OptionsBehavior.Editable = False
        Me.viewGroup.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.viewGroup.OptionsView.EnableAppearanceEvenRow = True
        Me.viewGroup.OptionsView.ShowGroupPanel = False
        '
        'FullNameColumn
        '
        Me.FullNameColumn.Caption = "Name"
        Me.FullNameColumn.FieldName = "Name"
        Me.FullNameColumn.Name = "FullNameColumn"
        Me.FullNameColumn.Visible = True
        Me.FullNameColumn.VisibleIndex = 0
        Me.FullNameColumn.Width = 175
        '
        'UserNameColumn
        '
        Me.UserNameColumn.Caption = "Enable"
        Me.UserNameColumn.FieldName = "isEnable"
        Me.UserNameColumn.Name = "UserNameColumn"
        Me.UserNameColumn.Visible = True
        Me.UserNameColumn.VisibleIndex = 1
        Me.UserNameColumn.Width = 133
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdCopy})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 7
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.FloatLocation = New System.Drawing.Point(430, 167)
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdAdd), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdEdit), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdDelete), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdCopy, True)})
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
        ToolTipTitleItem1.Text = "Add User"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Create a new user"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem3)
        Me.cmdAdd.SuperTip = SuperToolTip1
        '
        'cmdEdit
        '
        Me.cmdEdit.Caption = "Edit"
        Me.cmdEdit.Enabled = False
        Me.cmdEdit.Id = 1
        Me.cmdEdit.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.cmdEdit.Name = "cmdEdit"
        ToolTipTitleItem2.Text = "Edit User"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Edit an existing user"
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem4)
        Me.cmdEdit.SuperTip = SuperToolTip2
        '
        'cmdDelete
        '
        Me.cmdDelete.Caption = "Delete"
        Me.cmdDelete.Id = 2
        Me.cmdDelete.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdCopy
        '
        Me.cmdCopy.Caption = "Copy"
        Me.cmdCopy.Id = 6
        Me.cmdCopy.ImageOptions.Image = CType(resources.GetObject("cmdCopy.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdCopy.ImageOptions.LargeImage = CType(resources.GetObject("cmdCopy.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.cmdCopy.Name = "cmdCopy"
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
        'ctrSecurityGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gridGroup)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ctrSecurityGroup"
        Me.Size = New System.Drawing.Size(740, 365)
        CType(Me.gridGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.viewGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gridGroup As DevExpress.XtraGrid.GridControl
    Friend WithEvents viewGroup As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents FullNameColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents UserNameColumn As DevExpress.XtraGrid.Columns.GridColumn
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
    Friend WithEvents cmdCopy As DevExpress.XtraBars.BarButtonItem
End Class
