<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddEditAssetFuelLogForm
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblAsset = New DevExpress.XtraEditors.LabelControl()
        Me.lblDate = New DevExpress.XtraEditors.LabelControl()
        Me.lblReading = New DevExpress.XtraEditors.LabelControl()
        Me.lblLitres = New DevExpress.XtraEditors.LabelControl()
        Me.lblCost = New DevExpress.XtraEditors.LabelControl()
        Me.lblBrand = New DevExpress.XtraEditors.LabelControl()
        Me.lblType = New DevExpress.XtraEditors.LabelControl()
        Me.lueAsset = New DevExpress.XtraEditors.LookUpEdit()
        Me.dateFuel = New DevExpress.XtraEditors.DateEdit()
        Me.spinReading = New DevExpress.XtraEditors.SpinEdit()
        Me.spinLitres = New DevExpress.XtraEditors.SpinEdit()
        Me.spinCost = New DevExpress.XtraEditors.SpinEdit()
        Me.lueFuelBrand = New DevExpress.XtraEditors.LookUpEdit()
        Me.lueFuelType = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.errorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.SuspendLayout()
        Me.lblAsset.Location = New System.Drawing.Point(15, 23)
        Me.lblAsset.Name = "lblAsset"
        Me.lblAsset.Text = "Asset:"
        Me.lblDate.Location = New System.Drawing.Point(15, 53)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Text = "Date:"
        Me.lblReading.Location = New System.Drawing.Point(15, 83)
        Me.lblReading.Name = "lblReading"
        Me.lblReading.Text = "Reading:"
        Me.lblLitres.Location = New System.Drawing.Point(15, 113)
        Me.lblLitres.Name = "lblLitres"
        Me.lblLitres.Text = "Litres:"
        Me.lblCost.Location = New System.Drawing.Point(15, 143)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Text = "Total Cost:"
        Me.lblBrand.Location = New System.Drawing.Point(15, 173)
        Me.lblBrand.Name = "lblBrand"
        Me.lblBrand.Text = "Fuel Brand:"
        Me.lblType.Location = New System.Drawing.Point(15, 203)
        Me.lblType.Name = "lblType"
        Me.lblType.Text = "Fuel Type:"
        Me.lueAsset.Location = New System.Drawing.Point(100, 20)
        Me.lueAsset.Name = "lueAsset"
        Me.lueAsset.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueAsset.Size = New System.Drawing.Size(360, 20)
        Me.lueAsset.TabIndex = 0
        Me.dateFuel.Location = New System.Drawing.Point(100, 50)
        Me.dateFuel.Name = "dateFuel"
        Me.dateFuel.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateFuel.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dateFuel.Size = New System.Drawing.Size(150, 20)
        Me.dateFuel.TabIndex = 1
        Me.spinReading.Location = New System.Drawing.Point(100, 80)
        Me.spinReading.Name = "spinReading"
        Me.spinReading.Size = New System.Drawing.Size(150, 20)
        Me.spinReading.TabIndex = 2
        Me.spinLitres.Location = New System.Drawing.Point(100, 110)
        Me.spinLitres.Name = "spinLitres"
        Me.spinLitres.Size = New System.Drawing.Size(150, 20)
        Me.spinLitres.TabIndex = 3
        Me.spinCost.Location = New System.Drawing.Point(100, 140)
        Me.spinCost.Name = "spinCost"
        Me.spinCost.Size = New System.Drawing.Size(150, 20)
        Me.spinCost.TabIndex = 4
        Me.lueFuelBrand.Location = New System.Drawing.Point(100, 170)
        Me.lueFuelBrand.Name = "lueFuelBrand"
        Me.lueFuelBrand.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueFuelBrand.Size = New System.Drawing.Size(150, 20)
        Me.lueFuelBrand.TabIndex = 5
        Me.lueFuelType.Location = New System.Drawing.Point(100, 200)
        Me.lueFuelType.Name = "lueFuelType"
        Me.lueFuelType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueFuelType.Size = New System.Drawing.Size(150, 20)
        Me.lueFuelType.TabIndex = 6
        Me.spinReading.EditValue = Nothing
        Me.spinLitres.EditValue = Nothing
        Me.spinCost.EditValue = Nothing
        Me.btnSave.Location = New System.Drawing.Point(220, 240)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 30)
        Me.btnSave.TabIndex = 10
        Me.btnSave.Text = "&Add"
        Me.btnCancel.Location = New System.Drawing.Point(305, 240)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "&Cancel"
        Me.errorProvider.ContainerControl = Me
        '
        'AddEditAssetFuelLogForm
        '
        Me.AcceptButton = Me.btnSave
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(480, 285)
        Me.Controls.Add(Me.lblAsset)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.lblReading)
        Me.Controls.Add(Me.lblLitres)
        Me.Controls.Add(Me.lblCost)
        Me.Controls.Add(Me.lblBrand)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.lueAsset)
        Me.Controls.Add(Me.dateFuel)
        Me.Controls.Add(Me.spinReading)
        Me.Controls.Add(Me.spinLitres)
        Me.Controls.Add(Me.spinCost)
        Me.Controls.Add(Me.lueFuelBrand)
        Me.Controls.Add(Me.lueFuelType)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddEditAssetFuelLogForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fuel Log"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblAsset As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblReading As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLitres As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCost As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBrand As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lueAsset As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents dateFuel As DevExpress.XtraEditors.DateEdit
    Friend WithEvents spinReading As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spinLitres As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spinCost As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lueFuelBrand As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lueFuelType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents errorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
End Class
