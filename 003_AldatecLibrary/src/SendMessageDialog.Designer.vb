<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SendMessageDialog
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SendMessageDialog))
        Me.tssMessageCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.imgCurrentType = New DevExpress.XtraEditors.PictureEdit()
        Me.pgbStatus = New DevExpress.XtraEditors.ProgressBarControl()
        Me.imgEmail = New DevExpress.XtraEditors.PictureEdit()
        Me.imgSMS = New DevExpress.XtraEditors.PictureEdit()
        Me.imgPush = New DevExpress.XtraEditors.PictureEdit()
        Me.bbiMessageCount = New DevExpress.XtraEditors.LabelControl()
        Me.cmdResend = New DevExpress.XtraEditors.SimpleButton()
        Me.BaseButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.lblStatus = New DevExpress.XtraEditors.LabelControl()
        Me.lblError = New DevExpress.XtraEditors.LabelControl()
        Me.BaseButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCurrentType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pgbStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSMS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPush.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tssMessageCount
        '
        Me.tssMessageCount.Name = "tssMessageCount"
        Me.tssMessageCount.Size = New System.Drawing.Size(50, 17)
        Me.tssMessageCount.Text = "(x) of (x)"
        '
        'PictureEdit1
        '
        Me.PictureEdit1.Location = New System.Drawing.Point(0, 12)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit1.Properties.ShowMenu = False
        Me.PictureEdit1.Size = New System.Drawing.Size(24, 18)
        Me.PictureEdit1.TabIndex = 0
        '
        'imgCurrentType
        '
        Me.imgCurrentType.Location = New System.Drawing.Point(324, 12)
        Me.imgCurrentType.Name = "imgCurrentType"
        Me.imgCurrentType.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.imgCurrentType.Properties.Appearance.Options.UseBackColor = True
        Me.imgCurrentType.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgCurrentType.Properties.ShowMenu = False
        Me.imgCurrentType.Size = New System.Drawing.Size(24, 18)
        Me.imgCurrentType.TabIndex = 2
        '
        'pgbStatus
        '
        Me.pgbStatus.Location = New System.Drawing.Point(30, 12)
        Me.pgbStatus.Name = "pgbStatus"
        Me.pgbStatus.Size = New System.Drawing.Size(288, 18)
        Me.pgbStatus.TabIndex = 1
        '
        'imgEmail
        '
        Me.imgEmail.Location = New System.Drawing.Point(249, -1)
        Me.imgEmail.Name = "imgEmail"
        Me.imgEmail.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.imgEmail.Properties.Appearance.Options.UseBackColor = True
        Me.imgEmail.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgEmail.Properties.ShowMenu = False
        Me.imgEmail.Size = New System.Drawing.Size(22, 17)
        Me.imgEmail.TabIndex = 7
        Me.imgEmail.Visible = False
        '
        'imgSMS
        '
        Me.imgSMS.Location = New System.Drawing.Point(220, -1)
        Me.imgSMS.Name = "imgSMS"
        Me.imgSMS.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.imgSMS.Properties.Appearance.Options.UseBackColor = True
        Me.imgSMS.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgSMS.Properties.ShowMenu = False
        Me.imgSMS.Size = New System.Drawing.Size(24, 18)
        Me.imgSMS.TabIndex = 12
        Me.imgSMS.Visible = False
        '
        'imgPush
        '
        Me.imgPush.EditValue = resources.GetObject("imgPush.EditValue")
        Me.imgPush.Location = New System.Drawing.Point(181, 0)
        Me.imgPush.Name = "imgPush"
        Me.imgPush.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.imgPush.Properties.Appearance.Options.UseBackColor = True
        Me.imgPush.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgPush.Properties.ShowMenu = False
        Me.imgPush.Size = New System.Drawing.Size(22, 17)
        Me.imgPush.TabIndex = 13
        Me.imgPush.Visible = False
        '
        'bbiMessageCount
        '
        Me.bbiMessageCount.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bbiMessageCount.Location = New System.Drawing.Point(62, 59)
        Me.bbiMessageCount.Name = "bbiMessageCount"
        Me.bbiMessageCount.Size = New System.Drawing.Size(41, 13)
        Me.bbiMessageCount.TabIndex = 14
        Me.bbiMessageCount.Text = "[0 of 0]"
        '
        'cmdResend
        '
        Me.cmdResend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdResend.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.cmdResend.Image = CType(resources.GetObject("cmdResend.Image"), System.Drawing.Image)
        Me.cmdResend.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdResend.Location = New System.Drawing.Point(262, 53)
        Me.cmdResend.Name = "cmdResend"
        Me.cmdResend.Size = New System.Drawing.Size(27, 19)
        Me.cmdResend.TabIndex = 15
        Me.cmdResend.ToolTip = "Resend"
        '
        'BaseButton1
        '
        Me.BaseButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BaseButton1.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.BaseButton1.Image = CType(resources.GetObject("BaseButton1.Image"), System.Drawing.Image)
        Me.BaseButton1.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.BaseButton1.Location = New System.Drawing.Point(321, 53)
        Me.BaseButton1.Name = "BaseButton1"
        Me.BaseButton1.Size = New System.Drawing.Size(27, 19)
        Me.BaseButton1.TabIndex = 16
        Me.BaseButton1.ToolTip = "Close"
        '
        'lblStatus
        '
        Me.lblStatus.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(4, 59)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(41, 13)
        Me.lblStatus.TabIndex = 17
        Me.lblStatus.Text = "[0 of 0]"
        '
        'lblError
        '
        Me.lblError.Appearance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblError.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblError.AutoEllipsis = True
        Me.lblError.Location = New System.Drawing.Point(30, 36)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(36, 13)
        Me.lblError.TabIndex = 18
        Me.lblError.Text = "[0 of 0]"
        '
        'BaseButton2
        '
        Me.BaseButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BaseButton2.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.BaseButton2.Image = CType(resources.GetObject("BaseButton2.Image"), System.Drawing.Image)
        Me.BaseButton2.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.BaseButton2.Location = New System.Drawing.Point(293, 53)
        Me.BaseButton2.Name = "BaseButton2"
        Me.BaseButton2.Size = New System.Drawing.Size(27, 19)
        Me.BaseButton2.TabIndex = 19
        Me.BaseButton2.ToolTip = "Pin to taskbar"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.BalloonTipText = "Allocate365 is sending your messages..."
        Me.NotifyIcon1.BalloonTipTitle = "Allocate365"
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Allocate365 Sending Message"
        '
        'SendMessageDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 81)
        Me.ControlBox = False
        Me.Controls.Add(Me.BaseButton2)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.BaseButton1)
        Me.Controls.Add(Me.cmdResend)
        Me.Controls.Add(Me.bbiMessageCount)
        Me.Controls.Add(Me.imgPush)
        Me.Controls.Add(Me.imgSMS)
        Me.Controls.Add(Me.imgEmail)
        Me.Controls.Add(Me.imgCurrentType)
        Me.Controls.Add(Me.PictureEdit1)
        Me.Controls.Add(Me.pgbStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SendMessageDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sending Message"
        Me.TopMost = True
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCurrentType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pgbStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSMS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPush.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tssMessageCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents imgCurrentType As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents pgbStatus As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents imgEmail As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents imgSMS As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents imgPush As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents bbiMessageCount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdResend As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BaseButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblError As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BaseButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
End Class
