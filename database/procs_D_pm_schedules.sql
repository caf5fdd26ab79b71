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
