-- Fixes for area A (users, security) and the SMTP settings of area G, loaded after the others.

-- The function areas the security lists check (ctrSecurityUser "SecurityUser", ctrSecurityGroup and
-- frmSecurityGroup "SecurityGroup"), with View, Add, Edit and Delete available. Fixed ids after
-- those of seed.sql, which is loaded later and inserts its own ids.
INSERT IGNORE INTO Sec_FunctionAreas (id, Name, AvailablePermissionBits) VALUES
  (55, 'SecurityUser', 15),
  (56, 'SecurityGroup', 15);

-- Save_Sec_Group: Security.SaveGroup sends isEnable as an Int32 (True = -1); a bit takes any
-- non-zero value as 1, which the enabled-group checks of NewSecurityProc compare with.
DELIMITER //
CREATE OR REPLACE PROCEDURE `Save_Sec_Group`(INOUT p_Id INT, IN p_Name VARCHAR(255), IN p_isEnable INT, IN p_userID INT)
BEGIN
  IF IFNULL(p_Id, 0) <= 0 THEN
    INSERT INTO Sec_Group (Name, isEnable) VALUES (p_Name, IFNULL(p_isEnable, 0) <> 0);
    SET p_Id = LAST_INSERT_ID();
  ELSE
    UPDATE Sec_Group g SET g.Name = p_Name, g.isEnable = IFNULL(p_isEnable, 0) <> 0 WHERE g.Id = p_Id;
  END IF;
END//
DELIMITER ;

-- SMTPSetting: the code writes and reads these as bit (SMTPSetting.Save, getSMTPSetting), and the
-- OAuth2 tenant and client ids as text.
ALTER TABLE SMTPSetting
  MODIFY `BCCCustomer` BOOLEAN NULL DEFAULT 0,
  MODIFY `BCCCustomerContact` BOOLEAN NULL DEFAULT 0,
  MODIFY `UseOAuth2` BOOLEAN NULL DEFAULT 0,
  MODIFY `tenantID` VARCHAR(255) NULL,
  MODIFY `clientId` VARCHAR(255) NULL;

-- The location settings page lists the countries and their states and fails on an empty list;
-- Country.vb makes Australia the default when none is, so it is the one country given.
INSERT INTO Country (CountryName, isDefault) SELECT 'Australia', 1 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM Country);
INSERT INTO State (StateName, StateCode, CountryID, DefaultSelect)
SELECT s.StateName, s.StateCode, c.CountryID, 0 FROM Country c
CROSS JOIN (SELECT 'New South Wales' AS StateName, 'NSW' AS StateCode UNION ALL SELECT 'Victoria', 'VIC'
  UNION ALL SELECT 'Queensland', 'QLD' UNION ALL SELECT 'South Australia', 'SA' UNION ALL SELECT 'Western Australia', 'WA'
  UNION ALL SELECT 'Tasmania', 'TAS' UNION ALL SELECT 'Northern Territory', 'NT' UNION ALL SELECT 'Australian Capital Territory', 'ACT') s
WHERE c.CountryName = 'Australia' AND NOT EXISTS (SELECT 1 FROM State t WHERE t.CountryID = c.CountryID);
