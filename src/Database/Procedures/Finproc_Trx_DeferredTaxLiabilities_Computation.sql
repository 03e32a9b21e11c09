-- Finproc_Trx_DeferredTaxLiabilities_Computation (@sCompanyID, @sYear, @sPeriod; OUTPUT
-- @nUnderOver, @nIncomeStatement, @nChangeInRate, @nTransfer, @nTransferEquity, @nBalanceBF):
-- called by clsTaxLiabilities.vb gf_RetrieveRecord when the Deferred Tax Liabilities/(Assets)
-- (Schedule P-1-1) screen opens a period of @sYear. The caller shows the values and adds them up (a
-- liability positive, an asset negative): total = nBalanceBF + historical adjustment (the period's
-- Trx_GeneralValue DEFERREDLIABILITIES, entered in the first period: the deferred tax brought in
-- with the historical adjustments of the temporary differences), section A = nUnderOver +
-- nIncomeStatement, section B = nChangeInRate + nTransfer + nTransferEquity, balance carried
-- forward = total + section A + section B. For the year to period @sPeriod:
--   the temporary differences, as Finproc_Rpt_ScheduleP1 takes them: each item of B-2, B-3 (assets)
--     and D (liabilities), brought forward (BF) = its latest closing balance before the year,
--     historical adjustment (HA) = those of the year, carried forward (CF) = its latest closing
--     balance in the year (BF + HA where it has none); the industrial adjustment, reinvestment and
--     investment tax allowances recognised as deferred tax assets (the _Deductible tables), BF =
--     the closing rows (FiscalMonth 99) of the previous year, CF = BF + historical adjustment +
--     current year + other adjustment - forfeited - utilised of the year; at the tax rates of
--     M_TaxRate (AboveTaxRate, percent: the previous year's, else the year's, for what is brought
--     forward; the year's for the rest);
--   the equity components (Trx_EquityComponents_Details, temporary difference = carrying amount -
--     tax base), BF = the latest CF row of the item before the year, HA = its HA rows of the year,
--     CF = its latest CF row in the year (BF + HA where it has none), at the rates of its latest
--     row to the period (Trx_EquityComponents_Main), as the Equity Components screen works them out;
--   nBalanceBF = the deferred tax on the temporary differences brought forward at the previous
--     year's rate, plus the historical adjustments of the periods before @sPeriod;
--   nUnderOver = the under/(over) provision of the previous year (Trx_GeneralValue UNDEROVER);
--   nIncomeStatement = the deferred tax on the movement of the temporary differences (CF - HA - BF)
--     at the year's rate, charged/(credited) to the income statement;
--   nChangeInRate = the change in the tax rate on what is brought forward and the historical
--     adjustments ((year's rate - previous rate) x (BF + HA)), of the temporary differences and the
--     equity components;
--   nTransferEquity = the deferred tax on the movement of the equity components at the item's
--     current rate, taken to equity;
--   nTransfer = the deferred tax on their income components (LessIncomeComponent) at the item's
--     current rate, transferred to the income statement.
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Rate AS (
    SELECT IFNULL((SELECT R.AboveTaxRate FROM M_TaxRate R WHERE R.CompanyID = @sCompanyID AND R.FiscalYear = @sYear), 0) AS CurRate,
           IFNULL((SELECT R.AboveTaxRate FROM M_TaxRate R, Co WHERE R.CompanyID = @sCompanyID AND R.FiscalYear = Co.PrevYear),
                  IFNULL((SELECT R.AboveTaxRate FROM M_TaxRate R WHERE R.CompanyID = @sCompanyID AND R.FiscalYear = @sYear), 0)) AS PrevRate
),
TD AS (
    SELECT -1 AS Sign, 'B-2' AS Schedule, T.* FROM Trx_NonDeductableExpensesTD T WHERE T.CompanyID = @sCompanyID
    UNION ALL
    SELECT -1, 'B-3', T.* FROM Trx_DeferredIncomeTD T WHERE T.CompanyID = @sCompanyID
    UNION ALL
    SELECT 1, 'D', T.* FROM Trx_ExpendituresUnrealizedGain T WHERE T.CompanyID = @sCompanyID
),
TDBal AS (
    SELECT I.Sign,
           IFNULL((SELECT X.ClosingBalance FROM TD X WHERE X.Schedule = I.Schedule AND X.AccCode = I.AccCode
                   AND CAST(X.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
                   ORDER BY CAST(X.FiscalYear AS INTEGER) DESC, CAST(X.FiscalMonth AS INTEGER) DESC LIMIT 1), 0) AS BF,
           IFNULL((SELECT SUM(IFNULL(X.HistoricalAdjustment, 0)) FROM TD X WHERE X.Schedule = I.Schedule AND X.AccCode = I.AccCode
                   AND X.FiscalYear = @sYear AND CAST(X.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)), 0) AS HA,
           (SELECT X.ClosingBalance FROM TD X WHERE X.Schedule = I.Schedule AND X.AccCode = I.AccCode
            AND X.FiscalYear = @sYear AND CAST(X.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)
            ORDER BY CAST(X.FiscalMonth AS INTEGER) DESC LIMIT 1) AS CFEntered
    FROM (SELECT DISTINCT TD.Sign, TD.Schedule, TD.AccCode FROM TD
          WHERE CAST(TD.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
             OR (TD.FiscalYear = @sYear AND CAST(TD.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER))) I
),
Allow AS (
    SELECT 'IAA' AS Schedule, T.* FROM Trx_IndustrialAdjustmentAllowance_Deductible T WHERE T.CompanyID = @sCompanyID
    UNION ALL
    SELECT 'ITA', T.* FROM Trx_InvestmentTaxAllowance_Deductible T WHERE T.CompanyID = @sCompanyID
    UNION ALL
    SELECT 'RA', T.* FROM Trx_ReinvestmentAllowance_Deductible T WHERE T.CompanyID = @sCompanyID
),
AllowBal AS (
    SELECT -1 AS Sign,
           SUM(CASE WHEN A.FiscalYear = @sYear THEN 0 ELSE IFNULL(A.HistoricalAdjustment, 0) + IFNULL(A.CurrentYear, 0)
               + IFNULL(A.OtherAdjustment, 0) - IFNULL(A.AmountForfeithed, 0) - IFNULL(A.Utilised, 0) END) AS BF,
           SUM(CASE WHEN A.FiscalYear = @sYear THEN IFNULL(A.HistoricalAdjustment, 0) ELSE 0 END) AS HA,
           SUM(IFNULL(A.HistoricalAdjustment, 0) + IFNULL(A.CurrentYear, 0) + IFNULL(A.OtherAdjustment, 0)
               - IFNULL(A.AmountForfeithed, 0) - IFNULL(A.Utilised, 0)) AS CF
    FROM Allow A, Co
    WHERE (A.FiscalYear = Co.PrevYear AND CAST(A.FiscalMonth AS INTEGER) = 99)
       OR (A.FiscalYear = @sYear AND CAST(A.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER))
    GROUP BY A.Schedule
),
Temp AS (
    SELECT Sign, BF, HA, IFNULL(CFEntered, BF + HA) AS CF FROM TDBal
    UNION ALL
    SELECT Sign, BF, HA, CF FROM AllowBal
),
Equity AS (
    SELECT IFNULL((SELECT X.CarryAmount - X.TaxBase FROM Trx_EquityComponents_Details X
                   WHERE X.CompanyID = @sCompanyID AND X.ItemDescription = E.ItemDescription AND X.CodeType = 'CF'
                     AND CAST(X.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
                   ORDER BY CAST(X.FiscalYear AS INTEGER) DESC, CAST(X.FiscalMonth AS INTEGER) DESC LIMIT 1), 0) AS BF,
           IFNULL((SELECT SUM(X.CarryAmount - X.TaxBase) FROM Trx_EquityComponents_Details X
                   WHERE X.CompanyID = @sCompanyID AND X.ItemDescription = E.ItemDescription AND X.CodeType = 'HA'
                     AND X.FiscalYear = @sYear AND CAST(X.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)), 0) AS HA,
           (SELECT X.CarryAmount - X.TaxBase FROM Trx_EquityComponents_Details X
            WHERE X.CompanyID = @sCompanyID AND X.ItemDescription = E.ItemDescription AND X.CodeType = 'CF'
              AND X.FiscalYear = @sYear AND CAST(X.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)
            ORDER BY CAST(X.FiscalMonth AS INTEGER) DESC LIMIT 1) AS CFEntered,
           IFNULL((SELECT SUM(IFNULL(M.LessIncomeComponent, 0)) FROM Trx_EquityComponents_Main M
                   WHERE M.CompanyID = @sCompanyID AND M.ItemDescription = E.ItemDescription
                     AND M.FiscalYear = @sYear AND CAST(M.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)), 0) AS IncomeComponent,
           IFNULL((SELECT M.PreviousYearTaxRate FROM Trx_EquityComponents_Main M
                   WHERE M.CompanyID = @sCompanyID AND M.ItemDescription = E.ItemDescription
                     AND (CAST(M.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
                          OR (M.FiscalYear = @sYear AND CAST(M.FiscalMonth AS INTEGER) <= CAST(@sPeriod AS INTEGER)))
                   ORDER BY CAST(M.FiscalYear AS INTEGER) DESC, CAST(M.FiscalMonth AS INTEGER) DESC LIMIT 1), 0) AS PrevRate,
           IFNULL((SELECT M.CurrentYearTaxRate FROM Trx_EquityComponents_Main M
                   WHERE M.CompanyID = @sCompanyID AND M.ItemDescription = E.ItemDescription
                     AND (CAST(M.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
                          OR (M.FiscalYear = @sYear AND CAST(M.FiscalMonth AS INTEGER) <= CAST(@sPeriod AS INTEGER)))
                   ORDER BY CAST(M.FiscalYear AS INTEGER) DESC, CAST(M.FiscalMonth AS INTEGER) DESC LIMIT 1), 0) AS CurRate
    FROM (SELECT DISTINCT M.ItemDescription FROM Trx_EquityComponents_Main M
          WHERE M.CompanyID = @sCompanyID AND (CAST(M.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
                OR (M.FiscalYear = @sYear AND CAST(M.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)))) E
),
Eq AS (
    SELECT BF, HA, IFNULL(CFEntered, BF + HA) AS CF, IncomeComponent, PrevRate, CurRate FROM Equity
)
SELECT CAST(IFNULL((SELECT SUM(IFNULL(G.Amount, 0)) FROM Trx_GeneralValue G
                    WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = @sYear AND G.Code = 'UNDEROVER'
                      AND CAST(G.FiscalMonth AS INTEGER) BETWEEN 1 AND CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS nUnderOver,
       CAST(IFNULL((SELECT SUM(T.Sign * (T.CF - T.HA - T.BF)) FROM Temp T), 0) * R.CurRate / 100.0 AS REAL) AS nIncomeStatement,
       CAST(IFNULL((SELECT SUM(T.Sign * (T.BF + T.HA)) FROM Temp T), 0) * (R.CurRate - R.PrevRate) / 100.0
            + IFNULL((SELECT SUM((Q.BF + Q.HA) * (Q.CurRate - Q.PrevRate)) FROM Eq Q), 0) / 100.0 AS REAL) AS nChangeInRate,
       CAST(IFNULL((SELECT SUM(Q.IncomeComponent * Q.CurRate) FROM Eq Q), 0) / 100.0 AS REAL) AS nTransfer,
       CAST(IFNULL((SELECT SUM((Q.CF - Q.HA - Q.BF) * Q.CurRate) FROM Eq Q), 0) / 100.0 AS REAL) AS nTransferEquity,
       CAST(IFNULL((SELECT SUM(T.Sign * T.BF) FROM Temp T), 0) * R.PrevRate / 100.0
            + IFNULL((SELECT SUM(Q.BF * Q.PrevRate) FROM Eq Q), 0) / 100.0
            + IFNULL((SELECT SUM(IFNULL(G.Amount, 0)) FROM Trx_GeneralValue G
                      WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = @sYear AND G.Code = 'DEFERREDLIABILITIES'
                        AND CAST(G.FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS nBalanceBF
FROM Rate R;
