-- Finproc_M_AuditTeamDelete: deletes an audit team member (M_AuditTeam). Caller: clsAuditTeam.vb
-- gf_DeleteRecord (CompanyID, AuditTeamCode).
DELETE FROM M_AuditTeam WHERE CompanyID = @CompanyID AND AuditTeamCode = @AuditTeamCode;
