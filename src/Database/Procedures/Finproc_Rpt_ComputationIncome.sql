-- Finproc_Rpt_ComputationIncome (@sYear, @sPeriod, @sCompanyID, @bReturnResult): called by
-- clsReport.gf_LoadReport(Rpt_ChargeableIncome) (clsReport.vb) for the report "Computation of
-- Chargeable Income" (Rpt_ComputationIncome.rdlc), and by its View button for the grid. The
-- computation for @sYear up to period @sPeriod, one line a row in LineNo order, each amount with
-- its sign (an amount taken off is negative), so that each total line is the sum of the lines
-- above it since the total before. No row when nothing is entered for the year to the period.
-- The income of the year to the period is the sum over its periods 1 to @sPeriod (FiscalMonth
-- 99 left out):
--   adjusted income = profit/(loss) before taxation (Trx_GeneralValue PLBEFORETAX)
--     + non-deductible expenses, permanent difference (Schedule B-1)
--     + movement of non-deductible expenses, temporary difference (B-2), and of deferred income (B-3)
--     - double deduction items and non-taxable income (C)
--     - movement of deferred expenditures and unrealised gains (D)
--     - non-business income (E, taxed apart from the business),
--   as Finproc_Trx_CapitalAllowanceSummary_Computation and Finproc_Trx_GroupRelief_Computation
--   work it out (the movement of a temporary difference is its closing balance less its
--   historical adjustment less the closing balance it starts from: that of the period before, or,
--   for the first period and in a company that keeps one transaction a year, that of the last
--   period of the previous year);
--   statutory income = adjusted income - capital allowance and industrial building allowance
--     utilised (Trx_CapitalAllowanceSummary);
--   aggregate income = statutory income - industrial adjustment, reinvestment and investment tax
--     allowances utilised (each recognised as a deferred tax asset or not) + non-business income;
--   chargeable income = aggregate income - group relief claimed for the year (Trx_GroupRelief
--     CLAIM).
-- The tax rate is M_TaxRate.AboveTaxRate of @sYear, a percentage.
WITH Co AS (
    SELECT IFNULL((SELECT C.ParameterID FROM M_CompanyProfile C WHERE C.CompanyID = @sCompanyID), '') AS TransType,
           (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Per AS (
    SELECT CAST(P.FiscalMonth AS INTEGER) AS Period,
           CASE WHEN CAST(P.FiscalMonth AS INTEGER) > 1 AND Co.TransType <> 'YEAR' THEN @sYear ELSE Co.PrevYear END AS OpenYear,
           CASE WHEN CAST(P.FiscalMonth AS INTEGER) > 1 AND Co.TransType <> 'YEAR' THEN CAST(P.FiscalMonth AS INTEGER) - 1
                ELSE (SELECT MAX(CAST(X.FiscalMonth AS INTEGER)) FROM M_Period X
                      WHERE X.CompanyID = @sCompanyID AND X.FiscalYear = Co.PrevYear) END AS OpenMonth
    FROM M_Period P, Co
    WHERE P.CompanyID = @sCompanyID AND P.FiscalYear = @sYear
      AND CAST(P.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)
),
Part AS (
    SELECT 'B2' AS Kind, IFNULL(T.ClosingBalance, 0) - IFNULL(T.HistoricalAdjustment, 0)
           - IFNULL((SELECT O.ClosingBalance FROM Trx_NonDeductableExpensesTD O
                     WHERE O.CompanyID = T.CompanyID AND O.AccCode = T.AccCode AND O.FiscalYear = Per.OpenYear
                       AND CAST(O.FiscalMonth AS INTEGER) = Per.OpenMonth), 0) AS Amount
    FROM Trx_NonDeductableExpensesTD T INNER JOIN Per ON CAST(T.FiscalMonth AS INTEGER) = Per.Period
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear
    UNION ALL
    SELECT 'B3', IFNULL(T.ClosingBalance, 0) - IFNULL(T.HistoricalAdjustment, 0)
           - IFNULL((SELECT O.ClosingBalance FROM Trx_DeferredIncomeTD O
                     WHERE O.CompanyID = T.CompanyID AND O.AccCode = T.AccCode AND O.FiscalYear = Per.OpenYear
                       AND CAST(O.FiscalMonth AS INTEGER) = Per.OpenMonth), 0)
    FROM Trx_DeferredIncomeTD T INNER JOIN Per ON CAST(T.FiscalMonth AS INTEGER) = Per.Period
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear
    UNION ALL
    SELECT 'D', IFNULL(T.ClosingBalance, 0) - IFNULL(T.HistoricalAdjustment, 0)
           - IFNULL((SELECT O.ClosingBalance FROM Trx_ExpendituresUnrealizedGain O
                     WHERE O.CompanyID = T.CompanyID AND O.AccCode = T.AccCode AND O.FiscalYear = Per.OpenYear
                       AND CAST(O.FiscalMonth AS INTEGER) = Per.OpenMonth), 0)
    FROM Trx_ExpendituresUnrealizedGain T INNER JOIN Per ON CAST(T.FiscalMonth AS INTEGER) = Per.Period
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear
    UNION ALL
    SELECT 'PL', IFNULL(G.Amount, 0) FROM Trx_GeneralValue G INNER JOIN Per ON CAST(G.FiscalMonth AS INTEGER) = Per.Period
    WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = @sYear AND G.Code = 'PLBEFORETAX'
    UNION ALL
    SELECT 'B1', IFNULL(B.Amount, 0) FROM Trx_NonDeductableExpensesPD B INNER JOIN Per ON CAST(B.FiscalMonth AS INTEGER) = Per.Period
    WHERE B.CompanyID = @sCompanyID AND B.FiscalYear = @sYear
    UNION ALL
    SELECT 'C', IFNULL(D.Amount, 0) FROM Trx_DoubleDeductNonTaxPD D INNER JOIN Per ON CAST(D.FiscalMonth AS INTEGER) = Per.Period
    WHERE D.CompanyID = @sCompanyID AND D.FiscalYear = @sYear
    UNION ALL
    SELECT 'E', IFNULL(E.IncomeCurrentYear, 0) FROM Trx_NonBusinessIncome E INNER JOIN Per ON CAST(E.FiscalMonth AS INTEGER) = Per.Period
    WHERE E.CompanyID = @sCompanyID AND E.FiscalYear = @sYear
    UNION ALL
    SELECT 'CA', IFNULL(S.CapitalAllowanceUtilised, 0) FROM Trx_CapitalAllowanceSummary S INNER JOIN Per ON CAST(S.FiscalMonth AS INTEGER) = Per.Period
    WHERE S.CompanyID = @sCompanyID AND S.FiscalYear = @sYear
    UNION ALL
    SELECT 'IBA', IFNULL(S.IBAUtilised, 0) FROM Trx_CapitalAllowanceSummary S INNER JOIN Per ON CAST(S.FiscalMonth AS INTEGER) = Per.Period
    WHERE S.CompanyID = @sCompanyID AND S.FiscalYear = @sYear
    UNION ALL
    SELECT 'IAA', IFNULL(A.Utilised, 0) FROM Trx_IndustrialAdjustmentAllowance A INNER JOIN Per ON CAST(A.FiscalMonth AS INTEGER) = Per.Period
    WHERE A.CompanyID = @sCompanyID AND A.FiscalYear = @sYear
    UNION ALL
    SELECT 'IAAD', IFNULL(A.Utilised, 0) FROM Trx_IndustrialAdjustmentAllowance_Deductible A INNER JOIN Per ON CAST(A.FiscalMonth AS INTEGER) = Per.Period
    WHERE A.CompanyID = @sCompanyID AND A.FiscalYear = @sYear
    UNION ALL
    SELECT 'RA', IFNULL(A.Utilised, 0) FROM Trx_ReinvestmentAllowance A INNER JOIN Per ON CAST(A.FiscalMonth AS INTEGER) = Per.Period
    WHERE A.CompanyID = @sCompanyID AND A.FiscalYear = @sYear
    UNION ALL
    SELECT 'RAD', IFNULL(A.Utilised, 0) FROM Trx_ReinvestmentAllowance_Deductible A INNER JOIN Per ON CAST(A.FiscalMonth AS INTEGER) = Per.Period
    WHERE A.CompanyID = @sCompanyID AND A.FiscalYear = @sYear
    UNION ALL
    SELECT 'ITA', IFNULL(A.Utilised, 0) FROM Trx_InvestmentTaxAllowance A INNER JOIN Per ON CAST(A.FiscalMonth AS INTEGER) = Per.Period
    WHERE A.CompanyID = @sCompanyID AND A.FiscalYear = @sYear
    UNION ALL
    SELECT 'ITAD', IFNULL(A.Utilised, 0) FROM Trx_InvestmentTaxAllowance_Deductible A INNER JOIN Per ON CAST(A.FiscalMonth AS INTEGER) = Per.Period
    WHERE A.CompanyID = @sCompanyID AND A.FiscalYear = @sYear
    UNION ALL
    SELECT 'GR', IFNULL(R.Amount, 0) FROM Trx_GroupRelief R
    WHERE R.CompanyID = @sCompanyID AND R.FiscalYear = @sYear AND R.GroupReliefType = 'CLAIM'
),
Sums AS (
    SELECT SUM(CASE WHEN Kind = 'PL' THEN Amount ELSE 0 END) AS PL, SUM(CASE WHEN Kind = 'B1' THEN Amount ELSE 0 END) AS B1,
           SUM(CASE WHEN Kind = 'B2' THEN Amount ELSE 0 END) AS B2, SUM(CASE WHEN Kind = 'B3' THEN Amount ELSE 0 END) AS B3,
           SUM(CASE WHEN Kind = 'C' THEN Amount ELSE 0 END) AS C, SUM(CASE WHEN Kind = 'D' THEN Amount ELSE 0 END) AS D,
           SUM(CASE WHEN Kind = 'E' THEN Amount ELSE 0 END) AS E, SUM(CASE WHEN Kind = 'CA' THEN Amount ELSE 0 END) AS CA,
           SUM(CASE WHEN Kind = 'IBA' THEN Amount ELSE 0 END) AS IBA,
           SUM(CASE WHEN Kind = 'IAA' THEN Amount ELSE 0 END) AS IAA, SUM(CASE WHEN Kind = 'IAAD' THEN Amount ELSE 0 END) AS IAAD,
           SUM(CASE WHEN Kind = 'RA' THEN Amount ELSE 0 END) AS RA, SUM(CASE WHEN Kind = 'RAD' THEN Amount ELSE 0 END) AS RAD,
           SUM(CASE WHEN Kind = 'ITA' THEN Amount ELSE 0 END) AS ITA, SUM(CASE WHEN Kind = 'ITAD' THEN Amount ELSE 0 END) AS ITAD,
           SUM(CASE WHEN Kind = 'GR' THEN Amount ELSE 0 END) AS GR
    FROM Part
),
Income AS (
    SELECT S.*, S.PL + S.B1 + S.B2 + S.B3 - S.C - S.D - S.E AS Adjusted,
           S.PL + S.B1 + S.B2 + S.B3 - S.C - S.D - S.E - S.CA - S.IBA AS Statutory,
           S.PL + S.B1 + S.B2 + S.B3 - S.C - S.D - S.E - S.CA - S.IBA - S.IAA - S.IAAD - S.RA - S.RAD - S.ITA - S.ITAD + S.E AS Aggregate,
           S.PL + S.B1 + S.B2 + S.B3 - S.C - S.D - S.E - S.CA - S.IBA - S.IAA - S.IAAD - S.RA - S.RAD - S.ITA - S.ITAD + S.E - S.GR AS Chargeable,
           IFNULL((SELECT R.AboveTaxRate FROM M_TaxRate R WHERE R.CompanyID = @sCompanyID AND R.FiscalYear = @sYear), 0) AS Rate
    FROM Sums S
)
, Line AS (
    SELECT 1 AS LineNo, 'Profit/(Loss) Before Taxation' AS Description, PL AS Amount FROM Income
    UNION ALL SELECT 2, 'Add: Non-Deductible Expenses (Permanent Difference)', B1 FROM Income
    UNION ALL SELECT 3, 'Add: Non-Deductible Expenses (Temporary Difference)', B2 FROM Income
    UNION ALL SELECT 4, 'Add: Deferred Income (Temporary Difference)', B3 FROM Income
    UNION ALL SELECT 5, 'Less: Double Deduction Items/Non-Taxable Income', -C FROM Income
    UNION ALL SELECT 6, 'Less: Deferred Expenditures/Unrealised Gains', -D FROM Income
    UNION ALL SELECT 7, 'Less: Non-Business Income', -E FROM Income
    UNION ALL SELECT 8, 'Adjusted Income/(Loss)', Adjusted FROM Income
    UNION ALL SELECT 9, 'Less: Capital Allowance Utilised', -CA FROM Income
    UNION ALL SELECT 10, 'Less: Industrial Building Allowance Utilised', -IBA FROM Income
    UNION ALL SELECT 11, 'Statutory Income', Statutory FROM Income
    UNION ALL SELECT 12, 'Less: Industrial Adjustment Allowance Utilised', -(IAA + IAAD) FROM Income
    UNION ALL SELECT 13, 'Less: Reinvestment Allowance Utilised', -(RA + RAD) FROM Income
    UNION ALL SELECT 14, 'Less: Investment Tax Allowance Utilised', -(ITA + ITAD) FROM Income
    UNION ALL SELECT 15, 'Add: Non-Business Income', E FROM Income
    UNION ALL SELECT 16, 'Aggregate Income', Aggregate FROM Income
    UNION ALL SELECT 17, 'Less: Group Relief Claimed', -GR FROM Income
    UNION ALL SELECT 18, 'Chargeable Income', Chargeable FROM Income
)
SELECT @sYear AS FiscalYear, @sPeriod AS FiscalMonth, L.LineNo, L.Description, CAST(IFNULL(L.Amount, 0) AS REAL) AS Amount
FROM Line L
WHERE EXISTS (SELECT 1 FROM Per) AND EXISTS (SELECT 1 FROM Part)
ORDER BY L.LineNo;
