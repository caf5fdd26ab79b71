<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddOrAssociateStore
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
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.lueStores = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.chkAddNewStore = New DevExpress.XtraEditors.CheckEdit()
        Me.chkAssociateExistingStore = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueStores.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAddNewStore.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAssociateExistingStore.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(54, 67)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 4
        Me.btnOk.Text = "Ok"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(135, 67)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'lueStores
        '
        Me.lueStores.Location = New System.Drawing.Point(54, 37)
        Me.lueStores.Name = "lueStores"
        Me.lueStores.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueStores.Properties.NullText = ""
        Me.lueStores.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.FrameResize
        Me.lueStores.Size = New System.Drawing.Size(291, 20)
        Me.lueStores.TabIndex = 3
        '
        'LabelControl1
        '
        Me.LabelControl1.AccessibleDescription = "Machine Name"
        Me.LabelControl1.AccessibleName = "Machine Name"
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(14, 40)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(34, 13)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Store:"
        '
        'chkAddNewStore
        '
        Me.chkAddNewStore.Location = New System.Drawing.Point(236, 12)
        Me.chkAddNewStore.Name = "chkAddNewStore"
        Me.chkAddNewStore.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAddNewStore.Properties.Appearance.Options.UseFont = True
        Me.chkAddNewStore.Properties.Caption = "Add New Store"
        Me.chkAddNewStore.Size = New System.Drawing.Size(109, 19)
        Me.chkAddNewStore.TabIndex = 1
        '
        'chkAssociateExistingStore
        '
        Me.chkAssociateExistingStore.EditValue = True
        Me.chkAssociateExistingStore.Location = New System.Drawing.Point(52, 12)
        Me.chkAssociateExistingStore.Name = "chkAssociateExistingStore"
        Me.chkAssociateExistingStore.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAssociateExistingStore.Properties.Appearance.Options.UseFont = True
        Me.chkAssociateExistingStore.Properties.Caption = "Associate Existing Store"
        Me.chkAssociateExistingStore.Size = New System.Drawing.Size(162, 19)
        Me.chkAssociateExistingStore.TabIndex = 0
        '
        'AddOrAssociateStore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 102)
        Me.Controls.Add(Me.chkAddNewStore)
        Me.Controls.Add(Me.chkAssociateExistingStore)
        Me.Controls.Add(Me.lueStores)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddOrAssociateStore"
        Me.ShowIcon = False
        Me.Text = "Add Or Associate Existing Store"
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueStores.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAddNewStore.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAssociateExistingStore.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents lueStores As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkAddNewStore As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkAssociateExistingStore As DevExpress.XtraEditors.CheckEdit
End Class
