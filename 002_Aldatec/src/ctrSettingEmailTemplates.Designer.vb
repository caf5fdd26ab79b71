<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrSettingEmailTemplates
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Tabs = New DevExpress.XtraTab.XtraTabControl()
        Me.tabSupplierWorksheet = New DevExpress.XtraTab.XtraTabPage()
        CType(Me.Tabs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabs.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tabs
        '
        Me.Tabs.AppearancePage.Header.Options.UseFont = True
        Me.Tabs.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Tabs.AppearancePage.HeaderActive.Options.UseFont = True
        Me.Tabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabs.Location = New System.Drawing.Point(5, 5)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedTabPage = Me.tabSupplierWorksheet
        Me.Tabs.Size = New System.Drawing.Size(866, 485)
        Me.Tabs.TabIndex = 4
        Me.Tabs.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabSupplierWorksheet})
        '
        'tabSupplierWorksheet
        '
        Me.tabSupplierWorksheet.Name = "tabSupplierWorksheet"
        Me.tabSupplierWorksheet.Size = New System.Drawing.Size(862, 461)
        Me.tabSupplierWorksheet.Text = "Supplier Worksheet"
        '
        'ctrSettingEmailTemplates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Tabs)
        Me.Name = "ctrSettingEmailTemplates"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(876, 495)
        CType(Me.Tabs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tabs As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabSupplierWorksheet As DevExpress.XtraTab.XtraTabPage
End Class
