-- Finproc_Trx_GroupRelief_Computation (@sCompanyID, @sYear, @sToday; OUTPUT @nAdjIncomeLosses):
-- called by clsGroupRelief.getAdjustedIncomeLosses (clsGroupRelief.vb) when the Group Relief
-- screen opens and when its year changes. Returns in nAdjIncomeLosses the adjusted income (a
-- negative amount is an adjusted loss) of the whole financial year @sYear, the sum of the
-- adjusted income of its periods; group relief is surrendered or claimed per year. @sToday (the
-- date of the call) does not change the result.
-- Adjusted income of a period = profit/(loss) before taxation (Trx_GeneralValue PLBEFORETAX)
--   + non-deductible expenses, permanent difference (Schedule B-1)
--   + movement of non-deductible expenses, temporary difference (B-2), and of deferred income (B-3)
--   - double deduction items and non-taxable income (C)
--   - movement of deferred expenditures and unrealised gains (D)
--   - non-business income of the period (E, which is taxed apart from the business).
-- The movement of a temporary difference is its closing balance less its historical adjustment
-- less the closing balance it starts from: that of the period before, or, for the first period
-- and in a company that keeps one transaction a year, that of the last period of the previous
-- year, as the B-2, B-3 and D screens work it out.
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
    WHERE P.CompanyID = @sCompanyID AND P.FiscalYear = @sYear AND CAST(P.FiscalMonth AS INTEGER) <> 99
),
Mov AS (
    SELECT 1 AS Sign, IFNULL(T.ClosingBalance, 0) - IFNULL(T.HistoricalAdjustment, 0)
           - IFNULL((SELECT O.ClosingBalance FROM Trx_NonDeductableExpensesTD O
                     WHERE O.CompanyID = T.CompanyID AND O.AccCode = T.AccCode AND O.FiscalYear = Per.OpenYear
                       AND CAST(O.FiscalMonth AS INTEGER) = Per.OpenMonth), 0) AS Amount
    FROM Trx_NonDeductableExpensesTD T INNER JOIN Per ON CAST(T.FiscalMonth AS INTEGER) = Per.Period
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear
    UNION ALL
    SELECT 1, IFNULL(T.ClosingBalance, 0) - IFNULL(T.HistoricalAdjustment, 0)
           - IFNULL((SELECT O.ClosingBalance FROM Trx_DeferredIncomeTD O
                     WHERE O.CompanyID = T.CompanyID AND O.AccCode = T.AccCode AND O.FiscalYear = Per.OpenYear
                       AND CAST(O.FiscalMonth AS INTEGER) = Per.OpenMonth), 0)
    FROM Trx_DeferredIncomeTD T INNER JOIN Per ON CAST(T.FiscalMonth AS INTEGER) = Per.Period
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear
    UNION ALL
    SELECT -1, IFNULL(T.ClosingBalance, 0) - IFNULL(T.HistoricalAdjustment, 0)
           - IFNULL((SELECT O.ClosingBalance FROM Trx_ExpendituresUnrealizedGain O
                     WHERE O.CompanyID = T.CompanyID AND O.AccCode = T.AccCode AND O.FiscalYear = Per.OpenYear
                       AND CAST(O.FiscalMonth AS INTEGER) = Per.OpenMonth), 0)
    FROM Trx_ExpendituresUnrealizedGain T INNER JOIN Per ON CAST(T.FiscalMonth AS INTEGER) = Per.Period
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear
    UNION ALL
    SELECT 1, IFNULL(G.Amount, 0) FROM Trx_GeneralValue G INNER JOIN Per ON CAST(G.FiscalMonth AS INTEGER) = Per.Period
    WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = @sYear AND G.Code = 'PLBEFORETAX'
    UNION ALL
    SELECT 1, IFNULL(B.Amount, 0) FROM Trx_NonDeductableExpensesPD B INNER JOIN Per ON CAST(B.FiscalMonth AS INTEGER) = Per.Period
    WHERE B.CompanyID = @sCompanyID AND B.FiscalYear = @sYear
    UNION ALL
    SELECT -1, IFNULL(D.Amount, 0) FROM Trx_DoubleDeductNonTaxPD D INNER JOIN Per ON CAST(D.FiscalMonth AS INTEGER) = Per.Period
    WHERE D.CompanyID = @sCompanyID AND D.FiscalYear = @sYear
    UNION ALL
    SELECT -1, IFNULL(E.IncomeCurrentYear, 0) FROM Trx_NonBusinessIncome E INNER JOIN Per ON CAST(E.FiscalMonth AS INTEGER) = Per.Period
    WHERE E.CompanyID = @sCompanyID AND E.FiscalYear = @sYear
),
Adj AS (
    SELECT CAST(IFNULL(SUM(Sign * Amount), 0) AS REAL) AS AdjustedIncome FROM Mov
)
SELECT AdjustedIncome AS nAdjIncomeLosses FROM Adj;
