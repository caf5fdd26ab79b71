<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueryAnalyzerForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QueryAnalyzerForm))
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.groupSQLCommand = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.btnLoadScript = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSaveCommand = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRunCommand = New DevExpress.XtraEditors.SimpleButton()
        Me.lLoadScript = New DevExpress.XtraEditors.LabelControl()
        Me.txtScriptFileName = New DevExpress.XtraEditors.TextEdit()
        Me.memoExecuteScript = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.memoResult = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.gcResult = New DevExpress.XtraGrid.GridControl()
        Me.gvResult = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ddbtnExportRates = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenuExportGrid = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXML = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToImage = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToText = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.groupSQLCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupSQLCommand.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.txtScriptFileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.memoExecuteScript.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl2.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.Panel2.SuspendLayout()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.memoResult.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.gcResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuExportGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.groupSQLCommand)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SplitContainerControl2)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1109, 567)
        Me.SplitContainerControl1.SplitterPosition = 170
        Me.SplitContainerControl1.TabIndex = 1
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'groupSQLCommand
        '
        Me.groupSQLCommand.Controls.Add(Me.PanelControl3)
        Me.groupSQLCommand.Controls.Add(Me.lLoadScript)
        Me.groupSQLCommand.Controls.Add(Me.txtScriptFileName)
        Me.groupSQLCommand.Controls.Add(Me.memoExecuteScript)
        Me.groupSQLCommand.Controls.Add(Me.LabelControl1)
        Me.groupSQLCommand.Dock = System.Windows.Forms.DockStyle.Fill
        Me.groupSQLCommand.Location = New System.Drawing.Point(0, 0)
        Me.groupSQLCommand.Name = "groupSQLCommand"
        Me.groupSQLCommand.Size = New System.Drawing.Size(1109, 170)
        Me.groupSQLCommand.TabIndex = 0
        Me.groupSQLCommand.Text = "SQL Command"
        '
        'PanelControl3
        '
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.btnLoadScript)
        Me.PanelControl3.Controls.Add(Me.btnSaveCommand)
        Me.PanelControl3.Controls.Add(Me.btnRunCommand)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl3.Location = New System.Drawing.Point(930, 23)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(177, 145)
        Me.PanelControl3.TabIndex = 7
        '
        'btnLoadScript
        '
        Me.btnLoadScript.Location = New System.Drawing.Point(5, 3)
        Me.btnLoadScript.Name = "btnLoadScript"
        Me.btnLoadScript.Size = New System.Drawing.Size(167, 30)
        Me.btnLoadScript.TabIndex = 3
        Me.btnLoadScript.Text = "&Load Command"
        '
        'btnSaveCommand
        '
        Me.btnSaveCommand.Location = New System.Drawing.Point(5, 75)
        Me.btnSaveCommand.Name = "btnSaveCommand"
        Me.btnSaveCommand.Size = New System.Drawing.Size(167, 30)
        Me.btnSaveCommand.TabIndex = 6
        Me.btnSaveCommand.Text = "&Save Command"
        '
        'btnRunCommand
        '
        Me.btnRunCommand.Location = New System.Drawing.Point(5, 39)
        Me.btnRunCommand.Name = "btnRunCommand"
        Me.btnRunCommand.Size = New System.Drawing.Size(167, 30)
        Me.btnRunCommand.TabIndex = 4
        Me.btnRunCommand.Text = "&Run Command"
        '
        'lLoadScript
        '
        Me.lLoadScript.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lLoadScript.Appearance.Options.UseFont = True
        Me.lLoadScript.Location = New System.Drawing.Point(153, 29)
        Me.lLoadScript.Name = "lLoadScript"
        Me.lLoadScript.Size = New System.Drawing.Size(77, 13)
        Me.lLoadScript.TabIndex = 1
        Me.lLoadScript.Text = "Load Script:"
        '
        'txtScriptFileName
        '
        Me.txtScriptFileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtScriptFileName.Location = New System.Drawing.Point(287, 34)
        Me.txtScriptFileName.Name = "txtScriptFileName"
        Me.txtScriptFileName.Size = New System.Drawing.Size(637, 20)
        Me.txtScriptFileName.TabIndex = 2
        '
        'memoExecuteScript
        '
        Me.memoExecuteScript.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.memoExecuteScript.Location = New System.Drawing.Point(12, 66)
        Me.memoExecuteScript.Name = "memoExecuteScript"
        Me.memoExecuteScript.Size = New System.Drawing.Size(912, 100)
        Me.memoExecuteScript.TabIndex = 5
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(12, 29)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(101, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Command Text:"
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.Horizontal = False
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.PanelControl2)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.PanelControl1)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(1109, 387)
        Me.SplitContainerControl2.SplitterPosition = 116
        Me.SplitContainerControl2.TabIndex = 0
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.memoResult)
        Me.PanelControl2.Controls.Add(Me.LabelControl3)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1109, 116)
        Me.PanelControl2.TabIndex = 0
        '
        'memoResult
        '
        Me.memoResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.memoResult.Location = New System.Drawing.Point(12, 31)
        Me.memoResult.Name = "memoResult"
        Me.memoResult.Size = New System.Drawing.Size(1085, 79)
        Me.memoResult.TabIndex = 1
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(12, 5)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl3.TabIndex = 1
        Me.LabelControl3.Text = "Messages:"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.gcResult)
        Me.PanelControl1.Controls.Add(Me.PanelControl4)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1109, 261)
        Me.PanelControl1.TabIndex = 0
        '
        'gcResult
        '
        Me.gcResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcResult.Location = New System.Drawing.Point(2, 40)
        Me.gcResult.MainView = Me.gvResult
        Me.gcResult.Name = "gcResult"
        Me.gcResult.Size = New System.Drawing.Size(1105, 219)
        Me.gcResult.TabIndex = 1
        Me.gcResult.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvResult})
        '
        'gvResult
        '
        Me.gvResult.GridControl = Me.gcResult
        Me.gvResult.Name = "gvResult"
        Me.gvResult.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvResult.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvResult.OptionsBehavior.Editable = False
        Me.gvResult.OptionsBehavior.ReadOnly = True
        Me.gvResult.OptionsView.ColumnAutoWidth = False
        '
        'PanelControl4
        '
        Me.PanelControl4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl4.Controls.Add(Me.LabelControl2)
        Me.PanelControl4.Controls.Add(Me.btnPrint)
        Me.PanelControl4.Controls.Add(Me.ddbtnExportRates)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl4.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(1105, 38)
        Me.PanelControl4.TabIndex = 8
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl2.TabIndex = 0
        Me.LabelControl2.Text = "Results:"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.ImageOptions.ImageIndex = 0
        Me.btnPrint.ImageOptions.ImageList = Me.ImageCollection1
        Me.btnPrint.Location = New System.Drawing.Point(896, 5)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(100, 23)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Tag = "SupplierRates#View"
        Me.btnPrint.Text = "Print"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "064.png")
        Me.ImageCollection1.Images.SetKeyName(1, "ExportToPDF_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(2, "ExportToXML_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(3, "ExportToHTML_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(4, "ExportToMHT_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(5, "ExportToExcel_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(6, "ExportToRTF_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(7, "ExportToIMG_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(8, "ExportToTXT_16x16.png")
        '
        'ddbtnExportRates
        '
        Me.ddbtnExportRates.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ddbtnExportRates.DropDownControl = Me.PopupMenuExportGrid
        Me.ddbtnExportRates.Location = New System.Drawing.Point(1002, 5)
        Me.ddbtnExportRates.Name = "ddbtnExportRates"
        Me.ddbtnExportRates.Size = New System.Drawing.Size(100, 23)
        Me.ddbtnExportRates.TabIndex = 2
        Me.ddbtnExportRates.Tag = "SupplierRates#View"
        Me.ddbtnExportRates.Text = "Export"
        '
        'PopupMenuExportGrid
        '
        Me.PopupMenuExportGrid.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiExportToPDF), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiExportToXML), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiExportToHTML), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiExportToMHT), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiExportToXLS), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiExportToXLSX), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiExportToRTF), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiExportToImage), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiExportToText)})
        Me.PopupMenuExportGrid.Manager = Me.BarManager1
        Me.PopupMenuExportGrid.Name = "PopupMenuExportGrid"
        '
        'bbiExportToPDF
        '
        Me.bbiExportToPDF.Caption = "Export To PDF"
        Me.bbiExportToPDF.Id = 0
        Me.bbiExportToPDF.ImageOptions.ImageIndex = 1
        Me.bbiExportToPDF.Name = "bbiExportToPDF"
        '
        'bbiExportToXML
        '
        Me.bbiExportToXML.Caption = "Export To XML"
        Me.bbiExportToXML.Id = 1
        Me.bbiExportToXML.ImageOptions.ImageIndex = 2
        Me.bbiExportToXML.Name = "bbiExportToXML"
        '
        'bbiExportToHTML
        '
        Me.bbiExportToHTML.Caption = "Export To HTML"
        Me.bbiExportToHTML.Id = 2
        Me.bbiExportToHTML.ImageOptions.ImageIndex = 3
        Me.bbiExportToHTML.Name = "bbiExportToHTML"
        '
        'bbiExportToMHT
        '
        Me.bbiExportToMHT.Caption = "Export To MHT"
        Me.bbiExportToMHT.Id = 3
        Me.bbiExportToMHT.ImageOptions.ImageIndex = 4
        Me.bbiExportToMHT.Name = "bbiExportToMHT"
        '
        'bbiExportToXLS
        '
        Me.bbiExportToXLS.Caption = "Export To XLS"
        Me.bbiExportToXLS.Id = 4
        Me.bbiExportToXLS.ImageOptions.ImageIndex = 5
        Me.bbiExportToXLS.Name = "bbiExportToXLS"
        '
        'bbiExportToXLSX
        '
        Me.bbiExportToXLSX.Caption = "Export To XLSX"
        Me.bbiExportToXLSX.Id = 5
        Me.bbiExportToXLSX.ImageOptions.ImageIndex = 5
        Me.bbiExportToXLSX.Name = "bbiExportToXLSX"
        '
        'bbiExportToRTF
        '
        Me.bbiExportToRTF.Caption = "Export to RTF"
        Me.bbiExportToRTF.Id = 6
        Me.bbiExportToRTF.ImageOptions.ImageIndex = 6
        Me.bbiExportToRTF.Name = "bbiExportToRTF"
        '
        'bbiExportToImage
        '
        Me.bbiExportToImage.Caption = "Export to Image"
        Me.bbiExportToImage.Id = 7
        Me.bbiExportToImage.ImageOptions.ImageIndex = 7
        Me.bbiExportToImage.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.bbiExportToImage.Name = "bbiExportToImage"
        '
        'bbiExportToText
        '
        Me.bbiExportToText.Caption = "Export to TEXT"
        Me.bbiExportToText.Id = 8
        Me.bbiExportToText.ImageOptions.ImageIndex = 8
        Me.bbiExportToText.Name = "bbiExportToText"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Images = Me.ImageCollection1
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiExportToPDF, Me.bbiExportToXML, Me.bbiExportToHTML, Me.bbiExportToMHT, Me.bbiExportToXLS, Me.bbiExportToXLSX, Me.bbiExportToRTF, Me.bbiExportToImage, Me.bbiExportToText})
        Me.BarManager1.MaxItemId = 9
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1109, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 567)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1109, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 567)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1109, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 567)
        '
        'QueryAnalyzerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1109, 567)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "QueryAnalyzerForm"
        Me.Text = "Query Analyser"
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.groupSQLCommand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupSQLCommand.ResumeLayout(False)
        Me.groupSQLCommand.PerformLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.txtScriptFileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.memoExecuteScript.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl2.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl2.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.memoResult.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.gcResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuExportGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents groupSQLCommand As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnRunCommand As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents memoExecuteScript As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtScriptFileName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnLoadScript As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents memoResult As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents gcResult As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvResult As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lLoadScript As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ddbtnExportRates As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents PopupMenuExportGrid As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToImage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnSaveCommand As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
End Class
