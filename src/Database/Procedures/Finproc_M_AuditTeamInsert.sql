-- Finproc_M_AuditTeamInsert: adds an audit team member of a company (M_AuditTeam) and returns its
-- code in the output parameter AuditTeamCodeRet. Caller: clsAuditTeam.vb gf_SaveRecord (CompanyID,
-- AuditorName, AuditorInitial, AuditorPosition, AuditTeamCode). A blank AuditTeamCode gets the
-- company's next number.
INSERT INTO M_AuditTeam (CompanyID, AuditTeamCode, AuditorName, AuditorInitial, AuditorPosition)
SELECT @CompanyID,
    CASE WHEN IFNULL(@AuditTeamCode, '') = ''
         THEN CAST(IFNULL((SELECT MAX(CAST(AuditTeamCode AS INTEGER)) FROM M_AuditTeam WHERE CompanyID = @CompanyID), 0) + 1 AS TEXT)
         ELSE @AuditTeamCode END,
    IFNULL(@AuditorName, ''), IFNULL(@AuditorInitial, ''), @AuditorPosition;

SELECT AuditTeamCode AS AuditTeamCodeRet FROM M_AuditTeam WHERE rowid = last_insert_rowid();
