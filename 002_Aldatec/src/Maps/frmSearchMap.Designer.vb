Namespace Global._365.Maps

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmSearchMap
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
            Me.txtSearch = New DevExpress.XtraEditors.TextEdit()
            Me.cmdSearch = New DevExpress.XtraEditors.SimpleButton()
            Me.lvPlaces = New System.Windows.Forms.ListView()
            Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
            Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
            Me.SuspendLayout()
            '
            'txtSearch
            '
            Me.txtSearch.Location = New System.Drawing.Point(12, 12)
            Me.txtSearch.Name = "txtSearch"
            Me.txtSearch.Size = New System.Drawing.Size(444, 22)
            '
            'cmdSearch
            '
            Me.cmdSearch.Location = New System.Drawing.Point(462, 10)
            Me.cmdSearch.Name = "cmdSearch"
            Me.cmdSearch.Size = New System.Drawing.Size(90, 26)
            Me.cmdSearch.Text = "Search"
            '
            'lvPlaces
            '
            Me.lvPlaces.Columns.Add("Place", 180)
            Me.lvPlaces.Columns.Add("Address", 340)
            Me.lvPlaces.FullRowSelect = True
            Me.lvPlaces.HideSelection = False
            Me.lvPlaces.Location = New System.Drawing.Point(12, 44)
            Me.lvPlaces.MultiSelect = False
            Me.lvPlaces.Name = "lvPlaces"
            Me.lvPlaces.Size = New System.Drawing.Size(540, 260)
            Me.lvPlaces.View = System.Windows.Forms.View.Details
            '
            'cmdOK
            '
            Me.cmdOK.Location = New System.Drawing.Point(366, 314)
            Me.cmdOK.Name = "cmdOK"
            Me.cmdOK.Size = New System.Drawing.Size(90, 26)
            Me.cmdOK.Text = "OK"
            '
            'cmdCancel
            '
            Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.cmdCancel.Location = New System.Drawing.Point(462, 314)
            Me.cmdCancel.Name = "cmdCancel"
            Me.cmdCancel.Size = New System.Drawing.Size(90, 26)
            Me.cmdCancel.Text = "Cancel"
            '
            'frmSearchMap
            '
            Me.AcceptButton = Me.cmdSearch
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.cmdCancel
            Me.ClientSize = New System.Drawing.Size(564, 352)
            Me.Controls.Add(Me.txtSearch)
            Me.Controls.Add(Me.cmdSearch)
            Me.Controls.Add(Me.lvPlaces)
            Me.Controls.Add(Me.cmdOK)
            Me.Controls.Add(Me.cmdCancel)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.Name = "frmSearchMap"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Search address"
            Me.ResumeLayout(False)

        End Sub

        Friend WithEvents txtSearch As DevExpress.XtraEditors.TextEdit
        Friend WithEvents cmdSearch As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents lvPlaces As System.Windows.Forms.ListView
        Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    End Class

End Namespace
