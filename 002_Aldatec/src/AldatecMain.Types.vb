' Declares the nested enums and delegate signatures that the AldatecMain ribbon form's other
' partial-class files use. None of it runs on its own.
Imports DevExpress.XtraGrid

Partial Public Class AldatecMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Delegate Sub CheckConnectionStateDelegate(ByVal state As Object)
    Private Delegate Sub GetCurrentGridBookingsDelegate()
    Private Delegate Sub IncrementStatusProgressBarValueDelegate(ByVal maxValue As Integer)

    ''' <summary>
    ''' Each member has a fixed integer, so code that stores or compares these values as numbers
    ''' stays stable even if members are reordered.
    ''' </summary>
    Public Enum JobDataSetType As Integer
        CurrentJobs = 0
        AllJobsIncludingCompleted = 1
        Search = 2
        Supplier = 3
        All = 4
        CurrentGrid = 5
        JobID = 6
        Asset = 7
    End Enum

    ''' <summary>
    ''' Public so callers outside the form can name a layout; it has a single member, CurrentJobs.
    ''' </summary>
    Public Enum JobLayout As Integer
        CurrentJobs = 0
    End Enum

    ''' <summary>
    ''' Private, unlike the two public enums, so only the form's own code can use these grid kinds.
    ''' </summary>
    Private Enum JobsGridType As Integer
        General = 0
        Period = 1
        Suppliers = 2
        JobID = 3
        Asset = 4
    End Enum

    Private Delegate Sub LoadGridViewDataDelegate1(ByVal grid As GridControl, ByVal jobsDS As DataSet)
    Private Delegate Sub SetStatusProgressBarValueDelegate(ByVal maxValue As Integer)
    Private Delegate Sub UpdateConnectionStateDelegate(ByVal state As Boolean)
    Private Delegate Sub WFDelegate()

End Class
