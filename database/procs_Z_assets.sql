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

-- The asset-type list (Machine.getAll, select *) sorts and drags on an "Order" column, which
-- Save Order writes back as DisplayOrder.
ALTER TABLE `Machine` ADD COLUMN IF NOT EXISTS `Order` DECIMAL(19,4) AS (IFNULL(`DisplayOrder`, 0)) VIRTUAL;

-- A store holds one stock row per item (a job issues from the first row of the pair): saving
-- new stock for a store that already keeps the item adds the quantity to that row, and keeps
-- its bin and levels where none are given (the barcode scan sends only the quantity).
DELIMITER //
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
DELIMITER ;

-- The asset list (ManageAssetsForm) converts the type, number, make, model and year of every
-- row to Integer and String, and the fuel-log form names an asset by them: an asset without
-- them (an imported one) comes back with 0 and '' instead of NULL.
DELIMITER //
CREATE OR REPLACE PROCEDURE `CSP__Asset_SelectAll_WithDetails`()
BEGIN
  SELECT a.IDAsset, IFNULL(a.MachineID, 0) AS MachineID, IFNULL(a.AssetID, '') AS AssetID, IFNULL(a.MakeID, 0) AS MakeID, IFNULL(a.ModelID, 0) AS ModelID,
    IFNULL(CAST(a.`Year` AS CHAR), '') AS `Year`, IFNULL(a.Archived, 0) AS Archived, a.Rego, a.Reading,
    IFNULL(m.MachineName, '') AS MachineName, IFNULL(mk.MakeName, '') AS MakeName, IFNULL(md.ModelName, '') AS ModelName
  FROM Asset a LEFT JOIN Machine m ON m.MachineID = a.MachineID LEFT JOIN Make mk ON mk.MakeID = a.MakeID LEFT JOIN Model md ON md.ModelID = a.ModelID
  ORDER BY m.MachineName, a.AssetID;
END//
DELIMITER ;
