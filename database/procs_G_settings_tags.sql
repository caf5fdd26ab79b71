-- Area G: settings, SMTP, tags and templates, attachments, payment types. Written from their
-- callers (Lib/DAL/AttachmentSize.vb, FileAttachment*.vb, PaymentType.vb, SMTPSetting.vb, TagUtils.vb,
-- BookingTagsTranslation.vb, Labels.vb). Parameters carry a p_ prefix in front of the name the code sends.
DELIMITER //

CREATE OR REPLACE PROCEDURE `AttachmentSize_Delete`(IN p_AttachmentSizeID INT, IN p_UpdateVer BINARY(8))
BEGIN
  DELETE FROM `AttachmentSize` WHERE `AttachmentSizeID` = p_AttachmentSizeID;
END//

CREATE OR REPLACE PROCEDURE `AttachmentSize_Insert`(IN p_AttachmentID INT, IN p_AttachmentSize VARCHAR(15), IN p_DateUpdated DATETIME, IN p_UpdatedBy INT, INOUT p_UpdateVer BINARY(8), INOUT p_AttachmentSizeID INT)
BEGIN
  INSERT INTO `AttachmentSize` (`AttachmentID`, `AttachmentSize`, `DateUpdated`, `UpdatedBy`) VALUES (p_AttachmentID, p_AttachmentSize, IFNULL(p_DateUpdated, NOW()), p_UpdatedBy);
  SET p_AttachmentSizeID = LAST_INSERT_ID();
  SELECT t.UpdateVer INTO p_UpdateVer FROM `AttachmentSize` t WHERE t.`AttachmentSizeID` = p_AttachmentSizeID;
END//

CREATE OR REPLACE PROCEDURE `AttachmentSize_Select`(IN p_AttachmentSizeID INT)
BEGIN
  SELECT t.* FROM `AttachmentSize` t WHERE t.`AttachmentSizeID` = p_AttachmentSizeID;
END//

CREATE OR REPLACE PROCEDURE `AttachmentSize_SelectAll`()
BEGIN
  SELECT t.* FROM `AttachmentSize` t;
END//

CREATE OR REPLACE PROCEDURE `AttachmentSize_SelectAll_ByAttachmentID`(IN p_AttachmentID INT)
BEGIN
  SELECT t.* FROM `AttachmentSize` t WHERE t.`AttachmentID` = p_AttachmentID;
END//

CREATE OR REPLACE PROCEDURE `AttachmentSize_Update`(IN p_AttachmentSizeID INT, IN p_AttachmentID INT, IN p_AttachmentSize VARCHAR(15), IN p_DateUpdated DATETIME, IN p_UpdatedBy INT, IN p_UpdateVer BINARY(8))
BEGIN
  UPDATE `AttachmentSize` t SET t.`AttachmentID` = p_AttachmentID, t.`AttachmentSize` = p_AttachmentSize, t.`DateUpdated` = IFNULL(p_DateUpdated, NOW()), t.`UpdatedBy` = p_UpdatedBy WHERE t.`AttachmentSizeID` = p_AttachmentSizeID;
END//

CREATE OR REPLACE PROCEDURE `FileAttachment_Delete`(IN p_FileAttachmentId INT, IN p_UpdateVer BINARY(8))
BEGIN
  DELETE FROM `FileAttachment` WHERE `FileAttachmentId` = p_FileAttachmentId;
END//

CREATE OR REPLACE PROCEDURE `FileAttachment_Insert`(IN p_SourceType INT, IN p_SourceId INT, IN p_Name VARCHAR(50), IN p_Description VARCHAR(500), IN p_FileData LONGBLOB, IN p_AttachDate DATETIME, IN p_UpdatedBy INT, INOUT p_UpdateVer BINARY(8), INOUT p_FileAttachmentId INT)
BEGIN
  INSERT INTO `FileAttachment` (`SourceType`, `SourceId`, `Name`, `Description`, `FileData`, `AttachDate`, `UpdatedBy`) VALUES (p_SourceType, p_SourceId, p_Name, p_Description, p_FileData, p_AttachDate, p_UpdatedBy);
  SET p_FileAttachmentId = LAST_INSERT_ID();
  SELECT t.UpdateVer INTO p_UpdateVer FROM `FileAttachment` t WHERE t.`FileAttachmentId` = p_FileAttachmentId;
END//

CREATE OR REPLACE PROCEDURE `FileAttachment_Select`(IN p_FileAttachmentId INT)
BEGIN
  SELECT t.* FROM `FileAttachment` t WHERE t.`FileAttachmentId` = p_FileAttachmentId;
END//

CREATE OR REPLACE PROCEDURE `FileAttachment_SelectAll`()
BEGIN
  SELECT t.* FROM `FileAttachment` t;
END//

CREATE OR REPLACE PROCEDURE `FileAttachment_SelectAll_BySourceTypeAndSourceID`(IN p_SourceType INT, IN p_SourceID INT)
BEGIN
  SELECT t.* FROM `FileAttachment` t WHERE t.`SourceType` = p_SourceType AND t.`SourceId` = p_SourceID;
END//

CREATE OR REPLACE PROCEDURE `FileAttachment_Update`(IN p_FileAttachmentId INT, IN p_SourceType INT, IN p_SourceId INT, IN p_Name VARCHAR(50), IN p_Description VARCHAR(500), IN p_FileData LONGBLOB, IN p_AttachDate DATETIME, IN p_UpdatedBy INT, IN p_UpdateVer BINARY(8))
BEGIN
  UPDATE `FileAttachment` t SET t.`SourceType` = p_SourceType, t.`SourceId` = p_SourceId, t.`Name` = p_Name, t.`Description` = p_Description, t.`FileData` = p_FileData, t.`AttachDate` = p_AttachDate, t.`UpdatedBy` = p_UpdatedBy WHERE t.`FileAttachmentId` = p_FileAttachmentId;
END//

CREATE OR REPLACE PROCEDURE `PaymentType_Insert`(IN p_PaymentName VARCHAR(50), IN p_LastUpdated DATETIME, IN p_UpdatedBy INT, INOUT p_UpdateVer BINARY(8), INOUT p_PaymentTypeID INT)
BEGIN
  INSERT INTO `PaymentType` (`PaymentName`, `LastUpdated`, `UpdatedBy`) VALUES (p_PaymentName, IFNULL(p_LastUpdated, NOW()), p_UpdatedBy);
  SET p_PaymentTypeID = LAST_INSERT_ID();
  SELECT t.UpdateVer INTO p_UpdateVer FROM `PaymentType` t WHERE t.`PaymentTypeID` = p_PaymentTypeID;
END//

CREATE OR REPLACE PROCEDURE `PaymentType_Select`(IN p_PaymentTypeID INT)
BEGIN
  SELECT t.* FROM `PaymentType` t WHERE t.`PaymentTypeID` = p_PaymentTypeID;
END//

CREATE OR REPLACE PROCEDURE `PaymentType_SelectAll`()
BEGIN
  SELECT t.* FROM `PaymentType` t;
END//

CREATE OR REPLACE PROCEDURE `PaymentType_Update`(IN p_PaymentTypeID INT, IN p_PaymentName VARCHAR(50), IN p_LastUpdated DATETIME, IN p_UpdatedBy INT, IN p_UpdateVer BINARY(8))
BEGIN
  UPDATE `PaymentType` t SET t.`PaymentName` = p_PaymentName, t.`LastUpdated` = IFNULL(p_LastUpdated, NOW()), t.`UpdatedBy` = p_UpdatedBy WHERE t.`PaymentTypeID` = p_PaymentTypeID;
END//

-- Labels of a portfolio item or an asset: one row per tag of the comma separated tag list.
CREATE OR REPLACE PROCEDURE `procTags`(IN p_mode VARCHAR(50), IN p_id BIGINT)
BEGIN
  DECLARE v_tags LONGTEXT;
  IF p_mode = 'PortfolioTags' THEN
    SELECT o.PortfolioTags INTO v_tags FROM OperatorPortfolio o WHERE o.OperatorPortfolioID = p_id;
  ELSEIF p_mode = 'AssetTags' THEN
    SELECT a.AssetTags INTO v_tags FROM Asset a WHERE a.IDAsset = p_id;
  END IF;
  SELECT DISTINCT TRIM(JSON_UNQUOTE(JSON_EXTRACT(CONCAT('["', REPLACE(REPLACE(IFNULL(v_tags, ''), '"', ''), ',', '","'), '"]'), CONCAT('$[', n.i, ']')))) AS Label
  FROM (SELECT seq AS i FROM seq_0_to_999) n
  WHERE n.i <= LENGTH(IFNULL(v_tags, '')) - LENGTH(REPLACE(IFNULL(v_tags, ''), ',', ''))
  HAVING Label <> '';
END//

CREATE OR REPLACE PROCEDURE `SMTPSetting_Save`(IN p_ServerName VARCHAR(255), IN p_Port INT, IN p_ssl INT, IN p_isAuthenticated BOOLEAN, IN p_BCCCustomer BOOLEAN, IN p_BCCCustomerContact BOOLEAN, IN p_SentFromUserId INT, IN p_SentFromDocketUserId INT, IN p_SentFromWHSUserId INT, IN p_InvoicingUserId INT, IN p_UseOAuth2 BOOLEAN, IN p_DefaultUserName VARCHAR(255), IN p_DefaultPassword VARCHAR(255))
BEGIN
  IF NOT EXISTS (SELECT 1 FROM SMTPSetting) THEN
    INSERT INTO SMTPSetting (Port) VALUES (p_Port);
  END IF;
  UPDATE SMTPSetting s SET s.ServerName = p_ServerName, s.Port = p_Port, s.`ssl` = p_ssl, s.isAuthenticated = p_isAuthenticated,
    s.BCCCustomer = p_BCCCustomer, s.BCCCustomerContact = p_BCCCustomerContact, s.SentFromUserId = p_SentFromUserId,
    s.SentFromDocketUserId = p_SentFromDocketUserId, s.SentFromWHSUserId = p_SentFromWHSUserId, s.InvoicingUserId = p_InvoicingUserId,
    s.UseOAuth2 = p_UseOAuth2, s.DefaultUserName = p_DefaultUserName, s.DefaultPassword = p_DefaultPassword;
END//

-- Template tags: each Translate_* mode returns one row whose column names are the tags it fills;
-- WorksheetTags lists them all; TABLE_TAGS the table tags spTagProcessing_Tables builds.
CREATE OR REPLACE PROCEDURE `spTagProcessing`(IN p_Id BIGINT, IN p_mode VARCHAR(50), IN p_userId INT)
BEGIN
  CASE p_mode
  WHEN 'Translate_System' THEN
    SELECT s.CompanyName, s.Address1 AS CompanyAddress1, s.Address2 AS CompanyAddress2, s.Phone AS CompanyPhone, s.Fax AS CompanyFax,
      s.Email AS CompanyEmail, s.URL AS CompanyURL, s.ABN AS CompanyABN, s.ACN AS CompanyACN, u.FullName AS UserFullName, u.Email AS UserEmail,
      DATE_FORMAT(NOW(), '%d/%m/%Y') AS Today
    FROM SystemSetting s LEFT JOIN `User` u ON u.UserID = p_userId LIMIT 1;
  WHEN 'Translate_Supplier' THEN
    SELECT sp.Name AS SupplierName, sp.Address AS SupplierAddress, sp.Suburb AS SupplierSuburb, sp.PostCode AS SupplierPostCode,
      sp.Phone AS SupplierPhone, sp.Fax AS SupplierFax, sp.Email AS SupplierEmail, sp.ContactName AS SupplierContactName, sp.SMSMobile AS SupplierMobile
    FROM (SELECT 1) d LEFT JOIN Supplier sp ON sp.SupplierID = p_Id;
  WHEN 'Translate_Job' THEN
    SELECT r.JobID, r.Reference AS JobReference, r.Description AS JobDescription, DATE_FORMAT(r.DTSDate, '%d/%m/%Y') AS JobDate,
      DATE_FORMAT(r.DTSTime, '%H:%i') AS JobTime, DATE_FORMAT(r.FinishDate, '%d/%m/%Y') AS JobFinishDate, r.StatusCode AS JobStatus,
      r.PriorityDescription AS JobPriority, r.TypeCode AS JobType, r.JobLocation, r.LeadMechanic, r.AddedByName AS JobAddedBy
    FROM (SELECT 1) d LEFT JOIN JobListRow r ON r.JobID = p_Id;
  WHEN 'Translate_Asset' THEN
    SELECT a.AssetID, a.Rego AS AssetRego, a.Serial AS AssetSerial, a.Description AS AssetDescription, m.MachineName AS AssetType,
      mk.MakeName AS AssetMake, md.ModelName AS AssetModel, a.Year AS AssetYear
    FROM (SELECT 1) d LEFT JOIN Asset a ON a.IDAsset = p_Id LEFT JOIN Machine m ON m.MachineID = a.MachineID
    LEFT JOIN Make mk ON mk.MakeID = a.MakeID LEFT JOIN Model md ON md.ModelID = a.ModelID;
  WHEN 'Translate_Operator' THEN
    SELECT l.Name AS OperatorName, l.ContactPhone AS OperatorPhone, l.Email AS OperatorEmail
    FROM (SELECT 1) d LEFT JOIN Labourer l ON l.LabourerID = p_Id;
  WHEN 'Translate_Others' THEN
    SELECT sa.Name AS SiteName, sa.SiteJobNumber, CONCAT_WS(' ', j.StreetNum, j.StreetName, j.StreetType) AS JobStreet, j.Suburb AS JobSuburb, j.PostalCode AS JobPostalCode
    FROM (SELECT 1) d LEFT JOIN Job j ON j.JobID = p_Id LEFT JOIN SiteAddress sa ON sa.SiteAddressID = j.SiteAddressID;
  WHEN 'WorksheetTags' THEN
    SELECT CONCAT('CompanyName,CompanyAddress1,CompanyAddress2,CompanyPhone,CompanyFax,CompanyEmail,CompanyURL,CompanyABN,CompanyACN,UserFullName,UserEmail,Today,',
      'SupplierName,SupplierAddress,SupplierSuburb,SupplierPostCode,SupplierPhone,SupplierFax,SupplierEmail,SupplierContactName,SupplierMobile,',
      'JobID,JobReference,JobDescription,JobDate,JobTime,JobFinishDate,JobStatus,JobPriority,JobType,JobLocation,LeadMechanic,JobAddedBy,',
      'AssetID,AssetRego,AssetSerial,AssetDescription,AssetType,AssetMake,AssetModel,AssetYear,OperatorName,OperatorPhone,OperatorEmail,',
      'SiteName,SiteJobNumber,JobStreet,JobSuburb,JobPostalCode,JobInstructions') AS tags;
  WHEN 'TABLE_TAGS' THEN
    SELECT 'JobInstructions' AS tags;
  END CASE;
END//

-- A table tag: (0) the table's layout, (1) one row per column, (2) the rows, for job @Id.
CREATE OR REPLACE PROCEDURE `spTagProcessing_Tables`(IN p_Id INT, IN p_mode VARCHAR(50))
BEGIN
  IF p_mode = 'JobInstructions' THEN
    SELECT 2 AS NumberOfColumn, to_bit(1) AS isFormatTableBorder, to_bit(1) AS Bottom, to_bit(1) AS `Left`, to_bit(1) AS `Right`, to_bit(1) AS `Top`,
      to_bit(1) AS InsideHorizontalBorder, to_bit(1) AS InsideVerticalBorder, 1 AS LineThicknes;
    SELECT 'Seq' AS DisplayName, to_bit(1) AS isBold, to_bit(0) AS isItalic, to_bit(0) AS isHTML, 0 AS imgWidth, 0 AS imgHeight
    UNION ALL SELECT 'Instruction', to_bit(1), to_bit(0), to_bit(0), 0, 0;
    SELECT ji.SeqNo AS Seq, ji.Description AS Instruction FROM JobInstruction ji WHERE ji.JobID = p_Id ORDER BY ji.SeqNo, ji.JobInstructionID;
  END IF;
END//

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
