-- Finproc_Trx_CapitalAllowanceSummaryUpdate (@CompanyID, @FiscalYear, @FiscalMonth,
-- @HistoricalAdjustment, @NetBalancingAllowance, @InitialAllowance, @AnnualAllowance,
-- @CapitalAllowanceForfeithed, @OtherAdjustment, @CapitalAllowanceUtilised, @ResidualExpenditureBF,
-- @ResidualExpenditureCF, @IBAUtilised): rewrites the utilisation of capital allowance of a period.
-- Caller: clsCapitalAllowanceSum.vb gf_SaveRecord.
UPDATE Trx_CapitalAllowanceSummary
SET HistoricalAdjustment = IFNULL(@HistoricalAdjustment, 0),
    NetBalancingAllowance = IFNULL(@NetBalancingAllowance, 0),
    InitialAllowance = IFNULL(@InitialAllowance, 0),
    AnnualAllowance = IFNULL(@AnnualAllowance, 0),
    CapitalAllowanceForfeithed = IFNULL(@CapitalAllowanceForfeithed, 0),
    OtherAdjustment = IFNULL(@OtherAdjustment, 0),
    CapitalAllowanceUtilised = IFNULL(@CapitalAllowanceUtilised, 0),
    ResidualExpenditureBF = IFNULL(@ResidualExpenditureBF, 0),
    ResidualExpenditureCF = IFNULL(@ResidualExpenditureCF, 0),
    IBAUtilised = IFNULL(@IBAUtilised, 0)
WHERE CompanyID = @CompanyID AND FiscalYear = @FiscalYear
  AND CAST(FiscalMonth AS INTEGER) = CAST(@FiscalMonth AS INTEGER);
