-- Area E of the database inventory: the procedures of the generated kind (X_Insert/Update/Delete/
-- Select/SelectAll, save_X), each over its own table with the parameters its caller sends.
-- Parameters carry a p_ prefix in front of the name the code sends.
DELIMITER //

CREATE OR REPLACE PROCEDURE `Country_Insert`(IN p_CountryName VARCHAR(20), INOUT p_CountryID INT)
BEGIN
  INSERT INTO `Country` (`CountryName`) VALUES (p_CountryName);
  SET p_CountryID = LAST_INSERT_ID();
END//

CREATE OR REPLACE PROCEDURE `Country_Select`(IN p_CountryID INT)
BEGIN
  SELECT t.* FROM `Country` t WHERE t.`CountryID` = p_CountryID;
END//

CREATE OR REPLACE PROCEDURE `Country_SelectAll`()
BEGIN
  SELECT t.* FROM `Country` t;
END//

CREATE OR REPLACE PROCEDURE `Country_Update`(IN p_CountryID INT, IN p_CountryName VARCHAR(20))
BEGIN
  UPDATE `Country` t SET t.`CountryName` = p_CountryName WHERE t.`CountryID` = p_CountryID;
END//

CREATE OR REPLACE PROCEDURE `save_InventoryItem`(IN p_InventoryItemID BIGINT, IN p_Code VARCHAR(125), IN p_Description VARCHAR(1000), IN p_InventoryTypeID INT, IN p_ManufacturerID INT, IN p_MeasureUnitID INT, IN p_Active BOOLEAN, IN p_Cost DOUBLE, IN p_TaxID INT, IN p_InventoryComments VARCHAR(255), IN p_Barcode VARCHAR(100), IN p_PictureFileName VARCHAR(100), IN p_user INT)
BEGIN
  IF IFNULL(p_InventoryItemID, 0) <= 0 THEN
    INSERT INTO `InventoryItem` (`Code`, `Description`, `InventoryTypeID`, `ManufacturerID`, `MeasureUnitID`, `Active`, `Cost`, `TaxID`, `InventoryComments`, `Barcode`, `PictureFileName`, `CreatedBy`, `UpdatedBy`, `DateCreated`, `DateModified`) VALUES (p_Code, p_Description, p_InventoryTypeID, p_ManufacturerID, p_MeasureUnitID, p_Active, p_Cost, p_TaxID, p_InventoryComments, p_Barcode, p_PictureFileName, p_user, p_user, NOW(), NOW());
    SET p_InventoryItemID = LAST_INSERT_ID();
  ELSE
    UPDATE `InventoryItem` t SET t.`Code` = p_Code, t.`Description` = p_Description, t.`InventoryTypeID` = p_InventoryTypeID, t.`ManufacturerID` = p_ManufacturerID, t.`MeasureUnitID` = p_MeasureUnitID, t.`Active` = p_Active, t.`Cost` = p_Cost, t.`TaxID` = p_TaxID, t.`InventoryComments` = p_InventoryComments, t.`Barcode` = p_Barcode, t.`PictureFileName` = p_PictureFileName, t.`UpdatedBy` = p_user, t.`DateModified` = NOW() WHERE t.`InventoryItemID` = p_InventoryItemID;
  END IF;
  SELECT p_InventoryItemID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_InventoryType`(IN p_InventoryTypeID BIGINT, IN p_Code VARCHAR(20), IN p_Description VARCHAR(50))
BEGIN
  IF IFNULL(p_InventoryTypeID, 0) <= 0 THEN
    INSERT INTO `InventoryType` (`Code`, `Description`) VALUES (p_Code, p_Description);
    SET p_InventoryTypeID = LAST_INSERT_ID();
  ELSE
    UPDATE `InventoryType` t SET t.`Code` = p_Code, t.`Description` = p_Description WHERE t.`InventoryTypeID` = p_InventoryTypeID;
  END IF;
  SELECT p_InventoryTypeID AS ID;
END//

-- A store holds one stock row per item (a job issues from the first row of the pair): saving
-- new stock for a store that already keeps the item adds the quantity to that row, and keeps
-- its bin and levels where none are given (the barcode scan sends only the quantity).
CREATE OR REPLACE PROCEDURE `save_InvStock`(IN p_InvStockID BIGINT, IN p_StoreID BIGINT, IN p_InventoryItemID BIGINT, IN p_BinLocation LONGTEXT, IN p_StockQuantity DOUBLE, IN p_MinimumQuantity DOUBLE, IN p_MaximumQuantity DOUBLE, IN p_ReorderQuantity DOUBLE)
BEGIN
  IF IFNULL(p_InvStockID, 0) <= 0 THEN
    SET p_InvStockID = (SELECT s.InvStockID FROM InvStock s WHERE s.StoreID = p_StoreID AND s.InventoryItemID = p_InventoryItemID ORDER BY s.InvStockID LIMIT 1);
    IF p_InvStockID IS NULL THEN
      INSERT INTO `InvStock` (`StoreID`, `InventoryItemID`, `BinLocation`, `StockQuantity`, `MinimumQuantity`, `MaximumQuantity`, `ReorderQuantity`) VALUES (p_StoreID, p_InventoryItemID, p_BinLocation, p_StockQuantity, p_MinimumQuantity, p_MaximumQuantity, p_ReorderQuantity);
      SET p_InvStockID = LAST_INSERT_ID();
    ELSE
      UPDATE `InvStock` t SET t.`StockQuantity` = IFNULL(t.`StockQuantity`, 0) + IFNULL(p_StockQuantity, 0),
        t.`BinLocation` = IFNULL(NULLIF(p_BinLocation, ''), t.`BinLocation`), t.`MinimumQuantity` = IFNULL(NULLIF(p_MinimumQuantity, 0), t.`MinimumQuantity`),
        t.`MaximumQuantity` = IFNULL(NULLIF(p_MaximumQuantity, 0), t.`MaximumQuantity`), t.`ReorderQuantity` = IFNULL(NULLIF(p_ReorderQuantity, 0), t.`ReorderQuantity`)
      WHERE t.`InvStockID` = p_InvStockID;
    END IF;
  ELSE
    UPDATE `InvStock` t SET t.`StoreID` = p_StoreID, t.`InventoryItemID` = p_InventoryItemID, t.`BinLocation` = p_BinLocation, t.`StockQuantity` = p_StockQuantity, t.`MinimumQuantity` = p_MinimumQuantity, t.`MaximumQuantity` = p_MaximumQuantity, t.`ReorderQuantity` = p_ReorderQuantity WHERE t.`InvStockID` = p_InvStockID;
  END IF;
  SELECT p_InvStockID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_Manufacturer`(IN p_ManufacturerID BIGINT, IN p_ManufacturerName VARCHAR(50))
BEGIN
  IF IFNULL(p_ManufacturerID, 0) <= 0 THEN
    INSERT INTO `Manufacturer` (`ManufacturerName`) VALUES (p_ManufacturerName);
    SET p_ManufacturerID = LAST_INSERT_ID();
  ELSE
    UPDATE `Manufacturer` t SET t.`ManufacturerName` = p_ManufacturerName WHERE t.`ManufacturerID` = p_ManufacturerID;
  END IF;
  SELECT p_ManufacturerID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_MeasureUnit`(IN p_MeasureUnitID BIGINT, IN p_MeasureUnitCode VARCHAR(20), IN p_MeasureUnitDescription VARCHAR(50))
BEGIN
  IF IFNULL(p_MeasureUnitID, 0) <= 0 THEN
    INSERT INTO `MeasureUnit` (`MeasureUnitCode`, `MeasureUnitDescription`) VALUES (p_MeasureUnitCode, p_MeasureUnitDescription);
    SET p_MeasureUnitID = LAST_INSERT_ID();
  ELSE
    UPDATE `MeasureUnit` t SET t.`MeasureUnitCode` = p_MeasureUnitCode, t.`MeasureUnitDescription` = p_MeasureUnitDescription WHERE t.`MeasureUnitID` = p_MeasureUnitID;
  END IF;
  SELECT p_MeasureUnitID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_Store`(IN p_StoreID BIGINT, IN p_StoreCode VARCHAR(20), IN p_StoreDescription VARCHAR(100), IN p_StreetAddress VARCHAR(255), IN p_StreetSuburb VARCHAR(50), IN p_StreetCity VARCHAR(50), IN p_StreetState VARCHAR(50), IN p_StreetCountry VARCHAR(50), IN p_StreetPostcode VARCHAR(10), IN p_PhoneNumber VARCHAR(25), IN p_MobilePhoneNumber VARCHAR(25), IN p_FaxNumber VARCHAR(25), IN p_EmailAddress VARCHAR(100), IN p_WebAddress VARCHAR(100), IN p_Active BOOLEAN, IN p_Comments VARCHAR(255), IN p_userid INT)
BEGIN
  IF IFNULL(p_StoreID, 0) <= 0 THEN
    INSERT INTO `Store` (`StoreCode`, `StoreDescription`, `StreetAddress`, `StreetSuburb`, `StreetCity`, `StreetState`, `StreetCountry`, `StreetPostcode`, `PhoneNumber`, `MobilePhoneNumber`, `FaxNumber`, `EmailAddress`, `WebAddress`, `Active`, `Comments`, `CreatedBy`, `UpdatedBy`, `DateCreated`, `DateModified`) VALUES (p_StoreCode, p_StoreDescription, p_StreetAddress, p_StreetSuburb, p_StreetCity, p_StreetState, p_StreetCountry, p_StreetPostcode, p_PhoneNumber, p_MobilePhoneNumber, p_FaxNumber, p_EmailAddress, p_WebAddress, p_Active, p_Comments, p_userid, p_userid, NOW(), NOW());
    SET p_StoreID = LAST_INSERT_ID();
  ELSE
    UPDATE `Store` t SET t.`StoreCode` = p_StoreCode, t.`StoreDescription` = p_StoreDescription, t.`StreetAddress` = p_StreetAddress, t.`StreetSuburb` = p_StreetSuburb, t.`StreetCity` = p_StreetCity, t.`StreetState` = p_StreetState, t.`StreetCountry` = p_StreetCountry, t.`StreetPostcode` = p_StreetPostcode, t.`PhoneNumber` = p_PhoneNumber, t.`MobilePhoneNumber` = p_MobilePhoneNumber, t.`FaxNumber` = p_FaxNumber, t.`EmailAddress` = p_EmailAddress, t.`WebAddress` = p_WebAddress, t.`Active` = p_Active, t.`Comments` = p_Comments, t.`UpdatedBy` = p_userid, t.`DateModified` = NOW() WHERE t.`StoreID` = p_StoreID;
  END IF;
  SELECT p_StoreID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_Tax`(IN p_TaxID BIGINT, IN p_TaxCode VARCHAR(20), IN p_TaxDescription VARCHAR(50), IN p_TaxPercentage DOUBLE)
BEGIN
  IF IFNULL(p_TaxID, 0) <= 0 THEN
    INSERT INTO `Tax` (`TaxCode`, `TaxDescription`, `TaxPercentage`) VALUES (p_TaxCode, p_TaxDescription, p_TaxPercentage);
    SET p_TaxID = LAST_INSERT_ID();
  ELSE
    UPDATE `Tax` t SET t.`TaxCode` = p_TaxCode, t.`TaxDescription` = p_TaxDescription, t.`TaxPercentage` = p_TaxPercentage WHERE t.`TaxID` = p_TaxID;
  END IF;
  SELECT p_TaxID AS ID;
END//

CREATE OR REPLACE PROCEDURE `State_Insert`(IN p_CountryID INT, IN p_StateCode VARCHAR(10), IN p_StateName VARCHAR(50), IN p_DefaultSelect BOOLEAN, INOUT p_StateID INT)
BEGIN
  INSERT INTO `State` (`CountryID`, `StateCode`, `StateName`, `DefaultSelect`) VALUES (p_CountryID, p_StateCode, p_StateName, p_DefaultSelect);
  SET p_StateID = LAST_INSERT_ID();
END//

CREATE OR REPLACE PROCEDURE `State_Select`(IN p_StateID INT)
BEGIN
  SELECT t.* FROM `State` t WHERE t.`StateID` = p_StateID;
END//

CREATE OR REPLACE PROCEDURE `State_SelectAll`()
BEGIN
  SELECT t.* FROM `State` t;
END//

CREATE OR REPLACE PROCEDURE `State_Update`(IN p_StateID INT, IN p_CountryID INT, IN p_StateCode VARCHAR(10), IN p_StateName VARCHAR(50), IN p_DefaultSelect BOOLEAN)
BEGIN
  UPDATE `State` t SET t.`CountryID` = p_CountryID, t.`StateCode` = p_StateCode, t.`StateName` = p_StateName, t.`DefaultSelect` = p_DefaultSelect WHERE t.`StateID` = p_StateID;
END//

CREATE OR REPLACE PROCEDURE `UBDRef_DeleteAll`()
BEGIN
  DELETE FROM `UBDRef`;
END//

CREATE OR REPLACE PROCEDURE `UBDRef_Insert`(IN p_StreetName VARCHAR(100), IN p_StreetType VARCHAR(5), IN p_Suburb VARCHAR(50), IN p_Page VARCHAR(5), IN p_Loc1 VARCHAR(2), IN p_Loc2 INT, IN p_UpdatedBy INT, IN p_DateUpdated DATETIME, INOUT p_UpdateVer BINARY(8), INOUT p_UBDRefID INT)
BEGIN
  INSERT INTO `UBDRef` (`StreetName`, `StreetType`, `Suburb`, `Page`, `Loc1`, `Loc2`, `UpdatedBy`, `DateUpdated`) VALUES (p_StreetName, p_StreetType, p_Suburb, p_Page, p_Loc1, p_Loc2, p_UpdatedBy, IFNULL(p_DateUpdated, NOW()));
  SET p_UBDRefID = LAST_INSERT_ID();
  SELECT t.UpdateVer INTO p_UpdateVer FROM `UBDRef` t WHERE t.`UBDRefID` = p_UBDRefID;
END//

CREATE OR REPLACE PROCEDURE `UBDRef_Select`(IN p_UBDRefID INT)
BEGIN
  SELECT t.* FROM `UBDRef` t WHERE t.`UBDRefID` = p_UBDRefID;
END//

CREATE OR REPLACE PROCEDURE `UBDRef_SelectAll`()
BEGIN
  SELECT t.* FROM `UBDRef` t;
END//

CREATE OR REPLACE PROCEDURE `UBDRef_Update`(IN p_UBDRefID INT, IN p_StreetName VARCHAR(100), IN p_StreetType VARCHAR(5), IN p_Suburb VARCHAR(50), IN p_Page VARCHAR(5), IN p_Loc1 VARCHAR(2), IN p_Loc2 INT, IN p_UpdatedBy INT, IN p_DateUpdated DATETIME, IN p_UpdateVer BINARY(8))
BEGIN
  UPDATE `UBDRef` t SET t.`StreetName` = p_StreetName, t.`StreetType` = p_StreetType, t.`Suburb` = p_Suburb, t.`Page` = p_Page, t.`Loc1` = p_Loc1, t.`Loc2` = p_Loc2, t.`UpdatedBy` = p_UpdatedBy, t.`DateUpdated` = IFNULL(p_DateUpdated, NOW()) WHERE t.`UBDRefID` = p_UBDRefID;
END//

DELIMITER ;

-- Area E, the procedures written from their callers (Lib/InventoryItem.vb, Lib/InventoryUtils.vb,
-- Lib/invstock.vb, Lib/Administration.vb, Lib/DAL/UBDRefExtended.vb and the forms that use them).
DELIMITER //

CREATE OR REPLACE PROCEDURE `spInventory`(IN p_mode VARCHAR(50), IN p_Id BIGINT, IN p_ids LONGTEXT)
BEGIN
  CASE p_mode
  WHEN 'delete' THEN
    DELETE FROM InventoryItemAsset WHERE InventoryItemID = p_Id;
    DELETE FROM InventoryItemSupplier WHERE InventoryItemID = p_Id;
    DELETE FROM InvStock WHERE InventoryItemID = p_Id;
    DELETE FROM PMInventory WHERE InventoryItemID = p_Id;
    DELETE FROM InventoryItem WHERE InventoryItemID = p_Id;
  WHEN 'save_InventoryItemAsset' THEN
    -- @ids: the IDAsset list the item is linked to, replacing the links it had.
    DELETE FROM InventoryItemAsset WHERE InventoryItemID = p_Id;
    INSERT INTO InventoryItemAsset (InventoryItemID, MachineId, IDAsset)
    SELECT p_Id, a.MachineID, a.IDAsset FROM Asset a WHERE FIND_IN_SET(a.IDAsset, REPLACE(IFNULL(p_ids, ''), ' ', '')) > 0;
  WHEN 'machine' THEN
    SELECT m.MachineID, m.MachineName FROM Machine m ORDER BY m.DisplayOrder, m.MachineName;
  WHEN 'asset' THEN
    -- @id: the asset type, 0 or NULL for all.
    SELECT a.IDAsset, a.MachineID, a.AssetID, CONCAT(a.AssetID, IF(IFNULL(a.Description, '') = '', '', CONCAT(' - ', a.Description))) AS DisplayName
    FROM Asset a WHERE IFNULL(a.Archived, 0) = 0 AND (IFNULL(p_Id, 0) = 0 OR a.MachineID = p_Id) ORDER BY a.AssetID;
  WHEN 'InventoryAsset' THEN
    SELECT ia.InventoryItemID, ia.MachineId, m.MachineName, ia.IDAsset FROM InventoryItemAsset ia LEFT JOIN Machine m ON m.MachineID = ia.MachineId
    WHERE ia.InventoryItemID = p_Id ORDER BY m.MachineName;
  ELSE BEGIN END;
  END CASE;
END//

-- StockQuantity: on hand over all stores; TotalEstQty: estimated for the jobs not completed.
CREATE OR REPLACE PROCEDURE `CSP__InventoryItem_SelectAll_WithDetails`()
BEGIN
  SELECT i.*, mf.ManufacturerName, t.Description AS InventoryTypeDescription, u.MeasureUnitDescription, tx.TaxDescription,
    IFNULL((SELECT SUM(s.StockQuantity) FROM InvStock s WHERE s.InventoryItemID = i.InventoryItemID), 0) AS StockQuantity,
    IFNULL((SELECT SUM(ji.EstQty) FROM JobInventory ji INNER JOIN Job j ON j.JobID = ji.JobID WHERE ji.InventoryItemID = i.InventoryItemID AND IFNULL(j.JobStatusID, 0) <> 1), 0) AS TotalEstQty
  FROM InventoryItem i LEFT JOIN Manufacturer mf ON mf.ManufacturerID = i.ManufacturerID LEFT JOIN InventoryType t ON t.InventoryTypeID = i.InventoryTypeID
  LEFT JOIN MeasureUnit u ON u.MeasureUnitID = i.MeasureUnitID LEFT JOIN Tax tx ON tx.TaxID = i.TaxID
  ORDER BY i.Code;
END//

CREATE OR REPLACE PROCEDURE `CSP__InvStock_SelectStockQuantity_ByInventoryItemID`(IN p_InventoryItemID BIGINT)
BEGIN
  SELECT IFNULL(SUM(s.StockQuantity), 0) AS StockQuantity FROM InvStock s WHERE s.InventoryItemID = p_InventoryItemID;
END//

-- The stores that keep the item.
CREATE OR REPLACE PROCEDURE `CSP__Store_SelectAll_ByInventoryItemID`(IN p_InventoryItemID BIGINT)
BEGIN
  SELECT st.* FROM Store st WHERE EXISTS (SELECT 1 FROM InvStock s WHERE s.StoreID = st.StoreID AND s.InventoryItemID = p_InventoryItemID) ORDER BY st.StoreDescription;
END//

CREATE OR REPLACE PROCEDURE `InvStockBarcode`(IN p_mode VARCHAR(50), IN p_barcode VARCHAR(255))
BEGIN
  IF p_mode = 'store_list' THEN
    SELECT st.StoreID AS storeid, st.StoreCode, st.StoreDescription FROM Store st WHERE IFNULL(st.Active, 0) = 1 ORDER BY st.StoreCode;
  ELSEIF p_mode = 'SELECT_INVENTORY' THEN
    SELECT i.InventoryItemID, i.Code AS code, i.Description FROM InventoryItem i
    WHERE IFNULL(i.Active, 0) = 1 AND (i.Barcode = TRIM(p_barcode) OR i.Code = TRIM(p_barcode)) ORDER BY i.Barcode = TRIM(p_barcode) DESC LIMIT 1;
  END IF;
END//

-- Street directory (UBD) lookups.
CREATE OR REPLACE PROCEDURE `UBDRef_SelectAllStreets`()
BEGIN
  SELECT DISTINCT u.StreetName FROM UBDRef u WHERE IFNULL(u.StreetName, '') <> '' ORDER BY u.StreetName;
END//

CREATE OR REPLACE PROCEDURE `UBDRef_SelectAllStreets_BySuburb`(IN p_Suburb VARCHAR(100))
BEGIN
  SELECT DISTINCT u.StreetName FROM UBDRef u WHERE u.Suburb = p_Suburb AND IFNULL(u.StreetName, '') <> '' ORDER BY u.StreetName;
END//

CREATE OR REPLACE PROCEDURE `UBDRef_SelectAllSuburbs`()
BEGIN
  SELECT DISTINCT u.Suburb FROM UBDRef u WHERE IFNULL(u.Suburb, '') <> '' ORDER BY u.Suburb;
END//

CREATE OR REPLACE PROCEDURE `UBDRef_SelectAllSuburbs_ByStreetName`(IN p_StreetName VARCHAR(100))
BEGIN
  SELECT DISTINCT u.Suburb FROM UBDRef u WHERE u.StreetName = p_StreetName AND IFNULL(u.Suburb, '') <> '' ORDER BY u.Suburb;
END//

CREATE OR REPLACE PROCEDURE `UBDRef_SelectAll_StreetTypes`()
BEGIN
  SELECT DISTINCT u.StreetType FROM UBDRef u WHERE IFNULL(u.StreetType, '') <> '' ORDER BY u.StreetType;
END//

CREATE OR REPLACE PROCEDURE `UBDRef_SelectAllStreetType_BySuburbAndStreet`(IN p_Suburb VARCHAR(100), IN p_StreetName VARCHAR(100))
BEGIN
  SELECT DISTINCT u.StreetType FROM UBDRef u WHERE u.Suburb = p_Suburb AND u.StreetName = p_StreetName AND IFNULL(u.StreetType, '') <> '' ORDER BY u.StreetType;
END//

CREATE OR REPLACE PROCEDURE `UBDRef_SelectUBDRef_ByVars`(IN p_StreetName VARCHAR(100), IN p_Suburb VARCHAR(100), IN p_StreetType VARCHAR(5))
BEGIN
  SELECT u.* FROM UBDRef u WHERE u.StreetName = p_StreetName AND u.Suburb = p_Suburb AND (IFNULL(p_StreetType, '') = '' OR u.StreetType = p_StreetType) ORDER BY u.UBDRefID LIMIT 1;
END//

CREATE OR REPLACE PROCEDURE `save_InventoryItemSupplier`(IN p_InventoryItemSupplierID BIGINT, IN p_InventoryItemID BIGINT, IN p_SupplierID BIGINT, IN p_SupplierPartNumber VARCHAR(255), IN p_Cost DECIMAL(19,4), IN p_Prefered BOOLEAN)
BEGIN
  IF IFNULL(p_InventoryItemSupplierID, 0) <= 0 THEN
    INSERT INTO `InventoryItemSupplier` (`InventoryItemID`, `SupplierID`, `SupplierPartNumber`, `Cost`, `Prefered`) VALUES (p_InventoryItemID, p_SupplierID, p_SupplierPartNumber, p_Cost, p_Prefered);
    SET p_InventoryItemSupplierID = LAST_INSERT_ID();
  ELSE
    UPDATE `InventoryItemSupplier` t SET t.`InventoryItemID` = p_InventoryItemID, t.`SupplierID` = p_SupplierID, t.`SupplierPartNumber` = p_SupplierPartNumber, t.`Cost` = p_Cost, t.`Prefered` = p_Prefered WHERE t.`InventoryItemSupplierID` = p_InventoryItemSupplierID;
  END IF;
  SELECT p_InventoryItemSupplierID AS ID;
END//

DELIMITER ;
