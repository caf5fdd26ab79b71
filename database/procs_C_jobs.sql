-- Area C: jobs, job instructions, labour, inventory and notes, job types, instruction templates.
-- Written from their callers (Lib/Job*.vb, Lib/DAL/MainScreen.vb, Lib/JobType.vb, App/AldatecMain.*.vb,
-- App/frmJob.*.vb). Parameters carry a p_ prefix in front of the name the code sends.
DELIMITER //

CREATE OR REPLACE PROCEDURE `JobInstructionTemplate_Delete`(IN p_JitID BIGINT)
BEGIN
  DELETE FROM `JobInstructionTemplate` WHERE `JitID` = p_JitID;
END//

CREATE OR REPLACE PROCEDURE `save_Instruction`(IN p_InstructionID BIGINT, IN p_SeqNo INT, IN p_Description LONGTEXT)
BEGIN
  IF IFNULL(p_InstructionID, 0) <= 0 THEN
    INSERT INTO `Instruction` (`SeqNo`, `Description`) VALUES (p_SeqNo, p_Description);
    SET p_InstructionID = LAST_INSERT_ID();
  ELSE
    UPDATE `Instruction` t SET t.`SeqNo` = p_SeqNo, t.`Description` = p_Description WHERE t.`InstructionID` = p_InstructionID;
  END IF;
  SELECT p_InstructionID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_InstructionTemplateAssetType`(IN p_Id BIGINT, IN p_JitID BIGINT, IN p_AssetType BIGINT)
BEGIN
  IF IFNULL(p_Id, 0) <= 0 THEN
    INSERT INTO `InstructionTemplateAssetType` (`JitID`, `AssetType`) VALUES (p_JitID, p_AssetType);
    SET p_Id = LAST_INSERT_ID();
  ELSE
    UPDATE `InstructionTemplateAssetType` t SET t.`JitID` = p_JitID, t.`AssetType` = p_AssetType WHERE t.`Id` = p_Id;
  END IF;
  SELECT p_Id AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_Job`(IN p_JobID BIGINT, IN p_JobTypeId BIGINT, IN p_JobStatusId BIGINT, IN p_JobPriorityId BIGINT, IN p_Reference VARCHAR(50), IN p_IdAsset BIGINT, IN p_Description VARCHAR(1024), IN p_EstDuration DECIMAL(19,4), IN p_ActDuration DECIMAL(19,4), IN p_EstDownDuration DECIMAL(19,4), IN p_ActDownDuration DECIMAL(19,4), IN p_DtsDate DATETIME, IN p_DtsTime DATETIME, IN p_StartDate DATETIME, IN p_StartTime DATETIME, IN p_DtfDate DATETIME, IN p_DtfTime DATETIME, IN p_FinishDate DATETIME, IN p_FinishTime DATETIME, IN p_DepartmentId INT, IN p_IsArchived BOOLEAN, IN p_AssignedTo INT, IN p_AssignedBy INT, IN p_UserId INT, IN p_PmAlertId INT, IN p_TimeOfJobReading DECIMAL(19,4), IN p_JobLocation VARCHAR(255), IN p_LeadMechanicId INT, IN p_SupplierId INT, IN p_JobSubTypeId INT, IN p_SiteAddressID INT, IN p_SiteAddressContactId BIGINT, IN p_SiteJobNumber LONGTEXT, IN p_IsLot BOOLEAN, IN p_StreetNum LONGTEXT, IN p_StreetName LONGTEXT, IN p_StreetType LONGTEXT, IN p_Suburb LONGTEXT, IN p_State INT, IN p_hasCorner BOOLEAN, IN p_CornerStreetName LONGTEXT, IN p_CornerStreetType LONGTEXT, IN p_PostalCode LONGTEXT)
BEGIN
  IF IFNULL(p_JobID, 0) <= 0 THEN
    INSERT INTO `Job` (`JobTypeId`, `JobStatusID`, `JobPriorityID`, `Reference`, `IDAsset`, `Description`, `EstDuration`, `ActDuration`, `EstDownDuration`, `ActDownDuration`, `DTSDate`, `DTSTime`, `StartDate`, `StartTime`, `DTFDate`, `DTFTime`, `FinishDate`, `FinishTime`, `DepartmentID`, `IsArchived`, `AssignedTo`, `AssignedBy`, `PMAlertId`, `TimeOfJobReading`, `JobLocation`, `LeadMechanicId`, `SupplierID`, `JobSubTypeId`, `SiteAddressID`, `SiteAddressContactId`, `SiteJobNumber`, `IsLot`, `StreetNum`, `StreetName`, `StreetType`, `Suburb`, `State`, `hasCorner`, `CornerStreetName`, `CornerStreetType`, `PostalCode`, `AddedBy`, `UpdatedBy`, `DateAdded`, `DateUpdated`) VALUES (p_JobTypeId, p_JobStatusId, p_JobPriorityId, p_Reference, p_IdAsset, p_Description, p_EstDuration, p_ActDuration, p_EstDownDuration, p_ActDownDuration, p_DtsDate, p_DtsTime, p_StartDate, p_StartTime, p_DtfDate, p_DtfTime, p_FinishDate, p_FinishTime, p_DepartmentId, p_IsArchived, p_AssignedTo, p_AssignedBy, p_PmAlertId, p_TimeOfJobReading, p_JobLocation, p_LeadMechanicId, p_SupplierId, p_JobSubTypeId, p_SiteAddressID, p_SiteAddressContactId, p_SiteJobNumber, p_IsLot, p_StreetNum, p_StreetName, p_StreetType, p_Suburb, p_State, p_hasCorner, p_CornerStreetName, p_CornerStreetType, p_PostalCode, p_UserId, p_UserId, NOW(), NOW());
    SET p_JobID = LAST_INSERT_ID();
  ELSE
    UPDATE `Job` t SET t.`JobTypeId` = p_JobTypeId, t.`JobStatusID` = p_JobStatusId, t.`JobPriorityID` = p_JobPriorityId, t.`Reference` = p_Reference, t.`IDAsset` = p_IdAsset, t.`Description` = p_Description, t.`EstDuration` = p_EstDuration, t.`ActDuration` = p_ActDuration, t.`EstDownDuration` = p_EstDownDuration, t.`ActDownDuration` = p_ActDownDuration, t.`DTSDate` = p_DtsDate, t.`DTSTime` = p_DtsTime, t.`StartDate` = p_StartDate, t.`StartTime` = p_StartTime, t.`DTFDate` = p_DtfDate, t.`DTFTime` = p_DtfTime, t.`FinishDate` = p_FinishDate, t.`FinishTime` = p_FinishTime, t.`DepartmentID` = p_DepartmentId, t.`IsArchived` = p_IsArchived, t.`AssignedTo` = p_AssignedTo, t.`AssignedBy` = p_AssignedBy, t.`PMAlertId` = p_PmAlertId, t.`TimeOfJobReading` = p_TimeOfJobReading, t.`JobLocation` = p_JobLocation, t.`LeadMechanicId` = p_LeadMechanicId, t.`SupplierID` = p_SupplierId, t.`JobSubTypeId` = p_JobSubTypeId, t.`SiteAddressID` = p_SiteAddressID, t.`SiteAddressContactId` = p_SiteAddressContactId, t.`SiteJobNumber` = p_SiteJobNumber, t.`IsLot` = p_IsLot, t.`StreetNum` = p_StreetNum, t.`StreetName` = p_StreetName, t.`StreetType` = p_StreetType, t.`Suburb` = p_Suburb, t.`State` = p_State, t.`hasCorner` = p_hasCorner, t.`CornerStreetName` = p_CornerStreetName, t.`CornerStreetType` = p_CornerStreetType, t.`PostalCode` = p_PostalCode, t.`UpdatedBy` = p_UserId, t.`DateUpdated` = NOW() WHERE t.`JobID` = p_JobID;
  END IF;
  SELECT p_JobID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_JobInstruction`(IN p_JobInstructionID BIGINT, IN p_JobID BIGINT, IN p_SeqNo INT, IN p_Description VARCHAR(200), IN p_DateDueStart DATETIME, IN p_TimeDueStart DATETIME, IN p_DateStarted DATETIME, IN p_TimeStarted DATETIME, IN p_DateDueFinish DATETIME, IN p_TimeDueFinish DATETIME, IN p_DateFinished DATETIME, IN p_TimeFinished DATETIME, IN p_EstCost DECIMAL(19,4), IN p_ActCost DECIMAL(19,4))
BEGIN
  IF IFNULL(p_JobInstructionID, 0) <= 0 THEN
    INSERT INTO `JobInstruction` (`JobID`, `SeqNo`, `Description`, `DateDueStart`, `TimeDueStart`, `DateStarted`, `TimeStarted`, `DateDueFinish`, `TimeDueFinish`, `DateFinished`, `TimeFinished`, `EstCost`, `ActCost`) VALUES (p_JobID, p_SeqNo, p_Description, p_DateDueStart, p_TimeDueStart, p_DateStarted, p_TimeStarted, p_DateDueFinish, p_TimeDueFinish, p_DateFinished, p_TimeFinished, p_EstCost, p_ActCost);
    SET p_JobInstructionID = LAST_INSERT_ID();
  ELSE
    UPDATE `JobInstruction` t SET t.`JobID` = p_JobID, t.`SeqNo` = p_SeqNo, t.`Description` = p_Description, t.`DateDueStart` = p_DateDueStart, t.`TimeDueStart` = p_TimeDueStart, t.`DateStarted` = p_DateStarted, t.`TimeStarted` = p_TimeStarted, t.`DateDueFinish` = p_DateDueFinish, t.`TimeDueFinish` = p_TimeDueFinish, t.`DateFinished` = p_DateFinished, t.`TimeFinished` = p_TimeFinished, t.`EstCost` = p_EstCost, t.`ActCost` = p_ActCost WHERE t.`JobInstructionID` = p_JobInstructionID;
  END IF;
  SELECT p_JobInstructionID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_JobInstructionTemplate`(IN p_JitID BIGINT, IN p_TemplateName VARCHAR(50), IN p_AssetType INT, IN p_JobTypeID INT, IN p_userId INT)
BEGIN
  IF IFNULL(p_JitID, 0) <= 0 THEN
    INSERT INTO `JobInstructionTemplate` (`TemplateName`, `AssetType`, `JobTypeID`, `CreatedBy`, `UpdatedBy`, `DateCreated`, `DateModified`) VALUES (p_TemplateName, p_AssetType, p_JobTypeID, p_userId, p_userId, NOW(), NOW());
    SET p_JitID = LAST_INSERT_ID();
  ELSE
    UPDATE `JobInstructionTemplate` t SET t.`TemplateName` = p_TemplateName, t.`AssetType` = p_AssetType, t.`JobTypeID` = p_JobTypeID, t.`UpdatedBy` = p_userId, t.`DateModified` = NOW() WHERE t.`JitID` = p_JitID;
  END IF;
  SELECT p_JitID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_JobInstructionTemplateLink`(IN p_JitID BIGINT, IN p_JitLinkID BIGINT, IN p_InstructionID BIGINT, IN p_userId INT)
BEGIN
  IF IFNULL(p_JitLinkID, 0) <= 0 THEN
    INSERT INTO `JobInstructionTemplateLink` (`JitID`, `InstructionID`, `CreatedBy`, `UpdatedBy`, `DateCreated`, `DateModified`) VALUES (p_JitID, p_InstructionID, p_userId, p_userId, NOW(), NOW());
    SET p_JitLinkID = LAST_INSERT_ID();
  ELSE
    UPDATE `JobInstructionTemplateLink` t SET t.`JitID` = p_JitID, t.`InstructionID` = p_InstructionID, t.`UpdatedBy` = p_userId, t.`DateModified` = NOW() WHERE t.`JitLinkID` = p_JitLinkID;
  END IF;
  SELECT p_JitLinkID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_JobInventory`(IN p_JobInventoryID BIGINT, IN p_JobID BIGINT, IN p_InventoryItemID BIGINT, IN p_StoreID INT, IN p_MeasureUnitID INT, IN p_EstQty DOUBLE, IN p_EstCost DOUBLE, IN p_EstTotal DOUBLE, IN p_ActualQty DOUBLE, IN p_ActualCost DOUBLE, IN p_ActualTotal DOUBLE)
BEGIN
  IF IFNULL(p_JobInventoryID, 0) <= 0 THEN
    INSERT INTO `JobInventory` (`JobID`, `InventoryItemID`, `StoreID`, `MeasureUnitID`, `EstQty`, `EstCost`, `EstTotal`, `ActualQty`, `ActualCost`, `ActualTotal`) VALUES (p_JobID, p_InventoryItemID, p_StoreID, p_MeasureUnitID, p_EstQty, p_EstCost, p_EstTotal, p_ActualQty, p_ActualCost, p_ActualTotal);
    SET p_JobInventoryID = LAST_INSERT_ID();
  ELSE
    UPDATE `JobInventory` t SET t.`JobID` = p_JobID, t.`InventoryItemID` = p_InventoryItemID, t.`StoreID` = p_StoreID, t.`MeasureUnitID` = p_MeasureUnitID, t.`EstQty` = p_EstQty, t.`EstCost` = p_EstCost, t.`EstTotal` = p_EstTotal, t.`ActualQty` = p_ActualQty, t.`ActualCost` = p_ActualCost, t.`ActualTotal` = p_ActualTotal WHERE t.`JobInventoryID` = p_JobInventoryID;
  END IF;
  SELECT p_JobInventoryID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_JobLabour`(IN p_JobLabourID BIGINT, IN p_JobID BIGINT, IN p_LabourTypeID BIGINT, IN p_UserID BIGINT, IN p_EstimatedDuration DECIMAL(19,4), IN p_EstimatedRate DECIMAL(19,4), IN p_EstimatedTotal DECIMAL(19,4), IN p_ActualDuration DECIMAL(19,4), IN p_ActualRate DECIMAL(19,4), IN p_ActualTotal DECIMAL(19,4), IN p_DateDueStart DATETIME, IN p_TimeDueStart DATETIME, IN p_DateStarted DATETIME, IN p_TimeStarted DATETIME, IN p_DateDueFinish DATETIME, IN p_TimeDueFinish DATETIME, IN p_DateFinished DATETIME, IN p_TimeFinished DATETIME, IN p_LabourerID INT, IN p_PO VARCHAR(50))
BEGIN
  IF IFNULL(p_JobLabourID, 0) <= 0 THEN
    INSERT INTO `JobLabour` (`JobID`, `LabourTypeID`, `EstimatedDuration`, `EstimatedRate`, `EstimatedTotal`, `ActualDuration`, `ActualRate`, `ActualTotal`, `DateDueStart`, `TimeDueStart`, `DateStarted`, `TimeStarted`, `DateDueFinish`, `TimeDueFinish`, `DateFinished`, `TimeFinished`, `LabourerID`, `PO`) VALUES (p_JobID, p_LabourTypeID, p_EstimatedDuration, p_EstimatedRate, p_EstimatedTotal, p_ActualDuration, p_ActualRate, p_ActualTotal, p_DateDueStart, p_TimeDueStart, p_DateStarted, p_TimeStarted, p_DateDueFinish, p_TimeDueFinish, p_DateFinished, p_TimeFinished, p_LabourerID, p_PO);
    SET p_JobLabourID = LAST_INSERT_ID();
  ELSE
    UPDATE `JobLabour` t SET t.`JobID` = p_JobID, t.`LabourTypeID` = p_LabourTypeID, t.`EstimatedDuration` = p_EstimatedDuration, t.`EstimatedRate` = p_EstimatedRate, t.`EstimatedTotal` = p_EstimatedTotal, t.`ActualDuration` = p_ActualDuration, t.`ActualRate` = p_ActualRate, t.`ActualTotal` = p_ActualTotal, t.`DateDueStart` = p_DateDueStart, t.`TimeDueStart` = p_TimeDueStart, t.`DateStarted` = p_DateStarted, t.`TimeStarted` = p_TimeStarted, t.`DateDueFinish` = p_DateDueFinish, t.`TimeDueFinish` = p_TimeDueFinish, t.`DateFinished` = p_DateFinished, t.`TimeFinished` = p_TimeFinished, t.`LabourerID` = p_LabourerID, t.`PO` = p_PO WHERE t.`JobLabourID` = p_JobLabourID;
  END IF;
  SELECT p_JobLabourID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_JobNote`(IN p_JobNoteID BIGINT, IN p_JobID BIGINT, IN p_Subject LONGTEXT, IN p_Description LONGTEXT, IN p_userId INT)
BEGIN
  IF IFNULL(p_JobNoteID, 0) <= 0 THEN
    INSERT INTO `JobNote` (`JobID`, `Subject`, `Description`, `CreatedBy`, `DateCreated`) VALUES (p_JobID, p_Subject, p_Description, p_userId, NOW());
    SET p_JobNoteID = LAST_INSERT_ID();
  ELSE
    UPDATE `JobNote` t SET t.`JobID` = p_JobID, t.`Subject` = p_Subject, t.`Description` = p_Description WHERE t.`JobNoteID` = p_JobNoteID;
  END IF;
  SELECT p_JobNoteID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_LabourType`(IN p_LabourTypeID BIGINT, IN p_Code VARCHAR(10), IN p_Description VARCHAR(100), IN p_HourlyRate DOUBLE, IN p_userId INT)
BEGIN
  IF IFNULL(p_LabourTypeID, 0) <= 0 THEN
    INSERT INTO `LabourType` (`Code`, `Description`, `HourlyRate`) VALUES (p_Code, p_Description, p_HourlyRate);
    SET p_LabourTypeID = LAST_INSERT_ID();
  ELSE
    UPDATE `LabourType` t SET t.`Code` = p_Code, t.`Description` = p_Description, t.`HourlyRate` = p_HourlyRate WHERE t.`LabourTypeID` = p_LabourTypeID;
  END IF;
  SELECT p_LabourTypeID AS ID;
END//

-- The job grid row (JOBLIST): one row per job with the names the grids show.
CREATE OR REPLACE VIEW JobListRow AS
SELECT j.JobID, j.JobStatusID, j.JobPriorityID, s.StatusCode, j.DTSDate, j.DTSTime, j.StartDate, t.TypeCode,
  a.AssetID AS Asset, j.Description, j.Reference, p.PriorityDescription, j.FinishDate, j.FinishTime,
  sup.Name AS SupplierName, sup.Suburb AS SupplierSuburb, j.JobLocation, l.Name AS LeadMechanic, j.LeadMechanicId,
  j.SupplierID AS SupplierId, u.FullName AS AddedByName, DATEDIFF(NOW(), j.DateAdded) AS DaysSince,
  to_bit(0) AS isSupplierWorksheet, st.Name AS JobSubType, j.IDAsset, j.JobTypeId, j.DateAdded, j.IsArchived
FROM Job j
LEFT JOIN JobStatus s ON s.JobStatusID = j.JobStatusID
LEFT JOIN JobType t ON t.JobTypeID = j.JobTypeId
LEFT JOIN JobPriority p ON p.JobPriorityID = j.JobPriorityID
LEFT JOIN Asset a ON a.IDAsset = j.IDAsset
LEFT JOIN Supplier sup ON sup.SupplierID = j.SupplierID
LEFT JOIN Labourer l ON l.LabourerID = j.LeadMechanicId
LEFT JOIN `User` u ON u.UserID = j.AddedBy
LEFT JOIN JobSubType st ON st.Id = j.JobSubTypeId//

-- Without @mode the search follows the parameters given: @JobID one job; @AssetID (a LIKE pattern)
-- the jobs of those assets, within the dates when given; else the jobs dated in the range.
-- CurrentJobs: the jobs not completed.
CREATE OR REPLACE PROCEDURE `Booking_Search`(IN p_DateFrom DATETIME, IN p_DateTo DATETIME, IN p_AssetID VARCHAR(255), IN p_mode VARCHAR(50), IN p_JobID BIGINT)
BEGIN
  IF p_mode = 'CurrentJobs' THEN
    SELECT r.* FROM JobListRow r WHERE r.JobStatusID <> 1 ORDER BY r.DTSDate, r.JobID;
  ELSEIF p_JobID IS NOT NULL THEN
    SELECT r.* FROM JobListRow r WHERE r.JobID = p_JobID;
  ELSEIF p_AssetID IS NOT NULL THEN
    SELECT r.* FROM JobListRow r WHERE r.Asset LIKE p_AssetID
      AND (p_DateFrom IS NULL OR r.DTSDate >= DATE(p_DateFrom)) AND (p_DateTo IS NULL OR r.DTSDate < DATE(p_DateTo) + INTERVAL 1 DAY)
    ORDER BY r.DTSDate, r.JobID;
  ELSE
    SELECT r.* FROM JobListRow r WHERE r.DTSDate >= DATE(p_DateFrom) AND r.DTSDate < DATE(p_DateTo) + INTERVAL 1 DAY ORDER BY r.DTSDate, r.JobID;
  END IF;
END//

-- @JobStatusID -1 = every status; @ExcludeJobStatusID -1 = none excluded. Jobs not completed, plus
-- those dated in the range.
CREATE OR REPLACE PROCEDURE `CSP__Job_SelectAll_ByJobStatusIDAndDateRange`(IN p_JobStatusID INT, IN p_ExcludeJobStatusID INT, IN p_StartDate DATETIME, IN p_EndDate DATETIME)
BEGIN
  SELECT r.* FROM JobListRow r
  WHERE (IFNULL(p_JobStatusID, -1) = -1 OR r.JobStatusID = p_JobStatusID) AND (IFNULL(p_ExcludeJobStatusID, -1) = -1 OR r.JobStatusID <> p_ExcludeJobStatusID)
    AND (r.JobStatusID <> 1 OR ((p_StartDate IS NULL OR r.DTSDate >= DATE(p_StartDate)) AND (p_EndDate IS NULL OR r.DTSDate < DATE(p_EndDate) + INTERVAL 1 DAY)))
  ORDER BY r.DTSDate, r.JobID;
END//

CREATE OR REPLACE PROCEDURE `CSP__Job_SelectAll_ByJobStatusID`(IN p_JobStatusID INT, IN p_ExcludeJobStatusID INT)
BEGIN
  SELECT r.* FROM JobListRow r
  WHERE (IFNULL(p_JobStatusID, -1) = -1 OR r.JobStatusID = p_JobStatusID) AND (IFNULL(p_ExcludeJobStatusID, -1) = -1 OR r.JobStatusID <> p_ExcludeJobStatusID)
  ORDER BY r.DTSDate, r.JobID;
END//

CREATE OR REPLACE PROCEDURE `CSP__Job_SelectAll_ByJobIDAndJobStatusID`(IN p_JobID BIGINT, IN p_JobStatusID BIGINT, IN p_ExcludeJobStatusID BIGINT)
BEGIN
  SELECT r.* FROM JobListRow r
  WHERE r.JobID = p_JobID AND (IFNULL(p_JobStatusID, -1) = -1 OR r.JobStatusID = p_JobStatusID) AND (IFNULL(p_ExcludeJobStatusID, -1) = -1 OR r.JobStatusID <> p_ExcludeJobStatusID);
END//

CREATE OR REPLACE PROCEDURE `CSP__Job_SelectAll_ByJobTypeAndStartDateRange`(IN p_DateFrom DATETIME, IN p_DateTo DATETIME, IN p_JobTypeID BIGINT, IN p_ExcludeJobStatusID BIGINT)
BEGIN
  SELECT r.* FROM JobListRow r
  WHERE (IFNULL(p_JobTypeID, -1) = -1 OR r.JobTypeId = p_JobTypeID) AND (IFNULL(p_ExcludeJobStatusID, -1) = -1 OR r.JobStatusID <> p_ExcludeJobStatusID)
    AND (p_DateFrom IS NULL OR r.StartDate >= DATE(p_DateFrom)) AND (p_DateTo IS NULL OR r.StartDate < DATE(p_DateTo) + INTERVAL 1 DAY)
  ORDER BY r.StartDate, r.JobID;
END//

CREATE OR REPLACE PROCEDURE `CSP__Job_SelectAll_ByIDAsset`(IN p_IDAsset BIGINT)
BEGIN
  SELECT r.* FROM JobListRow r WHERE r.IDAsset = p_IDAsset ORDER BY r.DTSDate DESC, r.JobID DESC;
END//

CREATE OR REPLACE PROCEDURE `CSP__Job_SelectAll_ByInventoryItemID`(IN p_InventoryItemID INT)
BEGIN
  SELECT r.*, ji.EstQty FROM JobListRow r INNER JOIN JobInventory ji ON ji.JobID = r.JobID
  WHERE ji.InventoryItemID = p_InventoryItemID ORDER BY r.DTSDate DESC, r.JobID DESC;
END//

CREATE OR REPLACE PROCEDURE `CSP__Job_SelectAll_ByUserID`(IN p_UserId BIGINT)
BEGIN
  SELECT r.* FROM JobListRow r INNER JOIN Job j ON j.JobID = r.JobID
  WHERE j.AssignedTo = p_UserId OR EXISTS (SELECT 1 FROM JobLabour l WHERE l.JobID = j.JobID AND l.UserID = p_UserId)
  ORDER BY r.DTSDate, r.JobID;
END//

-- Actual costs (labour and inventory) of the jobs of an asset type, job type and status.
CREATE OR REPLACE PROCEDURE `CSP__Job_SelectActualCostsOfMaintenance`(IN p_MachineID BIGINT, IN p_JobTypeID BIGINT, IN p_JobStatusID BIGINT, IN p_ExcludeJobStatusID BIGINT)
BEGIN
  SELECT r.*, a.MachineID,
    IFNULL((SELECT SUM(l.ActualTotal) FROM JobLabour l WHERE l.JobID = r.JobID), 0) AS LabourCost,
    IFNULL((SELECT SUM(i.ActualTotal) FROM JobInventory i WHERE i.JobID = r.JobID), 0) AS InventoryCost
  FROM JobListRow r LEFT JOIN Asset a ON a.IDAsset = r.IDAsset
  WHERE (IFNULL(p_MachineID, -1) <= 0 OR a.MachineID = p_MachineID) AND (IFNULL(p_JobTypeID, -1) <= 0 OR r.JobTypeId = p_JobTypeID)
    AND (IFNULL(p_JobStatusID, -1) = -1 OR r.JobStatusID = p_JobStatusID) AND (IFNULL(p_ExcludeJobStatusID, -1) = -1 OR r.JobStatusID <> p_ExcludeJobStatusID)
  ORDER BY r.DTSDate, r.JobID;
END//

CREATE OR REPLACE PROCEDURE `procJob`(IN p_Id BIGINT, IN p_mode VARCHAR(50), IN p_Ids LONGTEXT, IN p_userId INT, IN p_valueInt INT, IN p_valueDate DATETIME)
BEGIN
  DECLARE v_ids LONGTEXT DEFAULT REPLACE(IFNULL(p_Ids, ''), ' ', '');
  CASE p_mode
  WHEN 'byid' THEN
    SELECT j.*, sa.Name AS SiteAddressName, sa.StreetNum AS SiteStreetNum, sa.StreetName AS SiteStreetName, sa.Suburb AS SiteSuburb
    FROM Job j LEFT JOIN SiteAddress sa ON sa.SiteAddressID = j.SiteAddressID WHERE j.JobID = p_Id;
  WHEN 'delete_Many' THEN
    DELETE FROM JobInstruction WHERE FIND_IN_SET(JobID, v_ids) > 0;
    DELETE FROM JobLabour WHERE FIND_IN_SET(JobID, v_ids) > 0;
    DELETE FROM JobInventory WHERE FIND_IN_SET(JobID, v_ids) > 0;
    DELETE FROM JobNote WHERE FIND_IN_SET(JobID, v_ids) > 0;
    DELETE FROM Job WHERE FIND_IN_SET(JobID, v_ids) > 0;
  WHEN 'bulk_priority' THEN
    UPDATE Job j SET j.JobPriorityID = p_valueInt, j.UpdatedBy = p_userId, j.DateUpdated = NOW() WHERE FIND_IN_SET(j.JobID, v_ids) > 0;
  WHEN 'bulk_status' THEN
    UPDATE Job j SET j.JobStatusID = p_valueInt, j.UpdatedBy = p_userId, j.DateUpdated = NOW() WHERE FIND_IN_SET(j.JobID, v_ids) > 0;
  WHEN 'bulk_jobtype' THEN
    UPDATE Job j SET j.JobTypeId = p_valueInt, j.UpdatedBy = p_userId, j.DateUpdated = NOW() WHERE FIND_IN_SET(j.JobID, v_ids) > 0;
  WHEN 'bulk_startdate' THEN
    UPDATE Job j SET j.DTSDate = DATE(p_valueDate), j.DTSTime = p_valueDate, j.UpdatedBy = p_userId, j.DateUpdated = NOW() WHERE FIND_IN_SET(j.JobID, v_ids) > 0;
  WHEN 'bulk_finishdate' THEN
    UPDATE Job j SET j.DTFDate = DATE(p_valueDate), j.DTFTime = p_valueDate, j.UpdatedBy = p_userId, j.DateUpdated = NOW() WHERE FIND_IN_SET(j.JobID, v_ids) > 0;
  END CASE;
END//

-- spJob "jobdetail": ctrJobDetail.showData puts Description and AssignedTo straight into text
-- boxes, so a job without a description or an assignee gives empty strings, not NULL.
CREATE OR REPLACE PROCEDURE `spJob`(IN p_JobId BIGINT, IN p_mode VARCHAR(50), IN p_userId INT, IN p_Id INT, IN p_templateName VARCHAR(50), IN p_Ids LONGTEXT)
BEGIN
  DECLARE v_jit BIGINT;
  IF p_mode = 'jobdetail' THEN
    SELECT j.JobID, j.IDAsset, IFNULL(j.Description, '') AS Description, j.EstDuration, j.ActDuration, j.EstDownDuration, j.ActDownDuration, j.TimeOfJobReading, IFNULL(u.FullName, '') AS AssignedTo, j.AssignedTo AS AssignedToID,
      (SELECT rd.ReadingValue FROM Reading rd WHERE rd.IDAsset = j.IDAsset AND rd.IsCurrent = 1 ORDER BY rd.ReadingID DESC LIMIT 1) AS CurrentReadingValue
    FROM Job j LEFT JOIN `User` u ON u.UserID = j.AssignedTo WHERE j.JobID = p_JobId;
  ELSEIF p_mode = 'createTemplateFromJob' THEN
    INSERT INTO JobInstructionTemplate (TemplateName, AssetType, JobTypeID, CreatedBy, DateCreated)
    SELECT p_templateName, a.MachineID, j.JobTypeId, p_userId, NOW() FROM Job j LEFT JOIN Asset a ON a.IDAsset = j.IDAsset WHERE j.JobID = p_JobId;
    SET v_jit = LAST_INSERT_ID();
    -- one Instruction per job instruction, linked to the new template in the same order
    INSERT INTO Instruction (SeqNo, Description) SELECT ji.SeqNo, ji.Description FROM JobInstruction ji WHERE ji.JobID = p_JobId ORDER BY ji.SeqNo, ji.JobInstructionID;
    INSERT INTO JobInstructionTemplateLink (JitID, InstructionID, CreatedBy, DateCreated)
    SELECT v_jit, i.InstructionID, p_userId, NOW() FROM Instruction i WHERE i.InstructionID >= LAST_INSERT_ID() AND i.InstructionID < LAST_INSERT_ID() + ROW_COUNT();
  ELSEIF p_mode = 'copyInstructionfromTemplate' THEN
    INSERT INTO JobInstruction (JobID, SeqNo, Description)
    SELECT p_JobId, IFNULL((SELECT MAX(x.SeqNo) FROM JobInstruction x WHERE x.JobID = p_JobId), 0) + ROW_NUMBER() OVER (ORDER BY l.JitID, i.SeqNo, l.JitLinkID), i.Description
    FROM JobInstructionTemplateLink l INNER JOIN Instruction i ON i.InstructionID = l.InstructionID
    WHERE FIND_IN_SET(l.JitID, REPLACE(IFNULL(p_Ids, ''), ' ', '')) > 0;
  END IF;
END//

CREATE OR REPLACE PROCEDURE `spJobScreen`(IN p_mode VARCHAR(50), IN p_includeAll BOOLEAN, IN p_Id INT)
BEGIN
  IF p_mode = 'machine' THEN
    SELECT m.MachineID, m.MachineName FROM Machine m
    WHERE IFNULL(p_includeAll, 0) = 1 OR EXISTS (SELECT 1 FROM Asset a WHERE a.MachineID = m.MachineID AND IFNULL(a.Archived, 0) = 0)
    ORDER BY m.DisplayOrder, m.MachineName;
  ELSEIF p_mode = 'asset' THEN
    SELECT a.MachineID, m.MachineName, a.IDAsset, a.AssetID, CONCAT(a.AssetID, IF(IFNULL(a.Description, '') = '', '', CONCAT(' - ', a.Description))) AS DisplayName
    FROM Asset a LEFT JOIN Machine m ON m.MachineID = a.MachineID
    WHERE (IFNULL(p_Id, 0) <= 0 OR a.MachineID = p_Id) AND (IFNULL(p_includeAll, 0) = 1 OR IFNULL(a.Archived, 0) = 0)
    ORDER BY m.MachineName, a.AssetID;
  END IF;
END//

CREATE OR REPLACE PROCEDURE `spJobType`(IN p_mode VARCHAR(50), IN p_id BIGINT, IN p_JobTypeId INT, IN p_Name VARCHAR(255))
BEGIN
  CASE p_mode
  WHEN 'list' THEN SELECT t.* FROM JobType t ORDER BY t.TypeDescription;
  WHEN 'jobtype_byid' THEN SELECT t.* FROM JobType t WHERE t.JobTypeID = p_id;
  WHEN 'subtype' THEN SELECT s.Id, s.JobTypeId, s.Name FROM JobSubType s WHERE s.JobTypeId = p_id ORDER BY s.Name;
  WHEN 'jobtype_tree' THEN
    SELECT t.JobTypeID AS Id, NULL AS ParentId, t.TypeDescription AS Name, t.JobTypeID, NULL AS JobSubTypeId FROM JobType t
    UNION ALL
    SELECT -s.Id, s.JobTypeId, s.Name, s.JobTypeId, s.Id FROM JobSubType s;
  WHEN 'save_subtype' THEN
    IF IFNULL(p_id, 0) <= 0 THEN
      INSERT INTO JobSubType (JobTypeId, Name) VALUES (p_JobTypeId, p_Name);
      SET p_id = LAST_INSERT_ID();
    ELSE
      UPDATE JobSubType s SET s.Name = p_Name, s.JobTypeId = IFNULL(p_JobTypeId, s.JobTypeId) WHERE s.Id = p_id;
    END IF;
    SELECT p_id AS id;
  WHEN 'delete_subtype' THEN
    UPDATE Job j SET j.JobSubTypeId = NULL WHERE j.JobSubTypeId = p_id;
    DELETE FROM JobSubType WHERE Id = p_id;
  END CASE;
END//

CREATE OR REPLACE PROCEDURE `SystemGeneratedNo_GetNextWorkOrderNumber`(INOUT p_WorkOrderNumber INT)
BEGIN
  UPDATE SystemGeneratedNo s SET s.WorkOrderNumber = LAST_INSERT_ID(IFNULL(s.WorkOrderNumber, 0) + 1);
  SET p_WorkOrderNumber = LAST_INSERT_ID();
END//

CREATE OR REPLACE PROCEDURE `CSP__JobInstructionTemplate_SelectAll_WithDetails`()
BEGIN
  SELECT t.*, m.MachineName, jt.TypeDescription FROM JobInstructionTemplate t
  LEFT JOIN Machine m ON m.MachineID = t.AssetType LEFT JOIN JobType jt ON jt.JobTypeID = t.JobTypeID ORDER BY t.TemplateName;
END//

CREATE OR REPLACE PROCEDURE `CSP__JobInstructionTemplate_SelectByAssetTypeAndJobType_WithDeta` -- CSP__JobInstructionTemplate_SelectByAssetTypeAndJobType_WithDetails cut to 64 characters (the stand-in does the same)
 (IN p_AssetTypeID BIGINT, IN p_JobTypeID BIGINT, IN p_TemplateName VARCHAR(255))
BEGIN
  SELECT t.*, m.MachineName, jt.TypeDescription FROM JobInstructionTemplate t
  LEFT JOIN Machine m ON m.MachineID = t.AssetType LEFT JOIN JobType jt ON jt.JobTypeID = t.JobTypeID
  WHERE (IFNULL(p_AssetTypeID, 0) <= 0 OR t.AssetType = p_AssetTypeID) AND (IFNULL(p_JobTypeID, 0) <= 0 OR t.JobTypeID = p_JobTypeID)
    AND (IFNULL(p_TemplateName, '') = '' OR t.TemplateName LIKE CONCAT('%', p_TemplateName, '%'))
  ORDER BY t.TemplateName;
END//

CREATE OR REPLACE PROCEDURE `CSP__JobInstructionTemplateLink_SelectByJitID_WithDetails`(IN p_JitID BIGINT)
BEGIN
  SELECT l.JitLinkID, l.JitID, l.InstructionID, i.SeqNo, i.Description FROM JobInstructionTemplateLink l
  INNER JOIN Instruction i ON i.InstructionID = l.InstructionID WHERE l.JitID = p_JitID ORDER BY i.SeqNo, l.JitLinkID;
END//

CREATE OR REPLACE PROCEDURE `CSP__JobInventory_SelectAllByJobID_WithDetails`(IN p_JobID BIGINT)
BEGIN
  SELECT ji.*, it.Code, it.Description, s.StoreCode, s.StoreDescription, mu.MeasureUnitCode, mu.MeasureUnitDescription
  FROM JobInventory ji LEFT JOIN InventoryItem it ON it.InventoryItemID = ji.InventoryItemID
  LEFT JOIN Store s ON s.StoreID = ji.StoreID LEFT JOIN MeasureUnit mu ON mu.MeasureUnitID = ji.MeasureUnitID
  WHERE ji.JobID = p_JobID ORDER BY ji.JobInventoryID;
END//

CREATE OR REPLACE PROCEDURE `CSP__JobLabour_SelectAllDetails_ByJobID`(IN p_JobID BIGINT)
BEGIN
  SELECT jl.*, lt.Code AS LabourTypeCode, lt.Description AS LabourTypeDescription, lb.Name AS LabourerName, u.FullName AS UserFullName
  FROM JobLabour jl LEFT JOIN LabourType lt ON lt.LabourTypeID = jl.LabourTypeID
  LEFT JOIN Labourer lb ON lb.LabourerID = jl.LabourerID LEFT JOIN `User` u ON u.UserID = jl.UserID
  WHERE jl.JobID = p_JobID ORDER BY jl.JobLabourID;
END//

CREATE OR REPLACE PROCEDURE `CSP__JobNote_SelectAll_ByJobID`(IN p_JobID BIGINT)
BEGIN
  SELECT n.*, u.FullName AS CreatedByName FROM JobNote n LEFT JOIN `User` u ON u.UserID = n.CreatedBy WHERE n.JobID = p_JobID ORDER BY n.DateCreated, n.JobNoteID;
END//

-- Prestart photos come from the mobile web docket (webDocket.signature holds an image as base64);
-- no other photo table is named in the sources.
CREATE OR REPLACE PROCEDURE `getJobPrestartImages`(IN p_JobID INT)
BEGIN
  SELECT d.signature AS imgString FROM webDocket d WHERE d.JobID = p_JobID AND d.signature IS NOT NULL;
END//

-- Templates from the staged import rows of the user: one template per name, asset type and job
-- type (resolved by name), its instructions in Seq order.
CREATE OR REPLACE PROCEDURE `spImportTemplates`(IN p_UserId INT)
BEGIN
  INSERT INTO JobInstructionTemplate (TemplateName, AssetType, JobTypeID, CreatedBy, DateCreated)
  SELECT DISTINCT x.TemplateName, m.MachineID, jt.JobTypeID, p_UserId, NOW()
  FROM Tmp_TemplateImport x LEFT JOIN Machine m ON m.MachineName = x.AssetType
  LEFT JOIN JobType jt ON jt.TypeDescription = x.JobType OR jt.TypeCode = x.JobType
  WHERE x.userId = p_UserId AND NOT EXISTS (SELECT 1 FROM JobInstructionTemplate t WHERE t.TemplateName = x.TemplateName
    AND t.AssetType <=> m.MachineID AND t.JobTypeID <=> jt.JobTypeID);
  CREATE OR REPLACE TEMPORARY TABLE tmp_import_rows AS
  SELECT t.JitID, x.Seq, x.Description FROM Tmp_TemplateImport x LEFT JOIN Machine m ON m.MachineName = x.AssetType
  LEFT JOIN JobType jt ON jt.TypeDescription = x.JobType OR jt.TypeCode = x.JobType
  INNER JOIN JobInstructionTemplate t ON t.TemplateName = x.TemplateName AND t.AssetType <=> m.MachineID AND t.JobTypeID <=> jt.JobTypeID
  WHERE x.userId = p_UserId;
  BEGIN
    DECLARE done INT DEFAULT 0;
    DECLARE v_jit BIGINT; DECLARE v_seq INT; DECLARE v_desc LONGTEXT;
    DECLARE c CURSOR FOR SELECT r.JitID, r.Seq, r.Description FROM tmp_import_rows r ORDER BY r.JitID, r.Seq;
    DECLARE CONTINUE HANDLER FOR NOT FOUND SET done = 1;
    OPEN c;
    rows_loop: LOOP
      FETCH c INTO v_jit, v_seq, v_desc;
      IF done THEN LEAVE rows_loop; END IF;
      INSERT INTO Instruction (SeqNo, Description) VALUES (v_seq, v_desc);
      INSERT INTO JobInstructionTemplateLink (JitID, InstructionID, CreatedBy, DateCreated) VALUES (v_jit, LAST_INSERT_ID(), p_UserId, NOW());
    END LOOP;
    CLOSE c;
  END;
  DROP TEMPORARY TABLE tmp_import_rows;
  DELETE FROM Tmp_TemplateImport WHERE userId = p_UserId;
END//

DELIMITER ;
