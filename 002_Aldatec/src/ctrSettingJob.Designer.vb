<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrSettingJob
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
        Me.chkDefaultNextDay = New DevExpress.XtraEditors.CheckEdit()
        Me.cboFindMethod = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboSearchFindMethod = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.BaseLabel25 = New Allocate365.Library.BaseLabel(Me.components)
        Me.BaseLabel18 = New Allocate365.Library.BaseLabel(Me.components)
        CType(Me.chkDefaultNextDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboFindMethod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSearchFindMethod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkDefaultNextDay
        '
        Me.chkDefaultNextDay.Location = New System.Drawing.Point(17, 15)
        Me.chkDefaultNextDay.Name = "chkDefaultNextDay"
        Me.chkDefaultNextDay.Properties.Caption = "Default Next Day"
        Me.chkDefaultNextDay.Size = New System.Drawing.Size(188, 22)
        Me.chkDefaultNextDay.TabIndex = 0
        '
        'cboFindMethod
        '
        Me.cboFindMethod.Location = New System.Drawing.Point(143, 52)
        Me.cboFindMethod.Name = "cboFindMethod"
        Me.cboFindMethod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboFindMethod.Properties.Items.AddRange(New Object() {"Contains", "Begins with"})
        Me.cboFindMethod.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboFindMethod.Size = New System.Drawing.Size(145, 28)
        Me.cboFindMethod.TabIndex = 1
        '
        'cboSearchFindMethod
        '
        Me.cboSearchFindMethod.Location = New System.Drawing.Point(143, 93)
        Me.cboSearchFindMethod.Name = "cboSearchFindMethod"
        Me.cboSearchFindMethod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSearchFindMethod.Properties.Items.AddRange(New Object() {"Equals", "Begins with", "Ends with", "Contains"})
        Me.cboSearchFindMethod.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboSearchFindMethod.Size = New System.Drawing.Size(145, 28)
        Me.cboSearchFindMethod.TabIndex = 2
        '
        'BaseLabel25
        '
        Me.BaseLabel25.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BaseLabel25.Appearance.Options.UseFont = True
        Me.BaseLabel25.Location = New System.Drawing.Point(18, 97)
        Me.BaseLabel25.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.BaseLabel25.Name = "BaseLabel25"
        Me.BaseLabel25.Size = New System.Drawing.Size(111, 13)
        Me.BaseLabel25.TabIndex = 19
        Me.BaseLabel25.Text = "Search Find Method"
        '
        'BaseLabel18
        '
        Me.BaseLabel18.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BaseLabel18.Appearance.Options.UseFont = True
        Me.BaseLabel18.Location = New System.Drawing.Point(18, 56)
        Me.BaseLabel18.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.BaseLabel18.Name = "BaseLabel18"
        Me.BaseLabel18.Size = New System.Drawing.Size(95, 13)
        Me.BaseLabel18.TabIndex = 17
        Me.BaseLabel18.Text = "Grid Find Method"
        '
        'ctrSettingJob
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cboFindMethod)
        Me.Controls.Add(Me.cboSearchFindMethod)
        Me.Controls.Add(Me.BaseLabel25)
        Me.Controls.Add(Me.BaseLabel18)
        Me.Controls.Add(Me.chkDefaultNextDay)
        Me.Name = "ctrSettingJob"
        Me.Size = New System.Drawing.Size(453, 176)
        CType(Me.chkDefaultNextDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboFindMethod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSearchFindMethod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chkDefaultNextDay As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cboFindMethod As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboSearchFindMethod As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents BaseLabel25 As Allocate365.Library.BaseLabel
    Friend WithEvents BaseLabel18 As Allocate365.Library.BaseLabel
End Class
