<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrWidgetWorkspace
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
        Me.cmdAddJob = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddInventory = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddReading = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddAsset = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddPMSchedule = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddFuelLog = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'cmdAddJob
        '
        Me.cmdAddJob.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddJob.Appearance.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddJob.Appearance.Options.UseFont = True
        Me.cmdAddJob.Location = New System.Drawing.Point(16, 11)
        Me.cmdAddJob.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdAddJob.Name = "cmdAddJob"
        Me.cmdAddJob.Size = New System.Drawing.Size(160, 37)
        Me.cmdAddJob.TabIndex = 0
        Me.cmdAddJob.Text = "Add Job"
        '
        'cmdAddInventory
        '
        Me.cmdAddInventory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddInventory.Appearance.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddInventory.Appearance.Options.UseFont = True
        Me.cmdAddInventory.Location = New System.Drawing.Point(16, 157)
        Me.cmdAddInventory.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdAddInventory.Name = "cmdAddInventory"
        Me.cmdAddInventory.Size = New System.Drawing.Size(160, 37)
        Me.cmdAddInventory.TabIndex = 1
        Me.cmdAddInventory.Text = "Add Inventory"
        '
        'cmdAddReading
        '
        Me.cmdAddReading.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddReading.Appearance.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddReading.Appearance.Options.UseFont = True
        Me.cmdAddReading.Location = New System.Drawing.Point(16, 206)
        Me.cmdAddReading.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdAddReading.Name = "cmdAddReading"
        Me.cmdAddReading.Size = New System.Drawing.Size(160, 37)
        Me.cmdAddReading.TabIndex = 3
        Me.cmdAddReading.Text = "Add Asset Reading"
        '
        'cmdAddAsset
        '
        Me.cmdAddAsset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddAsset.Appearance.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddAsset.Appearance.Options.UseFont = True
        Me.cmdAddAsset.Location = New System.Drawing.Point(16, 59)
        Me.cmdAddAsset.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdAddAsset.Name = "cmdAddAsset"
        Me.cmdAddAsset.Size = New System.Drawing.Size(160, 37)
        Me.cmdAddAsset.TabIndex = 2
        Me.cmdAddAsset.Text = "Add Asset"
        '
        'cmdAddPMSchedule
        '
        Me.cmdAddPMSchedule.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddPMSchedule.Appearance.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddPMSchedule.Appearance.Options.UseFont = True
        Me.cmdAddPMSchedule.Location = New System.Drawing.Point(16, 254)
        Me.cmdAddPMSchedule.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdAddPMSchedule.Name = "cmdAddPMSchedule"
        Me.cmdAddPMSchedule.Size = New System.Drawing.Size(160, 37)
        Me.cmdAddPMSchedule.TabIndex = 5
        Me.cmdAddPMSchedule.Text = "Add PM Schedule"
        '
        'cmdAddFuelLog
        '
        Me.cmdAddFuelLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddFuelLog.Appearance.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddFuelLog.Appearance.Options.UseFont = True
        Me.cmdAddFuelLog.Location = New System.Drawing.Point(16, 108)
        Me.cmdAddFuelLog.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdAddFuelLog.Name = "cmdAddFuelLog"
        Me.cmdAddFuelLog.Size = New System.Drawing.Size(160, 37)
        Me.cmdAddFuelLog.TabIndex = 4
        Me.cmdAddFuelLog.Text = "Add Fuel log"
        '
        'ctrWidgetWorkspace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdAddPMSchedule)
        Me.Controls.Add(Me.cmdAddFuelLog)
        Me.Controls.Add(Me.cmdAddReading)
        Me.Controls.Add(Me.cmdAddAsset)
        Me.Controls.Add(Me.cmdAddInventory)
        Me.Controls.Add(Me.cmdAddJob)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "ctrWidgetWorkspace"
        Me.Size = New System.Drawing.Size(196, 302)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdAddJob As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddInventory As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddReading As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddAsset As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddPMSchedule As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddFuelLog As DevExpress.XtraEditors.SimpleButton
End Class
