Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSchedule
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSchedule))
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblPMSchedule = New DevExpress.XtraEditors.LabelControl()
        Me.BaseLabel7 = New DevExpress.XtraEditors.LabelControl()
        Me.lblCompleted = New DevExpress.XtraEditors.LabelControl()
        Me.BaseLabel4 = New DevExpress.XtraEditors.LabelControl()
        Me.lblStarted = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.lblSchedule = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.lblRequest = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.lblAwaiting = New DevExpress.XtraEditors.LabelControl()
        Me.dtToDate = New DevExpress.XtraEditors.DateEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.CtrSchedule1 = New Aldatec.ctrSchedule()
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdView = New DevExpress.XtraEditors.SimpleButton()
        Me.cboAssetType = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.dtFromDate = New DevExpress.XtraEditors.DateEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SplitterItem1 = New DevExpress.XtraLayout.SplitterItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SplashScreenManager2 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(Aldatec.Library.WaitForm1), True, True)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.dtToDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtToDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.cboAssetType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFromDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFromDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.LabelControl2)
        Me.GroupControl2.Controls.Add(Me.LabelControl3)
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Controls.Add(Me.lblPMSchedule)
        Me.GroupControl2.Controls.Add(Me.BaseLabel7)
        Me.GroupControl2.Controls.Add(Me.lblCompleted)
        Me.GroupControl2.Controls.Add(Me.BaseLabel4)
        Me.GroupControl2.Controls.Add(Me.lblStarted)
        Me.GroupControl2.Controls.Add(Me.LabelControl8)
        Me.GroupControl2.Controls.Add(Me.lblSchedule)
        Me.GroupControl2.Controls.Add(Me.LabelControl6)
        Me.GroupControl2.Controls.Add(Me.lblRequest)
        Me.GroupControl2.Controls.Add(Me.LabelControl5)
        Me.GroupControl2.Controls.Add(Me.lblAwaiting)
        Me.GroupControl2.Location = New System.Drawing.Point(725, 94)
        Me.GroupControl2.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(251, 445)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Legend"
        Me.GroupControl2.Visible = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(92, 164)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl2.TabIndex = 16
        Me.LabelControl2.Text = "A365 Job"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.BackColor = System.Drawing.Color.Purple
        Me.LabelControl3.Appearance.Options.UseBackColor = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Location = New System.Drawing.Point(28, 164)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl3.TabIndex = 15
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(92, 140)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(65, 13)
        Me.LabelControl1.TabIndex = 14
        Me.LabelControl1.Text = "PM Schedules"
        '
        'lblPMSchedule
        '
        Me.lblPMSchedule.Appearance.BackColor = System.Drawing.Color.Red
        Me.lblPMSchedule.Appearance.Options.UseBackColor = True
        Me.lblPMSchedule.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblPMSchedule.Location = New System.Drawing.Point(28, 140)
        Me.lblPMSchedule.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.lblPMSchedule.Name = "lblPMSchedule"
        Me.lblPMSchedule.Size = New System.Drawing.Size(50, 13)
        Me.lblPMSchedule.TabIndex = 13
        '
        'BaseLabel7
        '
        Me.BaseLabel7.Location = New System.Drawing.Point(92, 118)
        Me.BaseLabel7.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.BaseLabel7.Name = "BaseLabel7"
        Me.BaseLabel7.Size = New System.Drawing.Size(51, 13)
        Me.BaseLabel7.TabIndex = 12
        Me.BaseLabel7.Text = "Completed"
        '
        'lblCompleted
        '
        Me.lblCompleted.Appearance.BackColor = System.Drawing.Color.Red
        Me.lblCompleted.Appearance.Options.UseBackColor = True
        Me.lblCompleted.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblCompleted.Location = New System.Drawing.Point(28, 118)
        Me.lblCompleted.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.lblCompleted.Name = "lblCompleted"
        Me.lblCompleted.Size = New System.Drawing.Size(50, 13)
        Me.lblCompleted.TabIndex = 11
        '
        'BaseLabel4
        '
        Me.BaseLabel4.Location = New System.Drawing.Point(92, 95)
        Me.BaseLabel4.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.BaseLabel4.Name = "BaseLabel4"
        Me.BaseLabel4.Size = New System.Drawing.Size(36, 13)
        Me.BaseLabel4.TabIndex = 10
        Me.BaseLabel4.Text = "Started"
        '
        'lblStarted
        '
        Me.lblStarted.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.lblStarted.Appearance.Options.UseBackColor = True
        Me.lblStarted.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblStarted.Location = New System.Drawing.Point(28, 95)
        Me.lblStarted.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.lblStarted.Name = "lblStarted"
        Me.lblStarted.Size = New System.Drawing.Size(50, 13)
        Me.lblStarted.TabIndex = 9
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(92, 75)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl8.TabIndex = 8
        Me.LabelControl8.Text = "Scheduled"
        '
        'lblSchedule
        '
        Me.lblSchedule.Appearance.BackColor = System.Drawing.Color.Green
        Me.lblSchedule.Appearance.Options.UseBackColor = True
        Me.lblSchedule.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblSchedule.Location = New System.Drawing.Point(28, 75)
        Me.lblSchedule.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.lblSchedule.Name = "lblSchedule"
        Me.lblSchedule.Size = New System.Drawing.Size(50, 13)
        Me.lblSchedule.TabIndex = 7
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(92, 52)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl6.TabIndex = 6
        Me.LabelControl6.Text = "Requested"
        '
        'lblRequest
        '
        Me.lblRequest.Appearance.BackColor = System.Drawing.Color.Orange
        Me.lblRequest.Appearance.Options.UseBackColor = True
        Me.lblRequest.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblRequest.Location = New System.Drawing.Point(28, 52)
        Me.lblRequest.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.lblRequest.Name = "lblRequest"
        Me.lblRequest.Size = New System.Drawing.Size(50, 13)
        Me.lblRequest.TabIndex = 5
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(92, 31)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(69, 13)
        Me.LabelControl5.TabIndex = 4
        Me.LabelControl5.Text = "Awaiting Parts"
        '
        'lblAwaiting
        '
        Me.lblAwaiting.Appearance.BackColor = System.Drawing.Color.Lime
        Me.lblAwaiting.Appearance.Options.UseBackColor = True
        Me.lblAwaiting.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblAwaiting.Location = New System.Drawing.Point(28, 31)
        Me.lblAwaiting.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.lblAwaiting.Name = "lblAwaiting"
        Me.lblAwaiting.Size = New System.Drawing.Size(50, 13)
        Me.lblAwaiting.TabIndex = 3
        '
        'dtToDate
        '
        Me.dtToDate.EditValue = Nothing
        Me.dtToDate.Location = New System.Drawing.Point(144, 56)
        Me.dtToDate.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtToDate.Name = "dtToDate"
        Me.dtToDate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.dtToDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtToDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtToDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtToDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtToDate.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtToDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtToDate.Properties.MaskSettings.Set("mask", "dd/MM/yyyy")
        Me.dtToDate.Size = New System.Drawing.Size(121, 20)
        Me.dtToDate.StyleController = Me.LayoutControl1
        Me.dtToDate.TabIndex = 4
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomization = False
        Me.LayoutControl1.Controls.Add(Me.CtrSchedule1)
        Me.LayoutControl1.Controls.Add(Me.GroupControl2)
        Me.LayoutControl1.Controls.Add(Me.cmdPrint)
        Me.LayoutControl1.Controls.Add(Me.cmdView)
        Me.LayoutControl1.Controls.Add(Me.cboAssetType)
        Me.LayoutControl1.Controls.Add(Me.dtToDate)
        Me.LayoutControl1.Controls.Add(Me.dtFromDate)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(936, 266, 650, 400)
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(983, 546)
        Me.LayoutControl1.TabIndex = 2
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'CtrSchedule1
        '
        Me.CtrSchedule1.DefaultPeriod = 1
        Me.CtrSchedule1.Location = New System.Drawing.Point(7, 94)
        Me.CtrSchedule1.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.CtrSchedule1.Name = "CtrSchedule1"
        Me.CtrSchedule1.Size = New System.Drawing.Size(708, 445)
        Me.CtrSchedule1.TabIndex = 1
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(892, 56)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(72, 22)
        Me.cmdPrint.StyleController = Me.LayoutControl1
        Me.cmdPrint.TabIndex = 7
        Me.cmdPrint.Text = "Print"
        '
        'cmdView
        '
        Me.cmdView.Location = New System.Drawing.Point(811, 56)
        Me.cmdView.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.cmdView.Name = "cmdView"
        Me.cmdView.Size = New System.Drawing.Size(77, 22)
        Me.cmdView.StyleController = Me.LayoutControl1
        Me.cmdView.TabIndex = 6
        Me.cmdView.Text = "View Schedule"
        '
        'cboAssetType
        '
        Me.cboAssetType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboAssetType.EditValue = ""
        Me.cboAssetType.Location = New System.Drawing.Point(269, 56)
        Me.cboAssetType.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.cboAssetType.Name = "cboAssetType"
        Me.cboAssetType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboAssetType.Properties.PopupFormSize = New System.Drawing.Size(267, 411)
        Me.cboAssetType.Size = New System.Drawing.Size(538, 20)
        Me.cboAssetType.StyleController = Me.LayoutControl1
        Me.cboAssetType.TabIndex = 5
        '
        'dtFromDate
        '
        Me.dtFromDate.EditValue = Nothing
        Me.dtFromDate.Location = New System.Drawing.Point(19, 56)
        Me.dtFromDate.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtFromDate.Name = "dtFromDate"
        Me.dtFromDate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.dtFromDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtFromDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtFromDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtFromDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtFromDate.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtFromDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtFromDate.Properties.MaskSettings.Set("mask", "dd/MM/yyyy")
        Me.dtFromDate.Size = New System.Drawing.Size(121, 20)
        Me.dtFromDate.StyleController = Me.LayoutControl1
        Me.dtFromDate.TabIndex = 3
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem7, Me.SplitterItem1, Me.LayoutControlGroup1})
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.Root.Size = New System.Drawing.Size(983, 546)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.GroupControl2
        Me.LayoutControlItem6.Location = New System.Drawing.Point(718, 87)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(255, 449)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        Me.LayoutControlItem6.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.CtrSchedule1
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 87)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(712, 449)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'SplitterItem1
        '
        Me.SplitterItem1.AllowHotTrack = True
        Me.SplitterItem1.Location = New System.Drawing.Point(712, 87)
        Me.SplitterItem1.Name = "SplitterItem1"
        Me.SplitterItem1.Size = New System.Drawing.Size(6, 449)
        Me.SplitterItem1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(973, 87)
        Me.LayoutControlGroup1.Text = "Filter"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.dtFromDate
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(125, 40)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(125, 40)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(125, 42)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = "From:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(72, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.dtToDate
        Me.LayoutControlItem2.Location = New System.Drawing.Point(125, 0)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(125, 40)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(125, 40)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(125, 42)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "To:"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(72, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cboAssetType
        Me.LayoutControlItem3.Location = New System.Drawing.Point(250, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(542, 42)
        Me.LayoutControlItem3.Text = "Asset Types:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(72, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cmdView
        Me.LayoutControlItem4.Location = New System.Drawing.Point(792, 0)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(81, 42)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(81, 42)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(81, 42)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = " "
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(72, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cmdPrint
        Me.LayoutControlItem5.Location = New System.Drawing.Point(873, 0)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(76, 42)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(76, 42)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(76, 42)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = " "
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(72, 13)
        '
        'frmSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(983, 546)
        Me.Controls.Add(Me.LayoutControl1)
        Me.IconOptions.Icon = CType(resources.GetObject("frmSchedule.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.ShowIcon = False
        Me.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.Name = "frmSchedule"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Schedule"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.dtToDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtToDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.cboAssetType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFromDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFromDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboAssetType As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents lblRequest As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAwaiting As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSchedule As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtToDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtFromDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmdView As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BaseLabel4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStarted As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCompleted As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BaseLabel7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CtrSchedule1 As Aldatec.ctrSchedule
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPMSchedule As DevExpress.XtraEditors.LabelControl
    Private WithEvents SplashScreenManager2 As DevExpress.XtraSplashScreen.SplashScreenManager
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SplitterItem1 As DevExpress.XtraLayout.SplitterItem
End Class
