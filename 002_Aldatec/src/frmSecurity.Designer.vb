<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSecurity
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
        Me.tabSecurity = New DevExpress.XtraTab.XtraTabControl()
        Me.pageUsers = New DevExpress.XtraTab.XtraTabPage()
        Me.ctrUsers = New ctrSecurityUser()
        Me.pageGroups = New DevExpress.XtraTab.XtraTabPage()
        Me.ctrGroups = New ctrSecurityGroup()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdFunctionAreas = New DevExpress.XtraEditors.SimpleButton()
        Me.tabSecurity.SuspendLayout()
        Me.pageUsers.SuspendLayout()
        Me.pageGroups.SuspendLayout()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabSecurity
        '
        Me.tabSecurity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabSecurity.Name = "tabSecurity"
        Me.tabSecurity.SelectedTabPage = Me.pageUsers
        Me.tabSecurity.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageUsers, Me.pageGroups})
        '
        'pageUsers
        '
        Me.pageUsers.Controls.Add(Me.ctrUsers)
        Me.pageUsers.Name = "pageUsers"
        Me.pageUsers.Text = "Users"
        '
        'ctrUsers
        '
        Me.ctrUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrUsers.Name = "ctrUsers"
        '
        'pageGroups
        '
        Me.pageGroups.Controls.Add(Me.ctrGroups)
        Me.pageGroups.Name = "pageGroups"
        Me.pageGroups.Text = "Groups"
        '
        'ctrGroups
        '
        Me.ctrGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrGroups.Name = "ctrGroups"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cmdFunctionAreas)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(800, 40)
        '
        'cmdFunctionAreas
        '
        Me.cmdFunctionAreas.Location = New System.Drawing.Point(8, 8)
        Me.cmdFunctionAreas.Name = "cmdFunctionAreas"
        Me.cmdFunctionAreas.Size = New System.Drawing.Size(120, 25)
        Me.cmdFunctionAreas.Text = "Function Areas"
        '
        'frmSecurity
        '
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.tabSecurity)
        Me.Controls.Add(Me.PanelControl1)
        Me.Name = "frmSecurity"
        Me.Text = "Security"
        Me.tabSecurity.ResumeLayout(False)
        Me.pageUsers.ResumeLayout(False)
        Me.pageGroups.ResumeLayout(False)
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tabSecurity As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageUsers As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ctrUsers As ctrSecurityUser
    Friend WithEvents pageGroups As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ctrGroups As ctrSecurityGroup
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdFunctionAreas As DevExpress.XtraEditors.SimpleButton
End Class
