<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrSettingAllocateIntegration
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmdTestAllocate365 = New DevExpress.XtraEditors.SimpleButton()
        Me.chkConnect365 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAllocate365DBName = New DevExpress.XtraEditors.TextEdit()
        Me.DxErrorProvider1 = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(Aldatec.Library.WaitForm1), True, True, GetType(System.Windows.Forms.UserControl))
        CType(Me.chkConnect365.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAllocate365DBName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdTestAllocate365
        '
        Me.cmdTestAllocate365.Enabled = False
        Me.cmdTestAllocate365.Location = New System.Drawing.Point(123, 82)
        Me.cmdTestAllocate365.Name = "cmdTestAllocate365"
        Me.cmdTestAllocate365.Size = New System.Drawing.Size(134, 22)
        Me.cmdTestAllocate365.TabIndex = 17
        Me.cmdTestAllocate365.Text = "&Test Connection"
        '
        'chkConnect365
        '
        Me.chkConnect365.Location = New System.Drawing.Point(17, 15)
        Me.chkConnect365.Name = "chkConnect365"
        Me.chkConnect365.Properties.Caption = "Connected to SOLMETIA Allocate"
        Me.chkConnect365.Size = New System.Drawing.Size(188, 22)
        Me.chkConnect365.TabIndex = 16
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(19, 51)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(94, 13)
        Me.LabelControl5.TabIndex = 15
        Me.LabelControl5.Text = "Database Name:"
        '
        'txtAllocate365DBName
        '
        Me.txtAllocate365DBName.AllowDrop = True
        Me.txtAllocate365DBName.EditValue = ""
        Me.txtAllocate365DBName.Enabled = False
        Me.txtAllocate365DBName.Location = New System.Drawing.Point(123, 48)
        Me.txtAllocate365DBName.Name = "txtAllocate365DBName"
        Me.txtAllocate365DBName.Properties.MaxLength = 50
        Me.txtAllocate365DBName.Size = New System.Drawing.Size(239, 28)
        Me.txtAllocate365DBName.TabIndex = 14
        '
        'DxErrorProvider1
        '
        Me.DxErrorProvider1.ContainerControl = Me
        '
        'SplashScreenManager1
        '
        Me.SplashScreenManager1.ClosingDelay = 500
        '
        'ctrSettingAllocateIntegration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdTestAllocate365)
        Me.Controls.Add(Me.chkConnect365)
        Me.Controls.Add(Me.txtAllocate365DBName)
        Me.Controls.Add(Me.LabelControl5)
        Me.Name = "ctrSettingAllocateIntegration"
        Me.Size = New System.Drawing.Size(453, 125)
        CType(Me.chkConnect365.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAllocate365DBName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAllocate365DBName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkConnect365 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdTestAllocate365 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DxErrorProvider1 As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager

End Class
