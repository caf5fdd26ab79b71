<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageUserSettings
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
        Me.lblLayout = New DevExpress.XtraEditors.LabelControl()
        Me.cboLayout = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblView = New DevExpress.XtraEditors.LabelControl()
        Me.cboView = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.cboLayout.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboView.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLayout
        '
        Me.lblLayout.Location = New System.Drawing.Point(20, 20)
        Me.lblLayout.Name = "lblLayout"
        Me.lblLayout.Size = New System.Drawing.Size(110, 20)
        Me.lblLayout.TabIndex = 0
        Me.lblLayout.Text = "Job layout"
        '
        'cboLayout
        '
        Me.cboLayout.Location = New System.Drawing.Point(140, 18)
        Me.cboLayout.Name = "cboLayout"
        Me.cboLayout.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboLayout.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboLayout.Size = New System.Drawing.Size(220, 22)
        Me.cboLayout.TabIndex = 1
        '
        'lblView
        '
        Me.lblView.Location = New System.Drawing.Point(20, 50)
        Me.lblView.Name = "lblView"
        Me.lblView.Size = New System.Drawing.Size(110, 20)
        Me.lblView.TabIndex = 2
        Me.lblView.Text = "Default view"
        '
        'cboView
        '
        Me.cboView.Location = New System.Drawing.Point(140, 48)
        Me.cboView.Name = "cboView"
        Me.cboView.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboView.Properties.DisplayMember = "ViewName"
        Me.cboView.Properties.ValueMember = "UserViewId"
        Me.cboView.Properties.NullText = ""
        Me.cboView.Properties.ShowHeader = False
        Me.cboView.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboView.Size = New System.Drawing.Size(220, 22)
        Me.cboView.TabIndex = 3
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(204, 90)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 26)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Save"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(285, 90)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 26)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        '
        'ManageUserSettings
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(384, 136)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.cboView)
        Me.Controls.Add(Me.lblView)
        Me.Controls.Add(Me.cboLayout)
        Me.Controls.Add(Me.lblLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ManageUserSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "My Preferences"
        CType(Me.cboLayout.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboView.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblLayout As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboLayout As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblView As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboView As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
End Class
