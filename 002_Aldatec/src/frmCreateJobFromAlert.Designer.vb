<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateJobFromAlert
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreateJobFromAlert))
        Me.btnCancelJob = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.btnAddUpdate = New DevExpress.XtraEditors.SimpleButton()
        Me.timeJobStartTime = New DevExpress.XtraEditors.TimeEdit()
        Me.timeJobFinishTime = New DevExpress.XtraEditors.TimeEdit()
        Me.dateJobStartDate = New DevExpress.XtraEditors.DateEdit()
        Me.dateJobFinishDate = New DevExpress.XtraEditors.DateEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.timeJobStartTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.timeJobFinishTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateJobStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateJobStartDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateJobFinishDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateJobFinishDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancelJob
        '
        Me.btnCancelJob.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancelJob.Location = New System.Drawing.Point(255, 141)
        Me.btnCancelJob.MinimumSize = New System.Drawing.Size(0, 30)
        Me.btnCancelJob.Name = "btnCancelJob"
        Me.btnCancelJob.Size = New System.Drawing.Size(240, 30)
        Me.btnCancelJob.StyleController = Me.LayoutControl1
        Me.btnCancelJob.TabIndex = 13
        Me.btnCancelJob.Text = "&Cancel"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomization = False
        Me.LayoutControl1.Controls.Add(Me.btnCancelJob)
        Me.LayoutControl1.Controls.Add(Me.btnAddUpdate)
        Me.LayoutControl1.Controls.Add(Me.timeJobStartTime)
        Me.LayoutControl1.Controls.Add(Me.timeJobFinishTime)
        Me.LayoutControl1.Controls.Add(Me.dateJobStartDate)
        Me.LayoutControl1.Controls.Add(Me.dateJobFinishDate)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(731, 0, 650, 400))
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(507, 183)
        Me.LayoutControl1.TabIndex = 14
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'btnAddUpdate
        '
        Me.btnAddUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddUpdate.Location = New System.Drawing.Point(12, 141)
        Me.btnAddUpdate.MinimumSize = New System.Drawing.Size(0, 30)
        Me.btnAddUpdate.Name = "btnAddUpdate"
        Me.btnAddUpdate.Size = New System.Drawing.Size(239, 30)
        Me.btnAddUpdate.StyleController = Me.LayoutControl1
        Me.btnAddUpdate.TabIndex = 12
        Me.btnAddUpdate.Text = "&Create Job"
        '
        'timeJobStartTime
        '
        Me.timeJobStartTime.EditValue = New Date(2011, 2, 15, 0, 0, 0, 0)
        Me.timeJobStartTime.Location = New System.Drawing.Point(384, 45)
        Me.timeJobStartTime.Name = "timeJobStartTime"
        Me.timeJobStartTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeJobStartTime.Size = New System.Drawing.Size(99, 20)
        Me.timeJobStartTime.StyleController = Me.LayoutControl1
        Me.timeJobStartTime.TabIndex = 3
        '
        'timeJobFinishTime
        '
        Me.timeJobFinishTime.EditValue = New Date(2011, 2, 15, 0, 0, 0, 0)
        Me.timeJobFinishTime.Location = New System.Drawing.Point(384, 69)
        Me.timeJobFinishTime.Name = "timeJobFinishTime"
        Me.timeJobFinishTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeJobFinishTime.Size = New System.Drawing.Size(99, 20)
        Me.timeJobFinishTime.StyleController = Me.LayoutControl1
        Me.timeJobFinishTime.TabIndex = 7
        '
        'dateJobStartDate
        '
        Me.dateJobStartDate.EditValue = Nothing
        Me.dateJobStartDate.Location = New System.Drawing.Point(113, 45)
        Me.dateJobStartDate.Name = "dateJobStartDate"
        Me.dateJobStartDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateJobStartDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateJobStartDate.Properties.DisplayFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateJobStartDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateJobStartDate.Properties.EditFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateJobStartDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateJobStartDate.Properties.Mask.EditMask = "dddd, MMMM dd, yyyy"
        Me.dateJobStartDate.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dateJobStartDate.Size = New System.Drawing.Size(232, 20)
        Me.dateJobStartDate.StyleController = Me.LayoutControl1
        Me.dateJobStartDate.TabIndex = 1
        '
        'dateJobFinishDate
        '
        Me.dateJobFinishDate.EditValue = Nothing
        Me.dateJobFinishDate.Location = New System.Drawing.Point(113, 69)
        Me.dateJobFinishDate.Name = "dateJobFinishDate"
        Me.dateJobFinishDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateJobFinishDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateJobFinishDate.Properties.DisplayFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateJobFinishDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateJobFinishDate.Properties.EditFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateJobFinishDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateJobFinishDate.Properties.Mask.EditMask = "dddd, MMMM dd, yyyy"
        Me.dateJobFinishDate.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dateJobFinishDate.Size = New System.Drawing.Size(232, 20)
        Me.dateJobFinishDate.StyleController = Me.LayoutControl1
        Me.dateJobFinishDate.TabIndex = 5
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.EmptySpaceItem1})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(507, 183)
        Me.Root.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem2, Me.LayoutControlItem4})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(487, 93)
        Me.LayoutControlGroup1.Text = "Scheduled/Estimated"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.dateJobStartDate
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(325, 24)
        Me.LayoutControlItem1.Text = "Day To Start:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(77, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.timeJobStartTime
        Me.LayoutControlItem3.Location = New System.Drawing.Point(325, 0)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(138, 24)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(138, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(138, 24)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "Time:"
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(30, 20)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.dateJobFinishDate
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(325, 24)
        Me.LayoutControlItem2.Text = "Day To Finish:"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(77, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.timeJobFinishTime
        Me.LayoutControlItem4.Location = New System.Drawing.Point(325, 24)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(138, 24)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(138, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(138, 24)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "Time:"
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(30, 20)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnAddUpdate
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 129)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(243, 34)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.btnCancelJob
        Me.LayoutControlItem6.Location = New System.Drawing.Point(243, 129)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(244, 34)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 93)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(487, 36)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'frmCreateJobFromAlert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(507, 183)
        Me.Controls.Add(Me.LayoutControl1)
        Me.IconOptions.Icon = CType(resources.GetObject("frmCreateJobFromAlert.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.Name = "frmCreateJobFromAlert"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Job"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.timeJobStartTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.timeJobFinishTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateJobStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateJobStartDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateJobFinishDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateJobFinishDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancelJob As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAddUpdate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents dateJobStartDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents timeJobStartTime As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents dateJobFinishDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents timeJobFinishTime As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
End Class
