<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddEditJobLabourForm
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
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.timeDueFinish = New DevExpress.XtraEditors.TimeEdit()
        Me.btnAddEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.timeFinished = New DevExpress.XtraEditors.TimeEdit()
        Me.dateDueFinish = New DevExpress.XtraEditors.DateEdit()
        Me.timeDueStart = New DevExpress.XtraEditors.TimeEdit()
        Me.dateFinished = New DevExpress.XtraEditors.DateEdit()
        Me.dateDueStart = New DevExpress.XtraEditors.DateEdit()
        Me.timeStarted = New DevExpress.XtraEditors.TimeEdit()
        Me.txtActualTotal = New DevExpress.XtraEditors.SpinEdit()
        Me.dateStarted = New DevExpress.XtraEditors.DateEdit()
        Me.txtEstimatedTotal = New DevExpress.XtraEditors.SpinEdit()
        Me.txtActualRate = New DevExpress.XtraEditors.SpinEdit()
        Me.txtEstimatedRate = New DevExpress.XtraEditors.SpinEdit()
        Me.txtPO = New DevExpress.XtraEditors.TextEdit()
        Me.txtActualDuration = New DevExpress.XtraEditors.SpinEdit()
        Me.btnAddContact = New DevExpress.XtraEditors.SimpleButton()
        Me.cboLabourer = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtEstimatedDuration = New DevExpress.XtraEditors.SpinEdit()
        Me.cboLabourType = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnAddLabourType = New DevExpress.XtraEditors.SimpleButton()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit
        Me.LayoutControl1.SuspendLayout
        CType(Me.timeDueFinish.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.timeFinished.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dateDueFinish.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dateDueFinish.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.timeDueStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dateFinished.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dateFinished.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dateDueStart.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dateDueStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.timeStarted.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtActualTotal.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dateStarted.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dateStarted.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtEstimatedTotal.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtActualRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtEstimatedRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtPO.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtActualDuration.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.cboLabourer.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtEstimatedDuration.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.cboLabourType.Properties, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = "Cancel"
        Me.btnCancel.AccessibleName = "Cancel"
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(289, 450)
        Me.btnCancel.MaximumSize = New System.Drawing.Size(0, 30)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(0, 30)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(275, 30)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "&Cancel"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomization = false
        Me.LayoutControl1.Controls.Add(Me.timeDueFinish)
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.btnAddEdit)
        Me.LayoutControl1.Controls.Add(Me.timeFinished)
        Me.LayoutControl1.Controls.Add(Me.dateDueFinish)
        Me.LayoutControl1.Controls.Add(Me.timeDueStart)
        Me.LayoutControl1.Controls.Add(Me.dateFinished)
        Me.LayoutControl1.Controls.Add(Me.dateDueStart)
        Me.LayoutControl1.Controls.Add(Me.timeStarted)
        Me.LayoutControl1.Controls.Add(Me.txtActualTotal)
        Me.LayoutControl1.Controls.Add(Me.dateStarted)
        Me.LayoutControl1.Controls.Add(Me.txtEstimatedTotal)
        Me.LayoutControl1.Controls.Add(Me.txtActualRate)
        Me.LayoutControl1.Controls.Add(Me.txtEstimatedRate)
        Me.LayoutControl1.Controls.Add(Me.txtPO)
        Me.LayoutControl1.Controls.Add(Me.txtActualDuration)
        Me.LayoutControl1.Controls.Add(Me.btnAddContact)
        Me.LayoutControl1.Controls.Add(Me.cboLabourer)
        Me.LayoutControl1.Controls.Add(Me.txtEstimatedDuration)
        Me.LayoutControl1.Controls.Add(Me.cboLabourType)
        Me.LayoutControl1.Controls.Add(Me.btnAddLabourType)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(552, 432, 650, 400))
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(576, 492)
        Me.LayoutControl1.TabIndex = 13
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'timeDueFinish
        '
        Me.timeDueFinish.EditValue = New Date(2011, 2, 15, 0, 0, 0, 0)
        Me.timeDueFinish.Location = New System.Drawing.Point(462, 372)
        Me.timeDueFinish.Name = "timeDueFinish"
        Me.timeDueFinish.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeDueFinish.Size = New System.Drawing.Size(94, 20)
        Me.timeDueFinish.StyleController = Me.LayoutControl1
        Me.timeDueFinish.TabIndex = 3
        '
        'btnAddEdit
        '
        Me.btnAddEdit.AccessibleDescription = "Delete"
        Me.btnAddEdit.AccessibleName = "Delete"
        Me.btnAddEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.btnAddEdit.Location = New System.Drawing.Point(12, 450)
        Me.btnAddEdit.MaximumSize = New System.Drawing.Size(0, 30)
        Me.btnAddEdit.MinimumSize = New System.Drawing.Size(0, 30)
        Me.btnAddEdit.Name = "btnAddEdit"
        Me.btnAddEdit.Size = New System.Drawing.Size(273, 30)
        Me.btnAddEdit.StyleController = Me.LayoutControl1
        Me.btnAddEdit.TabIndex = 10
        Me.btnAddEdit.Text = "&Add"
        '
        'timeFinished
        '
        Me.timeFinished.EditValue = New Date(2011, 2, 15, 0, 0, 0, 0)
        Me.timeFinished.Location = New System.Drawing.Point(462, 396)
        Me.timeFinished.Name = "timeFinished"
        Me.timeFinished.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeFinished.Size = New System.Drawing.Size(94, 20)
        Me.timeFinished.StyleController = Me.LayoutControl1
        Me.timeFinished.TabIndex = 7
        '
        'dateDueFinish
        '
        Me.dateDueFinish.EditValue = Nothing
        Me.dateDueFinish.Location = New System.Drawing.Point(137, 372)
        Me.dateDueFinish.Name = "dateDueFinish"
        Me.dateDueFinish.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateDueFinish.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateDueFinish.Properties.DisplayFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateDueFinish.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateDueFinish.Properties.EditFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateDueFinish.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateDueFinish.Properties.Mask.EditMask = "dddd, MMMM dd, yyyy"
        Me.dateDueFinish.Properties.Mask.UseMaskAsDisplayFormat = true
        Me.dateDueFinish.Size = New System.Drawing.Size(204, 20)
        Me.dateDueFinish.StyleController = Me.LayoutControl1
        Me.dateDueFinish.TabIndex = 1
        '
        'timeDueStart
        '
        Me.timeDueStart.EditValue = New Date(2011, 2, 15, 0, 0, 0, 0)
        Me.timeDueStart.Location = New System.Drawing.Point(464, 287)
        Me.timeDueStart.Name = "timeDueStart"
        Me.timeDueStart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeDueStart.Size = New System.Drawing.Size(92, 20)
        Me.timeDueStart.StyleController = Me.LayoutControl1
        Me.timeDueStart.TabIndex = 3
        '
        'dateFinished
        '
        Me.dateFinished.EditValue = Nothing
        Me.dateFinished.Location = New System.Drawing.Point(137, 396)
        Me.dateFinished.Name = "dateFinished"
        Me.dateFinished.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateFinished.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateFinished.Properties.DisplayFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateFinished.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateFinished.Properties.EditFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateFinished.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateFinished.Properties.Mask.EditMask = "dddd, MMMM dd, yyyy"
        Me.dateFinished.Properties.Mask.UseMaskAsDisplayFormat = true
        Me.dateFinished.Size = New System.Drawing.Size(204, 20)
        Me.dateFinished.StyleController = Me.LayoutControl1
        Me.dateFinished.TabIndex = 5
        '
        'dateDueStart
        '
        Me.dateDueStart.EditValue = Nothing
        Me.dateDueStart.Location = New System.Drawing.Point(137, 287)
        Me.dateDueStart.Name = "dateDueStart"
        Me.dateDueStart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateDueStart.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateDueStart.Properties.DisplayFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateDueStart.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateDueStart.Properties.EditFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateDueStart.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateDueStart.Properties.Mask.EditMask = "dddd, MMMM dd, yyyy"
        Me.dateDueStart.Properties.Mask.UseMaskAsDisplayFormat = true
        Me.dateDueStart.Size = New System.Drawing.Size(206, 20)
        Me.dateDueStart.StyleController = Me.LayoutControl1
        Me.dateDueStart.TabIndex = 1
        '
        'timeStarted
        '
        Me.timeStarted.EditValue = New Date(2011, 2, 15, 0, 0, 0, 0)
        Me.timeStarted.Location = New System.Drawing.Point(464, 311)
        Me.timeStarted.Name = "timeStarted"
        Me.timeStarted.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.timeStarted.Size = New System.Drawing.Size(92, 20)
        Me.timeStarted.StyleController = Me.LayoutControl1
        Me.timeStarted.TabIndex = 7
        '
        'txtActualTotal
        '
        Me.txtActualTotal.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtActualTotal.Enabled = false
        Me.txtActualTotal.Location = New System.Drawing.Point(405, 202)
        Me.txtActualTotal.Name = "txtActualTotal"
        Me.txtActualTotal.Properties.DisplayFormat.FormatString = "c2"
        Me.txtActualTotal.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtActualTotal.Properties.ReadOnly = true
        Me.txtActualTotal.Size = New System.Drawing.Size(151, 20)
        Me.txtActualTotal.StyleController = Me.LayoutControl1
        Me.txtActualTotal.TabIndex = 1
        '
        'dateStarted
        '
        Me.dateStarted.EditValue = Nothing
        Me.dateStarted.Location = New System.Drawing.Point(137, 311)
        Me.dateStarted.Name = "dateStarted"
        Me.dateStarted.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateStarted.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateStarted.Properties.DisplayFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateStarted.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateStarted.Properties.EditFormat.FormatString = "dddd, MMMM dd, yyyy"
        Me.dateStarted.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dateStarted.Properties.Mask.EditMask = "dddd, MMMM dd, yyyy"
        Me.dateStarted.Properties.Mask.UseMaskAsDisplayFormat = true
        Me.dateStarted.Size = New System.Drawing.Size(206, 20)
        Me.dateStarted.StyleController = Me.LayoutControl1
        Me.dateStarted.TabIndex = 5
        '
        'txtEstimatedTotal
        '
        Me.txtEstimatedTotal.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtEstimatedTotal.Enabled = false
        Me.txtEstimatedTotal.Location = New System.Drawing.Point(405, 117)
        Me.txtEstimatedTotal.Name = "txtEstimatedTotal"
        Me.txtEstimatedTotal.Properties.DisplayFormat.FormatString = "c2"
        Me.txtEstimatedTotal.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtEstimatedTotal.Properties.ReadOnly = true
        Me.txtEstimatedTotal.Size = New System.Drawing.Size(151, 20)
        Me.txtEstimatedTotal.StyleController = Me.LayoutControl1
        Me.txtEstimatedTotal.TabIndex = 1
        '
        'txtActualRate
        '
        Me.txtActualRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtActualRate.Location = New System.Drawing.Point(137, 226)
        Me.txtActualRate.Name = "txtActualRate"
        Me.txtActualRate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtActualRate.Properties.DisplayFormat.FormatString = "c2"
        Me.txtActualRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtActualRate.Properties.EditFormat.FormatString = "c2"
        Me.txtActualRate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtActualRate.Size = New System.Drawing.Size(148, 20)
        Me.txtActualRate.StyleController = Me.LayoutControl1
        Me.txtActualRate.TabIndex = 2
        '
        'txtEstimatedRate
        '
        Me.txtEstimatedRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtEstimatedRate.Location = New System.Drawing.Point(137, 141)
        Me.txtEstimatedRate.Name = "txtEstimatedRate"
        Me.txtEstimatedRate.Properties.DisplayFormat.FormatString = "c2"
        Me.txtEstimatedRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtEstimatedRate.Properties.EditFormat.FormatString = "c2"
        Me.txtEstimatedRate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtEstimatedRate.Size = New System.Drawing.Size(148, 20)
        Me.txtEstimatedRate.StyleController = Me.LayoutControl1
        Me.txtEstimatedRate.TabIndex = 2
        '
        'txtPO
        '
        Me.txtPO.EditValue = ""
        Me.txtPO.Location = New System.Drawing.Point(129, 64)
        Me.txtPO.Name = "txtPO"
        Me.txtPO.Properties.DisplayFormat.FormatString = "n2"
        Me.txtPO.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPO.Properties.EditFormat.FormatString = "n2"
        Me.txtPO.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPO.Properties.MaxLength = 50
        Me.txtPO.Size = New System.Drawing.Size(435, 20)
        Me.txtPO.StyleController = Me.LayoutControl1
        Me.txtPO.TabIndex = 2
        '
        'txtActualDuration
        '
        Me.txtActualDuration.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtActualDuration.Location = New System.Drawing.Point(137, 202)
        Me.txtActualDuration.Name = "txtActualDuration"
        Me.txtActualDuration.Properties.DisplayFormat.FormatString = "n2"
        Me.txtActualDuration.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtActualDuration.Properties.EditFormat.FormatString = "n2"
        Me.txtActualDuration.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtActualDuration.Size = New System.Drawing.Size(147, 20)
        Me.txtActualDuration.StyleController = Me.LayoutControl1
        Me.txtActualDuration.TabIndex = 0
        '
        'btnAddContact
        '
        Me.btnAddContact.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.btnAddContact.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnAddContact.Location = New System.Drawing.Point(536, 38)
        Me.btnAddContact.Name = "btnAddContact"
        Me.btnAddContact.Size = New System.Drawing.Size(28, 22)
        Me.btnAddContact.StyleController = Me.LayoutControl1
        Me.btnAddContact.TabIndex = 5
        '
        'cboLabourer
        '
        Me.cboLabourer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboLabourer.Location = New System.Drawing.Point(129, 38)
        Me.cboLabourer.Name = "cboLabourer"
        Me.cboLabourer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboLabourer.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Name", 37, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.cboLabourer.Properties.DisplayMember = "Name"
        Me.cboLabourer.Properties.NullText = ""
        Me.cboLabourer.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.cboLabourer.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboLabourer.Properties.ValueMember = "CustomerID"
        Me.cboLabourer.Size = New System.Drawing.Size(403, 20)
        Me.cboLabourer.StyleController = Me.LayoutControl1
        Me.cboLabourer.TabIndex = 1
        '
        'txtEstimatedDuration
        '
        Me.txtEstimatedDuration.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtEstimatedDuration.Location = New System.Drawing.Point(137, 117)
        Me.txtEstimatedDuration.Name = "txtEstimatedDuration"
        Me.txtEstimatedDuration.Properties.DisplayFormat.FormatString = "n2"
        Me.txtEstimatedDuration.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtEstimatedDuration.Properties.EditFormat.FormatString = "n2"
        Me.txtEstimatedDuration.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtEstimatedDuration.Size = New System.Drawing.Size(147, 20)
        Me.txtEstimatedDuration.StyleController = Me.LayoutControl1
        Me.txtEstimatedDuration.TabIndex = 0
        '
        'cboLabourType
        '
        Me.cboLabourType.Location = New System.Drawing.Point(129, 12)
        Me.cboLabourType.Name = "cboLabourType"
        Me.cboLabourType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboLabourType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Description", 85, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.cboLabourType.Properties.NullText = ""
        Me.cboLabourType.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.cboLabourType.Size = New System.Drawing.Size(403, 20)
        Me.cboLabourType.StyleController = Me.LayoutControl1
        Me.cboLabourType.TabIndex = 0
        '
        'btnAddLabourType
        '
        Me.btnAddLabourType.ImageOptions.Image = My.Resources.Resources.Add_16
        Me.btnAddLabourType.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnAddLabourType.Location = New System.Drawing.Point(536, 12)
        Me.btnAddLabourType.Name = "btnAddLabourType"
        Me.btnAddLabourType.Size = New System.Drawing.Size(28, 22)
        Me.btnAddLabourType.StyleController = Me.LayoutControl1
        Me.btnAddLabourType.TabIndex = 2
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = false
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlGroup1, Me.LayoutControlGroup2, Me.LayoutControlGroup3, Me.LayoutControlGroup4, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.EmptySpaceItem1})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(576, 492)
        Me.Root.TextVisible = false
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem1.Control = Me.cboLabourType
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(524, 26)
        Me.LayoutControlItem1.Text = "Labour Type:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.btnAddLabourType
        Me.LayoutControlItem2.Location = New System.Drawing.Point(524, 0)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(32, 26)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(32, 26)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(32, 26)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = false
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem3.Control = Me.cboLabourer
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(524, 26)
        Me.LayoutControlItem3.Text = "Assigned:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnAddContact
        Me.LayoutControlItem4.Location = New System.Drawing.Point(524, 26)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(32, 26)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(32, 26)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(32, 26)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = false
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem5.Control = Me.txtPO
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(556, 24)
        Me.LayoutControlItem5.Text = "PO#:"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = true
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.EmptySpaceItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 76)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(556, 85)
        Me.LayoutControlGroup1.Text = "Estimated Values"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem6.Control = Me.txtEstimatedDuration
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(268, 24)
        Me.LayoutControlItem6.Text = "Duration (hr):"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem7.Control = Me.txtEstimatedTotal
        Me.LayoutControlItem7.Location = New System.Drawing.Point(268, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(272, 24)
        Me.LayoutControlItem7.Text = "Total:"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem8.Control = Me.txtEstimatedRate
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(269, 24)
        Me.LayoutControlItem8.Text = "Rate:"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.EmptySpaceItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 161)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(556, 85)
        Me.LayoutControlGroup2.Text = "Actual Values"
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem9.Control = Me.txtActualDuration
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(268, 24)
        Me.LayoutControlItem9.Text = "Duration (hr):"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem10.Control = Me.txtActualTotal
        Me.LayoutControlItem10.Location = New System.Drawing.Point(268, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(272, 24)
        Me.LayoutControlItem10.Text = "Total:"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem11.Control = Me.txtActualRate
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(269, 24)
        Me.LayoutControlItem11.Text = "Rate:"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = true
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 246)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(556, 85)
        Me.LayoutControlGroup3.Text = "Start Date && Time"
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem12.Control = Me.dateDueStart
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(327, 24)
        Me.LayoutControlItem12.Text = "Est. Start Date:"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem13.Control = Me.timeDueStart
        Me.LayoutControlItem13.Location = New System.Drawing.Point(327, 0)
        Me.LayoutControlItem13.MaxSize = New System.Drawing.Size(213, 24)
        Me.LayoutControlItem13.MinSize = New System.Drawing.Size(213, 24)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(213, 24)
        Me.LayoutControlItem13.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem13.Text = "Est. Start Time:"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem14.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem14.Control = Me.dateStarted
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(327, 24)
        Me.LayoutControlItem14.Text = "Act. Date Started:"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem15.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem15.Control = Me.timeStarted
        Me.LayoutControlItem15.Location = New System.Drawing.Point(327, 24)
        Me.LayoutControlItem15.MaxSize = New System.Drawing.Size(213, 24)
        Me.LayoutControlItem15.MinSize = New System.Drawing.Size(213, 24)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(213, 24)
        Me.LayoutControlItem15.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem15.Text = "Act. Time Started:"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = true
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem16, Me.LayoutControlItem17, Me.LayoutControlItem18, Me.LayoutControlItem19})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 331)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(556, 85)
        Me.LayoutControlGroup4.Text = "Finish Date && Time"
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem16.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem16.Control = Me.dateDueFinish
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(325, 24)
        Me.LayoutControlItem16.Text = "Est. Date Finish:"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem17.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem17.Control = Me.timeDueFinish
        Me.LayoutControlItem17.Location = New System.Drawing.Point(325, 0)
        Me.LayoutControlItem17.MaxSize = New System.Drawing.Size(215, 24)
        Me.LayoutControlItem17.MinSize = New System.Drawing.Size(215, 24)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(215, 24)
        Me.LayoutControlItem17.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem17.Text = "Est. Finish Time:"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem18.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem18.Control = Me.dateFinished
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(325, 24)
        Me.LayoutControlItem18.Text = "Act. Date Finished:"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem19.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlItem19.Control = Me.timeFinished
        Me.LayoutControlItem19.Location = New System.Drawing.Point(325, 24)
        Me.LayoutControlItem19.MaxSize = New System.Drawing.Size(215, 24)
        Me.LayoutControlItem19.MinSize = New System.Drawing.Size(215, 24)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(215, 24)
        Me.LayoutControlItem19.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem19.Text = "Act. Time Finished:"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.btnAddEdit
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 438)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(277, 34)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextVisible = false
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.btnCancel
        Me.LayoutControlItem21.Location = New System.Drawing.Point(277, 438)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(279, 34)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextVisible = false
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = false
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 416)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(556, 22)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = false
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(269, 24)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(271, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = false
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(269, 24)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(271, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'AddEditJobLabourForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(576, 492)
        Me.Controls.Add(Me.LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.ShowIcon = false
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "AddEditJobLabourForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Job Labour"
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit
        Me.LayoutControl1.ResumeLayout(false)
        CType(Me.timeDueFinish.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.timeFinished.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dateDueFinish.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dateDueFinish.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.timeDueStart.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dateFinished.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dateFinished.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dateDueStart.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dateDueStart.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.timeStarted.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtActualTotal.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dateStarted.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dateStarted.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtEstimatedTotal.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtActualRate.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtEstimatedRate.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtPO.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtActualDuration.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cboLabourer.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtEstimatedDuration.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cboLabourType.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents btnAddEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtActualTotal As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtActualRate As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtActualDuration As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents cboLabourType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtEstimatedTotal As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtEstimatedRate As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtEstimatedDuration As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents dateDueFinish As DevExpress.XtraEditors.DateEdit
    Friend WithEvents timeDueFinish As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents timeFinished As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents dateFinished As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dateDueStart As DevExpress.XtraEditors.DateEdit
    Friend WithEvents timeDueStart As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents timeStarted As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents dateStarted As DevExpress.XtraEditors.DateEdit
    Friend WithEvents btnAddContact As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAddLabourType As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboLabourer As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtPO As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
End Class
