<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAddEditSchedule
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents, so a handler can attach to its events with a
    ''' Handles clause instead of AddHandler, and Friend, so any code in the same assembly can reach
    ''' it. Replacing one of these objects at run time moves the Handles bindings to the new object.
    ''' </summary>
    Friend WithEvents bbEditInventory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbDeleteInventory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtPMName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents StandaloneBarAsset As DevExpress.XtraBars.StandaloneBarDockControl
    ''' <summary>
    ''' A DevExpress PopupControlContainer is a panel that can open as a drop-down from a bar item;
    ''' it is declared next to the asset type list, its select-all check box and its OK and Cancel
    ''' buttons.
    ''' </summary>
    Friend WithEvents popUpFilterAssetType As DevExpress.XtraBars.PopupControlContainer
    ''' <summary>
    ''' A CheckedListBoxControl keeps a separate checked state for each item, so any number of asset
    ''' types can be ticked at once, including none.
    ''' </summary>
    Friend WithEvents lstAssetType As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents PanelControl9 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents chkSelectAllAssetType As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdFilterAssetTypeOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdFilterAssetTypeCancel As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' A DevExpress Bar holds BarButtonItem links. A StandaloneBarDockControl such as
    ''' StandaloneBarAsset lets a bar dock inside the form's body instead of at its edges.
    ''' </summary>
    Friend WithEvents barAsset As DevExpress.XtraBars.Bar
    Friend WithEvents cmdFilterAssetType As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSaveTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoadTemplate As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A CheckEdit holds its own check state; reading it gives the current tick rather than a
    ''' stored setting.
    ''' </summary>
    Friend WithEvents chkBasedOnLastService As DevExpress.XtraEditors.CheckEdit

    Friend WithEvents Bar4 As DevExpress.XtraBars.Bar
    Friend WithEvents cmdAddLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdEditLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdDeleteLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Standalone_Labour As DevExpress.XtraBars.StandaloneBarDockControl
    ''' <summary>
    ''' XtraTabPage fields are pages of a DevExpress tab control; only the page whose tab is
    ''' selected is visible.
    ''' </summary>
    Friend WithEvents tabLabour As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    ''' <summary>
    ''' A GridControl shows its data through a view object, and vwLabour is a GridView, the view
    ''' type that lays out rows and columns.
    ''' </summary>
    Friend WithEvents griLabour As DevExpress.XtraGrid.GridControl
    Friend WithEvents vwLabour As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A repository item holds editor settings that grid cells can share; the search lookup kind
    ''' opens a searchable drop-down list.
    ''' </summary>
    Friend WithEvents RepositoryItemSearchLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A LayoutControl places controls through LayoutControlItem entries nested in
    ''' LayoutControlGroup objects, with Root as the top group. An EmptySpaceItem only fills space
    ''' and holds no control.
    ''' </summary>
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents tabAttachment As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents FileAttachment1 As _365.Attachment.ctrFileAttachment
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Like the other bar buttons, cmdLayout raises ItemClick when pressed, and any Handles clause
    ''' on that event runs.
    ''' </summary>
    Friend WithEvents cmdLayout As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Holds an Operation value. Until it is assigned, it has the default value for that type.
    ''' </summary>
    Private m_operationType As Operation
    ''' <summary>
    ''' Starts at 0 until assigned, so 0 cannot be told apart from an unassigned ID.
    ''' </summary>
    Private m_ID As Integer
End Class
