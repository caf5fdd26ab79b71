-- Seed rows: the fixed lookups the code reads by id, the security function areas and permission
-- codes the code names, one administrator, and the single-row settings tables. Only added when
-- missing. The SystemSetting row carries no licence: IsTrial and EndTrialDate stay empty.

-- Job status ids as in Lib/Tables.vb JobStatusValues.
INSERT IGNORE INTO JobStatus (JobStatusID, StatusCode, StatusDescription, IsSystem) VALUES
  (1, 'COMP', 'Completed', 1),
  (2, 'SCHED', 'Scheduled', 1),
  (3, 'START', 'Started', 1),
  (4, 'AWAIT', 'Awaiting Parts', 1),
  (5, 'REQ', 'Requested', 1);

INSERT IGNORE INTO JobPriority (JobPriorityID, PriorityCode, PriorityDescription, PriorityColorCode) VALUES
  (1, 'HIGH', 'High', -65536),
  (2, 'MED', 'Medium', -23296),
  (3, 'LOW', 'Low', -16744448);

-- TypeID 1 = time based, 2 = meter based (frmAddEditSchedule: TimeOrMeter = index + 1). A meter
-- schedule needs trigger and frequency of the same unit: ids 4 and 5 in both tables.
INSERT IGNORE INTO TimeMeterFrequencyType (TimeMeterFrequencyTypeID, TypeID, FrequencyCode, FrequencyDescription) VALUES
  (1, 1, 'D', 'Days'),
  (2, 1, 'W', 'Weeks'),
  (3, 1, 'M', 'Months'),
  (4, 2, 'H', 'Hours'),
  (5, 2, 'K', 'Kilometres');

INSERT IGNORE INTO TriggerType (TriggerTypeID, TypeID, TriggerCode, TriggerDescription) VALUES
  (1, 1, 'D', 'Days'),
  (2, 1, 'W', 'Weeks'),
  (3, 1, 'M', 'Months'),
  (4, 2, 'H', 'Hours'),
  (5, 2, 'K', 'Kilometres');

INSERT IGNORE INTO Sec_Permission (id, Code, Name, BitwiseValue) VALUES
  (1, 'View', 'View', 1),
  (2, 'Add', 'Add', 2),
  (3, 'Edit', 'Edit', 4),
  (4, 'Delete', 'Delete', 8),
  (5, 'Advanced_Find', 'Advanced Find', 16),
  (6, 'Cancel', 'Cancel', 32),
  (7, 'Clear_SMS', 'Clear SMS', 64),
  (8, 'Confirm', 'Confirm', 128),
  (9, 'Confirm_SMS', 'Confirm SMS', 256),
  (10, 'Duplicate', 'Duplicate', 512),
  (11, 'Extend', 'Extend', 1024),
  (12, 'Move', 'Move', 2048),
  (13, 'Set_Work_Completed', 'Set Work Completed', 4096),
  (14, 'SMS', 'SMS', 8192),
  (15, 'SMS_Operator', 'SMS Operator', 16384);

INSERT IGNORE INTO Sec_FunctionAreas (id, Name, AvailablePermissionBits) VALUES
  (1, 'Asset', 15),
  (2, 'AssetType', 15),
  (3, 'Attachment', 15),
  (4, 'Attachments', 15),
  (5, 'Booking', 32751),
  (6, 'Broker', 15),
  (7, 'Customer', 15),
  (8, 'CustomerContact', 15),
  (9, 'DumpSites', 15),
  (10, 'EquipmentRegister', 15),
  (11, 'FuelBrand', 15),
  (12, 'FuelLog', 15),
  (13, 'FuelType', 15),
  (14, 'General', 31),
  (15, 'Inventory', 15),
  (16, 'InventoryType', 15),
  (17, 'Job', 15),
  (18, 'JobAttachment', 15),
  (19, 'JobInstruction', 15),
  (20, 'JobInventory', 15),
  (21, 'JobLabour', 15),
  (22, 'JobNote', 15),
  (23, 'JobType', 15),
  (24, 'Labourer', 15),
  (25, 'LabourType', 15),
  (26, 'MaintenanceAlert', 15),
  (27, 'MakeModel', 15),
  (28, 'Manufacturer', 15),
  (29, 'MeasureUnit', 15),
  (30, 'Notes', 15),
  (31, 'PMSchedule', 15),
  (32, 'Portfolio', 15),
  (33, 'PortfolioType', 15),
  (34, 'QueryAnalyser', 15),
  (35, 'Reading', 15),
  (36, 'Reports', 15),
  (37, 'Schedule', 15),
  (38, 'Security', 15),
  (39, 'SiteAddress', 15),
  (40, 'siteaddress_document', 15),
  (41, 'SiteAddressContact', 15),
  (42, 'Store', 15),
  (43, 'SupplierMachines', 15),
  (44, 'SupplierOperatorAsset', 15),
  (45, 'SupplierRates', 15),
  (46, 'Suppliers', 15),
  (47, 'SupplierType', 15),
  (48, 'SystemSetting', 15),
  (49, 'TaxCode', 15),
  (50, 'Templates', 15),
  (51, 'ViewCurLocation', 15),
  (52, 'ViewLocations', 15),
  (53, 'ViewMovement', 15),
  (54, 'Workspace', 15),
  -- The lists of frmSecurity: ctrSecurityUser checks "SecurityUser", ctrSecurityGroup and
  -- frmSecurityGroup "SecurityGroup".
  (55, 'SecurityUser', 15),
  (56, 'SecurityGroup', 15);

-- The administrator: user name admin, password admin, stored the way ChangeUserPasswordForm
-- stores a password ('!=!enc!=!' + Utils.EncryptString128Bit(password)).
INSERT INTO `User` (UserName, Password, FullName, Email, Mobile, AccountLocked, IsAdministrator, LastUpdated)
SELECT 'admin', '!=!enc!=!mfGXGnMNRoXLj+fc7NMj/g==', 'Administrator', '', '', 0, 1, NOW() FROM DUAL
WHERE NOT EXISTS (SELECT 1 FROM `User` WHERE UserName = 'admin');

-- Single-row tables (the code updates them without WHERE).
INSERT INTO SystemSetting (CompanyName, FileLocationType, DefaultNextDay, GridFindMethod, SearchFindMethod, isConnect2Allocate365, IsTrial, EndTrialDate, DateUpdated)
SELECT '', 0, 0, 0, 0, 0, NULL, NULL, NOW() FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM SystemSetting);

INSERT INTO SystemSettingExt (SupplierWorksheetEmailSubject) SELECT NULL FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM SystemSettingExt);

-- The mail server: the SMTP stand-in on this machine, without SSL or sign-in (getSMTPSetting reads
-- Port and the flags without a NULL check).
INSERT INTO SMTPSetting (ServerName, Port, `ssl`, isAuthenticated, BCCCustomer, BCCCustomerContact)
SELECT '127.0.0.1', 2525, '0', 0, 0, 0 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM SMTPSetting);
UPDATE SMTPSetting SET ServerName = '127.0.0.1', Port = 2525, `ssl` = '0', isAuthenticated = 0, BCCCustomer = 0, BCCCustomerContact = 0
WHERE IFNULL(ServerName, '') = '';

INSERT INTO SystemGeneratedNo (WorkOrderNumber) SELECT 0 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM SystemGeneratedNo);

-- The tables the Excel import (frmImport, ctrSheet) can fill: a sheet named like the table is
-- mapped to it, and sheet columns named like excelcol to the parameters.
INSERT IGNORE INTO ImportTable (id, name, sp, SubMode) VALUES
  (1, 'Supplier Types', 'spImportSupplierType', NULL),
  (2, 'PM Schedules', 'spImportPMSchedule', NULL);
INSERT IGNORE INTO ImportColumn (ImportTableID, SeqNo, excelcol, par, isrequired) VALUES
  (1, 1, 'Type Name', '@TypeName', 1), (1, 2, 'Color', '@Color', 0),
  (2, 1, 'PM Name', '@PMName', 1), (2, 2, 'Job Type', '@JobType', 1), (2, 3, 'Job Status', '@JobStatus', 0),
  (2, 4, 'Job Priority', '@JobPriority', 0), (2, 5, 'Schedule Type', '@ScheduleType', 1), (2, 6, 'Every', '@EveryUnit', 1),
  (2, 7, 'Frequency', '@Frequency', 1), (2, 8, 'First Start', '@FirstStart', 0), (2, 9, 'Trigger Unit', '@TriggerUnit', 1),
  (2, 10, 'Trigger Type', '@TriggerType', 0), (2, 11, 'Est Duration', '@EstDuration', 0), (2, 12, 'Description', '@Description', 0),
  (2, 13, 'Asset IDs', '@AssetIDs', 0);

-- The location settings page lists the countries and their states and fails on an empty list;
-- Country.vb makes Australia the default when none is, so it is the one country given.
INSERT INTO Country (CountryName, isDefault) SELECT 'Australia', 1 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM Country);
INSERT INTO State (StateName, StateCode, CountryID, DefaultSelect)
SELECT s.StateName, s.StateCode, c.CountryID, 0 FROM Country c
CROSS JOIN (SELECT 'New South Wales' AS StateName, 'NSW' AS StateCode UNION ALL SELECT 'Victoria', 'VIC'
  UNION ALL SELECT 'Queensland', 'QLD' UNION ALL SELECT 'South Australia', 'SA' UNION ALL SELECT 'Western Australia', 'WA'
  UNION ALL SELECT 'Tasmania', 'TAS' UNION ALL SELECT 'Northern Territory', 'NT' UNION ALL SELECT 'Australian Capital Territory', 'ACT') s
WHERE c.CountryName = 'Australia' AND NOT EXISTS (SELECT 1 FROM State t WHERE t.CountryID = c.CountryID);

-- The GPS providers the settings page lists (AldatecMain takes 1 Navman, 2 Track365, 3 DataInTrans).
INSERT IGNORE INTO `GPSProvider` (`GPSProviderID`, `ProviderName`) VALUES (1, 'Navman Wireless'), (2, 'Track365'), (3, 'DataInTrans'), (4, 'FleetLocate AU'), (5, 'Eziway GPS');

-- The reports of the reports centre (ReportsCenter): each Report row names, in ReportName, the
-- report procedure that the centre runs through ReportExtended.
INSERT IGNORE INTO ReportGroup (ReportGroupID, ReportGroupName) VALUES (1, 'Jobs'), (2, 'Assets'), (3, 'Inventory');
INSERT IGNORE INTO Report (ReportID, ReportGroupID, ReportName, ReportVisualName, Description) VALUES
  (1, 1, 'rpt_ServiceHistory', 'Service History', 'The jobs of the period by asset, with their labour and inventory costs.'),
  (2, 1, 'rpt_JobListingByJobType', 'Job Listing by Job Type', 'The jobs of the period by job type; detailed adds their instructions.'),
  (3, 1, 'rpt_WorkInProgressReport', 'Work in Progress', 'The jobs not completed that start in the period.'),
  (4, 1, 'rpt_ActualCostsOfMaintenance', 'Actual Costs of Maintenance', 'Labour and inventory costs of the jobs completed in the period, by asset or by job.'),
  (5, 2, 'rptAssetListingReport', 'Asset Listing', 'The assets not archived.'),
  (6, 2, 'rptAssetHours', 'Asset Hours', 'Each asset''s current reading and when it was last read.'),
  (7, 3, 'rpt_InventoryCostPerMonth', 'Inventory Cost per Month', 'The inventory used by the jobs finished in the month.'),
  (8, 3, 'rpt_StockTakeListing', 'Stock Take Listing', 'The stock of the active items by store and bin, to count.');
