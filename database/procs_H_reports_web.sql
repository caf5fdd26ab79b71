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
