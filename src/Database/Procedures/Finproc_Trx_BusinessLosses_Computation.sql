-- Finproc_Trx_BusinessLosses_Computation (@sCompanyID, @sYear, @sPeriod; OUTPUT nAggregate,
-- @nChargeable, @nBalanceBF): called by clsBusinessLosses.vb gf_RetrieveRecord when the Business
-- Losses (Schedule J-3) screen opens a period of @sYear. The caller shows the values and totals
-- them: total = nBalanceBF + historical adjustment - losses forfeited (the period's
-- Trx_GeneralValue BUSINESSLOSSESS and BUSSINESSFORFEITED rows, entered in the first period),
-- balance carried forward = nAggregate + nChargeable. For the year to period @sPeriod:
--   nBalanceBF = the unabsorbed business losses brought forward into the period: the closing row
--     (FiscalMonth 99) of the previous year of BUSINESSLOSSESS (the losses carried forward), plus
--     the historical adjustments less the losses forfeited of the periods before @sPeriod;
--   nAggregate = the losses brought forward (total) left after they are set off against the
--     aggregate income of the year to the period, none when it is a loss;
--   nChargeable = the adjusted loss of the year to the period (an aggregate income below nil),
--     less the losses surrendered to other companies as group relief in the year (Trx_GroupRelief
--     SURRENDER), none below nil.
-- The aggregate income of the year to the period, the sum over its periods 1 to @sPeriod, is
-- AggregateIncome of the view Select_PeriodIncome: adjusted income (profit/(loss) before taxation + B-1
-- + movement of B-2 and B-3 - C - movement of D - non-business income E) - capital allowance and
-- industrial building allowance utilised - industrial adjustment, reinvestment and investment tax
-- allowances utilised (recognised as deferred tax assets or not) + non-business income E (so E,
-- taken out and added back, is left out here).
WITH Co AS (
    SELECT (SELECT Y.FiscalYear FROM M_Year Y
            WHERE Y.CompanyID = @sCompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@sYear AS INTEGER)
            ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear
),
Losses AS (
    SELECT IFNULL((SELECT SUM(IFNULL(G.Amount, 0)) FROM Trx_GeneralValue G, Co
                   WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = Co.PrevYear AND G.Code = 'BUSINESSLOSSESS'
                     AND CAST(G.FiscalMonth AS INTEGER) = 99), 0)
         + IFNULL((SELECT SUM(CASE G.Code WHEN 'BUSINESSLOSSESS' THEN 1 ELSE -1 END * IFNULL(G.Amount, 0)) FROM Trx_GeneralValue G
                   WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = @sYear AND G.Code IN ('BUSINESSLOSSESS', 'BUSSINESSFORFEITED')
                     AND CAST(G.FiscalMonth AS INTEGER) < CAST(@sPeriod AS INTEGER)), 0) AS BalanceBF,
           IFNULL((SELECT SUM(CASE G.Code WHEN 'BUSINESSLOSSESS' THEN 1 ELSE -1 END * IFNULL(G.Amount, 0)) FROM Trx_GeneralValue G
                   WHERE G.CompanyID = @sCompanyID AND G.FiscalYear = @sYear AND G.Code IN ('BUSINESSLOSSESS', 'BUSSINESSFORFEITED')
                     AND CAST(G.FiscalMonth AS INTEGER) = CAST(@sPeriod AS INTEGER)), 0) AS Period,
           IFNULL((SELECT SUM(V.AggregateIncome) FROM Select_PeriodIncome V WHERE V.CompanyID = @sCompanyID AND V.FiscalYear = @sYear
                   AND V.Period BETWEEN 1 AND CAST(@sPeriod AS INTEGER)), 0) AS Aggregate,
           IFNULL((SELECT SUM(IFNULL(R.Amount, 0)) FROM Trx_GroupRelief R
                   WHERE R.CompanyID = @sCompanyID AND R.FiscalYear = @sYear AND R.GroupReliefType = 'SURRENDER'), 0) AS Surrendered
)
SELECT CAST(MAX(BalanceBF + Period - MAX(Aggregate, 0), 0) AS REAL) AS nAggregate,
       CAST(MAX(MAX(-Aggregate, 0) - Surrendered, 0) AS REAL) AS nChargeable,
       CAST(BalanceBF AS REAL) AS nBalanceBF
FROM Losses;
