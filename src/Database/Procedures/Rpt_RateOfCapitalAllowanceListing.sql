-- Rpt_RateOfCapitalAllowanceListing (@CompanyID, @FiscalYear): the "Rates of Capital Allowance
-- Listing" of the Others Listing Report screen (Rpt_Others; Sys_Report_Main row CARATE, layout
-- Rpt_RateOfCapitalAllowanceListing.rdlc), run by Rpt_Others.pf_ProcessReport with the values of
-- the screen's lists (Sys_Report_Detail): the company and its working financial year, both fixed.
-- The company's classes of capital allowance (M_RateOfCapitalAllowance) of that year with their
-- initial and annual allowance rates (percent), by class.
SELECT R.ClassID, R.Description, R.FiscalYear, R.InitialAllowanceRate, R.AnnualAllowanceRate
FROM M_RateOfCapitalAllowance R
WHERE R.CompanyID = @CompanyID AND R.FiscalYear = @FiscalYear
ORDER BY R.ClassID;
