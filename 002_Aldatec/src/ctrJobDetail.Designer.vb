<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ctrJobDetail
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.tabcJobDetails = New DevExpress.XtraTab.XtraTabControl()
    Me.tabpDetails = New DevExpress.XtraTab.XtraTabPage()
    Me.pDetails = New DevExpress.XtraEditors.PanelControl()
    Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
    Me.imgList_PrestartImages = New DevExpress.XtraBars.Ribbon.GalleryControl()
    Me.GalleryControlClient1 = New DevExpress.XtraBars.Ribbon.GalleryControlClient()
    Me.spJobReading = New DevExpress.XtraEditors.TextEdit()
    Me.mDescription = New DevExpress.XtraEditors.MemoEdit()
    Me.txtCurrentReading = New DevExpress.XtraEditors.TextEdit()
    Me.txtlEstimatedDuration = New DevExpress.XtraEditors.SpinEdit()
    Me.txtEstimatedDowntime = New DevExpress.XtraEditors.SpinEdit()
    Me.txtActualDowntime = New DevExpress.XtraEditors.SpinEdit()
    Me.lblAssignedTo = New DevExpress.XtraEditors.LabelControl()
    Me.txtActualDuration = New DevExpress.XtraEditors.SpinEdit()
    Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
    Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
    Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
    Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
    Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
    Me.tabpInstructions = New DevExpress.XtraTab.XtraTabPage()
    Me.ctrJobInstruction1 = New Aldatec.ctrJobInstruction()
    Me.tabpLabour = New DevExpress.XtraTab.XtraTabPage()
    Me.ctrJobLabour1 = New Aldatec.ctrJobLabour()
    Me.tabpInventory = New DevExpress.XtraTab.XtraTabPage()
    Me.ctrJobInventory1 = New Aldatec.ctrJobInventory()
    Me.tabpNotesJournal = New DevExpress.XtraTab.XtraTabPage()
    Me.ctrJobNote1 = New Aldatec.ctrJobNote()
    Me.tabpAttachments = New DevExpress.XtraTab.XtraTabPage()
    Me.FileAttachment1 = New _365.Attachment.ctrFileAttachment()
    Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
    Me.Bar1 = New DevExpress.XtraBars.Bar()
    Me.bbiAddJobInstruction = New DevExpress.XtraBars.BarButtonItem()
    Me.bbiEditJobInstruction = New DevExpress.XtraBars.BarButtonItem()
    Me.bbiDeleteJobInstruction = New DevExpress.XtraBars.BarButtonItem()
    Me.bbiRefreshJobInstruction = New DevExpress.XtraBars.BarButtonItem()
    Me.bbiJobInstructionAddTemplate = New DevExpress.XtraBars.BarButtonItem()
    Me.bbiJobInstructionLoadTemplate = New DevExpress.XtraBars.BarButtonItem()
    Me.Bar2 = New DevExpress.XtraBars.Bar()
    Me.bbiAddJobLabour = New DevExpress.XtraBars.BarButtonItem()
    Me.bbiEditJobLabour = New DevExpress.XtraBars.BarButtonItem()
    Me.bbiDeleteJobLabour = New DevExpress.XtraBars.BarButtonItem()
    Me.bbiRefreshJobLabour = New DevExpress.XtraBars.BarButtonItem()
    Me.Bar3 = New DevExpress.XtraBars.Bar()
    Me.bbiAddJobInventory = New DevExpress.XtraBars.BarButtonItem()
    Me.bbiEditJobInventory = New DevExpress.XtraBars.BarButtonItem()
    Me.bbiDeleteJobInventory = New DevExpress.XtraBars.BarButtonItem()
    Me.bbiRefreshJobInventorys = New DevExpress.XtraBars.BarButtonItem()
    Me.Bar4 = New DevExpress.XtraBars.Bar()
    Me.bbiAddNote = New DevExpress.XtraBars.BarButtonItem()
    Me.bbiEditNote = New DevExpress.XtraBars.BarButtonItem()
    Me.bbiDeleteNote = New DevExpress.XtraBars.BarButtonItem()
    Me.bbiRefreshNotes = New DevExpress.XtraBars.BarButtonItem()
    Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
    Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
    Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
    Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
    Me.StandaloneBarDockControl5 = New DevExpress.XtraBars.StandaloneBarDockControl()
    Me.StandaloneBarDockControl6 = New DevExpress.XtraBars.StandaloneBarDockControl()
    Me.StandaloneBarDockControl7 = New DevExpress.XtraBars.StandaloneBarDockControl()
    Me.StandaloneBarDockControl8 = New DevExpress.XtraBars.StandaloneBarDockControl()
    Me.bsiAddedBy = New DevExpress.XtraBars.BarStaticItem()
    Me.LastUpdatedBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
    Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
    CType(Me.tabcJobDetails, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.tabcJobDetails.SuspendLayout()
    Me.tabpDetails.SuspendLayout()
    CType(Me.pDetails, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pDetails.SuspendLayout()
    CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.LayoutControl1.SuspendLayout()
    CType(Me.imgList_PrestartImages, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.imgList_PrestartImages.SuspendLayout()
    CType(Me.spJobReading.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.mDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtCurrentReading.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtlEstimatedDuration.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtEstimatedDowntime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtActualDowntime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtActualDuration.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.tabpInstructions.SuspendLayout()
    Me.tabpLabour.SuspendLayout()
    Me.tabpInventory.SuspendLayout()
    Me.tabpNotesJournal.SuspendLayout()
    Me.tabpAttachments.SuspendLayout()
    CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'tabcJobDetails
    '
    Me.tabcJobDetails.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.tabcJobDetails.AppearancePage.HeaderActive.Options.UseFont = True
    Me.tabcJobDetails.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tabcJobDetails.Location = New System.Drawing.Point(0, 0)
    Me.tabcJobDetails.Name = "tabcJobDetails"
    Me.tabcJobDetails.SelectedTabPage = Me.tabpDetails
    Me.tabcJobDetails.Size = New System.Drawing.Size(1114, 384)
    Me.tabcJobDetails.TabIndex = 1
    Me.tabcJobDetails.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabpDetails, Me.tabpInstructions, Me.tabpLabour, Me.tabpInventory, Me.tabpNotesJournal, Me.tabpAttachments})
    '
    'tabpDetails
    '
    Me.tabpDetails.Controls.Add(Me.pDetails)
    Me.tabpDetails.Name = "tabpDetails"
    Me.tabpDetails.Size = New System.Drawing.Size(1110, 360)
    Me.tabpDetails.Text = "Details"
    '
    'pDetails
    '
    Me.pDetails.Controls.Add(Me.LayoutControl1)
    Me.pDetails.Controls.Add(Me.LabelControl1)
    Me.pDetails.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pDetails.Location = New System.Drawing.Point(0, 0)
    Me.pDetails.Name = "pDetails"
    Me.pDetails.Padding = New System.Windows.Forms.Padding(5)
    Me.pDetails.Size = New System.Drawing.Size(1110, 360)
    Me.pDetails.TabIndex = 0
    '
    'LayoutControl1
    '
    Me.LayoutControl1.Controls.Add(Me.imgList_PrestartImages)
    Me.LayoutControl1.Controls.Add(Me.spJobReading)
    Me.LayoutControl1.Controls.Add(Me.mDescription)
    Me.LayoutControl1.Controls.Add(Me.txtCurrentReading)
    Me.LayoutControl1.Controls.Add(Me.txtlEstimatedDuration)
    Me.LayoutControl1.Controls.Add(Me.txtEstimatedDowntime)
    Me.LayoutControl1.Controls.Add(Me.txtActualDowntime)
    Me.LayoutControl1.Controls.Add(Me.lblAssignedTo)
    Me.LayoutControl1.Controls.Add(Me.txtActualDuration)
    Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.LayoutControl1.Location = New System.Drawing.Point(12, 7)
    Me.LayoutControl1.Name = "LayoutControl1"
    Me.LayoutControl1.Root = Me.Root
    Me.LayoutControl1.Size = New System.Drawing.Size(1091, 346)
    Me.LayoutControl1.TabIndex = 19
    Me.LayoutControl1.Text = "LayoutControl1"
    '
    'imgList_PrestartImages
    '
    Me.imgList_PrestartImages.Controls.Add(Me.GalleryControlClient1)
    Me.imgList_PrestartImages.Gallery.ImageSize = New System.Drawing.Size(150, 150)
    Me.imgList_PrestartImages.Gallery.ItemImageLayout = DevExpress.Utils.Drawing.ImageLayoutMode.ZoomInside
    Me.imgList_PrestartImages.Gallery.RowCount = 1
    Me.imgList_PrestartImages.Gallery.ShowGroupCaption = False
    Me.imgList_PrestartImages.Location = New System.Drawing.Point(754, 31)
    Me.imgList_PrestartImages.Name = "imgList_PrestartImages"
    Me.imgList_PrestartImages.Size = New System.Drawing.Size(327, 305)
    Me.imgList_PrestartImages.StyleController = Me.LayoutControl1
    Me.imgList_PrestartImages.TabIndex = 50
    Me.imgList_PrestartImages.Text = "GalleryControl1"
    '
    'GalleryControlClient1
    '
    Me.GalleryControlClient1.GalleryControl = Me.imgList_PrestartImages
    Me.GalleryControlClient1.Location = New System.Drawing.Point(2, 2)
    Me.GalleryControlClient1.Size = New System.Drawing.Size(306, 301)
    '
    'spJobReading
    '
    Me.spJobReading.Location = New System.Drawing.Point(684, 79)
    Me.spJobReading.Name = "spJobReading"
    Me.spJobReading.Properties.Appearance.Options.UseTextOptions = True
    Me.spJobReading.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
    Me.spJobReading.Properties.ReadOnly = True
    Me.spJobReading.Size = New System.Drawing.Size(50, 20)
    Me.spJobReading.StyleController = Me.LayoutControl1
    Me.spJobReading.TabIndex = 6
    '
    'mDescription
    '
    Me.mDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.mDescription.Location = New System.Drawing.Point(10, 59)
    Me.mDescription.Name = "mDescription"
    Me.mDescription.Properties.ReadOnly = True
    Me.mDescription.Size = New System.Drawing.Size(290, 277)
    Me.mDescription.StyleController = Me.LayoutControl1
    Me.mDescription.TabIndex = 16
    '
    'txtCurrentReading
    '
    Me.txtCurrentReading.Location = New System.Drawing.Point(475, 79)
    Me.txtCurrentReading.Name = "txtCurrentReading"
    Me.txtCurrentReading.Properties.Appearance.Options.UseTextOptions = True
    Me.txtCurrentReading.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
    Me.txtCurrentReading.Properties.ReadOnly = True
    Me.txtCurrentReading.Size = New System.Drawing.Size(50, 20)
    Me.txtCurrentReading.StyleController = Me.LayoutControl1
    Me.txtCurrentReading.TabIndex = 4
    '
    'txtlEstimatedDuration
    '
    Me.txtlEstimatedDuration.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
    Me.txtlEstimatedDuration.Location = New System.Drawing.Point(475, 31)
    Me.txtlEstimatedDuration.Name = "txtlEstimatedDuration"
    Me.txtlEstimatedDuration.Properties.DisplayFormat.FormatString = "n2"
    Me.txtlEstimatedDuration.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
    Me.txtlEstimatedDuration.Properties.ReadOnly = True
    Me.txtlEstimatedDuration.Size = New System.Drawing.Size(50, 20)
    Me.txtlEstimatedDuration.StyleController = Me.LayoutControl1
    Me.txtlEstimatedDuration.TabIndex = 9
    '
    'txtEstimatedDowntime
    '
    Me.txtEstimatedDowntime.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
    Me.txtEstimatedDowntime.Location = New System.Drawing.Point(475, 55)
    Me.txtEstimatedDowntime.Name = "txtEstimatedDowntime"
    Me.txtEstimatedDowntime.Properties.DisplayFormat.FormatString = "n2"
    Me.txtEstimatedDowntime.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
    Me.txtEstimatedDowntime.Properties.ReadOnly = True
    Me.txtEstimatedDowntime.Size = New System.Drawing.Size(50, 20)
    Me.txtEstimatedDowntime.StyleController = Me.LayoutControl1
    Me.txtEstimatedDowntime.TabIndex = 15
    '
    'txtActualDowntime
    '
    Me.txtActualDowntime.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
    Me.txtActualDowntime.Location = New System.Drawing.Point(684, 55)
    Me.txtActualDowntime.Name = "txtActualDowntime"
    Me.txtActualDowntime.Properties.DisplayFormat.FormatString = "n2"
    Me.txtActualDowntime.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
    Me.txtActualDowntime.Properties.ReadOnly = True
    Me.txtActualDowntime.Size = New System.Drawing.Size(50, 20)
    Me.txtActualDowntime.StyleController = Me.LayoutControl1
    Me.txtActualDowntime.TabIndex = 18
    '
    'lblAssignedTo
    '
    Me.lblAssignedTo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
    Me.lblAssignedTo.Location = New System.Drawing.Point(10, 26)
    Me.lblAssignedTo.Name = "lblAssignedTo"
    Me.lblAssignedTo.Size = New System.Drawing.Size(290, 13)
    Me.lblAssignedTo.StyleController = Me.LayoutControl1
    Me.lblAssignedTo.TabIndex = 1
    '
    'txtActualDuration
    '
    Me.txtActualDuration.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
    Me.txtActualDuration.Location = New System.Drawing.Point(684, 31)
    Me.txtActualDuration.Name = "txtActualDuration"
    Me.txtActualDuration.Properties.DisplayFormat.FormatString = "n2"
    Me.txtActualDuration.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
    Me.txtActualDuration.Properties.ReadOnly = True
    Me.txtActualDuration.Size = New System.Drawing.Size(50, 20)
    Me.txtActualDuration.StyleController = Me.LayoutControl1
    Me.txtActualDuration.TabIndex = 12
    '
    'Root
    '
    Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
    Me.Root.GroupBordersVisible = False
    Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1, Me.LayoutControlGroup3, Me.LayoutControlGroup2})
    Me.Root.Name = "Root"
    Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
    Me.Root.Size = New System.Drawing.Size(1091, 346)
    Me.Root.TextVisible = False
    '
    'LayoutControlGroup1
    '
    Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2})
    Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
    Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
    Me.LayoutControlGroup1.Size = New System.Drawing.Size(310, 346)
    Me.LayoutControlGroup1.TextVisible = False
    '
    'LayoutControlItem1
    '
    Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
    Me.LayoutControlItem1.Control = Me.lblAssignedTo
    Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem1.Name = "LayoutControlItem1"
    Me.LayoutControlItem1.Size = New System.Drawing.Size(294, 33)
    Me.LayoutControlItem1.Text = "Requested By:"
    Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
    Me.LayoutControlItem1.TextSize = New System.Drawing.Size(151, 13)
    '
    'LayoutControlItem2
    '
    Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
    Me.LayoutControlItem2.Control = Me.mDescription
    Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 33)
    Me.LayoutControlItem2.Name = "LayoutControlItem2"
    Me.LayoutControlItem2.Size = New System.Drawing.Size(294, 297)
    Me.LayoutControlItem2.Text = "Description:"
    Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Top
    Me.LayoutControlItem2.TextSize = New System.Drawing.Size(151, 13)
    '
    'LayoutControlGroup3
    '
    Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
    Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5})
    Me.LayoutControlGroup3.Location = New System.Drawing.Point(744, 0)
    Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
    Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
    Me.LayoutControlGroup3.Size = New System.Drawing.Size(347, 346)
    Me.LayoutControlGroup3.Text = "Pre Start Image"
    '
    'LayoutControlItem5
    '
    Me.LayoutControlItem5.Control = Me.imgList_PrestartImages
    Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem5.Name = "LayoutControlItem5"
    Me.LayoutControlItem5.Size = New System.Drawing.Size(331, 309)
    Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem5.TextVisible = False
    '
    'LayoutControlGroup2
    '
    Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
    Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9})
    Me.LayoutControlGroup2.Location = New System.Drawing.Point(310, 0)
    Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
    Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
    Me.LayoutControlGroup2.Size = New System.Drawing.Size(434, 346)
    Me.LayoutControlGroup2.Text = "Asset"
    '
    'LayoutControlItem3
    '
    Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
    Me.LayoutControlItem3.Control = Me.txtlEstimatedDuration
    Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem3.Name = "LayoutControlItem3"
    Me.LayoutControlItem3.Size = New System.Drawing.Size(209, 24)
    Me.LayoutControlItem3.Text = "Estimated Duration (hrs):"
    Me.LayoutControlItem3.TextSize = New System.Drawing.Size(151, 13)
    '
    'LayoutControlItem4
    '
    Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
    Me.LayoutControlItem4.Control = Me.txtActualDuration
    Me.LayoutControlItem4.Location = New System.Drawing.Point(209, 0)
    Me.LayoutControlItem4.Name = "LayoutControlItem4"
    Me.LayoutControlItem4.Size = New System.Drawing.Size(209, 24)
    Me.LayoutControlItem4.Text = "Actual Duration (hrs):"
    Me.LayoutControlItem4.TextSize = New System.Drawing.Size(151, 13)
    '
    'LayoutControlItem6
    '
    Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
    Me.LayoutControlItem6.Control = Me.txtEstimatedDowntime
    Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 24)
    Me.LayoutControlItem6.Name = "LayoutControlItem6"
    Me.LayoutControlItem6.Size = New System.Drawing.Size(209, 24)
    Me.LayoutControlItem6.Text = "Estimated Downtime (hrs):"
    Me.LayoutControlItem6.TextSize = New System.Drawing.Size(151, 13)
    '
    'LayoutControlItem7
    '
    Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
    Me.LayoutControlItem7.Control = Me.txtActualDowntime
    Me.LayoutControlItem7.Location = New System.Drawing.Point(209, 24)
    Me.LayoutControlItem7.Name = "LayoutControlItem7"
    Me.LayoutControlItem7.Size = New System.Drawing.Size(209, 24)
    Me.LayoutControlItem7.Text = "Actual Downtime (hrs):"
    Me.LayoutControlItem7.TextSize = New System.Drawing.Size(151, 13)
    '
    'LayoutControlItem8
    '
    Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
    Me.LayoutControlItem8.Control = Me.txtCurrentReading
    Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 48)
    Me.LayoutControlItem8.Name = "LayoutControlItem8"
    Me.LayoutControlItem8.Size = New System.Drawing.Size(209, 261)
    Me.LayoutControlItem8.Text = "Current Reading:"
    Me.LayoutControlItem8.TextSize = New System.Drawing.Size(151, 13)
    '
    'LayoutControlItem9
    '
    Me.LayoutControlItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.LayoutControlItem9.AppearanceItemCaption.Options.UseFont = True
    Me.LayoutControlItem9.Control = Me.spJobReading
    Me.LayoutControlItem9.Location = New System.Drawing.Point(209, 48)
    Me.LayoutControlItem9.Name = "LayoutControlItem9"
    Me.LayoutControlItem9.Size = New System.Drawing.Size(209, 261)
    Me.LayoutControlItem9.Text = "Time of Job:"
    Me.LayoutControlItem9.TextSize = New System.Drawing.Size(151, 13)
    '
    'LabelControl1
    '
    Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl1.Appearance.Options.UseFont = True
    Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
    Me.LabelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Left
    Me.LabelControl1.Location = New System.Drawing.Point(7, 7)
    Me.LabelControl1.Name = "LabelControl1"
    Me.LabelControl1.Size = New System.Drawing.Size(5, 346)
    Me.LabelControl1.TabIndex = 17
    '
    'tabpInstructions
    '
    Me.tabpInstructions.Controls.Add(Me.ctrJobInstruction1)
    Me.tabpInstructions.Name = "tabpInstructions"
    Me.tabpInstructions.Size = New System.Drawing.Size(1110, 360)
    Me.tabpInstructions.Text = "Instructions"
    '
    'ctrJobInstruction1
    '
    Me.ctrJobInstruction1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrJobInstruction1.Appearance.Options.UseFont = True
    Me.ctrJobInstruction1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ctrJobInstruction1.Location = New System.Drawing.Point(0, 0)
    Me.ctrJobInstruction1.Name = "ctrJobInstruction1"
    Me.ctrJobInstruction1.Size = New System.Drawing.Size(1110, 360)
    Me.ctrJobInstruction1.TabIndex = 2
    '
    'tabpLabour
    '
    Me.tabpLabour.Controls.Add(Me.ctrJobLabour1)
    Me.tabpLabour.Name = "tabpLabour"
    Me.tabpLabour.Size = New System.Drawing.Size(1110, 360)
    Me.tabpLabour.Text = "Labour"
    '
    'ctrJobLabour1
    '
    Me.ctrJobLabour1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrJobLabour1.Appearance.Options.UseFont = True
    Me.ctrJobLabour1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ctrJobLabour1.Location = New System.Drawing.Point(0, 0)
    Me.ctrJobLabour1.Name = "ctrJobLabour1"
    Me.ctrJobLabour1.Size = New System.Drawing.Size(1110, 360)
    Me.ctrJobLabour1.TabIndex = 2
    '
    'tabpInventory
    '
    Me.tabpInventory.Controls.Add(Me.ctrJobInventory1)
    Me.tabpInventory.Name = "tabpInventory"
    Me.tabpInventory.Size = New System.Drawing.Size(1110, 360)
    Me.tabpInventory.Text = "Inventory"
    '
    'ctrJobInventory1
    '
    Me.ctrJobInventory1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrJobInventory1.Appearance.Options.UseFont = True
    Me.ctrJobInventory1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ctrJobInventory1.Location = New System.Drawing.Point(0, 0)
    Me.ctrJobInventory1.Name = "ctrJobInventory1"
    Me.ctrJobInventory1.Size = New System.Drawing.Size(1110, 360)
    Me.ctrJobInventory1.TabIndex = 2
    '
    'tabpNotesJournal
    '
    Me.tabpNotesJournal.Controls.Add(Me.ctrJobNote1)
    Me.tabpNotesJournal.Name = "tabpNotesJournal"
    Me.tabpNotesJournal.Size = New System.Drawing.Size(1110, 360)
    Me.tabpNotesJournal.Text = "Notes/Journal"
    '
    'ctrJobNote1
    '
    Me.ctrJobNote1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrJobNote1.Appearance.Options.UseFont = True
    Me.ctrJobNote1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ctrJobNote1.Location = New System.Drawing.Point(0, 0)
    Me.ctrJobNote1.Name = "ctrJobNote1"
    Me.ctrJobNote1.Size = New System.Drawing.Size(1110, 360)
    Me.ctrJobNote1.TabIndex = 6
    '
    'tabpAttachments
    '
    Me.tabpAttachments.Controls.Add(Me.FileAttachment1)
    Me.tabpAttachments.Name = "tabpAttachments"
    Me.tabpAttachments.Size = New System.Drawing.Size(1110, 360)
    Me.tabpAttachments.Text = "Attachments"
    '
    'FileAttachment1
    '
    Me.FileAttachment1.DisableShowHideFromOperator = False
    Me.FileAttachment1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.FileAttachment1.Location = New System.Drawing.Point(0, 0)
    Me.FileAttachment1.Name = "FileAttachment1"
    Me.FileAttachment1.ShowPreview = True
    Me.FileAttachment1.Size = New System.Drawing.Size(1110, 360)
    Me.FileAttachment1.SourceId = 0
    Me.FileAttachment1.SourceType = _365.Attachment.DAL.SourceType.SERVICEREQUEST
    Me.FileAttachment1.TabIndex = 1
    '
    'BarManager1
    '
    Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar2, Me.Bar3, Me.Bar4})
    Me.BarManager1.DockControls.Add(Me.barDockControlTop)
    Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
    Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
    Me.BarManager1.DockControls.Add(Me.BarDockControl1)
    Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl5)
    Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl6)
    Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl7)
    Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl8)
    Me.BarManager1.Form = Me
    Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAddJobInstruction, Me.bbiEditJobInstruction, Me.bbiDeleteJobInstruction, Me.bbiRefreshJobInstruction, Me.bbiJobInstructionAddTemplate, Me.bbiJobInstructionLoadTemplate, Me.bbiAddJobLabour, Me.bbiEditJobLabour, Me.bbiDeleteJobLabour, Me.bbiRefreshJobLabour, Me.bbiAddJobInventory, Me.bbiEditJobInventory, Me.bbiDeleteJobInventory, Me.bbiRefreshJobInventorys, Me.bbiAddNote, Me.bbiEditNote, Me.bbiDeleteNote, Me.bbiRefreshNotes})
    '
    'Bar1
    '
    Me.Bar1.BarName = "Custom 3"
    Me.Bar1.DockCol = 0
    Me.Bar1.DockRow = 0
    Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
    Me.Bar1.FloatLocation = New System.Drawing.Point(62, 222)
    Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.bbiAddJobInstruction, DevExpress.XtraBars.BarItemPaintStyle.Standard), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEditJobInstruction), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDeleteJobInstruction), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefreshJobInstruction, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiJobInstructionAddTemplate, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiJobInstructionLoadTemplate, True)})
    Me.Bar1.OptionsBar.AllowQuickCustomization = False
    Me.Bar1.OptionsBar.DisableClose = True
    Me.Bar1.OptionsBar.DisableCustomization = True
    Me.Bar1.OptionsBar.DrawDragBorder = False
    Me.Bar1.OptionsBar.UseWholeRow = True
    Me.Bar1.Text = "Custom 3"
    '
    'bbiAddJobInstruction
    '
    Me.bbiAddJobInstruction.Caption = "Add Job Instruction"
    Me.bbiAddJobInstruction.Id = 3
    Me.bbiAddJobInstruction.ImageOptions.Image = My.Resources.Resources.Add_16
    Me.bbiAddJobInstruction.Name = "bbiAddJobInstruction"
    '
    'bbiEditJobInstruction
    '
    Me.bbiEditJobInstruction.Caption = "Edit Job Instruction"
    Me.bbiEditJobInstruction.Id = 4
    Me.bbiEditJobInstruction.ImageOptions.Image = My.Resources.Resources.Edit_16px
    Me.bbiEditJobInstruction.Name = "bbiEditJobInstruction"
    '
    'bbiDeleteJobInstruction
    '
    Me.bbiDeleteJobInstruction.Caption = "Delete Job Instruction"
    Me.bbiDeleteJobInstruction.Id = 5
    Me.bbiDeleteJobInstruction.ImageOptions.Image = My.Resources.Resources.Delete_16px
    Me.bbiDeleteJobInstruction.Name = "bbiDeleteJobInstruction"
    '
    'bbiRefreshJobInstruction
    '
    Me.bbiRefreshJobInstruction.Caption = "Refresh Job Instruction"
    Me.bbiRefreshJobInstruction.Id = 6
    Me.bbiRefreshJobInstruction.ImageOptions.Image = My.Resources.Resources.Refresh_16
    Me.bbiRefreshJobInstruction.Name = "bbiRefreshJobInstruction"
    '
    'bbiJobInstructionAddTemplate
    '
    Me.bbiJobInstructionAddTemplate.Caption = "Save as Template"
    Me.bbiJobInstructionAddTemplate.Id = 11
    Me.bbiJobInstructionAddTemplate.Name = "bbiJobInstructionAddTemplate"
    '
    'bbiJobInstructionLoadTemplate
    '
    Me.bbiJobInstructionLoadTemplate.Caption = "Load Template"
    Me.bbiJobInstructionLoadTemplate.Id = 12
    Me.bbiJobInstructionLoadTemplate.Name = "bbiJobInstructionLoadTemplate"
    '
    'Bar2
    '
    Me.Bar2.BarName = "Custom 4"
    Me.Bar2.DockCol = 0
    Me.Bar2.DockRow = 0
    Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
    Me.Bar2.FloatLocation = New System.Drawing.Point(150, 416)
    Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAddJobLabour), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEditJobLabour), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDeleteJobLabour), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefreshJobLabour, True)})
    Me.Bar2.OptionsBar.AllowQuickCustomization = False
    Me.Bar2.OptionsBar.DisableClose = True
    Me.Bar2.OptionsBar.DisableCustomization = True
    Me.Bar2.OptionsBar.DrawDragBorder = False
    Me.Bar2.OptionsBar.UseWholeRow = True
    Me.Bar2.Text = "Custom 4"
    '
    'bbiAddJobLabour
    '
    Me.bbiAddJobLabour.Caption = "Add"
    Me.bbiAddJobLabour.Id = 7
    Me.bbiAddJobLabour.ImageOptions.Image = My.Resources.Resources.Add_16
    Me.bbiAddJobLabour.Name = "bbiAddJobLabour"
    '
    'bbiEditJobLabour
    '
    Me.bbiEditJobLabour.Caption = "Edit"
    Me.bbiEditJobLabour.Id = 8
    Me.bbiEditJobLabour.ImageOptions.Image = My.Resources.Resources.Edit_16px
    Me.bbiEditJobLabour.Name = "bbiEditJobLabour"
    '
    'bbiDeleteJobLabour
    '
    Me.bbiDeleteJobLabour.Caption = "Delete"
    Me.bbiDeleteJobLabour.Id = 9
    Me.bbiDeleteJobLabour.ImageOptions.Image = My.Resources.Resources.Delete_16px
    Me.bbiDeleteJobLabour.Name = "bbiDeleteJobLabour"
    '
    'bbiRefreshJobLabour
    '
    Me.bbiRefreshJobLabour.Caption = "Refresh"
    Me.bbiRefreshJobLabour.Id = 10
    Me.bbiRefreshJobLabour.ImageOptions.Image = My.Resources.Resources.Refresh_16
    Me.bbiRefreshJobLabour.Name = "bbiRefreshJobLabour"
    '
    'Bar3
    '
    Me.Bar3.BarName = "Custom 5"
    Me.Bar3.DockCol = 0
    Me.Bar3.DockRow = 0
    Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
    Me.Bar3.FloatLocation = New System.Drawing.Point(57, 406)
    Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAddJobInventory), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEditJobInventory), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDeleteJobInventory), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefreshJobInventorys, True)})
    Me.Bar3.OptionsBar.AllowQuickCustomization = False
    Me.Bar3.OptionsBar.DisableClose = True
    Me.Bar3.OptionsBar.DisableCustomization = True
    Me.Bar3.OptionsBar.DrawDragBorder = False
    Me.Bar3.OptionsBar.UseWholeRow = True
    Me.Bar3.Text = "Custom 5"
    '
    'bbiAddJobInventory
    '
    Me.bbiAddJobInventory.Caption = "Add"
    Me.bbiAddJobInventory.Id = 13
    Me.bbiAddJobInventory.ImageOptions.Image = My.Resources.Resources.Add_16
    Me.bbiAddJobInventory.Name = "bbiAddJobInventory"
    '
    'bbiEditJobInventory
    '
    Me.bbiEditJobInventory.Caption = "Edit"
    Me.bbiEditJobInventory.Id = 14
    Me.bbiEditJobInventory.ImageOptions.Image = My.Resources.Resources.Edit_16px
    Me.bbiEditJobInventory.Name = "bbiEditJobInventory"
    '
    'bbiDeleteJobInventory
    '
    Me.bbiDeleteJobInventory.Caption = "Delete"
    Me.bbiDeleteJobInventory.Id = 15
    Me.bbiDeleteJobInventory.ImageOptions.Image = My.Resources.Resources.Delete_16px
    Me.bbiDeleteJobInventory.Name = "bbiDeleteJobInventory"
    '
    'bbiRefreshJobInventorys
    '
    Me.bbiRefreshJobInventorys.Caption = "Refresh"
    Me.bbiRefreshJobInventorys.Id = 16
    Me.bbiRefreshJobInventorys.ImageOptions.Image = My.Resources.Resources.Refresh_16
    Me.bbiRefreshJobInventorys.Name = "bbiRefreshJobInventorys"
    '
    'Bar4
    '
    Me.Bar4.BarName = "Custom 6"
    Me.Bar4.DockCol = 0
    Me.Bar4.DockRow = 0
    Me.Bar4.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
    Me.Bar4.FloatLocation = New System.Drawing.Point(102, 414)
    Me.Bar4.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAddNote), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEditNote), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDeleteNote), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiRefreshNotes, True)})
    Me.Bar4.OptionsBar.AllowQuickCustomization = False
    Me.Bar4.OptionsBar.DisableClose = True
    Me.Bar4.OptionsBar.DisableCustomization = True
    Me.Bar4.OptionsBar.DrawDragBorder = False
    Me.Bar4.OptionsBar.UseWholeRow = True
    Me.Bar4.Text = "Custom 6"
    '
    'bbiAddNote
    '
    Me.bbiAddNote.Caption = "Add"
    Me.bbiAddNote.Id = 17
    Me.bbiAddNote.ImageOptions.Image = My.Resources.Resources.Add_16
    Me.bbiAddNote.Name = "bbiAddNote"
    '
    'bbiEditNote
    '
    Me.bbiEditNote.Caption = "Edit"
    Me.bbiEditNote.Id = 18
    Me.bbiEditNote.ImageOptions.Image = My.Resources.Resources.Edit_16px
    Me.bbiEditNote.Name = "bbiEditNote"
    '
    'bbiDeleteNote
    '
    Me.bbiDeleteNote.Caption = "Delete"
    Me.bbiDeleteNote.Id = 19
    Me.bbiDeleteNote.ImageOptions.Image = My.Resources.Resources.Delete_16px
    Me.bbiDeleteNote.Name = "bbiDeleteNote"
    '
    'bbiRefreshNotes
    '
    Me.bbiRefreshNotes.Caption = "Refresh"
    Me.bbiRefreshNotes.Id = 20
    Me.bbiRefreshNotes.ImageOptions.Image = My.Resources.Resources.Refresh_16
    Me.bbiRefreshNotes.Name = "bbiRefreshNotes"
    '
    'barDockControlTop
    '
    Me.barDockControlTop.CausesValidation = False
    Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
    Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
    Me.barDockControlTop.Manager = Me.BarManager1
    Me.barDockControlTop.Size = New System.Drawing.Size(1114, 0)
    '
    'barDockControlBottom
    '
    Me.barDockControlBottom.CausesValidation = False
    Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.barDockControlBottom.Location = New System.Drawing.Point(0, 384)
    Me.barDockControlBottom.Manager = Me.BarManager1
    Me.barDockControlBottom.Size = New System.Drawing.Size(1114, 0)
    '
    'barDockControlLeft
    '
    Me.barDockControlLeft.CausesValidation = False
    Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
    Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
    Me.barDockControlLeft.Manager = Me.BarManager1
    Me.barDockControlLeft.Size = New System.Drawing.Size(0, 384)
    '
    'BarDockControl1
    '
    Me.BarDockControl1.CausesValidation = False
    Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Right
    Me.BarDockControl1.Location = New System.Drawing.Point(1114, 0)
    Me.BarDockControl1.Manager = Me.BarManager1
    Me.BarDockControl1.Size = New System.Drawing.Size(0, 384)
    '
    'StandaloneBarDockControl5
    '
    Me.StandaloneBarDockControl5.CausesValidation = False
    Me.StandaloneBarDockControl5.Dock = System.Windows.Forms.DockStyle.Top
    Me.StandaloneBarDockControl5.Location = New System.Drawing.Point(2, 21)
    Me.StandaloneBarDockControl5.Manager = Me.BarManager1
    Me.StandaloneBarDockControl5.Name = "StandaloneBarDockControl5"
    Me.StandaloneBarDockControl5.Size = New System.Drawing.Size(929, 28)
    Me.StandaloneBarDockControl5.Text = "StandaloneBarDockControl1"
    '
    'StandaloneBarDockControl6
    '
    Me.StandaloneBarDockControl6.CausesValidation = False
    Me.StandaloneBarDockControl6.Dock = System.Windows.Forms.DockStyle.Top
    Me.StandaloneBarDockControl6.Location = New System.Drawing.Point(2, 21)
    Me.StandaloneBarDockControl6.Manager = Me.BarManager1
    Me.StandaloneBarDockControl6.Name = "StandaloneBarDockControl6"
    Me.StandaloneBarDockControl6.Size = New System.Drawing.Size(929, 28)
    Me.StandaloneBarDockControl6.Text = "StandaloneBarDockControl2"
    '
    'StandaloneBarDockControl7
    '
    Me.StandaloneBarDockControl7.CausesValidation = False
    Me.StandaloneBarDockControl7.Dock = System.Windows.Forms.DockStyle.Top
    Me.StandaloneBarDockControl7.Location = New System.Drawing.Point(2, 21)
    Me.StandaloneBarDockControl7.Manager = Me.BarManager1
    Me.StandaloneBarDockControl7.Name = "StandaloneBarDockControl7"
    Me.StandaloneBarDockControl7.Size = New System.Drawing.Size(929, 28)
    Me.StandaloneBarDockControl7.Text = "StandaloneBarDockControl3"
    '
    'StandaloneBarDockControl8
    '
    Me.StandaloneBarDockControl8.CausesValidation = False
    Me.StandaloneBarDockControl8.Dock = System.Windows.Forms.DockStyle.Top
    Me.StandaloneBarDockControl8.Location = New System.Drawing.Point(2, 21)
    Me.StandaloneBarDockControl8.Manager = Me.BarManager1
    Me.StandaloneBarDockControl8.Name = "StandaloneBarDockControl8"
    Me.StandaloneBarDockControl8.Size = New System.Drawing.Size(929, 28)
    Me.StandaloneBarDockControl8.Text = "StandaloneBarDockControl4"
    '
    'bsiAddedBy
    '
    Me.bsiAddedBy.Id = 2
    Me.bsiAddedBy.Name = "bsiAddedBy"
    Me.bsiAddedBy.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
    '
    'LastUpdatedBarStaticItem
    '
    Me.LastUpdatedBarStaticItem.Id = 0
    Me.LastUpdatedBarStaticItem.Name = "LastUpdatedBarStaticItem"
    Me.LastUpdatedBarStaticItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
    '
    'barDockControlRight
    '
    Me.barDockControlRight.CausesValidation = False
    Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
    Me.barDockControlRight.Location = New System.Drawing.Point(1114, 0)
    Me.barDockControlRight.Manager = Nothing
    Me.barDockControlRight.Size = New System.Drawing.Size(0, 384)
    '
    'ctrJobDetail
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.tabcJobDetails)
    Me.Controls.Add(Me.barDockControlRight)
    Me.Controls.Add(Me.barDockControlLeft)
    Me.Controls.Add(Me.BarDockControl1)
    Me.Controls.Add(Me.barDockControlBottom)
    Me.Controls.Add(Me.barDockControlTop)
    Me.Name = "ctrJobDetail"
    Me.Size = New System.Drawing.Size(1114, 384)
    CType(Me.tabcJobDetails, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tabcJobDetails.ResumeLayout(False)
    Me.tabpDetails.ResumeLayout(False)
    CType(Me.pDetails, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pDetails.ResumeLayout(False)
    CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.LayoutControl1.ResumeLayout(False)
    CType(Me.imgList_PrestartImages, System.ComponentModel.ISupportInitialize).EndInit()
    Me.imgList_PrestartImages.ResumeLayout(False)
    CType(Me.spJobReading.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.mDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtCurrentReading.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtlEstimatedDuration.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtEstimatedDowntime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtActualDowntime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtActualDuration.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tabpInstructions.ResumeLayout(False)
    Me.tabpLabour.ResumeLayout(False)
    Me.tabpInventory.ResumeLayout(False)
    Me.tabpNotesJournal.ResumeLayout(False)
    Me.tabpAttachments.ResumeLayout(False)
    CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub

    Friend WithEvents tabcJobDetails As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabpDetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pDetails As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtCurrentReading As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAssignedTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtlEstimatedDuration As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtActualDuration As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtEstimatedDowntime As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtActualDowntime As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents mDescription As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents tabpInstructions As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabpLabour As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabpInventory As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabpNotesJournal As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabpAttachments As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents bbiAddJobInstruction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditJobInstruction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteJobInstruction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRefreshJobInstruction As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiJobInstructionAddTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiJobInstructionLoadTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents StandaloneBarDockControl5 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents bbiAddJobLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditJobLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteJobLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRefreshJobLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents StandaloneBarDockControl6 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents bbiAddJobInventory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditJobInventory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteJobInventory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRefreshJobInventorys As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents StandaloneBarDockControl7 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents Bar4 As DevExpress.XtraBars.Bar
    Friend WithEvents bbiAddNote As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditNote As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteNote As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRefreshNotes As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents StandaloneBarDockControl8 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents bsiAddedBy As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents LastUpdatedBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents FileAttachment1 As _365.Attachment.ctrFileAttachment
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents imgList_PrestartImages As DevExpress.XtraBars.Ribbon.GalleryControl
    Friend WithEvents GalleryControlClient1 As DevExpress.XtraBars.Ribbon.GalleryControlClient
    Friend WithEvents spJobReading As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctrJobNote1 As ctrJobNote
    Friend WithEvents ctrJobInventory1 As ctrJobInventory
    Friend WithEvents ctrJobLabour1 As ctrJobLabour
    Friend WithEvents ctrJobInstruction1 As ctrJobInstruction
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
End Class
