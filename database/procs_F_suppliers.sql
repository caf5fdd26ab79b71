-- Area F of the database inventory: the procedures of the generated kind (X_Insert/Update/Delete/
-- Select/SelectAll, save_X), each over its own table with the parameters its caller sends.
-- Parameters carry a p_ prefix in front of the name the code sends.
DELIMITER //

CREATE OR REPLACE PROCEDURE `OperatorPortfolio_Delete`(IN p_OperatorPortfolioID BIGINT)
BEGIN
  DELETE FROM `OperatorPortfolio` WHERE `OperatorPortfolioID` = p_OperatorPortfolioID;
END//

CREATE OR REPLACE PROCEDURE `OperatorPortfolio_Insert`(IN p_LabourerID INT, IN p_PortfolioTypeID INT, IN p_Name VARCHAR(255), IN p_Identifier VARCHAR(30), IN p_Description VARCHAR(1024), IN p_ExpiryDate DATETIME, IN p_SMSExpiryReminder BOOLEAN, IN p_BookingReminder BOOLEAN, IN p_GeneralNotes VARCHAR(1024), IN p_AddedBy INT, IN p_LastUpdated DATETIME, IN p_UpdatedBy INT, INOUT p_UpdateVer BINARY(8), IN p_Obtained DATETIME, INOUT p_OperatorPortfolioID BIGINT, IN p_SupplierID BIGINT, IN p_IDAsset BIGINT, IN p_isPrivate BOOLEAN, IN p_isArchive BOOLEAN, IN p_BrokerName LONGTEXT, IN p_BrokerEmail LONGTEXT, IN p_BrokerPhone LONGTEXT, IN p_BrokerCompanyName LONGTEXT, IN p_PortfolioTags LONGTEXT, IN p_BrokerId BIGINT, IN p_isPublic BOOLEAN, IN p_isHide BOOLEAN, IN p_CustomerId INT)
BEGIN
  INSERT INTO `OperatorPortfolio` (`LabourerID`, `PortfolioTypeID`, `Name`, `Identifier`, `Description`, `ExpiryDate`, `SMSExpiryReminder`, `BookingReminder`, `GeneralNotes`, `AddedBy`, `LastUpdated`, `UpdatedBy`, `Obtained`, `SupplierID`, `IDAsset`, `isPrivate`, `isArchive`, `BrokerName`, `BrokerEmail`, `BrokerPhone`, `BrokerCompanyName`, `PortfolioTags`, `BrokerId`, `isPublic`, `isHide`, `CustomerId`) VALUES (p_LabourerID, p_PortfolioTypeID, p_Name, p_Identifier, p_Description, p_ExpiryDate, p_SMSExpiryReminder, p_BookingReminder, p_GeneralNotes, p_AddedBy, IFNULL(p_LastUpdated, NOW()), p_UpdatedBy, p_Obtained, p_SupplierID, p_IDAsset, p_isPrivate, p_isArchive, p_BrokerName, p_BrokerEmail, p_BrokerPhone, p_BrokerCompanyName, p_PortfolioTags, p_BrokerId, p_isPublic, p_isHide, p_CustomerId);
  SET p_OperatorPortfolioID = LAST_INSERT_ID();
  SELECT t.UpdateVer INTO p_UpdateVer FROM `OperatorPortfolio` t WHERE t.`OperatorPortfolioID` = p_OperatorPortfolioID;
END//

CREATE OR REPLACE PROCEDURE `OperatorPortfolio_Select`(IN p_OperatorPortfolioID BIGINT)
BEGIN
  SELECT t.* FROM `OperatorPortfolio` t WHERE t.`OperatorPortfolioID` = p_OperatorPortfolioID;
END//

CREATE OR REPLACE PROCEDURE `OperatorPortfolio_SelectAll`()
BEGIN
  SELECT t.* FROM `OperatorPortfolio` t;
END//

CREATE OR REPLACE PROCEDURE `OperatorPortfolio_Update`(IN p_OperatorPortfolioID BIGINT, IN p_LabourerID INT, IN p_PortfolioTypeID INT, IN p_Name VARCHAR(255), IN p_Identifier VARCHAR(30), IN p_Description VARCHAR(1024), IN p_ExpiryDate DATETIME, IN p_SMSExpiryReminder BOOLEAN, IN p_BookingReminder BOOLEAN, IN p_GeneralNotes VARCHAR(1024), IN p_AddedBy INT, IN p_LastUpdated DATETIME, IN p_UpdatedBy INT, IN p_UpdateVer BINARY(8), IN p_Obtained DATETIME, IN p_SupplierID INT, IN p_IDAsset INT, IN p_isPrivate BOOLEAN, IN p_isArchive BOOLEAN, IN p_BrokerName LONGTEXT, IN p_BrokerEmail LONGTEXT, IN p_BrokerPhone LONGTEXT, IN p_BrokerCompanyName LONGTEXT, IN p_PortfolioTags LONGTEXT, IN p_BrokerId BIGINT, IN p_isPublic BOOLEAN, IN p_isHide BOOLEAN, IN p_CustomerId INT)
BEGIN
  UPDATE `OperatorPortfolio` t SET t.`LabourerID` = p_LabourerID, t.`PortfolioTypeID` = p_PortfolioTypeID, t.`Name` = p_Name, t.`Identifier` = p_Identifier, t.`Description` = p_Description, t.`ExpiryDate` = p_ExpiryDate, t.`SMSExpiryReminder` = p_SMSExpiryReminder, t.`BookingReminder` = p_BookingReminder, t.`GeneralNotes` = p_GeneralNotes, t.`AddedBy` = p_AddedBy, t.`LastUpdated` = IFNULL(p_LastUpdated, NOW()), t.`UpdatedBy` = p_UpdatedBy, t.`Obtained` = p_Obtained, t.`SupplierID` = p_SupplierID, t.`IDAsset` = p_IDAsset, t.`isPrivate` = p_isPrivate, t.`isArchive` = p_isArchive, t.`BrokerName` = p_BrokerName, t.`BrokerEmail` = p_BrokerEmail, t.`BrokerPhone` = p_BrokerPhone, t.`BrokerCompanyName` = p_BrokerCompanyName, t.`PortfolioTags` = p_PortfolioTags, t.`BrokerId` = p_BrokerId, t.`isPublic` = p_isPublic, t.`isHide` = p_isHide, t.`CustomerId` = p_CustomerId WHERE t.`OperatorPortfolioID` = p_OperatorPortfolioID;
END//

CREATE OR REPLACE PROCEDURE `PortfolioType_Delete`(IN p_PortfolioTypeID INT, IN p_UpdateVer BINARY(8))
BEGIN
  DELETE FROM `PortfolioType` WHERE `PortfolioTypeID` = p_PortfolioTypeID;
END//

CREATE OR REPLACE PROCEDURE `PortfolioType_Insert`(IN p_TypeName VARCHAR(255), IN p_UpdatedBy INT, IN p_LastUpdated DATETIME, INOUT p_UpdateVer BINARY(8), INOUT p_PortfolioTypeID INT, IN p_AllowSupplier BOOLEAN, IN p_AllowOperator BOOLEAN, IN p_AllowAsset BOOLEAN, IN p_DisplayOrder INT, IN p_ShowBroker BOOLEAN, IN p_IsActive BOOLEAN, IN p_isExcludeFromAlert BOOLEAN, IN p_Notes VARCHAR(1000), IN p_AllowCustomer BOOLEAN)
BEGIN
  INSERT INTO `PortfolioType` (`TypeName`, `UpdatedBy`, `LastUpdated`, `AllowSupplier`, `AllowOperator`, `AllowAsset`, `DisplayOrder`, `ShowBroker`, `isActive`, `isExcludeFromAlert`, `Notes`, `AllowCustomer`) VALUES (p_TypeName, p_UpdatedBy, IFNULL(p_LastUpdated, NOW()), p_AllowSupplier, p_AllowOperator, p_AllowAsset, p_DisplayOrder, p_ShowBroker, p_IsActive, p_isExcludeFromAlert, p_Notes, p_AllowCustomer);
  SET p_PortfolioTypeID = LAST_INSERT_ID();
  SELECT t.UpdateVer INTO p_UpdateVer FROM `PortfolioType` t WHERE t.`PortfolioTypeID` = p_PortfolioTypeID;
END//

CREATE OR REPLACE PROCEDURE `PortfolioType_Select`(IN p_PortfolioTypeID INT)
BEGIN
  SELECT t.* FROM `PortfolioType` t WHERE t.`PortfolioTypeID` = p_PortfolioTypeID;
END//

CREATE OR REPLACE PROCEDURE `PortfolioType_SelectAll`()
BEGIN
  SELECT t.* FROM `PortfolioType` t;
END//

CREATE OR REPLACE PROCEDURE `PortfolioType_Update`(IN p_PortfolioTypeID INT, IN p_TypeName VARCHAR(255), IN p_UpdatedBy INT, IN p_LastUpdated DATETIME, IN p_UpdateVer BINARY(8), IN p_AllowSupplier BOOLEAN, IN p_AllowOperator BOOLEAN, IN p_AllowAsset BOOLEAN, IN p_DisplayOrder INT, IN p_ShowBroker BOOLEAN, IN p_isActive BOOLEAN, IN p_isExcludeFromAlert BOOLEAN, IN p_Notes VARCHAR(1000), IN p_AllowCustomer BOOLEAN)
BEGIN
  UPDATE `PortfolioType` t SET t.`TypeName` = p_TypeName, t.`UpdatedBy` = p_UpdatedBy, t.`LastUpdated` = IFNULL(p_LastUpdated, NOW()), t.`AllowSupplier` = p_AllowSupplier, t.`AllowOperator` = p_AllowOperator, t.`AllowAsset` = p_AllowAsset, t.`DisplayOrder` = p_DisplayOrder, t.`ShowBroker` = p_ShowBroker, t.`isActive` = p_isActive, t.`isExcludeFromAlert` = p_isExcludeFromAlert, t.`Notes` = p_Notes, t.`AllowCustomer` = p_AllowCustomer WHERE t.`PortfolioTypeID` = p_PortfolioTypeID;
END//

CREATE OR REPLACE PROCEDURE `Save_Broker`(IN p_Id BIGINT, IN p_BrokerCompanyName VARCHAR(125), IN p_BrokerName VARCHAR(125), IN p_BrokerEmail VARCHAR(125), IN p_BrokerPhone VARCHAR(80), IN p_userId INT)
BEGIN
  IF IFNULL(p_Id, 0) <= 0 THEN
    INSERT INTO `Broker` (`BrokerCompanyName`, `BrokerName`, `BrokerEmail`, `BrokerPhone`) VALUES (p_BrokerCompanyName, p_BrokerName, p_BrokerEmail, p_BrokerPhone);
    SET p_Id = LAST_INSERT_ID();
  ELSE
    UPDATE `Broker` t SET t.`BrokerCompanyName` = p_BrokerCompanyName, t.`BrokerName` = p_BrokerName, t.`BrokerEmail` = p_BrokerEmail, t.`BrokerPhone` = p_BrokerPhone WHERE t.`Id` = p_Id;
  END IF;
  SELECT p_Id AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_Labourer`(IN p_LabourerId BIGINT, IN p_SupplierId BIGINT, IN p_LabourTypeId BIGINT, IN p_Name VARCHAR(255), IN p_ContactPhone VARCHAR(100), IN p_Email VARCHAR(255), IN p_UserId INT)
BEGIN
  IF IFNULL(p_LabourerId, 0) <= 0 THEN
    INSERT INTO `Labourer` (`SupplierID`, `LabourTypeID`, `Name`, `ContactPhone`, `Email`) VALUES (p_SupplierId, p_LabourTypeId, p_Name, p_ContactPhone, p_Email);
    SET p_LabourerId = LAST_INSERT_ID();
  ELSE
    UPDATE `Labourer` t SET t.`SupplierID` = p_SupplierId, t.`LabourTypeID` = p_LabourTypeId, t.`Name` = p_Name, t.`ContactPhone` = p_ContactPhone, t.`Email` = p_Email WHERE t.`LabourerID` = p_LabourerId;
  END IF;
  SELECT p_LabourerId AS ID;
END//

CREATE OR REPLACE PROCEDURE `Save_SiteAddressContact`(IN p_SiteAddressID BIGINT, IN p_Name VARCHAR(125), IN p_Email VARCHAR(125), IN p_Phone VARCHAR(50), IN p_Position VARCHAR(50), IN p_Id BIGINT, IN p_SiteAddContactTags LONGTEXT, IN p_isSendWebDocket BOOLEAN)
BEGIN
  IF IFNULL(p_Id, 0) <= 0 THEN
    INSERT INTO `SiteAddressContact` (`SiteAddressID`, `Name`, `Email`, `Phone`, `Position`, `SiteAddContactTags`, `isSendWebDocket`) VALUES (p_SiteAddressID, p_Name, p_Email, p_Phone, p_Position, p_SiteAddContactTags, p_isSendWebDocket);
    SET p_Id = LAST_INSERT_ID();
  ELSE
    UPDATE `SiteAddressContact` t SET t.`SiteAddressID` = p_SiteAddressID, t.`Name` = p_Name, t.`Email` = p_Email, t.`Phone` = p_Phone, t.`Position` = p_Position, t.`SiteAddContactTags` = p_SiteAddContactTags, t.`isSendWebDocket` = p_isSendWebDocket WHERE t.`id` = p_Id;
  END IF;
  SELECT p_Id AS ID;
END//

CREATE OR REPLACE PROCEDURE `Save_SiteAddressExtra`(IN p_SiteAddressID BIGINT, IN p_StartWorkingHour DATETIME, IN p_EndWorkingHour DATETIME, IN p_OvertimeRate DECIMAL(19,4), IN p_StandDown DECIMAL(19,4), IN p_LAHA DECIMAL(19,4), IN p_Minimum130T DECIMAL(19,4), IN p_TraficControlHandlingFeePercent DECIMAL(19,4), IN p_SiteAllowance DECIMAL(19,4), IN p_CrewTravel DECIMAL(19,4), IN p_Notes VARCHAR(255), IN p_Id BIGINT)
BEGIN
  IF IFNULL(p_Id, 0) <= 0 THEN
    INSERT INTO `SiteAddressExtra` (`SiteAddressID`, `StartWorkingHour`, `EndWorkingHour`, `OvertimeRate`, `StandDown`, `LAHA`, `Minimum130T`, `TraficControlHandlingFeePercent`, `SiteAllowance`, `CrewTravel`, `Notes`) VALUES (p_SiteAddressID, p_StartWorkingHour, p_EndWorkingHour, p_OvertimeRate, p_StandDown, p_LAHA, p_Minimum130T, p_TraficControlHandlingFeePercent, p_SiteAllowance, p_CrewTravel, p_Notes);
    SET p_Id = LAST_INSERT_ID();
  ELSE
    UPDATE `SiteAddressExtra` t SET t.`SiteAddressID` = p_SiteAddressID, t.`StartWorkingHour` = p_StartWorkingHour, t.`EndWorkingHour` = p_EndWorkingHour, t.`OvertimeRate` = p_OvertimeRate, t.`StandDown` = p_StandDown, t.`LAHA` = p_LAHA, t.`Minimum130T` = p_Minimum130T, t.`TraficControlHandlingFeePercent` = p_TraficControlHandlingFeePercent, t.`SiteAllowance` = p_SiteAllowance, t.`CrewTravel` = p_CrewTravel, t.`Notes` = p_Notes WHERE t.`Id` = p_Id;
  END IF;
  SELECT p_Id AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_Supplier`(IN p_SupplierID INT, IN p_Active BOOLEAN, IN p_SupplierTypeID INT, IN p_IsIndividual BOOLEAN, IN p_Name VARCHAR(255), IN p_LastName VARCHAR(255), IN p_FirstName VARCHAR(255), IN p_Address VARCHAR(255), IN p_Suburb VARCHAR(50), IN p_State INT, IN p_Country INT, IN p_PostCode VARCHAR(6), IN p_SMSMobile VARCHAR(20), IN p_Phone VARCHAR(20), IN p_Fax VARCHAR(20), IN p_Email VARCHAR(150), IN p_WebAddress VARCHAR(150), IN p_ContactName VARCHAR(50), IN p_ContactNumber VARCHAR(50), IN p_userId BIGINT, IN p_City LONGTEXT)
BEGIN
  IF IFNULL(p_SupplierID, 0) <= 0 THEN
    INSERT INTO `Supplier` (`Active`, `SupplierTypeID`, `IsIndividual`, `Name`, `LastName`, `FirstName`, `Address`, `Suburb`, `State`, `Country`, `PostCode`, `SMSMobile`, `Phone`, `Fax`, `Email`, `WebAddress`, `ContactName`, `ContactNumber`, `City`, `CreatedBy`, `UpdatedBy`, `DateCreated`, `DateModified`) VALUES (p_Active, p_SupplierTypeID, p_IsIndividual, p_Name, p_LastName, p_FirstName, p_Address, p_Suburb, p_State, p_Country, p_PostCode, p_SMSMobile, p_Phone, p_Fax, p_Email, p_WebAddress, p_ContactName, p_ContactNumber, p_City, p_userId, p_userId, NOW(), NOW());
    SET p_SupplierID = LAST_INSERT_ID();
  ELSE
    UPDATE `Supplier` t SET t.`Active` = p_Active, t.`SupplierTypeID` = p_SupplierTypeID, t.`IsIndividual` = p_IsIndividual, t.`Name` = p_Name, t.`LastName` = p_LastName, t.`FirstName` = p_FirstName, t.`Address` = p_Address, t.`Suburb` = p_Suburb, t.`State` = p_State, t.`Country` = p_Country, t.`PostCode` = p_PostCode, t.`SMSMobile` = p_SMSMobile, t.`Phone` = p_Phone, t.`Fax` = p_Fax, t.`Email` = p_Email, t.`WebAddress` = p_WebAddress, t.`ContactName` = p_ContactName, t.`ContactNumber` = p_ContactNumber, t.`City` = p_City, t.`UpdatedBy` = p_userId, t.`DateModified` = NOW() WHERE t.`SupplierID` = p_SupplierID;
  END IF;
  SELECT p_SupplierID AS ID;
END//

CREATE OR REPLACE PROCEDURE `save_SupplierType`(IN p_SupplierTypeID BIGINT, IN p_TypeName VARCHAR(100), IN p_userId INT)
BEGIN
  IF IFNULL(p_SupplierTypeID, 0) <= 0 THEN
    INSERT INTO `SupplierType` (`TypeName`) VALUES (p_TypeName);
    SET p_SupplierTypeID = LAST_INSERT_ID();
  ELSE
    UPDATE `SupplierType` t SET t.`TypeName` = p_TypeName WHERE t.`SupplierTypeID` = p_SupplierTypeID;
  END IF;
  SELECT p_SupplierTypeID AS ID;
END//

CREATE OR REPLACE PROCEDURE `SiteAddress_Delete`(IN p_SiteAddressID INT)
BEGIN
  DELETE FROM `SiteAddress` WHERE `SiteAddressID` = p_SiteAddressID;
END//

CREATE OR REPLACE PROCEDURE `SiteAddress_Insert`(IN p_Name VARCHAR(100), IN p_CustomerID INT, IN p_IsLot BOOLEAN, IN p_StreetNum VARCHAR(15), IN p_StreetName VARCHAR(255), IN p_StreetType VARCHAR(15), IN p_Suburb VARCHAR(100), IN p_State INT, IN p_UBDRef VARCHAR(10), IN p_SiteNotes VARCHAR(1000), IN p_AutoAdd BOOLEAN, INOUT p_SiteAddressID INT, IN p_PostalCode LONGTEXT, IN p_CornerStreetType VARCHAR(15), IN p_hasCorner BOOLEAN, IN p_CornerStreetName VARCHAR(255), IN p_SiteJobNumber VARCHAR(50), IN p_EstimatedTravelTime DECIMAL(19,4), IN p_EX_StartWorkingHour DATETIME, IN p_EX_EndWorkingHour DATETIME, IN p_EX_OvertimeRate DECIMAL(19,4), IN p_EX_StandDown DECIMAL(19,4), IN p_EX_LAHA DECIMAL(19,4), IN p_EX_Minimum130T INT, IN p_EX_HandlingFeePercent DECIMAL(19,4), IN p_EX_SiteAllowance DECIMAL(19,4), IN p_EX_CrewTravel DECIMAL(19,4), IN p_EX_Notes VARCHAR(255), IN p_EX_PriceListId INT, IN p_EX_ContractualTravelTime DECIMAL(19,4), IN p_EX_LunchDefault INT, IN p_EX_LunchIncluded BOOLEAN, IN p_EX_ApplyTolls BOOLEAN, IN p_EX_TollRate DECIMAL(19,4), IN p_EX_MeetingRate DECIMAL(19,4), IN p_EX_isIncludeLAHA BOOLEAN, IN p_S_isArchive BOOLEAN, IN p_WorkingDays SMALLINT, IN p_StandDownNonWorkingDays BOOLEAN, IN p_EX_ChargeFuelLevy BOOLEAN, IN p_EX_SiteAllowanceNoCharge BOOLEAN, IN p_AssetAlwaysAvailable BOOLEAN, IN p_EX_ContractualMinHire DECIMAL(19,4), IN p_ChargeMealAllowance BOOLEAN)
BEGIN
  INSERT INTO `SiteAddress` (`Name`, `CustomerID`, `IsLot`, `StreetNum`, `StreetName`, `StreetType`, `Suburb`, `State`, `UBDRef`, `SiteNotes`, `AutoAdd`, `PostalCode`, `CornerStreetType`, `hasCorner`, `CornerStreetName`, `SiteJobNumber`, `EstimatedTravelTime`, `EX_StartWorkingHour`, `EX_EndWorkingHour`, `EX_OvertimeRate`, `EX_StandDown`, `EX_LAHA`, `EX_Minimum130T`, `EX_HandlingFeePercent`, `EX_SiteAllowance`, `EX_CrewTravel`, `EX_Notes`, `EX_PriceListId`, `EX_ContractualTravelTime`, `EX_LunchDefault`, `EX_LunchIncluded`, `EX_ApplyTolls`, `EX_TollRate`, `EX_MeetingRate`, `EX_isIncludeLAHA`, `S_isArchive`, `WorkingDays`, `StandDownNonWorkingDays`, `EX_ChargeFuelLevy`, `EX_SiteAllowanceNoCharge`, `AssetAlwaysAvailable`, `EX_ContractualMinHire`, `ChargeMealAllowance`) VALUES (p_Name, p_CustomerID, p_IsLot, p_StreetNum, p_StreetName, p_StreetType, p_Suburb, p_State, p_UBDRef, p_SiteNotes, p_AutoAdd, p_PostalCode, p_CornerStreetType, p_hasCorner, p_CornerStreetName, p_SiteJobNumber, p_EstimatedTravelTime, p_EX_StartWorkingHour, p_EX_EndWorkingHour, p_EX_OvertimeRate, p_EX_StandDown, p_EX_LAHA, p_EX_Minimum130T, p_EX_HandlingFeePercent, p_EX_SiteAllowance, p_EX_CrewTravel, p_EX_Notes, p_EX_PriceListId, p_EX_ContractualTravelTime, p_EX_LunchDefault, p_EX_LunchIncluded, p_EX_ApplyTolls, p_EX_TollRate, p_EX_MeetingRate, p_EX_isIncludeLAHA, p_S_isArchive, p_WorkingDays, p_StandDownNonWorkingDays, p_EX_ChargeFuelLevy, p_EX_SiteAllowanceNoCharge, p_AssetAlwaysAvailable, p_EX_ContractualMinHire, p_ChargeMealAllowance);
  SET p_SiteAddressID = LAST_INSERT_ID();
END//

CREATE OR REPLACE PROCEDURE `SiteAddress_Select`(IN p_SiteAddressID INT)
BEGIN
  SELECT t.* FROM `SiteAddress` t WHERE t.`SiteAddressID` = p_SiteAddressID;
END//

CREATE OR REPLACE PROCEDURE `SiteAddress_SelectAll`()
BEGIN
  SELECT t.* FROM `SiteAddress` t;
END//

CREATE OR REPLACE PROCEDURE `SiteAddress_Update`(IN p_SiteAddressID INT, IN p_Name VARCHAR(100), IN p_CustomerID INT, IN p_IsLot BOOLEAN, IN p_StreetNum VARCHAR(15), IN p_StreetName VARCHAR(255), IN p_StreetType VARCHAR(15), IN p_Suburb VARCHAR(100), IN p_State INT, IN p_UBDRef VARCHAR(10), IN p_SiteNotes VARCHAR(1000), IN p_AutoAdd BOOLEAN, IN p_PostalCode LONGTEXT, IN p_CornerStreetType VARCHAR(15), IN p_hasCorner BOOLEAN, IN p_CornerStreetName VARCHAR(255), IN p_SiteJobNumber VARCHAR(50), IN p_EstimatedTravelTime DECIMAL(19,4), IN p_EX_StartWorkingHour DATETIME, IN p_EX_EndWorkingHour DATETIME, IN p_EX_OvertimeRate DECIMAL(19,4), IN p_EX_StandDown DECIMAL(19,4), IN p_EX_LAHA DECIMAL(19,4), IN p_EX_Minimum130T INT, IN p_EX_HandlingFeePercent DECIMAL(19,4), IN p_EX_SiteAllowance DECIMAL(19,4), IN p_EX_CrewTravel DECIMAL(19,4), IN p_EX_Notes VARCHAR(255), IN p_EX_PriceListId BIGINT, IN p_EX_ContractualTravelTime DECIMAL(19,4), IN p_EX_LunchDefault INT, IN p_EX_LunchIncluded BOOLEAN, IN p_EX_ApplyTolls BOOLEAN, IN p_EX_TollRate DECIMAL(19,4), IN p_EX_MeetingRate DECIMAL(19,4), IN p_EX_isIncludeLAHA BOOLEAN, IN p_S_isArchive BOOLEAN, IN p_WorkingDays SMALLINT, IN p_StandDownNonWorkingDays BOOLEAN, IN p_EX_ChargeFuelLevy BOOLEAN, IN p_EX_SiteAllowanceNoCharge BOOLEAN, IN p_AssetAlwaysAvailable BOOLEAN, IN p_EX_ContractualMinHire DECIMAL(19,4), IN p_ChargeMealAllowance BOOLEAN)
BEGIN
  UPDATE `SiteAddress` t SET t.`Name` = p_Name, t.`CustomerID` = p_CustomerID, t.`IsLot` = p_IsLot, t.`StreetNum` = p_StreetNum, t.`StreetName` = p_StreetName, t.`StreetType` = p_StreetType, t.`Suburb` = p_Suburb, t.`State` = p_State, t.`UBDRef` = p_UBDRef, t.`SiteNotes` = p_SiteNotes, t.`AutoAdd` = p_AutoAdd, t.`PostalCode` = p_PostalCode, t.`CornerStreetType` = p_CornerStreetType, t.`hasCorner` = p_hasCorner, t.`CornerStreetName` = p_CornerStreetName, t.`SiteJobNumber` = p_SiteJobNumber, t.`EstimatedTravelTime` = p_EstimatedTravelTime, t.`EX_StartWorkingHour` = p_EX_StartWorkingHour, t.`EX_EndWorkingHour` = p_EX_EndWorkingHour, t.`EX_OvertimeRate` = p_EX_OvertimeRate, t.`EX_StandDown` = p_EX_StandDown, t.`EX_LAHA` = p_EX_LAHA, t.`EX_Minimum130T` = p_EX_Minimum130T, t.`EX_HandlingFeePercent` = p_EX_HandlingFeePercent, t.`EX_SiteAllowance` = p_EX_SiteAllowance, t.`EX_CrewTravel` = p_EX_CrewTravel, t.`EX_Notes` = p_EX_Notes, t.`EX_PriceListId` = p_EX_PriceListId, t.`EX_ContractualTravelTime` = p_EX_ContractualTravelTime, t.`EX_LunchDefault` = p_EX_LunchDefault, t.`EX_LunchIncluded` = p_EX_LunchIncluded, t.`EX_ApplyTolls` = p_EX_ApplyTolls, t.`EX_TollRate` = p_EX_TollRate, t.`EX_MeetingRate` = p_EX_MeetingRate, t.`EX_isIncludeLAHA` = p_EX_isIncludeLAHA, t.`S_isArchive` = p_S_isArchive, t.`WorkingDays` = p_WorkingDays, t.`StandDownNonWorkingDays` = p_StandDownNonWorkingDays, t.`EX_ChargeFuelLevy` = p_EX_ChargeFuelLevy, t.`EX_SiteAllowanceNoCharge` = p_EX_SiteAllowanceNoCharge, t.`AssetAlwaysAvailable` = p_AssetAlwaysAvailable, t.`EX_ContractualMinHire` = p_EX_ContractualMinHire, t.`ChargeMealAllowance` = p_ChargeMealAllowance WHERE t.`SiteAddressID` = p_SiteAddressID;
END//

CREATE OR REPLACE PROCEDURE `Supplier_Select`(IN p_SupplierID INT)
BEGIN
  SELECT t.* FROM `Supplier` t WHERE t.`SupplierID` = p_SupplierID;
END//

DELIMITER ;

-- Area F, the procedures written from their callers (Lib/DAL/Supplier.vb, Lib/DAL/SupplierContact.vb,
-- Lib/Labourer.vb, Lib/DAL/SiteAddress.vb, Lib/DAL/SiteAddressContact.vb, Lib/DAL/PortfolioTypeExtended.vb
-- and the forms that use them). Labourers are the operators (contacts) of a supplier.
DELIMITER //

CREATE OR REPLACE PROCEDURE `CSP__Supplier_SelectAll_WithDetails`(IN p_Id INT)
BEGIN
  SELECT s.*, t.TypeName AS SupplierTypeName, st.StateName, st.StateCode, c.CountryName
  FROM Supplier s LEFT JOIN SupplierType t ON t.SupplierTypeID = s.SupplierTypeID LEFT JOIN State st ON st.StateID = s.State LEFT JOIN Country c ON c.CountryID = s.Country
  WHERE IFNULL(p_Id, 0) <= 0 OR s.SupplierID = p_Id ORDER BY s.Name;
END//

CREATE OR REPLACE PROCEDURE `CSP__Supplier_SelectAll_ByInventoryItemID`(IN p_InventoryItemID INT)
BEGIN
  SELECT s.* FROM Supplier s WHERE EXISTS (SELECT 1 FROM InventoryItemSupplier x WHERE x.SupplierID = s.SupplierID AND x.InventoryItemID = p_InventoryItemID) ORDER BY s.Name;
END//

CREATE OR REPLACE PROCEDURE `PortfolioType_SelectAllWithCountOperators`()
BEGIN
  SELECT t.*, (SELECT COUNT(DISTINCT p.LabourerID) FROM OperatorPortfolio p WHERE p.PortfolioTypeID = t.PortfolioTypeID) AS NoOfOperators
  FROM PortfolioType t ORDER BY t.DisplayOrder, t.TypeName;
END//

-- Labourer rows with their labour type (Type) and supplier (Supplier).
CREATE OR REPLACE PROCEDURE `ProcLabourer`(IN p_Id BIGINT, IN p_mode VARCHAR(50), IN p_typeId BIGINT, IN p_SupplierId BIGINT, IN p_Ids LONGTEXT)
BEGIN
  IF p_mode = 'getByID' THEN
    SELECT l.* FROM Labourer l WHERE l.LabourerID = p_Id;
  ELSEIF p_mode = 'SEARCH' THEN
    SELECT l.LabourerID, l.SupplierID, l.LabourTypeID, l.Name, lt.Description AS Type, s.Name AS Supplier, l.ContactPhone, l.Email
    FROM Labourer l LEFT JOIN LabourType lt ON lt.LabourTypeID = l.LabourTypeID LEFT JOIN Supplier s ON s.SupplierID = l.SupplierID
    WHERE IFNULL(p_typeId, 0) = 0 OR l.LabourTypeID = p_typeId ORDER BY l.Name;
  ELSEIF p_mode = 'email' THEN
    -- A supplier's operators; those in @Ids come ticked.
    SELECT l.LabourerID, l.Name, l.ContactPhone, l.Email, to_bit(FIND_IN_SET(l.LabourerID, REPLACE(IFNULL(p_Ids, ''), ' ', '')) > 0) AS chk
    FROM Labourer l WHERE l.SupplierID = p_SupplierId ORDER BY l.Name;
  ELSEIF p_mode = 'delete' THEN
    DELETE FROM OperatorPortfolioUser WHERE OperatorPortfolioID IN (SELECT p.OperatorPortfolioID FROM OperatorPortfolio p WHERE p.LabourerID = p_Id);
    DELETE FROM OperatorPortfolio WHERE LabourerID = p_Id;
    DELETE FROM PMLabour WHERE LabourerID = p_Id;
    UPDATE Job j SET j.LeadMechanicId = NULL WHERE j.LeadMechanicId = p_Id;
    DELETE FROM Labourer WHERE LabourerID = p_Id;
  END IF;
END//

CREATE OR REPLACE PROCEDURE `spSearchLabourer`(IN p_SupplierID INT, IN p_SupplierTypeID INT)
BEGIN
  SELECT l.LabourerID, l.SupplierID, l.LabourTypeID, l.Name, l.ContactPhone, l.Email, s.Name AS SupplierName, s.SupplierTypeID, lt.Description AS Type
  FROM Labourer l LEFT JOIN Supplier s ON s.SupplierID = l.SupplierID LEFT JOIN LabourType lt ON lt.LabourTypeID = l.LabourTypeID
  WHERE (p_SupplierID IS NULL OR l.SupplierID = p_SupplierID) AND (p_SupplierTypeID IS NULL OR s.SupplierTypeID = p_SupplierTypeID) ORDER BY l.Name;
END//

-- The operators of a supplier (0: those of no supplier); @Id > 0: that operator only.
CREATE OR REPLACE PROCEDURE `spManageOperators`(IN p_SupplierID BIGINT, IN p_mode VARCHAR(50), IN p_Id INT)
BEGIN
  IF p_mode = 'Search' THEN
    SELECT l.LabourerID, l.SupplierID, l.LabourTypeID, l.Name, l.Name AS displayName, l.ContactPhone, l.Email, lt.Description AS Type
    FROM Labourer l LEFT JOIN LabourType lt ON lt.LabourTypeID = l.LabourTypeID
    WHERE IFNULL(l.SupplierID, 0) = IFNULL(p_SupplierID, 0) AND (IFNULL(p_Id, 0) = 0 OR l.LabourerID = p_Id) ORDER BY l.Name;
  END IF;
END//

CREATE OR REPLACE PROCEDURE `spSupplierContact`(IN p_Id INT, IN p_mode VARCHAR(50))
BEGIN
  IF p_mode = 'contacts_by_supplier' THEN
    SELECT l.LabourerID, l.SupplierID, l.Name, l.ContactPhone, l.Email FROM Labourer l WHERE l.SupplierID = p_Id ORDER BY l.Name;
  END IF;
END//

-- supplier_asset_types: the asset types of the supplier's assets; assets: the supplier's assets of
-- the chosen types (@id > 0: that asset only), without those out of service unless asked.
CREATE OR REPLACE PROCEDURE `spSupplierScreen`(IN p_SupplierID BIGINT, IN p_mode VARCHAR(50), IN p_id BIGINT, IN p_SelectedMachineIDs LONGTEXT, IN p_IncludeOutOfService BOOLEAN)
BEGIN
  IF p_mode = 'supplier_asset_types' THEN
    SELECT DISTINCT m.MachineID AS id, m.MachineName AS name, m.DisplayOrder FROM Machine m INNER JOIN Asset a ON a.MachineID = m.MachineID
    WHERE a.SupplierID = p_SupplierID ORDER BY m.DisplayOrder, m.MachineName;
  ELSEIF p_mode = 'assets' THEN
    SELECT a.IDAsset, a.MachineID, m.MachineName, a.AssetID, mk.MakeName, md.ModelName, a.`Year`, a.Archived, a.Rego, a.Serial, a.OutOfService, a.GPSIdentifier
    FROM Asset a LEFT JOIN Machine m ON m.MachineID = a.MachineID LEFT JOIN Make mk ON mk.MakeID = a.MakeID LEFT JOIN Model md ON md.ModelID = a.ModelID
    WHERE a.SupplierID = p_SupplierID AND (IFNULL(p_id, 0) = 0 OR a.IDAsset = p_id)
      AND (IFNULL(p_SelectedMachineIDs, '') = '' OR FIND_IN_SET(a.MachineID, REPLACE(p_SelectedMachineIDs, ' ', '')) > 0)
      AND (IFNULL(p_IncludeOutOfService, 0) = 1 OR IFNULL(a.OutOfService, 0) = 0)
    ORDER BY m.MachineName, a.AssetID;
  END IF;
END//

-- by_id and all_siteaddress_contact give the same columns (frmJob copies one onto the other).
CREATE OR REPLACE PROCEDURE `spSiteAddressContact`(IN p_ID BIGINT, IN p_mode VARCHAR(50))
BEGIN
  IF p_mode IN ('by_id', 'all_siteaddress_contact') THEN
    SELECT c.id, c.SiteAddressID, c.Name, c.Email, c.Phone, c.Position, c.SiteAddContactTags, c.isSendWebDocket,
      CONCAT(IFNULL(c.Name, ''), IF(IFNULL(c.Phone, '') = '', '', CONCAT(' (', c.Phone, ')'))) AS ContactNameWithPhone
    FROM SiteAddressContact c WHERE (p_mode = 'by_id' AND c.id = p_ID) OR (p_mode = 'all_siteaddress_contact' AND c.SiteAddressID = p_ID) ORDER BY c.Name;
  ELSEIF p_mode = 'delete' THEN
    UPDATE Job j SET j.SiteAddressContactId = NULL WHERE j.SiteAddressContactId = p_ID;
    DELETE FROM SiteAddressContact WHERE id = p_ID;
  END IF;
END//

-- Site addresses of a customer (0 or NULL: all); @mode 1 active, 2 archived, other all; @Id > 0
-- that site only; @SiteName a part of the name.
CREATE OR REPLACE PROCEDURE `SiteAddress_Select_ByCustomerID`(IN p_CustomerID INT, IN p_mode SMALLINT, IN p_Id INT, IN p_SiteName VARCHAR(255))
BEGIN
  SELECT sa.*, st.StateCode, to_bit(NOT IFNULL(sa.S_isArchive, 0)) AS Active, c.Name AS CustomerName
  FROM SiteAddress sa LEFT JOIN State st ON st.StateID = sa.State LEFT JOIN Supplier c ON c.SupplierID = sa.CustomerID
  WHERE (IFNULL(p_CustomerID, 0) = 0 OR sa.CustomerID = p_CustomerID) AND (IFNULL(p_Id, 0) = 0 OR sa.SiteAddressID = p_Id)
    AND (IFNULL(p_mode, 0) NOT IN (1, 2) OR (p_mode = 1 AND IFNULL(sa.S_isArchive, 0) = 0) OR (p_mode = 2 AND sa.S_isArchive = 1))
    AND (IFNULL(p_SiteName, '') = '' OR sa.Name LIKE CONCAT('%', p_SiteName, '%'))
  ORDER BY sa.Name;
END//

CREATE OR REPLACE PROCEDURE `SiteAddress_CanDelete`(IN p_SiteAddressID INT)
BEGIN
  SELECT to_bit(NOT EXISTS (SELECT 1 FROM Job j WHERE j.SiteAddressID = p_SiteAddressID)) AS candelete;
END//

-- The jobs not completed at the site take its address again.
CREATE OR REPLACE PROCEDURE `SiteAddress_UpdateBooking_Pickup_Delivery`(IN p_SiteAddressID BIGINT)
BEGIN
  UPDATE Job j INNER JOIN SiteAddress sa ON sa.SiteAddressID = j.SiteAddressID
  SET j.SiteJobNumber = sa.SiteJobNumber, j.IsLot = sa.IsLot, j.StreetNum = sa.StreetNum, j.StreetName = sa.StreetName, j.StreetType = sa.StreetType, j.Suburb = sa.Suburb,
    j.State = sa.State, j.hasCorner = sa.hasCorner, j.CornerStreetName = sa.CornerStreetName, j.CornerStreetType = sa.CornerStreetType, j.PostalCode = sa.PostalCode
  WHERE j.SiteAddressID = p_SiteAddressID AND IFNULL(j.JobStatusID, 0) <> 1;
END//

DELIMITER ;
