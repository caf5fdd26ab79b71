<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddEditJobInstruction
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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
        Me.txtDescription = New DevExpress.XtraEditors.MemoEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.spEstCost = New DevExpress.XtraEditors.SpinEdit()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAddEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.dateJobFinished = New DevExpress.XtraEditors.DateEdit()
        Me.dateDueStart = New DevExpress.XtraEditors.DateEdit()
        Me.timeJobFinished = New DevExpress.XtraEditors.TimeEdit()
        Me.timeDueStartTime = New DevExpress.XtraEditors.TimeEdit()
        Me.txtSequence = New DevExpress.XtraEditors.TextEdit()
        Me.dateDueFinish = New DevExpress.XtraEditors.DateEdit()
        Me.dateJobStarted = New DevExpress.XtraEditors.DateEdit()
        Me.timeDueFinishTime = New DevExpress.XtraEditors.TimeEdit()
        Me.timeJobStarted = New DevExpress.XtraEditors.TimeEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.spActCost = New DevExpress.XtraEditors.SpinEdit()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.txtDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.spEstCost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateJobFinished.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateJobFinished.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateDueStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateDueStart.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.timeJobFinished.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.timeDueStartTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSequence.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateDueFinish.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateDueFinish.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateJobStarted.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateJobStarted.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.timeDueFinishTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.timeJobStarted.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spActCost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(12, 68)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Properties.MaxLength = 200
        Me.txtDescription.Size = New System.Drawing.Size(352, 114)
        Me.txtDescription.StyleController = Me.LayoutControl1
        Me.txtDescription.TabIndex = 3
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomization = False
        Me.LayoutControl1.Controls.Add(Me.spActCost)
        Me.LayoutControl1.Controls.Add(Me.spEstCost)
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.btnAddEdit)
        Me.LayoutControl1.Controls.Add(Me.dateJobFinished)
        Me.LayoutControl1.Controls.Add(Me.dateDueStart)
        Me.LayoutControl1.Controls.Add(Me.timeJobFinished)
        Me.LayoutControl1.Controls.Add(Me.timeDueStartTime)
        Me.LayoutControl1.Controls.Add(Me.txtSequence)
        Me.LayoutControl1.Controls.Add(Me.txtDescription)
        Me.LayoutControl1.Controls.Add(Me.dateDueFinish)
        Me.LayoutControl1.Controls.Add(Me.dateJobStarted)
        Me.LayoutControl1.Controls.Add(Me.timeDueFinishTime)
        Me.LayoutControl1.Controls.Add(Me.timeJobStarted)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(724, 249, 650, 400)
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(376, 463)
        Me.LayoutControl1.TabIndex = 24
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'spEstCost
        '
        Me.spEstCost.Location = New System.Drawing.Point(12, 362)
        Me.spEstCost.Name = "spEstCost"
        Me.spEstCost.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.spEstCost.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.spEstCost.Properties.DisplayFormat.FormatString = "c2"
        Me.spEstCost.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.spEstCost.Properties.EditFormat.FormatString = "c2"
        Me.spEstCost.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.spEstCost.Properties.MaskSettings.Set("mask", "c2")
        Me.spEstCost.Size = New System.Drawing.Size(174, 20)
        Me.spEstCost.StyleController = Me.LayoutControl1
        Me.spEstCost.TabIndex = 24
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(190, 421)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(0, 30)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(174, 30)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 23
        Me.btnCancel.Text = "&Cancel"
        '
        'btnAddEdit
        '
        Me.btnAddEdit.Location = New System.Drawing.Point(12, 421)
        Me.btnAddEdit.MinimumSize = New System.Drawing.Size(0, 30)
        Me.btnAddEdit.Name = "btnAddEdit"
        Me.btnAddEdit.Size = New System.Drawing.Size(174, 30)
        Me.btnAddEdit.StyleController = Me.LayoutControl1
        Me.btnAddEdit.TabIndex = 22
        Me.btnAddEdit.Text = "&Add"
        '
        'dateJobFinished
        '
        Me.dateJobFinished.EditValue = Nothing
        Me.dateJobFinished.Location = New System.Drawing.Point(12, 322)
        Me.dateJobFinished.Name = "dateJobFinished"
        Me.dateJobFinished.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.dateJobFinished.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateJobFinished.Properties.DisplayFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateJobFinished.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateJobFinished.Properties.EditFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateJobFinished.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateJobFinished.Properties.Mask.EditMask = "dddd, MMMM dd, yyyy"
        Me.dateJobFinished.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dateJobFinished.Size = New System.Drawing.Size(244, 20)
        Me.dateJobFinished.StyleController = Me.LayoutControl1
        Me.dateJobFinished.TabIndex = 19
        '
        'dateDueStart
        '
        Me.dateDueStart.EditValue = Nothing
        Me.dateDueStart.Location = New System.Drawing.Point(12, 202)
        Me.dateDueStart.Name = "dateDueStart"
        Me.dateDueStart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.dateDueStart.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateDueStart.Properties.DisplayFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateDueStart.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateDueStart.Properties.EditFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateDueStart.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateDueStart.Properties.Mask.EditMask = "dddd, MMMM dd, yyyy"
        Me.dateDueStart.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dateDueStart.Size = New System.Drawing.Size(244, 20)
        Me.dateDueStart.StyleController = Me.LayoutControl1
        Me.dateDueStart.TabIndex = 7
        '
        'timeJobFinished
        '
        Me.timeJobFinished.EditValue = New Date(2011, 2, 15, 0, 0, 0, 0)
        Me.timeJobFinished.Location = New System.Drawing.Point(260, 322)
        Me.timeJobFinished.Name = "timeJobFinished"
        Me.timeJobFinished.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeJobFinished.Size = New System.Drawing.Size(104, 20)
        Me.timeJobFinished.StyleController = Me.LayoutControl1
        Me.timeJobFinished.TabIndex = 21
        '
        'timeDueStartTime
        '
        Me.timeDueStartTime.EditValue = New Date(2011, 2, 15, 0, 0, 0, 0)
        Me.timeDueStartTime.Location = New System.Drawing.Point(260, 202)
        Me.timeDueStartTime.Name = "timeDueStartTime"
        Me.timeDueStartTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeDueStartTime.Size = New System.Drawing.Size(104, 20)
        Me.timeDueStartTime.StyleController = Me.LayoutControl1
        Me.timeDueStartTime.TabIndex = 9
        '
        'txtSequence
        '
        Me.txtSequence.Enabled = False
        Me.txtSequence.Location = New System.Drawing.Point(12, 28)
        Me.txtSequence.MaximumSize = New System.Drawing.Size(100, 0)
        Me.txtSequence.Name = "txtSequence"
        Me.txtSequence.Properties.DisplayFormat.FormatString = "n0"
        Me.txtSequence.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSequence.Properties.EditFormat.FormatString = "n0"
        Me.txtSequence.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSequence.Size = New System.Drawing.Size(100, 20)
        Me.txtSequence.StyleController = Me.LayoutControl1
        Me.txtSequence.TabIndex = 1
        '
        'dateDueFinish
        '
        Me.dateDueFinish.EditValue = Nothing
        Me.dateDueFinish.Location = New System.Drawing.Point(12, 242)
        Me.dateDueFinish.Name = "dateDueFinish"
        Me.dateDueFinish.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.dateDueFinish.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateDueFinish.Properties.DisplayFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateDueFinish.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateDueFinish.Properties.EditFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateDueFinish.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateDueFinish.Properties.Mask.EditMask = "dddd, MMMM dd, yyyy"
        Me.dateDueFinish.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dateDueFinish.Size = New System.Drawing.Size(244, 20)
        Me.dateDueFinish.StyleController = Me.LayoutControl1
        Me.dateDueFinish.TabIndex = 11
        '
        'dateJobStarted
        '
        Me.dateJobStarted.EditValue = Nothing
        Me.dateJobStarted.Location = New System.Drawing.Point(12, 282)
        Me.dateJobStarted.Name = "dateJobStarted"
        Me.dateJobStarted.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.dateJobStarted.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateJobStarted.Properties.DisplayFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateJobStarted.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateJobStarted.Properties.EditFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateJobStarted.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateJobStarted.Properties.Mask.EditMask = "dddd, MMMM dd, yyyy"
        Me.dateJobStarted.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dateJobStarted.Size = New System.Drawing.Size(244, 20)
        Me.dateJobStarted.StyleController = Me.LayoutControl1
        Me.dateJobStarted.TabIndex = 15
        '
        'timeDueFinishTime
        '
        Me.timeDueFinishTime.EditValue = New Date(2011, 2, 15, 0, 0, 0, 0)
        Me.timeDueFinishTime.Location = New System.Drawing.Point(260, 242)
        Me.timeDueFinishTime.Name = "timeDueFinishTime"
        Me.timeDueFinishTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeDueFinishTime.Size = New System.Drawing.Size(104, 20)
        Me.timeDueFinishTime.StyleController = Me.LayoutControl1
        Me.timeDueFinishTime.TabIndex = 13
        '
        'timeJobStarted
        '
        Me.timeJobStarted.EditValue = New Date(2011, 2, 15, 0, 0, 0, 0)
        Me.timeJobStarted.Location = New System.Drawing.Point(260, 282)
        Me.timeJobStarted.Name = "timeJobStarted"
        Me.timeJobStarted.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeJobStarted.Size = New System.Drawing.Size(104, 20)
        Me.timeJobStarted.StyleController = Me.LayoutControl1
        Me.timeJobStarted.TabIndex = 17
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.EmptySpaceItem2, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem14})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(376, 463)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.txtSequence
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(356, 40)
        Me.LayoutControlItem1.Text = "Seq #:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.txtDescription
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 40)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(0, 134)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(103, 134)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(356, 134)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "Description:"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.dateDueStart
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 174)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(248, 40)
        Me.LayoutControlItem3.Text = "Day Due Start:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.timeDueStartTime
        Me.LayoutControlItem4.Location = New System.Drawing.Point(248, 174)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(108, 40)
        Me.LayoutControlItem4.Text = "Time:"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.dateDueFinish
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 214)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(248, 40)
        Me.LayoutControlItem5.Text = "Day Due Finish:"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.Control = Me.timeDueFinishTime
        Me.LayoutControlItem6.Location = New System.Drawing.Point(248, 214)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(108, 40)
        Me.LayoutControlItem6.Text = "Time:"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.Control = Me.dateJobStarted
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 254)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(248, 40)
        Me.LayoutControlItem7.Text = "Day Started:"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.timeJobStarted
        Me.LayoutControlItem8.Location = New System.Drawing.Point(248, 254)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(108, 40)
        Me.LayoutControlItem8.Text = "Time:"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem9.Control = Me.dateJobFinished
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 294)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(248, 40)
        Me.LayoutControlItem9.Text = "Day Finished:"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem10.Control = Me.timeJobFinished
        Me.LayoutControlItem10.Location = New System.Drawing.Point(248, 294)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(108, 40)
        Me.LayoutControlItem10.Text = "Time:"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.btnAddEdit
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 409)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(178, 34)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 374)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(356, 35)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.btnCancel
        Me.LayoutControlItem12.Location = New System.Drawing.Point(178, 409)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(178, 34)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem13.Control = Me.spEstCost
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 334)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(178, 40)
        Me.LayoutControlItem13.Text = "Est Cost (ex GST):"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(102, 13)
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'spActCost
        '
        Me.spActCost.Location = New System.Drawing.Point(190, 362)
        Me.spActCost.Name = "spActCost"
        Me.spActCost.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.spActCost.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.spActCost.Properties.DisplayFormat.FormatString = "c2"
        Me.spActCost.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.spActCost.Properties.EditFormat.FormatString = "c2"
        Me.spActCost.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.spActCost.Properties.MaskSettings.Set("mask", "c2")
        Me.spActCost.Size = New System.Drawing.Size(174, 20)
        Me.spActCost.StyleController = Me.LayoutControl1
        Me.spActCost.TabIndex = 25
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem14.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem14.Control = Me.spActCost
        Me.LayoutControlItem14.Location = New System.Drawing.Point(178, 334)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(178, 40)
        Me.LayoutControlItem14.Text = "Act Cost (ex GST):"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(102, 13)
        '
        'AddEditJobInstruction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(376, 463)
        Me.Controls.Add(Me.LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddEditJobInstruction"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Edit Job Instruction"
        CType(Me.txtDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.spEstCost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateJobFinished.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateJobFinished.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateDueStart.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateDueStart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.timeJobFinished.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.timeDueStartTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSequence.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateDueFinish.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateDueFinish.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateJobStarted.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateJobStarted.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.timeDueFinishTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.timeJobStarted.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spActCost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtDescription As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtSequence As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dateDueStart As DevExpress.XtraEditors.DateEdit
    Friend WithEvents timeDueStartTime As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents timeDueFinishTime As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents dateDueFinish As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dateJobFinished As DevExpress.XtraEditors.DateEdit
    Friend WithEvents timeJobFinished As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents dateJobStarted As DevExpress.XtraEditors.DateEdit
    Friend WithEvents timeJobStarted As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAddEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents spEstCost As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents spActCost As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
End Class
