-- Rpt_AuditTeamListing (@CompanyID, @FromPosition, @ToPosition): the "Audit Team Listing" of the
-- Others Listing Report screen (Rpt_Others; Sys_Report_Main row AUDITTEAM, layout
-- Rpt_AuditTeamListing.rdlc), run by Rpt_Others.pf_ProcessReport with the values of the screen's
-- lists (Sys_Report_Detail): the company and a range of positions (M_SystemParameter AUDITTEAM
-- codes, listed in code order). The members of the company's audit team (M_AuditTeam) whose
-- position lies in the range, by position and name.
SELECT A.AuditTeamCode, A.AuditorName, A.AuditorInitial, A.AuditorPosition, P.Description AS Position
FROM M_AuditTeam A
LEFT JOIN M_SystemParameter P ON P.ParameterID = A.AuditorPosition AND P.ParameterType = 'AUDITTEAM'
WHERE A.CompanyID = @CompanyID
  AND A.AuditorPosition BETWEEN IFNULL(@FromPosition, A.AuditorPosition) AND IFNULL(@ToPosition, A.AuditorPosition)
ORDER BY A.AuditorPosition, A.AuditorName;
