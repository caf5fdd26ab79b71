<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSMSLog
    Inherits Allocate365.Library.BaseForm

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
        Me.btnClose = New Allocate365.Library.BaseButton(Me.components)
        Me.griSMSLog = New DevExpress.XtraGrid.GridControl()
        Me.vwSMS = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemMemoEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.lCustomer = New Allocate365.Library.BaseLabel(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdSearch = New Allocate365.Library.BaseButton(Me.components)
        Me.dtSentTo = New DevExpress.XtraEditors.DateEdit()
        Me.BaseLabel1 = New Allocate365.Library.BaseLabel(Me.components)
        Me.dSentFrom = New DevExpress.XtraEditors.DateEdit()
        CType(Me.griSMSLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vwSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.dtSentTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtSentTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dSentFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dSentFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(487, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "&Close"
        '
        'griSMSLog
        '
        Me.griSMSLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griSMSLog.Location = New System.Drawing.Point(0, 42)
        Me.griSMSLog.MainView = Me.vwSMS
        Me.griSMSLog.Name = "griSMSLog"
        Me.griSMSLog.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.RepositoryItemMemoEdit1})
        Me.griSMSLog.Size = New System.Drawing.Size(926, 373)
        Me.griSMSLog.TabIndex = 1
        Me.griSMSLog.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwSMS})
        '
        'vwSMS
        '
        Me.vwSMS.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn11})
        Me.vwSMS.GridControl = Me.griSMSLog
        Me.vwSMS.Name = "vwSMS"
        Me.vwSMS.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwSMS.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.vwSMS.OptionsBehavior.ReadOnly = True
        Me.vwSMS.OptionsCustomization.AllowRowSizing = True
        Me.vwSMS.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Job Id"
        Me.GridColumn1.FieldName = "jobid"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.FixedWidth = True
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 74
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Sent To"
        Me.GridColumn2.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn2.FieldName = "SentTo"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 119
        '
        'RepositoryItemMemoEdit1
        '
        Me.RepositoryItemMemoEdit1.Appearance.Options.UseTextOptions = True
        Me.RepositoryItemMemoEdit1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Sent Date"
        Me.GridColumn3.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn3.FieldName = "SentDate"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.FixedWidth = True
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 77
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Message"
        Me.GridColumn4.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn4.FieldName = "Message"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 4
        Me.GridColumn4.Width = 83
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Status"
        Me.GridColumn5.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn5.FieldName = "SMSSentStatus"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 5
        Me.GridColumn5.Width = 82
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Sent by"
        Me.GridColumn6.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn6.FieldName = "sentby"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 7
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Labourer"
        Me.GridColumn7.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn7.FieldName = "LabourerName"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 8
        Me.GridColumn7.Width = 79
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Supplier"
        Me.GridColumn8.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn8.FieldName = "SupplierName"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 9
        Me.GridColumn8.Width = 129
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Message Type"
        Me.GridColumn9.FieldName = "MsgType"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 6
        Me.GridColumn9.Width = 96
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Sent Time"
        Me.GridColumn11.DisplayFormat.FormatString = "HH:mm:ss"
        Me.GridColumn11.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn11.FieldName = "SentDate"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.FixedWidth = True
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 3
        Me.GridColumn11.Width = 74
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'lCustomer
        '
        Me.lCustomer.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCustomer.Appearance.Options.UseFont = True
        Me.lCustomer.Location = New System.Drawing.Point(9, 10)
        Me.lCustomer.Name = "lCustomer"
        Me.lCustomer.Size = New System.Drawing.Size(61, 13)
        Me.lCustomer.TabIndex = 8
        Me.lCustomer.Text = "Sent From:"
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.btnClose)
        Me.PanelControl1.Controls.Add(Me.cmdSearch)
        Me.PanelControl1.Controls.Add(Me.dtSentTo)
        Me.PanelControl1.Controls.Add(Me.BaseLabel1)
        Me.PanelControl1.Controls.Add(Me.dSentFrom)
        Me.PanelControl1.Controls.Add(Me.lCustomer)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(926, 42)
        Me.PanelControl1.TabIndex = 0
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(398, 6)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(76, 23)
        Me.cmdSearch.TabIndex = 2
        Me.cmdSearch.Text = "&Search"
        '
        'dtSentTo
        '
        Me.dtSentTo.EditValue = Nothing
        Me.dtSentTo.Location = New System.Drawing.Point(263, 8)
        Me.dtSentTo.Margin = New System.Windows.Forms.Padding(2)
        Me.dtSentTo.Name = "dtSentTo"
        Me.dtSentTo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.dtSentTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtSentTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtSentTo.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtSentTo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtSentTo.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtSentTo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtSentTo.Properties.MaskSettings.Set("mask", "dd/MM/yyyy")
        Me.dtSentTo.Size = New System.Drawing.Size(114, 20)
        Me.dtSentTo.TabIndex = 1
        '
        'BaseLabel1
        '
        Me.BaseLabel1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BaseLabel1.Appearance.Options.UseFont = True
        Me.BaseLabel1.Location = New System.Drawing.Point(204, 10)
        Me.BaseLabel1.Name = "BaseLabel1"
        Me.BaseLabel1.Size = New System.Drawing.Size(46, 13)
        Me.BaseLabel1.TabIndex = 10
        Me.BaseLabel1.Text = "Sent To:"
        '
        'dSentFrom
        '
        Me.dSentFrom.EditValue = Nothing
        Me.dSentFrom.Location = New System.Drawing.Point(79, 8)
        Me.dSentFrom.Margin = New System.Windows.Forms.Padding(2)
        Me.dSentFrom.Name = "dSentFrom"
        Me.dSentFrom.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.dSentFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dSentFrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dSentFrom.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dSentFrom.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dSentFrom.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dSentFrom.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dSentFrom.Properties.MaskSettings.Set("mask", "dd/MM/yyyy")
        Me.dSentFrom.Size = New System.Drawing.Size(114, 20)
        Me.dSentFrom.TabIndex = 0
        '
        'frmSMSLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(926, 415)
        Me.Controls.Add(Me.griSMSLog)
        Me.Controls.Add(Me.PanelControl1)
        Me.IconOptions.ShowIcon = False
        Me.Name = "frmSMSLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Communication Log"
        CType(Me.griSMSLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vwSMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.dtSentTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtSentTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dSentFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dSentFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents griSMSLog As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwSMS As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents lCustomer As Allocate365.Library.BaseLabel
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents dtSentTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents BaseLabel1 As Allocate365.Library.BaseLabel
    Friend WithEvents dSentFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cmdSearch As Allocate365.Library.BaseButton
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemMemoEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents btnClose As Allocate365.Library.BaseButton
End Class
