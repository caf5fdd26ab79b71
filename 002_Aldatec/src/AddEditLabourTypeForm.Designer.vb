<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddEditLabourTypeForm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAddEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtLabourTypeDescription = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtLabourTypeCode = New DevExpress.XtraEditors.TextEdit()
        Me.spinLabourTypeHourlyRate = New DevExpress.XtraEditors.SpinEdit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLabourTypeDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLabourTypeCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinLabourTypeHourlyRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = "Cancel"
        Me.btnCancel.AccessibleName = "Cancel"
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(170, 83)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "&Cancel"
        '
        'btnAddEdit
        '
        Me.btnAddEdit.AccessibleDescription = "Delete"
        Me.btnAddEdit.AccessibleName = "Delete"
        Me.btnAddEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddEdit.Location = New System.Drawing.Point(89, 83)
        Me.btnAddEdit.Name = "btnAddEdit"
        Me.btnAddEdit.Size = New System.Drawing.Size(75, 30)
        Me.btnAddEdit.TabIndex = 6
        Me.btnAddEdit.Text = "&Add"
        '
        'LabelControl7
        '
        Me.LabelControl7.AccessibleDescription = "Year"
        Me.LabelControl7.AccessibleName = "Year"
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Location = New System.Drawing.Point(13, 59)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(70, 13)
        Me.LabelControl7.TabIndex = 4
        Me.LabelControl7.Text = "Hourly Rate:"
        '
        'LabelControl6
        '
        Me.LabelControl6.AccessibleDescription = "Year"
        Me.LabelControl6.AccessibleName = "Year"
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Location = New System.Drawing.Point(16, 37)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl6.TabIndex = 2
        Me.LabelControl6.Text = "Description:"
        '
        'txtLabourTypeDescription
        '
        Me.txtLabourTypeDescription.Location = New System.Drawing.Point(89, 34)
        Me.txtLabourTypeDescription.Name = "txtLabourTypeDescription"
        Me.txtLabourTypeDescription.Size = New System.Drawing.Size(274, 20)
        Me.txtLabourTypeDescription.TabIndex = 3
        '
        'LabelControl5
        '
        Me.LabelControl5.AccessibleDescription = "Year"
        Me.LabelControl5.AccessibleName = "Year"
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Location = New System.Drawing.Point(52, 15)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(31, 13)
        Me.LabelControl5.TabIndex = 0
        Me.LabelControl5.Text = "Code:"
        '
        'txtLabourTypeCode
        '
        Me.txtLabourTypeCode.Location = New System.Drawing.Point(89, 12)
        Me.txtLabourTypeCode.Name = "txtLabourTypeCode"
        Me.txtLabourTypeCode.Size = New System.Drawing.Size(274, 20)
        Me.txtLabourTypeCode.TabIndex = 1
        '
        'spinLabourTypeHourlyRate
        '
        Me.spinLabourTypeHourlyRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spinLabourTypeHourlyRate.Location = New System.Drawing.Point(89, 56)
        Me.spinLabourTypeHourlyRate.Name = "spinLabourTypeHourlyRate"
        Me.spinLabourTypeHourlyRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spinLabourTypeHourlyRate.Size = New System.Drawing.Size(100, 20)
        Me.spinLabourTypeHourlyRate.TabIndex = 5
        '
        'AddEditLabourTypeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(375, 118)
        Me.Controls.Add(Me.spinLabourTypeHourlyRate)
        Me.Controls.Add(Me.LabelControl7)
        Me.Controls.Add(Me.LabelControl6)
        Me.Controls.Add(Me.txtLabourTypeDescription)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.txtLabourTypeCode)
        Me.Controls.Add(Me.btnAddEdit)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddEditLabourTypeForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Labour Type"
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLabourTypeDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLabourTypeCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinLabourTypeHourlyRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents btnAddEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtLabourTypeDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtLabourTypeCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents spinLabourTypeHourlyRate As DevExpress.XtraEditors.SpinEdit
End Class
