<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrPortfolio
    Inherits DevExpress.XtraEditors.XtraUserControl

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
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.gcPortfolio = New DevExpress.XtraGrid.GridControl()
        Me.gvPortfolio = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colOperatorPortfolioID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTypeName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIdentifier = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colObtained = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colExpiryDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIsArchive = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.gcPortfolio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvPortfolio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cmdAdd)
        Me.PanelControl1.Controls.Add(Me.cmdEdit)
        Me.PanelControl1.Controls.Add(Me.cmdDelete)
        Me.PanelControl1.Controls.Add(Me.cmdRefresh)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(600, 34)
        Me.cmdAdd.Location = New System.Drawing.Point(4, 4)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(75, 26)
        Me.cmdAdd.Text = "Add"
        Me.cmdEdit.Location = New System.Drawing.Point(83, 4)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(75, 26)
        Me.cmdEdit.Text = "Edit"
        Me.cmdDelete.Location = New System.Drawing.Point(162, 4)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(75, 26)
        Me.cmdDelete.Text = "Delete"
        Me.cmdRefresh.Location = New System.Drawing.Point(241, 4)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(75, 26)
        Me.cmdRefresh.Text = "Refresh"
        '
        'gcPortfolio
        '
        Me.gcPortfolio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcPortfolio.MainView = Me.gvPortfolio
        Me.gcPortfolio.Name = "gcPortfolio"
        Me.gcPortfolio.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvPortfolio})
        Me.gvPortfolio.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colOperatorPortfolioID, Me.colTypeName, Me.colName, Me.colIdentifier, Me.colObtained, Me.colExpiryDate, Me.colIsArchive})
        Me.gvPortfolio.GridControl = Me.gcPortfolio
        Me.gvPortfolio.Name = "gvPortfolio"
        Me.gvPortfolio.OptionsBehavior.Editable = False
        Me.gvPortfolio.OptionsView.ShowGroupPanel = False
        Me.colOperatorPortfolioID.FieldName = "OperatorPortfolioID"
        Me.colOperatorPortfolioID.Name = "colOperatorPortfolioID"
        Me.colTypeName.Caption = "Type"
        Me.colTypeName.FieldName = "TypeName"
        Me.colTypeName.Name = "colTypeName"
        Me.colTypeName.Visible = True
        Me.colTypeName.VisibleIndex = 0
        Me.colName.Caption = "Name"
        Me.colName.FieldName = "Name"
        Me.colName.Name = "colName"
        Me.colName.Visible = True
        Me.colName.VisibleIndex = 1
        Me.colIdentifier.Caption = "Identifier"
        Me.colIdentifier.FieldName = "Identifier"
        Me.colIdentifier.Name = "colIdentifier"
        Me.colIdentifier.Visible = True
        Me.colIdentifier.VisibleIndex = 2
        Me.colObtained.Caption = "Obtained"
        Me.colObtained.FieldName = "Obtained"
        Me.colObtained.Name = "colObtained"
        Me.colObtained.Visible = True
        Me.colObtained.VisibleIndex = 3
        Me.colExpiryDate.Caption = "Expiry Date"
        Me.colExpiryDate.FieldName = "ExpiryDate"
        Me.colExpiryDate.Name = "colExpiryDate"
        Me.colExpiryDate.Visible = True
        Me.colExpiryDate.VisibleIndex = 4
        Me.colIsArchive.Caption = "Archived"
        Me.colIsArchive.FieldName = "isArchive"
        Me.colIsArchive.Name = "colIsArchive"
        Me.colIsArchive.Visible = True
        Me.colIsArchive.VisibleIndex = 5
        '
        'ctrPortfolio
        '
        Me.Controls.Add(Me.gcPortfolio)
        Me.Controls.Add(Me.PanelControl1)
        Me.Name = "ctrPortfolio"
        Me.Size = New System.Drawing.Size(600, 300)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.gcPortfolio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvPortfolio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcPortfolio As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvPortfolio As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colOperatorPortfolioID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTypeName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIdentifier As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colObtained As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colExpiryDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIsArchive As DevExpress.XtraGrid.Columns.GridColumn
End Class
