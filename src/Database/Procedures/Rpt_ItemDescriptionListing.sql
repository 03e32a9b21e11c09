-- Rpt_ItemDescriptionListing (@CompanyID, @GroupType): the "Item Description Listing" of the Others
-- Listing Report screen (Rpt_Others; Sys_Report_Main row ITEMDESC, layout
-- Rpt_ItemDescriptionListing.rdlc), run by Rpt_Others.pf_ProcessReport with the values of the
-- screen's lists (Sys_Report_Detail): the company and a schedule (M_AccCode GroupType B-1, B-2, B-3,
-- C, D or E that the company uses). The company's item descriptions of that schedule, by
-- description.
SELECT A.AccCode, A.Description, A.GroupType
FROM M_AccCode A
WHERE A.CompanyID = @CompanyID AND A.GroupType = @GroupType
ORDER BY A.Description;
