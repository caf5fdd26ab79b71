-- Fixes for area D (PM schedules, alerts, the schedule view) found from their callers.

-- An asset type's id is an int to the code: frmAddEditSchedule.LoadAssets matches the ASSETS rows'
-- MachineID against the Integer MachineIDs of the checked asset types (Hashtable.ContainsValue),
-- which a BIGINT (Int64) value never equals.
ALTER TABLE Machine MODIFY `MachineID` INT NOT NULL AUTO_INCREMENT;
ALTER TABLE Asset MODIFY `MachineID` INT NULL;
