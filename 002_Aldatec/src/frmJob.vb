' Declares the controls, layout items and private state of a DevExpress job form, split across a
' partial class marked as designer-generated. The editors, lookups, buttons and embedded job
' controls sit inside one LayoutControl whose Root group holds nested groups and a tabbed group.
' The private fields after the event hold three thread references, the current Job object, a
' dictionary keyed by integer, a remembered grid view with a row handle, an alert object and a
' refresh delegate. No field gets a value in these declarations, so every one starts as Nothing or
' zero.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports Aldatec.Reporting
Imports mapInfo = _365.Maps.Component

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJob
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds a DataTable that stays Nothing until assigned, so any code reading its rows must first
    ''' check it for Nothing.
    ''' </summary>
    Private m_DPISubrubs As DataTable
    ''' <summary>
    ''' Component container of the standard WinForms designer pattern; it is Nothing until something
    ''' creates it, so disposal code must allow for that.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls with Handles clauses; assigning a new
    ''' instance to such a field detaches those handlers from the old object and attaches them to
    ''' the new one, and renaming a field breaks every Handles clause that names it.
    ''' </summary>
    Friend WithEvents cboLeadMechanic As DevExpress.XtraEditors.LookUpEdit
    ''' <summary>
    ''' These four embedded controls are Friend, so any code in the same assembly can reach them
    ''' directly, not only this form.
    ''' </summary>
    Friend WithEvents ctrJobInstruction1 As Aldatec.ctrJobInstruction
    Friend WithEvents ctrJobLabour1 As Aldatec.ctrJobLabour
    Friend WithEvents ctrJobInventory1 As Aldatec.ctrJobInventory
    Friend WithEvents ctrJobNote1 As Aldatec.ctrJobNote
    ''' <summary>
    ''' Every visible editor is placed through a LayoutControlItem inside this LayoutControl; Root
    ''' is the top group that the nested groups and the tabbed group hang from.
    ''' </summary>
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtJobLocation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cboJobSubType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtInternalJobNumber As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' A SearchLookUpEdit shows its drop-down list through a GridView, which is why each search
    ''' lookup here is declared next to a view and at least one grid column.
    ''' </summary>
    Friend WithEvents cboSiteAddressContacts As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents cboCustomerContactView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cboSiteAddress As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents cboSiteAddressView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cboSiteAddressContactsView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdAddSiteAddress As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdEditSiteAddress As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdAddSiteContact As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdEditSiteContact As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup8 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup10 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents loUpdateReading As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A DevExpress GalleryControl shows its items through the GalleryControlClient declared just
    ''' after it, so the two are used as a pair.
    ''' </summary>
    Friend WithEvents imgList_PrestartImages As DevExpress.XtraBars.Ribbon.GalleryControl
    Friend WithEvents GalleryControlClient1 As DevExpress.XtraBars.Ribbon.GalleryControlClient
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents txtDescription As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem41 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cboStreetType1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtStreetNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents checkCorner As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents checkLot As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cboStreet As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cboStreetType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cboStreet1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cboState As DevExpress.XtraEditors.LookUpEdit
    ''' <summary>
    ''' An MRUEdit keeps a list of recently entered values alongside free text, unlike the
    ''' LookUpEdit editors above it that pick from bound data.
    ''' </summary>
    Friend WithEvents cboSuburb As DevExpress.XtraEditors.MRUEdit
    ''' <summary>
    ''' The tab pages below are LayoutControlGroups held by this TabbedControlGroup, each paired
    ''' with a single layout item that hosts one embedded control.
    ''' </summary>
    Friend WithEvents Tabs As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents loJobSubType As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tabInstruction As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tabLabour As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem37 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tabInventory As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem38 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tabNote As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem39 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tabAttachment As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem40 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem43 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem44 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents loAddNo As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' EmptySpaceItem entries only take up room in the layout and host no control.
    ''' </summary>
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem46 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem47 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem48 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents loCorAdd As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents loCorType As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem51 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem52 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents cmdSearchMap As Allocate365.Library.BaseButton
    Friend WithEvents txtPostalCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem42 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Raised through the delegate type ReadingValueChangedEventHandler; with RaiseEvent, raising
    ''' the event when no handler is attached does nothing.
    ''' </summary>
    Public Event ReadingValueChanged As ReadingValueChangedEventHandler

    ''' <summary>
    ''' A Thread object cannot be started again once it has run, so each load needs a new Thread
    ''' assigned to these fields; work on these threads must not touch the form's controls directly
    ''' but marshal back to the UI thread.
    ''' </summary>
    Private m_loadJobTypesThread As System.Threading.Thread
    Private m_loadJobStatusThread As System.Threading.Thread
    Private m_loadJobPrioritysThread As System.Threading.Thread
    ''' <summary>
    ''' The Job object the form works on; it is Nothing until assigned, so code that reads it before
    ''' then must check.
    ''' </summary>
    Private m_jobInfo As Aldatec.Library.Job
    ''' <summary>
    ''' Dictionary mapping integer keys to integer values; Add throws on a key already present,
    ''' while assignment through the indexer overwrites the existing value.
    ''' </summary>
    Private m_AttachmentSizes As Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' Holds a GridView reference together with the row handle below it, so the two should be set
    ''' and read as a pair.
    ''' </summary>
    Private m_BookingGridView As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' A DevExpress row handle is not a position in the data source: group rows have negative
    ''' handles, so resolve it through the stored view rather than using it as a list index.
    ''' </summary>
    Private m_BookingGridRowHandler As Integer
    Private m_Alert As Aldatec.Library.PMAlert

    ''' <summary>
    ''' Invoking this delegate while it is still Nothing throws a NullReferenceException, so callers
    ''' must check it before calling.
    ''' </summary>
    Private _refreshSub As RefreshByIdDelegate

End Class
