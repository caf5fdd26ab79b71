-- The application database on MariaDB: the tables of the SQL Server database the program was
-- written for, with the column types the code sends (bit as BOOLEAN, decimal as DECIMAL(19,4),
-- nvarchar as VARCHAR or LONGTEXT, image as LONGBLOB, rowversion as BINARY(8) from a sequence).
-- Loaded by load.sh in the default sql_mode; the client side (stubs/ApplicationBlocks) runs the
-- program's own SQL with MSSQL in sql_mode.

CREATE SEQUENCE IF NOT EXISTS rowver_seq;

-- A BOOLEAN result column (TINYINT(1)), so that a computed flag reaches the program as Boolean.
CREATE OR REPLACE FUNCTION to_bit(v INT) RETURNS BOOLEAN DETERMINISTIC RETURN v <> 0;

-- A. Users, security, user settings & saved views (8 tables)

CREATE TABLE IF NOT EXISTS `Sec_FunctionAreas` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `AvailablePermissionBits` INT NULL,
  `Name` LONGTEXT NULL
);
CREATE TABLE IF NOT EXISTS `Sec_Group` (
  `Id` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `Name` LONGTEXT NULL,
  `isEnable` BOOLEAN NULL DEFAULT 0
);
CREATE TABLE IF NOT EXISTS `Sec_GroupPermission` (
  `GroupID` INT NULL,
  `FunctionID` INT NULL,
  `PermissionBitWise` INT NULL
);
CREATE TABLE IF NOT EXISTS `Sec_Permission` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `Code` LONGTEXT NULL,
  `Name` LONGTEXT NULL,
  `BitwiseValue` INT NULL
);
CREATE TABLE IF NOT EXISTS `Sec_UserGroup` (
  `GroupID` INT NULL,
  `UserID` INT NULL
);
CREATE TABLE IF NOT EXISTS `User` (
  `UserID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `Extension` LONGTEXT NULL,
  `stopSLA` BOOLEAN NULL DEFAULT 0,
  `UserName` VARCHAR(100) NULL,
  `Password` VARCHAR(100) NULL,
  `FullName` VARCHAR(100) NULL,
  `Email` VARCHAR(150) NULL,
  `Mobile` VARCHAR(15) NULL,
  `AccountLocked` BOOLEAN NULL DEFAULT 0,
  `IsAdministrator` BOOLEAN NULL DEFAULT 0,
  `LastUpdated` DATETIME NULL,
  `UpdatedBy` INT NULL,
  `UpdateVer` BINARY(8) NULL DEFAULT (UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"))),
  `SecurityPermissions` LONGTEXT NULL,
  `Position` LONGTEXT NULL,
  `Prefix` LONGTEXT NULL
);
CREATE OR REPLACE TRIGGER `User_UpdateVer` BEFORE UPDATE ON `User` FOR EACH ROW SET NEW.UpdateVer = UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"));
CREATE TABLE IF NOT EXISTS `UserSetting` (
  `UserSettingID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `UserID` INT NULL,
  `SmtpUsername` VARCHAR(100) NULL,
  `SmtpPassword` VARCHAR(100) NULL,
  `useCustomFilter` BOOLEAN NULL DEFAULT 0,
  `BookingEquipmentViewID` INT NULL,
  `Port` INT NULL,
  `MainScreenLayout` LONGBLOB NULL,
  `BookingLayout` INT NULL,
  `UserViewID` INT NULL,
  `ShowDashBoard` BOOLEAN NULL DEFAULT 0,
  -- The default views that SaveUserViewDialog sets through Save_UserSettingDefaultView.
  `SupplierAssetViewId` INT NULL,
  `PMScheduleAssetViewId` INT NULL,
  `PMScheduleListViewId` INT NULL,
  `MaintenaceAlertViewId` INT NULL
);
CREATE TABLE IF NOT EXISTS `UserView` (
  `UserViewID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `Layout` LONGTEXT NULL,
  `UserID` INT NULL,
  `ViewName` VARCHAR(50) NULL,
  `Formid` INT NULL,
  `LastUpdated` DATETIME NULL,
  `UpdateVer` BINARY(8) NULL DEFAULT (UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0")))
);
CREATE OR REPLACE TRIGGER `UserView_UpdateVer` BEFORE UPDATE ON `UserView` FOR EACH ROW SET NEW.UpdateVer = UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"));

-- B. Assets, machines (asset types), makes/models, readings, fuel, GPS (14 tables)

CREATE TABLE IF NOT EXISTS `Asset` (
  `IDAsset` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `AssetID` VARCHAR(100) NULL,
  `MachineID` INT NULL,
  `GPSIdentifier` VARCHAR(255) NULL,
  `ExternalRefID` BIGINT NULL,
  `MakeID` INT NULL,
  `ModelID` INT NULL,
  `Year` INT NULL,
  `Capacity` VARCHAR(20) NULL,
  `Reading` DECIMAL(19,4) NULL,
  `Rego` VARCHAR(20) NULL,
  `Serial` VARCHAR(100) NULL,
  `Description` TEXT NULL,
  `Operated` BOOLEAN NULL DEFAULT 0,
  `NonOperated` BOOLEAN NULL DEFAULT 0,
  `OutOfService` BOOLEAN NULL DEFAULT 0,
  `PurchaseDate` DATETIME NULL,
  `PurchaseCost` DECIMAL(19,4) NULL,
  `WarrantyStart` DATETIME NULL,
  `WarrantyFinish` DATETIME NULL,
  `SupplierID` BIGINT NULL,
  `OperatorDriver` VARCHAR(255) NULL,
  `RegisteredEntity` VARCHAR(255) NULL,
  `Archived` BOOLEAN NULL DEFAULT 0,
  `HealthStatus` INT NULL,
  `AssetTags` LONGTEXT NULL,
  `SecondReading` DECIMAL(19,4) NULL,
  `UpdatedBy` INT NULL,
  `LastUpdated` DATETIME NULL,
  `UpdateVer` BINARY(8) NULL DEFAULT (UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"))),
  `DateAdded` DATETIME NULL,
  `AddedBy` INT NULL
);
CREATE OR REPLACE TRIGGER `Asset_UpdateVer` BEFORE UPDATE ON `Asset` FOR EACH ROW SET NEW.UpdateVer = UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"));
CREATE TABLE IF NOT EXISTS `AssetFuelLog` (
  `AssetFuelLogID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `AssetID` INT NULL,
  `FuelDate` DATETIME NULL,
  `LastReading` DECIMAL(19,4) NULL,
  `CurrentReading` DECIMAL(19,4) NULL,
  `ReadingCalc` DECIMAL(19,4) NULL,
  `Litres` DECIMAL(19,4) NULL,
  `TotalCost` DECIMAL(19,4) NULL,
  `FuelBrandId` INT NULL,
  `FuelTypeId` INT NULL,
  `AddedBy` INT NULL,
  `DateAdded` DATETIME NULL,
  `UpdatedBy` INT NULL,
  `LastUpdated` DATETIME NULL
);
CREATE TABLE IF NOT EXISTS `AssetFuelLog_import` (
  `Rego` LONGTEXT NULL,
  `FuelDate` DATETIME NULL,
  `Reading` DECIMAL(19,4) NULL,
  `Litres` DECIMAL(19,4) NULL,
  `Cost` DECIMAL(19,4) NULL,
  `Brand` LONGTEXT NULL,
  `FuelType` LONGTEXT NULL
);
CREATE TABLE IF NOT EXISTS `FuelBrand` (
  `FuelBrandID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `FuelBrandName` VARCHAR(20) NULL
);
CREATE TABLE IF NOT EXISTS `FuelType` (
  `FuelTypeID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `FuelTypeName` VARCHAR(255) NULL
);
CREATE TABLE IF NOT EXISTS `GPSProvider` (
  `GPSProviderID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `ProviderName` VARCHAR(100) NULL
);
CREATE TABLE IF NOT EXISTS `InventoryItemAsset` (
  `InventoryItemID` BIGINT NULL,
  `MachineId` INT NULL,
  `IDAsset` BIGINT NULL
);
CREATE TABLE IF NOT EXISTS `Machine` (
  -- An asset type's id is an int to the code: frmAddEditSchedule.LoadAssets matches the ASSETS rows'
  -- MachineID against Integer ids (Hashtable.ContainsValue), which a BIGINT (Int64) never equals.
  `MachineID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `MachineName` VARCHAR(255) NULL,
  `DisplayOrder` INT NULL,
  `ExternalRefID` INT NULL,
  `Abbreviation` VARCHAR(20) NULL,
  `HasSizes` BOOLEAN NULL DEFAULT 0,
  `LastUpdated` DATETIME NULL,
  `UpdatedBy` INT NULL,
  `UpdateVer` BINARY(8) NULL DEFAULT (UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"))),
  -- The asset-type list (Machine.getAll, select *) sorts and drags on "Order", which Save Order
  -- writes back as DisplayOrder.
  `Order` DECIMAL(19,4) AS (IFNULL(`DisplayOrder`, 0)) VIRTUAL
);
CREATE OR REPLACE TRIGGER `Machine_UpdateVer` BEFORE UPDATE ON `Machine` FOR EACH ROW SET NEW.UpdateVer = UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"));
CREATE TABLE IF NOT EXISTS `MachineAttachment` (
  `MachineAttachmentID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `MachineID` INT NULL,
  `AttachmentID` INT NULL,
  `LastUpdated` DATETIME NULL,
  `UpdatedBy` INT NULL,
  `UpdateVer` BINARY(8) NULL DEFAULT (UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0")))
);
CREATE OR REPLACE TRIGGER `MachineAttachment_UpdateVer` BEFORE UPDATE ON `MachineAttachment` FOR EACH ROW SET NEW.UpdateVer = UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"));
CREATE TABLE IF NOT EXISTS `Make` (
  `MakeID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `MakeName` VARCHAR(50) NULL,
  `ExternalRefID` BIGINT NULL
);
CREATE TABLE IF NOT EXISTS `Model` (
  `ModelID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `MakeID` BIGINT NULL,
  `ExternalRefID` BIGINT NULL,
  `ModelName` VARCHAR(50) NULL
);
CREATE TABLE IF NOT EXISTS `NavmanConfig` (
  `SessionId` LONGTEXT NULL,
  `OwnerId` LONGTEXT NULL
);
CREATE TABLE IF NOT EXISTS `PortfolioTypeMachineLink` (
  `PortfolioTypeID` INT NULL,
  `MachineID` INT NULL
);
CREATE TABLE IF NOT EXISTS `Reading` (
  `ReadingID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `IsCurrent` BOOLEAN NULL DEFAULT 0,
  `IDAsset` BIGINT NULL,
  `ReadingValue` DECIMAL(19,4) NULL,
  `AddedBy` INT NULL,
  `DateAdded` DATETIME NULL
);

-- C. Jobs: job, job instructions/labour/inventory/notes, job types/status/priority, instruction templates (17 tables)

CREATE TABLE IF NOT EXISTS `Booking` (
  `ID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `WaiverSignature` VARCHAR(255) NULL,
  `WaiverTextFull` VARCHAR(255) NULL,
  `WaiverCheckText` VARCHAR(255) NULL,
  `WaiverCheckValue` VARCHAR(255) NULL,
  `WaiverCheckDate` DATETIME NULL
);
CREATE TABLE IF NOT EXISTS `Instruction` (
  `InstructionID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `SeqNo` INT NULL,
  `Description` LONGTEXT NULL
);
CREATE TABLE IF NOT EXISTS `InstructionTemplateAssetType` (
  `Id` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `JitID` BIGINT NULL,
  `AssetType` BIGINT NULL
);
CREATE TABLE IF NOT EXISTS `Job` (
  `JobID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `IDAsset` BIGINT NULL,
  `JobTypeId` BIGINT NULL,
  `JobStatusID` BIGINT NULL,
  `JobPriorityID` BIGINT NULL,
  `Reference` VARCHAR(50) NULL,
  `Description` TEXT NULL,
  `EstDuration` DECIMAL(19,4) NULL,
  `ActDuration` DECIMAL(19,4) NULL,
  `EstDownDuration` DECIMAL(19,4) NULL,
  `ActDownDuration` DECIMAL(19,4) NULL,
  `DTSDate` DATETIME NULL,
  `DTSTime` DATETIME NULL,
  `StartDate` DATETIME NULL,
  `StartTime` DATETIME NULL,
  `DTFDate` DATETIME NULL,
  `DTFTime` DATETIME NULL,
  `FinishDate` DATETIME NULL,
  `FinishTime` DATETIME NULL,
  `DepartmentID` INT NULL,
  `IsArchived` BOOLEAN NULL DEFAULT 0,
  `AssignedTo` INT NULL,
  `AssignedBy` INT NULL,
  `PMAlertId` INT NULL,
  `TimeOfJobReading` DECIMAL(19,4) NULL,
  `JobLocation` VARCHAR(255) NULL,
  `LeadMechanicId` INT NULL,
  `SupplierID` INT NULL,
  `JobSubTypeId` INT NULL,
  `SiteAddressID` INT NULL,
  `SiteAddressContactId` BIGINT NULL,
  `SiteJobNumber` LONGTEXT NULL,
  `IsLot` BOOLEAN NULL DEFAULT 0,
  `StreetNum` LONGTEXT NULL,
  `StreetName` LONGTEXT NULL,
  `StreetType` LONGTEXT NULL,
  `Suburb` LONGTEXT NULL,
  `State` INT NULL,
  `hasCorner` BOOLEAN NULL DEFAULT 0,
  `CornerStreetName` LONGTEXT NULL,
  `CornerStreetType` LONGTEXT NULL,
  `PostalCode` LONGTEXT NULL,
  `AddedBy` INT NULL,
  `DateAdded` DATETIME NULL,
  `UpdatedBy` INT NULL,
  `DateUpdated` DATETIME NULL,
  `UpdateVer` BINARY(8) NULL DEFAULT (UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"))),
  `SupplierMachineID` INT NULL
);
CREATE OR REPLACE TRIGGER `Job_UpdateVer` BEFORE UPDATE ON `Job` FOR EACH ROW SET NEW.UpdateVer = UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"));
CREATE TABLE IF NOT EXISTS `JobInstruction` (
  `JobInstructionID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `JobID` BIGINT NULL,
  `SeqNo` INT NULL,
  `Description` VARCHAR(200) NULL,
  `DateDueStart` DATETIME NULL,
  `TimeDueStart` DATETIME NULL,
  `DateStarted` DATETIME NULL,
  `TimeStarted` DATETIME NULL,
  `DateDueFinish` DATETIME NULL,
  `TimeDueFinish` DATETIME NULL,
  `DateFinished` DATETIME NULL,
  `TimeFinished` DATETIME NULL,
  `EstCost` DECIMAL(19,4) NULL,
  `ActCost` DECIMAL(19,4) NULL
);
CREATE TABLE IF NOT EXISTS `JobInstructionTemplate` (
  `JitID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `TemplateName` VARCHAR(50) NULL,
  `AssetType` INT NULL,
  `JobTypeID` INT NULL,
  `CreatedBy` INT NULL,
  `DateCreated` DATETIME NULL,
  `UpdatedBy` INT NULL,
  `DateModified` DATETIME NULL
);
CREATE TABLE IF NOT EXISTS `JobInstructionTemplateLink` (
  `JitLinkID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `JitID` BIGINT NULL,
  `InstructionID` BIGINT NULL,
  `CreatedBy` INT NULL,
  `DateCreated` DATETIME NULL,
  `UpdatedBy` INT NULL,
  `DateModified` DATETIME NULL
);
CREATE TABLE IF NOT EXISTS `JobInventory` (
  `JobInventoryID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `InventoryItemID` BIGINT NULL,
  `JobID` BIGINT NULL,
  `StoreID` INT NULL,
  `MeasureUnitID` INT NULL,
  `EstQty` DOUBLE NULL,
  `EstCost` DOUBLE NULL,
  `EstTotal` DOUBLE NULL,
  `ActualQty` DOUBLE NULL,
  `ActualCost` DOUBLE NULL,
  `ActualTotal` DOUBLE NULL
);
CREATE TABLE IF NOT EXISTS `JobLabour` (
  `JobLabourID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `LabourerID` INT NULL,
  `JobID` BIGINT NULL,
  `LabourTypeID` BIGINT NULL,
  `UserID` INT NULL,
  `EstimatedDuration` DECIMAL(19,4) NULL,
  `EstimatedRate` DECIMAL(19,4) NULL,
  `EstimatedTotal` DECIMAL(19,4) NULL,
  `ActualDuration` DECIMAL(19,4) NULL,
  `ActualRate` DECIMAL(19,4) NULL,
  `ActualTotal` DECIMAL(19,4) NULL,
  `DateDueStart` DATETIME NULL,
  `TimeDueStart` DATETIME NULL,
  `DateStarted` DATETIME NULL,
  `TimeStarted` DATETIME NULL,
  `DateDueFinish` DATETIME NULL,
  `TimeDueFinish` DATETIME NULL,
  `DateFinished` DATETIME NULL,
  `TimeFinished` DATETIME NULL,
  `PO` VARCHAR(50) NULL
);
CREATE TABLE IF NOT EXISTS `JobNote` (
  `JobNoteID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `JobID` BIGINT NULL,
  `Subject` LONGTEXT NULL,
  `Description` LONGTEXT NULL,
  `CreatedBy` INT NULL,
  `DateCreated` DATETIME NULL
);
CREATE TABLE IF NOT EXISTS `JobPriority` (
  `JobPriorityID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `PriorityCode` LONGTEXT NULL,
  `PriorityDescription` LONGTEXT NULL,
  `PriorityColorCode` INT NULL
);
CREATE TABLE IF NOT EXISTS `JobStatus` (
  `JobStatusID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `StatusCode` LONGTEXT NULL,
  `StatusDescription` LONGTEXT NULL,
  `IsSystem` BOOLEAN NULL DEFAULT 0
);
CREATE TABLE IF NOT EXISTS `JobSubType` (
  `Id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `JobTypeId` INT NULL,
  `Name` LONGTEXT NULL
);
CREATE TABLE IF NOT EXISTS `JobType` (
  `JobTypeID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `TypeCode` LONGTEXT NULL,
  `TypeDescription` LONGTEXT NULL
);
CREATE TABLE IF NOT EXISTS `LabourType` (
  `LabourTypeID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `Code` VARCHAR(10) NULL,
  `Description` VARCHAR(100) NULL,
  `HourlyRate` DOUBLE NULL
);
CREATE TABLE IF NOT EXISTS `SystemGeneratedNo` (
  `WorkOrderNumber` INT NULL
);
CREATE TABLE IF NOT EXISTS `Tmp_TemplateImport` (
  `userId` INT NULL,
  `TemplateName` LONGTEXT NULL,
  `AssetType` LONGTEXT NULL,
  `JobType` LONGTEXT NULL,
  `Seq` SMALLINT NULL,
  `Description` LONGTEXT NULL
);

-- D. PM schedules & alerts, schedule view, diary notes, checklists, SMS alerts (12 tables)

CREATE TABLE IF NOT EXISTS `ChecklistQuestion` (
  `ChecklistQuestionID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `Question` LONGTEXT NULL,
  `UpdatedBy` INT NULL,
  `LastUpdated` DATETIME NULL,
  `UpdateVer` BINARY(8) NULL DEFAULT (UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0")))
);
CREATE OR REPLACE TRIGGER `ChecklistQuestion_UpdateVer` BEFORE UPDATE ON `ChecklistQuestion` FOR EACH ROW SET NEW.UpdateVer = UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"));
CREATE TABLE IF NOT EXISTS `ChecklistResponse` (
  `ChecklistResponseID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `BookingID` INT NULL
);
ALTER TABLE `ChecklistResponse` ADD COLUMN IF NOT EXISTS `BookingID` INT NULL;
CREATE TABLE IF NOT EXISTS `Note` (
  `NoteID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `NoteDate` DATETIME NULL,
  `Title` VARCHAR(100) NULL,
  `Details` VARCHAR(255) NULL,
  `NotePriorityID` INT NULL,
  `isPrivate` BOOLEAN NULL DEFAULT 0,
  `DateAdded` DATETIME NULL,
  `AddedBy` INT NULL,
  `LastUpdated` DATETIME NULL,
  `UpdatedBy` INT NULL
);
CREATE TABLE IF NOT EXISTS `PMAlert` (
  `PMAlertId` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `PMScheduleID` BIGINT NULL,
  `RaisedOnDate` DATETIME NULL,
  `ScheduledDate` DATETIME NULL,
  `IDAsset` BIGINT NULL,
  `ScheduledMeter` DECIMAL(19,4) NULL,
  `isRemoved` BOOLEAN NULL,
  `RemovedDate` DATETIME NULL,
  `RemovedBy` INT NULL,
  `RemovedNote` VARCHAR(500) NULL
);
CREATE TABLE IF NOT EXISTS `PMAssetLink` (
  `PMAssetLinkID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `PMScheduleID` BIGINT NULL,
  `IDAsset` INT NULL
);
CREATE TABLE IF NOT EXISTS `PMInstruction` (
  `PMInstructionID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `PMScheduleID` BIGINT NULL,
  `SeqNo` INT NULL,
  `Description` VARCHAR(200) NULL
);
CREATE TABLE IF NOT EXISTS `PMInventory` (
  `PMInventoryID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `InventoryItemID` BIGINT NULL,
  `PMScheduleID` BIGINT NULL,
  `EstQty` DECIMAL(19,4) NULL,
  `DateUpdated` DATETIME NULL,
  `DateAdded` DATETIME NULL,
  `AddedBy` INT NULL,
  `UpdatedBy` INT NULL
);
CREATE TABLE IF NOT EXISTS `PMLabour` (
  `PMLabourId` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `PMScheduleID` BIGINT NULL,
  `LabourerID` INT NULL,
  `EstHour` DECIMAL(19,4) NULL
);
CREATE TABLE IF NOT EXISTS `PMSchedule` (
  `PMScheduleID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `PMName` VARCHAR(255) NULL,
  `JobTypeID` BIGINT NULL,
  `JobPriorityID` BIGINT NULL,
  `JobStatusID` BIGINT NULL,
  `TimeOrMeter` INT NULL,
  `EveryUnit` INT NULL,
  `TimeMeterFrequencyTypeID` INT NULL,
  `TimeFirstStartDate` DATETIME NULL,
  `MeterFirstStartUnit` INT NULL,
  `TriggerTypeID` INT NULL,
  `TriggerUnit` INT NULL,
  `EstDuration` DECIMAL(19,4) NULL,
  `Description` TEXT NULL,
  `BasedOnLastService` BOOLEAN NULL,
  `DateUpdated` DATETIME NULL,
  `DateAdded` DATETIME NULL,
  `AddedBy` INT NULL,
  `UpdatedBy` INT NULL
);
CREATE TABLE IF NOT EXISTS `SMSAlert` (
  `SMSAlertID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `BookingID` INT NULL,
  `DateSent` DATETIME NULL,
  `SentBy` INT NULL,
  `UpdateVer` BINARY(8) NULL DEFAULT (UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0")))
);
CREATE OR REPLACE TRIGGER `SMSAlert_UpdateVer` BEFORE UPDATE ON `SMSAlert` FOR EACH ROW SET NEW.UpdateVer = UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"));
CREATE TABLE IF NOT EXISTS `TimeMeterFrequencyType` (
  `TimeMeterFrequencyTypeID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `TypeID` BIGINT NULL,
  `FrequencyCode` LONGTEXT NULL,
  `FrequencyDescription` LONGTEXT NULL
);
CREATE TABLE IF NOT EXISTS `TriggerType` (
  `TriggerTypeID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `TypeID` BIGINT NULL,
  `TriggerCode` LONGTEXT NULL,
  `TriggerDescription` LONGTEXT NULL
);

-- E. Inventory items, stock, stores, tax, manufacturers, units + country/state/street (UBDRef) lookups (11 tables)

CREATE TABLE IF NOT EXISTS `Country` (
  `CountryID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `isDefault` BOOLEAN NULL DEFAULT 0,
  `CountryName` VARCHAR(20) NULL
);
CREATE TABLE IF NOT EXISTS `InventoryItem` (
  `InventoryItemID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `InventoryTypeID` BIGINT NULL,
  `Active` BOOLEAN NULL DEFAULT 0,
  `Code` VARCHAR(125) NULL,
  `Description` TEXT NULL,
  `ManufacturerID` INT NULL,
  `MeasureUnitID` INT NULL,
  `Cost` DOUBLE NULL,
  `TaxID` INT NULL,
  `InventoryComments` VARCHAR(255) NULL,
  `Barcode` VARCHAR(100) NULL,
  `PictureFileName` VARCHAR(100) NULL,
  `CreatedBy` INT NULL,
  `DateCreated` DATETIME NULL,
  `UpdatedBy` INT NULL,
  `DateModified` DATETIME NULL
);
CREATE TABLE IF NOT EXISTS `InventoryItemSupplier` (
  `InventoryItemSupplierID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `SupplierID` INT NULL,
  `InventoryItemID` INT NULL,
  `SupplierPartNumber` VARCHAR(255) NULL,
  `Cost` DECIMAL(19,4) NULL,
  `Prefered` BOOLEAN NULL
);
CREATE TABLE IF NOT EXISTS `InventoryType` (
  `InventoryTypeID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `Code` VARCHAR(20) NULL,
  `Description` VARCHAR(50) NULL
);
CREATE TABLE IF NOT EXISTS `InvStock` (
  `InvStockID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `InventoryItemID` BIGINT NULL,
  `StoreID` BIGINT NULL,
  `StockQuantity` DOUBLE NULL,
  `BinLocation` LONGTEXT NULL,
  `MinimumQuantity` DOUBLE NULL,
  `MaximumQuantity` DOUBLE NULL,
  `ReorderQuantity` DOUBLE NULL
);
CREATE TABLE IF NOT EXISTS `Manufacturer` (
  `ManufacturerID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `ManufacturerName` VARCHAR(50) NULL
);
CREATE TABLE IF NOT EXISTS `MeasureUnit` (
  `MeasureUnitID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `MeasureUnitCode` VARCHAR(20) NULL,
  `MeasureUnitDescription` VARCHAR(50) NULL
);
CREATE TABLE IF NOT EXISTS `State` (
  `StateID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `DefaultSelect` BOOLEAN NULL DEFAULT 0,
  `StateName` VARCHAR(50) NULL,
  `CountryID` INT NULL,
  `StateCode` VARCHAR(10) NULL
);
CREATE TABLE IF NOT EXISTS `Store` (
  `StoreID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `StoreCode` VARCHAR(20) NULL,
  `StoreDescription` VARCHAR(100) NULL,
  `StreetAddress` VARCHAR(255) NULL,
  `StreetSuburb` VARCHAR(50) NULL,
  `StreetCity` VARCHAR(50) NULL,
  `StreetState` VARCHAR(50) NULL,
  `StreetCountry` VARCHAR(50) NULL,
  `StreetPostcode` VARCHAR(10) NULL,
  `PhoneNumber` VARCHAR(25) NULL,
  `MobilePhoneNumber` VARCHAR(25) NULL,
  `FaxNumber` VARCHAR(25) NULL,
  `EmailAddress` VARCHAR(100) NULL,
  `WebAddress` VARCHAR(100) NULL,
  `Active` BOOLEAN NULL DEFAULT 0,
  `Comments` VARCHAR(255) NULL,
  `CreatedBy` INT NULL,
  `DateCreated` DATETIME NULL,
  `UpdatedBy` INT NULL,
  `DateModified` DATETIME NULL
);
-- A store that stock or job inventory rows use is not deleted: the delete fails with an error.
DELIMITER //
CREATE OR REPLACE TRIGGER `Store_InUse` BEFORE DELETE ON `Store` FOR EACH ROW
IF EXISTS (SELECT 1 FROM `InvStock` WHERE `StoreID` = OLD.`StoreID`) OR EXISTS (SELECT 1 FROM `JobInventory` WHERE `StoreID` = OLD.`StoreID`) THEN
  SIGNAL SQLSTATE '23000' SET MESSAGE_TEXT = 'The store is used by stock or job inventory rows.';
END IF//
DELIMITER ;
CREATE TABLE IF NOT EXISTS `Tax` (
  `TaxID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `TaxCode` VARCHAR(20) NULL,
  `TaxDescription` VARCHAR(50) NULL,
  `TaxPercentage` DOUBLE NULL
);
CREATE TABLE IF NOT EXISTS `UBDRef` (
  `UBDRefID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `StreetName` VARCHAR(100) NULL,
  `StreetType` VARCHAR(5) NULL,
  `Suburb` VARCHAR(50) NULL,
  `Page` VARCHAR(5) NULL,
  `Loc1` VARCHAR(2) NULL,
  `Loc2` INT NULL,
  `UpdatedBy` INT NULL,
  `DateUpdated` DATETIME NULL,
  `UpdateVer` BINARY(8) NULL DEFAULT (UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0")))
);
CREATE OR REPLACE TRIGGER `UBDRef_UpdateVer` BEFORE UPDATE ON `UBDRef` FOR EACH ROW SET NEW.UpdateVer = UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"));

-- F. Suppliers/customers, contacts & labourers, site addresses, portfolios/brokers (11 tables)

CREATE TABLE IF NOT EXISTS `Broker` (
  `Id` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `BrokerCompanyName` VARCHAR(125) NULL,
  `BrokerName` VARCHAR(125) NULL,
  `BrokerEmail` VARCHAR(125) NULL,
  `BrokerPhone` VARCHAR(80) NULL
);
CREATE TABLE IF NOT EXISTS `Labourer` (
  `LabourerID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `SupplierID` BIGINT NULL,
  `Name` VARCHAR(255) NULL,
  `LabourTypeID` BIGINT NULL,
  `ContactPhone` VARCHAR(100) NULL,
  `Email` VARCHAR(255) NULL
);
CREATE TABLE IF NOT EXISTS `OperatorPortfolio` (
  `OperatorPortfolioID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `LabourerID` INT NULL,
  `PortfolioTypeID` INT NULL,
  `Name` VARCHAR(255) NULL,
  `Identifier` VARCHAR(30) NULL,
  `Description` TEXT NULL,
  `ExpiryDate` DATETIME NULL,
  `SMSExpiryReminder` BOOLEAN NULL DEFAULT 0,
  `BookingReminder` BOOLEAN NULL DEFAULT 0,
  `GeneralNotes` TEXT NULL,
  `AddedBy` INT NULL,
  `LastUpdated` DATETIME NULL,
  `UpdatedBy` INT NULL,
  `UpdateVer` BINARY(8) NULL DEFAULT (UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"))),
  `Obtained` DATETIME NULL,
  `SupplierID` BIGINT NULL,
  `IDAsset` BIGINT NULL,
  `isPrivate` BOOLEAN NULL DEFAULT 0,
  `isArchive` BOOLEAN NULL DEFAULT 0,
  `BrokerName` LONGTEXT NULL,
  `BrokerEmail` LONGTEXT NULL,
  `BrokerPhone` LONGTEXT NULL,
  `BrokerCompanyName` LONGTEXT NULL,
  `PortfolioTags` LONGTEXT NULL,
  `BrokerId` BIGINT NULL,
  `isPublic` BOOLEAN NULL DEFAULT 0,
  `isHide` BOOLEAN NULL DEFAULT 0,
  `CustomerId` INT NULL
);
CREATE OR REPLACE TRIGGER `OperatorPortfolio_UpdateVer` BEFORE UPDATE ON `OperatorPortfolio` FOR EACH ROW SET NEW.UpdateVer = UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"));
CREATE TABLE IF NOT EXISTS `OperatorPortfolioUser` (
  `userid` INT NULL,
  `OperatorPortfolioID` BIGINT NULL
);
CREATE TABLE IF NOT EXISTS `PortfolioType` (
  `PortfolioTypeID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `DisplayOrder` INT NULL,
  `AllowSupplier` BOOLEAN NULL DEFAULT 0,
  `AllowCustomer` BOOLEAN NULL DEFAULT 0,
  `AllowOperator` BOOLEAN NULL DEFAULT 0,
  `AllowAsset` BOOLEAN NULL DEFAULT 0,
  `TypeName` VARCHAR(255) NULL,
  `UpdatedBy` INT NULL,
  `LastUpdated` DATETIME NULL,
  `UpdateVer` BINARY(8) NULL DEFAULT (UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"))),
  `ShowBroker` BOOLEAN NULL DEFAULT 0,
  `isActive` BOOLEAN NULL DEFAULT 0,
  `isExcludeFromAlert` BOOLEAN NULL DEFAULT 0,
  `Notes` TEXT NULL
);
CREATE OR REPLACE TRIGGER `PortfolioType_UpdateVer` BEFORE UPDATE ON `PortfolioType` FOR EACH ROW SET NEW.UpdateVer = UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"));
CREATE TABLE IF NOT EXISTS `SiteAddress` (
  `SiteAddressID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `PinPoint_Lng` LONGTEXT NULL,
  `PinPoint_Lat` LONGTEXT NULL,
  `EX_SiteAllowance` DECIMAL(19,4) NULL,
  `SiteJobNumber` VARCHAR(50) NULL,
  `Name` VARCHAR(100) NULL,
  `CustomerID` INT NULL,
  `IsLot` BOOLEAN NULL DEFAULT 0,
  `StreetNum` VARCHAR(15) NULL,
  `StreetName` VARCHAR(255) NULL,
  `StreetType` VARCHAR(15) NULL,
  `Suburb` VARCHAR(100) NULL,
  `State` INT NULL,
  `UBDRef` VARCHAR(10) NULL,
  `SiteNotes` TEXT NULL,
  `AutoAdd` BOOLEAN NULL DEFAULT 0,
  `PostalCode` LONGTEXT NULL,
  `CornerStreetType` VARCHAR(15) NULL,
  `hasCorner` BOOLEAN NULL DEFAULT 0,
  `CornerStreetName` VARCHAR(255) NULL,
  `EstimatedTravelTime` DECIMAL(19,4) NULL,
  `EX_StartWorkingHour` DATETIME NULL,
  `EX_EndWorkingHour` DATETIME NULL,
  `EX_OvertimeRate` DECIMAL(19,4) NULL,
  `EX_StandDown` DECIMAL(19,4) NULL,
  `EX_LAHA` DECIMAL(19,4) NULL,
  `EX_Minimum130T` INT NULL,
  `EX_HandlingFeePercent` DECIMAL(19,4) NULL,
  `EX_CrewTravel` DECIMAL(19,4) NULL,
  `EX_Notes` VARCHAR(255) NULL,
  `EX_PriceListId` BIGINT NULL,
  `EX_ContractualTravelTime` DECIMAL(19,4) NULL,
  `EX_LunchDefault` INT NULL,
  `EX_LunchIncluded` BOOLEAN NULL DEFAULT 0,
  `EX_ApplyTolls` BOOLEAN NULL DEFAULT 0,
  `EX_TollRate` DECIMAL(19,4) NULL,
  `EX_MeetingRate` DECIMAL(19,4) NULL,
  `EX_isIncludeLAHA` BOOLEAN NULL DEFAULT 0,
  `S_isArchive` BOOLEAN NULL DEFAULT 0,
  `WorkingDays` SMALLINT NULL,
  `StandDownNonWorkingDays` BOOLEAN NULL DEFAULT 0,
  `EX_ChargeFuelLevy` BOOLEAN NULL DEFAULT 0,
  `EX_SiteAllowanceNoCharge` BOOLEAN NULL DEFAULT 0,
  `AssetAlwaysAvailable` BOOLEAN NULL DEFAULT 0,
  `EX_ContractualMinHire` DECIMAL(19,4) NULL,
  `ChargeMealAllowance` BOOLEAN NULL DEFAULT 0
);
CREATE TABLE IF NOT EXISTS `SiteAddressContact` (
  `id` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `Email` VARCHAR(125) NULL,
  `SiteAddressID` BIGINT NULL,
  `Name` VARCHAR(125) NULL,
  `Phone` VARCHAR(50) NULL,
  `Position` VARCHAR(50) NULL,
  `SiteAddContactTags` LONGTEXT NULL,
  `isSendWebDocket` BOOLEAN NULL DEFAULT 0
);
CREATE TABLE IF NOT EXISTS `SiteAddressExtra` (
  `Id` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `SiteAddressID` BIGINT NULL,
  `StartWorkingHour` DATETIME NULL,
  `EndWorkingHour` DATETIME NULL,
  `OvertimeRate` DECIMAL(19,4) NULL,
  `StandDown` DECIMAL(19,4) NULL,
  `LAHA` DECIMAL(19,4) NULL,
  `Minimum130T` DECIMAL(19,4) NULL,
  `TraficControlHandlingFeePercent` DECIMAL(19,4) NULL,
  `SiteAllowance` DECIMAL(19,4) NULL,
  `CrewTravel` DECIMAL(19,4) NULL,
  `Notes` VARCHAR(255) NULL
);
CREATE TABLE IF NOT EXISTS `SiteAddressJSAStep` (
  `SiteAddressID` BIGINT NULL
);
CREATE TABLE IF NOT EXISTS `Supplier` (
  `SupplierID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `SupplierTypeID` INT NULL,
  `Active` BOOLEAN NULL DEFAULT 0,
  `IsIndividual` BOOLEAN NULL DEFAULT 0,
  `Name` VARCHAR(255) NULL,
  `LastName` VARCHAR(255) NULL,
  `FirstName` VARCHAR(255) NULL,
  `Address` VARCHAR(255) NULL,
  `Suburb` VARCHAR(50) NULL,
  `State` INT NULL,
  `Country` INT NULL,
  `PostCode` VARCHAR(6) NULL,
  `SMSMobile` VARCHAR(20) NULL,
  `Phone` VARCHAR(20) NULL,
  `Fax` VARCHAR(20) NULL,
  `Email` VARCHAR(150) NULL,
  `WebAddress` VARCHAR(150) NULL,
  `ContactName` VARCHAR(50) NULL,
  `ContactNumber` VARCHAR(50) NULL,
  `City` LONGTEXT NULL,
  `CreatedBy` INT NULL,
  `DateCreated` DATETIME NULL,
  `UpdatedBy` INT NULL,
  `DateModified` DATETIME NULL
);
CREATE TABLE IF NOT EXISTS `SupplierType` (
  `SupplierTypeID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `isShow` BOOLEAN NULL DEFAULT 0,
  `TypeName` VARCHAR(100) NULL
);

-- G. Settings, SMTP/SMS, tags & templates, attachments, misc lookups (6 tables)

CREATE TABLE IF NOT EXISTS `AttachmentSize` (
  `AttachmentSizeID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `AttachmentID` INT NULL,
  `AttachmentSize` VARCHAR(15) NULL,
  `DateUpdated` DATETIME NULL,
  `UpdatedBy` INT NULL,
  `UpdateVer` BINARY(8) NULL DEFAULT (UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0")))
);
CREATE OR REPLACE TRIGGER `AttachmentSize_UpdateVer` BEFORE UPDATE ON `AttachmentSize` FOR EACH ROW SET NEW.UpdateVer = UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"));
CREATE TABLE IF NOT EXISTS `FileAttachment` (
  `FileAttachmentId` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `SourceType` INT NULL,
  `SourceId` INT NULL,
  `Name` VARCHAR(50) NULL,
  `Description` VARCHAR(500) NULL,
  `FileData` LONGBLOB NULL,
  `AttachDate` DATETIME NULL,
  `UpdatedBy` INT NULL,
  `UpdateVer` BINARY(8) NULL DEFAULT (UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0")))
);
CREATE OR REPLACE TRIGGER `FileAttachment_UpdateVer` BEFORE UPDATE ON `FileAttachment` FOR EACH ROW SET NEW.UpdateVer = UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"));
CREATE TABLE IF NOT EXISTS `PaymentType` (
  `PaymentTypeID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `PaymentName` VARCHAR(50) NULL,
  `LastUpdated` DATETIME NULL,
  `UpdatedBy` INT NULL,
  `UpdateVer` BINARY(8) NULL DEFAULT (UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0")))
);
CREATE OR REPLACE TRIGGER `PaymentType_UpdateVer` BEFORE UPDATE ON `PaymentType` FOR EACH ROW SET NEW.UpdateVer = UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"));
CREATE TABLE IF NOT EXISTS `SMTPSetting` (
  `authenticatedAccount` VARCHAR(255) NULL,
  `ServerName` VARCHAR(255) NULL,
  `Port` INT NULL,
  `isAuthenticated` BOOLEAN NULL DEFAULT 0,
  `BCCCustomer` BOOLEAN NULL DEFAULT 0,
  `BCCCustomerContact` BOOLEAN NULL DEFAULT 0,
  `DefaultPassword` VARCHAR(255) NULL,
  `DefaultUserName` VARCHAR(255) NULL,
  `SentFromUserId` INT NULL,
  `SmtpUsername` VARCHAR(255) NULL,
  `SmtpPassword` VARCHAR(255) NULL,
  `SentFromDocketUserId` INT NULL,
  `SentFromWHSUserId` INT NULL,
  `InvoicingUserId` INT NULL,
  `UseOAuth2` BOOLEAN NULL DEFAULT 0,
  `tenantID` VARCHAR(255) NULL,
  `clientId` VARCHAR(255) NULL,
  `ClientSecret` VARCHAR(255) NULL,
  `ssl` VARCHAR(255) NULL
);
CREATE TABLE IF NOT EXISTS `SystemSetting` (
  `SystemSettingID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `GPSIntegration` LONGTEXT NULL,
  `Fax` LONGTEXT NULL,
  `ACN` LONGTEXT NULL,
  `CompanyName` LONGTEXT NULL,
  `AttachmentLocation` LONGTEXT NULL,
  `Address1` LONGTEXT NULL,
  `Email` LONGTEXT NULL,
  `Logo` LONGBLOB NULL,
  `FileLocationType` SMALLINT NULL,
  `Address2` LONGTEXT NULL,
  `ABN` LONGTEXT NULL,
  `Phone` LONGTEXT NULL,
  `URL` LONGTEXT NULL,
  `isConnect2Allocate365` BOOLEAN NULL DEFAULT 0,
  `Allocate365DBName` LONGTEXT NULL,
  `DefaultNextDay` BOOLEAN NULL DEFAULT 0,
  `SearchFindMethod` SMALLINT NULL,
  `GridFindMethod` SMALLINT NULL,
  `PushBox_Secret` VARCHAR(255) NULL,
  `PushBox_APPID` INT NULL,
  `SMSPassword` LONGTEXT NULL,
  `SMSAccountID` LONGTEXT NULL,
  `SMSUsername` LONGTEXT NULL,
  `SMSAppID` INT NULL,
  `SystemColors` LONGTEXT NULL,
  `IsTrial` LONGTEXT NULL,
  `EndTrialDate` LONGTEXT NULL,
  `AvailableDays` LONGTEXT NULL,
  `SqlVersion` LONGTEXT NULL,
  `UpdatedBy` INT NULL,
  `DateUpdated` DATETIME NULL,
  `UpdateVer` BINARY(8) NULL DEFAULT (UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"))),
  `SMSFormat` LONGTEXT NULL
);
CREATE OR REPLACE TRIGGER `SystemSetting_UpdateVer` BEFORE UPDATE ON `SystemSetting` FOR EACH ROW SET NEW.UpdateVer = UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"));
CREATE TABLE IF NOT EXISTS `SystemSettingExt` (
  `SupplierWorksheetEmailSubject` LONGTEXT NULL,
  `WorksheetTemplate` VARCHAR(255) NULL,
  `WorksheetTemplateContent` LONGBLOB NULL,
  `SupplierWorksheetEmailContent` LONGTEXT NULL
);

-- H. Reports, dashboard, import, web/mobile endpoints, query analyzer (7 tables)

CREATE TABLE IF NOT EXISTS `ImportTemplate` (
  `ImportTemplateID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `Name` VARCHAR(50) NULL,
  `FieldMap` TEXT NULL,
  `LastUpdated` DATETIME NULL,
  `UpdatedBy` INT NULL,
  `UpdateVer` BINARY(8) NULL DEFAULT (UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0")))
);
CREATE OR REPLACE TRIGGER `ImportTemplate_UpdateVer` BEFORE UPDATE ON `ImportTemplate` FOR EACH ROW SET NEW.UpdateVer = UNHEX(LPAD(HEX(NEXT VALUE FOR rowver_seq),16,"0"));
-- The Excel import (procImport): the tables a sheet can be imported into, each with the procedure
-- that takes one sheet row, and the columns that procedure takes (par = its parameter name).
CREATE TABLE IF NOT EXISTS `ImportTable` (
  `id` INT NOT NULL PRIMARY KEY,
  `name` VARCHAR(100) NULL,
  `sp` VARCHAR(64) NULL,
  `SubMode` VARCHAR(50) NULL
);
CREATE TABLE IF NOT EXISTS `ImportColumn` (
  `ImportTableID` INT NOT NULL,
  `SeqNo` INT NOT NULL,
  `excelcol` VARCHAR(100) NULL,
  `par` VARCHAR(64) NULL,
  `isrequired` BOOLEAN NULL DEFAULT 0,
  PRIMARY KEY (`ImportTableID`, `SeqNo`)
);
CREATE TABLE IF NOT EXISTS `Report` (
  `ReportID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `ReportGroupID` INT NULL,
  `ReportName` VARCHAR(100) NULL,
  `ReportVisualName` VARCHAR(100) NULL,
  `Description` TEXT NULL
);
CREATE TABLE IF NOT EXISTS `ReportGroup` (
  `ReportGroupID` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `ReportGroupName` VARCHAR(100) NULL
);
CREATE TABLE IF NOT EXISTS `web_RequestMaintenance` (
  `supplierContactID` BIGINT NULL,
  `supplierMachineConfigID` BIGINT NULL,
  `jobType` LONGTEXT NULL,
  `priority` LONGTEXT NULL,
  `location` LONGTEXT NULL,
  `notes` LONGTEXT NULL
);
CREATE TABLE IF NOT EXISTS `web_RequestMaintenancePhotos` (
  `requestMaintenaceID` BIGINT NULL,
  `photo` LONGTEXT NULL
);
CREATE TABLE IF NOT EXISTS `webDocket` (
  `webDocketID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `SupplierContactID` INT NULL,
  `JobID` INT NULL,
  `reading1` BIGINT NULL,
  `mechanicName` VARCHAR(50) NULL,
  `serviceDate` DATETIME NULL,
  `StartTime` VARCHAR(5) NULL,
  `FinishTime` VARCHAR(5) NULL,
  `notes` TEXT NULL,
  `signature` LONGTEXT NULL,
  `reading2` BIGINT NULL
);
CREATE TABLE IF NOT EXISTS `webDocket_Instructions` (
  `docketId` INT NULL
);
-- The log of sent messages that BookingSMSExtended.saveSentResult writes and SearchSMSLog reads.
CREATE TABLE IF NOT EXISTS `BookingSMS` (
  `BookingSMSID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `JobID` BIGINT NULL,
  `LabourerID` INT NULL,
  `SupplierID` BIGINT NULL,
  `SentTo` LONGTEXT NULL,
  `SentDate` DATETIME NULL,
  `Message` LONGTEXT NULL,
  `SMSSentStatus` LONGTEXT NULL,
  `MsgType` INT NULL,
  `SentBy` INT NULL
);
-- The SharePoint location of part 001 (FileLocations.Sharepoint: one row per database).
CREATE TABLE IF NOT EXISTS `SharepointSetting` (
  `SiteName` VARCHAR(255) NULL,
  `Folder` VARCHAR(255) NULL,
  `RefreshToken` LONGTEXT NULL,
  `SiteID` VARCHAR(255) NULL
);

