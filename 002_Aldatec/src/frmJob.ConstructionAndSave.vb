' Builds the job form in add or edit mode, saves the job through Job.Save, and shows a job's
' prestart images in a gallery. The constructors chain so that InitializeComponent runs once,
' m_jobID is set first, and the operation type, grid view or alert is added on top. AddJob
' validates the form, builds a new Job from the form fields, saves it, takes the returned id and
' switches the open form into edit mode. UpdateJob saves the already loaded m_jobInfo and closes
' the form. Both notify the caller through refreshSub and show any exception in an error box.
#Region "Imports"

Imports Aldatec.Library
Imports Allocate365.Library
Imports System.Text.RegularExpressions
Imports DevExpress.XtraGrid.Views.Grid
Imports AutoUpdaterDotNET
Imports System.Drawing
Imports System.ComponentModel
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraScheduler.Drawing
Imports Aldatec.Reporting
Imports DevExpress.XtraEditors

#End Region

Partial Public Class frmJob
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Controls"

#End Region

#Region "Enums/Variables/Constructor"

    Private mIsLoading As Boolean = False

    ''' <summary>
    ''' Callback supplied by the caller. It is invoked with the job id only after a save returns a
    ''' positive id; when it is Nothing, no notification is sent.
    ''' </summary>
    Public Property refreshSub() As RefreshByIdDelegate
        Get
            Return _refreshSub
        End Get
        Set(ByVal Value As RefreshByIdDelegate)
            _refreshSub = Value
        End Set
    End Property

    ''' <summary>
    ''' Add mode and -1 are what the parameterless constructor leaves. AddJob overwrites m_jobID
    ''' with the id that Job.Save returns.
    ''' </summary>
    Dim m_operationType As Operation = Operation.Add
    Dim m_jobID As Integer = -1
    Dim m_SupplierContactID As Int32 = 0

    Dim m_Update As Boolean = False
    Dim m_ChangeByCode As Boolean = False

    Public ReadOnly Property GetBookingInfo() As Job
        Get
            Return m_jobInfo
        End Get
    End Property

    Public ReadOnly Property GetBookingSupplierContactID() As Int32
        Get
            Return m_SupplierContactID
        End Get
    End Property

    Public ReadOnly Property GetAttachmentSizes() As Dictionary(Of Integer, Integer)
        Get
            Return m_AttachmentSizes
        End Get
    End Property

    ''' <summary>
    ''' Returns Date.MinValue when there is no job or no start date, so callers test a single value.
    ''' Otherwise the time is dropped, so a start of 14:30 gives midnight of the same day.
    ''' </summary>
    Public ReadOnly Property GetJobDate() As DateTime
        Get
            If m_jobInfo Is Nothing Then Return Date.MinValue
            If Not m_jobInfo.StartDate.HasValue Then Return Date.MinValue
            Return m_jobInfo.StartDate.Value.Date
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    'for add Job
    Public Sub New(ByVal jobID As Integer)
        Me.New()


        m_jobID = jobID

    End Sub

    'form Edit Job
    Public Sub New(ByVal jobID As Integer,
                   ByVal operationType As Operation)

        Me.New(jobID)

        m_operationType = operationType

    End Sub


    'form Edit Job
    Public Sub New(ByVal jobID As Integer,
                   ByVal operationType As Operation, ByVal gridView As GridView, ByVal rowHandler As Integer)

        Me.New(jobID, operationType)
        m_BookingGridView = gridView
        m_BookingGridRowHandler = rowHandler

    End Sub

    'add Alert
    Public Sub New(ByVal jobID As Integer,
                   ByVal operationType As Operation, ByVal CreateforAlert As Library.PMAlert)
        ' Chains to New(jobID) rather than the two-argument overload, so it sets the operation
        ' type itself. AddJob later copies the alert's PMAlertId onto the new job.
        Me.New(jobID)
        m_operationType = operationType
        m_Alert = CreateforAlert
    End Sub

#End Region

#Region "Final routines"

    Private Sub AddJob()
        Try

            ' The early exits skip saving, but the Finally block still resets the cursor.
            If Not IsFormValid() Then Exit Sub

            Cursor.Current = Cursors.WaitCursor

            ' A fresh Job replaces any earlier m_jobInfo. If GetJobFieldValue fails, this partly
            ' filled object stays in m_jobInfo and nothing is saved.
            m_jobInfo = New Job(Nothing)

            If Not GetJobFieldValue(m_jobInfo, m_operationType) Then Exit Sub

            If (Not m_Alert Is Nothing) Then m_jobInfo.PMAlertId = m_Alert.PMAlertId

            Dim rc As Long
            rc = Job.Save(m_jobInfo, GlobalApp.UsUserID)

            ' Save reports failure as zero or a negative value and success as the new id. For
            ' example, rc = 1234 becomes both m_jobID and the job's JobID.
            If rc <= 0 Then Throw New Exception("Cannot save Job")

            m_jobID = rc
            m_jobInfo.JobID = rc

            ' The form switches to edit mode before the details reload, and only then is the
            ' attachment control pointed at the new id. Unlike UpdateJob, the form stays open.
            PrepareFormForEditJob()

            GetJobDetails()

            FileAttachment2.SourceId = m_jobID

            If refreshSub IsNot Nothing Then
                refreshSub.Invoke(m_jobID)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub UpdateJob()

        Try
            If Not IsFormValid() Then Exit Sub

            Cursor.Current = Cursors.WaitCursor

            ' UpdateJob depends on a job loaded earlier and never creates one.
            If m_jobInfo Is Nothing Then
                XtraMessageBox.Show("An error occurred (no current job) and the job was not updated.")
                Exit Sub
            End If

            If Not GetJobFieldValue(m_jobInfo, m_operationType) Then Exit Sub

            Dim rc As Long
            rc = Job.Save(m_jobInfo, GlobalApp.UsUserID)

            If rc <= 0 Then Throw New Exception("Cannot save Job")

            If refreshSub IsNot Nothing Then
                refreshSub.Invoke(m_jobInfo.JobID)
            End If
            ' The form closes only after the callback has run.
            Me.CloseForm(CloseReason.Ok)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

#End Region

#Region "Sub-Tab - Attachment"

#End Region



#Region "Prestart Alert & Email"


#End Region

#Region "Sub-tab - Energy and Messages"

#Region "imgList_PrestartImages"
    ''' <summary>handles the imgList_PrestartImages double click, display the image on screen</summary>
    Private Sub imgList_PrestartImages_DoubleClick(sender As Object, e As EventArgs) Handles imgList_PrestartImages.DoubleClick

        Dim galleryControl As DevExpress.XtraBars.Ribbon.GalleryControl = CType(sender, DevExpress.XtraBars.Ribbon.GalleryControl)
        ' DoubleClick carries no location, so the hit test uses the current mouse position
        ' converted to gallery coordinates.
        Dim hitInfo As DevExpress.XtraBars.Ribbon.ViewInfo.RibbonHitInfo = galleryControl.CalcHitInfo(galleryControl.PointToClient(MousePosition))
        Dim itemIsClicked As Boolean = hitInfo.HitTest = DevExpress.XtraBars.Ribbon.ViewInfo.RibbonHitTest.GalleryItem

        If itemIsClicked Then
            If hitInfo.GalleryItem IsNot Nothing AndAlso hitInfo.GalleryItem.Tag IsNot Nothing Then
                ' find the form
                Dim am As frmViewImage = Nothing
                ' Reuses an open viewer found by form name so that repeated double clicks share
                ' one window. A missing or disposed viewer is replaced.
                For Each f As Form In Application.OpenForms
                    If f.Name = "frmViewImage" Then
                        am = f
                        Exit For
                    End If
                Next

                If am Is Nothing OrElse am.IsDisposed Then
                    am = New frmViewImage()
                End If

                ' The Tag holds the decoded Image stored by showPrestartImages.
                am.DisplayImg = CType(hitInfo.GalleryItem.Tag, Image)
                am.Show()
                am.BringToFront()

            End If
        End If

    End Sub

    Private Sub showPrestartImages(jobId As Long)
        Dim imageCounter As Integer = 0
        Try
            ' Clearing first stops repeated calls from stacking duplicate groups.
            imgList_PrestartImages.Gallery.Groups.Clear()

            Dim ds As DataSet = JobExtended.getPrestartImages(jobId)

            Dim imgString As String = ""

            imgList_PrestartImages.Gallery.AllowHoverImages = False

            If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then
                Dim group = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
                For Each dr As DataRow In ds.Tables(0).Rows
                    ' Rows whose value is null or 1000 characters or shorter are skipped. Longer
                    ' strings are decoded as base64, and a decode that returns Nothing is skipped
                    ' too.
                    If Not DBNull.Value.Equals(dr("imgString")) AndAlso dr("imgString").ToString().Length > 1000 Then
                        Dim prestartImage As Image = Utils.convertBased642Image(dr("imgString").ToString())
                        If Not prestartImage Is Nothing Then
                            Dim gi As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem(prestartImage, Nothing, "", "", 0, 0, Nothing, "")
                            gi.Tag = prestartImage
                            group.Items.Add(gi)
                            imageCounter += 1
                        End If
                    End If
                Next
                ' The group is added even when every row was skipped, leaving it empty.
                imgList_PrestartImages.Gallery.Groups.Add(group)
            End If
        Catch ex As Exception
            ' An error leaves the gallery cleared, or holding only the images added before the
            ' failure.
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

#End Region

#End Region


End Class
