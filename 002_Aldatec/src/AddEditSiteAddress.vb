Imports Aldatec.Library
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports System.Threading
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AddEditSiteAddress
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkChargeMealAllowance As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem40 As DevExpress.XtraLayout.LayoutControlItem

#Disable Warning IDE1006 ' Naming Styles
#Enable Warning IDE1006 ' Naming Styles
    '******This is needed so that we can cancel the thread that loads streets********
    Private m_loadStreetsThread As Threading.Thread

    ''' <summary>
    ''' Windows Forms controls, the MRUEdit street lists included, may only be changed on the thread
    ''' that created them. Work coming back from the street-loading thread has to be marshalled onto
    ''' the UI thread through a delegate like this one.
    ''' </summary>
    Private m_LoadStreetsIntoMruEdit As LoadStreetsIntoMruEditDelegate
    Private m_Contacts As System.Data.DataTable
    ''' <summary>
    ''' Nullable so that "no point pinned" is kept apart from a real point: a plain PointLatLng
    ''' would default to latitude 0, longitude 0, which is itself a valid location, so test HasValue
    ''' rather than comparing coordinates.
    ''' </summary>
    Private mPinPoint As PointLatLng?

End Class
