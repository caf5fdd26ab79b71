' Defines the named constant sets shared across the program, grouped into the DAL, SMSUtils and
' SMSAPI namespaces plus several at the root. Several enums give one value more than one name, so
' aliases compare equal to their targets. Description attributes from System.ComponentModel attach
' display text to some members.
Imports System.ComponentModel
''' <summary>
''' Values start at 1, so an unassigned PriorityEnum field (0) matches no member.
''' </summary>
Public Enum PriorityEnum
    Normal = 1
    Urgent = 2
    [Next3BusinessDays] = 3
    [Next7BusinessDays] = 4
End Enum

Namespace DAL
Public Enum SourceType
    Booking
    Docket
    [Operator]
    Machine
    Attachment
    [Nothing]
    Supplier
    Customer
    Asset
End Enum

Public Enum PortfolioSource
    OperatorPortfolio
    SupplierPortfolio
    AssetPortfolio
    CustomerPortfolio
    ' The names the portfolio screens use.
    Labourer = OperatorPortfolio
    Labourers = OperatorPortfolio
    Supplier = SupplierPortfolio
    Asset = AssetPortfolio
    Customer = CustomerPortfolio
End Enum
End Namespace

Namespace SMSUtils
Public Enum MessageType
    SMS
    Email
    Push
End Enum

''' <summary>
''' Values are explicit and have gaps (12 and 15 are unused), so adding a member never shifts
''' existing numbers.
''' </summary>
Public Enum MessageTypeExt
    OperatorEmail = 4
    OperatorSMS = 5
    OtherWorkerEmail = 6
    OtherWorkerSMS = 7
    SupplierEmail = 8
    SupplierSMS = 9
    DriverEmail = 10
    DriverSMS = 11
    SupplierRequestEmail = 13
    SupplierRequestSMS = 14
    SupplierEmailConfirmation = 16
    SupplierWorkSheetEmail = 17
    WorksheetEmail = SupplierWorkSheetEmail
    NA = 999
End Enum

''' <summary>
''' Push here is 3, while MessageType.Push is 2, so casting between the two enums by number maps
''' Push to Canvas.
''' </summary>
Public Enum SMSLogMsgType
    SMS = 0
    Email = 1
    Canvas = 2
    Push = 3
End Enum

Public Enum EmailAttachmentSources
    Free
    FromFiles
    NA
    ''' <summary>
    ''' None equals NA, which is 2.
    ''' </summary>
    None = NA
End Enum
End Namespace

Namespace SMSAPI
Public Enum enuSMSServices
    SMSGLOBAL
    SMSBROADCAST
    SMSGLOBALMXT
    TEXTMAGIC
    MESSAGEMEDIA
    CLICKATEL
End Enum
End Namespace

Public Enum FormIDs
    enuJob
    SupplierAssets
    PMScheduleAsset
    PMScheduleList
    MaintenaceAlertViewId
    ' The names the screens use when saving a layout.
    Main = enuJob
    SupplierAssetsList = SupplierAssets
    ExportPMSchedule = PMScheduleList
End Enum

Public Enum SearchTextOptions
    <Description("Equals to")>
    Equal
    <Description("Begins with")>
    BeginWith
    <Description("Ends with")>
    EndWith
    <Description("Contains")>
    Contain
    ''' <summary>
    ''' These aliases carry no Description, so reading attributes from their fields finds none, even
    ''' though their values match BeginWith and Equal.
    ''' </summary>
    Begin_with = BeginWith
    [Equals] = Equal
End Enum

Public Enum DataLayerResult
    None
    Success
    StoredProcFailure
    UnknownFailure
    ConnectionFailure
    AuthenticationFailure
End Enum

''' <summary>
''' None is 0, the default, and members without a Description attribute have no display text set
''' here.
''' </summary>
Public Enum FilterType
    None
    <Description("Date")>
    SearchByDate
    <Description("Between Dates")>
    SearchBetweenDates
    <Description("Month")>
    SearchByMonth
    <[Description]("Week Day")>
    WeekDay
    Yesterday
    Today
    Tomorrow
    LastMonth
    ThisMonth
    NextMonth
    Suppliers
    <[Description]("Cust. Order Number")>
    CustomerOrderNumber
    <[Description]("Invoice Number")>
    InvoiceNumber
    <[Description]("Docket Number")>
    DocketNumber
    AdvancedFind
    <[Description]("Booking ID")>
    BookingID
    DumpSiteOrderID
    <[Description]("Work Order Number")>
    WorkOrderNumber
    <[Description]("Cust. Abbreviation")>
    CustomerAbbreviation
    <[Description]("Rental View")>
    RentalView
    <[Description]("Cust. Site Name")>
    CustomerSiteName
    <[Description]("Off Hire Number")>
    OffHireNumber
    <[Description]("Internal Job Number")>
    InternalJobNumber
    <[Description]("Asset ID")>
    AssetID
    <[Description]("Compliance")>
    SearchCompliance
    <[Description]("Conset")>
    ProjectInventory
    SuppliersWithDates
    Customers
    CustomersWithDates
End Enum
