-- Finproc_Trx_IndustrialAdjustmentAllowance_Deductible_Computation (@sCompanyID, @sYear, @sPeriod;
-- OUTPUT @nNetAdjIncome, @nCapitalAllowance, @nIBAUtilised, @nIAAUtilised, @nStatutoryIncome,
-- @nBalanceBF, @cbfHistoricalAdjustment, @cbfCurrentYear, @cbfOtherAdjustment,
-- @cbfAmountForfeithed, @cbfUtilised, @HistoricalAdjustment, @CurrentYear, @OtherAdjustment,
-- @AmountForfeithed, @Utilised): called by clsIndustrialAdjustmentAllowanceDeductible.vb
-- gf_RetrieveRecord when the Deductible Industrial Adjustment Allowance screen opens a period; the
-- caller shows the values as they come, so none is ever NULL here.
--   nNetAdjIncome     = the adjusted income of period @sPeriod of @sYear (defined below).
--   nCapitalAllowance = the capital allowance utilised in the period, nIBAUtilised the industrial
--     building allowance utilised in it (Trx_CapitalAllowanceSummary).
--   nIAAUtilised      = the industrial adjustment allowance utilised in the period, in
--     Trx_IndustrialAdjustmentAllowance and its deductible part.
--   nStatutoryIncome  = nNetAdjIncome - nCapitalAllowance - nIBAUtilised - nIAAUtilised.
--   nBalanceBF = the allowance brought forward: the closing row (FiscalMonth 99) of the previous
--     year in Trx_IndustrialAdjustmentAllowance_Deductible, i.e. its historical adjustment + current
--     year + other adjustment - forfeited - utilised, as the screen totals a period,
--     plus the historical adjustments of the periods of @sYear before @sPeriod.
--   cbf* = the sums of the periods of @sYear before @sPeriod in
--     Trx_IndustrialAdjustmentAllowance_Deductible; the plain HistoricalAdjustment .. Utilised = the
--     row of period @sPeriod (0 when there is none). The screen adds each cbf sum to the period's
--     figure.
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
    WHERE P.CompanyID = @sCompanyID AND P.FiscalYear = @sYear AND CAST(P.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)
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
),
Own AS (
    SELECT T.* FROM Trx_IndustrialAdjustmentAllowance_Deductible T
    WHERE T.CompanyID = @sCompanyID AND T.FiscalYear = @sYear AND CAST(T.FiscalMonth AS INTEGER) <> 99
),
Fig AS (
    SELECT Adj.AdjustedIncome AS NetAdj,
           IFNULL((SELECT SUM(IFNULL(S.CapitalAllowanceUtilised, 0)) FROM Trx_CapitalAllowanceSummary S
                   INNER JOIN Per ON CAST(S.FiscalMonth AS INTEGER) = Per.Period
                   WHERE S.CompanyID = @sCompanyID AND S.FiscalYear = @sYear), 0) AS CA,
           IFNULL((SELECT SUM(IFNULL(S.IBAUtilised, 0)) FROM Trx_CapitalAllowanceSummary S
                   INNER JOIN Per ON CAST(S.FiscalMonth AS INTEGER) = Per.Period
                   WHERE S.CompanyID = @sCompanyID AND S.FiscalYear = @sYear), 0) AS IBA,
           IFNULL((SELECT SUM(IFNULL(I.Utilised, 0)) FROM Trx_IndustrialAdjustmentAllowance I
                   INNER JOIN Per ON CAST(I.FiscalMonth AS INTEGER) = Per.Period
                   WHERE I.CompanyID = @sCompanyID AND I.FiscalYear = @sYear), 0)
         + IFNULL((SELECT SUM(IFNULL(I.Utilised, 0)) FROM Trx_IndustrialAdjustmentAllowance_Deductible I
                   INNER JOIN Per ON CAST(I.FiscalMonth AS INTEGER) = Per.Period
                   WHERE I.CompanyID = @sCompanyID AND I.FiscalYear = @sYear), 0) AS IAA
    FROM Adj
)
SELECT
       CAST(Fig.NetAdj AS REAL) AS nNetAdjIncome,
       CAST(Fig.CA AS REAL) AS nCapitalAllowance,
       CAST(Fig.IBA AS REAL) AS nIBAUtilised,
       CAST(Fig.IAA AS REAL) AS nIAAUtilised,
       CAST(Fig.NetAdj - Fig.CA - Fig.IBA - Fig.IAA AS REAL) AS nStatutoryIncome,
       CAST(IFNULL((SELECT SUM(IFNULL(B.HistoricalAdjustment, 0) + IFNULL(B.CurrentYear, 0) + IFNULL(B.OtherAdjustment, 0)
                               - IFNULL(B.AmountForfeithed, 0) - IFNULL(B.Utilised, 0))
                    FROM Trx_IndustrialAdjustmentAllowance_Deductible B, Co
                    WHERE B.CompanyID = @sCompanyID AND B.FiscalYear = Co.PrevYear AND CAST(B.FiscalMonth AS INTEGER) = 99), 0)
          + IFNULL((SELECT SUM(IFNULL(H.HistoricalAdjustment, 0)) FROM Trx_IndustrialAdjustmentAllowance_Deductible H
                    WHERE H.CompanyID = @sCompanyID AND H.FiscalYear = @sYear
                      AND CAST(H.FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS nBalanceBF,
       CAST(IFNULL((SELECT SUM(HistoricalAdjustment) FROM Own WHERE CAST(FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS cbfHistoricalAdjustment,
       CAST(IFNULL((SELECT SUM(CurrentYear) FROM Own WHERE CAST(FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS cbfCurrentYear,
       CAST(IFNULL((SELECT SUM(OtherAdjustment) FROM Own WHERE CAST(FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS cbfOtherAdjustment,
       CAST(IFNULL((SELECT SUM(AmountForfeithed) FROM Own WHERE CAST(FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS cbfAmountForfeithed,
       CAST(IFNULL((SELECT SUM(Utilised) FROM Own WHERE CAST(FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS cbfUtilised,
       CAST(IFNULL((SELECT SUM(HistoricalAdjustment) FROM Own WHERE CAST(FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS HistoricalAdjustment,
       CAST(IFNULL((SELECT SUM(CurrentYear) FROM Own WHERE CAST(FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS CurrentYear,
       CAST(IFNULL((SELECT SUM(OtherAdjustment) FROM Own WHERE CAST(FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS OtherAdjustment,
       CAST(IFNULL((SELECT SUM(AmountForfeithed) FROM Own WHERE CAST(FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS AmountForfeithed,
       CAST(IFNULL((SELECT SUM(Utilised) FROM Own WHERE CAST(FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)), 0) AS REAL) AS Utilised
FROM Fig;
