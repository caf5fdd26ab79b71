-- Assets and inventory (areas B and E): the procedures of the DAL classes FuelType,
-- InventoryItemSupplier and AssetFuelLog, which the area files do not hold.
ALTER TABLE `InventoryItemSupplier` MODIFY COLUMN `Prefered` BOOLEAN NULL;

DELIMITER //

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

-- The reading before this fill is the asset's latest earlier log; ReadingCalc is the distance
-- (or hours) since it.
CREATE OR REPLACE PROCEDURE `save_AssetFuelLog`(IN p_AssetFuelLogID BIGINT, IN p_AssetID BIGINT, IN p_FuelDate DATETIME, IN p_CurrentReading DECIMAL(19,4), IN p_Litres DECIMAL(19,4), IN p_TotalCost DECIMAL(19,4), IN p_FuelBrandId BIGINT, IN p_FuelTypeId BIGINT, IN p_userId INT)
BEGIN
  DECLARE v_last DECIMAL(19,4);
  SET v_last = (SELECT f.CurrentReading FROM AssetFuelLog f WHERE f.AssetID = p_AssetID AND f.FuelDate <= p_FuelDate AND f.AssetFuelLogID <> IFNULL(p_AssetFuelLogID, 0) ORDER BY f.FuelDate DESC, f.AssetFuelLogID DESC LIMIT 1);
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
