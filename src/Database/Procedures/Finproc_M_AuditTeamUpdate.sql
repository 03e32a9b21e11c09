-- Finproc_M_AuditTeamUpdate: saves an audit team member (M_AuditTeam) of @CompanyID with code
-- @AuditTeamCode. Caller: clsAuditTeam.vb gf_SaveRecord (CompanyID, AuditorName, AuditorInitial,
-- AuditorPosition, AuditTeamCode).
UPDATE M_AuditTeam SET AuditorName = IFNULL(@AuditorName, ''), AuditorInitial = IFNULL(@AuditorInitial, ''),
    AuditorPosition = @AuditorPosition
WHERE CompanyID = @CompanyID AND AuditTeamCode = @AuditTeamCode;
