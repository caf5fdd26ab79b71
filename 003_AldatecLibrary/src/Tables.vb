''' <summary>
''' Groups string constants that name database columns, one nested class per table, so code can
''' write Tables.Job.JobID instead of repeating a literal. Every value equals its constant's
''' identifier except Job.JobTypeID, AssetFuelLog.FuelBrandID and AssetFuelLog.FuelTypeID, whose
''' values end in lower-case "Id". JobStatus also carries two enums, and ContactTypeEnum sits
''' directly under Tables. These are Const fields, so their values are copied into calling
''' assemblies at compile time, and a changed value reaches other projects only after they are
''' rebuilt.
''' </summary>
Public Class Tables

    ''' <summary>
    ''' JobInstruction, JobLabour, JobInventory and JobNote each declare a JobID constant with this
    ''' same string, so queries that relate them can use any of them.
    ''' </summary>
    Public Class Job
        Public Const JobID As String = "JobID"
        ''' <summary>
        ''' The value ends in "Id" while the identifier ends in "ID", and
        ''' JobInstructionTemplate.JobTypeID holds "JobTypeID", so the two are different strings
        ''' wherever case matters.
        ''' </summary>
        Public Const JobTypeID As String = "JobTypeId"
        Public Const JobStatusID As String = "JobStatusID"
        Public Const JobPriorityID As String = "JobPriorityID"
        Public Const Reference As String = "Reference"
        Public Const SupplierID As String = "SupplierID"
        Public Const SupplierMachineID As String = "SupplierMachineID"
        Public Const Description As String = "Description"
        Public Const EstDuration As String = "EstDuration"
        Public Const ActDuration As String = "ActDuration"
        Public Const EstDownDuration As String = "EstDownDuration"
        Public Const ActDownDuration As String = "ActDownDuration"
        ''' <summary>
        ''' Each milestone has a separate Date and Time column name, paired as DTSDate/DTSTime,
        ''' StartDate/StartTime, DTFDate/DTFTime and FinishDate/FinishTime.
        ''' </summary>
        Public Const DTSDate As String = "DTSDate"
        Public Const DTSTime As String = "DTSTime"
        Public Const StartDate As String = "StartDate"
        Public Const StartTime As String = "StartTime"
        Public Const DTFDate As String = "DTFDate"
        Public Const DTFTime As String = "DTFTime"
        Public Const FinishDate As String = "FinishDate"
        Public Const FinishTime As String = "FinishTime"
        Public Const DepartmentID As String = "DepartmentID"
        Public Const IsArchived As String = "IsArchived"
        Public Const AssignedTo As String = "AssignedTo"
        Public Const AssignedBy As String = "AssignedBy"
        Public Const AddedBy As String = "AddedBy"
        Public Const DateAdded As String = "DateAdded"
        Public Const UpdatedBy As String = "UpdatedBy"
        Public Const DateUpdated As String = "DateUpdated"
        ''' <summary>
        ''' UserView.InsertUserView in this document sends a parameter of this name as an eight-byte
        ''' SQL Server Timestamp and reads it back.
        ''' </summary>
        Public Const UpdateVer As String = "UpdateVer"
    End Class
    ''' <summary>
    ''' Column names for job statuses, plus two enums whose integer values are all set explicitly.
    ''' </summary>
    Public Class JobStatus
        Public Const JobStatusID As String = "JobStatusID"
        Public Const StatusCode As String = "StatusCode"
        Public Const StatusDescription As String = "StatusDescription"
        Public Const IsSystem As String = "IsSystem"

        ''' <summary>
        ''' The values 1 to 5 are explicit, so reordering members changes nothing, but renumbering
        ''' one changes the meaning of every cast between an integer and this enum. Awaiting_Parts
        ''' keeps its underscore because enum member names cannot contain spaces.
        ''' </summary>
        Public Enum JobStatusValues
            Completed = 1
            Scheduled = 2
            Started = 3
            Awaiting_Parts = 4
            Requested = 5
        End Enum

        ''' <summary>
        ''' A two-state enum separate from JobStatusValues: Started is 1 and NotStarted is 2, and
        ''' ReadyToStart is declared equal to NotStarted, so both names compare equal and ToString
        ''' on 2 may give either name. JobStarted.Started (1) and JobStatusValues.Started (3) share
        ''' a name but not a value.
        ''' </summary>
        Public Enum JobStarted
            Started = 1
            NotStarted = 2
            ' Not started and free to start (scheduled or requested).
            ReadyToStart = NotStarted
        End Enum


    End Class
    Public Class User
        Public Const UserID As String = "UserID"
        Public Const UserName As String = "UserName"
    End Class
    ''' <summary>
    ''' IDAsset and AssetID are two separate column names; Reading refers to an asset through
    ''' IDAsset while AssetFuelLog uses AssetID, so the two must not be swapped when building
    ''' queries.
    ''' </summary>
    Public Class Asset
        Public Const IDAsset As String = "IDAsset"
        Public Const ExternalRefID As String = "ExternalRefID"
        Public Const MachineID As String = "MachineID"
        Public Const AssetID As String = "AssetID"
        Public Const MakeID As String = "MakeID"
        Public Const ModelID As String = "ModelID"
        Public Const Year As String = "Year"
        Public Const Capacity As String = "Capacity"
        Public Const Reading As String = "Reading"
        Public Const Rego As String = "Rego"
        Public Const Serial As String = "Serial"
        Public Const Description As String = "Description"
        Public Const Operated As String = "Operated"
        Public Const NonOperated As String = "NonOperated"
        Public Const OutOfService As String = "OutOfService"
        Public Const UpdatedBy As String = "UpdatedBy"
        Public Const LastUpdated As String = "LastUpdated"
        Public Const UpdateVer As String = "UpdateVer"
    End Class
    ''' <summary>
    ''' JobInstruction and JobLabour share the same eight Date/Time column names for due and actual
    ''' start and finish.
    ''' </summary>
    Public Class JobInstruction
        Public Const JobInstructionID As String = "JobInstructionID"
        Public Const JobID As String = "JobID"
        Public Const SeqNo As String = "SeqNo"
        Public Const Description As String = "Description"
        Public Const DateDueStart As String = "DateDueStart"
        Public Const TimeDueStart As String = "TimeDueStart"
        Public Const DateStarted As String = "DateStarted"
        Public Const TimeStarted As String = "TimeStarted"
        Public Const DateDueFinish As String = "DateDueFinish"
        Public Const TimeDueFinish As String = "TimeDueFinish"
        Public Const DateFinished As String = "DateFinished"
        Public Const TimeFinished As String = "TimeFinished"
    End Class
    ''' <summary>
    ''' Estimated and actual figures each come as Duration, Rate and Total columns; nothing here
    ''' computes a total from the other two.
    ''' </summary>
    Public Class JobLabour
        Public Const JobLabourID As String = "JobLabourID"
        Public Const JobID As String = "JobID"
        Public Const LabourTypeID As String = "LabourTypeID"
        Public Const UserID As String = "UserID"
        Public Const EstimatedDuration As String = "EstimatedDuration"
        Public Const EstimatedRate As String = "EstimatedRate"
        Public Const EstimatedTotal As String = "EstimatedTotal"
        Public Const ActualDuration As String = "ActualDuration"
        Public Const ActualRate As String = "ActualRate"
        Public Const ActualTotal As String = "ActualTotal"
        Public Const DateDueStart As String = "DateDueStart"
        Public Const TimeDueStart As String = "TimeDueStart"
        Public Const DateStarted As String = "DateStarted"
        Public Const TimeStarted As String = "TimeStarted"
        Public Const DateDueFinish As String = "DateDueFinish"
        Public Const TimeDueFinish As String = "TimeDueFinish"
        Public Const DateFinished As String = "DateFinished"
        Public Const TimeFinished As String = "TimeFinished"
    End Class
    ''' <summary>
    ''' Jit is the prefix of this table's key and of the matching column in
    ''' JobInstructionTemplateLink.
    ''' </summary>
    Public Class JobInstructionTemplate
        Public Const JitID As String = "JitID"
        Public Const TemplateName As String = "TemplateName"
        Public Const AssetType As String = "AssetType"
        Public Const JobTypeID As String = "JobTypeID"
        Public Const CreatedBy As String = "CreatedBy"
        Public Const DateCreated As String = "DateCreated"
        Public Const UpdatedBy As String = "UpdatedBy"
        Public Const DateModified As String = "DateModified"
    End Class
    Public Class Instruction
        Public Const InstructionID As String = "InstructionID"
        Public Const SeqNo As String = "SeqNo"
        Public Const Description As String = "Description"
    End Class
    ''' <summary>
    ''' Each link row pairs one JitID with one InstructionID and has its own JitLinkID key.
    ''' </summary>
    Public Class JobInstructionTemplateLink
        Public Const JitLinkID As String = "JitLinkID"
        Public Const JitID As String = "JitID"
        Public Const InstructionID As String = "InstructionID"
        Public Const CreatedBy As String = "CreatedBy"
        Public Const DateCreated As String = "DateCreated"
        Public Const UpdatedBy As String = "UpdatedBy"
        Public Const DateModified As String = "DateModified"
    End Class
    ''' <summary>
    ''' Est and Actual each have Qty, Cost and Total columns; StoreID and MeasureUnitID use the same
    ''' strings as the key constants of Store and MeasureUnit.
    ''' </summary>
    Public Class JobInventory
        Public Const JobInventoryID As String = "JobInventoryID"
        Public Const JobID As String = "JobID"
        Public Const InventoryItemID As String = "InventoryItemID"
        Public Const StoreID As String = "StoreID"
        Public Const MeasureUnitID As String = "MeasureUnitID"
        Public Const EstQty As String = "EstQty"
        Public Const EstCost As String = "EstCost"
        Public Const EstTotal As String = "EstTotal"
        Public Const ActualQty As String = "ActualQty"
        Public Const ActualCost As String = "ActualCost"
        Public Const ActualTotal As String = "ActualTotal"
    End Class
    ''' <summary>
    ''' TaxID, ManufacturerID and MeasureUnitID use the same strings as the key constants of Tax,
    ''' Manufacturer and MeasureUnit.
    ''' </summary>
    Public Class InventoryItem
        Public Const InventoryItemID As String = "InventoryItemID"
        Public Const Code As String = "Code"
        Public Const Description As String = "Description"
        Public Const InventoryTypeID As String = "InventoryTypeID"
        Public Const ManufacturerID As String = "ManufacturerID"
        Public Const MeasureUnitID As String = "MeasureUnitID"
        Public Const Active As String = "Active"
        Public Const Cost As String = "Cost"
        Public Const TaxID As String = "TaxID"
        Public Const InventoryComments As String = "InventoryComments"
        Public Const Barcode As String = "Barcode"
        Public Const CreatedBy As String = "CreatedBy"
        Public Const DateCreated As String = "DateCreated"
        Public Const UpdatedBy As String = "UpdatedBy"
        Public Const DateModified As String = "DateModified"
    End Class
    ''' <summary>
    ''' One StoreID and one InventoryItemID column sit alongside the bin location and four quantity
    ''' columns: stock, minimum, maximum and reorder.
    ''' </summary>
    Public Class InvStock
        Public Const InvStockID As String = "InvStockID"
        Public Const StoreID As String = "StoreID"
        Public Const InventoryItemID As String = "InventoryItemID"
        Public Const BinLocation As String = "BinLocation"
        Public Const StockQuantity As String = "StockQuantity"
        Public Const MinimumQuantity As String = "MinimumQuantity"
        Public Const MaximumQuantity As String = "MaximumQuantity"
        Public Const ReorderQuantity As String = "ReorderQuantity"
    End Class
    Public Class MeasureUnit
        Public Const MeasureUnitID As String = "MeasureUnitID"
        Public Const MeasureUnitCode As String = "MeasureUnitCode"
        Public Const MeasureUnitDescription As String = "MeasureUnitDescription"
    End Class
    Public Class Tax
        Public Const TaxID As String = "TaxID"
        Public Const TaxCode As String = "TaxCode"
        Public Const TaxDescription As String = "TaxDescription"
        Public Const TaxPercentage As String = "TaxPercentage"
    End Class
    ''' <summary>
    ''' Store's address columns carry a Street prefix while Supplier names similar data without it
    ''' (Address, City, PostCode), so constants from one class cannot stand in for the other.
    ''' </summary>
    Public Class Store
        Public Const StoreID As String = "StoreID"
        Public Const StoreCode As String = "StoreCode"
        Public Const StoreDescription As String = "StoreDescription"
        Public Const StreetAddress As String = "StreetAddress"
        Public Const StreetSuburb As String = "StreetSuburb"
        Public Const StreetCity As String = "StreetCity"
        Public Const StreetState As String = "StreetState"
        Public Const StreetCountry As String = "StreetCountry"
        Public Const StreetPostcode As String = "StreetPostcode"
        Public Const PhoneNumber As String = "PhoneNumber"
        Public Const MobilePhoneNumber As String = "MobilePhoneNumber"
        Public Const FaxNumber As String = "FaxNumber"
        Public Const EmailAddress As String = "EmailAddress"
        Public Const WebAddress As String = "WebAddress"
        Public Const Active As String = "Active"
        Public Const Comments As String = "Comments"
        Public Const CreatedBy As String = "CreatedBy"
        Public Const DateCreated As String = "DateCreated"
        Public Const UpdatedBy As String = "UpdatedBy"
        Public Const DateModified As String = "DateModified"
    End Class
    Public Class Manufacturer
        Public Const ManufacturerID As String = "ManufacturerID"
        Public Const ManufacturerName As String = "ManufacturerName"
    End Class
    Public Class Supplier
        Public Const SupplierID As String = "SupplierID"
        Public Const SupplierTypeID As String = "SupplierTypeID"
        Public Const IsIndividual As String = "IsIndividual"
        Public Const Name As String = "Name"
        Public Const LastName As String = "LastName"
        Public Const FirstName As String = "FirstName"
        Public Const Address As String = "Address"
        Public Const Suburb As String = "Suburb"
        Public Const City As String = "City"
        Public Const State As String = "State"
        Public Const Country As String = "Country"
        Public Const PostCode As String = "PostCode"
        Public Const SMSMobile As String = "SMSMobile"
        Public Const Phone As String = "Phone"
        Public Const Fax As String = "Fax"
        Public Const Email As String = "Email"
        Public Const WebAddress As String = "WebAddress"
        Public Const Active As String = "Active"
        Public Const ContactName As String = "ContactName"
        Public Const ContactNumber As String = "ContactNumber"
        Public Const CreatedBy As String = "CreatedBy"
        Public Const DateCreated As String = "DateCreated"
        Public Const UpdatedBy As String = "UpdatedBy"
        Public Const DateModified As String = "DateModified"
    End Class
    Public Class InventoryItemSupplier
        Public Const InventoryItemSupplierID As String = "InventoryItemSupplierID"
        Public Const SupplierID As String = "SupplierID"
        Public Const InventoryItemID As String = "InventoryItemID"
        Public Const SupplierPartNumber As String = "SupplierPartNumber"
        Public Const Cost As String = "Cost"
        ''' <summary>
        ''' The constant and its value share this spelling; code that builds column names by hand
        ''' must use the same spelling.
        ''' </summary>
        Public Const Prefered As String = "Prefered"
    End Class
    Public Class JobNote
        Public Const JobNoteID As String = "JobNoteID"
        Public Const JobID As String = "JobID"
        Public Const Subject As String = "Subject"
        Public Const Description As String = "Description"
        Public Const CreatedBy As String = "CreatedBy"
        Public Const DateCreated As String = "DateCreated"
    End Class
    ''' <summary>
    ''' Note is a separate table from JobNote, has no JobID column, and uses NoteDate, Title and
    ''' Details rather than Subject and Description.
    ''' </summary>
    Public Class Note
        Public Const NoteID As String = "NoteID"
        Public Const NoteDate As String = "NoteDate"
        Public Const Title As String = "Title"
        Public Const Details As String = "Details"
        Public Const NotePriorityID As String = "NotePriorityID"
        Public Const DateAdded As String = "DateAdded"
        Public Const AddedBy As String = "AddedBy"
        Public Const LastUpdated As String = "LastUpdated"
        Public Const UpdatedBy As String = "UpdatedBy"

    End Class
    ''' <summary>
    ''' LastReading, CurrentReading and ReadingCalc are three column names; nothing in this class
    ''' computes ReadingCalc.
    ''' </summary>
    Public Class AssetFuelLog
        Public Const AssetFuelLogID As String = "AssetFuelLogID"
        Public Const AssetID As String = "AssetID"
        Public Const FuelDate As String = "FuelDate"
        Public Const LastReading As String = "LastReading"
        Public Const CurrentReading As String = "CurrentReading"
        Public Const ReadingCalc As String = "ReadingCalc"
        Public Const Litres As String = "Litres"
        Public Const TotalCost As String = "TotalCost"
        ''' <summary>
        ''' These two values end in "Id" while FuelBrand.FuelBrandID and FuelType.FuelTypeID hold
        ''' "FuelBrandID" and "FuelTypeID", so the log's constants and the lookup tables' constants
        ''' are different strings.
        ''' </summary>
        Public Const FuelBrandID As String = "FuelBrandId"
        Public Const FuelTypeID As String = "FuelTypeId"
        Public Const AddedBy As String = "AddedBy"
        Public Const DateAdded As String = "DateAdded"
        Public Const UpdatedBy As String = "UpdatedBy"
        Public Const LastUpdated As String = "LastUpdated"
    End Class
    Public Class FuelBrand
        Public Const FuelBrandID As String = "FuelBrandID"
        Public Const FuelBrandName As String = "FuelBrandName"
    End Class
    Public Class FuelType
        Public Const FuelTypeID As String = "FuelTypeID"
        Public Const FuelTypeName As String = "FuelTypeName"
    End Class
    ''' <summary>
    ''' Refers to its asset through IDAsset, matching Asset.IDAsset rather than Asset.AssetID.
    ''' </summary>
    Public Class Reading
        Public Const ReadingID As String = "ReadingID"
        Public Const IDAsset As String = "IDAsset"
        Public Const ReadingValue As String = "ReadingValue"
        Public Const IsCurrent As String = "IsCurrent"
        Public Const AddedBy As String = "AddedBy"
        Public Const DateAdded As String = "DateAdded"
    End Class

    ''' <summary>
    ''' Declared directly in Tables with explicit values 1 to 3; its Manufacturer and Store members
    ''' are separate symbols from the nested classes Tables.Manufacturer and Tables.Store and are
    ''' reached as ContactTypeEnum.Manufacturer and ContactTypeEnum.Store.
    ''' </summary>
    Public Enum ContactTypeEnum
        Customer = 1
        Manufacturer = 2
        Store = 3
    End Enum

End Class
