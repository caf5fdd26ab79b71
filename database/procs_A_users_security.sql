-- Area A: users, security, user settings and saved views. Written from their callers
-- (Lib/User.vb, Lib/DAL/UserExtended.vb, Lib/NewSecurity/Security.vb, Lib/UserSetting.vb,
-- Lib/UserView.vb, Lib/UserViewExtended.vb). Parameters carry a p_ prefix in front of the name the
-- code sends (@UserID -> p_UserID); the client side matches them by name and passes NULL for
-- those not given.
DELIMITER //

-- Login: the row of the user whose name and password match (compared without regard to case, as
-- SQL Server's default collation does); no row = login refused.
CREATE OR REPLACE PROCEDURE `User_Select_By_UsernameAndPassword`(IN p_UserName VARCHAR(100), IN p_Password VARCHAR(100))
BEGIN
  SELECT u.* FROM `User` u WHERE u.UserName = p_UserName AND u.Password = p_Password;
END//

CREATE OR REPLACE PROCEDURE `CSP__User_Select_By_UsernameAndPassword`(IN p_Username VARCHAR(100), IN p_Password VARCHAR(100))
BEGIN
  CALL User_Select_By_UsernameAndPassword(p_Username, p_Password);
END//

-- The security permissions a new user starts with: those of the first user of the same kind.
CREATE OR REPLACE PROCEDURE `User_SelectDefaultSecurityPermissions`(IN p_isAdmin BOOLEAN)
BEGIN
  SELECT u.* FROM `User` u WHERE u.IsAdministrator = IFNULL(p_isAdmin, 0) ORDER BY u.UserID LIMIT 1;
END//

CREATE OR REPLACE PROCEDURE `CSP__User_SelectDefaultSecurityPermissions`(IN p_isAdmin BOOLEAN)
BEGIN
  CALL User_SelectDefaultSecurityPermissions(p_isAdmin);
END//

CREATE OR REPLACE PROCEDURE `User_Select`(IN p_UserID INT)
BEGIN
  SELECT u.* FROM `User` u WHERE u.UserID = p_UserID;
END//

CREATE OR REPLACE PROCEDURE `User_SelectAll`()
BEGIN
  SELECT u.* FROM `User` u ORDER BY u.UserName;
END//

CREATE OR REPLACE PROCEDURE `User_Insert`(IN p_UserName VARCHAR(100), IN p_Password VARCHAR(100), IN p_FullName VARCHAR(100), IN p_Email VARCHAR(150), IN p_Mobile VARCHAR(15), IN p_AccountLocked BOOLEAN, IN p_IsAdministrator BOOLEAN, IN p_LastUpdated DATETIME, IN p_UpdatedBy INT, INOUT p_UpdateVer BINARY(8), INOUT p_UserID INT, IN p_SecurityPermissions LONGTEXT, IN p_Position LONGTEXT, IN p_Extension LONGTEXT, IN p_Prefix LONGTEXT)
BEGIN
  INSERT INTO `User` (UserName, Password, FullName, Email, Mobile, AccountLocked, IsAdministrator, LastUpdated, UpdatedBy, SecurityPermissions, Position, Extension, Prefix)
  VALUES (p_UserName, p_Password, p_FullName, p_Email, p_Mobile, IFNULL(p_AccountLocked, 0), IFNULL(p_IsAdministrator, 0), IFNULL(p_LastUpdated, NOW()), p_UpdatedBy, p_SecurityPermissions, p_Position, p_Extension, p_Prefix);
  SET p_UserID = LAST_INSERT_ID();
  SELECT u.UpdateVer INTO p_UpdateVer FROM `User` u WHERE u.UserID = p_UserID;
END//

CREATE OR REPLACE PROCEDURE `User_Update`(IN p_UserID INT, IN p_UserName VARCHAR(100), IN p_Password VARCHAR(100), IN p_FullName VARCHAR(100), IN p_Email VARCHAR(150), IN p_Mobile VARCHAR(15), IN p_AccountLocked BOOLEAN, IN p_IsAdministrator BOOLEAN, IN p_LastUpdated DATETIME, IN p_UpdatedBy INT, IN p_UpdateVer BINARY(8), IN p_SecurityPermissions LONGTEXT, IN p_Position LONGTEXT, IN p_Extension LONGTEXT, IN p_Prefix LONGTEXT)
BEGIN
  UPDATE `User` u SET u.UserName = p_UserName, u.Password = p_Password, u.FullName = p_FullName, u.Email = p_Email,
    u.Mobile = p_Mobile, u.AccountLocked = IFNULL(p_AccountLocked, 0), u.IsAdministrator = IFNULL(p_IsAdministrator, 0),
    u.LastUpdated = IFNULL(p_LastUpdated, NOW()), u.UpdatedBy = p_UpdatedBy, u.SecurityPermissions = p_SecurityPermissions,
    u.Position = p_Position, u.Extension = p_Extension, u.Prefix = p_Prefix
  WHERE u.UserID = p_UserID;
END//

CREATE OR REPLACE PROCEDURE `save_User`(IN p_UserID BIGINT, IN p_UserName VARCHAR(100), IN p_Password VARCHAR(100), IN p_FullName VARCHAR(100), IN p_Email VARCHAR(150), IN p_Mobile VARCHAR(15), IN p_AccountLocked BOOLEAN, IN p_IsAdministrator BOOLEAN, IN p_SecurityPermissions LONGTEXT, IN p_updateUser BIGINT)
BEGIN
  IF IFNULL(p_UserID, 0) <= 0 THEN
    INSERT INTO `User` (UserName, Password, FullName, Email, Mobile, AccountLocked, IsAdministrator, SecurityPermissions, LastUpdated, UpdatedBy)
    VALUES (p_UserName, p_Password, p_FullName, p_Email, p_Mobile, IFNULL(p_AccountLocked, 0), IFNULL(p_IsAdministrator, 0), p_SecurityPermissions, NOW(), p_updateUser);
    SET p_UserID = LAST_INSERT_ID();
  ELSE
    UPDATE `User` u SET u.UserName = p_UserName, u.Password = p_Password, u.FullName = p_FullName, u.Email = p_Email, u.Mobile = p_Mobile,
      u.AccountLocked = IFNULL(p_AccountLocked, 0), u.IsAdministrator = IFNULL(p_IsAdministrator, 0), u.SecurityPermissions = p_SecurityPermissions,
      u.LastUpdated = NOW(), u.UpdatedBy = p_updateUser
    WHERE u.UserID = p_UserID;
  END IF;
  SELECT p_UserID AS ID;
END//

CREATE OR REPLACE PROCEDURE `User_Delete`(IN p_UserID INT)
BEGIN
  DELETE FROM Sec_UserGroup WHERE UserID = p_UserID;
  DELETE FROM UserSetting WHERE UserID = p_UserID;
  DELETE FROM UserView WHERE UserID = p_UserID;
  DELETE FROM `User` WHERE UserID = p_UserID;
END//

-- Security: groups of users, each with a permission mask per function area; a user's mask for a
-- function area is the OR of his groups' masks (enabled groups only).
CREATE OR REPLACE PROCEDURE `NewSecurityProc`(IN p_UserID BIGINT, IN p_Mode VARCHAR(100), IN p_FilterMode SMALLINT, IN p_id BIGINT, IN p_FunctionName VARCHAR(255), IN p_PermissionCode VARCHAR(255), IN p_NewGroupName VARCHAR(255))
BEGIN
  DECLARE v_new BIGINT;
  CASE p_Mode
  WHEN 'can_delete' THEN
    IF EXISTS (SELECT 1 FROM Job j WHERE j.AddedBy = p_UserID OR j.UpdatedBy = p_UserID OR j.AssignedTo = p_UserID OR j.AssignedBy = p_UserID)
       OR EXISTS (SELECT 1 FROM JobLabour l WHERE l.UserID = p_UserID) THEN
      SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'This user can not be deleted because it is used in jobs.';
    END IF;
  WHEN 'all_user_permissions' THEN
    SELECT f.Name AS FunctionName, BIT_OR(gp.PermissionBitWise) AS PermissionBitWise
    FROM Sec_UserGroup ug
    INNER JOIN Sec_Group g ON g.Id = ug.GroupID AND IFNULL(g.isEnable, 0) = 1
    INNER JOIN Sec_GroupPermission gp ON gp.GroupID = ug.GroupID
    INNER JOIN Sec_FunctionAreas f ON f.id = gp.FunctionID
    WHERE ug.UserID = p_UserID
    GROUP BY f.Name;
  WHEN 'HAS_PERMISSION' THEN
    SELECT to_bit(EXISTS (
      SELECT 1 FROM Sec_UserGroup ug
      INNER JOIN Sec_Group g ON g.Id = ug.GroupID AND IFNULL(g.isEnable, 0) = 1
      INNER JOIN Sec_GroupPermission gp ON gp.GroupID = ug.GroupID
      INNER JOIN Sec_FunctionAreas f ON f.id = gp.FunctionID AND f.Name = p_FunctionName
      INNER JOIN Sec_Permission p ON p.Code = p_PermissionCode AND (gp.PermissionBitWise & p.BitwiseValue) = p.BitwiseValue
      WHERE ug.UserID = p_UserID)
      OR EXISTS (SELECT 1 FROM `User` u WHERE u.UserID = p_UserID AND u.IsAdministrator = 1)) AS hasPermission;
  WHEN 'GROUP_LIST' THEN
    SELECT g.* FROM Sec_Group g ORDER BY g.Name;
  WHEN 'USER_LIST' THEN
    -- 0 all users, 1 active (not locked), 2 inactive (locked)
    SELECT u.UserID, u.FullName, u.UserName, u.Email, u.Mobile, u.AccountLocked, u.IsAdministrator, u.Position, u.Extension, u.Prefix
    FROM `User` u
    WHERE IFNULL(p_FilterMode, 0) NOT IN (1, 2) OR (p_FilterMode = 1 AND IFNULL(u.AccountLocked, 0) = 0) OR (p_FilterMode = 2 AND u.AccountLocked = 1)
    ORDER BY u.UserName;
  WHEN 'USER_GROUP' THEN
    SELECT u.UserID, u.UserName, u.FullName FROM Sec_UserGroup ug INNER JOIN `User` u ON u.UserID = ug.UserID
    WHERE ug.GroupID = p_id ORDER BY u.UserName;
  WHEN 'GROUP_OF_USER' THEN
    SELECT g.* FROM Sec_UserGroup ug INNER JOIN Sec_Group g ON g.Id = ug.GroupID WHERE ug.UserID = p_id ORDER BY g.Name;
  WHEN 'SELECT_USER_GROUP' THEN
    SELECT to_bit(0) AS chk, u.UserID, u.UserName, u.FullName FROM `User` u
    WHERE NOT EXISTS (SELECT 1 FROM Sec_UserGroup ug WHERE ug.GroupID = p_id AND ug.UserID = u.UserID) ORDER BY u.UserName;
  WHEN 'AVAILABLE_GROUP_USER' THEN
    SELECT to_bit(0) AS chk, g.Id, g.Name FROM Sec_Group g
    WHERE NOT EXISTS (SELECT 1 FROM Sec_UserGroup ug WHERE ug.UserID = p_id AND ug.GroupID = g.Id) ORDER BY g.Name;
  WHEN 'DELETE_GROUP_DETAILS' THEN
    DELETE FROM Sec_UserGroup WHERE GroupID = p_id;
    DELETE FROM Sec_GroupPermission WHERE GroupID = p_id;
  WHEN 'DELETE_USER_DETAILS' THEN
    DELETE FROM Sec_UserGroup WHERE UserID = p_id;
  WHEN 'DELETE_GROUP' THEN
    DELETE FROM Sec_UserGroup WHERE GroupID = p_id;
    DELETE FROM Sec_GroupPermission WHERE GroupID = p_id;
    DELETE FROM Sec_Group WHERE Id = p_id;
  WHEN 'CLONE_GROUP' THEN
    INSERT INTO Sec_Group (Name, isEnable) SELECT p_NewGroupName, g.isEnable FROM Sec_Group g WHERE g.Id = p_id;
    SET v_new = LAST_INSERT_ID();
    INSERT INTO Sec_UserGroup (GroupID, UserID) SELECT v_new, ug.UserID FROM Sec_UserGroup ug WHERE ug.GroupID = p_id;
    INSERT INTO Sec_GroupPermission (GroupID, FunctionID, PermissionBitWise) SELECT v_new, gp.FunctionID, gp.PermissionBitWise FROM Sec_GroupPermission gp WHERE gp.GroupID = p_id;
  WHEN 'REMOVE_USER_GROUP' THEN
    DELETE FROM Sec_UserGroup WHERE GroupID = p_id AND UserID = p_UserID;
  WHEN 'FunctionAreas_List' THEN
    SELECT f.id, f.Name, f.AvailablePermissionBits FROM Sec_FunctionAreas f ORDER BY f.Name;
  WHEN 'Permission_List' THEN
    SELECT p.id, p.Name, p.Code, p.BitwiseValue FROM Sec_Permission p ORDER BY p.BitwiseValue;
  WHEN 'GroupPermission' THEN
    SELECT gp.GroupID, gp.FunctionID, gp.PermissionBitWise FROM Sec_GroupPermission gp WHERE gp.GroupID = p_id;
  END CASE;
END//

-- Save_Sec_Group: Security.SaveGroup sends isEnable as an Int32 (True = -1); a bit takes any
-- non-zero value as 1, which the enabled-group checks of NewSecurityProc compare with.
CREATE OR REPLACE PROCEDURE `Save_Sec_Group`(INOUT p_Id INT, IN p_Name VARCHAR(255), IN p_isEnable INT, IN p_userID INT)
BEGIN
  IF IFNULL(p_Id, 0) <= 0 THEN
    INSERT INTO Sec_Group (Name, isEnable) VALUES (p_Name, IFNULL(p_isEnable, 0) <> 0);
    SET p_Id = LAST_INSERT_ID();
  ELSE
    UPDATE Sec_Group g SET g.Name = p_Name, g.isEnable = IFNULL(p_isEnable, 0) <> 0 WHERE g.Id = p_Id;
  END IF;
END//

CREATE OR REPLACE PROCEDURE `Save_Sec_UserGroup`(IN p_GroupID INT, IN p_UserID INT)
BEGIN
  IF NOT EXISTS (SELECT 1 FROM Sec_UserGroup ug WHERE ug.GroupID = p_GroupID AND ug.UserID = p_UserID) THEN
    INSERT INTO Sec_UserGroup (GroupID, UserID) VALUES (p_GroupID, p_UserID);
  END IF;
END//

CREATE OR REPLACE PROCEDURE `Save_Sec_GroupPermission`(IN p_GroupID INT, IN p_FunctionID INT, IN p_PermissionBitWise INT)
BEGIN
  DELETE FROM Sec_GroupPermission WHERE GroupID = p_GroupID AND FunctionID = p_FunctionID;
  INSERT INTO Sec_GroupPermission (GroupID, FunctionID, PermissionBitWise) VALUES (p_GroupID, p_FunctionID, IFNULL(p_PermissionBitWise, 0));
END//

-- User settings and saved grid layouts (views).
CREATE OR REPLACE PROCEDURE `save_UserSetting`(IN p_UserSettingId BIGINT, IN p_UserId BIGINT, IN p_BookingLayout INT, IN p_UserViewId INT, IN p_ShowDashBoard BOOLEAN, IN p_SmtpUsername VARCHAR(100), IN p_SmtpPassword VARCHAR(100))
BEGIN
  IF IFNULL(p_UserSettingId, 0) <= 0 THEN
    SELECT s.UserSettingID INTO p_UserSettingId FROM UserSetting s WHERE s.UserID = p_UserId LIMIT 1;
  END IF;
  IF IFNULL(p_UserSettingId, 0) <= 0 THEN
    INSERT INTO UserSetting (UserID, BookingLayout, UserViewID, ShowDashBoard, SmtpUsername, SmtpPassword)
    VALUES (p_UserId, p_BookingLayout, p_UserViewId, IFNULL(p_ShowDashBoard, 0), p_SmtpUsername, p_SmtpPassword);
    SET p_UserSettingId = LAST_INSERT_ID();
  ELSE
    UPDATE UserSetting s SET s.UserID = p_UserId, s.BookingLayout = p_BookingLayout, s.UserViewID = p_UserViewId,
      s.ShowDashBoard = IFNULL(p_ShowDashBoard, 0), s.SmtpUsername = p_SmtpUsername, s.SmtpPassword = p_SmtpPassword
    WHERE s.UserSettingID = p_UserSettingId;
  END IF;
  SELECT p_UserSettingId AS ID;
END//

-- Sets the user's default view for one screen: @fieldName names the UserSetting column.
CREATE OR REPLACE PROCEDURE `Save_UserSettingDefaultView`(IN p_UserID INT, IN p_viewId INT, IN p_fieldName VARCHAR(128))
BEGIN
  DECLARE v_col VARCHAR(128);
  SELECT c.COLUMN_NAME INTO v_col FROM information_schema.COLUMNS c
  WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = 'usersetting' AND c.COLUMN_NAME = p_fieldName LIMIT 1;
  IF v_col IS NULL THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Unknown user setting.';
  END IF;
  IF NOT EXISTS (SELECT 1 FROM UserSetting s WHERE s.UserID = p_UserID) THEN
    INSERT INTO UserSetting (UserID) VALUES (p_UserID);
  END IF;
  SET @sql_usdv = CONCAT('UPDATE UserSetting SET `', v_col, '` = ? WHERE UserID = ?');
  SET @v_usdv = p_viewId, @u_usdv = p_UserID;
  PREPARE st FROM @sql_usdv;
  EXECUTE st USING @v_usdv, @u_usdv;
  DEALLOCATE PREPARE st;
END//

CREATE OR REPLACE PROCEDURE `save_UserView`(IN p_UserViewID BIGINT, IN p_ViewName VARCHAR(50), IN p_Layout LONGTEXT, IN p_UserID INT)
BEGIN
  IF IFNULL(p_UserViewID, 0) <= 0 THEN
    INSERT INTO UserView (ViewName, Layout, UserID, LastUpdated) VALUES (p_ViewName, p_Layout, p_UserID, NOW());
    SET p_UserViewID = LAST_INSERT_ID();
  ELSE
    UPDATE UserView v SET v.ViewName = p_ViewName, v.Layout = p_Layout, v.UserID = p_UserID, v.LastUpdated = NOW() WHERE v.UserViewID = p_UserViewID;
  END IF;
  SELECT p_UserViewID AS ID;
END//

CREATE OR REPLACE PROCEDURE `UserView_Insert`(IN p_ViewName VARCHAR(50), IN p_Layout LONGTEXT, IN p_UserID INT, IN p_LastUpdated DATETIME, IN p_Formid SMALLINT, INOUT p_UpdateVer BINARY(8), INOUT p_UserViewID INT)
BEGIN
  INSERT INTO UserView (ViewName, Layout, UserID, LastUpdated, Formid) VALUES (p_ViewName, p_Layout, p_UserID, IFNULL(p_LastUpdated, NOW()), p_Formid);
  SET p_UserViewID = LAST_INSERT_ID();
  SELECT v.UpdateVer INTO p_UpdateVer FROM UserView v WHERE v.UserViewID = p_UserViewID;
END//

CREATE OR REPLACE PROCEDURE `UserView_Update`(IN p_UserViewID INT, IN p_ViewName VARCHAR(50), IN p_Layout LONGTEXT, IN p_UserID INT, IN p_Formid SMALLINT)
BEGIN
  UPDATE UserView v SET v.ViewName = p_ViewName, v.Layout = p_Layout, v.UserID = p_UserID, v.Formid = p_Formid, v.LastUpdated = NOW()
  WHERE v.UserViewID = p_UserViewID;
END//

CREATE OR REPLACE PROCEDURE `UserView_Delete`(IN p_UserViewID INT)
BEGIN
  UPDATE UserSetting s SET s.UserViewID = NULL WHERE s.UserViewID = p_UserViewID;
  UPDATE UserSetting s SET s.BookingEquipmentViewID = NULL WHERE s.BookingEquipmentViewID = p_UserViewID;
  DELETE FROM UserView WHERE UserViewID = p_UserViewID;
END//

-- Sharing a view: AV_USERS lists the other users; SHARE copies the view to each user of the comma
-- separated id list, replacing a view of the same name and screen.
CREATE OR REPLACE PROCEDURE `ProcShareUserView`(IN p_mode VARCHAR(50), IN p_CurrentUserID INT, IN p_UserViewID INT, IN p_SharedWithIDs LONGTEXT)
BEGIN
  IF p_mode = 'AV_USERS' THEN
    SELECT to_bit(0) AS chk, u.UserID, u.UserName, u.FullName FROM `User` u WHERE u.UserID <> IFNULL(p_CurrentUserID, 0) ORDER BY u.FullName;
  ELSEIF p_mode = 'SHARE' THEN
    DELETE t FROM UserView t INNER JOIN UserView v ON v.UserViewID = p_UserViewID
    WHERE FIND_IN_SET(t.UserID, REPLACE(p_SharedWithIDs, ' ', '')) > 0 AND t.ViewName = v.ViewName AND IFNULL(t.Formid, 0) = IFNULL(v.Formid, 0) AND t.UserViewID <> v.UserViewID;
    INSERT INTO UserView (ViewName, Layout, UserID, Formid, LastUpdated)
    SELECT v.ViewName, v.Layout, u.UserID, v.Formid, NOW() FROM UserView v INNER JOIN `User` u ON FIND_IN_SET(u.UserID, REPLACE(p_SharedWithIDs, ' ', '')) > 0
    WHERE v.UserViewID = p_UserViewID AND u.UserID <> v.UserID;
  END IF;
END//

DELIMITER ;
