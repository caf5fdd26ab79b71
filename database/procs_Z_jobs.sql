-- Jobs (area C): fixes to procs_C_jobs.sql for the job screens.
-- spJob "jobdetail": ctrJobDetail.showData puts Description and AssignedTo straight into text
-- boxes, so a job without a description or an assignee gives empty strings, not NULL.

DELIMITER //

CREATE OR REPLACE PROCEDURE `spJob`(IN p_JobId BIGINT, IN p_mode VARCHAR(50), IN p_userId INT, IN p_Id INT, IN p_templateName VARCHAR(50), IN p_Ids LONGTEXT)
BEGIN
  DECLARE v_jit BIGINT;
  IF p_mode = 'jobdetail' THEN
    SELECT j.JobID, j.IDAsset, IFNULL(j.Description, '') AS Description, j.EstDuration, j.ActDuration, j.EstDownDuration, j.ActDownDuration, j.TimeOfJobReading, IFNULL(u.FullName, '') AS AssignedTo, j.AssignedTo AS AssignedToID,
      (SELECT rd.ReadingValue FROM Reading rd WHERE rd.IDAsset = j.IDAsset AND rd.IsCurrent = 1 ORDER BY rd.ReadingID DESC LIMIT 1) AS CurrentReadingValue
    FROM Job j LEFT JOIN `User` u ON u.UserID = j.AssignedTo WHERE j.JobID = p_JobId;
  ELSEIF p_mode = 'createTemplateFromJob' THEN
    INSERT INTO JobInstructionTemplate (TemplateName, AssetType, JobTypeID, CreatedBy, DateCreated)
    SELECT p_templateName, a.MachineID, j.JobTypeId, p_userId, NOW() FROM Job j LEFT JOIN Asset a ON a.IDAsset = j.IDAsset WHERE j.JobID = p_JobId;
    SET v_jit = LAST_INSERT_ID();
    -- one Instruction per job instruction, linked to the new template in the same order
    INSERT INTO Instruction (SeqNo, Description) SELECT ji.SeqNo, ji.Description FROM JobInstruction ji WHERE ji.JobID = p_JobId ORDER BY ji.SeqNo, ji.JobInstructionID;
    INSERT INTO JobInstructionTemplateLink (JitID, InstructionID, CreatedBy, DateCreated)
    SELECT v_jit, i.InstructionID, p_userId, NOW() FROM Instruction i WHERE i.InstructionID >= LAST_INSERT_ID() AND i.InstructionID < LAST_INSERT_ID() + ROW_COUNT();
  ELSEIF p_mode = 'copyInstructionfromTemplate' THEN
    INSERT INTO JobInstruction (JobID, SeqNo, Description)
    SELECT p_JobId, IFNULL((SELECT MAX(x.SeqNo) FROM JobInstruction x WHERE x.JobID = p_JobId), 0) + ROW_NUMBER() OVER (ORDER BY l.JitID, i.SeqNo, l.JitLinkID), i.Description
    FROM JobInstructionTemplateLink l INNER JOIN Instruction i ON i.InstructionID = l.InstructionID
    WHERE FIND_IN_SET(l.JitID, REPLACE(IFNULL(p_Ids, ''), ' ', '')) > 0;
  END IF;
END//

DELIMITER ;
