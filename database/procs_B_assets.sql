-- Area B of the database inventory: the procedures of the generated kind (X_Insert/Update/Delete/
-- Select/SelectAll, save_X), each over its own table with the parameters its caller sends.
-- Parameters carry a p_ prefix in front of the name the code sends.
DELIMITER //

CREATE OR REPLACE PROCEDURE `Asset_Delete`(IN p_IdAsset BIGINT)
BEGIN
  DELETE FROM `Asset` WHERE `IDAsset` = p_IdAsset;
END//

CREATE OR REPLACE PROCEDURE `GPSProvider_Delete`(IN p_GPSProviderID INT)
BEGIN
  DELETE FROM `GPSProvider` WHERE `GPSProviderID` = p_GPSProviderID;
END//

CREATE OR REPLACE PROCEDURE `GPSProvider_Insert`(IN p_ProviderName VARCHAR(100), INOUT p_GPSProviderID INT)
BEGIN
  INSERT INTO `GPSProvider` (`ProviderName`) VALUES (p_ProviderName);
  SET p_GPSProviderID = LAST_INSERT_ID();
END//

CREATE OR REPLACE PROCEDURE `GPSProvider_Select`(IN p_GPSProviderID INT)
BEGIN
  SELECT t.* FROM `GPSProvider` t WHERE t.`GPSProviderID` = p_GPSProviderID;
END//

CREATE OR REPLACE PROCEDURE `GPSProvider_SelectAll`()
BEGIN
  SELECT t.* FROM `GPSProvider` t;
END//

CREATE OR REPLACE PROCEDURE `GPSProvider_Update`(IN p_GPSProviderID INT, IN p_ProviderName VARCHAR(100))
BEGIN
  UPDATE `GPSProvider` t SET t.`ProviderName` = p_ProviderName WHERE t.`GPSProviderID` = p_GPSProviderID;
END//

CREATE OR REPLACE PROCEDURE `MachineAttachment_Delete`(IN p_MachineAttachmentID INT, IN p_UpdateVer BINARY(8))
BEGIN
  DELETE FROM `MachineAttachment` WHERE `MachineAttachmentID` = p_MachineAttachmentID;
END//

CREATE OR REPLACE PROCEDURE `MachineAttachment_DeleteAll_ByMachineID`(IN p_MachineID INT)
BEGIN
  DELETE t FROM `MachineAttachment` t WHERE t.`MachineID` = p_MachineID;
END//

CREATE OR REPLACE PROCEDURE `MachineAttachment_Insert`(IN p_MachineID INT, IN p_AttachmentID INT, IN p_LastUpdated DATETIME, IN p_UpdatedBy INT, INOUT p_UpdateVer BINARY(8), INOUT p_MachineAttachmentID INT)
BEGIN
  INSERT INTO `MachineAttachment` (`MachineID`, `AttachmentID`, `LastUpdated`, `UpdatedBy`) VALUES (p_MachineID, p_AttachmentID, IFNULL(p_LastUpdated, NOW()), p_UpdatedBy);
  SET p_MachineAttachmentID = LAST_INSERT_ID();
  SELECT t.UpdateVer INTO p_UpdateVer FROM `MachineAttachment` t WHERE t.`MachineAttachmentID` = p_MachineAttachmentID;
END//

CREATE OR REPLACE PROCEDURE `MachineAttachment_Select`(IN p_MachineAttachmentID INT)
BEGIN
  SELECT t.* FROM `MachineAttachment` t WHERE t.`MachineAttachmentID` = p_MachineAttachmentID;
END//

CREATE OR REPLACE PROCEDURE `MachineAttachment_SelectAll`()
BEGIN
  SELECT t.* FROM `MachineAttachment` t;
END//

CREATE OR REPLACE PROCEDURE `MachineAttachment_SelectAll_ByAttachmentID`(IN p_AttachmentID INT)
BEGIN
  SELECT t.* FROM `MachineAttachment` t WHERE t.`AttachmentID` = p_AttachmentID;
END//

CREATE OR REPLACE PROCEDURE `MachineAttachment_SelectAll_ByMachineID`(IN p_MachineID INT)
BEGIN
  SELECT t.* FROM `MachineAttachment` t WHERE t.`MachineID` = p_MachineID;
END//

CREATE OR REPLACE PROCEDURE `MachineAttachment_SelectAll_ByMachineIDWithName`(IN p_MachineID INT)
BEGIN
  SELECT t.* FROM `MachineAttachment` t WHERE t.`MachineID` = p_MachineID;
END//

CREATE OR REPLACE PROCEDURE `MachineAttachment_Update`(IN p_MachineAttachmentID INT, IN p_MachineID INT, IN p_AttachmentID INT, IN p_LastUpdated DATETIME, IN p_UpdatedBy INT, IN p_UpdateVer BINARY(8))
BEGIN
  UPDATE `MachineAttachment` t SET t.`MachineID` = p_MachineID, t.`AttachmentID` = p_AttachmentID, t.`LastUpdated` = IFNULL(p_LastUpdated, NOW()), t.`UpdatedBy` = p_UpdatedBy WHERE t.`MachineAttachmentID` = p_MachineAttachmentID;
END//

CREATE OR REPLACE PROCEDURE `save_Asset`(IN p_IDAsset BIGINT, IN p_ExternalRefID BIGINT, IN p_MachineID BIGINT, IN p_AssetID VARCHAR(100), IN p_MakeID INT, IN p_ModelID INT, IN p_Year INT, IN p_Capacity VARCHAR(20), IN p_Reading DECIMAL(19,4), IN p_Rego VARCHAR(20), IN p_Serial VARCHAR(100), IN p_Description VARCHAR(1024), IN p_Operated BOOLEAN, IN p_NonOperated BOOLEAN, IN p_OutOfService BOOLEAN, IN p_PurchaseDate DATETIME, IN p_PurchaseCost DECIMAL(19,4), IN p_WarrantyStart DATETIME, IN p_WarrantyFinish DATETIME, IN p_SupplierID BIGINT, IN p_OperatorDriver VARCHAR(255), IN p_RegisteredEntity VARCHAR(255), IN p_GPSIdentifier VARCHAR(255), IN p_Archived BOOLEAN, IN p_userId INT, IN p_HealthStatus INT, IN p_AssetTags LONGTEXT, IN p_SecondReading DECIMAL(19,4))
BEGIN
  IF IFNULL(p_IDAsset, 0) <= 0 THEN
    INSERT INTO `Asset` (`ExternalRefID`, `MachineID`, `AssetID`, `MakeID`, `ModelID`, `Year`, `Capacity`, `Reading`, `Rego`, `Serial`, `Description`, `Operated`, `NonOperated`, `OutOfService`, `PurchaseDate`, `PurchaseCost`, `WarrantyStart`, `WarrantyFinish`, `SupplierID`, `OperatorDriver`, `RegisteredEntity`, `GPSIdentifier`, `Archived`, `HealthStatus`, `AssetTags`, `SecondReading`, `AddedBy`, `UpdatedBy`, `DateAdded`, `LastUpdated`) VALUES (p_ExternalRefID, p_MachineID, p_AssetID, p_MakeID, p_ModelID, p_Year, p_Capacity, p_Reading, p_Rego, p_Serial, p_Description, p_Operated, p_NonOperated, p_OutOfService, p_PurchaseDate, p_PurchaseCost, p_WarrantyStart, p_WarrantyFinish, p_SupplierID, p_OperatorDriver, p_RegisteredEntity, p_GPSIdentifier, p_Archived, p_HealthStatus, p_AssetTags, p_SecondReading, p_userId, p_userId, NOW(), NOW());
    SET p_IDAsset = LAST_INSERT_ID();
  ELSE
    UPDATE `Asset` t SET t.`ExternalRefID` = p_ExternalRefID, t.`MachineID` = p_MachineID, t.`AssetID` = p_AssetID, t.`MakeID` = p_MakeID, t.`ModelID` = p_ModelID, t.`Year` = p_Year, t.`Capacity` = p_Capacity, t.`Reading` = p_Reading, t.`Rego` = p_Rego, t.`Serial` = p_Serial, t.`Description` = p_Description, t.`Operated` = p_Operated, t.`NonOperated` = p_NonOperated, t.`OutOfService` = p_OutOfService, t.`PurchaseDate` = p_PurchaseDate, t.`PurchaseCost` = p_PurchaseCost, t.`WarrantyStart` = p_WarrantyStart, t.`WarrantyFinish` = p_WarrantyFinish, t.`SupplierID` = p_SupplierID, t.`OperatorDriver` = p_OperatorDriver, t.`RegisteredEntity` = p_RegisteredEntity, t.`GPSIdentifier` = p_GPSIdentifier, t.`Archived` = p_Archived, t.`HealthStatus` = p_HealthStatus, t.`AssetTags` = p_AssetTags, t.`SecondReading` = p_SecondReading, t.`UpdatedBy` = p_userId, t.`LastUpdated` = NOW() WHERE t.`IDAsset` = p_IDAsset;
  END IF;
  SELECT p_IDAsset AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_FuelBrand`(IN p_FuelBrandID BIGINT, IN p_FuelBrandName VARCHAR(20))
BEGIN
  IF IFNULL(p_FuelBrandID, 0) <= 0 THEN
    INSERT INTO `FuelBrand` (`FuelBrandName`) VALUES (p_FuelBrandName);
    SET p_FuelBrandID = LAST_INSERT_ID();
  ELSE
    UPDATE `FuelBrand` t SET t.`FuelBrandName` = p_FuelBrandName WHERE t.`FuelBrandID` = p_FuelBrandID;
  END IF;
  SELECT p_FuelBrandID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_Machine`(IN p_MachineID BIGINT, IN p_ExternalRefID INT, IN p_MachineName VARCHAR(255), IN p_Abbreviation VARCHAR(20), IN p_HasSizes BOOLEAN, IN p_DisplayOrder INT, IN p_userId INT)
BEGIN
  IF IFNULL(p_MachineID, 0) <= 0 THEN
    INSERT INTO `Machine` (`ExternalRefID`, `MachineName`, `Abbreviation`, `HasSizes`, `DisplayOrder`, `UpdatedBy`, `LastUpdated`) VALUES (p_ExternalRefID, p_MachineName, p_Abbreviation, p_HasSizes, p_DisplayOrder, p_userId, NOW());
    SET p_MachineID = LAST_INSERT_ID();
  ELSE
    UPDATE `Machine` t SET t.`ExternalRefID` = p_ExternalRefID, t.`MachineName` = p_MachineName, t.`Abbreviation` = p_Abbreviation, t.`HasSizes` = p_HasSizes, t.`DisplayOrder` = p_DisplayOrder, t.`UpdatedBy` = p_userId, t.`LastUpdated` = NOW() WHERE t.`MachineID` = p_MachineID;
  END IF;
  SELECT p_MachineID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_Make`(IN p_MakeID BIGINT, IN p_ExternalRefID BIGINT, IN p_MakeName VARCHAR(50))
BEGIN
  IF IFNULL(p_MakeID, 0) <= 0 THEN
    INSERT INTO `Make` (`ExternalRefID`, `MakeName`) VALUES (p_ExternalRefID, p_MakeName);
    SET p_MakeID = LAST_INSERT_ID();
  ELSE
    UPDATE `Make` t SET t.`ExternalRefID` = p_ExternalRefID, t.`MakeName` = p_MakeName WHERE t.`MakeID` = p_MakeID;
  END IF;
  SELECT p_MakeID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_Model`(IN p_ModelID BIGINT, IN p_ExternalRefID BIGINT, IN p_MakeID BIGINT, IN p_ModelName VARCHAR(50))
BEGIN
  IF IFNULL(p_ModelID, 0) <= 0 THEN
    INSERT INTO `Model` (`ExternalRefID`, `MakeID`, `ModelName`) VALUES (p_ExternalRefID, p_MakeID, p_ModelName);
    SET p_ModelID = LAST_INSERT_ID();
  ELSE
    UPDATE `Model` t SET t.`ExternalRefID` = p_ExternalRefID, t.`MakeID` = p_MakeID, t.`ModelName` = p_ModelName WHERE t.`ModelID` = p_ModelID;
  END IF;
  SELECT p_ModelID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_Reading`(IN p_ReadingID BIGINT, IN p_IDAsset BIGINT, IN p_ReadingValue DECIMAL(19,4), IN p_IsCurrent BOOLEAN, IN p_userId INT)
BEGIN
  IF IFNULL(p_ReadingID, 0) <= 0 THEN
    INSERT INTO `Reading` (`IDAsset`, `ReadingValue`, `IsCurrent`, `AddedBy`, `DateAdded`) VALUES (p_IDAsset, p_ReadingValue, p_IsCurrent, p_userId, NOW());
    SET p_ReadingID = LAST_INSERT_ID();
  ELSE
    UPDATE `Reading` t SET t.`IDAsset` = p_IDAsset, t.`ReadingValue` = p_ReadingValue, t.`IsCurrent` = p_IsCurrent WHERE t.`ReadingID` = p_ReadingID;
  END IF;
  SELECT p_ReadingID AS ID;
END//

DELIMITER ;

-- Area B, the procedures written from their callers (Lib/Asset.vb, Lib/Machine.vb, Lib/Reading.vb,
-- Lib/DAL/PortfolioTypeExtended.vb, Lib/DAL/GPSUtils.vb and the forms that use them). A comma list
-- parameter (@MachineIDs, @SupplierIDs, @SelectedIds) that is empty or NULL means no filter.
DELIMITER //

-- spAssets: @Mode picks the action; called without @Mode it duplicates asset @IDAsset for @User.
CREATE OR REPLACE PROCEDURE `spAssets`(IN p_Mode VARCHAR(50), IN p_Id BIGINT, IN p_MachineIDs LONGTEXT, IN p_SupplierIDs LONGTEXT, IN p_IDAsset BIGINT, IN p_User BIGINT, IN p_reading DECIMAL(19,4), IN p_userId INT, IN p_AddReading BOOLEAN)
BEGIN
  IF p_Mode IS NULL THEN
    INSERT INTO Asset (ExternalRefID, MachineID, AssetID, MakeID, ModelID, `Year`, Capacity, Reading, Rego, Serial, Description, Operated, NonOperated, OutOfService, PurchaseDate, PurchaseCost, WarrantyStart, WarrantyFinish, SupplierID, OperatorDriver, RegisteredEntity, GPSIdentifier, Archived, HealthStatus, AssetTags, SecondReading, AddedBy, UpdatedBy, DateAdded, LastUpdated)
    SELECT ExternalRefID, MachineID, AssetID, MakeID, ModelID, `Year`, Capacity, Reading, Rego, Serial, Description, Operated, NonOperated, OutOfService, PurchaseDate, PurchaseCost, WarrantyStart, WarrantyFinish, SupplierID, OperatorDriver, RegisteredEntity, GPSIdentifier, Archived, HealthStatus, AssetTags, SecondReading, p_User, p_User, NOW(), NOW()
    FROM Asset WHERE IDAsset = p_IDAsset;
    SELECT LAST_INSERT_ID() AS IDAsset;
  ELSEIF p_Mode = 'can_delete' THEN
    IF EXISTS (SELECT 1 FROM Job j WHERE j.IDAsset = p_Id) THEN
      SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'This asset can not be deleted because it is used in jobs.';
    END IF;
  ELSEIF p_Mode = 'has_gps' THEN
    SELECT a.IDAsset, a.MachineID, a.AssetID, a.GPSIdentifier, IFNULL(a.`Year`, 0) AS `Year`, m.MachineName, mk.MakeName, md.ModelName
    FROM Asset a LEFT JOIN Machine m ON m.MachineID = a.MachineID LEFT JOIN Make mk ON mk.MakeID = a.MakeID LEFT JOIN Model md ON md.ModelID = a.ModelID
    WHERE IFNULL(a.GPSIdentifier, '') <> '' AND IFNULL(a.Archived, 0) = 0 ORDER BY m.MachineName, a.AssetID;
  ELSEIF p_Mode = 'for_gps' THEN
    SELECT a.*, m.MachineName
    FROM Asset a LEFT JOIN Machine m ON m.MachineID = a.MachineID LEFT JOIN Make mk ON mk.MakeID = a.MakeID LEFT JOIN Model md ON md.ModelID = a.ModelID
    WHERE IFNULL(a.GPSIdentifier, '') <> '' AND IFNULL(a.Archived, 0) = 0 ORDER BY m.MachineName, a.AssetID;
  ELSEIF p_Mode = 'Assets' THEN
    SELECT a.IDAsset, a.MachineID, m.MachineName, a.AssetID, CONCAT(a.AssetID, IF(IFNULL(a.Description, '') = '', '', CONCAT(' - ', a.Description))) AS DisplayName,
      a.HealthStatus, a.Archived, mk.MakeName, md.ModelName, a.`Year`, a.Rego, a.Serial
    FROM Asset a LEFT JOIN Machine m ON m.MachineID = a.MachineID LEFT JOIN Make mk ON mk.MakeID = a.MakeID LEFT JOIN Model md ON md.ModelID = a.ModelID
    WHERE (IFNULL(p_Id, 0) > 0 AND a.IDAsset = p_Id)
       OR (IFNULL(p_Id, 0) <= 0 AND IFNULL(a.Archived, 0) = 0 AND (IFNULL(p_MachineIDs, '') = '' OR FIND_IN_SET(a.MachineID, REPLACE(p_MachineIDs, ' ', '')) > 0))
    ORDER BY m.MachineName, a.AssetID;
  ELSEIF p_Mode = 'by_supplier_ids' THEN
    SELECT a.*, m.MachineName, mk.MakeName, md.ModelName
    FROM Asset a LEFT JOIN Machine m ON m.MachineID = a.MachineID LEFT JOIN Make mk ON mk.MakeID = a.MakeID LEFT JOIN Model md ON md.ModelID = a.ModelID
    WHERE IFNULL(p_SupplierIDs, '') = '' OR FIND_IN_SET(a.SupplierID, REPLACE(p_SupplierIDs, ' ', '')) > 0 ORDER BY m.MachineName, a.AssetID;
  ELSEIF p_Mode = 'update_reading' THEN
    UPDATE Asset a SET a.Reading = p_reading, a.UpdatedBy = p_userId, a.LastUpdated = NOW() WHERE a.IDAsset = p_Id;
    IF IFNULL(p_AddReading, 0) = 1 THEN
      UPDATE Reading r SET r.IsCurrent = 0 WHERE r.IDAsset = p_Id;
      INSERT INTO Reading (IDAsset, ReadingValue, IsCurrent, AddedBy, DateAdded) VALUES (p_Id, p_reading, 1, p_userId, NOW());
    END IF;
  ELSEIF p_Mode = 'current_reading' THEN
    SELECT IFNULL((SELECT a.Reading FROM Asset a WHERE a.IDAsset = p_Id), 0) AS reading;
  END IF;
END//

CREATE OR REPLACE PROCEDURE `Asset_GetByMachineID`(IN p_MachineID BIGINT, IN p_includeArchive BOOLEAN)
BEGIN
  SELECT a.*, m.MachineName FROM Asset a LEFT JOIN Machine m ON m.MachineID = a.MachineID
  WHERE a.MachineID = p_MachineID AND (IFNULL(p_includeArchive, 0) = 1 OR IFNULL(a.Archived, 0) = 0) ORDER BY a.AssetID;
END//

-- The asset list (ManageAssetsForm) converts the type, number, make, model and year of every
-- row to Integer and String, and the fuel-log form names an asset by them: an asset without
-- them (an imported one) comes back with 0 and '' instead of NULL.
CREATE OR REPLACE PROCEDURE `CSP__Asset_SelectAll_WithDetails`()
BEGIN
  SELECT a.IDAsset, IFNULL(a.MachineID, 0) AS MachineID, IFNULL(a.AssetID, '') AS AssetID, IFNULL(a.MakeID, 0) AS MakeID, IFNULL(a.ModelID, 0) AS ModelID,
    IFNULL(CAST(a.`Year` AS CHAR), '') AS `Year`, IFNULL(a.Archived, 0) AS Archived, a.Rego, a.Reading,
    IFNULL(m.MachineName, '') AS MachineName, IFNULL(mk.MakeName, '') AS MakeName, IFNULL(md.ModelName, '') AS ModelName
  FROM Asset a LEFT JOIN Machine m ON m.MachineID = a.MachineID LEFT JOIN Make mk ON mk.MakeID = a.MakeID LEFT JOIN Model md ON md.ModelID = a.ModelID
  ORDER BY m.MachineName, a.AssetID;
END//

CREATE OR REPLACE PROCEDURE `CSP__Machine_CountJobsByMachineID`(IN p_MachineID BIGINT)
BEGIN
  SELECT COUNT(*) AS NoOfJobs FROM Job j INNER JOIN Asset a ON a.IDAsset = j.IDAsset WHERE a.MachineID = p_MachineID;
END//

CREATE OR REPLACE PROCEDURE `Machine_SelectAll_HasAsset`()
BEGIN
  SELECT m.* FROM Machine m WHERE EXISTS (SELECT 1 FROM Asset a WHERE a.MachineID = m.MachineID) ORDER BY m.DisplayOrder, m.MachineName;
END//

CREATE OR REPLACE PROCEDURE `CSP__Reading_SelectAllByIDAsset_WithUserDetails`(IN p_IDAsset BIGINT)
BEGIN
  SELECT r.*, u.UserName, u.FullName FROM Reading r LEFT JOIN `User` u ON u.UserID = r.AddedBy
  WHERE r.IDAsset = p_IDAsset ORDER BY r.DateAdded DESC, r.ReadingID DESC;
END//

CREATE OR REPLACE PROCEDURE `CSP__Reading_SelectCurrentByIDAsset_WithDetails`(IN p_IDAsset BIGINT)
BEGIN
  SELECT r.* FROM Reading r WHERE r.IDAsset = p_IDAsset AND r.IsCurrent = 1 ORDER BY r.ReadingID DESC LIMIT 1;
END//

-- After readings were deleted: the latest remaining reading becomes the current one and the
-- asset's reading.
CREATE OR REPLACE PROCEDURE `UpdateAssetReading`(IN p_IDAsset INT)
BEGIN
  DECLARE v_id BIGINT;
  SELECT r.ReadingID INTO v_id FROM Reading r WHERE r.IDAsset = p_IDAsset ORDER BY r.DateAdded DESC, r.ReadingID DESC LIMIT 1;
  UPDATE Reading r SET r.IsCurrent = (r.ReadingID = v_id) WHERE r.IDAsset = p_IDAsset;
  UPDATE Asset a SET a.Reading = (SELECT r.ReadingValue FROM Reading r WHERE r.ReadingID = v_id) WHERE a.IDAsset = p_IDAsset;
END//

CREATE OR REPLACE PROCEDURE `MachineAttachment_DeleteAll`(IN p_AttachmentID INT)
BEGIN
  DELETE FROM MachineAttachment WHERE AttachmentID = p_AttachmentID;
END//

-- The last GPS (Navman) session: one row.
CREATE OR REPLACE PROCEDURE `Save_NavmanConfig`(IN p_SessionId LONGTEXT, IN p_OwnerId LONGTEXT)
BEGIN
  DELETE FROM NavmanConfig;
  INSERT INTO NavmanConfig (SessionId, OwnerId) VALUES (p_SessionId, p_OwnerId);
END//

-- The asset types a portfolio type applies to (IsSelected), and saving that choice.
CREATE OR REPLACE PROCEDURE `spPortfolioTypeMachineLink`(IN p_Id INT, IN p_Mode VARCHAR(50), IN p_SelectedIds LONGTEXT, IN p_UpdateLinked BOOLEAN)
BEGIN
  IF p_Mode = 'machines' THEN
    SELECT m.MachineID, m.MachineName, to_bit(EXISTS (SELECT 1 FROM PortfolioTypeMachineLink l WHERE l.PortfolioTypeID = p_Id AND l.MachineID = m.MachineID)) AS IsSelected
    FROM Machine m ORDER BY m.DisplayOrder, m.MachineName;
  ELSEIF p_Mode = 'save_machines' THEN
    DELETE FROM PortfolioTypeMachineLink WHERE PortfolioTypeID = p_Id;
    INSERT INTO PortfolioTypeMachineLink (PortfolioTypeID, MachineID)
    SELECT p_Id, m.MachineID FROM Machine m WHERE FIND_IN_SET(m.MachineID, REPLACE(IFNULL(p_SelectedIds, ''), ' ', '')) > 0;
  END IF;
END//

-- Moves the fuel log rows staged in AssetFuelLog_import into AssetFuelLog: the asset by Rego
-- (rows with an unknown Rego are left out), brand and fuel type by name (added when new); the
-- last reading is the asset's previous fill, in date order.
CREATE OR REPLACE PROCEDURE `spImportFuelLog`(IN p_userId INT)
BEGIN
  DECLARE v_done INT DEFAULT 0;
  DECLARE v_asset BIGINT;
  DECLARE v_date DATETIME;
  DECLARE v_reading, v_litres, v_cost, v_last DECIMAL(19,4);
  DECLARE v_brand, v_type LONGTEXT;
  DECLARE c CURSOR FOR
    SELECT a.IDAsset, i.FuelDate, i.Reading, i.Litres, i.Cost, TRIM(IFNULL(i.Brand, '')), TRIM(IFNULL(i.FuelType, ''))
    FROM AssetFuelLog_import i INNER JOIN Asset a ON a.Rego = TRIM(i.Rego) ORDER BY i.FuelDate;
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET v_done = 1;
  INSERT INTO FuelBrand (FuelBrandName) SELECT DISTINCT TRIM(i.Brand) FROM AssetFuelLog_import i
  WHERE TRIM(IFNULL(i.Brand, '')) <> '' AND NOT EXISTS (SELECT 1 FROM FuelBrand b WHERE b.FuelBrandName = TRIM(i.Brand));
  INSERT INTO FuelType (FuelTypeName) SELECT DISTINCT TRIM(i.FuelType) FROM AssetFuelLog_import i
  WHERE TRIM(IFNULL(i.FuelType, '')) <> '' AND NOT EXISTS (SELECT 1 FROM FuelType t WHERE t.FuelTypeName = TRIM(i.FuelType));
  OPEN c;
  l: LOOP
    FETCH c INTO v_asset, v_date, v_reading, v_litres, v_cost, v_brand, v_type;
    IF v_done THEN LEAVE l; END IF;
    SET v_last = (SELECT f.CurrentReading FROM AssetFuelLog f WHERE f.AssetID = v_asset AND f.FuelDate <= v_date ORDER BY f.FuelDate DESC, f.AssetFuelLogID DESC LIMIT 1);
    INSERT INTO AssetFuelLog (AssetID, FuelDate, LastReading, CurrentReading, ReadingCalc, Litres, TotalCost, FuelBrandId, FuelTypeId, AddedBy, DateAdded, UpdatedBy, LastUpdated)
    VALUES (v_asset, v_date, IFNULL(v_last, 0), v_reading, v_reading - IFNULL(v_last, v_reading), v_litres, v_cost,
      (SELECT b.FuelBrandID FROM FuelBrand b WHERE b.FuelBrandName = v_brand LIMIT 1), (SELECT t.FuelTypeID FROM FuelType t WHERE t.FuelTypeName = v_type LIMIT 1),
      p_userId, NOW(), p_userId, NOW());
  END LOOP;
  CLOSE c;
END//

CREATE OR REPLACE PROCEDURE `save_FuelType`(IN p_FuelTypeID BIGINT, IN p_FuelTypeName VARCHAR(255))
BEGIN
  IF IFNULL(p_FuelTypeID, 0) <= 0 THEN
    INSERT INTO `FuelType` (`FuelTypeName`) VALUES (p_FuelTypeName);
    SET p_FuelTypeID = LAST_INSERT_ID();
  ELSE
    UPDATE `FuelType` t SET t.`FuelTypeName` = p_FuelTypeName WHERE t.`FuelTypeID` = p_FuelTypeID;
  END IF;
  SELECT p_FuelTypeID AS ID;
END//

-- The reading before this fill is the asset's latest earlier log (of the same time, one added before it);
-- ReadingCalc is the distance (or hours) since it.
CREATE OR REPLACE PROCEDURE `save_AssetFuelLog`(IN p_AssetFuelLogID BIGINT, IN p_AssetID BIGINT, IN p_FuelDate DATETIME, IN p_CurrentReading DECIMAL(19,4), IN p_Litres DECIMAL(19,4), IN p_TotalCost DECIMAL(19,4), IN p_FuelBrandId BIGINT, IN p_FuelTypeId BIGINT, IN p_userId INT)
BEGIN
  DECLARE v_last DECIMAL(19,4);
  SET v_last = (SELECT f.CurrentReading FROM AssetFuelLog f WHERE f.AssetID = p_AssetID AND f.AssetFuelLogID <> IFNULL(p_AssetFuelLogID, 0) AND (f.FuelDate < p_FuelDate OR f.FuelDate = p_FuelDate AND (IFNULL(p_AssetFuelLogID, 0) <= 0 OR f.AssetFuelLogID < p_AssetFuelLogID)) ORDER BY f.FuelDate DESC, f.AssetFuelLogID DESC LIMIT 1);
  IF IFNULL(p_AssetFuelLogID, 0) <= 0 THEN
    INSERT INTO `AssetFuelLog` (`AssetID`, `FuelDate`, `LastReading`, `CurrentReading`, `ReadingCalc`, `Litres`, `TotalCost`, `FuelBrandId`, `FuelTypeId`, `AddedBy`, `DateAdded`, `UpdatedBy`, `LastUpdated`)
    VALUES (p_AssetID, p_FuelDate, IFNULL(v_last, 0), p_CurrentReading, p_CurrentReading - IFNULL(v_last, p_CurrentReading), p_Litres, p_TotalCost, p_FuelBrandId, p_FuelTypeId, p_userId, NOW(), p_userId, NOW());
    SET p_AssetFuelLogID = LAST_INSERT_ID();
  ELSE
    UPDATE `AssetFuelLog` t SET t.`AssetID` = p_AssetID, t.`FuelDate` = p_FuelDate, t.`LastReading` = IFNULL(v_last, 0), t.`CurrentReading` = p_CurrentReading,
      t.`ReadingCalc` = p_CurrentReading - IFNULL(v_last, p_CurrentReading), t.`Litres` = p_Litres, t.`TotalCost` = p_TotalCost, t.`FuelBrandId` = p_FuelBrandId, t.`FuelTypeId` = p_FuelTypeId,
      t.`UpdatedBy` = p_userId, t.`LastUpdated` = NOW() WHERE t.`AssetFuelLogID` = p_AssetFuelLogID;
  END IF;
  SELECT p_AssetFuelLogID AS ID;
END//

DELIMITER ;
