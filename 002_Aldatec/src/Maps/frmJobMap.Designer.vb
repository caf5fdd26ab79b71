Namespace Global._365.Maps

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmJobMap
        Inherits DevExpress.XtraEditors.XtraForm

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

        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.lblHeadline = New DevExpress.XtraEditors.LabelControl()
            Me.lvPins = New System.Windows.Forms.ListView()
            Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
            Me.SuspendLayout()
            '
            'lblHeadline
            '
            Me.lblHeadline.Location = New System.Drawing.Point(12, 12)
            Me.lblHeadline.Name = "lblHeadline"
            Me.lblHeadline.Size = New System.Drawing.Size(600, 16)
            '
            'lvPins
            '
            Me.lvPins.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.lvPins.Columns.Add("Pin", 220)
            Me.lvPins.Columns.Add("Address", 220)
            Me.lvPins.Columns.Add("Latitude", 90)
            Me.lvPins.Columns.Add("Longitude", 90)
            Me.lvPins.FullRowSelect = True
            Me.lvPins.Location = New System.Drawing.Point(12, 36)
            Me.lvPins.Name = "lvPins"
            Me.lvPins.Size = New System.Drawing.Size(640, 300)
            Me.lvPins.View = System.Windows.Forms.View.Details
            '
            'cmdClose
            '
            Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.cmdClose.Location = New System.Drawing.Point(562, 346)
            Me.cmdClose.Name = "cmdClose"
            Me.cmdClose.Size = New System.Drawing.Size(90, 26)
            Me.cmdClose.Text = "Close"
            '
            'frmJobMap
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(664, 384)
            Me.Controls.Add(Me.lblHeadline)
            Me.Controls.Add(Me.lvPins)
            Me.Controls.Add(Me.cmdClose)
            Me.Name = "frmJobMap"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Map"
            Me.ResumeLayout(False)

        End Sub

        Friend WithEvents lblHeadline As DevExpress.XtraEditors.LabelControl
        Friend WithEvents lvPins As System.Windows.Forms.ListView
        Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    End Class

End Namespace
