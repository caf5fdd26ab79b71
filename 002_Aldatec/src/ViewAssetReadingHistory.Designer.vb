<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewAssetReadingHistory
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
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.cmdDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.gcReading = New DevExpress.XtraGrid.GridControl()
        Me.gvReading = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colReadingID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReadingValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDateAdded = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colUserName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.gcReading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvReading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOk.Location = New System.Drawing.Point(210, 362)
        Me.btnOk.MinimumSize = New System.Drawing.Size(0, 30)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(195, 30)
        Me.btnOk.StyleController = Me.LayoutControl1
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "Close"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.cmdDelete)
        Me.LayoutControl1.Controls.Add(Me.gcReading)
        Me.LayoutControl1.Controls.Add(Me.btnOk)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(740, 220, 526, 557)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(417, 404)
        Me.LayoutControl1.TabIndex = 3
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdDelete.Location = New System.Drawing.Point(12, 362)
        Me.cmdDelete.MinimumSize = New System.Drawing.Size(0, 30)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(194, 30)
        Me.cmdDelete.StyleController = Me.LayoutControl1
        Me.cmdDelete.TabIndex = 4
        Me.cmdDelete.Text = "Remove Selected Rows"
        '
        'gcReading
        '
        Me.gcReading.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcReading.Location = New System.Drawing.Point(12, 28)
        Me.gcReading.MainView = Me.gvReading
        Me.gcReading.Name = "gcReading"
        Me.gcReading.Size = New System.Drawing.Size(393, 330)
        Me.gcReading.TabIndex = 0
        Me.gcReading.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvReading})
        '
        'gvReading
        '
        Me.gvReading.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colReadingID, Me.colReadingValue, Me.colDateAdded, Me.colUserName})
        Me.gvReading.GridControl = Me.gcReading
        Me.gvReading.Name = "gvReading"
        Me.gvReading.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvReading.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvReading.OptionsBehavior.Editable = False
        Me.gvReading.OptionsBehavior.ReadOnly = True
        Me.gvReading.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvReading.OptionsSelection.MultiSelect = True
        Me.gvReading.OptionsView.ShowGroupPanel = False
        Me.gvReading.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colDateAdded, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'colReadingID
        '
        Me.colReadingID.Caption = "ReadingID"
        Me.colReadingID.FieldName = "ReadingID"
        Me.colReadingID.Name = "colReadingID"
        '
        'colReadingValue
        '
        Me.colReadingValue.Caption = "Reading Value"
        Me.colReadingValue.FieldName = "ReadingValue"
        Me.colReadingValue.Name = "colReadingValue"
        Me.colReadingValue.Visible = True
        Me.colReadingValue.VisibleIndex = 0
        Me.colReadingValue.Width = 102
        '
        'colDateAdded
        '
        Me.colDateAdded.Caption = "Date/Time Taken"
        Me.colDateAdded.DisplayFormat.FormatString = "dd/MM/yyyy hh:mm tt"
        Me.colDateAdded.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDateAdded.FieldName = "DateAdded"
        Me.colDateAdded.Name = "colDateAdded"
        Me.colDateAdded.Visible = True
        Me.colDateAdded.VisibleIndex = 1
        Me.colDateAdded.Width = 109
        '
        'colUserName
        '
        Me.colUserName.Caption = "Entered By"
        Me.colUserName.FieldName = "UserName"
        Me.colUserName.Name = "colUserName"
        Me.colUserName.Visible = True
        Me.colUserName.VisibleIndex = 2
        Me.colUserName.Width = 115
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(417, 404)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.gcReading
        Me.LayoutControlItem1.CustomizationFormText = "History:"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(397, 350)
        Me.LayoutControlItem1.Text = "History:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(44, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.btnOk
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(198, 350)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(199, 34)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmdDelete
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 350)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(198, 34)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'ViewAssetReadingHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(417, 404)
        Me.Controls.Add(Me.LayoutControl1)
        Me.IconOptions.ShowIcon = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ViewAssetReadingHistory"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asset Reading History"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.gcReading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvReading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcReading As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvReading As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colReadingID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReadingValue As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateAdded As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colUserName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmdDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
End Class
