-- Saved views: the default view of each screen that SaveUserViewDialog sets through
-- Save_UserSettingDefaultView and the screens read (UserSetting.viewSetting).
ALTER TABLE UserSetting ADD COLUMN IF NOT EXISTS SupplierAssetViewId INT NULL;
ALTER TABLE UserSetting ADD COLUMN IF NOT EXISTS PMScheduleAssetViewId INT NULL;
ALTER TABLE UserSetting ADD COLUMN IF NOT EXISTS PMScheduleListViewId INT NULL;
ALTER TABLE UserSetting ADD COLUMN IF NOT EXISTS MaintenaceAlertViewId INT NULL;
