Namespace Global._365.Attachment

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class ctrFileAttachment
        Inherits DevExpress.XtraEditors.XtraUserControl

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
            Me.pnlButtons = New DevExpress.XtraEditors.PanelControl()
            Me.cmdAdd = New DevExpress.XtraEditors.SimpleButton()
            Me.cmdOpen = New DevExpress.XtraEditors.SimpleButton()
            Me.cmdDelete = New DevExpress.XtraEditors.SimpleButton()
            Me.grdAttachments = New DevExpress.XtraGrid.GridControl()
            Me.vwAttachments = New DevExpress.XtraGrid.Views.Grid.GridView()
            Me.colName = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.colSize = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.colAttachDate = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.SuspendLayout()
            '
            'pnlButtons
            '
            Me.pnlButtons.Controls.Add(Me.cmdAdd)
            Me.pnlButtons.Controls.Add(Me.cmdOpen)
            Me.pnlButtons.Controls.Add(Me.cmdDelete)
            Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlButtons.Name = "pnlButtons"
            Me.pnlButtons.Size = New System.Drawing.Size(500, 34)
            '
            'cmdAdd
            '
            Me.cmdAdd.Location = New System.Drawing.Point(4, 4)
            Me.cmdAdd.Name = "cmdAdd"
            Me.cmdAdd.Size = New System.Drawing.Size(90, 26)
            Me.cmdAdd.Text = "Add"
            '
            'cmdOpen
            '
            Me.cmdOpen.Location = New System.Drawing.Point(100, 4)
            Me.cmdOpen.Name = "cmdOpen"
            Me.cmdOpen.Size = New System.Drawing.Size(90, 26)
            Me.cmdOpen.Text = "Open"
            '
            'cmdDelete
            '
            Me.cmdDelete.Location = New System.Drawing.Point(196, 4)
            Me.cmdDelete.Name = "cmdDelete"
            Me.cmdDelete.Size = New System.Drawing.Size(90, 26)
            Me.cmdDelete.Text = "Delete"
            '
            'grdAttachments
            '
            Me.grdAttachments.Dock = System.Windows.Forms.DockStyle.Fill
            Me.grdAttachments.MainView = Me.vwAttachments
            Me.grdAttachments.Name = "grdAttachments"
            Me.grdAttachments.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.vwAttachments})
            '
            'vwAttachments
            '
            Me.vwAttachments.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colName, Me.colSize, Me.colAttachDate})
            Me.vwAttachments.GridControl = Me.grdAttachments
            Me.vwAttachments.Name = "vwAttachments"
            Me.vwAttachments.OptionsBehavior.Editable = False
            '
            'colName
            '
            Me.colName.Caption = "File"
            Me.colName.FieldName = "Name"
            Me.colName.Name = "colName"
            Me.colName.Visible = True
            Me.colName.VisibleIndex = 0
            '
            'colSize
            '
            Me.colSize.Caption = "Size"
            Me.colSize.FieldName = "Size"
            Me.colSize.Name = "colSize"
            Me.colSize.Visible = True
            Me.colSize.VisibleIndex = 1
            '
            'colAttachDate
            '
            Me.colAttachDate.Caption = "Attached"
            Me.colAttachDate.FieldName = "AttachDate"
            Me.colAttachDate.Name = "colAttachDate"
            Me.colAttachDate.Visible = True
            Me.colAttachDate.VisibleIndex = 2
            '
            'ctrFileAttachment
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.Controls.Add(Me.grdAttachments)
            Me.Controls.Add(Me.pnlButtons)
            Me.Name = "ctrFileAttachment"
            Me.Size = New System.Drawing.Size(500, 300)
            Me.ResumeLayout(False)

        End Sub

        Friend WithEvents pnlButtons As DevExpress.XtraEditors.PanelControl
        Friend WithEvents cmdAdd As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents cmdOpen As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents cmdDelete As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents grdAttachments As DevExpress.XtraGrid.GridControl
        Friend WithEvents vwAttachments As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colSize As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents colAttachDate As DevExpress.XtraGrid.Columns.GridColumn
    End Class

End Namespace
