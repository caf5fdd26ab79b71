<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ctrSettingTemplate
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.griWorksheet = New DevExpress.XtraGrid.GridControl()
        Me.vwTags = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.BaseGridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage11 = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl46 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdViewTagOffHire = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.BaseLabel55 = New DevExpress.XtraEditors.LabelControl()
        Me.txtWorksheetTemplate = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.griWorksheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwTags, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage11.SuspendLayout()
        CType(Me.PanelControl46, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl46.SuspendLayout()
        CType(Me.cmdViewTagOffHire.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWorksheetTemplate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'griWorksheet
        '
        Me.griWorksheet.Dock = System.Windows.Forms.DockStyle.Left
        Me.griWorksheet.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.griWorksheet.Location = New System.Drawing.Point(5, 5)
        Me.griWorksheet.MainView = Me.vwTags
        Me.griWorksheet.Name = "griWorksheet"
        Me.griWorksheet.Size = New System.Drawing.Size(185, 485)
        Me.griWorksheet.TabIndex = 14
        Me.griWorksheet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwTags})
        '
        'vwTags
        '
        Me.vwTags.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.BaseGridColumn12})
        Me.vwTags.GridControl = Me.griWorksheet
        Me.vwTags.Name = "vwTags"
        Me.vwTags.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwTags.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwTags.OptionsBehavior.Editable = False
        Me.vwTags.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.vwTags.OptionsSelection.EnableAppearanceHideSelection = False
        Me.vwTags.OptionsView.ShowColumnHeaders = False
        Me.vwTags.OptionsView.ShowGroupPanel = False
        Me.vwTags.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwTags.OptionsView.ShowIndicator = False
        Me.vwTags.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        '
        'BaseGridColumn12
        '
        Me.BaseGridColumn12.Caption = "Name"
        Me.BaseGridColumn12.FieldName = "Name"
        Me.BaseGridColumn12.Name = "BaseGridColumn12"
        Me.BaseGridColumn12.Visible = True
        Me.BaseGridColumn12.VisibleIndex = 0
        Me.BaseGridColumn12.Width = 247
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.XtraTabControl1.AppearancePage.HeaderActive.Options.UseFont = True
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(190, 45)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage11
        Me.XtraTabControl1.Size = New System.Drawing.Size(588, 445)
        Me.XtraTabControl1.TabIndex = 40
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage11})
        '
        'XtraTabPage11
        '
        Me.XtraTabPage11.Controls.Add(Me.PanelControl46)
        Me.XtraTabPage11.Name = "XtraTabPage11"
        Me.XtraTabPage11.Size = New System.Drawing.Size(586, 414)
        Me.XtraTabPage11.Text = "Worksheet"
        '
        'PanelControl46
        '
        Me.PanelControl46.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl46.Controls.Add(Me.cmdViewTagOffHire)
        Me.PanelControl46.Controls.Add(Me.BaseLabel55)
        Me.PanelControl46.Controls.Add(Me.txtWorksheetTemplate)
        Me.PanelControl46.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl46.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl46.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl46.Name = "PanelControl46"
        Me.PanelControl46.Size = New System.Drawing.Size(586, 60)
        Me.PanelControl46.TabIndex = 38
        '
        'cmdViewTagOffHire
        '
        Me.cmdViewTagOffHire.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdViewTagOffHire.EditValue = "View Tags"
        Me.cmdViewTagOffHire.Location = New System.Drawing.Point(365, 1)
        Me.cmdViewTagOffHire.Name = "cmdViewTagOffHire"
        Me.cmdViewTagOffHire.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.cmdViewTagOffHire.Properties.Appearance.Options.UseBackColor = True
        Me.cmdViewTagOffHire.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.cmdViewTagOffHire.Size = New System.Drawing.Size(66, 28)
        Me.cmdViewTagOffHire.TabIndex = 16
        '
        'BaseLabel55
        '
        Me.BaseLabel55.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.BaseLabel55.Appearance.Options.UseFont = True
        Me.BaseLabel55.Location = New System.Drawing.Point(5, 3)
        Me.BaseLabel55.Name = "BaseLabel55"
        Me.BaseLabel55.Size = New System.Drawing.Size(122, 13)
        Me.BaseLabel55.TabIndex = 11
        Me.BaseLabel55.Text = "Worksheet Template:"
        '
        'txtWorksheetTemplate
        '
        Me.txtWorksheetTemplate.Location = New System.Drawing.Point(5, 27)
        Me.txtWorksheetTemplate.Name = "txtWorksheetTemplate"
        EditorButtonImageOptions3.Image = My.Resources.View_16px
        Me.txtWorksheetTemplate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", 20, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "Select template", "0", Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", 30, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "Clear selected template", "1", Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", 30, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "Open selected template", "2", Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtWorksheetTemplate.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.txtWorksheetTemplate.Size = New System.Drawing.Size(426, 28)
        Me.txtWorksheetTemplate.TabIndex = 10
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Options.UseTextOptions = True
        Me.LabelControl26.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl26.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl26.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl26.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl26.Location = New System.Drawing.Point(190, 5)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Padding = New System.Windows.Forms.Padding(5, 2, 0, 0)
        Me.LabelControl26.Size = New System.Drawing.Size(588, 40)
        Me.LabelControl26.TabIndex = 41
        Me.LabelControl26.Text = "Create a template for any off hire emails by using any of the Tags on the left an" &
    "d free-form text." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(To add a Tag simply drag from the list and drop into the Messa" &
    "ge)"
        '
        'ctrSettingTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.LabelControl26)
        Me.Controls.Add(Me.griWorksheet)
        Me.Name = "ctrSettingTemplate"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(783, 495)
        CType(Me.griWorksheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwTags, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage11.ResumeLayout(False)
        CType(Me.PanelControl46, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl46.ResumeLayout(False)
        Me.PanelControl46.PerformLayout()
        CType(Me.cmdViewTagOffHire.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWorksheetTemplate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents griWorksheet As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwTags As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage11 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl46 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdViewTagOffHire As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents BaseLabel55 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtWorksheetTemplate As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BaseGridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
End Class
