-- Finproc_Trx_CapitalAllowanceSummaryInsert (@CompanyID, @FiscalYear, @FiscalMonth,
-- @HistoricalAdjustment, @NetBalancingAllowance, @InitialAllowance, @AnnualAllowance,
-- @CapitalAllowanceForfeithed, @OtherAdjustment, @CapitalAllowanceUtilised, @ResidualExpenditureBF,
-- @ResidualExpenditureCF, @IBAUtilised): adds the utilisation of capital allowance entered for a
-- period (Trx_CapitalAllowanceSummary). Caller: clsCapitalAllowanceSum.vb gf_SaveRecord, amounts as
-- text. Amounts left out are 0.
INSERT INTO Trx_CapitalAllowanceSummary (CompanyID, FiscalYear, FiscalMonth, HistoricalAdjustment,
    NetBalancingAllowance, InitialAllowance, AnnualAllowance, CapitalAllowanceForfeithed, OtherAdjustment,
    CapitalAllowanceUtilised, ResidualExpenditureBF, ResidualExpenditureCF, IBAUtilised)
VALUES (@CompanyID, @FiscalYear, @FiscalMonth, IFNULL(@HistoricalAdjustment, 0),
    IFNULL(@NetBalancingAllowance, 0), IFNULL(@InitialAllowance, 0), IFNULL(@AnnualAllowance, 0),
    IFNULL(@CapitalAllowanceForfeithed, 0), IFNULL(@OtherAdjustment, 0), IFNULL(@CapitalAllowanceUtilised, 0),
    IFNULL(@ResidualExpenditureBF, 0), IFNULL(@ResidualExpenditureCF, 0), IFNULL(@IBAUtilised, 0));
