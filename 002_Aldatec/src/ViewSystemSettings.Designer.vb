<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewSystemSettings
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
        Me.Tabs = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGeneral = New DevExpress.XtraTab.XtraTabPage()
        Me.ctrSettingGeneral1 = New ctrSettingGeneral()
        Me.pageJob = New DevExpress.XtraTab.XtraTabPage()
        Me.ctrSettingJob1 = New ctrSettingJob()
        Me.pageLocation = New DevExpress.XtraTab.XtraTabPage()
        Me.ctrSettingLocation1 = New ctrSettingLocation()
        Me.pageGPS = New DevExpress.XtraTab.XtraTabPage()
        Me.ctrSettingGPS1 = New ctrSettingGPS()
        Me.pageEmailTemplates = New DevExpress.XtraTab.XtraTabPage()
        Me.ctrSettingEmailTemplates1 = New ctrSettingEmailTemplates()
        Me.pageTemplate = New DevExpress.XtraTab.XtraTabPage()
        Me.ctrSettingTemplate1 = New ctrSettingTemplate()
        Me.pageIntegration = New DevExpress.XtraTab.XtraTabPage()
        Me.ctrSettingAllocateIntegration1 = New ctrSettingAllocateIntegration()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.Tabs.SuspendLayout()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tabs
        '
        Me.Tabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedTabPage = Me.pageGeneral
        Me.Tabs.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral, Me.pageJob, Me.pageLocation, Me.pageGPS, Me.pageEmailTemplates, Me.pageTemplate, Me.pageIntegration})
        '
        'pageGeneral
        '
        Me.pageGeneral.Controls.Add(Me.ctrSettingGeneral1)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Text = "General"
        Me.ctrSettingGeneral1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrSettingGeneral1.Name = "ctrSettingGeneral1"
        '
        'pageJob
        '
        Me.pageJob.Controls.Add(Me.ctrSettingJob1)
        Me.pageJob.Name = "pageJob"
        Me.pageJob.Text = "Job"
        Me.ctrSettingJob1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrSettingJob1.Name = "ctrSettingJob1"
        '
        'pageLocation
        '
        Me.pageLocation.Controls.Add(Me.ctrSettingLocation1)
        Me.pageLocation.Name = "pageLocation"
        Me.pageLocation.Text = "Location"
        Me.ctrSettingLocation1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrSettingLocation1.Name = "ctrSettingLocation1"
        '
        'pageGPS
        '
        Me.pageGPS.Controls.Add(Me.ctrSettingGPS1)
        Me.pageGPS.Name = "pageGPS"
        Me.pageGPS.Text = "GPS"
        Me.ctrSettingGPS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrSettingGPS1.Name = "ctrSettingGPS1"
        '
        'pageEmailTemplates
        '
        Me.pageEmailTemplates.Controls.Add(Me.ctrSettingEmailTemplates1)
        Me.pageEmailTemplates.Name = "pageEmailTemplates"
        Me.pageEmailTemplates.Text = "Email Templates"
        Me.ctrSettingEmailTemplates1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrSettingEmailTemplates1.Name = "ctrSettingEmailTemplates1"
        '
        'pageTemplate
        '
        Me.pageTemplate.Controls.Add(Me.ctrSettingTemplate1)
        Me.pageTemplate.Name = "pageTemplate"
        Me.pageTemplate.Text = "Worksheet Template"
        Me.ctrSettingTemplate1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrSettingTemplate1.Name = "ctrSettingTemplate1"
        '
        'pageIntegration
        '
        Me.pageIntegration.Controls.Add(Me.ctrSettingAllocateIntegration1)
        Me.pageIntegration.Name = "pageIntegration"
        Me.pageIntegration.Text = "Integration"
        Me.ctrSettingAllocateIntegration1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrSettingAllocateIntegration1.Name = "ctrSettingAllocateIntegration1"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cmdOK)
        Me.PanelControl1.Controls.Add(Me.cmdCancel)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(820, 40)
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(636, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(85, 25)
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(727, 8)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancel.Text = "Cancel"
        '
        'ViewSystemSettings
        '
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(820, 560)
        Me.Controls.Add(Me.Tabs)
        Me.Controls.Add(Me.PanelControl1)
        Me.Name = "ViewSystemSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "System Settings"
        Me.Tabs.ResumeLayout(False)
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Tabs As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageGeneral As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ctrSettingGeneral1 As ctrSettingGeneral
    Friend WithEvents pageJob As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ctrSettingJob1 As ctrSettingJob
    Friend WithEvents pageLocation As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ctrSettingLocation1 As ctrSettingLocation
    Friend WithEvents pageGPS As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ctrSettingGPS1 As ctrSettingGPS
    Friend WithEvents pageEmailTemplates As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ctrSettingEmailTemplates1 As ctrSettingEmailTemplates
    Friend WithEvents pageTemplate As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ctrSettingTemplate1 As ctrSettingTemplate
    Friend WithEvents pageIntegration As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ctrSettingAllocateIntegration1 As ctrSettingAllocateIntegration
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
End Class
