' Declares the state of a DevExpress ribbon form: flags, tab captions, search filters, a map from
' grids to controllers, a timer, thread references and delegate fields. The class is partial, so
' every part of it shares these fields. Each field holds its type's default until assigned.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports System.Threading
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraScheduler
Imports Aldatec.Enums
Imports Aldatec.Library
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraScheduler.Commands
Imports DevExpress.Utils
Imports DevExpress.Data.Browsing.Design
Imports GMap.NET.MapProviders
Imports GMap.NET

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class AldatecMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private m_BookingsGrid As DevExpress.XtraGrid.GridControl
    Private m_downHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
    Private components As System.ComponentModel.IContainer

#Region "Class level variables"

    Private m_OperationProcessing As Boolean
    Private m_ControlsLocked As Boolean
    Private m_TomorrowTabText As String
    Private m_TodayTabText As String
    Private m_YesterdayTabText As String
    Private m_CurrentTabText As String
    Private Const JobIDTabName As String = "Job ID"
    Private Const JobAssetTabName As String = "Asset"
    Private m_DateInitiator As String
    Private m_DateTerminator As String
    Private m_sendMessages As SendMessageDialog
    Private m_bookingTabPageLayout As JobLayout
    ''' <summary>
    ''' Keyed by GridControl, so each grid maps to at most one controller. Dictionary.Add throws for
    ''' a grid that is already a key, while the indexer replaces its controller.
    ''' </summary>
    Private m_GridList As Dictionary(Of DevExpress.XtraGrid.GridControl, UI.GridDevExController)
    ''' <summary>
    ''' A System.Threading.Timer runs its callback on a thread-pool thread, not the UI thread, so
    ''' any control access from that callback must be marshalled to the form.
    ''' </summary>
    Private m_ApplicationCheckTimer As System.Threading.Timer
    Private m_ConnectionMethods As ConfigFileMethods
    Private m_userSetting As UserSetting
    Private m_lastInfoToolTip As ToolTipControlInfo
    ''' <summary>
    ''' Defaults to 0, which DevExpress treats as the first data row's handle, not as an invalid
    ''' handle.
    ''' </summary>
    Private m_lastBookingRowHandle As Integer
    Private m_lastBookingColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private m_SearchByJobID As Int64
    Private m_SearchByPeriod As FilterText
    Private m_SearchByAssetID As FilterText

    Private m_UpdateConnectionState As UpdateConnectionStateDelegate
    Private m_CheckConnectionState As CheckConnectionStateDelegate
    Private m_SetStatusProgressBarValue As SetStatusProgressBarValueDelegate
    Private m_IncrementStatusProgressBarValue As IncrementStatusProgressBarValueDelegate

    ''' <summary>
    ''' These thread references are Nothing until assigned, so code reading a thread's state must
    ''' test for Nothing first.
    ''' </summary>
    Private m_currentJobsThread As Thread
    Private m_searchJobsThread As Thread
    Private m_currentGridJobsThread As Thread
    Private m_jobIdJobsThread As Thread
    Private m_assetJobsThread As Thread
    Private m_supplierThread1 As Thread
    Private m_supplierThread2 As Thread
    Private m_supplierSearch As Thread

    Private m_GetCurrentGridBookings As GetCurrentGridBookingsDelegate
    Private m_LoadGridViewData As LoadGridViewDataDelegate1

#End Region


End Class
