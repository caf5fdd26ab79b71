-- Attachments and GPS (written from their callers): the SharePoint location of part 001
-- (FileLocations.Sharepoint: one row per database) and the GPS providers the settings page lists
-- (GPSProvider.getGPSProviderByID reads the names; AldatecMain takes 1 Navman, 2 Track365, 3 DataInTrans).
CREATE TABLE IF NOT EXISTS `SharepointSetting` (
  `SiteName` VARCHAR(255) NULL,
  `Folder` VARCHAR(255) NULL,
  `RefreshToken` LONGTEXT NULL,
  `SiteID` VARCHAR(255) NULL
);
INSERT IGNORE INTO `GPSProvider` (`GPSProviderID`, `ProviderName`) VALUES (1, 'Navman Wireless'), (2, 'Track365'), (3, 'DataInTrans'), (4, 'FleetLocate AU'), (5, 'Eziway GPS');

DELIMITER //

CREATE OR REPLACE PROCEDURE `Sharepoint_Select`()
BEGIN
  SELECT t.* FROM `SharepointSetting` t LIMIT 1;
END//

CREATE OR REPLACE PROCEDURE `Sharepoint_Save`(IN p_SiteName VARCHAR(255), IN p_Folder VARCHAR(255), IN p_RefreshToken LONGTEXT, IN p_SiteID VARCHAR(255))
BEGIN
  DELETE FROM `SharepointSetting`;
  INSERT INTO `SharepointSetting` (`SiteName`, `Folder`, `RefreshToken`, `SiteID`) VALUES (p_SiteName, p_Folder, p_RefreshToken, p_SiteID);
END//

DELIMITER ;
