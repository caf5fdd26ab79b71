<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen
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
        Me.lblConnection = New DevExpress.XtraEditors.LabelControl()
        Me.cboConnection = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblClientID = New DevExpress.XtraEditors.LabelControl()
        Me.txtClientID = New DevExpress.XtraEditors.TextEdit()
        Me.lblConnectionString = New DevExpress.XtraEditors.LabelControl()
        Me.txtConnectionString = New DevExpress.XtraEditors.TextEdit()
        Me.btnNewConnection = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSaveConnection = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDeleteConnection = New DevExpress.XtraEditors.SimpleButton()
        Me.btnImportConfig = New DevExpress.XtraEditors.SimpleButton()
        Me.lblUsername = New DevExpress.XtraEditors.LabelControl()
        Me.txtUsername = New DevExpress.XtraEditors.TextEdit()
        Me.lblPassword = New DevExpress.XtraEditors.LabelControl()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.btnLogin = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.cboConnection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtClientID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtConnectionString.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblConnection
        '
        Me.lblConnection.Location = New System.Drawing.Point(20, 20)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(110, 20)
        Me.lblConnection.TabIndex = 0
        Me.lblConnection.Text = "Connection"
        '
        'cboConnection
        '
        Me.cboConnection.Location = New System.Drawing.Point(140, 18)
        Me.cboConnection.Name = "cboConnection"
        Me.cboConnection.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboConnection.Size = New System.Drawing.Size(300, 22)
        Me.cboConnection.TabIndex = 1
        Me.cboConnection.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'lblClientID
        '
        Me.lblClientID.Location = New System.Drawing.Point(20, 50)
        Me.lblClientID.Name = "lblClientID"
        Me.lblClientID.Size = New System.Drawing.Size(110, 20)
        Me.lblClientID.TabIndex = 2
        Me.lblClientID.Text = "Name"
        '
        'txtClientID
        '
        Me.txtClientID.Location = New System.Drawing.Point(140, 48)
        Me.txtClientID.Name = "txtClientID"
        Me.txtClientID.Size = New System.Drawing.Size(300, 22)
        Me.txtClientID.TabIndex = 3
        '
        'lblConnectionString
        '
        Me.lblConnectionString.Location = New System.Drawing.Point(20, 80)
        Me.lblConnectionString.Name = "lblConnectionString"
        Me.lblConnectionString.Size = New System.Drawing.Size(110, 20)
        Me.lblConnectionString.TabIndex = 4
        Me.lblConnectionString.Text = "Connection string"
        '
        'txtConnectionString
        '
        Me.txtConnectionString.Location = New System.Drawing.Point(140, 78)
        Me.txtConnectionString.Name = "txtConnectionString"
        Me.txtConnectionString.Size = New System.Drawing.Size(300, 22)
        Me.txtConnectionString.TabIndex = 5
        '
        'btnNewConnection
        '
        Me.btnNewConnection.Location = New System.Drawing.Point(140, 108)
        Me.btnNewConnection.Name = "btnNewConnection"
        Me.btnNewConnection.Size = New System.Drawing.Size(70, 24)
        Me.btnNewConnection.TabIndex = 6
        Me.btnNewConnection.Text = "New"
        '
        'btnSaveConnection
        '
        Me.btnSaveConnection.Location = New System.Drawing.Point(215, 108)
        Me.btnSaveConnection.Name = "btnSaveConnection"
        Me.btnSaveConnection.Size = New System.Drawing.Size(70, 24)
        Me.btnSaveConnection.TabIndex = 7
        Me.btnSaveConnection.Text = "Save"
        '
        'btnDeleteConnection
        '
        Me.btnDeleteConnection.Location = New System.Drawing.Point(290, 108)
        Me.btnDeleteConnection.Name = "btnDeleteConnection"
        Me.btnDeleteConnection.Size = New System.Drawing.Size(70, 24)
        Me.btnDeleteConnection.TabIndex = 8
        Me.btnDeleteConnection.Text = "Delete"
        '
        'btnImportConfig
        '
        Me.btnImportConfig.Location = New System.Drawing.Point(365, 108)
        Me.btnImportConfig.Name = "btnImportConfig"
        Me.btnImportConfig.Size = New System.Drawing.Size(75, 24)
        Me.btnImportConfig.TabIndex = 9
        Me.btnImportConfig.Text = "Import..."
        '
        'lblUsername
        '
        Me.lblUsername.Location = New System.Drawing.Point(20, 150)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(110, 20)
        Me.lblUsername.TabIndex = 10
        Me.lblUsername.Text = "User name"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(140, 148)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(300, 22)
        Me.txtUsername.TabIndex = 11
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(20, 180)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(110, 20)
        Me.lblPassword.TabIndex = 12
        Me.lblPassword.Text = "Password"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(140, 178)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(300, 22)
        Me.txtPassword.TabIndex = 13
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(285, 215)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(75, 26)
        Me.btnLogin.TabIndex = 14
        Me.btnLogin.Text = "Login"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(365, 215)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 26)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "Cancel"
        '
        'SplashScreen
        '
        Me.AcceptButton = Me.btnLogin
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(464, 260)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.lblUsername)
        Me.Controls.Add(Me.btnImportConfig)
        Me.Controls.Add(Me.btnDeleteConnection)
        Me.Controls.Add(Me.btnSaveConnection)
        Me.Controls.Add(Me.btnNewConnection)
        Me.Controls.Add(Me.txtConnectionString)
        Me.Controls.Add(Me.lblConnectionString)
        Me.Controls.Add(Me.txtClientID)
        Me.Controls.Add(Me.lblClientID)
        Me.Controls.Add(Me.cboConnection)
        Me.Controls.Add(Me.lblConnection)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Maintain - Login"
        CType(Me.cboConnection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtClientID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtConnectionString.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblConnection As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboConnection As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblClientID As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtClientID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblConnectionString As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtConnectionString As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnNewConnection As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSaveConnection As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDeleteConnection As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnImportConfig As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblUsername As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPassword As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnLogin As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
End Class
