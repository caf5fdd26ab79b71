-- Mail, SMS and push (written from their callers): the log of sent messages that
-- BookingSMSExtended.saveSentResult writes and SearchSMSLog reads for the communication log, and
-- the mail server of the SMTP settings: the SMTP stand-in on this machine, without SSL or sign-in
-- (SMTPSetting.getSMTPSetting reads Port and the flags without a NULL check).
CREATE TABLE IF NOT EXISTS `BookingSMS` (
  `BookingSMSID` BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `JobID` BIGINT NULL,
  `LabourerID` BIGINT NULL,
  `SupplierID` BIGINT NULL,
  `SentTo` LONGTEXT NULL,
  `SentDate` DATETIME NULL,
  `Message` LONGTEXT NULL,
  `SMSSentStatus` LONGTEXT NULL,
  `MsgType` INT NULL,
  `SentBy` INT NULL
);

INSERT INTO SMTPSetting (ServerName, Port, `ssl`, isAuthenticated, BCCCustomer, BCCCustomerContact)
SELECT '127.0.0.1', 2525, '0', 0, 0, 0 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM SMTPSetting);
UPDATE SMTPSetting SET ServerName = '127.0.0.1', Port = 2525, `ssl` = '0', isAuthenticated = 0, BCCCustomer = 0, BCCCustomerContact = 0
WHERE IFNULL(ServerName, '') = '';
