<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportsCenter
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.gcReports = New DevExpress.XtraGrid.GridControl()
        Me.gvReports = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colReportGroupName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReportVisualName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grpParameters = New DevExpress.XtraEditors.GroupControl()
        Me.lblFrom = New DevExpress.XtraEditors.LabelControl()
        Me.dteFrom = New DevExpress.XtraEditors.DateEdit()
        Me.lblTo = New DevExpress.XtraEditors.LabelControl()
        Me.dteTo = New DevExpress.XtraEditors.DateEdit()
        Me.lblMonth = New DevExpress.XtraEditors.LabelControl()
        Me.dteMonth = New DevExpress.XtraEditors.DateEdit()
        Me.lblJobType = New DevExpress.XtraEditors.LabelControl()
        Me.lueJobType = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblAssetType = New DevExpress.XtraEditors.LabelControl()
        Me.lueAssetType = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblAssets = New DevExpress.XtraEditors.LabelControl()
        Me.txtAssets = New DevExpress.XtraEditors.TextEdit()
        Me.chkDetailed = New DevExpress.XtraEditors.CheckEdit()
        Me.btnPreview = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExport = New DevExpress.XtraEditors.SimpleButton()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.grpParameters.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcReports
        '
        Me.gcReports.Location = New System.Drawing.Point(8, 8)
        Me.gcReports.MainView = Me.gvReports
        Me.gcReports.Name = "gcReports"
        Me.gcReports.Size = New System.Drawing.Size(520, 420)
        Me.gcReports.TabIndex = 0
        Me.gcReports.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvReports})
        '
        'gvReports
        '
        Me.gvReports.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colReportGroupName, Me.colReportVisualName, Me.colDescription})
        Me.gvReports.GridControl = Me.gcReports
        Me.gvReports.Name = "gvReports"
        Me.gvReports.OptionsBehavior.Editable = False
        Me.gvReports.OptionsView.ShowGroupPanel = False
        '
        'colReportGroupName
        '
        Me.colReportGroupName.Caption = "Group"
        Me.colReportGroupName.FieldName = "ReportGroupName"
        Me.colReportGroupName.Name = "colReportGroupName"
        Me.colReportGroupName.Visible = True
        Me.colReportGroupName.VisibleIndex = 0
        Me.colReportGroupName.Width = 100
        '
        'colReportVisualName
        '
        Me.colReportVisualName.Caption = "Report"
        Me.colReportVisualName.FieldName = "ReportVisualName"
        Me.colReportVisualName.Name = "colReportVisualName"
        Me.colReportVisualName.Visible = True
        Me.colReportVisualName.VisibleIndex = 1
        Me.colReportVisualName.Width = 170
        '
        'colDescription
        '
        Me.colDescription.Caption = "Description"
        Me.colDescription.FieldName = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.Visible = True
        Me.colDescription.VisibleIndex = 2
        Me.colDescription.Width = 230
        '
        'grpParameters
        '
        Me.grpParameters.Controls.Add(Me.lblFrom)
        Me.grpParameters.Controls.Add(Me.dteFrom)
        Me.grpParameters.Controls.Add(Me.lblTo)
        Me.grpParameters.Controls.Add(Me.dteTo)
        Me.grpParameters.Controls.Add(Me.lblMonth)
        Me.grpParameters.Controls.Add(Me.dteMonth)
        Me.grpParameters.Controls.Add(Me.lblJobType)
        Me.grpParameters.Controls.Add(Me.lueJobType)
        Me.grpParameters.Controls.Add(Me.lblAssetType)
        Me.grpParameters.Controls.Add(Me.lueAssetType)
        Me.grpParameters.Controls.Add(Me.lblAssets)
        Me.grpParameters.Controls.Add(Me.txtAssets)
        Me.grpParameters.Controls.Add(Me.chkDetailed)
        Me.grpParameters.Location = New System.Drawing.Point(536, 8)
        Me.grpParameters.Name = "grpParameters"
        Me.grpParameters.Size = New System.Drawing.Size(280, 250)
        Me.grpParameters.TabIndex = 1
        Me.grpParameters.Text = "Parameters"
        '
        'lblFrom
        '
        Me.lblFrom.Location = New System.Drawing.Point(10, 32)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Text = "From"
        '
        'dteFrom
        '
        Me.dteFrom.Location = New System.Drawing.Point(100, 28)
        Me.dteFrom.Name = "dteFrom"
        Me.dteFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteFrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteFrom.Size = New System.Drawing.Size(170, 20)
        Me.dteFrom.TabIndex = 0
        Me.dteFrom.Tag = "from"
        '
        'lblTo
        '
        Me.lblTo.Location = New System.Drawing.Point(10, 60)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Text = "To"
        '
        'dteTo
        '
        Me.dteTo.Location = New System.Drawing.Point(100, 56)
        Me.dteTo.Name = "dteTo"
        Me.dteTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteTo.Size = New System.Drawing.Size(170, 20)
        Me.dteTo.TabIndex = 1
        Me.dteTo.Tag = "to"
        '
        'lblMonth
        '
        Me.lblMonth.Location = New System.Drawing.Point(10, 88)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Text = "Month"
        '
        'dteMonth
        '
        Me.dteMonth.Location = New System.Drawing.Point(100, 84)
        Me.dteMonth.Name = "dteMonth"
        Me.dteMonth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteMonth.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteMonth.Size = New System.Drawing.Size(170, 20)
        Me.dteMonth.TabIndex = 2
        Me.dteMonth.Tag = "month"
        '
        'lblJobType
        '
        Me.lblJobType.Location = New System.Drawing.Point(10, 116)
        Me.lblJobType.Name = "lblJobType"
        Me.lblJobType.Text = "Job Type"
        '
        'lueJobType
        '
        Me.lueJobType.Location = New System.Drawing.Point(100, 112)
        Me.lueJobType.Name = "lueJobType"
        Me.lueJobType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueJobType.Properties.DisplayMember = "TypeDescription"
        Me.lueJobType.Properties.ValueMember = "JobTypeID"
        Me.lueJobType.Properties.NullText = "(all)"
        Me.lueJobType.Size = New System.Drawing.Size(170, 20)
        Me.lueJobType.TabIndex = 3
        Me.lueJobType.Tag = "jobtype"
        '
        'lblAssetType
        '
        Me.lblAssetType.Location = New System.Drawing.Point(10, 144)
        Me.lblAssetType.Name = "lblAssetType"
        Me.lblAssetType.Text = "Asset Type"
        '
        'lueAssetType
        '
        Me.lueAssetType.Location = New System.Drawing.Point(100, 140)
        Me.lueAssetType.Name = "lueAssetType"
        Me.lueAssetType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueAssetType.Properties.DisplayMember = "MachineName"
        Me.lueAssetType.Properties.ValueMember = "MachineID"
        Me.lueAssetType.Properties.NullText = "(all)"
        Me.lueAssetType.Size = New System.Drawing.Size(170, 20)
        Me.lueAssetType.TabIndex = 4
        Me.lueAssetType.Tag = "assettype"
        '
        'lblAssets
        '
        Me.lblAssets.Location = New System.Drawing.Point(10, 172)
        Me.lblAssets.Name = "lblAssets"
        Me.lblAssets.Text = "Asset IDs"
        '
        'txtAssets
        '
        Me.txtAssets.Location = New System.Drawing.Point(100, 168)
        Me.txtAssets.Name = "txtAssets"
        Me.txtAssets.Size = New System.Drawing.Size(170, 20)
        Me.txtAssets.TabIndex = 5
        Me.txtAssets.Tag = "assets"
        '
        'chkDetailed
        '
        Me.chkDetailed.Location = New System.Drawing.Point(98, 198)
        Me.chkDetailed.Name = "chkDetailed"
        Me.chkDetailed.Properties.Caption = "Detailed"
        Me.chkDetailed.Size = New System.Drawing.Size(170, 20)
        Me.chkDetailed.TabIndex = 6
        Me.chkDetailed.Tag = "detailed"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(536, 270)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(280, 30)
        Me.btnPreview.TabIndex = 2
        Me.btnPreview.Text = "Pre&view"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(536, 306)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(280, 30)
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "&Print"
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(536, 342)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(280, 30)
        Me.btnExport.TabIndex = 4
        Me.btnExport.Text = "&Export to PDF"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(536, 398)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(280, 30)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "&Close"
        '
        'ReportsCenter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(824, 436)
        Me.Controls.Add(Me.gcReports)
        Me.Controls.Add(Me.grpParameters)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "ReportsCenter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reports Center"
        Me.grpParameters.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcReports As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvReports As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colReportGroupName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReportVisualName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grpParameters As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblFrom As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dteFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dteTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblMonth As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dteMonth As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblJobType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lueJobType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblAssetType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lueAssetType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblAssets As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAssets As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkDetailed As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnPreview As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
End Class
