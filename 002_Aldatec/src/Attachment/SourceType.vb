Namespace Global._365.Attachment.DAL

    ''' <summary>
    ''' The kind of record an attachment belongs to, stored in FileAttachment.SourceType. The
    ''' screens spell some kinds two ways (the designer's name and the code's), so those names share
    ''' one value; VB names ignore case, so Job also stands for JOB.
    ''' </summary>
    Public Enum SourceType
        None = 0
        Job = 1
        Jobs = Job
        Assets = 2
        Labourers = 3
        SiteAddress = 4
        enSiteAddress = SiteAddress
        Portfolio = 5
        PMSchedule = 6
        ScheduledMaintenanceTemplate = PMSchedule
        SERVICEREQUEST = 7
    End Enum

End Namespace
