<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubmitTicket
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
        Me.btnSubmit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.memoDescription = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.comboPriority = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.btnDetails = New DevExpress.XtraEditors.SimpleButton()
        Me.lStatus = New DevExpress.XtraEditors.LabelControl()
        Me.memoStatus = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.memoDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.comboPriority.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.memoStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSubmit
        '
        Me.btnSubmit.Location = New System.Drawing.Point(11, 225)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(75, 23)
        Me.btnSubmit.TabIndex = 2
        Me.btnSubmit.Text = "&Submit"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(92, 225)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(33, 15)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl1.TabIndex = 6
        Me.LabelControl1.Text = "Priority:"
        '
        'memoDescription
        '
        Me.memoDescription.Location = New System.Drawing.Point(84, 38)
        Me.memoDescription.Name = "memoDescription"
        Me.memoDescription.Size = New System.Drawing.Size(374, 181)
        Me.memoDescription.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Location = New System.Drawing.Point(11, 40)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl2.TabIndex = 7
        Me.LabelControl2.Text = "Description:"
        '
        'comboPriority
        '
        Me.comboPriority.EditValue = ""
        Me.comboPriority.Location = New System.Drawing.Point(84, 12)
        Me.comboPriority.Name = "comboPriority"
        Me.comboPriority.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.comboPriority.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.comboPriority.Size = New System.Drawing.Size(138, 20)
        Me.comboPriority.TabIndex = 0
        '
        'btnDetails
        '
        Me.btnDetails.Location = New System.Drawing.Point(383, 225)
        Me.btnDetails.Name = "btnDetails"
        Me.btnDetails.Size = New System.Drawing.Size(75, 23)
        Me.btnDetails.TabIndex = 4
        Me.btnDetails.Text = "Details"
        Me.btnDetails.Visible = False
        '
        'lStatus
        '
        Me.lStatus.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lStatus.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lStatus.Location = New System.Drawing.Point(173, 229)
        Me.lStatus.Name = "lStatus"
        Me.lStatus.Size = New System.Drawing.Size(204, 13)
        Me.lStatus.TabIndex = 5
        Me.lStatus.Text = "<status>"
        Me.lStatus.Visible = False
        '
        'memoStatus
        '
        Me.memoStatus.Location = New System.Drawing.Point(7, 265)
        Me.memoStatus.Name = "memoStatus"
        Me.memoStatus.Size = New System.Drawing.Size(450, 83)
        Me.memoStatus.TabIndex = 10
        '
        'SubmitTicket
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 254)
        Me.Controls.Add(Me.memoStatus)
        Me.Controls.Add(Me.lStatus)
        Me.Controls.Add(Me.btnDetails)
        Me.Controls.Add(Me.comboPriority)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.memoDescription)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSubmit)
        Me.Name = "SubmitTicket"
        Me.ShowIcon = False
        Me.Text = "Submit Ticket"
        CType(Me.memoDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.comboPriority.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.memoStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSubmit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents memoDescription As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents comboPriority As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents btnDetails As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents memoStatus As DevExpress.XtraEditors.MemoEdit
End Class
