-- The reports of the reports centre (ReportsCenter): each Report row names, in ReportName, the
-- report procedure that the centre runs through ReportExtended.
INSERT IGNORE INTO ReportGroup (ReportGroupID, ReportGroupName) VALUES (1, 'Jobs'), (2, 'Assets'), (3, 'Inventory');
INSERT IGNORE INTO Report (ReportID, ReportGroupID, ReportName, ReportVisualName, Description) VALUES
  (1, 1, 'rpt_ServiceHistory', 'Service History', 'The jobs of the period by asset, with their labour and inventory costs.'),
  (2, 1, 'rpt_JobListingByJobType', 'Job Listing by Job Type', 'The jobs of the period by job type; detailed adds their instructions.'),
  (3, 1, 'rpt_WorkInProgressReport', 'Work in Progress', 'The jobs not completed that start in the period.'),
  (4, 1, 'rpt_ActualCostsOfMaintenance', 'Actual Costs of Maintenance', 'Labour and inventory costs of the jobs completed in the period, by asset or by job.'),
  (5, 2, 'rptAssetListingReport', 'Asset Listing', 'The assets not archived.'),
  (6, 2, 'rptAssetHours', 'Asset Hours', 'Each asset''s current reading and when it was last read.'),
  (7, 3, 'rpt_InventoryCostPerMonth', 'Inventory Cost per Month', 'The inventory used by the jobs finished in the month.'),
  (8, 3, 'rpt_StockTakeListing', 'Stock Take Listing', 'The stock of the active items by store and bin, to count.');

-- The worksheet template is a file's bytes (SystemSettingsExtended sends it as image; the worksheet
-- print reads it back as bytes).
ALTER TABLE SystemSettingExt MODIFY `WorksheetTemplateContent` LONGBLOB NULL;
