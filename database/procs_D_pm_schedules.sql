-- Area D of the database inventory: the procedures of the generated kind (X_Insert/Update/Delete/
-- Select/SelectAll, save_X), each over its own table with the parameters its caller sends.
-- Parameters carry a p_ prefix in front of the name the code sends.
DELIMITER //

CREATE OR REPLACE PROCEDURE `ChecklistQuestion_Delete`(IN p_ChecklistQuestionID INT, IN p_UpdateVer BINARY(8))
BEGIN
  DELETE FROM `ChecklistQuestion` WHERE `ChecklistQuestionID` = p_ChecklistQuestionID;
END//

CREATE OR REPLACE PROCEDURE `ChecklistQuestion_Insert`(IN p_Question LONGTEXT, IN p_UpdatedBy INT, IN p_LastUpdated DATETIME, INOUT p_UpdateVer BINARY(8), INOUT p_ChecklistQuestionID INT)
BEGIN
  INSERT INTO `ChecklistQuestion` (`Question`, `UpdatedBy`, `LastUpdated`) VALUES (p_Question, p_UpdatedBy, IFNULL(p_LastUpdated, NOW()));
  SET p_ChecklistQuestionID = LAST_INSERT_ID();
  SELECT t.UpdateVer INTO p_UpdateVer FROM `ChecklistQuestion` t WHERE t.`ChecklistQuestionID` = p_ChecklistQuestionID;
END//

CREATE OR REPLACE PROCEDURE `ChecklistQuestion_Select`(IN p_ChecklistQuestionID INT)
BEGIN
  SELECT t.* FROM `ChecklistQuestion` t WHERE t.`ChecklistQuestionID` = p_ChecklistQuestionID;
END//

CREATE OR REPLACE PROCEDURE `ChecklistQuestion_SelectAll`()
BEGIN
  SELECT t.* FROM `ChecklistQuestion` t;
END//

CREATE OR REPLACE PROCEDURE `ChecklistQuestion_Update`(IN p_ChecklistQuestionID INT, IN p_Question LONGTEXT, IN p_UpdatedBy INT, IN p_LastUpdated DATETIME, IN p_UpdateVer BINARY(8))
BEGIN
  UPDATE `ChecklistQuestion` t SET t.`Question` = p_Question, t.`UpdatedBy` = p_UpdatedBy, t.`LastUpdated` = IFNULL(p_LastUpdated, NOW()) WHERE t.`ChecklistQuestionID` = p_ChecklistQuestionID;
END//

CREATE OR REPLACE PROCEDURE `save_Note`(IN p_NoteID INT, IN p_NoteDate DATETIME, IN p_Title VARCHAR(100), IN p_Details VARCHAR(255), IN p_NotePriorityID INT, IN p_userId INT, IN p_isPrivate BOOLEAN)
BEGIN
  IF IFNULL(p_NoteID, 0) <= 0 THEN
    INSERT INTO `Note` (`NoteDate`, `Title`, `Details`, `NotePriorityID`, `isPrivate`, `AddedBy`, `UpdatedBy`, `DateAdded`, `LastUpdated`) VALUES (p_NoteDate, p_Title, p_Details, p_NotePriorityID, p_isPrivate, p_userId, p_userId, NOW(), NOW());
    SET p_NoteID = LAST_INSERT_ID();
  ELSE
    UPDATE `Note` t SET t.`NoteDate` = p_NoteDate, t.`Title` = p_Title, t.`Details` = p_Details, t.`NotePriorityID` = p_NotePriorityID, t.`isPrivate` = p_isPrivate, t.`UpdatedBy` = p_userId, t.`LastUpdated` = NOW() WHERE t.`NoteID` = p_NoteID;
  END IF;
  SELECT p_NoteID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_PMAlert`(IN p_PMAlertId BIGINT, IN p_PMScheduleID BIGINT, IN p_RaisedOnDate DATETIME, IN p_ScheduledDate DATETIME, IN p_IDAsset BIGINT, IN p_ScheduledMeter DECIMAL(19,4), IN p_isRemoved BOOLEAN, IN p_RemovedDate DATETIME, IN p_RemovedBy INT, IN p_RemovedNote VARCHAR(500), IN p_userId INT)
BEGIN
  IF IFNULL(p_PMAlertId, 0) <= 0 THEN
    INSERT INTO `PMAlert` (`PMScheduleID`, `RaisedOnDate`, `ScheduledDate`, `IDAsset`, `ScheduledMeter`, `isRemoved`, `RemovedDate`, `RemovedBy`, `RemovedNote`) VALUES (p_PMScheduleID, p_RaisedOnDate, p_ScheduledDate, p_IDAsset, p_ScheduledMeter, p_isRemoved, p_RemovedDate, p_RemovedBy, p_RemovedNote);
    SET p_PMAlertId = LAST_INSERT_ID();
  ELSE
    UPDATE `PMAlert` t SET t.`PMScheduleID` = p_PMScheduleID, t.`RaisedOnDate` = p_RaisedOnDate, t.`ScheduledDate` = p_ScheduledDate, t.`IDAsset` = p_IDAsset, t.`ScheduledMeter` = p_ScheduledMeter, t.`isRemoved` = p_isRemoved, t.`RemovedDate` = p_RemovedDate, t.`RemovedBy` = p_RemovedBy, t.`RemovedNote` = p_RemovedNote WHERE t.`PMAlertId` = p_PMAlertId;
  END IF;
  SELECT p_PMAlertId AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_PMInstruction`(IN p_PMScheduleID BIGINT, IN p_PMInstructionID BIGINT, IN p_SeqNo INT, IN p_Description VARCHAR(200))
BEGIN
  IF IFNULL(p_PMInstructionID, 0) <= 0 THEN
    INSERT INTO `PMInstruction` (`PMScheduleID`, `SeqNo`, `Description`) VALUES (p_PMScheduleID, p_SeqNo, p_Description);
    SET p_PMInstructionID = LAST_INSERT_ID();
  ELSE
    UPDATE `PMInstruction` t SET t.`PMScheduleID` = p_PMScheduleID, t.`SeqNo` = p_SeqNo, t.`Description` = p_Description WHERE t.`PMInstructionID` = p_PMInstructionID;
  END IF;
  SELECT p_PMInstructionID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_PMInventory`(IN p_PMScheduleID BIGINT, IN p_PMInventoryID BIGINT, IN p_InventoryItemID BIGINT, IN p_EstQty DECIMAL(19,4))
BEGIN
  IF IFNULL(p_PMInventoryID, 0) <= 0 THEN
    INSERT INTO `PMInventory` (`PMScheduleID`, `InventoryItemID`, `EstQty`, `DateAdded`, `DateUpdated`) VALUES (p_PMScheduleID, p_InventoryItemID, p_EstQty, NOW(), NOW());
    SET p_PMInventoryID = LAST_INSERT_ID();
  ELSE
    UPDATE `PMInventory` t SET t.`PMScheduleID` = p_PMScheduleID, t.`InventoryItemID` = p_InventoryItemID, t.`EstQty` = p_EstQty, t.`DateUpdated` = NOW() WHERE t.`PMInventoryID` = p_PMInventoryID;
  END IF;
  SELECT p_PMInventoryID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_PMLabour`(IN p_PMScheduleID BIGINT, IN p_LabourerID BIGINT, IN p_EstHour DECIMAL(19,4), IN p_PMLabourId BIGINT)
BEGIN
  IF IFNULL(p_PMLabourId, 0) <= 0 THEN
    INSERT INTO `PMLabour` (`PMScheduleID`, `LabourerID`, `EstHour`) VALUES (p_PMScheduleID, p_LabourerID, p_EstHour);
    SET p_PMLabourId = LAST_INSERT_ID();
  ELSE
    UPDATE `PMLabour` t SET t.`PMScheduleID` = p_PMScheduleID, t.`LabourerID` = p_LabourerID, t.`EstHour` = p_EstHour WHERE t.`PMLabourId` = p_PMLabourId;
  END IF;
  SELECT p_PMLabourId AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_PMSchedule`(IN p_PMScheduleID BIGINT, IN p_PMName VARCHAR(255), IN p_JobTypeId BIGINT, IN p_JobPriorityId BIGINT, IN p_JobStatusId BIGINT, IN p_TimeOrMeter INT, IN p_EveryUnit INT, IN p_TimeMeterFrequencyTypeId INT, IN p_TimeFirstStartDate DATETIME, IN p_MeterFirstStartUnit INT, IN p_TriggerTypeId INT, IN p_TriggerUnit INT, IN p_EstDuration DECIMAL(19,4), IN p_Description VARCHAR(1024), IN p_userId INT, IN p_BasedOnLastService BOOLEAN)
BEGIN
  IF IFNULL(p_PMScheduleID, 0) <= 0 THEN
    INSERT INTO `PMSchedule` (`PMName`, `JobTypeID`, `JobPriorityID`, `JobStatusID`, `TimeOrMeter`, `EveryUnit`, `TimeMeterFrequencyTypeID`, `TimeFirstStartDate`, `MeterFirstStartUnit`, `TriggerTypeID`, `TriggerUnit`, `EstDuration`, `Description`, `BasedOnLastService`, `AddedBy`, `UpdatedBy`, `DateAdded`, `DateUpdated`) VALUES (p_PMName, p_JobTypeId, p_JobPriorityId, p_JobStatusId, p_TimeOrMeter, p_EveryUnit, p_TimeMeterFrequencyTypeId, p_TimeFirstStartDate, p_MeterFirstStartUnit, p_TriggerTypeId, p_TriggerUnit, p_EstDuration, p_Description, p_BasedOnLastService, p_userId, p_userId, NOW(), NOW());
    SET p_PMScheduleID = LAST_INSERT_ID();
  ELSE
    UPDATE `PMSchedule` t SET t.`PMName` = p_PMName, t.`JobTypeID` = p_JobTypeId, t.`JobPriorityID` = p_JobPriorityId, t.`JobStatusID` = p_JobStatusId, t.`TimeOrMeter` = p_TimeOrMeter, t.`EveryUnit` = p_EveryUnit, t.`TimeMeterFrequencyTypeID` = p_TimeMeterFrequencyTypeId, t.`TimeFirstStartDate` = p_TimeFirstStartDate, t.`MeterFirstStartUnit` = p_MeterFirstStartUnit, t.`TriggerTypeID` = p_TriggerTypeId, t.`TriggerUnit` = p_TriggerUnit, t.`EstDuration` = p_EstDuration, t.`Description` = p_Description, t.`BasedOnLastService` = p_BasedOnLastService, t.`UpdatedBy` = p_userId, t.`DateUpdated` = NOW() WHERE t.`PMScheduleID` = p_PMScheduleID;
  END IF;
  SELECT p_PMScheduleID AS ID;
END//

CREATE OR REPLACE PROCEDURE `SMSAlert_Insert`(IN p_BookingID INT, IN p_DateSent DATETIME, IN p_SentBy INT, INOUT p_UpdateVer BINARY(8), INOUT p_SMSAlertID INT)
BEGIN
  INSERT INTO `SMSAlert` (`BookingID`, `DateSent`, `SentBy`) VALUES (p_BookingID, p_DateSent, p_SentBy);
  SET p_SMSAlertID = LAST_INSERT_ID();
  SELECT t.UpdateVer INTO p_UpdateVer FROM `SMSAlert` t WHERE t.`SMSAlertID` = p_SMSAlertID;
END//

CREATE OR REPLACE PROCEDURE `SMSAlert_Select`(IN p_SMSAlertID INT)
BEGIN
  SELECT t.* FROM `SMSAlert` t WHERE t.`SMSAlertID` = p_SMSAlertID;
END//

CREATE OR REPLACE PROCEDURE `SMSAlert_SelectAll`()
BEGIN
  SELECT t.* FROM `SMSAlert` t;
END//

CREATE OR REPLACE PROCEDURE `SMSAlert_Update`(IN p_SMSAlertID INT, IN p_BookingID INT, IN p_DateSent DATETIME, IN p_SentBy INT, IN p_UpdateVer BINARY(8))
BEGIN
  UPDATE `SMSAlert` t SET t.`BookingID` = p_BookingID, t.`DateSent` = p_DateSent, t.`SentBy` = p_SentBy WHERE t.`SMSAlertID` = p_SMSAlertID;
END//

DELIMITER ;

-- Area D, the procedures written from their callers (Lib/DAL/ManagePMSchedule.vb, Lib/DAL/PMSchedule.vb,
-- Lib/PMScheduleAlert.vb, Lib/PMAlert.vb, Lib/DAL/Schedule.vb, Lib/Job.vb, Lib/BookingNoteExtended.vb,
-- Lib/ChecklistResponseExtended.vb and the forms that use them).
--
-- Preventive maintenance: a schedule (PMSchedule) applies to the assets linked to it (PMAssetLink).
-- TimeOrMeter 1 (calendar): due every EveryUnit days/weeks/months (TimeMeterFrequencyTypeID 1/2/3)
-- from TimeFirstStartDate, or, with BasedOnLastService, EveryUnit after the last completed job made
-- from one of its alerts for that asset. TimeOrMeter 2 (meter): due every EveryUnit hours or
-- kilometres of the asset's reading from MeterFirstStartUnit. An alert (PMAlert) is raised
-- TriggerUnit (in TriggerTypeID units, the same ids) before the due point, once per due point.
DELIMITER //

CREATE OR REPLACE FUNCTION pm_add(d DATE, unit_id INT, n INT) RETURNS DATE DETERMINISTIC
RETURN CASE unit_id WHEN 1 THEN d + INTERVAL n DAY WHEN 2 THEN d + INTERVAL n WEEK WHEN 3 THEN d + INTERVAL n MONTH END//

-- The calendar due date of schedule s for asset a that the alert trigger has reached, or NULL.
CREATE OR REPLACE FUNCTION pm_due_date(s BIGINT, a BIGINT) RETURNS DATE READS SQL DATA
BEGIN
  DECLARE v_every, v_freq, v_trig, v_tunit INT;
  DECLARE v_last, v_first, v_limit, v_due DATE;
  DECLARE v_based BOOLEAN;
  SELECT p.EveryUnit, p.TimeMeterFrequencyTypeID, p.TriggerTypeID, IFNULL(p.TriggerUnit, 0), IFNULL(p.BasedOnLastService, 0), DATE(p.TimeFirstStartDate), DATE(p.DateAdded)
    INTO v_every, v_freq, v_trig, v_tunit, v_based, v_first, v_last FROM PMSchedule p WHERE p.PMScheduleID = s;
  IF IFNULL(v_every, 0) <= 0 OR v_freq NOT IN (1, 2, 3) THEN RETURN NULL; END IF;
  SET v_limit = IFNULL(pm_add(CURDATE(), v_trig, v_tunit), CURDATE());
  IF v_based THEN
    SELECT IFNULL(MAX(DATE(IFNULL(j.FinishDate, j.DTFDate))), IF(v_first IS NULL, v_last, NULL)) INTO v_last
    FROM Job j INNER JOIN PMAlert al ON al.PMAlertId = j.PMAlertId WHERE al.PMScheduleID = s AND al.IDAsset = a AND j.JobStatusID = 1;
    SET v_due = IFNULL(pm_add(v_last, v_freq, v_every), v_first);
  ELSEIF v_first IS NOT NULL AND v_first <= v_limit THEN
    SET v_due = pm_add(v_first, v_freq, v_every * FLOOR(CASE v_freq WHEN 1 THEN DATEDIFF(v_limit, v_first) WHEN 2 THEN DATEDIFF(v_limit, v_first) DIV 7 ELSE TIMESTAMPDIFF(MONTH, v_first, v_limit) END / v_every));
  END IF;
  RETURN IF(v_due <= v_limit, v_due, NULL);
END//

-- The meter reading at which schedule s is due for asset a that the alert trigger has reached, or NULL.
CREATE OR REPLACE FUNCTION pm_due_meter(s BIGINT, a BIGINT) RETURNS DECIMAL(19,4) READS SQL DATA
BEGIN
  DECLARE v_every, v_first, v_target DECIMAL(19,4);
  SELECT p.EveryUnit, IF(IFNULL(p.MeterFirstStartUnit, 0) > 0, p.MeterFirstStartUnit, p.EveryUnit), IFNULL(x.Reading, 0) + IFNULL(p.TriggerUnit, 0)
    INTO v_every, v_first, v_target FROM PMSchedule p, Asset x WHERE p.PMScheduleID = s AND x.IDAsset = a;
  IF IFNULL(v_every, 0) <= 0 OR v_target < v_first THEN RETURN NULL; END IF;
  RETURN v_first + v_every * FLOOR((v_target - v_first) / v_every);
END//

-- The open alerts: not removed and no job made from them yet; overdue once the date has passed or
-- the asset's reading has reached the meter value.
CREATE OR REPLACE VIEW PMAlertOpen AS
SELECT al.*, to_bit(IF(al.ScheduledDate IS NOT NULL, al.ScheduledDate < CURDATE(), IFNULL(a.Reading, 0) >= al.ScheduledMeter)) AS isOverDue
FROM PMAlert al INNER JOIN PMSchedule s ON s.PMScheduleID = al.PMScheduleID INNER JOIN Asset a ON a.IDAsset = al.IDAsset
WHERE IFNULL(al.isRemoved, 0) = 0 AND NOT EXISTS (SELECT 1 FROM Job j WHERE j.PMAlertId = al.PMAlertId)//

CREATE OR REPLACE PROCEDURE `ProcPMAlert`(IN p_mode VARCHAR(50))
BEGIN
  IF p_mode = 'CREATE_ALERT' THEN
    INSERT INTO PMAlert (PMScheduleID, RaisedOnDate, ScheduledDate, IDAsset, ScheduledMeter, isRemoved)
    SELECT x.PMScheduleID, NOW(), x.due, x.IDAsset, NULL, 0 FROM (
      SELECT s.PMScheduleID, a.IDAsset, pm_due_date(s.PMScheduleID, a.IDAsset) AS due
      FROM PMSchedule s INNER JOIN PMAssetLink l ON l.PMScheduleID = s.PMScheduleID INNER JOIN Asset a ON a.IDAsset = l.IDAsset AND IFNULL(a.Archived, 0) = 0
      WHERE s.TimeOrMeter = 1) x
    WHERE x.due IS NOT NULL AND NOT EXISTS (SELECT 1 FROM PMAlert p WHERE p.PMScheduleID = x.PMScheduleID AND p.IDAsset = x.IDAsset AND p.ScheduledDate = x.due);
    INSERT INTO PMAlert (PMScheduleID, RaisedOnDate, ScheduledDate, IDAsset, ScheduledMeter, isRemoved)
    SELECT x.PMScheduleID, NOW(), NULL, x.IDAsset, x.due, 0 FROM (
      SELECT s.PMScheduleID, a.IDAsset, pm_due_meter(s.PMScheduleID, a.IDAsset) AS due
      FROM PMSchedule s INNER JOIN PMAssetLink l ON l.PMScheduleID = s.PMScheduleID INNER JOIN Asset a ON a.IDAsset = l.IDAsset AND IFNULL(a.Archived, 0) = 0
      WHERE s.TimeOrMeter = 2) x
    WHERE x.due IS NOT NULL AND NOT EXISTS (SELECT 1 FROM PMAlert p WHERE p.PMScheduleID = x.PMScheduleID AND p.IDAsset = x.IDAsset AND p.ScheduledMeter = x.due);
  ELSEIF p_mode = 'SHOW_ALERT_LIST' THEN
    SELECT al.PMAlertId, s.PMName AS pmname, al.RaisedOnDate, al.ScheduledDate, al.ScheduledMeter, al.IDAsset, a.AssetID, mk.MakeName, md.ModelName, m.MachineName, to_bit(al.isOverDue) AS isOverDue,
      IF(al.ScheduledDate IS NOT NULL, CONCAT('Due ', DATE_FORMAT(al.ScheduledDate, '%d/%m/%Y')),
         CONCAT('Due at ', FORMAT(al.ScheduledMeter, 0), ' (reading ', FORMAT(IFNULL(a.Reading, 0), 0), ')')) AS Display
    FROM PMAlertOpen al INNER JOIN PMSchedule s ON s.PMScheduleID = al.PMScheduleID INNER JOIN Asset a ON a.IDAsset = al.IDAsset
    LEFT JOIN Machine m ON m.MachineID = a.MachineID LEFT JOIN Make mk ON mk.MakeID = a.MakeID LEFT JOIN Model md ON md.ModelID = a.ModelID
    ORDER BY a.AssetID, IFNULL(al.ScheduledDate, al.RaisedOnDate);
  END IF;
END//

CREATE OR REPLACE PROCEDURE `ProcPMSchedules`(IN p_mode VARCHAR(50), IN p_ID BIGINT, IN p_MachineIDs LONGTEXT, IN p_AssetIDs LONGTEXT, IN p_AlertDate DATE)
BEGIN
  CASE p_mode
  WHEN 'getbyId' THEN
    SELECT s.* FROM PMSchedule s WHERE s.PMScheduleID = p_ID;
  WHEN 'SEARCH' THEN
    SELECT s.PMScheduleID, s.PMName, jt.TypeDescription AS JobType, js.StatusDescription AS JobStatus, jp.PriorityDescription AS JobPriority,
      (SELECT GROUP_CONCAT(DISTINCT m.MachineName ORDER BY m.MachineName SEPARATOR ', ') FROM PMAssetLink l INNER JOIN Asset a ON a.IDAsset = l.IDAsset INNER JOIN Machine m ON m.MachineID = a.MachineID WHERE l.PMScheduleID = s.PMScheduleID) AS AssetTypes,
      (SELECT GROUP_CONCAT(a.AssetID ORDER BY a.AssetID SEPARATOR ', ') FROM PMAssetLink l INNER JOIN Asset a ON a.IDAsset = l.IDAsset WHERE l.PMScheduleID = s.PMScheduleID) AS AssetIDs,
      (SELECT GROUP_CONCAT(a.Serial ORDER BY a.AssetID SEPARATOR ', ') FROM PMAssetLink l INNER JOIN Asset a ON a.IDAsset = l.IDAsset WHERE l.PMScheduleID = s.PMScheduleID) AS Serials,
      IF(s.TimeOrMeter = 2, 'Meter Based', 'Calendar Based') AS TimeOrMeter, tt.TriggerDescription, s.TriggerUnit, s.EveryUnit, f.FrequencyDescription AS TimeMeterFrequencyType,
      s.TimeFirstStartDate, s.MeterFirstStartUnit, s.EstDuration, s.Description, s.BasedOnLastService
    FROM PMSchedule s LEFT JOIN JobType jt ON jt.JobTypeID = s.JobTypeID LEFT JOIN JobStatus js ON js.JobStatusID = s.JobStatusID LEFT JOIN JobPriority jp ON jp.JobPriorityID = s.JobPriorityID
    LEFT JOIN TriggerType tt ON tt.TriggerTypeID = s.TriggerTypeID LEFT JOIN TimeMeterFrequencyType f ON f.TimeMeterFrequencyTypeID = s.TimeMeterFrequencyTypeID
    WHERE (IFNULL(p_MachineIDs, '') = '' AND IFNULL(p_AssetIDs, '') = '')
       OR EXISTS (SELECT 1 FROM PMAssetLink l INNER JOIN Asset a ON a.IDAsset = l.IDAsset WHERE l.PMScheduleID = s.PMScheduleID
                  AND (IFNULL(p_MachineIDs, '') = '' OR FIND_IN_SET(a.MachineID, REPLACE(p_MachineIDs, ' ', '')) > 0)
                  AND (IFNULL(p_AssetIDs, '') = '' OR FIND_IN_SET(a.IDAsset, REPLACE(p_AssetIDs, ' ', '')) > 0))
    ORDER BY s.PMName;
  WHEN 'FILTER_ASSETS' THEN
    SELECT a.IDAsset, a.MachineID, CONCAT(a.AssetID, IF(IFNULL(a.Description, '') = '', '', CONCAT(' - ', a.Description))) AS AssetName
    FROM Asset a WHERE IFNULL(a.Archived, 0) = 0 AND FIND_IN_SET(a.MachineID, REPLACE(IFNULL(p_MachineIDs, ''), ' ', '')) > 0 ORDER BY a.AssetID;
  WHEN 'ASSETS' THEN
    SELECT a.IDAsset, m.MachineName, a.AssetID, mk.MakeName, md.ModelName, a.`Year` AS `year`, to_bit(0) AS chk, a.MachineID, sp.Name AS Supplier, a.Serial, a.Rego
    FROM Asset a LEFT JOIN Machine m ON m.MachineID = a.MachineID LEFT JOIN Make mk ON mk.MakeID = a.MakeID LEFT JOIN Model md ON md.ModelID = a.ModelID LEFT JOIN Supplier sp ON sp.SupplierID = a.SupplierID
    WHERE IFNULL(a.Archived, 0) = 0 ORDER BY m.MachineName, a.AssetID;
  WHEN 'GET_DATE_BASED_ALERT' THEN
    SELECT GROUP_CONCAT(s.PMName ORDER BY s.PMName SEPARATOR '\n') AS tooltip
    FROM PMAlert al INNER JOIN PMSchedule s ON s.PMScheduleID = al.PMScheduleID
    WHERE al.IDAsset = p_ID AND al.ScheduledDate = p_AlertDate AND IFNULL(al.isRemoved, 0) = 0 HAVING COUNT(*) > 0;
  WHEN 'GET_METER_ALERT' THEN
    SELECT GROUP_CONCAT(CONCAT(s.PMName, ' - due at ', FORMAT(al.ScheduledMeter, 0)) ORDER BY s.PMName SEPARATOR '\n') AS tooltip
    FROM PMAlert al INNER JOIN PMSchedule s ON s.PMScheduleID = al.PMScheduleID
    WHERE al.IDAsset = p_ID AND al.ScheduledMeter IS NOT NULL AND DATE(al.RaisedOnDate) = p_AlertDate AND IFNULL(al.isRemoved, 0) = 0 HAVING COUNT(*) > 0;
  WHEN 'delete' THEN
    DELETE al FROM PMAlert al WHERE al.PMScheduleID = p_ID AND NOT EXISTS (SELECT 1 FROM Job j WHERE j.PMAlertId = al.PMAlertId);
    DELETE FROM PMAssetLink WHERE PMScheduleID = p_ID;
    DELETE FROM PMInstruction WHERE PMScheduleID = p_ID;
    DELETE FROM PMInventory WHERE PMScheduleID = p_ID;
    DELETE FROM PMLabour WHERE PMScheduleID = p_ID;
    DELETE FROM PMSchedule WHERE PMScheduleID = p_ID;
  WHEN 'save_PMAssetLink' THEN
    DELETE FROM PMAssetLink WHERE PMScheduleID = p_ID;
    INSERT INTO PMAssetLink (PMScheduleID, IDAsset) SELECT p_ID, a.IDAsset FROM Asset a WHERE FIND_IN_SET(a.IDAsset, REPLACE(IFNULL(p_AssetIDs, ''), ' ', '')) > 0;
  WHEN 'PM_INVENTORY' THEN
    SELECT pi.PMInventoryID, pi.InventoryItemID, pi.PMScheduleID, i.Code, i.Description, pi.EstQty
    FROM PMInventory pi LEFT JOIN InventoryItem i ON i.InventoryItemID = pi.InventoryItemID WHERE pi.PMScheduleID = p_ID ORDER BY i.Code;
  WHEN 'PM_LABOUR' THEN
    SELECT pl.PMLabourId, pl.LabourerID, pl.PMScheduleID, lb.Name, pl.EstHour
    FROM PMLabour pl LEFT JOIN Labourer lb ON lb.LabourerID = pl.LabourerID WHERE pl.PMScheduleID = p_ID ORDER BY lb.Name;
  ELSE BEGIN END;
  END CASE;
END//

-- A job made from an alert: the schedule's job type, status, priority, duration and description,
-- with its instructions, inventory and labour; the alert then leaves the alert list. The job is
-- added and updated by the system (user 0, no user), so the job form shows no added/updated caption.
CREATE OR REPLACE PROCEDURE `spCreateJobFromAlert`(IN p_PMAlertId BIGINT, IN p_DTSDate DATETIME, IN p_DTSTime DATETIME, IN p_DTFDate DATETIME, IN p_DTFTime DATETIME)
BEGIN
  DECLARE v_job BIGINT;
  INSERT INTO Job (IDAsset, JobTypeId, JobStatusID, JobPriorityID, Description, EstDuration, DTSDate, DTSTime, DTFDate, DTFTime, PMAlertId, TimeOfJobReading, SupplierID, IsArchived, AddedBy, UpdatedBy, DateAdded, DateUpdated)
  SELECT al.IDAsset, s.JobTypeID, s.JobStatusID, s.JobPriorityID, CONCAT(s.PMName, IF(IFNULL(s.Description, '') = '', '', CONCAT('\n', s.Description))), s.EstDuration,
    p_DTSDate, p_DTSTime, p_DTFDate, p_DTFTime, al.PMAlertId, a.Reading, a.SupplierID, 0, 0, 0, NOW(), NOW()
  FROM PMAlert al INNER JOIN PMSchedule s ON s.PMScheduleID = al.PMScheduleID LEFT JOIN Asset a ON a.IDAsset = al.IDAsset WHERE al.PMAlertId = p_PMAlertId;
  IF ROW_COUNT() > 0 THEN
    SET v_job = LAST_INSERT_ID();
    INSERT INTO JobInstruction (JobID, SeqNo, Description) SELECT v_job, i.SeqNo, i.Description FROM PMInstruction i INNER JOIN PMAlert al ON al.PMScheduleID = i.PMScheduleID WHERE al.PMAlertId = p_PMAlertId ORDER BY i.SeqNo;
    INSERT INTO JobInventory (JobID, InventoryItemID, MeasureUnitID, EstQty, EstCost, EstTotal)
    SELECT v_job, pi.InventoryItemID, ii.MeasureUnitID, pi.EstQty, ii.Cost, pi.EstQty * ii.Cost
    FROM PMInventory pi INNER JOIN PMAlert al ON al.PMScheduleID = pi.PMScheduleID LEFT JOIN InventoryItem ii ON ii.InventoryItemID = pi.InventoryItemID WHERE al.PMAlertId = p_PMAlertId;
    INSERT INTO JobLabour (JobID, LabourerID, EstimatedDuration) SELECT v_job, pl.LabourerID, pl.EstHour FROM PMLabour pl INNER JOIN PMAlert al ON al.PMScheduleID = pl.PMScheduleID WHERE al.PMAlertId = p_PMAlertId;
  END IF;
END//

-- The schedule view: per asset of the chosen asset types, the jobs and the open PM alerts that
-- fall in the date range, each with the colour of its state (Started Green, Scheduled Yellow,
-- Completed Orange, Requested Gray, Awaiting parts Blue, PM LightBlue). tooltip: what an asset
-- (@Id) has on one day (@FromDate) in one colour.
CREATE OR REPLACE PROCEDURE `ProcSchedule`(IN p_color VARCHAR(50), IN p_Id INT, IN p_FromDate DATETIME, IN p_mode VARCHAR(50), IN p_SelectMachineIDs LONGTEXT, IN p_ToDate DATETIME)
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tmp_schedule;
  CREATE TEMPORARY TABLE tmp_schedule AS
  SELECT a.IDAsset, a.MachineID, m.MachineName, a.AssetID, 'JOB' AS ItemType, j.JobID AS Id, DATE(j.DTSDate) AS StartDate, DATE(IFNULL(j.DTFDate, j.DTSDate)) AS FinishDate,
    CASE j.JobStatusID WHEN 1 THEN 'Orange' WHEN 2 THEN 'Yellow' WHEN 3 THEN 'Green' WHEN 4 THEN 'Blue' ELSE 'Gray' END AS color,
    CONCAT('Job ', j.JobID, IF(IFNULL(jt.TypeDescription, '') = '', '', CONCAT(' (', jt.TypeDescription, ')')), IF(IFNULL(j.Description, '') = '', '', CONCAT(': ', j.Description))) AS Description
  FROM Job j INNER JOIN Asset a ON a.IDAsset = j.IDAsset LEFT JOIN Machine m ON m.MachineID = a.MachineID LEFT JOIN JobType jt ON jt.JobTypeID = j.JobTypeId
  WHERE j.DTSDate IS NOT NULL AND IFNULL(j.IsArchived, 0) = 0
  UNION ALL
  SELECT a.IDAsset, a.MachineID, m.MachineName, a.AssetID, 'PM', al.PMAlertId, DATE(IFNULL(al.ScheduledDate, al.RaisedOnDate)), DATE(IFNULL(al.ScheduledDate, al.RaisedOnDate)), 'LightBlue',
    CONCAT('PM ', s.PMName, IF(al.ScheduledMeter IS NULL, '', CONCAT(' - due at ', FORMAT(al.ScheduledMeter, 0))))
  FROM PMAlertOpen al INNER JOIN PMSchedule s ON s.PMScheduleID = al.PMScheduleID INNER JOIN Asset a ON a.IDAsset = al.IDAsset LEFT JOIN Machine m ON m.MachineID = a.MachineID;
  IF p_mode = 'tooltip' THEN
    SELECT GROUP_CONCAT(t.Description ORDER BY t.StartDate, t.Id SEPARATOR '\n') AS tooltip FROM tmp_schedule t
    WHERE t.IDAsset = p_Id AND t.color = p_color AND DATE(p_FromDate) BETWEEN t.StartDate AND t.FinishDate HAVING COUNT(*) > 0;
  ELSE
    SELECT t.* FROM tmp_schedule t
    WHERE FIND_IN_SET(t.MachineID, REPLACE(IFNULL(p_SelectMachineIDs, ''), ' ', '')) > 0 AND t.StartDate <= DATE(p_ToDate) AND t.FinishDate >= DATE(p_FromDate)
    ORDER BY t.MachineName, t.AssetID, t.StartDate;
  END IF;
  DROP TEMPORARY TABLE tmp_schedule;
END//

-- The diary notes of one day: the public ones and the user's own private ones.
CREATE OR REPLACE PROCEDURE `Note_SelectAll_By_Date`(IN p_NoteDate DATETIME, IN p_userId INT)
BEGIN
  SELECT n.*, p.PriorityDescription, u.FullName AS AddedByName FROM Note n LEFT JOIN JobPriority p ON p.JobPriorityID = n.NotePriorityID LEFT JOIN `User` u ON u.UserID = n.AddedBy
  WHERE DATE(n.NoteDate) = DATE(p_NoteDate) AND (IFNULL(n.isPrivate, 0) = 0 OR n.AddedBy = p_userId) ORDER BY n.NoteDate, n.NoteID;
END//

CREATE OR REPLACE PROCEDURE `ChecklistResponse_Delete_ByBookingID`(IN p_BookingID INT)
BEGIN
  DELETE FROM ChecklistResponse WHERE BookingID = p_BookingID;
END//

CREATE OR REPLACE PROCEDURE `ChecklistResponse_Select_ByBookingID`(IN p_BookingID INT)
BEGIN
  SELECT r.* FROM ChecklistResponse r WHERE r.BookingID = p_BookingID;
END//

DELIMITER ;
