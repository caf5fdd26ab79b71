-- Area H of the database inventory: the procedures of the generated kind (X_Insert/Update/Delete/
-- Select/SelectAll, save_X), each over its own table with the parameters its caller sends.
-- Parameters carry a p_ prefix in front of the name the code sends.
DELIMITER //

CREATE OR REPLACE PROCEDURE `ImportTemplate_Delete`(IN p_ImportTemplateID INT, IN p_UpdateVer BINARY(8))
BEGIN
  DELETE FROM `ImportTemplate` WHERE `ImportTemplateID` = p_ImportTemplateID;
END//

CREATE OR REPLACE PROCEDURE `ImportTemplate_Insert`(IN p_Name VARCHAR(50), IN p_FieldMap LONGTEXT, IN p_LastUpdated DATETIME, IN p_UpdatedBy INT, INOUT p_UpdateVer BINARY(8), INOUT p_ImportTemplateID INT)
BEGIN
  INSERT INTO `ImportTemplate` (`Name`, `FieldMap`, `LastUpdated`, `UpdatedBy`) VALUES (p_Name, p_FieldMap, IFNULL(p_LastUpdated, NOW()), p_UpdatedBy);
  SET p_ImportTemplateID = LAST_INSERT_ID();
  SELECT t.UpdateVer INTO p_UpdateVer FROM `ImportTemplate` t WHERE t.`ImportTemplateID` = p_ImportTemplateID;
END//

CREATE OR REPLACE PROCEDURE `ImportTemplate_Select`(IN p_ImportTemplateID INT)
BEGIN
  SELECT t.* FROM `ImportTemplate` t WHERE t.`ImportTemplateID` = p_ImportTemplateID;
END//

CREATE OR REPLACE PROCEDURE `ImportTemplate_SelectAll`()
BEGIN
  SELECT t.* FROM `ImportTemplate` t;
END//

CREATE OR REPLACE PROCEDURE `ImportTemplate_Update`(IN p_ImportTemplateID INT, IN p_Name VARCHAR(50), IN p_FieldMap LONGTEXT, IN p_LastUpdated DATETIME, IN p_UpdatedBy INT, IN p_UpdateVer BINARY(8))
BEGIN
  UPDATE `ImportTemplate` t SET t.`Name` = p_Name, t.`FieldMap` = p_FieldMap, t.`LastUpdated` = IFNULL(p_LastUpdated, NOW()), t.`UpdatedBy` = p_UpdatedBy WHERE t.`ImportTemplateID` = p_ImportTemplateID;
END//

CREATE OR REPLACE PROCEDURE `Report_Delete`(IN p_ReportID INT)
BEGIN
  DELETE FROM `Report` WHERE `ReportID` = p_ReportID;
END//

CREATE OR REPLACE PROCEDURE `Report_Insert`(INOUT p_ReportGroupID INT, IN p_ReportName VARCHAR(100), IN p_ReportVisualName VARCHAR(100), IN p_Description VARCHAR(1000), INOUT p_ReportID INT, IN p_ReportGroupName VARCHAR(100))
BEGIN
  INSERT INTO `Report` (`ReportGroupID`, `ReportName`, `ReportVisualName`, `Description`) VALUES (p_ReportGroupID, p_ReportName, p_ReportVisualName, p_Description);
  SET p_ReportID = LAST_INSERT_ID();
END//

CREATE OR REPLACE PROCEDURE `Report_Select`(IN p_ReportID INT)
BEGIN
  SELECT t.* FROM `Report` t WHERE t.`ReportID` = p_ReportID;
END//

CREATE OR REPLACE PROCEDURE `Report_SelectAll`()
BEGIN
  SELECT t.* FROM `Report` t;
END//

CREATE OR REPLACE PROCEDURE `Report_SelectAll_By_ReportGroup`(IN p_ReportGroupID INT)
BEGIN
  SELECT t.* FROM `Report` t WHERE t.`ReportGroupID` = p_ReportGroupID;
END//

CREATE OR REPLACE PROCEDURE `Report_Update`(IN p_ReportID INT, IN p_ReportGroupID INT, IN p_ReportName VARCHAR(100), IN p_ReportVisualName VARCHAR(100), IN p_Description VARCHAR(1000))
BEGIN
  UPDATE `Report` t SET t.`ReportGroupID` = p_ReportGroupID, t.`ReportName` = p_ReportName, t.`ReportVisualName` = p_ReportVisualName, t.`Description` = p_Description WHERE t.`ReportID` = p_ReportID;
END//

CREATE OR REPLACE PROCEDURE `ReportGroup_Delete`(IN p_ReportGroupID INT)
BEGIN
  DELETE FROM `ReportGroup` WHERE `ReportGroupID` = p_ReportGroupID;
END//

CREATE OR REPLACE PROCEDURE `ReportGroup_Select`(IN p_ReportGroupID INT)
BEGIN
  SELECT t.* FROM `ReportGroup` t WHERE t.`ReportGroupID` = p_ReportGroupID;
END//

CREATE OR REPLACE PROCEDURE `ReportGroup_SelectAll`()
BEGIN
  SELECT t.* FROM `ReportGroup` t;
END//

CREATE OR REPLACE PROCEDURE `ReportGroup_Update`(IN p_ReportGroupID INT, IN p_ReportGroupName VARCHAR(100))
BEGIN
  UPDATE `ReportGroup` t SET t.`ReportGroupName` = p_ReportGroupName WHERE t.`ReportGroupID` = p_ReportGroupID;
END//

CREATE OR REPLACE PROCEDURE `save_webDocket`(IN p_webDocketID BIGINT, IN p_SupplierContactID INT, IN p_JobID INT, IN p_reading1 BIGINT, IN p_mechanicName VARCHAR(50), IN p_serviceDate DATETIME, IN p_StartTime VARCHAR(5), IN p_FinishTime VARCHAR(5), IN p_notes VARCHAR(2000), IN p_signature LONGTEXT, IN p_reading2 BIGINT)
BEGIN
  IF IFNULL(p_webDocketID, 0) <= 0 THEN
    INSERT INTO `webDocket` (`SupplierContactID`, `JobID`, `reading1`, `mechanicName`, `serviceDate`, `StartTime`, `FinishTime`, `notes`, `signature`, `reading2`) VALUES (p_SupplierContactID, p_JobID, p_reading1, p_mechanicName, p_serviceDate, p_StartTime, p_FinishTime, p_notes, p_signature, p_reading2);
    SET p_webDocketID = LAST_INSERT_ID();
  ELSE
    UPDATE `webDocket` t SET t.`SupplierContactID` = p_SupplierContactID, t.`JobID` = p_JobID, t.`reading1` = p_reading1, t.`mechanicName` = p_mechanicName, t.`serviceDate` = p_serviceDate, t.`StartTime` = p_StartTime, t.`FinishTime` = p_FinishTime, t.`notes` = p_notes, t.`signature` = p_signature, t.`reading2` = p_reading2 WHERE t.`webDocketID` = p_webDocketID;
  END IF;
  SELECT p_webDocketID AS ID;
END//

DELIMITER ;

-- Area H, the procedures written from their callers (Lib/DashboardItem.vb, Lib/DAL/ReportGroup.vb,
-- Lib/DAL/ReportExtended.vb, Lib/JobExtended.vb, App/frmImport.vb, App/ctrSheet.vb). The report
-- layouts are not in the sources: the report procedures give the rows a report of that name
-- lists. An ID filter sent as NULL means all.
DELIMITER //

-- Workspace counters, by ItemType as the tiles' tags: 0 open jobs, 1 maintenance alerts, 2 overdue
-- alerts, 3 urgent (first priority) open jobs, 4 open jobs starting in the next 7 days, 5 open
-- jobs past their due finish date, 6 active items with stock at or below the minimum.
CREATE OR REPLACE PROCEDURE `ProcMainDashboard`(IN p_mode VARCHAR(50))
BEGIN
  IF p_mode = 'GET_DATA' THEN
    DROP TEMPORARY TABLE IF EXISTS tmp_openjob;
    CREATE TEMPORARY TABLE tmp_openjob AS SELECT j.JobID, j.JobPriorityID, j.DTSDate, j.DTFDate FROM Job j WHERE IFNULL(j.JobStatusID, 0) <> 1 AND IFNULL(j.IsArchived, 0) = 0;
    SELECT x.ItemType, x.ItemValue, to_bit(x.isDue) AS isDue FROM (
    SELECT 0 AS ItemType, CAST(COUNT(*) AS DECIMAL(19,4)) AS ItemValue, 0 AS isDue FROM tmp_openjob
    UNION ALL SELECT 1, COUNT(*), 0 FROM PMAlertOpen
    UNION ALL SELECT 2, COUNT(*), 1 FROM PMAlertOpen WHERE isOverDue = 1
    UNION ALL SELECT 3, COUNT(*), 1 FROM tmp_openjob WHERE JobPriorityID = 1
    UNION ALL SELECT 4, COUNT(*), 0 FROM tmp_openjob WHERE DATE(DTSDate) BETWEEN CURDATE() AND CURDATE() + INTERVAL 7 DAY
    UNION ALL SELECT 5, COUNT(*), 1 FROM tmp_openjob WHERE DATE(DTFDate) < CURDATE()
    UNION ALL SELECT 6, COUNT(*), 1 FROM InventoryItem i WHERE IFNULL(i.Active, 0) = 1
      AND EXISTS (SELECT 1 FROM InvStock s WHERE s.InventoryItemID = i.InventoryItemID GROUP BY s.InventoryItemID HAVING SUM(IFNULL(s.MinimumQuantity, 0)) > 0 AND SUM(IFNULL(s.StockQuantity, 0)) <= SUM(IFNULL(s.MinimumQuantity, 0)))) x ORDER BY x.ItemType;
    DROP TEMPORARY TABLE tmp_openjob;
  END IF;
END//

CREATE OR REPLACE PROCEDURE `spReport2020`(IN p_mode VARCHAR(50))
BEGIN
  IF p_mode = 'reportlist' THEN
    SELECT g.ReportGroupID, g.ReportGroupName, r.ReportID, r.ReportName, r.ReportVisualName, r.Description
    FROM ReportGroup g INNER JOIN Report r ON r.ReportGroupID = g.ReportGroupID ORDER BY g.ReportGroupName, r.ReportVisualName;
  END IF;
END//

-- The job worksheet: job details, instructions, inventory, notes, labour.
CREATE OR REPLACE PROCEDURE `rptWorksheet`(IN p_JobID INT)
BEGIN
  SELECT j.*, r.StatusCode, s.StatusDescription, r.TypeCode, t.TypeDescription, r.PriorityDescription, r.JobSubType, r.SupplierName, r.LeadMechanic, r.AddedByName,
    a.AssetID, a.Rego, a.Serial, a.Reading AS AssetReading, a.`Year`, m.MachineName, mk.MakeName, md.ModelName,
    sup.Address AS SupplierAddress, sup.Suburb AS SupplierSuburb, sup.Phone AS SupplierPhone, sup.Email AS SupplierEmail,
    sa.Name AS SiteName, sac.Name AS SiteContactName, sac.Phone AS SiteContactPhone, st.StateCode
  FROM Job j INNER JOIN JobListRow r ON r.JobID = j.JobID LEFT JOIN JobStatus s ON s.JobStatusID = j.JobStatusID LEFT JOIN JobType t ON t.JobTypeID = j.JobTypeId
  LEFT JOIN Asset a ON a.IDAsset = j.IDAsset LEFT JOIN Machine m ON m.MachineID = a.MachineID LEFT JOIN Make mk ON mk.MakeID = a.MakeID LEFT JOIN Model md ON md.ModelID = a.ModelID
  LEFT JOIN Supplier sup ON sup.SupplierID = j.SupplierID LEFT JOIN SiteAddress sa ON sa.SiteAddressID = j.SiteAddressID
  LEFT JOIN SiteAddressContact sac ON sac.id = j.SiteAddressContactId LEFT JOIN State st ON st.StateID = j.State
  WHERE j.JobID = p_JobID;
  SELECT i.* FROM JobInstruction i WHERE i.JobID = p_JobID ORDER BY i.SeqNo, i.JobInstructionID;
  SELECT ji.*, ii.Code, ii.Description, u.MeasureUnitCode, u.MeasureUnitDescription, st.StoreCode, st.StoreDescription
  FROM JobInventory ji LEFT JOIN InventoryItem ii ON ii.InventoryItemID = ji.InventoryItemID LEFT JOIN MeasureUnit u ON u.MeasureUnitID = ji.MeasureUnitID LEFT JOIN Store st ON st.StoreID = ji.StoreID
  WHERE ji.JobID = p_JobID ORDER BY ii.Code;
  SELECT n.*, u.FullName AS CreatedByName FROM JobNote n LEFT JOIN `User` u ON u.UserID = n.CreatedBy WHERE n.JobID = p_JobID ORDER BY n.DateCreated;
  SELECT l.*, lb.Name AS LabourerName, u.FullName AS UserName, lt.Code AS LabourTypeCode, lt.Description AS LabourTypeDescription
  FROM JobLabour l LEFT JOIN Labourer lb ON lb.LabourerID = l.LabourerID LEFT JOIN `User` u ON u.UserID = l.UserID LEFT JOIN LabourType lt ON lt.LabourTypeID = l.LabourTypeID
  WHERE l.JobID = p_JobID ORDER BY l.JobLabourID;
END//

-- Inventory used by the jobs finished in the month of @month.
CREATE OR REPLACE PROCEDURE `rpt_InventoryCostPerMonth`(IN p_month DATETIME)
BEGIN
  SELECT ii.InventoryItemID, ii.Code, ii.Description, SUM(IFNULL(ji.ActualQty, 0)) AS Quantity, SUM(IFNULL(ji.ActualTotal, 0)) AS TotalCost
  FROM JobInventory ji INNER JOIN Job j ON j.JobID = ji.JobID INNER JOIN InventoryItem ii ON ii.InventoryItemID = ji.InventoryItemID
  WHERE j.JobStatusID = 1 AND DATE_FORMAT(IFNULL(j.FinishDate, j.DTFDate), '%Y%m') = DATE_FORMAT(p_month, '%Y%m')
  GROUP BY ii.InventoryItemID, ii.Code, ii.Description ORDER BY ii.Code;
END//

CREATE OR REPLACE PROCEDURE `rpt_StockTakeListing`()
BEGIN
  SELECT st.StoreCode, st.StoreDescription, ii.Code, ii.Description, s.BinLocation, s.StockQuantity, s.MinimumQuantity, u.MeasureUnitDescription
  FROM InvStock s INNER JOIN InventoryItem ii ON ii.InventoryItemID = s.InventoryItemID INNER JOIN Store st ON st.StoreID = s.StoreID LEFT JOIN MeasureUnit u ON u.MeasureUnitID = ii.MeasureUnitID
  WHERE IFNULL(ii.Active, 0) = 1 ORDER BY st.StoreCode, s.BinLocation, ii.Code;
END//

-- The jobs of the period (by start date) with the asset type and their actual costs.
CREATE OR REPLACE PROCEDURE `rpt_ServiceHistory`(IN p_fromdate DATETIME, IN p_todate DATETIME, IN p_machineid INT, IN p_IDAssets LONGTEXT, IN p_JobTypeID INT)
BEGIN
  SELECT r.*, m.MachineName, a.MachineID, a.Rego, a.Serial, j.ActDuration, j.TimeOfJobReading,
    IFNULL((SELECT SUM(l.ActualTotal) FROM JobLabour l WHERE l.JobID = r.JobID), 0) AS LabourCost,
    IFNULL((SELECT SUM(i.ActualTotal) FROM JobInventory i WHERE i.JobID = r.JobID), 0) AS InventoryCost
  FROM JobListRow r INNER JOIN Job j ON j.JobID = r.JobID INNER JOIN Asset a ON a.IDAsset = r.IDAsset LEFT JOIN Machine m ON m.MachineID = a.MachineID
  WHERE DATE(r.DTSDate) BETWEEN DATE(p_fromdate) AND DATE(p_todate) AND (p_machineid IS NULL OR a.MachineID = p_machineid)
    AND (IFNULL(p_IDAssets, '') = '' OR FIND_IN_SET(a.IDAsset, REPLACE(p_IDAssets, ' ', '')) > 0) AND (p_JobTypeID IS NULL OR r.JobTypeId = p_JobTypeID)
  ORDER BY m.MachineName, r.Asset, r.DTSDate;
END//

-- The jobs of the period by job type; @detailed adds their instructions as a second table.
CREATE OR REPLACE PROCEDURE `rpt_JobListingByJobType`(IN p_fromdate DATETIME, IN p_todate DATETIME, IN p_JobTypeID INT, IN p_detailed BOOLEAN)
BEGIN
  SELECT r.*, t.TypeDescription FROM JobListRow r LEFT JOIN JobType t ON t.JobTypeID = r.JobTypeId
  WHERE DATE(r.DTSDate) BETWEEN DATE(p_fromdate) AND DATE(p_todate) AND (p_JobTypeID IS NULL OR r.JobTypeId = p_JobTypeID)
  ORDER BY t.TypeDescription, r.DTSDate, r.JobID;
  IF IFNULL(p_detailed, 0) = 1 THEN
    SELECT i.* FROM JobInstruction i INNER JOIN Job j ON j.JobID = i.JobID
    WHERE DATE(j.DTSDate) BETWEEN DATE(p_fromdate) AND DATE(p_todate) AND (p_JobTypeID IS NULL OR j.JobTypeId = p_JobTypeID) ORDER BY i.JobID, i.SeqNo;
  END IF;
END//

-- The jobs not completed that start in the period.
CREATE OR REPLACE PROCEDURE `rpt_WorkInProgressReport`(IN p_fromdate DATETIME, IN p_todate DATETIME)
BEGIN
  SELECT r.* FROM JobListRow r WHERE IFNULL(r.JobStatusID, 0) <> 1 AND DATE(r.DTSDate) BETWEEN DATE(p_fromdate) AND DATE(p_todate) ORDER BY r.DTSDate, r.JobID;
END//

-- Actual labour and inventory costs of the jobs completed in the period: per job when @detailed,
-- else per asset.
CREATE OR REPLACE PROCEDURE `rpt_ActualCostsOfMaintenance`(IN p_fromdate DATETIME, IN p_todate DATETIME, IN p_JobTypeID INT, IN p_MachineID INT, IN p_detailed BOOLEAN)
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tmp_cost;
  CREATE TEMPORARY TABLE tmp_cost AS
  SELECT r.*, a.MachineID, m.MachineName,
    IFNULL((SELECT SUM(l.ActualTotal) FROM JobLabour l WHERE l.JobID = r.JobID), 0) AS LabourCost,
    IFNULL((SELECT SUM(i.ActualTotal) FROM JobInventory i WHERE i.JobID = r.JobID), 0) AS InventoryCost
  FROM JobListRow r INNER JOIN Job j ON j.JobID = r.JobID LEFT JOIN Asset a ON a.IDAsset = r.IDAsset LEFT JOIN Machine m ON m.MachineID = a.MachineID
  WHERE r.JobStatusID = 1 AND DATE(IFNULL(j.FinishDate, j.DTFDate)) BETWEEN DATE(p_fromdate) AND DATE(p_todate)
    AND (p_JobTypeID IS NULL OR r.JobTypeId = p_JobTypeID) AND (p_MachineID IS NULL OR a.MachineID = p_MachineID);
  IF IFNULL(p_detailed, 0) = 1 THEN
    SELECT c.*, c.LabourCost + c.InventoryCost AS TotalCost FROM tmp_cost c ORDER BY c.MachineName, c.Asset, c.DTSDate;
  ELSE
    SELECT c.MachineID, c.MachineName, c.IDAsset, c.Asset, COUNT(*) AS NoOfJobs, SUM(c.LabourCost) AS LabourCost, SUM(c.InventoryCost) AS InventoryCost,
      SUM(c.LabourCost + c.InventoryCost) AS TotalCost
    FROM tmp_cost c GROUP BY c.MachineID, c.MachineName, c.IDAsset, c.Asset ORDER BY c.MachineName, c.Asset;
  END IF;
  DROP TEMPORARY TABLE tmp_cost;
END//

CREATE OR REPLACE PROCEDURE `rptAssetListingReport`(IN p_MachineIDs LONGTEXT)
BEGIN
  SELECT a.*, m.MachineName, mk.MakeName, md.ModelName, s.Name AS SupplierName
  FROM Asset a LEFT JOIN Machine m ON m.MachineID = a.MachineID LEFT JOIN Make mk ON mk.MakeID = a.MakeID LEFT JOIN Model md ON md.ModelID = a.ModelID LEFT JOIN Supplier s ON s.SupplierID = a.SupplierID
  WHERE IFNULL(a.Archived, 0) = 0 AND (IFNULL(p_MachineIDs, '') = '' OR FIND_IN_SET(a.MachineID, REPLACE(p_MachineIDs, ' ', '')) > 0)
  ORDER BY m.MachineName, a.AssetID;
END//

-- Each asset's current reading and when it was last read.
CREATE OR REPLACE PROCEDURE `rptAssetHours`(IN p_MachineIDs LONGTEXT)
BEGIN
  SELECT a.IDAsset, a.AssetID, a.MachineID, m.MachineName, mk.MakeName, md.ModelName, a.Rego, a.Serial, a.Reading, a.SecondReading,
    (SELECT MAX(r.DateAdded) FROM Reading r WHERE r.IDAsset = a.IDAsset) AS LastReadingDate
  FROM Asset a LEFT JOIN Machine m ON m.MachineID = a.MachineID LEFT JOIN Make mk ON mk.MakeID = a.MakeID LEFT JOIN Model md ON md.ModelID = a.ModelID
  WHERE IFNULL(a.Archived, 0) = 0 AND (IFNULL(p_MachineIDs, '') = '' OR FIND_IN_SET(a.MachineID, REPLACE(p_MachineIDs, ' ', '')) > 0)
  ORDER BY m.MachineName, a.AssetID;
END//

-- The Excel import: SUPPORT_TABLES lists the tables a sheet can go to (ImportTable); columns the
-- sheet columns of one (@tableName = its id); import the procedure that takes each sheet row.
CREATE OR REPLACE PROCEDURE `procImport`(IN p_mode VARCHAR(50), IN p_tableName VARCHAR(100))
BEGIN
  IF p_mode = 'SUPPORT_TABLES' THEN
    SELECT t.id, t.name FROM ImportTable t ORDER BY t.name;
  ELSEIF p_mode = 'columns' THEN
    SELECT c.excelcol, c.par, c.isrequired FROM ImportColumn c WHERE c.ImportTableID = p_tableName ORDER BY c.SeqNo;
  ELSEIF p_mode = 'import' THEN
    SELECT IFNULL(t.sp, '') AS sp, IFNULL(t.SubMode, '') AS SubMode FROM ImportTable t WHERE t.id = p_tableName
    UNION ALL SELECT '', '' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM ImportTable t WHERE t.id = p_tableName);
  END IF;
END//

-- One sheet row of supplier types: the type by name, added when new; its colour goes back to the
-- caller, which keeps it in SystemSetting.SystemColors.
CREATE OR REPLACE PROCEDURE `spImportSupplierType`(IN p_mode VARCHAR(50), IN p_submode VARCHAR(50), IN p_TypeName VARCHAR(100), IN p_Color VARCHAR(50))
BEGIN
  DECLARE v_id BIGINT;
  IF p_mode = 'import' AND TRIM(IFNULL(p_TypeName, '')) <> '' THEN
    SELECT t.SupplierTypeID INTO v_id FROM SupplierType t WHERE t.TypeName = TRIM(p_TypeName) LIMIT 1;
    IF v_id IS NULL THEN
      INSERT INTO SupplierType (TypeName, isShow) VALUES (TRIM(p_TypeName), 1);
      SET v_id = LAST_INSERT_ID();
    END IF;
    SELECT 'SupplierType' AS tablename, v_id AS id, p_Color AS color;
  END IF;
END//

-- One sheet row of PM schedules: added, or updated when a schedule of that name exists. Lookups
-- by code or description; Schedule Type 'Meter...' makes a meter schedule, else a calendar one;
-- First Start a date (yyyy-mm-dd or dd/mm/yyyy) or, for a meter schedule, a reading; Asset IDs a
-- comma list of asset numbers, replacing the schedule's assets.
CREATE OR REPLACE PROCEDURE `spImportPMSchedule`(IN p_mode VARCHAR(50), IN p_submode VARCHAR(50), IN p_PMName VARCHAR(255), IN p_JobType VARCHAR(255), IN p_JobStatus VARCHAR(255), IN p_JobPriority VARCHAR(255), IN p_ScheduleType VARCHAR(50), IN p_EveryUnit VARCHAR(20), IN p_Frequency VARCHAR(50), IN p_FirstStart VARCHAR(50), IN p_TriggerUnit VARCHAR(20), IN p_TriggerType VARCHAR(50), IN p_EstDuration VARCHAR(20), IN p_Description LONGTEXT, IN p_AssetIDs LONGTEXT)
BEGIN
  DECLARE v_id, v_type, v_status, v_priority BIGINT;
  DECLARE v_tm, v_freq, v_trig INT;
  DECLARE v_date DATETIME;
  IF p_mode = 'import' AND TRIM(IFNULL(p_PMName, '')) <> '' THEN
    SET v_tm = IF(TRIM(p_ScheduleType) LIKE 'M%', 2, 1);
    SELECT t.JobTypeID INTO v_type FROM JobType t WHERE TRIM(p_JobType) IN (t.TypeCode, t.TypeDescription) LIMIT 1;
    SELECT s.JobStatusID INTO v_status FROM JobStatus s WHERE TRIM(p_JobStatus) IN (s.StatusCode, s.StatusDescription) LIMIT 1;
    SELECT p.JobPriorityID INTO v_priority FROM JobPriority p WHERE TRIM(p_JobPriority) IN (p.PriorityCode, p.PriorityDescription) LIMIT 1;
    SELECT f.TimeMeterFrequencyTypeID INTO v_freq FROM TimeMeterFrequencyType f WHERE f.TypeID = v_tm AND TRIM(p_Frequency) IN (f.FrequencyCode, f.FrequencyDescription) LIMIT 1;
    SELECT t.TriggerTypeID INTO v_trig FROM TriggerType t WHERE t.TypeID = v_tm AND TRIM(p_TriggerType) IN (t.TriggerCode, t.TriggerDescription) LIMIT 1;
    IF v_type IS NULL THEN SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Unknown job type.'; END IF;
    IF v_freq IS NULL THEN SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Unknown frequency for this schedule type.'; END IF;
    IF v_tm = 1 AND TRIM(IFNULL(p_FirstStart, '')) <> '' THEN
      SET v_date = CASE WHEN TRIM(p_FirstStart) REGEXP '^[0-9]{4}-[0-9]{1,2}-[0-9]{1,2}' THEN STR_TO_DATE(LEFT(TRIM(p_FirstStart), 10), '%Y-%m-%d')
        WHEN TRIM(p_FirstStart) REGEXP '^[0-9]{1,2}/[0-9]{1,2}/[0-9]{4}' THEN STR_TO_DATE(SUBSTRING_INDEX(TRIM(p_FirstStart), ' ', 1), '%d/%m/%Y') END;
    END IF;
    SELECT s.PMScheduleID INTO v_id FROM PMSchedule s WHERE s.PMName = TRIM(p_PMName) LIMIT 1;
    IF v_id IS NULL THEN
      INSERT INTO PMSchedule (PMName, DateAdded) VALUES (TRIM(p_PMName), NOW());
      SET v_id = LAST_INSERT_ID();
    END IF;
    UPDATE PMSchedule s SET s.JobTypeID = v_type, s.JobStatusID = IFNULL(v_status, 2), s.JobPriorityID = v_priority, s.TimeOrMeter = v_tm,
      s.EveryUnit = CAST(p_EveryUnit AS DECIMAL(19,4)), s.TimeMeterFrequencyTypeID = v_freq, s.TimeFirstStartDate = v_date,
      s.MeterFirstStartUnit = IF(v_tm = 2, CAST(NULLIF(TRIM(p_FirstStart), '') AS DECIMAL(19,4)), NULL), s.TriggerTypeID = IFNULL(v_trig, v_freq),
      s.TriggerUnit = CAST(p_TriggerUnit AS DECIMAL(19,4)), s.EstDuration = CAST(NULLIF(TRIM(p_EstDuration), '') AS DECIMAL(19,4)), s.Description = p_Description,
      s.BasedOnLastService = (v_tm = 1 AND v_date IS NULL), s.DateUpdated = NOW()
    WHERE s.PMScheduleID = v_id;
    IF TRIM(IFNULL(p_AssetIDs, '')) <> '' THEN
      DELETE FROM PMAssetLink WHERE PMScheduleID = v_id;
      INSERT INTO PMAssetLink (PMScheduleID, IDAsset) SELECT v_id, a.IDAsset FROM Asset a WHERE FIND_IN_SET(a.AssetID, REPLACE(p_AssetIDs, ', ', ',')) > 0;
    END IF;
    SELECT 'PMSchedule' AS tablename, v_id AS id;
  END IF;
END//

DELIMITER ;
