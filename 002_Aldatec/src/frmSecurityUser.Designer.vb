<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSecurityUser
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
        Me.components = New System.ComponentModel.Container()
        Me.lblUserName = New DevExpress.XtraEditors.LabelControl()
        Me.txtUserName = New DevExpress.XtraEditors.TextEdit()
        Me.lblPassword = New DevExpress.XtraEditors.LabelControl()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.lblFullName = New DevExpress.XtraEditors.LabelControl()
        Me.txtFullName = New DevExpress.XtraEditors.TextEdit()
        Me.lblEmail = New DevExpress.XtraEditors.LabelControl()
        Me.txtEmail = New DevExpress.XtraEditors.TextEdit()
        Me.lblMobile = New DevExpress.XtraEditors.LabelControl()
        Me.txtMobile = New DevExpress.XtraEditors.TextEdit()
        Me.lblPosition = New DevExpress.XtraEditors.LabelControl()
        Me.txtPosition = New DevExpress.XtraEditors.TextEdit()
        Me.lblExtension = New DevExpress.XtraEditors.LabelControl()
        Me.txtExtension = New DevExpress.XtraEditors.TextEdit()
        Me.lblPrefix = New DevExpress.XtraEditors.LabelControl()
        Me.txtPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.chkAccountLocked = New DevExpress.XtraEditors.CheckEdit()
        Me.chkIsAdministrator = New DevExpress.XtraEditors.CheckEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.griUserGroup = New DevExpress.XtraGrid.GridControl()
        Me.viewGroup = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmdAddGroup = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRemoveGroup = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(12, 18)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Text = "User Name"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(100, 15)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(220, 20)
        Me.txtUserName.TabIndex = 0
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(12, 48)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Text = "Password"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(100, 45)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(220, 20)
        Me.txtPassword.TabIndex = 1
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'lblFullName
        '
        Me.lblFullName.Location = New System.Drawing.Point(12, 78)
        Me.lblFullName.Name = "lblFullName"
        Me.lblFullName.Text = "Full Name"
        '
        'txtFullName
        '
        Me.txtFullName.Location = New System.Drawing.Point(100, 75)
        Me.txtFullName.Name = "txtFullName"
        Me.txtFullName.Size = New System.Drawing.Size(220, 20)
        Me.txtFullName.TabIndex = 2
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(12, 108)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Text = "Email"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(100, 105)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(220, 20)
        Me.txtEmail.TabIndex = 3
        '
        'lblMobile
        '
        Me.lblMobile.Location = New System.Drawing.Point(12, 138)
        Me.lblMobile.Name = "lblMobile"
        Me.lblMobile.Text = "Mobile"
        '
        'txtMobile
        '
        Me.txtMobile.Location = New System.Drawing.Point(100, 135)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(220, 20)
        Me.txtMobile.TabIndex = 4
        '
        'lblPosition
        '
        Me.lblPosition.Location = New System.Drawing.Point(12, 168)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Text = "Position"
        '
        'txtPosition
        '
        Me.txtPosition.Location = New System.Drawing.Point(100, 165)
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.Size = New System.Drawing.Size(220, 20)
        Me.txtPosition.TabIndex = 5
        '
        'lblExtension
        '
        Me.lblExtension.Location = New System.Drawing.Point(12, 198)
        Me.lblExtension.Name = "lblExtension"
        Me.lblExtension.Text = "Extension"
        '
        'txtExtension
        '
        Me.txtExtension.Location = New System.Drawing.Point(100, 195)
        Me.txtExtension.Name = "txtExtension"
        Me.txtExtension.Size = New System.Drawing.Size(220, 20)
        Me.txtExtension.TabIndex = 6
        '
        'lblPrefix
        '
        Me.lblPrefix.Location = New System.Drawing.Point(12, 228)
        Me.lblPrefix.Name = "lblPrefix"
        Me.lblPrefix.Text = "Prefix"
        '
        'txtPrefix
        '
        Me.txtPrefix.Location = New System.Drawing.Point(100, 225)
        Me.txtPrefix.Name = "txtPrefix"
        Me.txtPrefix.Size = New System.Drawing.Size(220, 20)
        Me.txtPrefix.TabIndex = 7
        '
        'chkAccountLocked
        '
        Me.chkAccountLocked.Location = New System.Drawing.Point(98, 255)
        Me.chkAccountLocked.Name = "chkAccountLocked"
        Me.chkAccountLocked.Properties.Caption = "Account Locked"
        Me.chkAccountLocked.Size = New System.Drawing.Size(220, 19)
        Me.chkAccountLocked.TabIndex = 8
        '
        'chkIsAdministrator
        '
        Me.chkIsAdministrator.Location = New System.Drawing.Point(98, 280)
        Me.chkIsAdministrator.Name = "chkIsAdministrator"
        Me.chkIsAdministrator.Properties.Caption = "Administrator"
        Me.chkIsAdministrator.Size = New System.Drawing.Size(220, 19)
        Me.chkIsAdministrator.TabIndex = 9
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.griUserGroup)
        Me.GroupControl1.Controls.Add(Me.cmdAddGroup)
        Me.GroupControl1.Controls.Add(Me.cmdRemoveGroup)
        Me.GroupControl1.Location = New System.Drawing.Point(340, 12)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(300, 290)
        Me.GroupControl1.TabIndex = 10
        Me.GroupControl1.Text = "Groups of this User"
        '
        'cmdAddGroup
        '
        Me.cmdAddGroup.Location = New System.Drawing.Point(6, 26)
        Me.cmdAddGroup.Name = "cmdAddGroup"
        Me.cmdAddGroup.Size = New System.Drawing.Size(90, 23)
        Me.cmdAddGroup.Text = "Add Group"
        '
        'cmdRemoveGroup
        '
        Me.cmdRemoveGroup.Location = New System.Drawing.Point(102, 26)
        Me.cmdRemoveGroup.Name = "cmdRemoveGroup"
        Me.cmdRemoveGroup.Size = New System.Drawing.Size(110, 23)
        Me.cmdRemoveGroup.Text = "Remove Group"
        '
        'griUserGroup
        '
        Me.griUserGroup.Location = New System.Drawing.Point(6, 55)
        Me.griUserGroup.MainView = Me.viewGroup
        Me.griUserGroup.Name = "griUserGroup"
        Me.griUserGroup.Size = New System.Drawing.Size(288, 229)
        Me.griUserGroup.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.viewGroup})
        '
        'viewGroup
        '
        Me.viewGroup.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colName})
        Me.viewGroup.GridControl = Me.griUserGroup
        Me.viewGroup.Name = "viewGroup"
        Me.viewGroup.OptionsBehavior.Editable = False
        Me.viewGroup.OptionsView.ShowGroupPanel = False
        '
        'colName
        '
        Me.colName.Caption = "Group"
        Me.colName.FieldName = "Name"
        Me.colName.Name = "colName"
        Me.colName.Visible = True
        Me.colName.VisibleIndex = 0
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(460, 315)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(85, 25)
        Me.cmdSave.TabIndex = 11
        Me.cmdSave.Text = "Save"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(555, 315)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "Cancel"
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'frmSecurityUser
        '
        Me.AcceptButton = Me.cmdSave
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(652, 352)
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblFullName)
        Me.Controls.Add(Me.txtFullName)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.lblMobile)
        Me.Controls.Add(Me.txtMobile)
        Me.Controls.Add(Me.lblPosition)
        Me.Controls.Add(Me.txtPosition)
        Me.Controls.Add(Me.lblExtension)
        Me.Controls.Add(Me.txtExtension)
        Me.Controls.Add(Me.lblPrefix)
        Me.Controls.Add(Me.txtPrefix)
        Me.Controls.Add(Me.chkAccountLocked)
        Me.Controls.Add(Me.chkIsAdministrator)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSecurityUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "User"
        Me.GroupControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblUserName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPassword As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFullName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFullName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblEmail As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblMobile As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtMobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPosition As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPosition As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblExtension As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtExtension As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPrefix As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkAccountLocked As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkIsAdministrator As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents griUserGroup As DevExpress.XtraGrid.GridControl
    Friend WithEvents viewGroup As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdAddGroup As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRemoveGroup As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
End Class
