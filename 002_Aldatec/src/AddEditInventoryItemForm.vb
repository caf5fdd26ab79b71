' Declares part of a DevExpress form class: its designer-generated editor and menu controls, and
' fields holding the current operation, an inventory item's ID and object, and two asset
' DataTables.
Option Explicit On

Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports Aldatec.Library

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AddEditInventoryItemForm
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' As a repository item, this lookup editor is attached to grid cells instead of standing alone
    ''' on the form.
    ''' </summary>
    Friend WithEvents cboAsset As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents cmdDeleteAssetLink As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu

#Region "Member Variable Declarations"

	Private m_operationType As Operation
	Private m_inventoryItemID As Integer
	Private m_inventoryItemInfo As InventoryItem
	Private mInventoryAsset As DataTable
	Private mAllAssets As DataTable

#End Region

End Class
