-- Finproc_YearEnd_Summary (@CompanyID, @FiscalYear, @NewFiscalYear, @FromChargeableIncome,
-- @ToChargeableIncome, @FromTaxRate, @AboveChargeableIncome, @AboveTaxRate, @AverageTaxRate,
-- @RA, @ITA, @IAA): called by clsYearEnd.ProcessYearEnd (clsYearEnd.vb), the last step of the
-- Year End wizard (T_YearEnd), after the year, quarter and periods of @NewFiscalYear were made.
-- It closes @FiscalYear and opens @NewFiscalYear:
--   - the closing rows (FiscalMonth 99) of @FiscalYear, which the screens and procedures of the
--     next year read as brought forward. For each key of a balance table every amount column
--     holds the sum of that column over the periods of @FiscalYear and the closing row of the
--     year before, so that a balance worked out from the columns of the closing row is the
--     balance at the end of @FiscalYear: qualifying and non-qualifying expenditure
--     (M_QualifyingAndNon_Main per sub category, type and code; M_QualifyingAndNon_Details per
--     transfer route), finance lease creditors (per sub category, item, type and code), the
--     capital allowance summary (Trx_TaxWrittenDown per type; Trx_CapitalAllowanceSummary with
--     the periods' figures as the summary shows them, view Select_CapitalAllowancePeriod), the
--     reinvestment, investment tax and industrial adjustment allowances and their deductible
--     parts, and the section 108 tax credit. Non-business income rows hold a closing balance:
--     its closing row holds that of the last period of the year (or of the year before when the
--     year has none) for each item. Capital allowance items: see below.
--   - the tax rates of @NewFiscalYear (M_TaxRate) from the rates the wizard asked for.
--   - @NewFiscalYear becomes the company's current year (M_CompanyProfile.CurrentYear), the year
--     the program opens the company in when it restarts after the wizard.
-- Closing rows of @FiscalYear made by an earlier run are replaced.
DROP TABLE IF EXISTS temp.YE_Year;
CREATE TEMP TABLE YE_Year AS
SELECT (SELECT Y.FiscalYear FROM M_Year Y
        WHERE Y.CompanyID = @CompanyID AND CAST(Y.FiscalYear AS INTEGER) < CAST(@FiscalYear AS INTEGER)
        ORDER BY CAST(Y.FiscalYear AS INTEGER) DESC LIMIT 1) AS PrevYear;

-- Rows summed into a closing row: the periods of the year and the closing row of the year before.
DELETE FROM M_QualifyingAndNon_Main WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = 99;
INSERT INTO M_QualifyingAndNon_Main (CompanyID, FiscalYear, FiscalMonth, SubCategoryID, DataType, CodeType,
    HistoricalAdjustment, Addition, Disposal, FinanceType)
SELECT @CompanyID, @FiscalYear, '99', SubCategoryID, DataType, CodeType,
       SUM(IFNULL(HistoricalAdjustment, 0)), SUM(IFNULL(Addition, 0)), SUM(IFNULL(Disposal, 0)), MAX(FinanceType)
FROM M_QualifyingAndNon_Main, YE_Year
WHERE CompanyID = @CompanyID AND ((FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) <> 99)
                                  OR (FiscalYear = PrevYear AND CAST(FiscalMonth AS INTEGER) = 99))
GROUP BY SubCategoryID, DataType, CodeType;

DELETE FROM M_QualifyingAndNon_Details WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = 99;
INSERT INTO M_QualifyingAndNon_Details (TransferID, CompanyID, FiscalYear, FiscalMonth, Description, DataType, CodeType,
    FromSubCategoryID, ToSubCategoryID, Amount, FromType, ToType)
SELECT '', @CompanyID, @FiscalYear, '99', '', DataType, CodeType, FromSubCategoryID, ToSubCategoryID,
       SUM(IFNULL(Amount, 0)), FromType, ToType
FROM M_QualifyingAndNon_Details, YE_Year
WHERE CompanyID = @CompanyID AND ((FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) <> 99)
                                  OR (FiscalYear = PrevYear AND CAST(FiscalMonth AS INTEGER) = 99))
GROUP BY DataType, CodeType, FromSubCategoryID, ToSubCategoryID, FromType, ToType;

DELETE FROM M_FinanceLeaseCreditor WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = 99;
INSERT INTO M_FinanceLeaseCreditor (CompanyID, FiscalYear, FiscalMonth, ItemDescription, SubCategoryID, DataType, CodeType,
    HistoricalAdjustment, Addition, Repayment, Settlement)
SELECT @CompanyID, @FiscalYear, '99', ItemDescription, SubCategoryID, DataType, CodeType,
       SUM(IFNULL(HistoricalAdjustment, 0)), SUM(IFNULL(Addition, 0)), SUM(IFNULL(Repayment, 0)), SUM(IFNULL(Settlement, 0))
FROM M_FinanceLeaseCreditor, YE_Year
WHERE CompanyID = @CompanyID AND ((FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) <> 99)
                                  OR (FiscalYear = PrevYear AND CAST(FiscalMonth AS INTEGER) = 99))
GROUP BY ItemDescription, SubCategoryID, DataType, CodeType;

DELETE FROM Trx_TaxWrittenDown WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = 99;
INSERT INTO Trx_TaxWrittenDown (CompanyID, FiscalYear, FiscalMonth, DataType, HistoricalAdjustment, Additions, Disposal,
    InitialAllowance, AnnualAllowance)
SELECT @CompanyID, @FiscalYear, '99', DataType, SUM(IFNULL(HistoricalAdjustment, 0)), SUM(IFNULL(Additions, 0)),
       SUM(IFNULL(Disposal, 0)), SUM(IFNULL(InitialAllowance, 0)), SUM(IFNULL(AnnualAllowance, 0))
FROM Trx_TaxWrittenDown, YE_Year
WHERE CompanyID = @CompanyID AND ((FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) <> 99)
                                  OR (FiscalYear = PrevYear AND CAST(FiscalMonth AS INTEGER) = 99))
GROUP BY DataType;

DELETE FROM Trx_CapitalAllowanceSummary WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = 99;
INSERT INTO Trx_CapitalAllowanceSummary (CompanyID, FiscalYear, FiscalMonth, HistoricalAdjustment, NetBalancingAllowance,
    InitialAllowance, AnnualAllowance, CapitalAllowanceForfeithed, OtherAdjustment, CapitalAllowanceUtilised,
    ResidualExpenditureBF, ResidualExpenditureCF, IBAUtilised)
SELECT @CompanyID, @FiscalYear, '99', SUM(IFNULL(HistoricalAdjustment, 0)), SUM(IFNULL(NetBalancingAllowance, 0)),
       SUM(IFNULL(InitialAllowance, 0)), SUM(IFNULL(AnnualAllowance, 0)), SUM(IFNULL(CapitalAllowanceForfeithed, 0)),
       SUM(IFNULL(OtherAdjustment, 0)), SUM(IFNULL(CapitalAllowanceUtilised, 0)), 0, 0, SUM(IFNULL(IBAUtilised, 0))
FROM (SELECT HistoricalAdjustment, NetBalancingAllowance, InitialAllowance, AnnualAllowance, CapitalAllowanceForfeithed,
             OtherAdjustment, CapitalAllowanceUtilised, IBAUtilised
      FROM Trx_CapitalAllowanceSummary, YE_Year
      WHERE CompanyID = @CompanyID AND FiscalYear = PrevYear AND CAST(FiscalMonth AS INTEGER) = 99
      UNION ALL
      SELECT HistoricalAdjustment, NetBalancingAllowance, InitialAllowance + InitialAllowanceTWD, AnnualAllowance + AnnualAllowanceTWD,
             CapitalAllowanceForfeithed, OtherAdjustment, CapitalAllowanceUtilised, IBAUtilised
      FROM Select_CapitalAllowancePeriod
      WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear)
HAVING COUNT(*) > 0;

DELETE FROM Trx_Sec108TaxCredit WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = 99;
INSERT INTO Trx_Sec108TaxCredit (CompanyID, FiscalYear, FiscalMonth, HistoricalAdjustment, Addition, Utilised)
SELECT @CompanyID, @FiscalYear, '99', SUM(IFNULL(HistoricalAdjustment, 0)), SUM(IFNULL(Addition, 0)), SUM(IFNULL(Utilised, 0))
FROM Trx_Sec108TaxCredit, YE_Year
WHERE CompanyID = @CompanyID AND ((FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) <> 99)
                                  OR (FiscalYear = PrevYear AND CAST(FiscalMonth AS INTEGER) = 99))
HAVING COUNT(*) > 0;

-- The six allowance tables share their columns.
DELETE FROM Trx_ReinvestmentAllowance WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = 99;
INSERT INTO Trx_ReinvestmentAllowance (CompanyID, FiscalYear, FiscalMonth, HistoricalAdjustment, CurrentYear, AmountForfeithed, OtherAdjustment, Utilised)
SELECT @CompanyID, @FiscalYear, '99', SUM(IFNULL(HistoricalAdjustment, 0)), SUM(IFNULL(CurrentYear, 0)),
       SUM(IFNULL(AmountForfeithed, 0)), SUM(IFNULL(OtherAdjustment, 0)), SUM(IFNULL(Utilised, 0))
FROM Trx_ReinvestmentAllowance, YE_Year
WHERE CompanyID = @CompanyID AND ((FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) <> 99)
                                  OR (FiscalYear = PrevYear AND CAST(FiscalMonth AS INTEGER) = 99))
HAVING COUNT(*) > 0;

DELETE FROM Trx_ReinvestmentAllowance_Deductible WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = 99;
INSERT INTO Trx_ReinvestmentAllowance_Deductible (CompanyID, FiscalYear, FiscalMonth, HistoricalAdjustment, CurrentYear, AmountForfeithed, OtherAdjustment, Utilised)
SELECT @CompanyID, @FiscalYear, '99', SUM(IFNULL(HistoricalAdjustment, 0)), SUM(IFNULL(CurrentYear, 0)),
       SUM(IFNULL(AmountForfeithed, 0)), SUM(IFNULL(OtherAdjustment, 0)), SUM(IFNULL(Utilised, 0))
FROM Trx_ReinvestmentAllowance_Deductible, YE_Year
WHERE CompanyID = @CompanyID AND ((FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) <> 99)
                                  OR (FiscalYear = PrevYear AND CAST(FiscalMonth AS INTEGER) = 99))
HAVING COUNT(*) > 0;

DELETE FROM Trx_InvestmentTaxAllowance WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = 99;
INSERT INTO Trx_InvestmentTaxAllowance (CompanyID, FiscalYear, FiscalMonth, HistoricalAdjustment, CurrentYear, AmountForfeithed, OtherAdjustment, Utilised)
SELECT @CompanyID, @FiscalYear, '99', SUM(IFNULL(HistoricalAdjustment, 0)), SUM(IFNULL(CurrentYear, 0)),
       SUM(IFNULL(AmountForfeithed, 0)), SUM(IFNULL(OtherAdjustment, 0)), SUM(IFNULL(Utilised, 0))
FROM Trx_InvestmentTaxAllowance, YE_Year
WHERE CompanyID = @CompanyID AND ((FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) <> 99)
                                  OR (FiscalYear = PrevYear AND CAST(FiscalMonth AS INTEGER) = 99))
HAVING COUNT(*) > 0;

DELETE FROM Trx_InvestmentTaxAllowance_Deductible WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = 99;
INSERT INTO Trx_InvestmentTaxAllowance_Deductible (CompanyID, FiscalYear, FiscalMonth, HistoricalAdjustment, CurrentYear, AmountForfeithed, OtherAdjustment, Utilised)
SELECT @CompanyID, @FiscalYear, '99', SUM(IFNULL(HistoricalAdjustment, 0)), SUM(IFNULL(CurrentYear, 0)),
       SUM(IFNULL(AmountForfeithed, 0)), SUM(IFNULL(OtherAdjustment, 0)), SUM(IFNULL(Utilised, 0))
FROM Trx_InvestmentTaxAllowance_Deductible, YE_Year
WHERE CompanyID = @CompanyID AND ((FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) <> 99)
                                  OR (FiscalYear = PrevYear AND CAST(FiscalMonth AS INTEGER) = 99))
HAVING COUNT(*) > 0;

DELETE FROM Trx_IndustrialAdjustmentAllowance WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = 99;
INSERT INTO Trx_IndustrialAdjustmentAllowance (CompanyID, FiscalYear, FiscalMonth, HistoricalAdjustment, CurrentYear, AmountForfeithed, OtherAdjustment, Utilised)
SELECT @CompanyID, @FiscalYear, '99', SUM(IFNULL(HistoricalAdjustment, 0)), SUM(IFNULL(CurrentYear, 0)),
       SUM(IFNULL(AmountForfeithed, 0)), SUM(IFNULL(OtherAdjustment, 0)), SUM(IFNULL(Utilised, 0))
FROM Trx_IndustrialAdjustmentAllowance, YE_Year
WHERE CompanyID = @CompanyID AND ((FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) <> 99)
                                  OR (FiscalYear = PrevYear AND CAST(FiscalMonth AS INTEGER) = 99))
HAVING COUNT(*) > 0;

DELETE FROM Trx_IndustrialAdjustmentAllowance_Deductible WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = 99;
INSERT INTO Trx_IndustrialAdjustmentAllowance_Deductible (CompanyID, FiscalYear, FiscalMonth, HistoricalAdjustment, CurrentYear, AmountForfeithed, OtherAdjustment, Utilised)
SELECT @CompanyID, @FiscalYear, '99', SUM(IFNULL(HistoricalAdjustment, 0)), SUM(IFNULL(CurrentYear, 0)),
       SUM(IFNULL(AmountForfeithed, 0)), SUM(IFNULL(OtherAdjustment, 0)), SUM(IFNULL(Utilised, 0))
FROM Trx_IndustrialAdjustmentAllowance_Deductible, YE_Year
WHERE CompanyID = @CompanyID AND ((FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) <> 99)
                                  OR (FiscalYear = PrevYear AND CAST(FiscalMonth AS INTEGER) = 99))
HAVING COUNT(*) > 0;

-- Non-business income: the closing balance of the last period that has the item.
DELETE FROM Trx_NonBusinessIncome WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = 99;
INSERT INTO Trx_NonBusinessIncome (CompanyID, FiscalYear, FiscalMonth, AccCode, HistoricalAdjustment, IncomeCurrentYear, ClosingBalance, TaxAtSource)
SELECT @CompanyID, @FiscalYear, '99', N.AccCode, 0, 0, IFNULL(N.ClosingBalance, 0), 0
FROM Trx_NonBusinessIncome N, YE_Year
WHERE N.CompanyID = @CompanyID AND ((N.FiscalYear = @FiscalYear AND CAST(N.FiscalMonth AS INTEGER) <> 99)
                                    OR (N.FiscalYear = PrevYear AND CAST(N.FiscalMonth AS INTEGER) = 99))
  AND NOT EXISTS (SELECT 1 FROM Trx_NonBusinessIncome L
                  WHERE L.CompanyID = @CompanyID AND L.AccCode = N.AccCode AND L.FiscalYear = @FiscalYear
                    AND CAST(L.FiscalMonth AS INTEGER) <> 99
                    AND (N.FiscalYear <> @FiscalYear OR CAST(L.FiscalMonth AS INTEGER) > CAST(N.FiscalMonth AS INTEGER)));

-- Capital allowance items: one closing item (Trx_CapitalAllowance_Main, _Detail item 1 and two
-- _SubDetail rows) for each item of the year and each closing item of the year before, an item
-- being its sub category, header and description, numbered after the highest TrxID. Its closing
-- rows hold the amount carried forward as their historical adjustment: the qualifying expenditure
-- (EXPENDITURE), and the residual expenditure (RESIDUAL) less the initial allowance (qualifying
-- additions of the year x the initial rate of the class) and the annual allowance (qualifying
-- expenditure carried forward x its annual rate, no more than the residual left after the initial
-- allowance), as the schedule of capital allowances works them out.
DELETE FROM Trx_CapitalAllowance_SubDetail WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = 99;
DELETE FROM Trx_CapitalAllowance_Detail WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = 99;
DELETE FROM Trx_CapitalAllowance_Main WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth AS INTEGER) = 99;
DROP TABLE IF EXISTS temp.YE_Item;
CREATE TEMP TABLE YE_Item AS
SELECT M.SubCategoryID, IFNULL(M.Header, '') AS Header, D.Description, MAX(D.ClassID) AS ClassID,
       MAX(D.YearOfPurchase) AS YearOfPurchase, MAX(D.UseFormula) AS UseFormula,
       SUM(CASE WHEN S.DataType = 'EXPENDITURE' THEN IFNULL(S.HistoricalAdjustment, 0) + IFNULL(S.Additions, 0) - IFNULL(S.Disposal, 0) ELSE 0 END) AS QCF,
       SUM(CASE WHEN S.DataType = 'EXPENDITURE' AND M.FiscalYear = @FiscalYear THEN IFNULL(S.Additions, 0) ELSE 0 END) AS QAdd,
       SUM(CASE WHEN S.DataType = 'RESIDUAL' THEN IFNULL(S.HistoricalAdjustment, 0) + IFNULL(S.Additions, 0) - IFNULL(S.Disposal, 0) ELSE 0 END) AS RBeforeIA
FROM Trx_CapitalAllowance_Main M
INNER JOIN Trx_CapitalAllowance_Detail D ON D.TrxID = M.TrxID AND D.CompanyID = M.CompanyID
LEFT JOIN Trx_CapitalAllowance_SubDetail S ON S.TrxID = D.TrxID AND S.ItemNo = D.ItemNo AND S.CompanyID = D.CompanyID, YE_Year
WHERE M.CompanyID = @CompanyID AND ((M.FiscalYear = @FiscalYear AND CAST(M.FiscalMonth AS INTEGER) <> 99)
                                    OR (M.FiscalYear = PrevYear AND CAST(M.FiscalMonth AS INTEGER) = 99))
GROUP BY M.SubCategoryID, IFNULL(M.Header, ''), D.Description;
DROP TABLE IF EXISTS temp.YE_Key;
CREATE TEMP TABLE YE_Key AS
SELECT I.*,
       CAST((SELECT IFNULL(MAX(CAST(TrxID AS INTEGER)), 0) FROM Trx_CapitalAllowance_Main)
            + ROW_NUMBER() OVER (ORDER BY I.SubCategoryID, I.Header, I.Description) AS TEXT) AS TrxID,
       I.QAdd * IFNULL((SELECT R.InitialAllowanceRate FROM M_RateOfCapitalAllowance R WHERE R.CompanyID = @CompanyID AND R.ClassID = I.ClassID
                        ORDER BY (R.FiscalYear = @FiscalYear) DESC LIMIT 1), 0) / 100.0 AS IA,
       I.QCF * IFNULL((SELECT R.AnnualAllowanceRate FROM M_RateOfCapitalAllowance R WHERE R.CompanyID = @CompanyID AND R.ClassID = I.ClassID
                        ORDER BY (R.FiscalYear = @FiscalYear) DESC LIMIT 1), 0) / 100.0 AS AA
FROM YE_Item I;

INSERT INTO Trx_CapitalAllowance_Main (TrxID, CompanyID, SubCategoryID, FiscalYear, FiscalMonth, Header)
SELECT TrxID, @CompanyID, SubCategoryID, @FiscalYear, '99', Header FROM YE_Key;
INSERT INTO Trx_CapitalAllowance_Detail (TrxID, ItemNo, CompanyID, FiscalYear, FiscalMonth, SubCategoryID, ClassID,
    Description, YearOfPurchase, UseFormula)
SELECT TrxID, '1', @CompanyID, @FiscalYear, '99', SubCategoryID, ClassID, Description, YearOfPurchase, UseFormula FROM YE_Key;
INSERT INTO Trx_CapitalAllowance_SubDetail (TrxID, ItemNo, CompanyID, FiscalYear, FiscalMonth, SubCategoryID, DataType,
    HistoricalAdjustment, Additions, Disposal)
SELECT TrxID, '1', @CompanyID, @FiscalYear, '99', SubCategoryID, 'EXPENDITURE', QCF, 0, 0 FROM YE_Key
UNION ALL
SELECT TrxID, '1', @CompanyID, @FiscalYear, '99', SubCategoryID, 'RESIDUAL', RBeforeIA - IA - MAX(MIN(AA, RBeforeIA - IA), 0), 0, 0 FROM YE_Key;

-- The tax rates of the new year, and the new year as the current one.
DELETE FROM M_TaxRate WHERE CompanyID = @CompanyID AND FiscalYear = @NewFiscalYear;
INSERT INTO M_TaxRate (CompanyID, FiscalYear, FromChargeableIncome, ToChargeableIncome, FromTaxRate, AboveChargeableIncome,
    AboveTaxRate, AverageTaxRate, RA, ITA, IAA)
VALUES (@CompanyID, @NewFiscalYear, @FromChargeableIncome, @ToChargeableIncome, @FromTaxRate, @AboveChargeableIncome,
        @AboveTaxRate, @AverageTaxRate, @RA, @ITA, @IAA);
UPDATE M_CompanyProfile SET CurrentYear = @NewFiscalYear WHERE CompanyID = @CompanyID;

DROP TABLE temp.YE_Key;
DROP TABLE temp.YE_Item;
DROP TABLE temp.YE_Year;
