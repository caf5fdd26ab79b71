Imports Allocate365.Library


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrSettingEmailTemplates_SupplierWorksheet
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.txtContent = New DevExpress.XtraEditors.MemoEdit()
        Me.BaseLabel35 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl40 = New DevExpress.XtraEditors.PanelControl()
        Me.BaseLabel36 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSubject = New DevExpress.XtraEditors.TextEdit()
        Me.BaseLabel1 = New DevExpress.XtraEditors.LabelControl()
        Me.griWorksheet = New DevExpress.XtraGrid.GridControl()
        Me.vwSupplierRequest = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.BaseGridColumn9 = New Allocate365.Library.BaseGridColumn(Me.components)
        CType(Me.txtContent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl40, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl40.SuspendLayout()
        CType(Me.txtSubject.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.griWorksheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwSupplierRequest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtContent
        '
        Me.txtContent.AllowDrop = True
        Me.txtContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtContent.EditValue = ""
        Me.txtContent.Location = New System.Drawing.Point(190, 109)
        Me.txtContent.Name = "txtContent"
        Me.txtContent.Properties.Appearance.Options.UseFont = True
        Me.txtContent.Size = New System.Drawing.Size(656, 381)
        Me.txtContent.TabIndex = 1
        '
        'BaseLabel35
        '
        Me.BaseLabel35.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.BaseLabel35.Appearance.Options.UseFont = True
        Me.BaseLabel35.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.BaseLabel35.Dock = System.Windows.Forms.DockStyle.Top
        Me.BaseLabel35.Location = New System.Drawing.Point(190, 85)
        Me.BaseLabel35.Name = "BaseLabel35"
        Me.BaseLabel35.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.BaseLabel35.Size = New System.Drawing.Size(656, 24)
        Me.BaseLabel35.TabIndex = 0
        Me.BaseLabel35.Text = "Content:"
        '
        'PanelControl40
        '
        Me.PanelControl40.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl40.Controls.Add(Me.BaseLabel36)
        Me.PanelControl40.Controls.Add(Me.txtSubject)
        Me.PanelControl40.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl40.Location = New System.Drawing.Point(190, 49)
        Me.PanelControl40.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl40.Name = "PanelControl40"
        Me.PanelControl40.Size = New System.Drawing.Size(656, 36)
        Me.PanelControl40.TabIndex = 41
        '
        'BaseLabel36
        '
        Me.BaseLabel36.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.BaseLabel36.Appearance.Options.UseFont = True
        Me.BaseLabel36.Location = New System.Drawing.Point(5, 8)
        Me.BaseLabel36.Name = "BaseLabel36"
        Me.BaseLabel36.Size = New System.Drawing.Size(46, 13)
        Me.BaseLabel36.TabIndex = 19
        Me.BaseLabel36.Text = "Subject:"
        '
        'txtSubject
        '
        Me.txtSubject.AllowDrop = True
        Me.txtSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubject.Location = New System.Drawing.Point(58, 5)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Properties.Appearance.Options.UseFont = True
        Me.txtSubject.Properties.DisplayFormat.FormatString = "n1"
        Me.txtSubject.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSubject.Properties.MaxLength = 125
        Me.txtSubject.Size = New System.Drawing.Size(595, 20)
        Me.txtSubject.TabIndex = 0
        '
        'BaseLabel1
        '
        Me.BaseLabel1.Appearance.Options.UseFont = True
        Me.BaseLabel1.Appearance.Options.UseTextOptions = True
        Me.BaseLabel1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.BaseLabel1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.BaseLabel1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.BaseLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BaseLabel1.Location = New System.Drawing.Point(190, 5)
        Me.BaseLabel1.Name = "BaseLabel1"
        Me.BaseLabel1.Padding = New System.Windows.Forms.Padding(5, 2, 0, 0)
        Me.BaseLabel1.Size = New System.Drawing.Size(656, 44)
        Me.BaseLabel1.TabIndex = 5
        Me.BaseLabel1.Text = "Create a template for Supplier Worksheet by using any of the Tags on the left and" &
    " free-form text." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(To add a Tag simply drag from the list and drop into the Message)"
        '
        'griWorksheet
        '
        Me.griWorksheet.Dock = System.Windows.Forms.DockStyle.Left
        Me.griWorksheet.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.griWorksheet.Location = New System.Drawing.Point(5, 5)
        Me.griWorksheet.MainView = Me.vwSupplierRequest
        Me.griWorksheet.Name = "griWorksheet"
        Me.griWorksheet.Size = New System.Drawing.Size(185, 485)
        Me.griWorksheet.TabIndex = 3
        Me.griWorksheet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwSupplierRequest})
        '
        'vwSupplierRequest
        '
        Me.vwSupplierRequest.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.BaseGridColumn9})
        Me.vwSupplierRequest.GridControl = Me.griWorksheet
        Me.vwSupplierRequest.Name = "vwSupplierRequest"
        Me.vwSupplierRequest.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwSupplierRequest.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwSupplierRequest.OptionsBehavior.Editable = False
        Me.vwSupplierRequest.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.vwSupplierRequest.OptionsSelection.EnableAppearanceHideSelection = False
        Me.vwSupplierRequest.OptionsView.ShowColumnHeaders = False
        Me.vwSupplierRequest.OptionsView.ShowGroupPanel = False
        Me.vwSupplierRequest.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwSupplierRequest.OptionsView.ShowIndicator = False
        Me.vwSupplierRequest.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        '
        'BaseGridColumn9
        '
        Me.BaseGridColumn9.Caption = "Name"
        Me.BaseGridColumn9.FieldName = "Name"
        Me.BaseGridColumn9.Name = "BaseGridColumn9"
        Me.BaseGridColumn9.Visible = True
        Me.BaseGridColumn9.VisibleIndex = 0
        Me.BaseGridColumn9.Width = 247
        '
        'ctrSettingEmailTemplates_SupplierWorksheet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtContent)
        Me.Controls.Add(Me.BaseLabel35)
        Me.Controls.Add(Me.PanelControl40)
        Me.Controls.Add(Me.BaseLabel1)
        Me.Controls.Add(Me.griWorksheet)
        Me.Name = "ctrSettingEmailTemplates_SupplierWorksheet"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(851, 495)
        CType(Me.txtContent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl40, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl40.ResumeLayout(False)
        Me.PanelControl40.PerformLayout()
        CType(Me.txtSubject.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.griWorksheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwSupplierRequest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtContent As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents BaseLabel35 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl40 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents BaseLabel36 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSubject As DevExpress.XtraEditors.TextEdit
    Friend WithEvents griWorksheet As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwSupplierRequest As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BaseLabel1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BaseGridColumn9 As Allocate365.Library.BaseGridColumn

End Class
