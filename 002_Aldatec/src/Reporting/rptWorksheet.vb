Imports Aldatec.Library
Imports DevExpress.XtraReports.UI

Namespace Reporting

    ''' <summary>
    ''' The worksheet of a job, from the tables of JobExtended.rptWorkSheet: the job's details, then
    ''' its instructions, inventory, labour and notes. The bands are laid out when the data is set.
    ''' </summary>
    Public Class rptWorksheet
        Inherits XtraReport

        ''' <summary>
        ''' The job number is used only in the page header text built when the data is set; it plays
        ''' no part in which rows are shown.
        ''' </summary>
        Private ReadOnly m_JobId As String
        Private ReadOnly m_Heading As String

        ''' <summary>
        ''' Each entry is "Field|Caption" or "Field|Caption|Format", laid out two to a row, so these
        ''' 18 make 9 rows of 20.
        ''' </summary>
        Private Shared ReadOnly DetailFields As String() = {
            "JobID|Job #", "StatusDescription|Status", "TypeDescription|Job Type", "PriorityDescription|Priority",
            "AssetID|Asset", "MachineName|Asset Type", "MakeName|Make", "ModelName|Model", "Rego|Rego", "Serial|Serial",
            "AssetReading|Reading|N0", "Reference|Reference", "DTSDate|Start Date|d", "DTFDate|Due Date|d",
            "SupplierName|Supplier", "LeadMechanic|Lead Mechanic", "SiteName|Site", "JobLocation|Location"}

        ''' <summary>
        ''' The constructor only keeps the values, and no band exists until DataSource is set, so a
        ''' caller must set it before CreateDocument, as ctlJobDetails does.
        ''' </summary>
        Public Sub New(jobId As String, Optional heading As String = "WORKSHEET")
            m_JobId = jobId
            m_Heading = heading
            Margins = New System.Drawing.Printing.Margins(50, 50, 50, 50)
        End Sub

        ''' <summary>The DataSet of JobExtended.rptWorkSheet.</summary>
        Public Shadows Property DataSource As Object
            Get
                Return MyBase.DataSource
            End Get
            Set(value As Object)
                ' Any other type throws InvalidCastException here; Nothing passes the cast and
                ' fails later at the first ds.Tables lookup.
                Dim ds = DirectCast(value, DataSet)
                ' Clearing first means setting the data again rebuilds the layout instead of
                ' adding a second copy of every band.
                Bands.Clear()
                ReportLayout.AddPageHeader(Me, $"{m_Heading} - JOB #{m_JobId}", "", Nothing)
                Dim w = ReportLayout.PageWidth(Me)
                ' With 18 fields this is 9 * 20 + 70 = 250, which holds 180 of field rows, a gap
                ' of 5 and the 60-high description box that ends at 245.
                Dim detail As New DetailBand With {.HeightF = (DetailFields.Length \ 2) * 20 + 70}
                For i = 0 To DetailFields.Length - 1
                    Dim part = DetailFields(i).Split("|"c)
                    ' Even indexes go to the left half and odd ones to the right, one row per
                    ' pair, so index 5 (Asset Type) lands at x = w/2, y = 40. The caption takes
                    ' w/6 and its value w/3, so a pair fills exactly half the width.
                    Dim x = (i Mod 2) * w / 2, y = (i \ 2) * 20
                    detail.Controls.Add(New XRLabel With {.Text = part(1), .Font = ReportLayout.HeaderFont, .BoundsF = New RectangleF(x, y, w / 6, 20)})
                    Dim field As New XRLabel With {.Font = ReportLayout.CellFont, .BoundsF = New RectangleF(x + w / 6, y, w / 3, 20)}
                    ' With no source of its own the label reads the report's data and member, set
                    ' at the end of this setter; a third part becomes a format such as {0:N0}.
                    field.DataBindings.Add("Text", Nothing, part(0), If(part.Length > 2, "{0:" & part(2) & "}", Nothing))
                    detail.Controls.Add(field)
                Next
                Dim description As New XRLabel With {.Font = ReportLayout.CellFont, .Borders = DevExpress.XtraPrinting.BorderSide.All,
                    .BoundsF = New RectangleF(0, (DetailFields.Length \ 2) * 20 + 5, w, 60)}
                description.DataBindings.Add("Text", Nothing, "Description")
                detail.Controls.Add(description)
                Bands.Add(detail)
                ' The four lists follow the detail band in this order, each table picked from the
                ' DataSet by name.
                ReportLayout.AddFixedList(Me, "Instructions", ds.Tables("DT_JobInstructions"), {"SeqNo|Seq", "Description|Instruction", "DateFinished|Finished|d", "Done|Done"})
                ReportLayout.AddFixedList(Me, "Inventory", ds.Tables("DT_JobInventory"), {"Code|Code", "Description|Description", "StoreCode|Store", "EstQty|Est. Qty", "ActualQty|Qty Used"})
                ReportLayout.AddFixedList(Me, "Labour", ds.Tables("DT_JobLabour"), {"LabourerName|Labourer", "LabourTypeDescription|Labour Type", "EstimatedDuration|Est. Hours|N2", "ActualDuration|Hours|N2"})
                ReportLayout.AddFixedList(Me, "Notes", ds.Tables("DT_JobNote"), {"DateCreated|Date|g", "Subject|Subject", "Description|Note"})
                MyBase.DataSource = ds
                DataMember = "DT_JobDetails"
            End Set
        End Property
    End Class

    ''' <summary>Prints the details of jobs: each job's sheet, one after the other in one preview.</summary>
    Public Class ctlJobDetails

        Public Shared Sub printOutSide(jobIds As List(Of Integer), Optional showWF As Utils.showWFDelegate = Nothing, Optional closeWF As Utils.closeWFDelegate = Nothing)
            Dim all As XtraReport = Nothing
            Try
                For Each id In jobIds
                    If showWF IsNot Nothing Then showWF($"Process Job #{id}")
                    Dim report As New rptWorksheet(id.ToString, "JOB DETAILS")
                    report.DataSource = JobExtended.rptWorkSheet(id)
                    ' The document is created here so that its Pages exist to be copied into the
                    ' first report.
                    report.CreateDocument()
                    ' The first job's report becomes the one shown and every later job's pages are
                    ' appended to it; an empty list leaves it Nothing and nothing is previewed.
                    If all Is Nothing Then all = report Else all.Pages.AddRange(report.Pages)
                Next
            Finally
                ' The wait form is closed even when a job fails; the exception then leaves this
                ' method before any preview.
                If closeWF IsNot Nothing Then closeWF()
            End Try
            If all IsNot Nothing Then Call New ReportPrintTool(all).ShowPreview()
        End Sub
    End Class

End Namespace
