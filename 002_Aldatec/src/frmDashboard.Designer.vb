<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDashboard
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
        Me.DocumentManager1 = New DevExpress.XtraBars.Docking2010.DocumentManager(Me.components)
        Me.WidgetView1 = New DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView(Me.components)
        Me.docTotal = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docWorkSpace = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docAlert = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docDueAlert = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docUrgent = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docNext7 = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docTotalOverdue = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docLowIneventory = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.StackGroup1 = New DevExpress.XtraBars.Docking2010.Views.Widget.StackGroup(Me.components)
        Me.StackGroup2 = New DevExpress.XtraBars.Docking2010.Views.Widget.StackGroup(Me.components)
        Me.StackGroup3 = New DevExpress.XtraBars.Docking2010.Views.Widget.StackGroup(Me.components)
        CType(Me.DocumentManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WidgetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docWorkSpace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docDueAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docUrgent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docNext7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docTotalOverdue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docLowIneventory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StackGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StackGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StackGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DocumentManager1
        '
        Me.DocumentManager1.ContainerControl = Me
        Me.DocumentManager1.ShowThumbnailsInTaskBar = DevExpress.Utils.DefaultBoolean.[False]
        Me.DocumentManager1.View = Me.WidgetView1
        Me.DocumentManager1.ViewCollection.AddRange(New DevExpress.XtraBars.Docking2010.Views.BaseView() {Me.WidgetView1})
        '
        'WidgetView1
        '
        Me.WidgetView1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WidgetView1.Appearance.Options.UseFont = True
        Me.WidgetView1.Appearance.Options.UseTextOptions = True
        Me.WidgetView1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.WidgetView1.AppearanceActiveDocumentCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WidgetView1.AppearanceActiveDocumentCaption.Options.UseFont = True
        Me.WidgetView1.AppearanceActiveDocumentCaption.Options.UseTextOptions = True
        Me.WidgetView1.AppearanceActiveDocumentCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.WidgetView1.AppearanceDocumentCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WidgetView1.AppearanceDocumentCaption.Options.UseFont = True
        Me.WidgetView1.AppearanceDocumentCaption.Options.UseTextOptions = True
        Me.WidgetView1.AppearanceDocumentCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.WidgetView1.DocumentProperties.AllowClose = False
        Me.WidgetView1.DocumentProperties.AllowMaximize = False
        Me.WidgetView1.Documents.AddRange(New DevExpress.XtraBars.Docking2010.Views.BaseDocument() {Me.docTotal, Me.docWorkSpace, Me.docAlert, Me.docDueAlert, Me.docUrgent, Me.docNext7, Me.docTotalOverdue, Me.docLowIneventory})
        Me.WidgetView1.RootContainer.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.WidgetView1.StackGroups.AddRange(New DevExpress.XtraBars.Docking2010.Views.Widget.StackGroup() {Me.StackGroup1, Me.StackGroup2, Me.StackGroup3})
        '
        'docTotal
        '
        Me.docTotal.Caption = "Total Jobs "
        Me.docTotal.ControlName = "Total Jobs"
        Me.docTotal.Height = 120
        Me.docTotal.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docTotal.Properties.AllowDock = DevExpress.Utils.DefaultBoolean.[True]
        Me.docTotal.Properties.AllowFloat = DevExpress.Utils.DefaultBoolean.[True]
        Me.docTotal.Properties.AllowMaximize = DevExpress.Utils.DefaultBoolean.[False]
        Me.docTotal.Properties.AllowResize = DevExpress.Utils.DefaultBoolean.[True]
        Me.docTotal.Tag = "0"
        Me.docTotal.Width = 418
        '
        'docWorkSpace
        '
        Me.docWorkSpace.Caption = ""
        Me.docWorkSpace.ControlName = "Workspaces"
        Me.docWorkSpace.Height = 480
        Me.docWorkSpace.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docWorkSpace.Width = 418
        '
        'docAlert
        '
        Me.docAlert.Caption = "Maintenance Alerts"
        Me.docAlert.ControlName = "docAlert"
        Me.docAlert.Height = 120
        Me.docAlert.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docAlert.Properties.AllowMaximize = DevExpress.Utils.DefaultBoolean.[False]
        Me.docAlert.Tag = "1"
        Me.docAlert.Width = 622
        '
        'docDueAlert
        '
        Me.docDueAlert.Caption = "Overdue Maintenance Alerts"
        Me.docDueAlert.ControlName = "docDueAlert"
        Me.docDueAlert.Height = 120
        Me.docDueAlert.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docDueAlert.Properties.AllowMaximize = DevExpress.Utils.DefaultBoolean.[False]
        Me.docDueAlert.Tag = "2"
        Me.docDueAlert.Width = 418
        '
        'docUrgent
        '
        Me.docUrgent.Caption = "Urgent Priority Jobs"
        Me.docUrgent.ControlName = "docUrgent"
        Me.docUrgent.Height = 120
        Me.docUrgent.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docUrgent.Properties.AllowMaximize = DevExpress.Utils.DefaultBoolean.[False]
        Me.docUrgent.Tag = "3"
        Me.docUrgent.Width = 418
        '
        'docNext7
        '
        Me.docNext7.Caption = "Next 7 Day Jobs"
        Me.docNext7.ControlName = "docNext7"
        Me.docNext7.Height = 120
        Me.docNext7.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docNext7.Properties.AllowMaximize = DevExpress.Utils.DefaultBoolean.[False]
        Me.docNext7.Tag = "4"
        Me.docNext7.Width = 418
        '
        'docTotalOverdue
        '
        Me.docTotalOverdue.Caption = "Total Overdue Jobs"
        Me.docTotalOverdue.ControlName = "docTotalOverdue"
        Me.docTotalOverdue.Height = 120
        Me.docTotalOverdue.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docTotalOverdue.Properties.AllowMaximize = DevExpress.Utils.DefaultBoolean.[False]
        Me.docTotalOverdue.Tag = "5"
        Me.docTotalOverdue.Width = 418
        '
        'docLowIneventory
        '
        Me.docLowIneventory.Caption = "Low Inventory Items"
        Me.docLowIneventory.ControlName = "docLowIneventory"
        Me.docLowIneventory.Height = 120
        Me.docLowIneventory.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docLowIneventory.Properties.AllowDock = DevExpress.Utils.DefaultBoolean.[True]
        Me.docLowIneventory.Properties.AllowFloat = DevExpress.Utils.DefaultBoolean.[False]
        Me.docLowIneventory.Properties.AllowMaximize = DevExpress.Utils.DefaultBoolean.[False]
        Me.docLowIneventory.Properties.AllowResize = DevExpress.Utils.DefaultBoolean.[True]
        Me.docLowIneventory.Tag = "6"
        Me.docLowIneventory.Width = 418
        '
        'StackGroup1
        '
        Me.StackGroup1.Items.AddRange(New DevExpress.XtraBars.Docking2010.Views.Widget.Document() {Me.docTotal, Me.docAlert, Me.docDueAlert, Me.docLowIneventory})
        '
        'StackGroup2
        '
        Me.StackGroup2.Items.AddRange(New DevExpress.XtraBars.Docking2010.Views.Widget.Document() {Me.docUrgent, Me.docTotalOverdue, Me.docNext7})
        '
        'StackGroup3
        '
        Me.StackGroup3.Items.AddRange(New DevExpress.XtraBars.Docking2010.Views.Widget.Document() {Me.docWorkSpace})
        '
        'frmDashboard
        '
        Me.Appearance.Options.UseTextOptions = True
        Me.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(831, 490)
        Me.IconOptions.ShowIcon = False
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "frmDashboard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Workspace"
        CType(Me.DocumentManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WidgetView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docWorkSpace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docDueAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docUrgent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docNext7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docTotalOverdue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docLowIneventory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StackGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StackGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StackGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DocumentManager1 As DevExpress.XtraBars.Docking2010.DocumentManager
    Friend WithEvents WidgetView1 As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView
    Friend WithEvents docTotal As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docWorkSpace As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docAlert As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docDueAlert As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docUrgent As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docNext7 As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docTotalOverdue As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docLowIneventory As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents StackGroup1 As DevExpress.XtraBars.Docking2010.Views.Widget.StackGroup
    Friend WithEvents StackGroup2 As DevExpress.XtraBars.Docking2010.Views.Widget.StackGroup
    Friend WithEvents StackGroup3 As DevExpress.XtraBars.Docking2010.Views.Widget.StackGroup
End Class
