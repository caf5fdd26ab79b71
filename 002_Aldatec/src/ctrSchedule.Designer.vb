<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrSchedule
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gridSchedule = New System.Windows.Forms.DataGridView()
        CType(Me.gridSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridSchedule
        '
        Me.gridSchedule.AllowUserToAddRows = False
        Me.gridSchedule.AllowUserToDeleteRows = False
        Me.gridSchedule.AllowUserToResizeRows = False
        Me.gridSchedule.BackgroundColor = System.Drawing.Color.White
        Me.gridSchedule.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridSchedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridSchedule.Location = New System.Drawing.Point(0, 0)
        Me.gridSchedule.Name = "gridSchedule"
        Me.gridSchedule.ReadOnly = True
        Me.gridSchedule.RowHeadersVisible = False
        Me.gridSchedule.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gridSchedule.Size = New System.Drawing.Size(708, 445)
        Me.gridSchedule.TabIndex = 0
        '
        'ctrSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gridSchedule)
        Me.Name = "ctrSchedule"
        Me.Size = New System.Drawing.Size(708, 445)
        CType(Me.gridSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gridSchedule As System.Windows.Forms.DataGridView

End Class
