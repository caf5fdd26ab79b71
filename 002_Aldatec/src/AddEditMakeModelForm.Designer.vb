<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddEditMakeModelForm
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
        Me.btnUpdate = New DevExpress.XtraEditors.SimpleButton()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtMake = New DevExpress.XtraEditors.TextEdit()
        Me.GroupModels = New DevExpress.XtraEditors.GroupControl()
        Me.btnCancelUpdateModel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAddModel = New DevExpress.XtraEditors.SimpleButton()
        Me.txtModel = New DevExpress.XtraEditors.TextEdit()
        Me.listBoxModels = New DevExpress.XtraEditors.ListBoxControl()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.bbiDeleteModel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditModel = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupMenuModels = New DevExpress.XtraBars.PopupMenu(Me.components)
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMake.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupModels.SuspendLayout()
        CType(Me.txtModel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.listBoxModels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnUpdate
        '
        Me.btnUpdate.AccessibleDescription = "Update Attachment"
        Me.btnUpdate.AccessibleName = "Update Attachment"
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(342, 8)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(91, 23)
        Me.btnUpdate.TabIndex = 2
        Me.btnUpdate.Text = "&Update"
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(10, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(59, 13)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "Make Name:"
        '
        'txtMake
        '
        Me.txtMake.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMake.Location = New System.Drawing.Point(75, 9)
        Me.txtMake.Name = "txtMake"
        Me.txtMake.Size = New System.Drawing.Size(261, 20)
        Me.txtMake.TabIndex = 0
        '
        'GroupModels
        '
        Me.GroupModels.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupModels.Controls.Add(Me.btnCancelUpdateModel)
        Me.GroupModels.Controls.Add(Me.btnAddModel)
        Me.GroupModels.Controls.Add(Me.txtModel)
        Me.GroupModels.Controls.Add(Me.listBoxModels)
        Me.GroupModels.Location = New System.Drawing.Point(10, 43)
        Me.GroupModels.Name = "GroupModels"
        Me.GroupModels.Size = New System.Drawing.Size(423, 210)
        Me.GroupModels.TabIndex = 1
        Me.GroupModels.Text = "Models"
        '
        'btnCancelUpdateModel
        '
        Me.btnCancelUpdateModel.AccessibleDescription = "Cancel Update Model"
        Me.btnCancelUpdateModel.AccessibleName = "Cancel Update Model"
        Me.btnCancelUpdateModel.Location = New System.Drawing.Point(184, 24)
        Me.btnCancelUpdateModel.Name = "btnCancelUpdateModel"
        Me.btnCancelUpdateModel.Size = New System.Drawing.Size(67, 23)
        Me.btnCancelUpdateModel.TabIndex = 2
        Me.btnCancelUpdateModel.Text = "Cancel"
        Me.btnCancelUpdateModel.Visible = False
        '
        'btnAddModel
        '
        Me.btnAddModel.AccessibleDescription = "Add Model"
        Me.btnAddModel.AccessibleName = "Add Model"
        Me.btnAddModel.Location = New System.Drawing.Point(111, 24)
        Me.btnAddModel.Name = "btnAddModel"
        Me.btnAddModel.Size = New System.Drawing.Size(67, 23)
        Me.btnAddModel.TabIndex = 1
        Me.btnAddModel.Text = "Add"
        '
        'txtModel
        '
        Me.txtModel.Location = New System.Drawing.Point(5, 25)
        Me.txtModel.Name = "txtModel"
        Me.txtModel.Size = New System.Drawing.Size(100, 20)
        Me.txtModel.TabIndex = 0
        '
        'listBoxModels
        '
        Me.listBoxModels.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listBoxModels.Location = New System.Drawing.Point(5, 51)
        Me.listBoxModels.Name = "listBoxModels"
        Me.listBoxModels.Size = New System.Drawing.Size(413, 153)
        Me.listBoxModels.TabIndex = 3
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = "Cancel"
        Me.btnCancel.AccessibleName = "Cancel"
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(10, 256)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        '
        'btnDelete
        '
        Me.btnDelete.AccessibleDescription = "Delete"
        Me.btnDelete.AccessibleName = "Delete"
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.btnDelete.Location = New System.Drawing.Point(91, 256)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 30)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.Visible = False
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiDeleteModel, Me.bbiEditModel})
        Me.BarManager1.MaxItemId = 2
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(444, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 290)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(444, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 290)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(444, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 290)
        '
        'bbiDeleteModel
        '
        Me.bbiDeleteModel.Caption = "Delete Model"
        Me.bbiDeleteModel.Id = 0
        Me.bbiDeleteModel.ImageOptions.Image = My.Resources.Resources.Delete_16px
        Me.bbiDeleteModel.Name = "bbiDeleteModel"
        '
        'bbiEditModel
        '
        Me.bbiEditModel.Caption = "Edit Model"
        Me.bbiEditModel.Id = 1
        Me.bbiEditModel.ImageOptions.Image = My.Resources.Resources.Edit_16px
        Me.bbiEditModel.Name = "bbiEditModel"
        '
        'PopupMenuModels
        '
        Me.PopupMenuModels.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiEditModel), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiDeleteModel)})
        Me.PopupMenuModels.Manager = Me.BarManager1
        Me.PopupMenuModels.Name = "PopupMenuModels"
        '
        'AddEditMakeModelForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 290)
        Me.Controls.Add(Me.GroupModels)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.txtMake)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddEditMakeModelForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Make"
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMake.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupModels.ResumeLayout(False)
        CType(Me.txtModel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.listBoxModels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnUpdate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents txtMake As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupModels As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtModel As DevExpress.XtraEditors.TextEdit
    Friend WithEvents listBoxModels As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents btnAddModel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents bbiDeleteModel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenuModels As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiEditModel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCancelUpdateModel As DevExpress.XtraEditors.SimpleButton

End Class
