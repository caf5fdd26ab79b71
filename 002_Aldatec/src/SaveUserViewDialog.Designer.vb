<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaveUserViewDialog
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
        Me.lblViewName = New DevExpress.XtraEditors.LabelControl()
        Me.txtViewName = New DevExpress.XtraEditors.TextEdit()
        Me.lstViews = New DevExpress.XtraEditors.ListBoxControl()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnApply = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.btnShare = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDefault = New DevExpress.XtraEditors.SimpleButton()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.txtViewName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstViews, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblViewName
        '
        Me.lblViewName.Location = New System.Drawing.Point(12, 15)
        Me.lblViewName.Name = "lblViewName"
        Me.lblViewName.Size = New System.Drawing.Size(70, 20)
        Me.lblViewName.TabIndex = 0
        Me.lblViewName.Text = "View name"
        '
        'txtViewName
        '
        Me.txtViewName.Location = New System.Drawing.Point(88, 12)
        Me.txtViewName.Name = "txtViewName"
        Me.txtViewName.Size = New System.Drawing.Size(200, 22)
        Me.txtViewName.TabIndex = 1
        '
        'lstViews
        '
        Me.lstViews.DisplayMember = "ViewName"
        Me.lstViews.Location = New System.Drawing.Point(12, 44)
        Me.lstViews.Name = "lstViews"
        Me.lstViews.Size = New System.Drawing.Size(276, 200)
        Me.lstViews.TabIndex = 2
        Me.lstViews.ValueMember = "UserViewId"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(298, 12)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 26)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "Save"
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(298, 46)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(90, 26)
        Me.btnApply.TabIndex = 4
        Me.btnApply.Text = "Apply"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(298, 80)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(90, 26)
        Me.btnDelete.TabIndex = 5
        Me.btnDelete.Text = "Delete"
        '
        'btnShare
        '
        Me.btnShare.Location = New System.Drawing.Point(298, 114)
        Me.btnShare.Name = "btnShare"
        Me.btnShare.Size = New System.Drawing.Size(90, 26)
        Me.btnShare.TabIndex = 6
        Me.btnShare.Text = "Share..."
        '
        'btnDefault
        '
        Me.btnDefault.Location = New System.Drawing.Point(298, 148)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(90, 26)
        Me.btnDefault.TabIndex = 7
        Me.btnDefault.Text = "Set Default"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(298, 182)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 26)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Close"
        '
        'SaveUserViewDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(400, 256)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDefault)
        Me.Controls.Add(Me.btnShare)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lstViews)
        Me.Controls.Add(Me.txtViewName)
        Me.Controls.Add(Me.lblViewName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SaveUserViewDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Views"
        CType(Me.txtViewName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstViews, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblViewName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtViewName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lstViews As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnApply As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnShare As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDefault As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
End Class
